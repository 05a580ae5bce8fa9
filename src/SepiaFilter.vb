' Tones an image sepia at a strength set by the selected level, whose Id forms the output suffix.
Imports System.Collections.Generic
Imports SixLabors.ImageSharp.Processing
Imports BririLio.Languages

Public Class SepiaFilter
    Inherits IFilter

    Sub New()
        ' Defaults to level 1, which means half-strength sepia and suffix "_sepia_n1".
        nivel = GetNiveles()(0)
    End Sub

    Protected Overrides Function GetSufijoFiltro() As String
        Return "_sepia_n" & nivel.Id
    End Function

    Public Overrides Function GetNiveles() As List(Of NivelFiltro)
        Return New List(Of NivelFiltro)() From {
            New NivelFiltro(Language.config_filtro_nivel & " 1", 1, 0.5F),
            New NivelFiltro(Language.config_filtro_nivel & " 2", 2, 0.75F),
            New NivelFiltro(Language.config_filtro_nivel & " 3", 3, 1.0F)
        }
    End Function

    Friend Overrides Function GetFilterAction() As Action(Of IImageProcessingContext)
        Return Sub(ctx)
                   ' Valor is the sepia amount, and level 3 at 1.0 gives the full effect.
                   ctx.Sepia(nivel.Valor)
               End Sub
    End Function
End Class
