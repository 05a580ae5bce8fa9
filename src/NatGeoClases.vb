''' <summary>
''' Nested public-field types in which NatGeoMain holds a media array, each NatGeoMedia holds one
''' image, and each NatGeoImage holds an array of NatGeoCrop entries with an aspect ratio and URL.
''' </summary>
Public Class NatGeoCrop
    Public nm As String
    Public aspRto As Double
    Public url As String
End Class

Public Class NatGeoImage
    Public crps() As NatGeoCrop
    Public rt As String
    Public src As String
    Public ext As String
End Class
Public Class NatGeoMedia
    Public img As NatGeoImage
    Public slug As String
End Class

Public Class NatGeoMain
    Public aspectRatio As String
    Public id As String
    Public media() As NatGeoMedia
End Class
