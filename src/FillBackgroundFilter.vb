Imports SixLabors.ImageSharp.Formats.Gif
Imports SixLabors.ImageSharp.Formats.Png
Imports SixLabors.ImageSharp.Processing
Imports Color = SixLabors.ImageSharp.Color
Imports Rectangle = SixLabors.ImageSharp.Rectangle

Public Class FillBackgroundFilter
    Inherits IFilter

    Protected Overrides Function GetSufijoFiltro() As String
        Return "_fillbk"
    End Function

    Public Overrides Function GetNiveles() As List(Of NivelFiltro)
        ' Callers get Nothing, not an empty list.
        Return Nothing
    End Function

    Friend Overrides Function GetFilterAction() As Action(Of IImageProcessingContext)
        Return Sub(ctx)
                   ' Transparent areas (PNG, GIF) get a solid black background. With no levels,
                   ' the suffix stays fixed.
                   ctx.BackgroundColor(Color.Black)
               End Sub
    End Function
End Class
