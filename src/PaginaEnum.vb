''' <summary>
''' The pages that MainWindow lists. Each page sets its entry's Control when it is initialized;
''' MainWindow creates the page from Tipo the first time it is shown.
''' </summary>
Public Class PaginaEnum
    Public Shared INICIO As New Pagina(Languages.Language.inicio_title, GetType(InicioPage))
    Public Shared CATEGORIAS As New Pagina(Languages.Language.categorias_title, GetType(CategoriasPage))
    Public Shared LISTAS As New Pagina(Languages.Language.listas_title, GetType(ListasPage))
    Public Shared HISTORIAL As New Pagina(Languages.Language.historial_title, GetType(HistorialPage))
    Public Shared FAVORITOS As New Pagina(Languages.Language.favoritos_title, GetType(FavoritosPage))
    Public Shared LISTA_NEGRA As New Pagina(Languages.Language.lista_negra_title, GetType(ListaNegraPage))
    Public Shared CONFIGURACION_IMAGEN As New Pagina(Languages.Language.config_imagen_title, GetType(ConfiguracionImagenPage))
    Public Shared CONFIGURACION_GENERAL As New Pagina(Languages.Language.config_general_title, GetType(ConfiguracionGeneralPage))
    Public Shared ACERCA_DE As New Pagina(Languages.Language.acerca_de_title, GetType(AcercaDePage))

    Public Class Pagina
        Public Control As Object
        Public Titulo As String
        Public Tipo As Type

        Public Sub New(titulo As String, tipo As Type)
            Me.Titulo = titulo
            Me.Tipo = tipo
        End Sub

        ''' <summary>
        ''' The navigation list shows the title.
        ''' </summary>
        Public Overrides Function ToString() As String
            Return Titulo
        End Function
    End Class
End Class
