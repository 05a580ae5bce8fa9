' Crops an image down to its region of highest entropy. The threshold comes from the selected
' level, and that level's Id goes into the output suffix.
Imports System
Imports System.Collections.Generic
Imports System.Reflection.Metadata
Imports Newtonsoft.Json
Imports SixLabors.ImageSharp
Imports SixLabors.ImageSharp.Formats
Imports SixLabors.ImageSharp.PixelFormats
Imports SixLabors.ImageSharp.Processing
Imports BririLio.Languages

Public Class EntropyCropFilter
    Inherits IFilter

    Sub New()
        MyBase.New()
        ' Defaults to level 1, which means threshold 0.5 and suffix "_entr_crop_n1".
        nivel = GetNiveles()(0)
    End Sub

    Protected Overrides Function GetSufijoFiltro() As String
        Return "_entr_crop_n" & nivel.Id
    End Function

    Public Overrides Function GetNiveles() As List(Of NivelFiltro)
        Return New List(Of NivelFiltro)() From {
            New NivelFiltro(Language.config_filtro_nivel & " 1", 1, 0.5F),
            New NivelFiltro(Language.config_filtro_nivel & " 2", 2, 0.7F),
            New NivelFiltro(Language.config_filtro_nivel & " 3", 3, 0.9F)
        }
    End Function

    Friend Overrides Function GetFilterAction() As Action(Of IImageProcessingContext)
        Return Sub(ctx)
                   ' Valor is the entropy threshold in the 0 to 1 range, and the three levels pass
                   ' 0.5, 0.7 and 0.9.
                   ctx.EntropyCrop(nivel.Valor)
               End Sub
    End Function
End Class
