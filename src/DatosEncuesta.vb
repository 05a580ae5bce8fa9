' Public fields for a question, its options keyed by integer id, and a flag for an extra option
' with that option's id.
Imports System.Text.Json.Serialization

Public Class DatosEncuesta
	Public Id As Integer
	Public Pregunta As String
	Public Opciones As Dictionary(Of Integer, String)
	Public Otros As Boolean
	Public OtrosId As Integer
End Class
