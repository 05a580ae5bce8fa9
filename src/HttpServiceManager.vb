Imports System.Net
Imports System.Text.Json
Imports ElMariachi.Http.Server
Imports ElMariachi.Http.Server.Models
Imports ElMariachi.Http.Server.Models.BodyContent
Imports ElMariachi.Http.Server.Models.ResponseContent
Imports ElMariachi.Http.Server.Services
Imports Microsoft.Extensions.DependencyInjection


Public Class HttpServiceManager
    Implements WallChangeHandler

    Private listener As HttpListener
    Private Port As Integer = 8888

    ''' <summary>
    ''' Set and cleared by the WallChangeHandler callbacks below, and read by the /estado endpoint.
    ''' </summary>
    Private Cambiando As Boolean = False

    Sub StartUp(puerto As Integer)
        ' Nothing for an Integer is 0, so passing 0 keeps the default port 8888.
        If puerto <> Nothing Then
            Port = puerto
        End If
        ' Registering this object makes the change callbacks update Cambiando.
        WallpaperManager.AgregarHandler(Me)
        ' Listen runs on its own thread, so StartUp returns without waiting for the server.
        Dim T As New Threading.Thread(AddressOf Listen)
        T.Start()
    End Sub

    ''' <summary>
    ''' Routes by method and then by path. Only the GET paths are accepted both with and without a
    ''' leading slash. GET serves files from the Remote folder under the application directory, or
    ''' the current wallpaper's bytes. POST paths return JSON. An unknown path gets 400 with a JSON
    ''' estado. Any other method leaves the status at Ok with an empty body.
    ''' </summary>
    Sub OnRequest(request As ElMariachi.Http.Server.Models.IHttpRequest)
        Dim Salida As String = ""
        Dim ContentType As String = "application/json"
        Dim R As New ElMariachi.Http.Server.Models.HttpResponse(ElMariachi.Http.Server.Models.HttpStatus.Ok)

        If request.Method = "GET" Then
            If request.AbsRequestUri.AbsolutePath = "" Or request.AbsRequestUri.AbsolutePath = "/" Then
                ContentType = "text/html"
                Salida = IO.File.ReadAllText(AppDomain.CurrentDomain.BaseDirectory & "Remote\remote.html")
            ElseIf request.AbsRequestUri.AbsolutePath = "ajax.js" Or request.AbsRequestUri.AbsolutePath = "/ajax.js" Then
                ContentType = "text/javascript"
                Salida = IO.File.ReadAllText(AppDomain.CurrentDomain.BaseDirectory & "Remote\ajax.js")
            ElseIf request.AbsRequestUri.AbsolutePath = "get-imagen" Or request.AbsRequestUri.AbsolutePath = "/get-imagen" Then
                ContentType = "image/jpeg"
                ' The image bytes go straight into Content. The image/jpeg type later tells the
                ' final step not to replace them with string content.
                R.Content = New ElMariachi.Http.Server.Models.ResponseContent.ByteArrayResponseContent(IO.File.ReadAllBytes(FONDO_ACTUAL.LocalUrl))
            Else
                Salida = "{""estado"":""URL INVALIDA""}"
                R.Status = ElMariachi.Http.Server.Models.HttpStatus.BadRequest
            End If
        ElseIf request.Method = "POST" Then
            If request.AbsRequestUri.AbsolutePath = "/cambiar" Then
                WallpaperManager.CambiarFondo()
                Salida = "{""estado"":""OK""}"
            ElseIf request.AbsRequestUri.AbsolutePath = "/estado" Then
                If Cambiando Then
                    Salida = "{""estado"":""CAMBIANDO""}"
                Else
                    Salida = "{""estado"":""OK""}"
                End If
            ElseIf request.AbsRequestUri.AbsolutePath = "/imagen-actual" Then
                ' Collects every list whose Fondos contains the current wallpaper. For example,
                ' lists A and B give the names text "A, B".
                Dim listasQuePosee As New List(Of MiLista)
                For Each L As MiLista In MIS_LISTAS
                    If L.Fondos.Contains(FONDO_ACTUAL) Then
                        listasQuePosee.Add(L)
                    End If
                Next
                Dim nombresListas As String = String.Join(", ", listasQuePosee.Select(Function(x) x.Nombre).ToList)

                Salida = "{""imagenActual"":" & GetJson(NombreCorto(FONDO_ACTUAL.LocalUrl)) & ",""listas"":" & GetJson(nombresListas) & "}"
            ElseIf request.AbsRequestUri.AbsolutePath = "/listas" Then
                ' Names here are joined with a bare comma, unlike the ", " used for imagen-actual.
                Salida = "{""listas"":" & GetJson(String.Join(",", MIS_LISTAS.Select(Function(L) L.Nombre))) & "}"
            ElseIf request.AbsRequestUri.AbsolutePath = "/agregar-a-lista" Then
                Dim cuerpo As String = New IO.StreamReader(request.InputStream).ReadToEnd
                ' Removes every "data=" in the body, not only a leading one, before the text is
                ' parsed as a JSON object with string values.
                cuerpo = cuerpo.Replace("data=", "")
                Try
                    ' A malformed body or a missing "lista" key ends in the Catch, which reports
                    ' ERROR while the HTTP status stays Ok.
                    Dim atributos As Dictionary(Of String, String) = JsonSerializer.Deserialize(Of Dictionary(Of String, String))(cuerpo, JSON_OPTIONS)
                    Dim L As MiLista = ObtenerListaPorNombre(atributos("lista"))
                    WallpaperManager.AgregarActualAMiLista(L)
                    Salida = "{""estado"":""OK""}"
                Catch ex As Exception
                    Salida = "{""estado"":""ERROR""}"
                End Try
            Else
                Salida = "{""estado"":""METODO INVALIDO""}"
                R.Status = ElMariachi.Http.Server.Models.HttpStatus.BadRequest
            End If
        End If
        ' Only the image branch sets Content itself. Every other outcome, including errors, sends
        ' Salida as text.
        If ContentType <> "image/jpeg" Then
            R.Content = New ElMariachi.Http.Server.Models.ResponseContent.StringResponseContent(Salida, ContentType)
        End If
        request.SendResponse(R)
    End Sub

    ''' <summary>
    ''' Returns the first list whose name matches exactly, or Nothing when none matches.
    ''' </summary>
    Private Function ObtenerListaPorNombre(nombreLista As String) As MiLista
        For Each L As MiLista In MIS_LISTAS
            If L.Nombre = nombreLista Then
                Return L
            End If
        Next
        Return Nothing
    End Function

    Sub OnInitWallChange() Implements WallChangeHandler.OnInitWallChange
        Cambiando = True
    End Sub

    ''' <summary>
    ''' Download progress is not tracked by this handler.
    ''' </summary>
    Sub OnWallDownloading(progress As Long, total As Long) Implements WallChangeHandler.OnWallDownloading

    End Sub

    Sub OnEndWallChange(WallFile As Wallpaper, ResultadoCambio As Integer) Implements WallChangeHandler.OnEndWallChange
        Cambiando = False
    End Sub

    ''' <summary>
    ''' Builds a new service container, takes the IHttpServer it registers and binds it on all
    ''' interfaces at Port, with OnRequest as the callback for each request.
    ''' </summary>
    Async Sub Listen()
        Dim services = New ServiceCollection()
        services.AddHttpServer()
        Dim serviceProvider = services.BuildServiceProvider()
        Dim Server As IHttpServer = serviceProvider.GetService(Of IHttpServer)

        Server.IPAddress = IPAddress.Any
        Server.Port = Me.Port
        Await Server.Start(AddressOf OnRequest)
    End Sub
End Class
