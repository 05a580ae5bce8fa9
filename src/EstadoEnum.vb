' Enum-like class with two shared instances, each pairing a numeric id with a localized
' description and an explanation. GetAll builds the shared list on its first call and returns that
' same list afterwards. GetById scans the list linearly and returns Nothing for an unknown id.
Imports BririLio.Languages

Public Class EstadoEnum
	Public Shared Normal As New EstadoEnum(0, EstadoLang.Online, EstadoLang.Online_Explicacion)
	Public Shared Pausado As New EstadoEnum(1, EstadoLang.Pausado, EstadoLang.Pausado_Explicacion)

	Public Id As Integer
	Public Descripcion As String
	Public Explicacion As String
	Private Shared listaGenerales As List(Of EstadoEnum)

	Public Sub New(id As Integer, descripcion As String, explicacion As String)
		Me.Id = id
		Me.Descripcion = descripcion
		Me.Explicacion = explicacion
	End Sub

	Public Shared Function GetAll() As List(Of EstadoEnum)
		If listaGenerales Is Nothing Then
			listaGenerales = New List(Of EstadoEnum)
			listaGenerales.Add(Normal)
			listaGenerales.Add(Pausado)
		End If
		Return listaGenerales
	End Function

	Friend Shared Function GetById(id As Integer) As EstadoEnum
		For Each esp As EstadoEnum In GetAll()
			If esp.Id = id Then Return esp
		Next
		Return Nothing
	End Function

	''' <summary>
	''' The localized description becomes the display text.
	''' </summary>
	Public Overrides Function ToString() As String
		Return Me.Descripcion
	End Function
End Class
