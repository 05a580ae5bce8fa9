''' <summary>
''' A named filter level with an integer id and a Single value; ToString returns Nombre for display.
''' </summary>
Public Class NivelFiltro
	Public Nombre As String
	Public Id As Integer
	Public Valor As Single

	Public Sub New(Nombre As String, Id As Integer, Valor As Single)
		Me.Nombre = Nombre
		Me.Id = Id
		Me.Valor = Valor
	End Sub

	Public Overrides Function ToString() As String
		Return Nombre
	End Function

End Class
