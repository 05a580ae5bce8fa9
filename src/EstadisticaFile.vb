''' <summary>
''' Counters for cache hits and misses and for downloaded and local wallpapers, plus per-key counts
''' in a dictionary created with each instance.
''' </summary>
Public Class EstadisticaFile
	Public CacheHit As Integer
	Public CacheMiss As Integer
	Public WallDescarga As Integer
	Public WallLocal As Integer
	Public WallsCount As New Dictionary(Of String, Integer)
End Class
