''' <summary>
''' Core: the stored tables against the in-memory lists, stored files leaving the
''' history, the wallpaper counter, and the settings read at the start.
''' </summary>
Public Class CoreTests
    Inherits Entorno

    ''' <summary>
    ''' Created when the class loads. Fondo puts every local path here, so deletions can be checked
    ''' on real files.
    ''' </summary>
    Private Shared ReadOnly CARPETA_FONDOS As String = IO.Directory.CreateDirectory(IO.Path.Combine(CARPETA_TEMPORAL, "fondos")).FullName

    ''' <summary>
    ''' Builds a wallpaper of the given category (16 by default) whose remote and local paths come
    ''' from the name. The tests compare fresh instances with stored ones, so they rely on
    ''' Wallpaper's own equality, not reference identity.
    ''' </summary>
    Private Shared Function Fondo(nombre As String, Optional catId As Integer = 16) As Wallpaper
        Dim local As String = IO.Path.Combine(CARPETA_FONDOS, nombre)
        Return New Wallpaper With {.ProviderName = "WallpaperStock", .Categoria = New Categoria(catId, "Cat" & catId),
            .RemoteUrl = "https://wallpaperstock.net/" & nombre, .LocalUrl = local, .LocalUrlOriginal = local}
    End Function

    ''' <summary>
    ''' A start with no stored data: empty tables and lists.
    ''' </summary>
    Private Shared Sub Preparar()
        LOGGER = New DefaultLogger
        ' Removes the JSON files under CONFIG_DIR, then reloads so the in-memory lists match that
        ' empty store.
        For Each archivo In IO.Directory.GetFiles(CONFIG_DIR, "*.json")
            IO.File.Delete(archivo)
        Next
        DBManager.CargarTablas()
    End Sub

    ''' <summary>
    ''' Reads every table back (as the start does) and checks it against the lists it mirrors.
    ''' </summary>
    Private Shared Sub AssertTablasIgualesAMemoria()
        ' Captures the history as a copy and the other lists as they are, then reloads. Lists are
        ' compared by UUID and then by their wallpapers in order.
        Dim historial = HistorialManager.GetHistorial().ToList, favs = FAVORITOS, negra = LISTA_NEGRA, listas = MIS_LISTAS
        DBManager.CargarTablas()
        Assert.Equal(historial, HistorialManager.GetHistorial())
        Assert.Equal(favs, FAVORITOS)
        Assert.Equal(negra, LISTA_NEGRA)
        Assert.Equal(listas.Select(Function(l) l.UUID), MIS_LISTAS.Select(Function(l) l.UUID))
        For i As Integer = 0 To listas.Count - 1
            Assert.Equal(listas(i).Fondos, MIS_LISTAS(i).Fondos)
        Next
    End Sub

    <Fact>
    Public Sub HistorialMueveAlFrenteRecortaA50YQuitaIgualQueSuTabla()
        Preparar()
        ' 51 additions: the cap of 50 drops the oldest entry, h1, and the newest, h51, is first.
        For i As Integer = 1 To 51
            FONDO_ACTUAL = Fondo("h" & i & ".jpg")
            HistorialManager.AgregarActualAHistorial()
        Next
        Dim historial = HistorialManager.GetHistorial()
        Assert.Equal(50, historial.Count)
        Assert.Equal(Fondo("h51.jpg"), historial.First)
        Assert.DoesNotContain(Fondo("h1.jpg"), historial)
        AssertTablasIgualesAMemoria()

        ' h10 is already present, so it moves to the front, the count stays at 50 and it appears
        ' only once.
        FONDO_ACTUAL = Fondo("h10.jpg")
        HistorialManager.AgregarActualAHistorial()
        Assert.Equal(50, HistorialManager.GetHistorial().Count)
        Assert.Equal(Fondo("h10.jpg"), HistorialManager.GetHistorial().First)
        Assert.Single(HistorialManager.GetHistorial(), Fondo("h10.jpg"))
        AssertTablasIgualesAMemoria()
        ' The start takes the wallpaper set last as the current one.
        FONDO_ACTUAL = Nothing
        DBManager.CargarTablas()
        Assert.Equal(Fondo("h10.jpg"), FONDO_ACTUAL)

        ' Removal from the history is checked both in memory and, after a reload, in its table.
        HistorialManager.QuitarDeHistorial(Fondo("h20.jpg"))
        Assert.DoesNotContain(Fondo("h20.jpg"), HistorialManager.GetHistorial())
        AssertTablasIgualesAMemoria()
    End Sub

    <Fact>
    Public Sub QuitarDeHistorialBorraSoloArchivosQueNadieGuarda()
        Preparar()
        Dim suelto = Fondo("suelto.jpg"), favorito = Fondo("favorito.jpg"), enLista = Fondo("enlista.jpg"), enNegra = Fondo("negra.jpg"), actual = Fondo("actual.jpg")
        ' The _blue names are filtered copies of suelto and favorito; each should go only when its
        ' source file does.
        Dim archivos = {"suelto.jpg", "suelto_blue.jpg", "favorito.jpg", "favorito_blue.jpg", "enlista.jpg", "negra.jpg", "actual.jpg"}
        For Each a In archivos
            IO.File.WriteAllText(IO.Path.Combine(CARPETA_FONDOS, a), "x")
        Next
        FAVORITOS.Add(favorito)
        ' Each in-memory addition is paired with its table insert, since the final check compares
        ' both.
        DBManager.InsertarFondo("FAVORITOS", favorito)
        Dim lista As New MiLista With {.Nombre = "L", .UUID = "u1", .Fondos = New List(Of Wallpaper) From {enLista}}
        MIS_LISTAS.Add(lista)
        DBManager.InsertarFondosEnLista(lista, lista.Fondos)
        LISTA_NEGRA.Add(enNegra)
        DBManager.InsertarFondo("LISTA_NEGRA", enNegra)
        ' The loop leaves actual as FONDO_ACTUAL, and that wallpaper keeps its file.
        For Each w In {suelto, favorito, enLista, enNegra, actual}
            FONDO_ACTUAL = w
            HistorialManager.AgregarActualAHistorial()
        Next

        ' Removing each entry deletes the file and its filtered copy only for suelto, which no
        ' favourite, list, blacklist or current wallpaper holds.
        For Each w In {suelto, favorito, enLista, enNegra, actual}
            HistorialManager.QuitarDeHistorial(w)
        Next

        Assert.Empty(HistorialManager.GetHistorial())
        Assert.False(IO.File.Exists(suelto.LocalUrl))
        Assert.False(IO.File.Exists(IO.Path.Combine(CARPETA_FONDOS, "suelto_blue.jpg")))
        Assert.True(IO.File.Exists(favorito.LocalUrl))
        Assert.True(IO.File.Exists(IO.Path.Combine(CARPETA_FONDOS, "favorito_blue.jpg")))
        Assert.True(IO.File.Exists(enLista.LocalUrl))
        Assert.True(IO.File.Exists(enNegra.LocalUrl))
        Assert.True(IO.File.Exists(actual.LocalUrl))
        AssertTablasIgualesAMemoria()
    End Sub

    <Fact>
    Public Sub TareasVersionNuevaDejanLasTablasComoLaMemoria()
        Preparar()
        ' Favourites, blacklist and lists are filled only in memory, with some entries in
        ' categories 1066, 37105, 3766, 1091 and 3791.
        FAVORITOS.AddRange({Fondo("f1.jpg", 1066), Fondo("f2.jpg"), Fondo("f3.jpg", 37105)})
        LISTA_NEGRA.AddRange({Fondo("n1.jpg"), Fondo("n2.jpg", 3766)})
        MIS_LISTAS.Add(New MiLista With {.Nombre = "A", .UUID = "a", .Fondos = New List(Of Wallpaper) From {Fondo("l1.jpg", 1091), Fondo("l2.jpg")}})
        MIS_LISTAS.Add(New MiLista With {.Nombre = "B", .UUID = "b", .Fondos = New List(Of Wallpaper) From {Fondo("l3.jpg", 3791)}})

        ' The upgrade tasks remove every entry of those categories and keep the category-16 ones.
        ' Since nothing was inserted into the tables, the final check also requires the tasks to
        ' write the tables from the lists.
        TareasVersionManager.EjecutarTareasVersionNueva("2.8.0.0", "2.9.0.0")

        Assert.Equal({Fondo("f2.jpg")}, FAVORITOS)
        Assert.Equal({Fondo("n1.jpg")}, LISTA_NEGRA)
        Assert.Equal({Fondo("l2.jpg")}, MIS_LISTAS(0).Fondos)
        ' A list that loses all its wallpapers stays, now empty.
        Assert.Empty(MIS_LISTAS(1).Fondos)
        AssertTablasIgualesAMemoria()
    End Sub

    ''' <summary>
    ''' A second provider name, so the counter can hold one value per provider for the same
    ''' category.
    ''' </summary>
    Private Class OtroProveedor
        Inherits WallpaperStockProvider
        Public Overrides Function GetNombre() As String
            Return "Otro"
        End Function
    End Class

    <Fact>
    Public Sub WallCounterSumaLoQueCadaProveedorInformaPorAmbosManagers()
        ' Category 9001 is used nowhere else, so the shared counter starts at 0 for it.
        Dim cat As New Categoria(9001, "Prueba")
        Dim deStock As New CategoriaProvider(1, "a", "a.html", cat, New WallpaperStockProvider)
        Dim deOtro As New CategoriaProvider(2, "b", "b.html", cat, New OtroProveedor)
        Assert.Equal(0, WallCounter.GetCantidadForCategoria(9001))

        Call New SimpleCategoriaRandomManager().ActualizarValoresProveedor(deStock, 40)
        Call New PriorizadoCategoriaRandomManager().ActualizarValoresProveedor(deOtro, 2)
        ' Both managers feed the same counter: 40 + 2 = 42.
        Assert.Equal(42, WallCounter.GetCantidadForCategoria(9001))

        ' A new report from the same provider replaces its value.
        Call New PriorizadoCategoriaRandomManager().ActualizarValoresProveedor(deStock, 10)
        ' deStock's 40 is replaced by 10, giving 10 + 2 = 12; 9002 was never reported.
        Assert.Equal(12, WallCounter.GetCantidadForCategoria(9001))
        Assert.Equal(0, WallCounter.GetCantidadForCategoria(9002))
    End Sub

    <Fact>
    Public Sub ConfiguracionYAjustesDeDepuracionSeLeenAlIniciar()
        Dim debugFile As String = CONFIG_DIR & "debug.json"
        ' Without a settings file or debug file, the load starts from defaults: plain logger, mock
        ' statistics and a created storage folder.
        IO.File.Delete(CONFIG_FILE)
        CargarConfiguracion()
        Assert.IsType(Of DefaultLogger)(LOGGER)
        Assert.IsType(Of EstadisticaManagerMock)(ESTADISTICA_MANAGER)
        Assert.True(IO.Directory.Exists(CONFIG.CarpetaAlmacenamiento))
        CONFIG.AjustePantalla = AjusteEnum.Centro
        CONFIG.ProporcionPermitida = OpcionProporcionEnum.Exacta
        Dim uuid As String = CONFIG.UsuarioUUID
        ' Saves the changed settings so the second load must read them back.
        GuardarConfiguracion()

        ' A debug file with a URL and Log set to true switches the logger and statistics
        ' implementations and sets DEBUG_CONFIG.
        IO.File.WriteAllText(debugFile, "{""URL"":""http://localhost:1/"",""Log"":true}")
        Try
            CargarConfiguracion()
            Assert.IsType(Of DebugLogger)(LOGGER)
            Assert.IsType(Of EstadisticaManagerImpl)(ESTADISTICA_MANAGER)
            Assert.Equal("http://localhost:1/", DEBUG_CONFIG.URL)
            Assert.Equal(uuid, CONFIG.UsuarioUUID)
            Assert.Equal(AjusteEnum.Centro.Id, CONFIG.AjustePantalla.Id)
            Assert.Equal(OpcionProporcionEnum.Exacta.Id, CONFIG.ProporcionPermitida.Id)
        Finally
            IO.File.Delete(debugFile)
            DEBUG_CONFIG = New DebugConfig
            LOGGER = New DefaultLogger
            ESTADISTICA_MANAGER = New EstadisticaManagerMock
        End Try
    End Sub
End Class
