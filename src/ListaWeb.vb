''' <summary>
''' Fields for a named list: user, UUID, wallpaper count, categories text, date and the MiLista
''' content.
''' </summary>
Public Class ListaWeb
	Public Nombre As String
	Public Usuario As String
	Public UUID As String
	Public CantidadFondos As Integer
	Public Categorias As String
	Public Fecha As String
	Public Lista As MiLista

End Class
