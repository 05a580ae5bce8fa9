' Keeps usage counters for the wallpaper cache and downloads in a JSON file under CONFIG_DIR. Each
' logging method loads the file into the EstadisticaFile field on first use, increments counters
' in memory and then rewrites the whole file. A missing or unreadable file yields fresh empty
' statistics, and a failed write only shows a message box.
Imports System.Text.Json
Imports System.Windows

Public Class EstadisticaManagerImpl
    Implements IEstadisticaManager
    Private ESTADISTICA_FILE As String = CONFIG_DIR & "WallEstadistica.log"
    Private EstadisticaFile As EstadisticaFile

    ''' <summary>
    ''' The file is read at most once per instance; after that the cached object is returned, so
    ''' later outside edits to the file are not seen.
    ''' </summary>
    Private Function GetLog() As EstadisticaFile
        If Me.EstadisticaFile Is Nothing Then

            If FileIO.FileSystem.FileExists(ESTADISTICA_FILE) Then
                Try
                    Dim EstadisticaJson As String = IO.File.ReadAllText(ESTADISTICA_FILE)
                    Me.EstadisticaFile = JsonSerializer.Deserialize(Of EstadisticaFile)(EstadisticaJson, JSON_OPTIONS)
                Catch ex As Exception

                End Try
            End If

            If Me.EstadisticaFile Is Nothing Then
                Me.EstadisticaFile = New EstadisticaFile
            End If
        End If

        Return Me.EstadisticaFile
    End Function

    Private Sub SaveLog()
        Try
            Dim estadisticaJson As String = JsonSerializer.Serialize(Me.EstadisticaFile, JSON_OPTIONS)
            IO.File.WriteAllText(ESTADISTICA_FILE, estadisticaJson)
        Catch ex As Exception
            MessageBox.Show("No se pudo guardar la estadistica. " & vbCrLf & "Compruebe que posee permisos suficientes o ejecute la aplicación como Administrador")
        End Try
    End Sub

    Public Sub LogCacheUse(hit As Boolean) Implements IEstadisticaManager.LogCacheUse
        If hit Then
            GetLog.CacheHit += 1
        Else
            GetLog.CacheMiss += 1
        End If
        SaveLog()
    End Sub

    Public Sub LogWallDescarga(wall As Wallpaper, local As Boolean) Implements IEstadisticaManager.LogWallDescarga
        If local Then
            GetLog.WallLocal += 1
        Else
            GetLog.WallDescarga += 1
        End If

        Dim wallNombre As String = wall.ProviderName & "_" & wall.Categoria.Nombre & "_" & NombreCorto(wall.LocalUrl)
        ' The field is read directly here; it is already set because GetLog ran in the branch
        ' above.
        If Not EstadisticaFile.WallsCount.ContainsKey(wallNombre) Then
            EstadisticaFile.WallsCount(wallNombre) = 0
        End If
        EstadisticaFile.WallsCount(wallNombre) += 1

        SaveLog()
    End Sub
End Class
