Imports System.Collections.Generic
Imports SixLabors.ImageSharp.Processing

''' <summary>
''' Builds an action that runs ImageSharp's Lomograph effect only when invoked on a caller-supplied
''' processing context; the suffix override returns "_lomograph", and GetNiveles returns Nothing
''' instead of an empty list.
''' </summary>
Public Class LomographFilter
    Inherits IFilter

    Protected Overrides Function GetSufijoFiltro() As String
        Return "_lomograph"
    End Function

    Public Overrides Function GetNiveles() As List(Of NivelFiltro)
        ' Fixed preset with no strength setting.
        Return Nothing
    End Function

    Friend Overrides Function GetFilterAction() As Action(Of IImageProcessingContext)
        Return Sub(ctx)
                   ctx.Lomograph()
               End Sub
    End Function
End Class
