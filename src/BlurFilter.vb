' Applies a Gaussian blur whose strength comes from the selected level, and writes that level's Id
' into the output suffix.
Imports System.Collections.Generic
Imports SixLabors.ImageSharp
Imports SixLabors.ImageSharp.Formats
Imports SixLabors.ImageSharp.PixelFormats
Imports SixLabors.ImageSharp.Processing
Imports BririLio.Languages

Public Class BlurFilter
    Inherits IFilter

    Sub New()
        MyBase.New()
        ' Starts on the first level, so a fresh instance blurs with sigma 1.5 and tags files
        ' "_blur_n1".
        nivel = GetNiveles()(0)
    End Sub

    Protected Overrides Function GetSufijoFiltro() As String
        Return "_blur_n" & nivel.Id
    End Function

    Public Overrides Function GetNiveles() As List(Of NivelFiltro)
        Return New List(Of NivelFiltro)() From {
            New NivelFiltro(Language.config_filtro_nivel & " 1", 1, 1.5F),
            New NivelFiltro(Language.config_filtro_nivel & " 2", 2, 2F),
            New NivelFiltro(Language.config_filtro_nivel & " 3", 3, 3F)
        }
    End Function

    Friend Overrides Function GetFilterAction() As Action(Of IImageProcessingContext)
        Return Sub(ctx)
                   ' Valor is the blur sigma, so level 3 passes 3.0.
                   ctx.GaussianBlur(nivel.Valor)
               End Sub
    End Function
End Class
