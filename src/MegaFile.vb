''' <summary>
''' Fields for one file: category id as a string, file name, file key, height and width.
''' </summary>
Public Class MegaFile
	Public IdCategoria As String
	Public NombreArchivo As String
	Public FileKey As String
	Public Alto As Integer
	Public Ancho As Integer

End Class
