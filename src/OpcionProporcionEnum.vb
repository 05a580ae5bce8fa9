' Enum-like set of five shared options, each with an id, a localized description and a numeric
' Valor. GetAll builds one shared list in declaration order on its first call and returns it
' unchanged afterwards. GetById scans that list and returns Nothing when no option has the
' requested id.
Imports BririLio.Languages

Public Class OpcionProporcionEnum
	Public Shared Exacta As New OpcionProporcionEnum(0, OpcionProporcionLang.Exacta, 0)
	Public Shared MuyParecida As New OpcionProporcionEnum(1, OpcionProporcionLang.MuyParecida, 0.18)
	Public Shared Parecida As New OpcionProporcionEnum(2, OpcionProporcionLang.Parecida, 0.25)
	Public Shared PocoParecida As New OpcionProporcionEnum(3, OpcionProporcionLang.PocoParecida, 0.5)
	''' <summary>
	''' Valor grows with the id: 0, 0.18, 0.25, 0.5, then 5 for Cualquiera, the only value above 1.
	''' </summary>
	Public Shared Cualquiera As New OpcionProporcionEnum(4, OpcionProporcionLang.Cualquiera, 5)

	Public Id As Integer
	Public Descripcion As String
	Public Valor As Double
	Private Shared listaGenerales As List(Of OpcionProporcionEnum)

	Public Sub New(id As Integer, descripcion As String, valor As Double)
		Me.Id = id
		Me.Descripcion = descripcion
		Me.Valor = valor
	End Sub

	Public Shared Function GetAll() As List(Of OpcionProporcionEnum)
		If listaGenerales Is Nothing Then
			listaGenerales = New List(Of OpcionProporcionEnum)
			listaGenerales.Add(Exacta)
			listaGenerales.Add(MuyParecida)
			listaGenerales.Add(Parecida)
			listaGenerales.Add(PocoParecida)
			listaGenerales.Add(Cualquiera)
		End If
		Return listaGenerales
	End Function

	Friend Shared Function GetById(id As Integer) As OpcionProporcionEnum
		For Each esp As OpcionProporcionEnum In GetAll()
			If esp.Id = id Then Return esp
		Next
		Return Nothing
	End Function
End Class
