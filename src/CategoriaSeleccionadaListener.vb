''' <summary>
''' Callback contract notified when a category is selected or deselected.
''' </summary>
Public Interface CategoriaSeleccionadaListener
    Sub OnCategoriaSeleccionada()
    Sub OnCategoriaDeseleccionada()
End Interface
