Imports System.IO
Imports System.Text.Json.Nodes

''' <summary>
''' Starts the web-service stand-in once, on a free localhost port with a temporary data folder.
''' </summary>
Public Class ServicioWebFixture
    Implements IDisposable

    ''' <summary>
    ''' Data folder handed to the server; tests read and write its files, such as megusta.json,
    ''' thumbs and deshabilitados.json, directly.
    ''' </summary>
    Public ReadOnly Carpeta As String = Path.Combine(Path.GetTempPath(), "ServicioWeb_" & Guid.NewGuid().ToString("N"))
    Public ReadOnly Puerto As Integer

    Public Sub New()
        ' Port 0 makes the system pick a free port, which is released again for the server.
        Dim libre As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        libre.Start()
        Puerto = CType(libre.LocalEndpoint, Net.IPEndPoint).Port
        libre.Stop()
        ' xunit builds this fixture once for the class through IClassFixture and calls Dispose
        ' after its last test.
        ServicioWeb.Servidor.Iniciar(Puerto, Carpeta)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ServicioWeb.Servidor.Detener()
    End Sub
End Class

Public Class ServicioWebTests
    Inherits Entorno
    Implements IClassFixture(Of ServicioWebFixture)

    Private ReadOnly Servicio As ServicioWebFixture

    Public Sub New(servicio As ServicioWebFixture)
        Me.Servicio = servicio
        ' Each test instance points DEBUG_CONFIG.URL at the local server, which the service calls
        ' below then reach.
        DEBUG_CONFIG.URL = "http://localhost:" & servicio.Puerto & "/"
    End Sub

    Private Shared Function NuevoFondo(categoria As Categoria, remota As String, local As String) As Wallpaper
        Return New Wallpaper With {.ProviderName = "WallpaperStock", .Categoria = categoria, .RemoteUrl = remota, .LocalUrl = local, .LocalUrlOriginal = local}
    End Function

    <Fact>
    Public Sub ListaPublicadaVuelveConLaCarpetaDeEsteEquipo()
        ' Settings at publishing time: lists carry the user name ana and local paths under
        ' C:\Fondos.
        CONFIG = New Configuracion With {.CarpetaAlmacenamiento = "C:\Fondos", .Usuario = "ana"}
        Dim playa As New MiLista With {.Nombre = "Playa", .UUID = Guid.NewGuid().ToString()}
        playa.Fondos.Add(NuevoFondo(New Categoria(16, "Naturaleza"), "http://r/a.jpg", "C:\Fondos\a.jpg"))
        Dim hot As New MiLista With {.Nombre = "Hot", .UUID = Guid.NewGuid().ToString()}
        ' The list holding a category-11 wallpaper is left out of ObtenerListas until
        ' MostrarContenidoHot is set.
        hot.Fondos.Add(NuevoFondo(New Categoria(11, "Chicas"), "http://r/h.jpg", "C:\Fondos\h.jpg"))
        WebListasManager.EnviarLista(playa)
        WebListasManager.EnviarLista(hot)

        ' The storage folder changes after publishing, so a downloaded list's local paths take
        ' this folder: C:\Fondos\a.jpg becomes D:\Otra\a.jpg.
        CONFIG.CarpetaAlmacenamiento = "D:\Otra"
        ' The server's data lives for the whole class, so this exact list holds only while no
        ' other test publishes lists.
        Assert.Equal({"Playa"}, WebListasManager.ObtenerListas().Select(Function(l) l.Nombre))
        CONFIG.MostrarContenidoHot = True
        Dim listas = WebListasManager.ObtenerListas()
        Assert.Equal({"Playa", "Hot"}, listas.Select(Function(l) l.Nombre))
        Assert.Equal("ana", listas(0).Usuario)

        Dim bajada As MiLista = WebListasManager.ObtenerLista(playa.UUID)
        Assert.Equal("D:\Otra\a.jpg", bajada.Fondos.Single().LocalUrl)
        Assert.Equal("D:\Otra\a.jpg", bajada.Fondos.Single().LocalUrlOriginal)
        ' An unknown UUID gives Nothing.
        Assert.Null(WebListasManager.ObtenerLista("no-existe"))
    End Sub

    <Fact>
    Public Sub MeGustaQuedaRegistradoYPideSuMiniatura()
        CONFIG = New Configuracion With {.UsuarioUUID = "u-megusta"}
        Dim fondo = NuevoFondo(New Categoria(6, "Autos"), "http://r/b.jpg", Path.Combine(CARPETA_TEMPORAL, "b.jpg"))
        MeGustanManager.AgregarNoMeGusta(fondo)
        WallStatsManager.RegistrarFondoEstablecido(fondo)

        Dim registros As JsonArray = Nothing
        Dim limite = Date.Now.AddSeconds(10)
        ' The two records may be written after the calls return, so the file is polled every 50 ms
        ' until both appear or 10 seconds pass.
        Do While (registros Is Nothing OrElse registros.Count < 2) And Date.Now < limite
            Threading.Thread.Sleep(50)
            Try
                registros = JsonNode.Parse(File.ReadAllText(Path.Combine(Servicio.Carpeta, "megusta.json"))).AsArray()
            Catch ex As Exception
                ' Read while the stand-in was writing it: read again.
            End Try
        Loop
        ' The md5 covers the provider name, category id and remote URL, joined with underscores.
        Dim md5 As String = HashManager.GetStringMD5("WallpaperStock_6_http://r/b.jpg")
        Dim noMeGusta = registros.Single(Function(r) r("operacion").GetValue(Of String)() = "NO_ME_GUSTA")
        Assert.Equal(md5, noMeGusta("md5").GetValue(Of String)())
        ' cpuid carries CONFIG.UsuarioUUID.
        Assert.Equal("u-megusta", noMeGusta("cpuid").GetValue(Of String)())
        Assert.Single(registros, Function(r) r("operacion").GetValue(Of String)() = "FONDO_ESTABLECIDO")

        ' The program's thumbnail is drawn with WPF, which doesn't run here: its answer and its
        ' THUMB post are made as MeGustanManager makes them.
        Dim pedido As New MeGustaElem With {.operacion = "ME_GUSTA", .md5 = md5}
        ' A like for an md5 with no stored thumbnail answers thumb; after the THUMB post below,
        ' the same like answers OK.
        Assert.Equal("thumb", FuncionesHttp.DoPost(Of String, MeGustaElem)(pedido, UrlsManager.ME_GUSTA_URL))
        ' The bytes are sent as Base64 and then URL-encoded, since Base64 can contain +, / and =,
        ' and the server stores them decoded under thumbs.
        Dim thumb As New ThumbData With {.operacion = "THUMB", .md5 = md5, .data = Web.HttpUtility.UrlEncode(Convert.ToBase64String({255, 216, 255, 251}))}
        FuncionesHttp.DoPost(Of String, ThumbData)(thumb, UrlsManager.ME_GUSTA_URL)
        Assert.Equal({255, 216, 255, 251}, File.ReadAllBytes(Path.Combine(Servicio.Carpeta, "thumbs", md5 & ".jpg")).Select(Function(b) CInt(b)))
        Assert.Equal("OK", FuncionesHttp.DoPost(Of String, MeGustaElem)(pedido, UrlsManager.ME_GUSTA_URL))
    End Sub

    <Fact>
    Public Sub FiltrarDeshabilitadosQuitaLosDelServicio()
        Dim archivo = Path.Combine(Servicio.Carpeta, "deshabilitados.json")
        ' Names in the file that match no provider in PROVIDERS leave the list unchanged.
        File.WriteAllText(archivo, "[""Otro""]")
        PROVIDERS = New List(Of IProvider) From {New WallpaperStockProvider}
        ProvidersManager.FiltrarDeshabilitados()
        Assert.Single(PROVIDERS)
        ' The file is read again on each call, and once the provider's name is listed, that
        ' provider is removed.
        File.WriteAllText(archivo, "[""Otro"", ""WallpaperStock""]")
        ProvidersManager.FiltrarDeshabilitados()
        Assert.Empty(PROVIDERS)
    End Sub

    ''' <summary>
    ''' SyncManager can't be built here (its DispatcherTimer field): its calls are made as it makes
    ''' them, the push as raw "data=" &amp; JSON.
    ''' </summary>
    <Fact>
    Public Sub SincronizacionPorUsuario()
        Dim usuario = Guid.NewGuid().ToString()
        ' A fresh user id has no record on the server.
        Assert.Equal("SIN_REGISTRO", FuncionesHttp.DoGet(Of DatosSync)(UrlsManager.SYNC_INFO_URL & usuario).status)

        Dim datos As New DatosSync With {.operacion = "PUSH_SYNC", .usuario = usuario, .syncId = 3,
            .config = New Configuracion With {.Usuario = "ana"},
            .favoritos = New List(Of Wallpaper) From {NuevoFondo(New Categoria(6, "Autos"), "http://r/a%20b+c.jpg", "C:\Fondos\a b.jpg")}}
        FuncionesHttp.DoPost(Text.Encoding.UTF8.GetBytes("data=" & GetJson(datos)), UrlsManager.SYNC_URL)

        Dim info = FuncionesHttp.DoGet(Of DatosSync)(UrlsManager.SYNC_INFO_URL & usuario)
        ' The pushed syncId comes back in the info.
        Assert.Equal(("OK", 3), (info.status, info.syncId))
        Dim recibidos = FuncionesHttp.DoGet(Of DatosSync)(UrlsManager.SYNC_URL & usuario)
        Assert.Equal("OK", recibidos.status)
        Assert.Equal("ana", recibidos.config.Usuario)
        Assert.Equal("http://r/a%20b+c.jpg", recibidos.favoritos.Single().RemoteUrl)
    End Sub
End Class
