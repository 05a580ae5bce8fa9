''' <summary>
''' Size with a URL; CompareTo orders by Ancho only, so two entries with Ancho 1920 compare equal
''' whatever their Alto, and a Nothing argument throws.
''' </summary>
Public Class Resolucion
	Implements IComparable(Of Resolucion)

	Public Alto As Integer
	Public Ancho As Integer
	Public Url As String


	Public Overloads Function CompareTo(other As Resolucion) As Integer Implements IComparable(Of Resolucion).CompareTo
		Return Me.Ancho.CompareTo(other.Ancho)
	End Function
End Class
