''' <summary>
''' Stored image files of the wallpapers.
''' </summary>
Public Module AlmacenamientoManager
    ''' <summary>
    ''' Deletes the image of a wallpaper that leaves the history, and its filtered copies (same
    ''' name plus suffixes), unless it is the current one or a favourite, the blacklist or a list
    ''' still holds it.
    ''' </summary>
    Public Sub EliminarFondo(wall As Wallpaper)
        If (FONDO_ACTUAL IsNot Nothing AndAlso FONDO_ACTUAL.LocalUrl = wall.LocalUrl) OrElse
            FAVORITOS.Concat(LISTA_NEGRA).Any(Function(f) f.LocalUrl = wall.LocalUrl) OrElse
            MIS_LISTAS.Any(Function(l) l.Fondos.Any(Function(f) f.LocalUrl = wall.LocalUrl)) Then Return
        Dim carpeta As String = IO.Path.GetDirectoryName(wall.LocalUrl)
        If Not IO.Directory.Exists(carpeta) Then Return
        Dim patronCopias As String = IO.Path.GetFileNameWithoutExtension(wall.LocalUrl) & "_*" & IO.Path.GetExtension(wall.LocalUrl)
        For Each archivo In IO.Directory.GetFiles(carpeta, patronCopias).Append(wall.LocalUrl)
            IO.File.Delete(archivo)
        Next
    End Sub
End Module
