''' <summary>
''' Fields for one image file: path, category id, height, width, hash, link and file name.
''' </summary>
Public Class FondoUpload
	Public Path As String
	Public Categoria As Integer
	Public Alto As Integer
	Public Ancho As Integer
	Public Hash As String
	Public Link As String
	Public Archivo As String
End Class
