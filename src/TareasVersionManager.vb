''' <summary>
''' Módulo TareasVersionManager
''' Ejecuta tareas programadas para cuando se actualiza la aplicación
''' </summary>
Friend Module TareasVersionManager
    ''' <summary>
    ''' Este método se ejecuta una sola vez si se detecta que se corrió una versión vieja del programa y se está corriendo una nueva para realizar tareas de limpieza, conevrsión o resguardo si es necesario
    ''' </summary>
    ''' <param name="versionAnterior">La versión de la aplicación que se ejecutó por última vez</param>
    ''' <param name="versionActual">La versión de la aplicación que se está ejecutando actualmente</param>
    ''' <remarks>Cada tarea de versión debe tener su propio método privado que se invoca dentro de este método para facilitar la depuración y lectura del código</remarks>
    Public Sub EjecutarTareasVersionNueva(ByVal versionAnterior As String, ByVal versionActual As String)
        ' Each threshold block is a separate If, not ElseIf. An upgrade that crosses both
        ' thresholds therefore runs both cleanups.
        If ActualizacionesManager.EsVersionMayor({2, 7, 2, 0}, ActualizacionesManager.VersionAArray(versionAnterior)) Then
            LimpiarFondosDeMisListas(CategoriasEnum.Offline.Id)
            LimpiarFondosDeFavoritos(CategoriasEnum.Offline.Id)
            LimpiarFondosDeListaNegra(CategoriasEnum.Offline.Id)
        End If

        If ActualizacionesManager.EsVersionMayor({2, 8, 2, 0}, ActualizacionesManager.VersionAArray(versionAnterior)) Then
            ' The same eight ids must go to all three cleanups. If one list is changed alone, the
            ' lists, favourites and blacklist stop matching.
            LimpiarFondosDeMisListas(1066)
            LimpiarFondosDeMisListas(1067)
            LimpiarFondosDeMisListas(1091)
            LimpiarFondosDeMisListas(10105)
            LimpiarFondosDeMisListas(3766)
            LimpiarFondosDeMisListas(3767)
            LimpiarFondosDeMisListas(3791)
            LimpiarFondosDeMisListas(37105)

            LimpiarFondosDeFavoritos(1066)
            LimpiarFondosDeFavoritos(1067)
            LimpiarFondosDeFavoritos(1091)
            LimpiarFondosDeFavoritos(10105)
            LimpiarFondosDeFavoritos(3766)
            LimpiarFondosDeFavoritos(3767)
            LimpiarFondosDeFavoritos(3791)
            LimpiarFondosDeFavoritos(37105)

            LimpiarFondosDeListaNegra(1066)
            LimpiarFondosDeListaNegra(1067)
            LimpiarFondosDeListaNegra(1091)
            LimpiarFondosDeListaNegra(10105)
            LimpiarFondosDeListaNegra(3766)
            LimpiarFondosDeListaNegra(3767)
            LimpiarFondosDeListaNegra(3791)
            LimpiarFondosDeListaNegra(37105)
        End If
    End Sub

    Private Sub LimpiarFondosDeMisListas(ByVal CatId As Integer)
        For Each l As MiLista In MIS_LISTAS
            Dim w As New List(Of Wallpaper)
            For Each f As Wallpaper In l.Fondos
                ' A wallpaper with no category is removed by every call, whatever CatId is. The
                ' first call already clears all of them.
                If f.Categoria Is Nothing OrElse f.Categoria.Id = CatId Then
                    w.Add(f)
                End If
            Next

            ' Matches are collected first and removed afterwards, because changing a collection
            ' during its own For Each breaks the enumeration.
            For Each f As Wallpaper In w
                l.Fondos.Remove(f)
            Next

            ' Called once per list with the whole batch, even when nothing matched. Memory is
            ' changed before the database.
            DBManager.EliminarFondosDeLista(l, w)
        Next
    End Sub

    Private Sub LimpiarFondosDeFavoritos(ByVal CatId As Integer)
        Dim w As New List(Of Wallpaper)
        For Each f As Wallpaper In FAVORITOS
            If f.Categoria Is Nothing OrElse f.Categoria.Id = CatId Then
                w.Add(f)
            End If
        Next

        ' Favourites and the blacklist delete one database row per wallpaper, after removing it
        ' from memory.
        For Each f As Wallpaper In w
            FAVORITOS.Remove(f)
            DBManager.EliminarFondo("FAVORITOS", f)
        Next
    End Sub

    Private Sub LimpiarFondosDeListaNegra(ByVal CatId As Integer)
        Dim w As New List(Of Wallpaper)
        For Each f As Wallpaper In LISTA_NEGRA
            If f.Categoria Is Nothing OrElse f.Categoria.Id = CatId Then
                w.Add(f)
            End If
        Next

        For Each f As Wallpaper In w
            LISTA_NEGRA.Remove(f)
            DBManager.EliminarFondo("LISTA_NEGRA", f)
        Next
    End Sub

End Module
