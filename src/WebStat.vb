''' <summary>
''' One record of public fields: operation, application, version, language, OS, resolution, message,
''' categories, like and dislike counts, lists and user.
''' </summary>
Public Class WebStat
	Public operacion As String
	Public aplicacion As String
	Public version As String
	Public idioma As String
	Public sistemaOperativo As String
	Public resolucion As String
	Public mensaje As String
	Public categorias As String
	Public meGustan As Integer
	Public noMeGustan As Integer
	Public listas As Integer
	Public usuario As String
End Class
