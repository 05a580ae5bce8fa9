''' <summary>
''' Fields for one operation on an image: cpuid, category, provider, remote and local URLs, and md5.
''' </summary>
Public Class MeGustaElem
	Public cpuid As String
	Public categoria As Integer
	Public provider As String
	Public remoteurl As String
	Public localurl As String
	Public operacion As String
	Public md5 As String
End Class
