''' <summary>
''' Changes the wallpaper once, when Inicializar is called, and keeps no interval or schedule; the
''' update, start and progress hooks are empty. When a change ends and SalirAlCambiar is True, the
''' whole process exits with code 0. ObtenerProximoDisparo reports a localized text with -1 seconds
''' instead of a countdown.
''' </summary>
Public Class DisparadorInicio
    Implements IDisparador

    Public SalirAlCambiar As Boolean = False

    Public Sub Inicializar() Implements IDisparador.Inicializar
        WallpaperManager.CambiarFondo()
    End Sub

    Public Sub ActualizarIntervalo() Implements IDisparador.ActualizarIntervalo
    End Sub

    Public Sub OnInitWallChange() Implements WallChangeHandler.OnInitWallChange

    End Sub

    Public Sub OnWallDownloading(progress As Long, total As Long) Implements WallChangeHandler.OnWallDownloading

    End Sub

    Public Sub OnEndWallChange(WallFile As Wallpaper, ResultadoCambio As Integer) Implements WallChangeHandler.OnEndWallChange
        If SalirAlCambiar Then
            Environment.Exit(0)
        End If
    End Sub

    Public Sub ActualizarProximoDisparo() Implements IDisparador.ActualizarProximoDisparo

    End Sub

    Public Function ObtenerProximoDisparo() As ProximoDisparo Implements IDisparador.ObtenerProximoDisparo
        Return New ProximoDisparo With {.Texto = Languages.DisparadoresLang.inicio_proximo, .Segundos = -1}
    End Function
End Class
