''' <summary>
''' Public fields for a URL, a logging switch, and an HTTP enable flag with its port number.
''' </summary>
Public Class DebugConfig
	Public URL As String
	Public Log As Boolean
	Public EnableHTTP As Boolean
	Public HTTPPort As Integer
End Class
