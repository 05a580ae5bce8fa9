''' <summary>
''' Generic wrapper holding a result string and a list of items of type E.
''' </summary>
Public Class ListResponse(Of E)
	Public Resultado As String
	Public ListContent As List(Of E)
End Class
