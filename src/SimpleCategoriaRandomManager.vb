''' <summary>
''' Clase SimpleCategoriaRandomManager
''' Implementa una gestión de selección aleatoria de categorías simple.
''' </summary>
Public Class SimpleCategoriaRandomManager
    Implements ICategoriaRandomManager

    ''' <summary>
    ''' Forwards the category id and provider name to WallCounter; the meaning of Valor is defined
    ''' there.
    ''' </summary>
    Public Sub ActualizarValoresProveedor(c As CategoriaProvider, Valor As Integer) Implements ICategoriaRandomManager.ActualizarValoresProveedor
        WallCounter.ActualizarValores(c.Categoria.Id, c.Provider.GetNombre, Valor)
    End Sub

    Public Function ObtenerCategoriaProveida(cats As List(Of Categoria)) As CategoriaProvider Implements ICategoriaRandomManager.ObtenerCategoriaProveida
        'Buscamos una categoria random con sus proveedores equivalentes seleccionados
        Dim catsReales As New List(Of Categoria)
        ' Works on a copy so the extra entries added below never reach the caller's list.
        catsReales.AddRange(cats)

        ' When present, each boosted category gains ten extra copies. With 9 other categories it
        ' holds 11 of 31 entries, about 35%, versus about 3% for the rest.
        Me.AumentarChances(catsReales, 1001, 10)
        Me.AumentarChances(catsReales, 3701, 10)

        Dim rnd As New System.Random
        ' The category is drawn from the weighted list, then its provider pairing uniformly; an
        ' empty list makes the indexing throw.
        Dim n As Integer = rnd.Next(catsReales.Count)
        Dim catprovs As List(Of CategoriaProvider) = CategoriasEnum.GetAllProveidas(catsReales(n))
        Dim newCatP As CategoriaProvider = catprovs(rnd.Next(catprovs.Count))
        LOGGER.SaveDebugLog("Rnd-Cat-Simple - " & newCatP.Nombre & "(" & newCatP.Provider.GetNombre & ")")
        Return newCatP
    End Function

    Private Sub AumentarChances(ByRef cats As List(Of Categoria), ByVal catId As Integer, ByVal cantidad As Integer)
        Dim c As Categoria = cats.Find(Function(item) item.Id = catId)
        If Not c Is Nothing Then
            ' The boost applies only to a category with no parent, or whose parent is among the
            ' configured categories.
            If c.Madre Is Nothing OrElse CONFIG.Categorias.Find(Function(item) item.Id = c.Madre.Id) IsNot Nothing Then
                For i As Integer = 1 To cantidad
                    cats.Add(c)
                Next
            End If
        End If
    End Sub

End Class
