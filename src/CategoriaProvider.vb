' Ties a named URL from an IProvider to a Categoria, and constructing one registers it in that
' category's Proveidas list. Provider is left out of JSON, and sorting goes by Nombre.
Imports System.Text.Json.Serialization

Public Class CategoriaProvider
    Implements IComparable(Of CategoriaProvider)
    Public Id As Integer
    Public Nombre As String
    Public URL As String
    Public Categoria As Categoria
    <JsonIgnore()>
    Public Provider As IProvider

    Public Sub New(ByVal id As Integer, ByVal Nombre As String, ByVal url As String, ByRef cat As Categoria, ByRef provider As IProvider)
        Me.Id = id
        Me.Nombre = Nombre
        Me.URL = url
        ' Appended even if already registered; Categoria.QuitarProveida detaches it.
        cat.AgregarProveida(Me)
        Me.Categoria = cat
        Me.Provider = provider
    End Sub

    Public Overrides Function ToString() As String
        Return Nombre
    End Function

    Public Function CompareTo(other As CategoriaProvider) As Integer Implements IComparable(Of CategoriaProvider).CompareTo
        Return Me.Nombre.CompareTo(other.Nombre)
    End Function
End Class
