Imports System.Windows.Media

''' <summary>
''' The history, newest first, as ListaNegraPage shows the blacklist.
''' </summary>
Public Class HistorialPage
    Implements ListaWallsItemManager

    Private Sub HistorialPage_Initialized(sender As Object, e As EventArgs) Handles Me.Initialized
        PaginaEnum.HISTORIAL.Control = Me
    End Sub

    Private Sub CargarItemsHistorial()
        ' Clearing first closes the old items' files and keeps a reload from adding a second copy
        ' of every entry.
        LimpiarItems()
        Try
            ' GetHistorialLocked is paired with ReleaseHistorial in the Finally, so the history is
            ' released even when building an item throws.
            For Each Wall As Wallpaper In HistorialManager.GetHistorialLocked()
                Dim Item As New ListaWallsItem(Wall, Me)
                Item.Margin = New Thickness(1)
                Item.BorderBrush = New SolidColorBrush(Colors.LightGray)
                Item.BorderThickness = New Thickness(1)
                Item.MostrarImagen()
                GridFondos.Children.Add(Item)
            Next
        Finally
            HistorialManager.ReleaseHistorial()
        End Try
    End Sub

    ''' <summary>
    ''' Closes every picture's file before the items go, so removing a wallpaper can delete it.
    ''' </summary>
    Private Sub LimpiarItems()
        ' Each item's picture holds its file open until LiberarImagen, so the files are closed
        ' before the children are dropped.
        For Each item As ListaWallsItem In GridFondos.Children
            item.LiberarImagen()
        Next
        GridFondos.Children.Clear()
    End Sub

    Private Sub btnBorrarElegidos_Click(sender As Object, e As RoutedEventArgs) Handles btnBorrarElegidos.Click
        ' The ticked wallpapers are gathered first, because LimpiarItems discards the items and
        ' their ticks.
        Dim elegidos As New List(Of Wallpaper)
        For Each item As ListaWallsItem In GridFondos.Children
            If item.IsChecked Then elegidos.Add(item.Wall)
        Next
        ' The files are closed before QuitarDeHistorial runs, so removing a wallpaper can delete
        ' its file.
        LimpiarItems()
        For Each Wall In elegidos
            HistorialManager.QuitarDeHistorial(Wall)
        Next
        CargarItemsHistorial()
    End Sub

    Private Sub HistorialPage_IsVisibleChanged(sender As Object, e As DependencyPropertyChangedEventArgs) Handles Me.IsVisibleChanged
        ' Showing rebuilds the items from the current history; hiding closes every file while the
        ' page is not seen.
        If e.NewValue = True Then
            CargarItemsHistorial()
        Else
            LimpiarItems()
        End If
    End Sub

    Public Sub OnClickRemover(item As ListaWallsItem) Implements ListaWallsItemManager.OnClickRemover
        ' Same order as the bulk delete: close the files, remove, then rebuild.
        LimpiarItems()
        HistorialManager.QuitarDeHistorial(item.Wall)
        CargarItemsHistorial()
    End Sub

    Public Function GetTextoRemover() As String Implements ListaWallsItemManager.GetTextoRemover
        Return Languages.Language.historial_quitar
    End Function

    ''' <summary>
    ''' One handler for both events, so ticking and unticking the box ticks or unticks every item.
    ''' </summary>
    Private Sub chkMarcar_Checked(sender As Object, e As RoutedEventArgs) Handles chkMarcar.Checked, chkMarcar.Unchecked
        For Each item As ListaWallsItem In GridFondos.Children
            item.SetChecked(chkMarcar.IsChecked)
        Next
    End Sub

    Public Sub OnClickEstablecer(wall As Wallpaper) Implements ListaWallsItemManager.OnClickEstablecer
        WallpaperManager.EstablecerFondoActual(wall)
        HistorialManager.AgregarActualAHistorial()
    End Sub
End Class
