Public Interface IEstadisticaManager
    ''' <summary>
    ''' Lleva a cabo el logeo de los intentos de uso del cache
    ''' </summary>
    ''' <param name="hit">Si logró usar un fondo cacheado</param>
    Sub LogCacheUse(ByVal hit As Boolean)


    ''' <summary>
    ''' Records a wallpaper download together with the local flag given.
    ''' </summary>
    Sub LogWallDescarga(ByVal wall As Wallpaper, ByVal local As Boolean)
End Interface
