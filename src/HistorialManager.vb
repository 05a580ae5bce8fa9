''' <summary>
''' Holds the wallpaper history in memory, newest first and capped at 50 entries, and mirrors each
''' change to the HISTORIAL table through DBManager. A one-slot semaphore serialises loading and
''' edits. GetHistorialLocked returns the list while still holding the semaphore, so its caller must
''' call ReleaseHistorial afterwards; GetHistorial returns the same list without taking it.
''' </summary>
Module HistorialManager

    Private HISTORIAL As List(Of Wallpaper)
    Private HistorialSemaphore As New Threading.Semaphore(1, 1)

    Friend Sub CargarHistorial(wallpapers As List(Of Wallpaper))
        HistorialSemaphore.WaitOne()

        HISTORIAL = wallpapers

        HistorialSemaphore.Release()
    End Sub

    Friend Function GetHistorialLocked() As IEnumerable(Of Object)
        HistorialSemaphore.WaitOne()
        Return GetHistorial()
    End Function

    Friend Function GetHistorial() As List(Of Wallpaper)
        Return HISTORIAL
    End Function

    Public Sub AgregarActualAHistorial()
        HistorialSemaphore.WaitOne()

        ' A wallpaper already present is moved to the front rather than listed twice.
        If HISTORIAL.Contains(FONDO_ACTUAL) Then
            HISTORIAL.Remove(FONDO_ACTUAL)
            DBManager.EliminarFondo("HISTORIAL", FONDO_ACTUAL)
        End If
        HISTORIAL.Insert(0, FONDO_ACTUAL)

        If HISTORIAL.Count > 50 Then
            Dim ultimo = HISTORIAL.Last
            HISTORIAL.RemoveAt(HISTORIAL.Count - 1)
            DBManager.EliminarFondo("HISTORIAL", ultimo)
        End If
        DBManager.InsertarFondo("HISTORIAL", FONDO_ACTUAL)
        HistorialSemaphore.Release()
    End Sub

    Friend Sub QuitarDeHistorial(Wall As Wallpaper)
        HistorialSemaphore.WaitOne()

        Dim WallToRemove As Wallpaper = Nothing
        For Each item As Wallpaper In HISTORIAL
            ' Entries match by LocalUrl; the database row and stored file are removed even when no
            ' entry matched.
            If item.LocalUrl = Wall.LocalUrl Then
                WallToRemove = item
                Exit For
            End If
        Next
        If WallToRemove IsNot Nothing Then
            HISTORIAL.Remove(WallToRemove)
        End If
        DBManager.EliminarFondo("HISTORIAL", Wall)
        AlmacenamientoManager.EliminarFondo(Wall)

        HistorialSemaphore.Release()
    End Sub

    Friend Sub ReleaseHistorial()
        HistorialSemaphore.Release()
    End Sub

End Module
