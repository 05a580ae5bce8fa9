Imports SixLabors.ImageSharp.Processing
Imports BririLio.Languages

Public Class SharpenFilter
    Inherits IFilter

    Sub New()
        MyBase.New()
        ' Starts at level 1 so the suffix and the action never see an unset level.
        nivel = GetNiveles()(0)
    End Sub

    Protected Overrides Function GetSufijoFiltro() As String
        Return "_sharpen_n" & nivel.Id
    End Function

    ''' <summary>
    ''' Valor is the Gaussian sharpen sigma, higher at each level.
    ''' </summary>
    Public Overrides Function GetNiveles() As List(Of NivelFiltro)
        Return New List(Of NivelFiltro)() From {
            New NivelFiltro(Language.config_filtro_nivel & " 1", 1, 1F),
            New NivelFiltro(Language.config_filtro_nivel & " 2", 2, 2F),
            New NivelFiltro(Language.config_filtro_nivel & " 3", 3, 3F)
        }
    End Function

    Friend Overrides Function GetFilterAction() As Action(Of IImageProcessingContext)
        Return Sub(ctx)
                   ctx.GaussianSharpen(nivel.Valor)
               End Sub
    End Function
End Class
