' Enum-like set of three shared theme options keyed by a string id, each with a localized
' description. GetAll builds the shared list on its first call and reuses it afterwards. GetById
' scans the list and returns Nothing when no id matches. ToString gives the description.
Imports BririLio.Languages

Public Class TemaEnum
	Public Shared Sistema As New TemaEnum("SISTEMA", TemaLang.Sistema)
	Public Shared Claro As New TemaEnum("CLARO", TemaLang.Claro)
	Public Shared Oscuro As New TemaEnum("OSCURO", TemaLang.Oscuro)

	Public Id As String
	Public Descripcion As String
	Private Shared listaGenerales As List(Of TemaEnum)

	Public Sub New(id As String, descripcion As String)
		Me.Id = id
		Me.Descripcion = descripcion
	End Sub

	Public Shared Function GetAll() As List(Of TemaEnum)
		If listaGenerales Is Nothing Then
			listaGenerales = New List(Of TemaEnum)
			listaGenerales.Add(Sistema)
			listaGenerales.Add(Claro)
			listaGenerales.Add(Oscuro)
		End If
		Return listaGenerales
	End Function

	Friend Shared Function GetById(id As String) As TemaEnum
		For Each esp As TemaEnum In GetAll()
			If esp.Id = id Then Return esp
		Next
		Return Nothing
	End Function

	Public Overrides Function ToString() As String
		Return Me.Descripcion
	End Function
End Class
