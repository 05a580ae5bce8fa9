' PLACEHOLDER (issue 5): compile-only; the pages issue replaces this file with the real screens.
Public Class PaginaEnum
    Public Class Pagina
        Public Control As Object
    End Class
    Public Shared INICIO, CATEGORIAS, LISTAS, HISTORIAL, FAVORITOS, LISTA_NEGRA, CONFIGURACION_IMAGEN, CONFIGURACION_GENERAL, ACERCA_DE As New Pagina
End Class
Public Class MainWindow
    Inherits Window
    Public Shared Instance As MainWindow
    Public Shared Sub NavigateTo(p As PaginaEnum.Pagina)
    End Sub
    Public Shared Sub NavigateToInternal(p As PaginaEnum.Pagina)
    End Sub
    Public Shared Sub ShowMe()
    End Sub
    Public Sub MostrarNotificacionHot()
    End Sub
End Class
Public Class InicioPage
    Public Shared Sub RecargarFondo(forzar As Boolean)
    End Sub
End Class
Public Class ListaWallsItem
    Inherits UserControl
    Public Wall As Wallpaper
    Public imgWall As Image
    Public IsChecked As Boolean
    Public Sub New(wall As Wallpaper, manager As ListaWallsItemManager)
    End Sub
    Public Sub SetChecked(v As Boolean)
    End Sub
    Public Sub MostrarImagen()
    End Sub
End Class
Public Class MisListas
    Inherits UserControl
    Public Sub CrearListaYAgregarActual()
    End Sub
End Class
Public Class ListaWebItem
    Inherits UserControl
    Public Sub New(l As ListaWeb)
    End Sub
End Class
