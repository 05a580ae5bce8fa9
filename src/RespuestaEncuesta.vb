''' <summary>
''' Survey answer: a chosen Opcion id or free Otros text.
''' </summary>
Public Class RespuestaEncuesta
	Public IdEncuesta As Integer
	Public Opcion As Integer
	Public Otros As String
	Public Usuario As String
	Public Idioma As String
End Class
