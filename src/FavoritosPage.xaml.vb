Imports System.Windows.Media

''' <summary>
''' The favourites, as ListaNegraPage shows the blacklist.
''' </summary>
Public Class FavoritosPage
    Implements ListaWallsItemManager

    Private Sub FavoritosPage_Initialized(sender As Object, e As EventArgs) Handles Me.Initialized
        PaginaEnum.FAVORITOS.Control = Me
    End Sub

    ''' <summary>
    ''' Each call first empties the grid through LimpiarItems, then adds one bordered item per entry
    ''' of FAVORITOS in list order, so the grid always mirrors the list as it is now.
    ''' </summary>
    Private Sub CargarItemsFavoritos()
        LimpiarItems()
        For Each Wall In Funciones.FAVORITOS
            Dim Item As New ListaWallsItem(Wall, Me)
            Item.Margin = New Thickness(1)
            Item.BorderBrush = New SolidColorBrush(Colors.LightGray)
            Item.BorderThickness = New Thickness(1)
            Item.MostrarImagen()
            GridFondos.Children.Add(Item)
        Next
    End Sub

    Private Sub LimpiarItems()
        ' Every item gets LiberarImagen before the grid drops it, both on a rebuild and when the
        ' page is hidden.
        For Each item As ListaWallsItem In GridFondos.Children
            item.LiberarImagen()
        Next
        GridFondos.Children.Clear()
    End Sub

    Private Sub btnBorrarElegidos_Click(sender As Object, e As RoutedEventArgs) Handles btnBorrarElegidos.Click
        ' QuitarDeFavoritos changes FAVORITOS and the table but not the grid, so walking the
        ' children here is unaffected; the grid is rebuilt once after the loop.
        For Each item As ListaWallsItem In GridFondos.Children
            If item.IsChecked Then
                QuitarDeFavoritos(item.Wall)
            End If
        Next
        CargarItemsFavoritos()
    End Sub

    ''' <summary>
    ''' Matched by LocalUrl, as ListaNegraPage does; the table row goes even when no entry matched.
    ''' </summary>
    Private Sub QuitarDeFavoritos(Wall As Wallpaper)
        Dim wallEnLista As Wallpaper = Nothing
        For Each wallActual In Funciones.FAVORITOS
            If wallActual.LocalUrl = Wall.LocalUrl Then
                wallEnLista = wallActual
                Exit For
            End If
        Next

        If wallEnLista IsNot Nothing Then
            Funciones.FAVORITOS.Remove(wallEnLista)
            MeGustanManager.QuitarMeGusta(wallEnLista)
        End If
        DBManager.EliminarFondo("FAVORITOS", Wall)
    End Sub

    Private Sub FavoritosPage_IsVisibleChanged(sender As Object, e As DependencyPropertyChangedEventArgs) Handles Me.IsVisibleChanged
        ' Items and their images exist only while the page is shown: showing reloads them from
        ' FAVORITOS, hiding releases them.
        If e.NewValue = True Then
            CargarItemsFavoritos()
        Else
            LimpiarItems()
        End If
    End Sub

    Public Sub OnClickRemover(item As ListaWallsItem) Implements ListaWallsItemManager.OnClickRemover
        QuitarDeFavoritos(item.Wall)
        ' Rebuilding after the removal takes the removed item off the grid.
        CargarItemsFavoritos()
    End Sub

    Public Function GetTextoRemover() As String Implements ListaWallsItemManager.GetTextoRemover
        Return Languages.Language.favoritos_quitar
    End Function

    ''' <summary>
    ''' Handles both Checked and Unchecked, so every item follows the box's state either way.
    ''' </summary>
    Private Sub chkMarcar_Checked(sender As Object, e As RoutedEventArgs) Handles chkMarcar.Checked, chkMarcar.Unchecked
        For Each item As ListaWallsItem In GridFondos.Children
            item.SetChecked(chkMarcar.IsChecked)
        Next
    End Sub

    Public Sub OnClickEstablecer(wall As Wallpaper) Implements ListaWallsItemManager.OnClickEstablecer
        ' The wallpaper becomes the current one before AgregarActualAHistorial runs, since that
        ' call works on the current wallpaper.
        WallpaperManager.EstablecerFondoActual(wall)
        HistorialManager.AgregarActualAHistorial()
    End Sub
End Class
