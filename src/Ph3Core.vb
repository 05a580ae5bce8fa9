' PLACEHOLDER (issue 3): compile-only; the core issue replaces this file with the real modules.
Public Module Funciones
    Public CONFIG As Configuracion
    Public LOGGER As DefaultLogger
    Public THEME_MANAGER As ThemeManager
    Public JSON_OPTIONS As New System.Text.Json.JsonSerializerOptions With {.IncludeFields = True}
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
    Public ESTADISTICA_MANAGER As IEstadisticaManager
    Public CONFIG_DIR As String
    Public CONFIG_FILE, LOG_FILE, DEBUG_LOG_FILE, LISTA_NEGRA_FILE, FAVORITOS_FILE, MIS_LISTAS_FILE As String
    Public Function NombreCorto(path As String) As String
        Throw New NotImplementedException
    End Function
    Public Sub GuardarConfiguracion()
    End Sub
    Public Sub SaveJsonAsFile(obj As Object, archivo As String)
    End Sub
    Public Function GetJson(obj As Object) As String
        Throw New NotImplementedException
    End Function
    Public Function GetUniqueId() As String
        Throw New NotImplementedException
    End Function
    Public Sub ShowHelp(titulo As String, texto As String)
    End Sub
    Public Sub RestartApplication()
    End Sub
    Public Function HasArgument(arg As String) As Boolean
        Return False
    End Function
    Public Function GetVisibility(visible As Boolean) As Visibility
        Return Visibility.Visible
    End Function
    Public Function GetProvidersForCategorias(cats As List(Of Categoria)) As List(Of IProvider)
        Throw New NotImplementedException
    End Function
    Public Function GetIdiomaAplicacion() As String
        Throw New NotImplementedException
    End Function
    Public Function GetFreeRAM() As Integer
        Throw New NotImplementedException
    End Function
    Public Function EsHijaDe(cat As Categoria, madre As Categoria) As Boolean
        Throw New NotImplementedException
    End Function
    Public Function ObtenerCategoriaPadre(cat As Categoria) As Categoria
        Throw New NotImplementedException
    End Function
    Public Sub OpenURLInBrowser(url As String)
    End Sub
    Public DEBUG_CONFIG As New DebugConfig
    Public Sub CargarConfiguracion()
    End Sub
End Module

Public Class Configuracion
    Public UsarCategorias As Boolean
    Public Categorias As New List(Of Categoria)
    Public Proveedores As New List(Of String)
    Public ListasActuales As List(Of MiLista)
    Public MostrarCategoriasOcultas, MostrarContenidoHot, PermitirResolucionesMenores As Boolean
    Public ProporcionPermitida As OpcionProporcionEnum
    Public AjustePantalla As AjusteEnum
    Public EscaladoInterno, DifuminadoBordes, AumentarContraste, AumentarSaturacion, AumentarEnfocado, ModoNocturno As Boolean
    Public ModoNocturnoDesde, ModoNocturnoHasta As String
    Public ReintentosFondo As Integer
    Public Tema As String
    Public SyncId As Integer
    Public UsuarioUUID, Usuario, CarpetaAlmacenamiento As String
    Public ActualizarAutomaticamente As Boolean
    Public UltimaVersion As String
End Class

Public Module DBManager
    Public Sub InsertarFondo(tabla As String, wall As Wallpaper)
    End Sub
    Public Sub EliminarFondo(tabla As String, wall As Wallpaper)
    End Sub
    Public Sub EliminarFondosDeLista(lista As MiLista, walls As List(Of Wallpaper))
    End Sub
    Public Sub InsertarFondosEnLista(lista As MiLista, walls As List(Of Wallpaper))
    End Sub
    Public Sub CargarTablas()
    End Sub
End Module

Public Module AlmacenamientoManager
    Public Sub EliminarFondo(wall As Wallpaper)
    End Sub
End Module

Namespace Global.WallAPI
    Public Enum SystemTemeMode
        Light
        Dark
        Unknown
    End Enum
    Public Class SystemTheme
        Public Shared Function GetTheme() As SystemTemeMode
            Return SystemTemeMode.Unknown
        End Function
    End Class
End Namespace

Public Module WallCounter
    Public Sub ActualizarValores(catId As Integer, provider As String, valor As Integer)
    End Sub
    Public Function GetCantidadForCategoria(catId As Integer) As Integer
        Return 0
    End Function
End Module

Namespace Global.DevWilson
    Public Class ScreenSize
        Public Shared Function GetScreenSize() As System.Drawing.Size
            Throw New NotImplementedException
        End Function
    End Class
    Public Class ImageHeader
        Public Shared Function GetDimensions(path As String) As System.Drawing.Size
            Throw New NotImplementedException
        End Function
    End Class
End Namespace
