''' <summary>
''' Plain record pairing an Archivo string with a URL.
''' </summary>
Public Class CatalogoMega
    Public Archivo As String
    Public URL As String
End Class
