' Darkens the image edges with the library's default vignette settings. It has a single fixed
' form, so it has no levels and a constant suffix.
Imports System.Collections.Generic
Imports SixLabors.ImageSharp.Processing

Public Class VignetteFilter
    Inherits IFilter

    Protected Overrides Function GetSufijoFiltro() As String
        Return "_vignette"
    End Function

    Public Overrides Function GetNiveles() As List(Of NivelFiltro)
        Return Nothing
    End Function

    Friend Overrides Function GetFilterAction() As Action(Of IImageProcessingContext)
        Return Sub(ctx)
                   ctx.Vignette()
               End Sub
    End Function
End Class
