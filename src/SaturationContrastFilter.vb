' Boosts saturation and then contrast by the same amount, taken from the selected level, whose Id
' forms the output suffix.
Imports System.Collections.Generic
Imports SixLabors.ImageSharp
Imports SixLabors.ImageSharp.Processing
Imports BririLio.Languages

Public Class SaturationContrastFilter
    Inherits IFilter

    Sub New()
        ' Starts at level 1 with amount 1.25 and suffix "_satcon_1", which has no "n" before the
        ' Id.
        nivel = GetNiveles()(0)
    End Sub

    Protected Overrides Function GetSufijoFiltro() As String
        Return "_satcon_" & nivel.Id
    End Function

    Public Overrides Function GetNiveles() As List(Of NivelFiltro)
        Return New List(Of NivelFiltro)() From {
            New NivelFiltro(Language.config_filtro_nivel & " 1", 1, 1.25F),
            New NivelFiltro(Language.config_filtro_nivel & " 2", 2, 1.5F),
            New NivelFiltro(Language.config_filtro_nivel & " 3", 3, 2F)
        }
    End Function

    Friend Overrides Function GetFilterAction() As Action(Of IImageProcessingContext)
        Return Sub(ctx)
                   ' Both steps use the same Valor, so level 3 raises each one by a factor of 2.
                   ctx.Saturate(nivel.Valor).Contrast(nivel.Valor)
               End Sub
    End Function
End Class
