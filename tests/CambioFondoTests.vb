Imports System.Text.Json
Imports SixLabors.ImageSharp
Imports SixLabors.ImageSharp.PixelFormats

''' <summary>
''' Change the wallpaper: the provider on its own caches, the download, the choice of
''' resolution, the categories of the settings, the filters and the random managers.
''' </summary>
Public Class CambioFondoTests
    Inherits Entorno

    ''' <summary>
    ''' Storage folder for this class; Preparar makes it CONFIG.CarpetaAlmacenamiento, so a file
    ''' already written here under a wallpaper's name is found instead of downloaded.
    ''' </summary>
    Private Shared ReadOnly CARPETA_FONDOS As String = IO.Path.Combine(CARPETA_TEMPORAL, "cambio")

    ''' <summary>
    ''' Resets the shared globals that the provider and managers read. Every test here except the
    ''' random-manager one calls it first, because those globals carry over from earlier tests.
    ''' </summary>
    Private Shared Sub Preparar()
        ' ReintentosFondo is 2, the number of picks each scripted queue in the first test holds.
        ' Exacta with no smaller resolutions admits only sizes of the screen's ratio that also
        ' cover it.
        CONFIG = New Configuracion With {.CarpetaAlmacenamiento = CARPETA_FONDOS, .ReintentosFondo = 2,
            .ProporcionPermitida = OpcionProporcionEnum.Exacta, .PermitirResolucionesMenores = False}
        IO.Directory.CreateDirectory(CARPETA_FONDOS)
        ' A 1920x1080 screen is the size and 16:9 ratio that every resolution choice below is
        ' measured against.
        SCREEN_WIDTH = 1920
        SCREEN_HEIGHT = 1080
        LOGGER = New DefaultLogger
        ESTADISTICA_MANAGER = New EstadisticaManagerMock
        ' The blacklist is shared and outlives a test, and the first test adds to it.
        LISTA_NEGRA.Clear()
        RANDOM_CATEGORIA_STRATEGY = New PriorizadoCategoriaRandomManager
    End Sub

    ''' <summary>
    ''' Gives the wallpaper indexes in the order the test sets; page 1.
    ''' </summary>
    Private Class Guion
        Implements IRandomManager
        ''' <summary>
        ''' Each pick dequeues the next scripted index. A pick past the end makes Dequeue throw
        ''' InvalidOperationException, so a test that scripts too few indexes fails instead of
        ''' drawing at random.
        ''' </summary>
        Public Indices As New Queue(Of Integer)
        ''' <summary>
        ''' All arguments are ignored: the index comes only from the queue.
        ''' </summary>
        Public Function ObtenerAleatorio(provider As IProvider, categoria As Integer, pagina As Integer, cantFondos As Integer, unicaPagina As Boolean, masNuevosPrimero As Boolean) As Integer Implements IRandomManager.ObtenerAleatorio
            Return Indices.Dequeue()
        End Function
        ''' <summary>
        ''' Always page 1, so the provider reads the page-1 cache file that the first test writes.
        ''' </summary>
        Public Function ObtenerPagina(provider As IProvider, categoria As Integer, paginaMax As Integer, masNuevosPrimero As Boolean) As Integer Implements IRandomManager.ObtenerPagina
            Return 1
        End Function
    End Class

    ''' <summary>
    ''' Provider with the stock provider's behaviour, but with a download base URL the test sets
    ''' (here a local HTTP listener) and public access to the resolution choice.
    ''' </summary>
    Private Class ProveedorLocal
        Inherits WallpaperStockProvider
        Public Url As String
        Public Overrides Function GetDownloadUrl() As String
            Return Url
        End Function
        ''' <summary>
        ''' Exposes the inherited ObtenerMejorResolucion to the resolution test; its result follows
        ''' CONFIG, which the test changes between calls.
        ''' </summary>
        Public Function MejorResolucion(resoluciones As List(Of Resolucion)) As Resolucion
            Return ObtenerMejorResolucion(resoluciones)
        End Function
    End Class

    ''' <summary>
    ''' Handler that keeps the last download progress report, so the test can check the final
    ''' counts.
    ''' </summary>
    Private Class Observador
        Implements WallChangeHandler
        Public Progreso, Total As Long
        Public Sub OnInitWallChange() Implements WallChangeHandler.OnInitWallChange
        End Sub
        ''' <summary>
        ''' Each report overwrites the previous one, so after a full download both fields should
        ''' hold the byte count.
        ''' </summary>
        Public Sub OnWallDownloading(progress As Long, total As Long) Implements WallChangeHandler.OnWallDownloading
            Progreso = progress
            Me.Total = total
        End Sub
        Public Sub OnEndWallChange(WallFile As Wallpaper, ResultadoCambio As Integer) Implements WallChangeHandler.OnEndWallChange
        End Sub
    End Class

    ''' <summary>
    ''' Builds a resolution whose URL is its own size. For example, Res(1920, 1080) has Url
    ''' "/1920x1080.jpg".
    ''' </summary>
    Private Shared Function Res(ancho As Integer, alto As Integer) As Resolucion
        Return New Resolucion With {.Ancho = ancho, .Alto = alto, .Url = $"/{ancho}x{alto}.jpg"}
    End Function

    <Fact>
    Public Sub FondoAleatorioDesdeLasCachesSaltaListaNegraYSinResolucion()
        Preparar()
        Dim guion As New Guion
        RANDOM_STRATEGY = guion
        ' A fresh provider with its categories built, so GetCategorias holds the nature category
        ' whose cache files are written below.
        Dim proveedor As New WallpaperStockProvider
        proveedor.InicializarCategorias()
        Dim naturaleza As CategoriaProvider = proveedor.GetCategorias().Single(Function(c) c.Categoria Is CategoriasEnum.Naturaleza)

        ' Category page (a pagination block of a single link, so page 1) and page 1, in the file
        ' cache; detail pages in the memory cache.
        Dim pagina As String = "<div class='image'><a href='/t-a.html'>a</a></div><div class='image'><a href='/t-b.html'>b</a></div><div class='image'><a href='/t-c.html'>c</a></div>"
        ' File-cache entries live under CONFIG_DIR\cache, named by provider, category and, for a
        ' page, its number. Both hold the same three links: a, b and c.
        IO.Directory.CreateDirectory(CONFIG_DIR & "cache")
        IO.File.WriteAllText(IO.Path.Combine(CONFIG_DIR, "cache", "WallpaperStock_16.json"), "<div class='pagination'><a href='/p2'>2</a></div>" & pagina)
        IO.File.WriteAllText(IO.Path.Combine(CONFIG_DIR, "cache", "WallpaperStock_16_1.json"), pagina)
        ' Pages a and b offer 1280x720 and 1920x1080; under Exacta without smaller sizes only
        ' 1920x1080 qualifies. Its file is pre-written in the storage folder, so choosing it needs
        ' no download.
        For Each nombre In {"a", "b"}
            MemCacheManager.GetInstance().Agregar($"https://wallpaperstock.net/t-{nombre}.html",
                $"<div class='resolutions'><a href='//wallpaperstock.net/t-{nombre}_wallpapers_1280x720_5.html'></a><a href='//wallpaperstock.net/t-{nombre}_wallpapers_1920x1080_5.html'></a></div>")
            IO.File.WriteAllText(IO.Path.Combine(CARPETA_FONDOS, $"t-{nombre}-wallpapers_1920x1080.jpg"), nombre)
        Next
        ' Page c offers only 800x600, which is below the screen size, so it never yields a
        ' resolution.
        MemCacheManager.GetInstance().Agregar("https://wallpaperstock.net/t-c.html", "<div class='resolutions'><a href='//wallpaperstock.net/t-c_wallpapers_800x600_5.html'></a></div>")
        ' Blacklists a's chosen image by its remote URL, so picking index 0 is rejected.
        LISTA_NEGRA.Add(New Wallpaper(proveedor, CategoriasEnum.Naturaleza, Nothing, "/t-a-wallpapers_1920x1080.jpg", 1080, 1920))

        ' Script: index 0 (a, blacklisted), then index 1 (b, accepted).
        guion.Indices = New Queue(Of Integer)({0, 1})
        Dim resultado As CambioFondoResult = proveedor.GetFondoAleatorio(naturaleza)
        Assert.Equal(CambioFondoResult.ESTABLECIDO, resultado.Resultado)
        Assert.Equal("/t-b-wallpapers_1920x1080.jpg", resultado.Fondo.RemoteUrl)
        Assert.Equal(IO.Path.Combine(CARPETA_FONDOS, "t-b-wallpapers_1920x1080.jpg"), resultado.Fondo.LocalUrl)
        ' Both indexes were used, so the blacklisted pick cost one attempt and the retry took b.
        Assert.Empty(guion.Indices)

        ' Both attempts land on c. With no acceptable resolution, the result is NO_HAY_RESOLUCION
        ' and no wallpaper.
        guion.Indices = New Queue(Of Integer)({2, 2})
        resultado = proveedor.GetFondoAleatorio(naturaleza)
        Assert.Equal(CambioFondoResult.NO_HAY_RESOLUCION, resultado.Resultado)
        Assert.Null(resultado.Fondo)
    End Sub

    <Fact>
    Public Sub DescargarFondoDeListaGuardaAvisaYReutiliza()
        Preparar()
        ' Binding port 0 makes the system pick a free port, which is then released for the HTTP
        ' listener.
        Dim libre As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        libre.Start()
        Dim puerto As Integer = CType(libre.LocalEndpoint, Net.IPEndPoint).Port
        libre.Stop()
        ' VB array bounds are inclusive, so this array holds 300001 bytes. Random content keeps
        ' the byte comparison below from passing on zeros.
        Dim imagen(300000) As Byte
        Random.Shared.NextBytes(imagen)
        Dim servidor As New Net.HttpListener
        servidor.Prefixes.Add($"http://localhost:{puerto}/")
        servidor.Start()
        ' Serves exactly one request, whatever its path, and then ends, so the later second
        ' download finds no server.
        Dim atender = Threading.Tasks.Task.Run(Sub()
                                                   Dim ctx = servidor.GetContext()
                                                   ' Setting the length gives the download a total to
                                                   ' report, and the observer's Total is checked
                                                   ' against it.
                                                   ctx.Response.ContentLength64 = imagen.Length
                                                   ctx.Response.OutputStream.Write(imagen, 0, imagen.Length)
                                                   ctx.Response.Close()
                                               End Sub)
        Dim observador As New Observador
        ' Registers the observer so that ObtenerArchivo's progress reports reach it.
        WallpaperManager.AgregarHandler(observador)
        Dim proveedor As New ProveedorLocal With {.Url = $"http://localhost:{puerto}"}
        ' The wallpaper's ProviderName is looked up in PROVIDERS, so the local provider must be
        ' the one listed.
        PROVIDERS = New List(Of IProvider) From {proveedor}
        ' A downloaded web list's wallpaper, with its path on another machine, is fetched through
        ' the provider of its name.
        Dim fondo As New Wallpaper With {.ProviderName = proveedor.GetNombre(), .Categoria = CategoriasEnum.Autos,
            .RemoteUrl = "/img/descarga-1.jpg", .LocalUrl = "C:\Otra\Fondos\descarga-1.jpg", .Height = 1080, .Width = 1920}

        Assert.True(WallpaperManager.ObtenerArchivo(fondo))
        ' Waits for the server task so the response is fully written before the listener stops.
        atender.Wait()
        servidor.Stop()
        ' The file name is kept and the foreign folder is replaced by the storage folder:
        ' C:\Otra\Fondos\descarga-1.jpg becomes CARPETA_FONDOS\descarga-1.jpg, in both LocalUrl
        ' and LocalUrlOriginal.
        Dim local As String = IO.Path.Combine(CARPETA_FONDOS, "descarga-1.jpg")
        Assert.Equal(local, fondo.LocalUrl)
        Assert.Equal(local, fondo.LocalUrlOriginal)
        Assert.Equal(imagen, IO.File.ReadAllBytes(local))
        Assert.Equal(imagen.Length, observador.Progreso)
        Assert.Equal(imagen.Length, observador.Total)

        ' The server is gone: the stored file is taken.
        Dim otra As New Wallpaper(proveedor, CategoriasEnum.Autos, Nothing, "/img/descarga-1.jpg", 1080, 1920)
        ' Same remote URL with the server stopped: only the file stored by the first download can
        ' give this LocalUrl.
        proveedor.DescargarFondo(otra)
        Assert.Equal(local, otra.LocalUrl)
        ' With no provider to fetch it from, nothing is set.
        FONDO_ACTUAL = Nothing
        ' The provider name Otro is not in PROVIDERS, and the file does not exist here.
        WallpaperManager.EstablecerFondoActual(New Wallpaper With {.ProviderName = "Otro", .RemoteUrl = "/img/x.jpg", .LocalUrl = "C:\Otra\x.jpg"})
        Assert.Null(FONDO_ACTUAL)
    End Sub

    <Fact>
    Public Sub MejorResolucionCubreLaPantallaDentroDeLaProporcion()
        Preparar()
        Dim p As New ProveedorLocal
        ' Against 1920x1080: 3840x2160 and 2560x1440 are 16:9 and cover the screen; 1280x720 is
        ' 16:9 but smaller; 1920x1200 is 16:10; and 2560x1080 is wider still.
        Dim todas As New List(Of Resolucion) From {Res(3840, 2160), Res(1280, 720), Res(1920, 1200), Res(2560, 1440), Res(2560, 1080)}
        ' Exacta keeps the covering 16:9 sizes, and the expected width 2560 is the smaller of the
        ' two.
        Assert.Equal(2560, p.MejorResolucion(todas).Ancho)
        CONFIG.ProporcionPermitida = OpcionProporcionEnum.Parecida
        ' Parecida also admits 16:10, and 1920x1200, the only size with height 1200, is expected
        ' over the larger 2560x1440.
        Assert.Equal(1200, p.MejorResolucion(todas).Alto)

        Dim menores As New List(Of Resolucion) From {Res(1280, 720), Res(1600, 900), Res(1280, 1024)}
        ' None of these covers 1920x1080, and smaller sizes are still refused.
        Assert.Null(p.MejorResolucion(menores))
        CONFIG.PermitirResolucionesMenores = True
        ' With smaller sizes allowed, 1600x900 is expected as the largest 16:9 size; 1280x1024 is
        ' 5:4.
        Assert.Equal(1600, p.MejorResolucion(menores).Ancho)

        CONFIG.ProporcionPermitida = OpcionProporcionEnum.MuyParecida
        ' Smaller sizes are still allowed here, so both are refused by ratio alone: about 2.37:1
        ' and 5:4 are not close enough to 16:9.
        Assert.Null(p.MejorResolucion(New List(Of Resolucion) From {Res(2560, 1080), Res(1280, 1024)}))
        CONFIG.ProporcionPermitida = OpcionProporcionEnum.Cualquiera
        ' Cualquiera drops the ratio check, and 2560x1080, which covers the screen, is chosen.
        Assert.Equal(2560, p.MejorResolucion(New List(Of Resolucion) From {Res(2560, 1080), Res(1280, 1024)}).Ancho)
    End Sub

    <Fact>
    Public Sub ProveidasDeCopiasDeLaConfiguracion()
        Preparar()
        ' A second instance with initialised categories that stays out of PROVIDERS; the lookups
        ' below must return the listed instance, not this one.
        Dim viejo As New WallpaperStockProvider
        viejo.InicializarCategorias()
        Dim proveedor As New WallpaperStockProvider
        proveedor.InicializarCategorias()
        PROVIDERS = New List(Of IProvider) From {proveedor}
        CONFIG.Categorias = New List(Of Categoria) From {CategoriasEnum.Anime, CategoriasEnum.Musica}
        ' A JSON round trip gives copies of the categories, as settings read from disk would be,
        ' and the copies carry no Proveidas.
        CONFIG = JsonSerializer.Deserialize(Of Configuracion)(JsonSerializer.Serialize(CONFIG, JSON_OPTIONS), JSON_OPTIONS)
        Assert.Null(CONFIG.Categorias(0).Proveidas)

        ' GetAllProveidas still resolves the copy, through PROVIDERS, to the Anime category
        ' instance and the listed provider.
        Dim proveidas = CategoriasEnum.GetAllProveidas(CONFIG.Categorias(0))
        Assert.Same(proveedor, proveidas.Single().Provider)
        Assert.Same(CategoriasEnum.Anime, proveidas.Single().Categoria)
        ' Both category random managers must pick one of the configured categories from the copies
        ' and pair it with the listed provider.
        For Each manager As ICategoriaRandomManager In {New SimpleCategoriaRandomManager, New PriorizadoCategoriaRandomManager}
            Dim elegida = manager.ObtenerCategoriaProveida(CONFIG.Categorias)
            Assert.Contains(elegida.Categoria.Id, {CategoriasEnum.Anime.Id, CategoriasEnum.Musica.Id})
            Assert.Same(proveedor, elegida.Provider)
        Next

        ' With no enabled providers in the settings, the lookup is empty, although PROVIDERS still
        ' holds the provider.
        CONFIG.Proveedores.Clear()
        Assert.Empty(CategoriasEnum.GetAllProveidas(CONFIG.Categorias(0)))
        ' GetPrincipales includes the Offline category only when its second flag is True.
        Assert.DoesNotContain(CategoriasEnum.Offline, CategoriasEnum.GetPrincipales(True, False))
        Assert.Contains(CategoriasEnum.Offline, CategoriasEnum.GetPrincipales(True, True))
    End Sub

    <Fact>
    Public Sub FiltrosPorNombreHorarioNocturnoYArchivoExistente()
        Preparar()
        Dim carpeta = IO.Directory.CreateDirectory(IO.Path.Combine(CARPETA_TEMPORAL, "filtros")).FullName
        Dim original As String = IO.Path.Combine(carpeta, "foto.jpg")
        ' At 64x36, the image has the screen's 16:9 ratio.
        Using img As New Image(Of Rgba32)(64, 36, New Rgba32(120, 80, 200))
            img.SaveAsJpeg(original)
        End Using
        Dim fm As New FilterManager
        ' With no filter enabled, the original path comes back unchanged.
        Assert.Equal(original, fm.AplicarFiltros(original))
        ' The blur alone, of a square image on a 16:9 screen: its stored copy is taken.
        Dim cuadrada As String = IO.Path.Combine(carpeta, "cuadrada.jpg")
        Using img As New Image(Of Rgba32)(40, 40, New Rgba32(120, 80, 200))
            img.SaveAsJpeg(cuadrada)
        End Using
        ' Pre-writes the name that the blur filter gives the square image: its own name with _difu
        ' added.
        IO.File.WriteAllText(IO.Path.Combine(carpeta, "cuadrada_difu.jpg"), "ya estaba")
        CONFIG.DifuminadoBordes = True
        Assert.Equal(IO.Path.Combine(carpeta, "cuadrada_difu.jpg"), fm.AplicarFiltros(cuadrada))
        CONFIG.DifuminadoBordes = False

        CONFIG.AumentarContraste = True
        CONFIG.AumentarSaturacion = True
        CONFIG.AumentarEnfocado = True
        CONFIG.ModoNocturno = True
        ' A night window that starts one hour from now is not active, so the day filters apply.
        CONFIG.ModoNocturnoDesde = Now.AddHours(1).ToString("HH:mm")
        CONFIG.ModoNocturnoHasta = Now.AddHours(2).ToString("HH:mm")
        Dim deDia As String = fm.AplicarFiltros(original)
        ' Each active filter appends its suffix, here in the order contrast, saturation, sharpen.
        Assert.Equal(IO.Path.Combine(carpeta, "foto_contrast_n1_saturation_n1_sharpen_n1.jpg"), deDia)
        ' The filtered image keeps the source width of 64.
        Assert.Equal(64, Image.Identify(deDia).Width)

        ' A window from an hour ago to an hour ahead contains now, so night mode replaces contrast
        ' and saturation with brightness and blue, keeping sharpen.
        CONFIG.ModoNocturnoDesde = Now.AddHours(-1).ToString("HH:mm")
        CONFIG.ModoNocturnoHasta = Now.AddHours(1).ToString("HH:mm")
        Dim deNoche As String = IO.Path.Combine(carpeta, "foto_brightness_n1_blue_sharpen_n1.jpg")
        IO.File.WriteAllText(deNoche, "ya estaba")
        Assert.Equal(deNoche, fm.AplicarFiltros(original))
        ' The existing file was returned without being overwritten.
        Assert.Equal("ya estaba", IO.File.ReadAllText(deNoche))

        ' The fill filter gives transparent areas a black background.
        Dim relleno As New FillBackgroundFilter
        ' The fill filter inserts _fillbk before the extension and keeps the extension.
        Assert.Equal("foto_fillbk.png", relleno.AplicarNombre("foto.png"))
        Using img As New Image(Of Rgba32)(2, 2, New Rgba32(0, 0, 0, 0))
            img.Mutate(relleno.GetFilterAction())
            ' A fully transparent pixel becomes opaque black.
            Assert.Equal(New Rgba32(0, 0, 0, 255), img(1, 1))
        End Using
    End Sub

    <Fact>
    Public Sub RandomManagersMenosMostradosPrimeroYPaginasEnRango()
        LOGGER = New DefaultLogger
        Dim proveedor As New WallpaperStockProvider
        Dim simple As New SimpleRandomManager
        Dim vistos As New List(Of Integer)
        For i As Integer = 1 To 4
            ' Four picks on a page of four wallpapers return each index from 0 to 3 once, in any
            ' order.
            vistos.Add(simple.ObtenerAleatorio(proveedor, 1, 1, 4, False, True))
        Next
        Assert.Equal({0, 1, 2, 3}, vistos.OrderBy(Function(x) x))
        ' A page of another size starts counting again.
        Dim primero As Integer = simple.ObtenerAleatorio(proveedor, 1, 1, 2, False, True)
        ' 1 - primero maps 0 to 1 and 1 to 0, so the two picks cover both indexes of the
        ' two-wallpaper page.
        Assert.Equal(1 - primero, simple.ObtenerAleatorio(proveedor, 1, 1, 2, False, True))

        Dim priorizado As New PriorizadoRandomManager
        ' Makes 300 draws, with masNuevosPrimero alternating by i Mod 2. Pages must stay within 1
        ' to 3, and indexes within 0 to 4 for a page of five.
        For i As Integer = 1 To 300
            Assert.InRange(simple.ObtenerPagina(proveedor, 1, 3, True), 1, 3)
            Assert.InRange(priorizado.ObtenerPagina(proveedor, 1, 3, i Mod 2 = 0), 1, 3)
            Assert.InRange(priorizado.ObtenerAleatorio(proveedor, 1, 1, 5, True, i Mod 2 = 0), 0, 4)
        Next
    End Sub
End Class
