Imports System.Runtime.InteropServices
Imports Microsoft.Win32

''' <summary>
''' Changes the desktop wallpaper: picks one from the chosen categories or lists, applies the
''' filters and the fit, and tells every registered WallChangeHandler.
''' </summary>
Public Module WallpaperManager

    ''' <summary>
    ''' Walked over a copy: a page may register while a change runs.
    ''' </summary>
    Private ReadOnly HANDLERS As New List(Of WallChangeHandler)

    Private Const SPI_SETDESKWALLPAPER As Integer = 20
    Private Const SPIF_UPDATEINIFILE As Integer = 1
    Private Const SPIF_SENDWININICHANGE As Integer = 2

    <DllImport("user32.dll", CharSet:=CharSet.Unicode)>
    Private Function SystemParametersInfo(uAction As Integer, uParam As Integer, lpvParam As String, fuWinIni As Integer) As Integer
    End Function

    Public Sub AgregarHandler(handler As WallChangeHandler)
        HANDLERS.Add(handler)
    End Sub

    ''' <summary>
    ''' Tells the handlers how far the download of the new wallpaper has gone.
    ''' </summary>
    Friend Sub NotificarDescarga(progreso As Long, total As Long)
        For Each h In HANDLERS.ToList
            h.OnWallDownloading(progreso, total)
        Next
    End Sub

    ''' <summary>
    ''' A new wallpaper from CONFIG.Categorias (or from CONFIG.ListasActuales), off the UI thread.
    ''' </summary>
    Public Sub CambiarFondo()
        Call New Threading.Thread(Sub() RealizarCambio(Nothing)).Start()
    End Sub

    ''' <summary>
    ''' A new wallpaper from that one category, off the UI thread.
    ''' </summary>
    Public Sub CambiarFondoManual(cat As Categoria)
        Call New Threading.Thread(Sub() RealizarCambio(cat)).Start()
    End Sub

    ''' <summary>
    ''' OnEndWallChange reaches every handler whatever happens, also when no category or provider
    ''' is left or a step throws.
    ''' </summary>
    Private Sub RealizarCambio(cat As Categoria)
        Dim fondo As Wallpaper = Nothing
        Dim resultado As Integer = CambioFondoResult.NO_ESTABLECIDO
        For Each h In HANDLERS.ToList
            h.OnInitWallChange()
        Next
        Try
            If cat IsNot Nothing Or CONFIG.UsarCategorias Then
                Dim cats As List(Of Categoria) = If(cat Is Nothing, CONFIG.Categorias, New List(Of Categoria) From {cat})
                Dim catProv As CategoriaProvider = RANDOM_CATEGORIA_STRATEGY.ObtenerCategoriaProveida(cats)
                Dim res As CambioFondoResult = catProv.Provider.GetFondoAleatorio(catProv)
                fondo = res.Fondo
                resultado = res.Resultado
            Else
                fondo = ObtenerFondoDeListas()
                If ObtenerArchivo(fondo) Then resultado = CambioFondoResult.ESTABLECIDO
            End If
            If resultado = CambioFondoResult.ESTABLECIDO Then
                EstablecerFondoActual(fondo)
                HistorialManager.AgregarActualAHistorial()
                WallStatsManager.RegistrarFondoEstablecido(fondo)
            End If
        Catch ex As Exception
            resultado = CambioFondoResult.NO_ESTABLECIDO
            LOGGER.SaveLog("No se pudo cambiar el fondo", ex)
        End Try
        For Each h In HANDLERS.ToList
            h.OnEndWallChange(fondo, resultado)
        Next
    End Sub

    ''' <summary>
    ''' A random wallpaper of the lists in CONFIG.ListasActuales. The settings hold copies, so the
    ''' lists are matched to MIS_LISTAS by name.
    ''' </summary>
    Private Function ObtenerFondoDeListas() As Wallpaper
        Dim fondos As New List(Of Wallpaper)
        For Each lista In MIS_LISTAS
            If CONFIG.ListasActuales.Exists(Function(l) l.Nombre = lista.Nombre) Then fondos.AddRange(lista.Fondos)
        Next
        Return fondos(New Random().Next(fondos.Count))
    End Function

    ''' <summary>
    ''' Sets the wallpaper and makes it the current one; nothing is set when its file can't be had.
    ''' </summary>
    Public Sub EstablecerFondoActual(wall As Wallpaper)
        If Not ObtenerArchivo(wall) Then Return
        FONDO_ACTUAL = wall
        EstablecerFondo(wall)
    End Sub

    ''' <summary>
    ''' True when the wallpaper's file is here. One that isn't (a downloaded web list's) is first
    ''' fetched through the provider of its ProviderName.
    ''' </summary>
    Friend Function ObtenerArchivo(wall As Wallpaper) As Boolean
        If Not IO.File.Exists(wall.LocalUrl) Then
            Dim proveedor = TryCast(PROVIDERS.Find(Function(p) p.GetNombre() = wall.ProviderName), AbstractProvider)
            If proveedor IsNot Nothing Then proveedor.DescargarFondo(wall)
        End If
        Return IO.File.Exists(wall.LocalUrl)
    End Function

    ''' <summary>
    ''' The stored file with the chosen filters as the desktop wallpaper, with the chosen fit.
    ''' </summary>
    Public Sub EstablecerFondo(wall As Wallpaper)
        Dim archivo As String = New FilterManager().AplicarFiltros(wall.LocalUrl)
        EstablecerAjuste(CONFIG.AjustePantalla, wall)
        SystemParametersInfo(SPI_SETDESKWALLPAPER, 0, archivo, SPIF_UPDATEINIFILE Or SPIF_SENDWININICHANGE)
    End Sub

    ''' <summary>
    ''' Windows' WallpaperStyle and TileWallpaper for the fit; it shows at the next wallpaper set.
    ''' Inteligente fills when the wallpaper's proportion (FONDO_ACTUAL when wall is Nothing) is
    ''' within CONFIG.ProporcionPermitida of the screen's, else fits.
    ''' </summary>
    Public Sub EstablecerAjuste(ajuste As AjusteEnum, wall As Wallpaper)
        If ajuste.Id = AjusteEnum.Inteligente.Id Then
            If wall Is Nothing Then wall = FONDO_ACTUAL
            If Math.Abs(wall.Width / wall.Height - SCREEN_WIDTH / SCREEN_HEIGHT) <= CONFIG.ProporcionPermitida.Valor Then
                ajuste = AjusteEnum.Rellenar
            Else
                ajuste = AjusteEnum.Ajustar
            End If
        End If
        Dim estilo As String = "10"
        Dim mosaico As String = "0"
        Select Case ajuste.Id
            Case AjusteEnum.Ajustar.Id
                estilo = "6"
            Case AjusteEnum.Estirar.Id
                estilo = "2"
            Case AjusteEnum.Centro.Id
                estilo = "0"
            Case AjusteEnum.Mosaico.Id
                estilo = "0"
                mosaico = "1"
        End Select
        Using clave As RegistryKey = Registry.CurrentUser.OpenSubKey("Control Panel\Desktop", True)
            clave.SetValue("WallpaperStyle", estilo)
            clave.SetValue("TileWallpaper", mosaico)
        End Using
    End Sub

    ''' <summary>
    ''' Adds FONDO_ACTUAL to that list, when the list doesn't hold it yet, and stores it.
    ''' </summary>
    Public Sub AgregarActualAMiLista(lista As MiLista)
        If lista.Fondos.Contains(FONDO_ACTUAL) Then Return
        lista.Fondos.Add(FONDO_ACTUAL)
        DBManager.InsertarFondosEnLista(lista, New List(Of Wallpaper) From {FONDO_ACTUAL})
    End Sub
End Module
