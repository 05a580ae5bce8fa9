''' <summary>
''' Copies an exception's message and stack trace, recursing through InnerException so the whole
''' exception chain becomes nested instances; inner stays Nothing at the innermost level.
''' </summary>
Public Class ErrorWall
	Public mensaje As String
	Public stack As String
	Public inner As ErrorWall
	Public Sub New(Ex As Exception)
		Me.mensaje = Ex.Message
		Me.stack = Ex.StackTrace
		If Ex.InnerException IsNot Nothing Then
			Me.inner = New ErrorWall(Ex.InnerException)
		End If
	End Sub
End Class
