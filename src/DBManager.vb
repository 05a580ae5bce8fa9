Imports System.Text.Json

''' <summary>
''' Stored tables: each is the JSON file of the in-memory list it mirrors. Callers change the list
''' first, so every call stores that list as it is now.
''' </summary>
Public Module DBManager
    Private HISTORIAL_FILE As String = CONFIG_DIR & "historial.json"

    Public Sub InsertarFondo(tabla As String, wall As Wallpaper)
        GuardarTabla(tabla)
    End Sub

    Public Sub EliminarFondo(tabla As String, wall As Wallpaper)
        GuardarTabla(tabla)
    End Sub

    Public Sub EliminarFondosDeLista(lista As MiLista, walls As List(Of Wallpaper))
        SaveJsonAsFile(MIS_LISTAS, MIS_LISTAS_FILE)
        AvisarSincronizacion()
    End Sub

    Public Sub InsertarFondosEnLista(lista As MiLista, walls As List(Of Wallpaper))
        SaveJsonAsFile(MIS_LISTAS, MIS_LISTAS_FILE)
        AvisarSincronizacion()
    End Sub

    Private Sub GuardarTabla(tabla As String)
        Select Case tabla
            Case "HISTORIAL"
                SaveJsonAsFile(HistorialManager.GetHistorial(), HISTORIAL_FILE)
            Case "FAVORITOS"
                SaveJsonAsFile(FAVORITOS, FAVORITOS_FILE)
                AvisarSincronizacion()
            Case "LISTA_NEGRA"
                SaveJsonAsFile(LISTA_NEGRA, LISTA_NEGRA_FILE)
                AvisarSincronizacion()
        End Select
    End Sub

    ''' <summary>
    ''' Reads the blacklist, favourites, lists and history back; a missing (or null) table is empty.
    ''' The history's newest entry, the wallpaper set last, is the current one.
    ''' </summary>
    Public Sub CargarTablas()
        LISTA_NEGRA = LeerTabla(Of List(Of Wallpaper))(LISTA_NEGRA_FILE)
        FAVORITOS = LeerTabla(Of List(Of Wallpaper))(FAVORITOS_FILE)
        MIS_LISTAS = LeerTabla(Of List(Of MiLista))(MIS_LISTAS_FILE)
        HistorialManager.CargarHistorial(LeerTabla(Of List(Of Wallpaper))(HISTORIAL_FILE))
        FONDO_ACTUAL = HistorialManager.GetHistorial().FirstOrDefault
    End Sub

    Private Function LeerTabla(Of T As New)(archivo As String) As T
        If IO.File.Exists(archivo) Then
            Dim tabla As T = JsonSerializer.Deserialize(Of T)(IO.File.ReadAllText(archivo), JSON_OPTIONS)
            If tabla IsNot Nothing Then Return tabla
        End If
        Return New T
    End Function
End Module
