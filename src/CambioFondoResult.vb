''' <summary>
''' Pairs a Wallpaper with an integer Resultado, whose values the shared fields name.
''' </summary>
Public Class CambioFondoResult
    Public Resultado As Integer
    Public Fondo As Wallpaper
    Public Shared NO_ESTABLECIDO As Integer = 0
    Public Shared ESTABLECIDO As Integer = 1
    Public Shared NO_HAY_RESOLUCION As Integer = 2
End Class
