Imports SixLabors.ImageSharp.Formats.Gif
Imports SixLabors.ImageSharp.Formats.Png
Imports SixLabors.ImageSharp.Processing
Imports Color = SixLabors.ImageSharp.Color
Imports Rectangle = SixLabors.ImageSharp.Rectangle

Public Class FillBackgroundFilter
    Inherits IFilter

    Protected Overrides Function GetSufijoFiltro() As String
        Return "_fillbk_n" & nivel.Id
    End Function

    Public Overrides Function GetNiveles() As List(Of NivelFiltro)
        ' Callers get Nothing, not an empty list.
        Return Nothing
    End Function

    Friend Overrides Function GetFilterAction() As Action(Of IImageProcessingContext)
        Return Sub(ctx)
                   ' Intensity levels stay at 100; only the brush size follows the chosen level,
                   ' rounded by CInt.
                   ctx.OilPaint(100, CInt(nivel.Valor))
               End Sub
    End Function
End Class
