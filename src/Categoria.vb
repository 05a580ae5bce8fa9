' Builds a tree of named categories in which each node keeps its children in Hijas, a back-link to
' its parent in Madre, and the CategoriaProvider entries registered against it in Proveidas. Every
' constructor with arguments chains into the seven-argument one, which sets the parent links and
' creates an empty Proveidas list. Madre and Proveidas are skipped by System.Text.Json, so
' serialization walks only downward through Hijas and never loops back through a parent.
' Categories sort by Nombre, and GetHijas drops children marked Oculta unless asked for them.
Imports System.Text.Json.Serialization

Public Class Categoria
    Implements IComparable(Of Categoria)

    Public Id As Integer
    Public Nombre As String
    Public Hijas As List(Of Categoria)
    <JsonIgnore()>
    Public Madre As Categoria
    Public Oculta As Boolean
    Public SuperOculta As Boolean
    Public CategoriaSuperOculta As Categoria
    ''' <summary>
    ''' Si la única elegida es una madre ,esto indica que en vez de descargas las incluidas en la y las hijas
    ''' ,descarga las incluidas en la madre y se queda ahí (si alguien las elige todas, seguirá descargando las hijas, pero si sólo
    ''' elige la madre (caso ,por ejemplo de la lista de hfr de desktopia)
    ''' </summary>
    Public UsarSoloCuandoLaUnicaElegidaEsMadre As Boolean
    <JsonIgnore()>
    Public Proveidas As List(Of CategoriaProvider)

    ''' <summary>
    ''' Leaves Hijas and Proveidas as Nothing, so AgregarProveida, QuitarProveida, GetProveidas and
    ''' GetHijas fail until those lists are assigned.
    ''' </summary>
    Public Sub New()
    End Sub

    Public Sub New(ByVal id As Integer, ByVal Nombre As String)
        Me.New(id, Nombre, New Categoria() {})
    End Sub
    Public Sub New(ByVal id As Integer, ByVal Nombre As String, ByVal Oculta As Boolean, ByVal SuperOculta As Boolean)
        Me.New(id, Nombre, New Categoria() {}, Oculta, Nothing, SuperOculta, False)
    End Sub
    Public Sub New(ByVal id As Integer, ByVal Nombre As String, ByVal Oculta As Boolean, ByVal SuperOculta As Boolean, ByVal UsarSoloCuandoLaUnicaElegidaEsMadre As Boolean)
        Me.New(id, Nombre, New Categoria() {}, Oculta, Nothing, SuperOculta, UsarSoloCuandoLaUnicaElegidaEsMadre)
    End Sub

    ''' <summary>
    ''' A lone Categoria argument here is the super-hidden category, not a child; children only come
    ''' in as an array.
    ''' </summary>
    Public Sub New(ByVal id As Integer, ByVal Nombre As String, ByVal CategoriaSuperOculta As Categoria)
        Me.New(id, Nombre, New Categoria() {}, CategoriaSuperOculta)
    End Sub
    Public Sub New(ByVal id As Integer, ByVal Nombre As String, ByVal hijas() As Categoria)
        Me.New(id, Nombre, hijas, False, Nothing, False, False)
    End Sub
    Public Sub New(ByVal id As Integer, ByVal Nombre As String, ByVal hijas() As Categoria, ByVal CategoriaSuperOculta As Categoria)
        Me.New(id, Nombre, hijas, False, CategoriaSuperOculta, False, False)
    End Sub
    Public Sub New(ByVal id As Integer, ByVal Nombre As String, ByVal hijas() As Categoria, ByVal Oculta As Boolean)
        Me.New(id, Nombre, hijas, Oculta, Nothing, False, False)
    End Sub
    Public Sub New(ByVal id As Integer, ByVal Nombre As String, ByVal CategoriaSuperOculta As Categoria, ByVal Oculta As Boolean, ByVal SuperOculta As Boolean)
        Me.New(id, Nombre, New Categoria() {}, Oculta, CategoriaSuperOculta, SuperOculta, False)
    End Sub
    Public Sub New(ByVal id As Integer, ByVal Nombre As String, ByVal CategoriaSuperOculta As Categoria, ByVal Oculta As Boolean, ByVal SuperOculta As Boolean, ByVal UsarSoloCuandoLaUnicaElegidaEsMadre As Boolean)
        Me.New(id, Nombre, New Categoria() {}, Oculta, CategoriaSuperOculta, SuperOculta, UsarSoloCuandoLaUnicaElegidaEsMadre)
    End Sub
    Public Sub New(ByVal id As Integer, ByVal Nombre As String, ByVal hijas() As Categoria, ByVal Oculta As Boolean, ByVal CategoriaSuperOculta As Categoria, ByVal SuperOculta As Boolean, ByVal UsarSoloCuandoLaUnicaElegidaEsMadre As Boolean)
        Me.Id = id
        Me.Nombre = Nombre
        Me.Hijas = New List(Of Categoria)
        ' Children are copied into a new list and each one's Madre is overwritten, so a child
        ' passed to two parents appears in both Hijas lists but points only to the last one as its
        ' Madre.
        For Each hija As Categoria In hijas
            Me.Hijas.Add(hija)
            hija.Madre = Me
        Next
        Me.Proveidas = New List(Of CategoriaProvider)
        Me.Oculta = Oculta
        Me.SuperOculta = SuperOculta
        Me.CategoriaSuperOculta = CategoriaSuperOculta
        Me.UsarSoloCuandoLaUnicaElegidaEsMadre = UsarSoloCuandoLaUnicaElegidaEsMadre
    End Sub


    Public Sub QuitarProveida(ByRef categoria As CategoriaProvider)
        Proveidas.Remove(categoria)
    End Sub

    ''' <summary>
    ''' No duplicate check: adding the same provider twice lists it twice. CategoriaProvider's
    ''' constructor calls this.
    ''' </summary>
    Public Sub AgregarProveida(ByRef categoria As CategoriaProvider)
        Proveidas.Add(categoria)
    End Sub

    Public Overrides Function ToString() As String
        Return Nombre
    End Function

    ''' <summary>
    ''' Returns a shallow copy, so callers may add to or remove from it without touching Proveidas.
    ''' </summary>
    Friend Function GetProveidas() As List(Of CategoriaProvider)
        Dim l As New List(Of CategoriaProvider)
        l.AddRange(Proveidas)
        Return l
    End Function

    Public Function CompareTo(other As Categoria) As Integer Implements IComparable(Of Categoria).CompareTo
        Return Me.Nombre.CompareTo(other.Nombre)
    End Function

    Public Function GetHijas(ConOcultas As Boolean) As List(Of Categoria)
        Dim r As New List(Of Categoria)
        For Each h As Categoria In Me.Hijas
            ' Not applies to the comparison, so a child is kept when it is not Oculta or when
            ' ConOcultas is True; for children A (Oculta) and B, False gives [B] and True gives
            ' [A, B].
            If Not h.Oculta = True Or ConOcultas Then
                r.Add(h)
            End If
        Next
        Return r
    End Function
End Class
