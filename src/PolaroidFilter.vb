Imports System.Collections.Generic
Imports SixLabors.ImageSharp.Processing

''' <summary>
''' Wraps ImageSharp's Polaroid effect in a deferred action that runs only when given a processing
''' context; the suffix override returns "_polaroid", and GetNiveles returns Nothing rather than an
''' empty list.
''' </summary>
Public Class PolaroidFilter
    Inherits IFilter

    Protected Overrides Function GetSufijoFiltro() As String
        Return "_polaroid"
    End Function

    Public Overrides Function GetNiveles() As List(Of NivelFiltro)
        ' Fixed preset with no strength setting.
        Return Nothing
    End Function

    Friend Overrides Function GetFilterAction() As Action(Of IImageProcessingContext)
        Return Sub(ctx)
                   ctx.Polaroid()
               End Sub
    End Function
End Class
