' Marks the random-filter choice, which has no levels of its own.
Imports System.Collections.Generic
Imports SixLabors.ImageSharp.Processing

Public Class RandomFilter
    Inherits IFilter

    Public Overrides Function GetNiveles() As List(Of NivelFiltro)
        Return Nothing
    End Function
End Class
