' Converts an image to grayscale with BT.709 luma weights. It has one fixed setting, so it offers
' no levels and always tags its output with the same suffix.
Imports System.Collections.Generic
Imports SixLabors.ImageSharp.Processing

Public Class BlackWhiteFilter
    Inherits IFilter

    Protected Overrides Function GetSufijoFiltro() As String
        Return "_blwh"
    End Function

    Public Overrides Function GetNiveles() As List(Of NivelFiltro)
        Return Nothing
    End Function

    Friend Overrides Function GetFilterAction() As Action(Of IImageProcessingContext)
        Return Sub(ctx)
                   ctx.Grayscale(GrayscaleMode.Bt709)
               End Sub
    End Function
End Class
