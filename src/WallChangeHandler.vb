Public Interface WallChangeHandler
    ''' <summary>
    ''' Starts a change; OnEndWallChange reports its outcome with the wallpaper and an integer
    ''' result code.
    ''' </summary>
    Sub OnInitWallChange()
    ''' <summary>
    ''' Permite la notificación del progreso de la descarga del wallpaper cuando
    ''' se está en el proceso de cambio de fondo de escritorio
    ''' </summary>
    ''' <param name="progress">Cantidad de bytes descargados hasta el momento</param>
    ''' <param name="total">Cantidad de bytes totales que se descargarían</param>
    Sub OnWallDownloading(progress As Long, total As Long)
    Sub OnEndWallChange(WallFile As Wallpaper, ResultadoCambio As Integer)


End Interface
