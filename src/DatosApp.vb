''' <summary>
''' Shared, process-wide holders for a publish date and product version.
''' </summary>
Public Class DatosApp
    Public Shared FechaPublicador As Date
    Public Shared ProductVersion As String

End Class
