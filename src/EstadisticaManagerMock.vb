''' <summary>
''' Implements the statistics interface with empty methods, so logging calls record and save
''' nothing.
''' </summary>
Public Class EstadisticaManagerMock
    Implements IEstadisticaManager

    Public Sub LogCacheUse(hit As Boolean) Implements IEstadisticaManager.LogCacheUse

    End Sub

    Public Sub LogWallDescarga(wall As Wallpaper, local As Boolean) Implements IEstadisticaManager.LogWallDescarga

    End Sub
End Class
