''' <summary>
''' Holds a URL and a name; the two-argument constructor sets ContenidoAdulto to False, while the
''' three-argument one takes it from the caller.
''' </summary>
Public Class Link
	Public URL As String
	Public Nombre As String 'Nombre que se usa
	Public ContenidoAdulto As Boolean

	Public Sub New(url As String, nombre As String)
		Me.URL = url
		Me.Nombre = nombre
		Me.ContenidoAdulto = False
	End Sub

	Public Sub New(url As String, nombre As String, contenidoAdulto As Boolean)
		Me.URL = url
		Me.Nombre = nombre
		Me.ContenidoAdulto = contenidoAdulto
	End Sub

End Class
