' PLACEHOLDER (issue 4): compile-only; the change issue replaces this file with the real code.
Public Class CategoriasEnum
    Public Shared _3D, Aviones, Animales, Anime, Calendarios, Autos, Computadoras, CelebridadesFemeninas, Juegos, Celebraciones, Chicas, CelebridadesMasculinas, Motos_Y_Bicicletas, Peliculas, Musica, Naturaleza, Deportes, TV_Series, Mundo_Y_Ciudades, Otros, Offline As Categoria
    Public Shared Function GetPrincipales(conOcultas As Boolean, conSuperOcultas As Boolean) As List(Of Categoria)
        Throw New NotImplementedException
    End Function
    Public Shared Function GetAllProveidas(cat As Categoria) As List(Of CategoriaProvider)
        Throw New NotImplementedException
    End Function
End Class

Public MustInherit Class AbstractProvider
    Implements IProvider
    Protected CatList As List(Of CategoriaProvider)
    Public MustOverride Function GetUrl() As String Implements IProvider.GetUrl
    Public MustOverride Function GetDownloadUrl() As String Implements IProvider.GetDownloadUrl
    Public MustOverride Function GetNombre() As String Implements IProvider.GetNombre
    Public MustOverride Sub InicializarCategorias() Implements IProvider.InicializarCategorias
    Public Function GetCategorias() As List(Of CategoriaProvider) Implements IProvider.GetCategorias
        Return CatList
    End Function
    Public MustOverride Function GetFondoAleatorio(categoria As CategoriaProvider) As CambioFondoResult Implements IProvider.GetFondoAleatorio
    Public MustOverride Function GetNombreFondo(url As String) As String Implements IProvider.GetNombreFondo
    Public MustOverride Function GetUrlsLink(fondo As Wallpaper) As List(Of Link) Implements IProvider.GetUrlsLink
    Public MustOverride Function HasLinkUrl(fondo As Wallpaper) As Boolean Implements IProvider.HasLinkUrl
    Protected Function GetDocumentFromCacheOrUrl(archivo As String, url As String) As HtmlAgilityPack.HtmlDocument
        Throw New NotImplementedException
    End Function
    Protected Function GetDocumentByUrl(url As String) As HtmlAgilityPack.HtmlDocument
        Throw New NotImplementedException
    End Function
    Protected Function GetByClass(node As HtmlAgilityPack.HtmlNode, clase As String) As List(Of HtmlAgilityPack.HtmlNode)
        Throw New NotImplementedException
    End Function
    Protected Function ObtenerMejorResolucion(resoluciones As List(Of Resolucion)) As Resolucion
        Throw New NotImplementedException
    End Function
    Protected Function EstaEnListaNegra(fondo As Wallpaper) As Boolean
        Throw New NotImplementedException
    End Function
    Protected Sub DescargarFondo(fondo As Wallpaper)
    End Sub
    Protected Function NombreCortoUrl(url As String) As String
        Throw New NotImplementedException
    End Function
End Class

Public Module WallpaperManager
    Public Sub AgregarHandler(handler As WallChangeHandler)
    End Sub
    Public Sub CambiarFondo()
    End Sub
    Public Sub CambiarFondoManual(cat As Categoria)
    End Sub
    Public Sub EstablecerFondoActual(wall As Wallpaper)
    End Sub
    Public Sub EstablecerFondo(wall As Wallpaper)
    End Sub
    Public Sub EstablecerAjuste(ajuste As AjusteEnum, wall As Wallpaper)
    End Sub
    Public Sub AgregarActualAMiLista(lista As MiLista)
    End Sub
End Module

Public Class BrightnessFilter
    Inherits IFilter
    Friend Overrides Function GetFilterAction() As Action(Of SixLabors.ImageSharp.Processing.IImageProcessingContext)
        Throw New NotImplementedException
    End Function
    Protected Overrides Function GetSufijoFiltro() As String
        Throw New NotImplementedException
    End Function
End Class
Public Class ContrastFilter
    Inherits BrightnessFilter
End Class
Public Class SaturationFilter
    Inherits BrightnessFilter
End Class
Public Class SharpenFilter
    Inherits BrightnessFilter
End Class
