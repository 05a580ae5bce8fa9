Imports System.Net.Http
Imports HtmlAgilityPack

''' <summary>
''' Base of the online wallpaper sources: page caches, HTML helpers, the choice of resolution and
''' the download into the storage folder.
''' </summary>
Public MustInherit Class AbstractProvider
    Implements IProvider

    Private Shared ReadOnly CLIENTE As New HttpClient

    Protected CatList As List(Of CategoriaProvider)

    Public MustOverride Function GetUrl() As String Implements IProvider.GetUrl
    Public MustOverride Function GetDownloadUrl() As String Implements IProvider.GetDownloadUrl
    Public MustOverride Function GetNombre() As String Implements IProvider.GetNombre
    Public MustOverride Sub InicializarCategorias() Implements IProvider.InicializarCategorias
    Public MustOverride Function GetFondoAleatorio(categoria As CategoriaProvider) As CambioFondoResult Implements IProvider.GetFondoAleatorio
    Public MustOverride Function GetNombreFondo(url As String) As String Implements IProvider.GetNombreFondo
    Public MustOverride Function GetUrlsLink(fondo As Wallpaper) As List(Of Link) Implements IProvider.GetUrlsLink
    Public MustOverride Function HasLinkUrl(fondo As Wallpaper) As Boolean Implements IProvider.HasLinkUrl

    Public Function GetCategorias() As List(Of CategoriaProvider) Implements IProvider.GetCategorias
        Return CatList
    End Function

    ''' <summary>
    ''' The page kept in the file cache (CONFIG_DIR\cache\archivo), else downloaded and stored there.
    ''' </summary>
    Protected Function GetDocumentFromCacheOrUrl(archivo As String, url As String) As HtmlDocument
        Dim ruta As String = IO.Path.Combine(CONFIG_DIR, "cache", archivo)
        Dim html As String
        If IO.File.Exists(ruta) Then
            ESTADISTICA_MANAGER.LogCacheUse(True)
            html = IO.File.ReadAllText(ruta)
        Else
            ESTADISTICA_MANAGER.LogCacheUse(False)
            html = FuncionesHttp.DoGet(Of String)(url)
            IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(ruta))
            IO.File.WriteAllText(ruta, html)
        End If
        Dim doc As New HtmlDocument
        doc.LoadHtml(html)
        Return doc
    End Function

    ''' <summary>
    ''' The page from the memory cache, else downloaded and added to it.
    ''' </summary>
    Protected Function GetDocumentByUrl(url As String) As HtmlDocument
        Dim cache As MemCacheManager = MemCacheManager.GetInstance()
        Dim html As String = cache.Obtener(url)
        If html Is Nothing Then
            html = FuncionesHttp.DoGet(Of String)(url)
            cache.Agregar(url, html)
        End If
        Dim doc As New HtmlDocument
        doc.LoadHtml(html)
        Return doc
    End Function

    Protected Function GetByClass(node As HtmlNode, clase As String) As List(Of HtmlNode)
        Return node.Descendants().Where(Function(n) n.HasClass(clase)).ToList
    End Function

    ''' <summary>
    ''' The narrowest resolution that covers the screen with a proportion within
    ''' CONFIG.ProporcionPermitida of the screen's; with CONFIG.PermitirResolucionesMenores, else the
    ''' widest one of such proportion. Nothing when none fits.
    ''' </summary>
    Protected Function ObtenerMejorResolucion(resoluciones As List(Of Resolucion)) As Resolucion
        Dim proporcionPantalla As Double = SCREEN_WIDTH / SCREEN_HEIGHT
        Dim validas As List(Of Resolucion) = resoluciones.Where(Function(r) Math.Abs(r.Ancho / r.Alto - proporcionPantalla) <= CONFIG.ProporcionPermitida.Valor).ToList
        validas.Sort()
        For Each r In validas
            If r.Ancho >= SCREEN_WIDTH And r.Alto >= SCREEN_HEIGHT Then Return r
        Next
        If CONFIG.PermitirResolucionesMenores And validas.Count > 0 Then Return validas.Last
        Return Nothing
    End Function

    Protected Function EstaEnListaNegra(fondo As Wallpaper) As Boolean
        Return LISTA_NEGRA.Contains(fondo)
    End Function

    ''' <summary>
    ''' Downloads GetDownloadUrl() &amp; RemoteUrl into CONFIG.CarpetaAlmacenamiento (a file already
    ''' stored is reused) and sets LocalUrl and LocalUrlOriginal; they stay Nothing when it fails.
    ''' </summary>
    Protected Friend Sub DescargarFondo(fondo As Wallpaper)
        Dim local As String = IO.Path.Combine(CONFIG.CarpetaAlmacenamiento, NombreCortoUrl(fondo.RemoteUrl))
        Dim yaGuardado As Boolean = IO.File.Exists(local)
        If Not yaGuardado Then
            Try
                IO.Directory.CreateDirectory(CONFIG.CarpetaAlmacenamiento)
                Using respuesta As HttpResponseMessage = CLIENTE.GetAsync(GetDownloadUrl() & fondo.RemoteUrl, HttpCompletionOption.ResponseHeadersRead).Result
                    respuesta.EnsureSuccessStatusCode()
                    Dim total As Long = If(respuesta.Content.Headers.ContentLength, -1)
                    Using origen As IO.Stream = respuesta.Content.ReadAsStream(), destino As New IO.FileStream(local, IO.FileMode.Create)
                        Dim buffer(81919) As Byte
                        Dim progreso As Long = 0
                        Dim leidos As Integer = origen.Read(buffer, 0, buffer.Length)
                        While leidos > 0
                            destino.Write(buffer, 0, leidos)
                            progreso += leidos
                            WallpaperManager.NotificarDescarga(progreso, total)
                            leidos = origen.Read(buffer, 0, buffer.Length)
                        End While
                    End Using
                End Using
            Catch ex As Exception
                ' A partial file would be taken as stored on the next try.
                If IO.File.Exists(local) Then IO.File.Delete(local)
                LOGGER.SaveLog("No se pudo descargar el fondo " & fondo.RemoteUrl, ex)
                Return
            End Try
        End If
        fondo.LocalUrl = local
        fondo.LocalUrlOriginal = local
        ESTADISTICA_MANAGER.LogWallDescarga(fondo, yaGuardado)
    End Sub

    ''' <summary>
    ''' The file name in a URL: "//a/b/foto.jpg" gives "foto.jpg".
    ''' </summary>
    Protected Function NombreCortoUrl(url As String) As String
        Return url.Substring(url.LastIndexOf("/") + 1)
    End Function
End Class
