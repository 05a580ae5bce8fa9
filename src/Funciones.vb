Imports System.Runtime.InteropServices
Imports System.Text.Json

''' <summary>
''' Globals of the program (settings, stored lists, strategies, paths) and the helpers that every
''' part calls.
''' </summary>
Public Module Funciones
    Public CONFIG As Configuracion
    Public DEBUG_CONFIG As New DebugConfig
    Public LOGGER As DefaultLogger = New DefaultLogger
    Public ESTADISTICA_MANAGER As IEstadisticaManager = New EstadisticaManagerMock
    Public THEME_MANAGER As ThemeManager
    Public JSON_OPTIONS As New JsonSerializerOptions With {.IncludeFields = True}
    Public FONDO_ACTUAL As Wallpaper
    Public MIS_LISTAS As New List(Of MiLista)
    Public LISTA_NEGRA As New List(Of Wallpaper)
    Public FAVORITOS As New List(Of Wallpaper)
    Public PROVIDERS As New List(Of IProvider)
    Public SCREEN_WIDTH As Integer
    Public SCREEN_HEIGHT As Integer
    Public RANDOM_STRATEGY As IRandomManager
    Public RANDOM_CATEGORIA_STRATEGY As ICategoriaRandomManager
    Public SYNC_MANAGER As SyncManager

    ''' <summary>
    ''' The user's application-data folder plus BririLio, ending with a separator. Created here.
    ''' </summary>
    Public CONFIG_DIR As String = IO.Directory.CreateDirectory(IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "BririLio")).FullName & IO.Path.DirectorySeparatorChar
    Public CONFIG_FILE As String = CONFIG_DIR & "config.json"
    Public LOG_FILE As String = CONFIG_DIR & "log.txt"
    Public DEBUG_LOG_FILE As String = CONFIG_DIR & "debug_log.txt"
    Public LISTA_NEGRA_FILE As String = CONFIG_DIR & "lista_negra.json"
    Public FAVORITOS_FILE As String = CONFIG_DIR & "favoritos.json"
    Public MIS_LISTAS_FILE As String = CONFIG_DIR & "mis_listas.json"
    Private DEBUG_CONFIG_FILE As String = CONFIG_DIR & "debug.json"

    ''' <summary>
    ''' Debug settings (when their file exists), the logger and statistics they choose, then the
    ''' settings from CONFIG_FILE or the defaults of a first start.
    ''' </summary>
    Public Sub CargarConfiguracion()
        If IO.File.Exists(DEBUG_CONFIG_FILE) Then
            DEBUG_CONFIG = JsonSerializer.Deserialize(Of DebugConfig)(IO.File.ReadAllText(DEBUG_CONFIG_FILE), JSON_OPTIONS)
        End If
        If DEBUG_CONFIG.Log Then
            LOGGER = New DebugLogger
            ESTADISTICA_MANAGER = New EstadisticaManagerImpl
        Else
            LOGGER = New DefaultLogger
            ESTADISTICA_MANAGER = New EstadisticaManagerMock
        End If
        If IO.File.Exists(CONFIG_FILE) Then
            CONFIG = JsonSerializer.Deserialize(Of Configuracion)(IO.File.ReadAllText(CONFIG_FILE), JSON_OPTIONS)
        Else
            CONFIG = New Configuracion
        End If
        IO.Directory.CreateDirectory(CONFIG.CarpetaAlmacenamiento)
    End Sub

    Public Sub GuardarConfiguracion()
        SaveJsonAsFile(CONFIG, CONFIG_FILE)
        AvisarSincronizacion()
    End Sub

    ''' <summary>
    ''' Tells sync, once it has started, that the data it sends has changed.
    ''' </summary>
    Friend Sub AvisarSincronizacion()
        If SYNC_MANAGER IsNot Nothing Then SYNC_MANAGER.NotifySyncNeeded()
    End Sub

    Public Sub SaveJsonAsFile(obj As Object, archivo As String)
        IO.File.WriteAllText(archivo, GetJson(obj))
    End Sub

    Public Function GetJson(obj As Object) As String
        Return JsonSerializer.Serialize(obj, JSON_OPTIONS)
    End Function

    Public Function NombreCorto(path As String) As String
        Return IO.Path.GetFileName(path)
    End Function

    ''' <summary>
    ''' The id under which sync keeps this Windows user's data on this machine: Windows' MachineGuid
    ''' with the user name, hashed. It doesn't depend on the settings that sync restores;
    ''' CONFIG.UsuarioUUID only where the MachineGuid can't be read.
    ''' </summary>
    Public Function GetUniqueId() As String
        Try
            Dim maquina As Object = Microsoft.Win32.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\Cryptography", "MachineGuid", Nothing)
            If maquina IsNot Nothing Then Return HashManager.GetStringMD5(maquina & Environment.UserName)
        Catch ex As Exception
        End Try
        Return CONFIG.UsuarioUUID
    End Function

    Public Sub ShowHelp(titulo As String, texto As String)
        Dim dialogo As New DialogUI
        dialogo.Owner = System.Windows.Application.Current.MainWindow
        dialogo.SetTitulo(titulo)
        dialogo.SetTexto(texto)
        dialogo.SetButtonAceptarMensaje(Languages.Language.ayuda_ok)
        dialogo.ShowDialog()
    End Sub

    ''' <summary>
    ''' Starts a new instance with the same arguments and ends this one.
    ''' </summary>
    Public Sub RestartApplication()
        Process.Start(Environment.ProcessPath, Environment.GetCommandLineArgs().Skip(1))
        System.Windows.Application.Current.Shutdown()
    End Sub

    Public Function HasArgument(arg As String) As Boolean
        Return Environment.GetCommandLineArgs().Contains(arg)
    End Function

    Public Function GetVisibility(visible As Boolean) As Visibility
        Return If(visible, Visibility.Visible, Visibility.Collapsed)
    End Function

    ''' <summary>
    ''' The providers that serve any of the categories, matched by Id because the settings hold
    ''' JSON copies.
    ''' </summary>
    Public Function GetProvidersForCategorias(cats As List(Of Categoria)) As List(Of IProvider)
        Return PROVIDERS.Where(Function(p) p.GetCategorias().Any(Function(cp) cats.Any(Function(c) c.Id = cp.Categoria.Id))).ToList
    End Function

    Public Function GetIdiomaAplicacion() As String
        Return Globalization.CultureInfo.CurrentUICulture.TwoLetterISOLanguageName
    End Function

    <StructLayout(LayoutKind.Sequential)>
    Private Structure MEMORYSTATUSEX
        Public dwLength As UInteger
        Public dwMemoryLoad As UInteger
        Public ullTotalPhys As ULong
        Public ullAvailPhys As ULong
        Public ullTotalPageFile As ULong
        Public ullAvailPageFile As ULong
        Public ullTotalVirtual As ULong
        Public ullAvailVirtual As ULong
        Public ullAvailExtendedVirtual As ULong
    End Structure

    <DllImport("kernel32.dll")>
    Private Function GlobalMemoryStatusEx(ByRef estado As MEMORYSTATUSEX) As Boolean
    End Function

    ''' <summary>
    ''' Free physical memory in MB.
    ''' </summary>
    Public Function GetFreeRAM() As Integer
        Dim estado As New MEMORYSTATUSEX With {.dwLength = Marshal.SizeOf(GetType(MEMORYSTATUSEX))}
        GlobalMemoryStatusEx(estado)
        Return CInt(estado.ullAvailPhys \ (1024UL * 1024UL))
    End Function

    ''' <summary>
    ''' Whether cat sits anywhere under madre's children, matched by Id.
    ''' </summary>
    Public Function EsHijaDe(cat As Categoria, madre As Categoria) As Boolean
        Return madre.Hijas.Any(Function(h) h.Id = cat.Id OrElse EsHijaDe(cat, h))
    End Function

    ''' <summary>
    ''' The catalogue category whose children hold cat (by Id); Nothing for a top-level one.
    ''' </summary>
    Public Function ObtenerCategoriaPadre(cat As Categoria) As Categoria
        Return BuscarMadre(cat, CategoriasEnum.GetPrincipales(True, True))
    End Function

    Private Function BuscarMadre(cat As Categoria, cats As List(Of Categoria)) As Categoria
        For Each c As Categoria In cats
            If c.Hijas.Any(Function(h) h.Id = cat.Id) Then Return c
            Dim madre As Categoria = BuscarMadre(cat, c.Hijas)
            If madre IsNot Nothing Then Return madre
        Next
        Return Nothing
    End Function

    Public Sub OpenURLInBrowser(url As String)
        Process.Start(New ProcessStartInfo(url) With {.UseShellExecute = True})
    End Sub
End Module
