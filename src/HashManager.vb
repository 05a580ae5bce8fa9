' Computes MD5 digests, of a file's contents or of a string's UTF-8 bytes, and returns them as
' lowercase hexadecimal text.
Imports System.IO
Imports System.Security.Cryptography
Imports System.Text

Public Class HashManager
    Public Shared Function GetMD5(fileName As String) As String
        Dim hasher As MD5 = MD5.Create()
        Dim fs As FileStream = File.OpenRead(fileName)
        fs.Position = 0&
        Dim hash As String = PrintByteArray(hasher.ComputeHash(fs))
        fs.Close()
        Return hash
    End Function

    Public Shared Function PrintByteArray(array As Byte()) As String
        Dim hash As String = ""
        For i As Integer = 0 To array.Length - 1
            ' Each byte becomes two hex digits, so a 16-byte MD5 digest yields a 32-character
            ' string.
            hash += array(i).ToString("X2")
        Next
        Return hash.ToLower
    End Function

    Public Shared Function GetStringMD5(cadena As String) As String
        Dim hasher As MD5 = MD5.Create()
        Return PrintByteArray(hasher.ComputeHash(Encoding.UTF8.GetBytes(cadena)))
    End Function
End Class
