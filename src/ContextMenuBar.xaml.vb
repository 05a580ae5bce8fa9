''' <summary>
''' Only lays out the buttons. This class attaches no click handling.
''' </summary>
Public Class ContextMenuBar
    Public Sub New()

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().

    End Sub
End Class
