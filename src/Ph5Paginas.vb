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
Namespace Languages
    Public Class AjusteLang
        Public Shared Rellenar, Rellenar_Explicacion, Ajustar, Ajustar_Explicacion, Estirar, Estirar_Explicacion, Centro, Centro_Explicacion, Distribuir, Distribuir_Explicacion, Inteligente, Inteligente_Explicacion As String
    End Class
    Public Class TemaLang
        Public Shared Sistema, Claro, Oscuro As String
    End Class
    Public Class DisparadoresLang
        Public Shared inicio_proximo As String
    End Class
End Namespace
Namespace Languages
    Public Class FrecuenciaFavoritosLang
        Public Shared Ninguno, UnoCadaVeinte, UnoCadaDiez, UnoCadaCinco, UnoCadaDos, Todos As String
    End Class
    Public Class OpcionProporcionLang
        Public Shared Exacta, MuyParecida, Parecida, PocoParecida, Cualquiera As String
    End Class
End Namespace
