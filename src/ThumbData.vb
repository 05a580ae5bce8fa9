''' <summary>
''' Fields for an operation name, an md5 value and a data string.
''' </summary>
Public Class ThumbData
	Public operacion As String
	Public md5 As String
	Public data As String
End Class
