Imports BririLio.Languages

Public Class AjusteEnum
    Public Id As Integer
    Public Descripcion As String
    Public Explicacion As String
    Private Shared listaGenerales As List(Of AjusteEnum)
    ''' <summary>
    ''' GetById matches on these ids, so each must stay unique.
    ''' </summary>
    Public Shared Rellenar As New AjusteEnum(0, AjusteLang.Rellenar, AjusteLang.Rellenar_Explicacion)
    Public Shared Ajustar As New AjusteEnum(1, AjusteLang.Ajustar, AjusteLang.Ajustar_Explicacion)
    Public Shared Estirar As New AjusteEnum(2, AjusteLang.Estirar, AjusteLang.Estirar_Explicacion)
    Public Shared Centro As New AjusteEnum(3, AjusteLang.Centro, AjusteLang.Centro_Explicacion)
    Public Shared Mosaico As New AjusteEnum(4, AjusteLang.Distribuir, AjusteLang.Distribuir_Explicacion)
    Public Shared Inteligente As New AjusteEnum(5, AjusteLang.Inteligente, AjusteLang.Inteligente_Explicacion)


    Public Sub New(ByVal id As Integer, ByVal descripcion As String, ByVal explicacion As String)
        Me.Id = id
        Me.Descripcion = descripcion
        Me.Explicacion = explicacion
    End Sub

    ''' <summary>
    ''' Get list of all fit modes
    ''' </summary>
    Public Shared Function GetAll() As List(Of AjusteEnum)
        'colarlas todas en una lista si es necesario
        If listaGenerales Is Nothing Then
            ' Built once on the first call. Inteligente goes first although its id is 5, so list
            ' order is display order, not id order.
            listaGenerales = New List(Of AjusteEnum)
            listaGenerales.Add(Inteligente)
            listaGenerales.Add(Rellenar)
            listaGenerales.Add(Ajustar)
            listaGenerales.Add(Estirar)
            listaGenerales.Add(Centro)
            listaGenerales.Add(Mosaico)
        End If
        ' Returns the shared cached list, not a copy, so adding or removing items changes it for
        ' every later caller, including GetById.
        Return listaGenerales
    End Function

    ''' <summary>
    ''' Gets a fit mode by the id specified (do not use this to populate a list
    ''' of fit modes, use the GetAll instead)
    ''' </summary>
    ''' <param name="id"></param>
    Friend Shared Function GetById(ByVal id As Integer) As AjusteEnum
        ' Linear search over the cached list. An unknown id returns Nothing.
        For Each c As AjusteEnum In GetAll()
            If c.Id = id Then
                Return c
            End If
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Returns a string that represents the current object.
    ''' </summary>
    ''' <returns>A string that represents the current object.</returns>
    Public Overrides Function ToString() As String
        ' Controls that show the object directly display its localized description.
        Return Descripcion
    End Function

End Class
