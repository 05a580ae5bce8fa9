Imports System.Windows

Partial Public Class Application
    Inherits System.Windows.Application

    ''' <summary>
    ''' The start, before MainWindow opens: settings and stored data, providers, random strategies,
    ''' theme and the upgrade tasks.
    ''' </summary>
    Private Sub Application_Startup(sender As Object, e As StartupEventArgs) Handles Me.Startup
        CargarConfiguracion()
        DBManager.CargarTablas()
        Dim pantalla = DevWilson.ScreenSize.GetScreenSize
        SCREEN_WIDTH = pantalla.Width
        SCREEN_HEIGHT = pantalla.Height

        Dim proveedor As New WallpaperStockProvider
        proveedor.InicializarCategorias()
        PROVIDERS.Add(proveedor)
        ProvidersManager.FiltrarDeshabilitados()
        RANDOM_STRATEGY = New PriorizadoRandomManager
        RANDOM_CATEGORIA_STRATEGY = New PriorizadoCategoriaRandomManager

        THEME_MANAGER = New ThemeManager
        THEME_MANAGER.RefreshCurrentTheme(False)

        Dim versionActual As String = GetType(Application).Assembly.GetName().Version.ToString()
        If CONFIG.UltimaVersion <> versionActual Then
            TareasVersionManager.EjecutarTareasVersionNueva(CONFIG.UltimaVersion, versionActual)
            CONFIG.UltimaVersion = versionActual
            GuardarConfiguracion()
        End If
    End Sub

    ''' <summary>
    ''' The rest of the start, once MainWindow exists: sync, the hourly list refresh, the remote
    ''' server and the wallpaper change of each start.
    ''' </summary>
    Friend Shared Sub IniciarTareas()
        SYNC_MANAGER = New SyncManager
        Call New WebListasManager().InicializarRefresco()
        If DEBUG_CONFIG.EnableHTTP Then
            Call New HttpServiceManager().StartUp(DEBUG_CONFIG.HTTPPort)
        End If
        Dim disparador As New DisparadorInicio
        WallpaperManager.AgregarHandler(disparador)
        disparador.Inicializar()
    End Sub
End Class
