''' <summary>
''' Picks one provider category from a list and records a value against it.
''' </summary>
Public Interface ICategoriaRandomManager
    Function ObtenerCategoriaProveida(cats As List(Of Categoria)) As CategoriaProvider
    Sub ActualizarValoresProveedor(c As CategoriaProvider, Valor As Integer)
End Interface
