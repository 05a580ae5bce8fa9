Imports TalvoBex
''' <summary>
''' Each online wallpaper source implements this; GetNombre matches the provider column used in the
''' categorias table.
''' </summary>
Public Interface IProvider
    Function GetUrl() As String
    Function GetDownloadUrl() As String

    ''' <summary>
    ''' Devuelve el nombre del provider
    ''' </summary>
    Function GetNombre() As String

    ''' <summary>
    ''' Este método es particularmente util para aquellas categorias
    ''' que sufren algún cambio en la rama de busqueda que al estar
    ''' guardados los datos en la db no se ven reflejados en el programa
    ''' a efectos practicos usar otro raíz o cambiar el nombre las invalida
    ''' como si estuvieran desactivadas y entonces no aparecerán en el programa
    ''' delete from categorias where provider='provider name' and cat_root_id not IN ('lista de rutas validas de busqueda')
    ''' </summary>

    Sub InicializarCategorias()
    Function GetCategorias() As List(Of CategoriaProvider)
    ''' <summary>
    ''' Returns a CambioFondoResult, so callers get an outcome and not only a wallpaper.
    ''' </summary>
    Function GetFondoAleatorio(ByVal categoria As CategoriaProvider) As CambioFondoResult
    Function GetNombreFondo(ByVal url As String) As String
    Function GetUrlsLink(ByVal fondo As Wallpaper) As List(Of Link)
    ''' <summary>
    ''' Tells whether GetUrlsLink has links to give for this wallpaper.
    ''' </summary>
    Function HasLinkUrl(ByVal fondo As Wallpaper) As Boolean

End Interface
