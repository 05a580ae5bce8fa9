Imports System.Collections.Generic
Imports SixLabors.ImageSharp.Processing

''' <summary>
''' Applies ImageSharp's Kodachrome colour preset: GetFilterAction returns an action that calls
''' Kodachrome on whatever context it is handed, the suffix override supplies "_kodachrome", and
''' GetNiveles returns Nothing rather than a list.
''' </summary>
Public Class KodachromeFilter
    Inherits IFilter

    Protected Overrides Function GetSufijoFiltro() As String
        Return "_kodachrome"
    End Function

    Public Overrides Function GetNiveles() As List(Of NivelFiltro)
        ' Fixed colour preset with no strength setting.
        Return Nothing
    End Function

    Friend Overrides Function GetFilterAction() As Action(Of IImageProcessingContext)
        Return Sub(ctx)
                   ctx.Kodachrome()
               End Sub
    End Function
End Class
