''' <summary>
''' Version data: version string and numeric array, update flag, MD5 values for x64 and x86, and
''' file name.
''' </summary>
Public Class VersionAC
	Public Version As String
	Public DebeActualizar As Boolean
	Public MD5_x64 As String
	Public MD5_x86 As String
	Public VersionArray() As Integer
	Public FileName As String
End Class
