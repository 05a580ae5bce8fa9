Imports WallAPI

Public Class PriorizadoCategoriaRandomManager
    Implements ICategoriaRandomManager

    ''' <summary>
    ''' Keyed by provider name and category-provider Id, and written only by
    ''' ActualizarValoresProveedor.
    ''' </summary>
    Private DiccionarioProveedores As New Dictionary(Of String, Integer)


    Public Sub ActualizarValoresProveedor(c As CategoriaProvider, Valor As Integer) Implements ICategoriaRandomManager.ActualizarValoresProveedor
        Dim clave As String = c.Provider.GetNombre & "-" & c.Id
        DiccionarioProveedores(clave) = Valor
        ' The value is also stored in WallCounter by category Id, and ObtenerMinMax reads that
        ' counter back as the category weight.
        WallCounter.ActualizarValores(c.Categoria.Id, c.Provider.GetNombre, Valor)
    End Sub


    Public Function ObtenerCategoriaProveida(cats As List(Of Categoria)) As CategoriaProvider Implements ICategoriaRandomManager.ObtenerCategoriaProveida

        ' cats must not be empty, because Rangos.Last below needs at least one range.
        Dim Rangos As List(Of MinMax) = cats.Select(Function(c) ObtenerMinMax(c)).ToList

        ' Turns the per-category weights into consecutive ranges. For example, weights 5 and 3
        ' give [0,5] and then Min=5+0=5, Max=5+3=8, Min=6, which is [6,8], for a total of 8.
        For i As Integer = 1 To Rangos.Count - 1
            Rangos(i).Min = Rangos(i - 1).Max + Rangos(i).Min
            Rangos(i).Max = Rangos(i).Min + Rangos(i).Max
            Rangos(i).Min += 1
        Next

        Dim TotalCantidadPosible As Integer = Rangos.Last.Max

        Dim generador As New Random()
        Dim CantRnd As Integer = generador.Next(TotalCantidadPosible)

        ' Takes the first range that holds the drawn number.
        Dim CategoriaElegida As Categoria = Rangos.Find(Function(c) EnRango(c, CantRnd)).Categoria


        Dim ProveedoresPosibles As List(Of CategoriaProvider) = CategoriasEnum.GetAllProveidas(CategoriaElegida)
        ' Once the category is chosen, the provider is picked with equal chance among its
        ' providers.
        Dim ProveedorElegido As CategoriaProvider = ProveedoresPosibles(generador.Next(ProveedoresPosibles.Count))

        LOGGER.SaveDebugLog("Rnd-Cat-Priorizado - " & ProveedorElegido.Nombre & "(" & ProveedorElegido.Provider.GetNombre() & ")")

        Return ProveedorElegido
    End Function

    Private Function EnRango(c As MinMax, valor As Integer) As Boolean
        ' Both bounds are inclusive.
        Return valor >= c.Min And valor <= c.Max
    End Function

    Private Function ObtenerMinMax(c As Categoria) As MinMax
        Dim Cant As Integer = WallCounter.GetCantidadForCategoria(c.Id)
        If Cant > 0 Then
            Return New MinMax With {.Categoria = c, .Min = 0, .Max = Cant}
        Else
            ' A category with no count gets weight 100000, so it far outweighs counted categories
            ' until its count is set.
            Return New MinMax With {.Categoria = c, .Min = 0, .Max = 100000}
        End If
    End Function

    Private Class MinMax
        Public Categoria As Categoria
        Public Min As Integer
        Public Max As Integer

        Public Overrides Function ToString() As String
            Return Categoria.Nombre & "{" & Min & "," & Max & "}"
        End Function
    End Class
End Class
