' Represents the no-filter choice: the suffix is empty, there is no image action, no levels exist,
' and its EsImagenFiltrada answers False for every file.
Imports System.Collections.Generic
Imports SixLabors.ImageSharp
Imports SixLabors.ImageSharp.Processing

Public Class NoFilter
    Inherits IFilter

    Protected Overrides Function GetSufijoFiltro() As String
        Return ""
    End Function

    Public Overloads Function EsImagenFiltrada(archivo As String) As Boolean
        Return False
    End Function

    Friend Overrides Function GetFilterAction() As Action(Of IImageProcessingContext)
        Return Nothing
    End Function

    Public Overrides Function GetNiveles() As List(Of NivelFiltro)
        Return Nothing
    End Function
End Class
