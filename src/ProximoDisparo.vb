' Holds a seconds count as a Long alongside a text.
Partial Public Class ProximoDisparo
	Public Segundos As Long
	Public Texto As String
End Class
