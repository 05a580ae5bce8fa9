''' <summary>
''' Keeps strings in memory within a character budget and evicts the least recently used ones.
''' GetInstance creates the single instance lazily and picks the budget once from GetFreeRAM: 16384
''' or more gives 20*1024*1024, 8192 or more gives 15*1024*1024, 4096 or more gives 10*1024*1024,
''' and anything else gives 5*1024*1024. If GetFreeRAM throws, the 10*1024*1024 default stays. Size
''' is each string's Length, summed again on every call. Agregar throws on a duplicate key, then
''' drops the entries with the oldest Fecha until the total fits, which can include the new entry.
''' Obtener refreshes Fecha on a hit and returns Nothing on a miss.
''' </summary>
Public Class MemCacheManager
    Private Shared Instance As MemCacheManager
    Private CacheMap As Dictionary(Of String, CacheItem)
    Private Shared MAX_SIZE_CACHE As Long = 10 * 1024 * 1024

    Private Sub New()
        CacheMap = New Dictionary(Of String, CacheItem)
    End Sub

    Public Shared Function GetInstance() As MemCacheManager
        If Instance Is Nothing Then
            Try
                Dim FreeRAM As Integer = GetFreeRAM()
                If FreeRAM >= 16384 Then
                    MAX_SIZE_CACHE = 20 * 1024 * 1024
                ElseIf FreeRAM >= 8192 Then
                    MAX_SIZE_CACHE = 15 * 1024 * 1024
                ElseIf FreeRAM >= 4096 Then
                    MAX_SIZE_CACHE = 10 * 1024 * 1024
                Else
                    MAX_SIZE_CACHE = 5 * 1024 * 1024
                End If
            Catch ex As Exception

            End Try

            Instance = New MemCacheManager
        End If
        Return Instance
    End Function

    Public Sub Agregar(Clave As String, Contenido As String)
        CacheMap.Add(Clave, New CacheItem(Contenido))
        Dim size As Long = CacheMap.Values.Sum(Function(CI) CI.Size)
        While size > MAX_SIZE_CACHE
            Dim itemAEliminar As KeyValuePair(Of String, CacheItem) = CacheMap.OrderBy(Function(KP) KP.Value.Fecha).First
            CacheMap.Remove(itemAEliminar.Key)
            size = CacheMap.Values.Sum(Function(CI) CI.Size)
        End While
    End Sub

    Public Function Obtener(Clave As String) As String
        Dim size As Long = CacheMap.Values.Sum(Function(CI) CI.Size)
        If CacheMap.ContainsKey(Clave) Then
            Dim element As CacheItem = CacheMap(Clave)
            element.Fecha = Now
            LOGGER.SaveDebugLog("MemCache Hit - " & CacheMap.Count & " - " & size / 1024 & "KB")
            Return element.Contenido
        Else
            LOGGER.SaveDebugLog("MemCache Miss - " & CacheMap.Count & " - " & size / 1024 & "KB")
            Return Nothing
        End If
    End Function

    Private Class CacheItem
        Public Fecha As DateTime
        Public Contenido As String
        Public Size As Long

        Public Sub New(Cont As String)
            Contenido = Cont
            Fecha = Now
            Size = Contenido.Length
        End Sub

    End Class
End Class
