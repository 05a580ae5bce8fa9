''' <summary>
''' Public fields that bundle a user's configuration, favorites, blacklist and lists with a status,
''' sync id, operation and date string.
''' </summary>
Public Class DatosSync
	Public usuario As String
	Public status As String
	Public syncId As Integer
	Public operacion As String
	Public fecha As String
	Public config As Configuracion
	Public favoritos As List(Of Wallpaper)
	Public blacklist As List(Of Wallpaper)
	Public misListas As List(Of MiLista)
End Class
