''' <summary>
''' How many wallpapers each provider has in each category, as the providers report it.
''' </summary>
Public Module WallCounter
    Private Cantidades As New Dictionary(Of Integer, Dictionary(Of String, Integer))

    Public Sub ActualizarValores(catId As Integer, provider As String, valor As Integer)
        SyncLock Cantidades
            If Not Cantidades.ContainsKey(catId) Then Cantidades(catId) = New Dictionary(Of String, Integer)
            Cantidades(catId)(provider) = valor
        End SyncLock
    End Sub

    ''' <summary>
    ''' The sum over providers; 0 when no provider reported that category.
    ''' </summary>
    Public Function GetCantidadForCategoria(catId As Integer) As Integer
        SyncLock Cantidades
            If Not Cantidades.ContainsKey(catId) Then Return 0
            Return Cantidades(catId).Values.Sum()
        End SyncLock
    End Function
End Module
