Imports SixLabors.ImageSharp.Processing
Imports BririLio.Languages

Public Class SaturationFilter
    Inherits IFilter

    Sub New()
        MyBase.New()
        ' Starts at level 1 so the suffix and the action never see an unset level.
        nivel = GetNiveles()(0)
    End Sub

    Protected Overrides Function GetSufijoFiltro() As String
        Return "_saturation_n" & nivel.Id
    End Function

    ''' <summary>
    ''' Valor is the saturation factor (1 leaves the image as it is), higher at each level.
    ''' </summary>
    Public Overrides Function GetNiveles() As List(Of NivelFiltro)
        Return New List(Of NivelFiltro)() From {
            New NivelFiltro(Language.config_filtro_nivel & " 1", 1, 1.15F),
            New NivelFiltro(Language.config_filtro_nivel & " 2", 2, 1.3F),
            New NivelFiltro(Language.config_filtro_nivel & " 3", 3, 1.5F)
        }
    End Function

    Friend Overrides Function GetFilterAction() As Action(Of IImageProcessingContext)
        Return Sub(ctx)
                   ctx.Saturate(nivel.Valor)
               End Sub
    End Function
End Class
