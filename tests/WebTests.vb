Imports System.Net
Imports System.Net.Http

Public Class WebTests
    Inherits Entorno
    Implements IClassFixture(Of ServicioWebFixture)

    ''' <summary>
    ''' xUnit creates one fixture instance and shares it with every test in this class, so the
    ''' folder and port it exposes are the same across tests.
    ''' </summary>
    Private ReadOnly Servicio As ServicioWebFixture

    Public Sub New(servicio As ServicioWebFixture)
        Me.Servicio = servicio
        ' Points the configured base URL at the fixture's local port, so the files the tests write
        ' into the fixture's folder become what the managers read back.
        DEBUG_CONFIG.URL = "http://localhost:" & servicio.Puerto & "/"
    End Sub

    <Fact>
    Public Sub ComprobarActualizacionesSoloDaUnaVersionPosterior()
        Dim actual As Version = GetType(ActualizacionesManager).Assembly.GetName().Version
        Dim carpeta As String = IO.Path.Combine(Servicio.Carpeta, "descargas")
        IO.Directory.CreateDirectory(carpeta)
        Dim nueva As String = New Version(actual.Major, actual.Minor, actual.Build, actual.Revision + 1).ToString()
        IO.File.WriteAllText(IO.Path.Combine(carpeta, "version.json"), "{""Version"": """ & nueva & """, ""FileName"": ""setup.exe""}")
        Dim version As VersionAC = ActualizacionesManager.ComprobarActualizaciones()
        Assert.Equal((nueva, "setup.exe"), (version.Version, version.FileName))

        ' Advertising exactly the running version must give Nothing, because only a strictly later
        ' version counts as an update.
        IO.File.WriteAllText(IO.Path.Combine(carpeta, "version.json"), "{""Version"": """ & actual.ToString() & """, ""FileName"": ""setup.exe""}")
        Assert.Null(ActualizacionesManager.ComprobarActualizaciones())
    End Sub

    <Fact>
    Public Sub EncuestaRespondidaDejaDeEstarPendiente()
        ' The survey offers OtrosId 9 as the free-text choice, and that is the option the answer
        ' below picks.
        IO.File.WriteAllText(IO.Path.Combine(Servicio.Carpeta, "encuesta.json"), "{""Id"": 7, ""Pregunta"": ""¿Qué fondos?"", ""Opciones"": {""1"": ""Autos"", ""2"": ""Playas""}, ""Otros"": true, ""OtrosId"": 9}")
        Dim datos As DatosEncuesta = EncuestaManager.ObtenerDatosEncuesta("u-encuesta")
        Assert.Equal(("¿Qué fondos?", "Playas"), (datos.Pregunta, datos.Opciones(2)))

        EncuestaManager.ResponderEncuesta(New RespuestaEncuesta With {.IdEncuesta = datos.Id, .Usuario = "u-encuesta", .Opcion = 9, .Otros = "Barcos & trenes", .Idioma = "es"})
        ' Once this user has answered, the survey is no longer offered to them, while another user
        ' still receives it.
        Assert.Null(EncuestaManager.ObtenerDatosEncuesta("u-encuesta"))
        Assert.NotNull(EncuestaManager.ObtenerDatosEncuesta("otro"))
    End Sub

    <Fact>
    Public Sub EsVersionMayorComparaParteAParte()
        Assert.True(ActualizacionesManager.EsVersionMayor({2, 8, 0, 0}, {2, 7, 9, 9}))
        Assert.False(ActualizacionesManager.EsVersionMayor({2, 7, 1, 9}, {2, 7, 2, 0}))
        ' Equal versions are not greater, so the comparison is strict.
        Assert.False(ActualizacionesManager.EsVersionMayor({2, 7, 2, 0}, {2, 7, 2, 0}))
        ' Numbers, not text: 2.10 is later than 2.9; a missing part counts as 0.
        Assert.True(ActualizacionesManager.EsVersionMayor(ActualizacionesManager.VersionAArray("2.10.0.0"), ActualizacionesManager.VersionAArray("2.9.0.0")))
        Assert.True(ActualizacionesManager.EsVersionMayor({2, 7, 2, 1}, {2, 7, 2}))
        Assert.False(ActualizacionesManager.EsVersionMayor({2, 7, 2, 0}, {2, 7, 2}))
        ' No version stored yet (first start) counts as the oldest, so every upgrade task runs.
        Assert.True(ActualizacionesManager.EsVersionMayor({2, 7, 2, 0}, ActualizacionesManager.VersionAArray(Nothing)))
    End Sub

    <Fact>
    Public Sub ServidorRemotoAtiendeSusRutas()
        ' FONDO_ACTUAL and MIS_LISTAS are shared globals that the server's replies are built from,
        ' so they are set before it starts.
        Dim fondo As New Wallpaper With {.ProviderName = "P", .Categoria = New Categoria With {.Id = 1}, .RemoteUrl = "http://localhost/playa.jpg", .LocalUrl = "playa.jpg"}
        FONDO_ACTUAL = fondo
        ' Cleared so lists left by other code cannot change the expected list names.
        MIS_LISTAS.Clear()
        MIS_LISTAS.Add(New MiLista With {.Nombre = "Mar", .Fondos = New List(Of Wallpaper) From {fondo}})
        MIS_LISTAS.Add(New MiLista With {.Nombre = "Campo"})

        Dim puerto As Integer = PuertoLibre()
        Dim servidor As New HttpServiceManager()
        servidor.StartUp(puerto)
        Dim base As String = "http://localhost:" & puerto & "/"
        Using cliente As New HttpClient
            ' The state reads OK before a change, CAMBIANDO between OnInitWallChange and
            ' OnEndWallChange.
            Assert.Equal("{""estado"":""OK""}", Pedir(cliente, HttpMethod.Post, base & "estado").Item2)
            servidor.OnInitWallChange()
            Assert.Equal("{""estado"":""CAMBIANDO""}", Pedir(cliente, HttpMethod.Post, base & "estado").Item2)
            servidor.OnEndWallChange(fondo, 0)

            ' Only "Mar" is listed here because it is the only list that holds the current
            ' wallpaper; the "listas" route below returns every list.
            Assert.Equal("{""imagenActual"":""playa.jpg"",""listas"":""Mar""}", Pedir(cliente, HttpMethod.Post, base & "imagen-actual").Item2)
            Assert.Equal("{""listas"":""Mar,Campo""}", Pedir(cliente, HttpMethod.Post, base & "listas").Item2)

            Assert.Equal("{""estado"":""OK""}", Pedir(cliente, HttpMethod.Post, base & "agregar-a-lista", "data={""lista"":""Campo""}").Item2)
            ' The same add is sent twice, yet the check below expects a single entry, so an image
            ' already in the list is not added again.
            Assert.Equal("{""estado"":""OK""}", Pedir(cliente, HttpMethod.Post, base & "agregar-a-lista", "data={""lista"":""Campo""}").Item2)
            Assert.Equal({fondo}, MIS_LISTAS(1).Fondos)
            ' A data value that is not JSON gives the body ERROR instead of a failed request.
            Assert.Equal("{""estado"":""ERROR""}", Pedir(cliente, HttpMethod.Post, base & "agregar-a-lista", "data=no es json").Item2)

            ' Both requests to an unknown path return 400; the body says URL INVALIDA for GET and
            ' METODO INVALIDO for POST.
            Assert.Equal((HttpStatusCode.BadRequest, "{""estado"":""URL INVALIDA""}"), Pedir(cliente, HttpMethod.Get, base & "nada"))
            Assert.Equal((HttpStatusCode.BadRequest, "{""estado"":""METODO INVALIDO""}"), Pedir(cliente, HttpMethod.Post, base & "nada"))
        End Using
    End Sub

    Private Shared Function PuertoLibre() As Integer
        ' Port 0 makes the system pick a free port, which is read back and released so
        ' HttpServiceManager can bind it.
        Dim l As New Sockets.TcpListener(IPAddress.Loopback, 0)
        l.Start()
        Dim puerto As Integer = CType(l.LocalEndpoint, IPEndPoint).Port
        l.Stop()
        Return puerto
    End Function

    ''' <summary>
    ''' Status and body of one request; retries while the server is still starting.
    ''' </summary>
    Private Shared Function Pedir(cliente As HttpClient, metodo As HttpMethod, url As String, Optional cuerpo As String = "") As (HttpStatusCode, String)
        ' Up to 50 attempts 100 ms apart give the server about 5 seconds to start listening.
        For intento As Integer = 1 To 50
            Try
                ' Only POST requests carry the body, as plain string content; GET requests are
                ' sent with no content.
                Dim respuesta = cliente.Send(New HttpRequestMessage(metodo, url) With {.Content = If(metodo = HttpMethod.Post, New StringContent(cuerpo), Nothing)})
                Return (respuesta.StatusCode, respuesta.Content.ReadAsStringAsync().Result)
            Catch ex As HttpRequestException
                Threading.Thread.Sleep(100)
            End Try
        Next
        ' After the last attempt fails, the test fails with the URL as the message.
        Throw New TimeoutException(url)
    End Function
End Class
