' Plain record of a file's path, size and last date.
Imports System.IO

Public Class Archivo
    Public Path As String
    Public Size As Long
    Public LastDate As DateTime
End Class
