' Gives an oil-painting effect whose brush size comes from the selected level, with that level's
' Id recorded in the output suffix.
Imports System.Collections.Generic
Imports SixLabors.ImageSharp.Processing
Imports BririLio.Languages

Public Class OilPaintFilter
    Inherits IFilter

    Sub New()
        MyBase.New()
        ' Defaults to level 1, which means brush size 5 and suffix "_oil_n1".
        nivel = GetNiveles()(0)
    End Sub

    Protected Overrides Function GetSufijoFiltro() As String
        Return "_oil_n" & nivel.Id
    End Function

    Public Overrides Function GetNiveles() As List(Of NivelFiltro)
        Return New List(Of NivelFiltro)() From {
            New NivelFiltro(Language.config_filtro_nivel & " 1", 1, 5.0F),
            New NivelFiltro(Language.config_filtro_nivel & " 2", 2, 10.0F),
            New NivelFiltro(Language.config_filtro_nivel & " 3", 3, 20.0F)
        }
    End Function

    Friend Overrides Function GetFilterAction() As Action(Of IImageProcessingContext)
        Return Sub(ctx)
                   ' 100 is the number of intensity levels, and Valor is converted to an Integer
                   ' brush size, so the levels give 5, 10 and 20.
                   ctx.OilPaint(100, CInt(nivel.Valor))
               End Sub
    End Function
End Class
