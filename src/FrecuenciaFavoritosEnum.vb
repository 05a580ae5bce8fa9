' Enum-like set of six shared options, each with an id, a localized description and a numeric
' Valor. GetAll builds one shared list in declaration order on its first call and reuses it on
' later calls. GetById walks that list and returns Nothing when no id matches; for example, id 3
' returns UnoCadaCinco.
Imports BririLio.Languages

Public Class FrecuenciaFavoritosEnum
	''' <summary>
	''' Valor runs 0, 20, 10, 5, 2 and 1 in id order, so ids 1 to 5 have a shrinking non-zero Valor
	''' and only Ninguno has 0.
	''' </summary>
	Public Shared Ninguno As New FrecuenciaFavoritosEnum(0, FrecuenciaFavoritosLang.Ninguno, 0)
	Public Shared UnoCadaVeinte As New FrecuenciaFavoritosEnum(1, FrecuenciaFavoritosLang.UnoCadaVeinte, 20)
	Public Shared UnoCadaDiez As New FrecuenciaFavoritosEnum(2, FrecuenciaFavoritosLang.UnoCadaDiez, 10)
	Public Shared UnoCadaCinco As New FrecuenciaFavoritosEnum(3, FrecuenciaFavoritosLang.UnoCadaCinco, 5)
	Public Shared UnoCadaDos As New FrecuenciaFavoritosEnum(4, FrecuenciaFavoritosLang.UnoCadaDos, 2)
	Public Shared Todos As New FrecuenciaFavoritosEnum(5, FrecuenciaFavoritosLang.Todos, 1)

	Public Id As Integer
	Public Descripcion As String
	Public Valor As Double
	Private Shared listaGenerales As List(Of FrecuenciaFavoritosEnum)

	Public Sub New(id As Integer, descripcion As String, valor As Double)
		Me.Id = id
		Me.Descripcion = descripcion
		Me.Valor = valor
	End Sub

	Public Shared Function GetAll() As List(Of FrecuenciaFavoritosEnum)
		If listaGenerales Is Nothing Then
			listaGenerales = New List(Of FrecuenciaFavoritosEnum)
			listaGenerales.Add(Ninguno)
			listaGenerales.Add(UnoCadaVeinte)
			listaGenerales.Add(UnoCadaDiez)
			listaGenerales.Add(UnoCadaCinco)
			listaGenerales.Add(UnoCadaDos)
			listaGenerales.Add(Todos)
		End If
		Return listaGenerales
	End Function

	Friend Shared Function GetById(id As Integer) As FrecuenciaFavoritosEnum
		For Each esp As FrecuenciaFavoritosEnum In GetAll()
			If esp.Id = id Then Return esp
		Next
		Return Nothing
	End Function
End Class
