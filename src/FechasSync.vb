''' <summary>
''' Sync status and id, with one timestamp each for configuration, favorites, blacklist and lists.
''' </summary>
Public Class FechasSync
	Public Status As String
	Public SyncId As Integer

	Public FechaSyncConfig As DateTime
	Public FechaSyncFavoritos As DateTime
	Public FechaSyncBlacklist As DateTime
	Public FechaSyncListas As DateTime

End Class
