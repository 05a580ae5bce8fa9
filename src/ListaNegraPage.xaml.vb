' Shows the blacklisted wallpapers as a list of items, lets the user remove checked items or a
' single one from the blacklist, and lets them set any listed wallpaper as the current background.
' The grid is rebuilt from Funciones.LISTA_NEGRA each time the page becomes visible and after
' every removal. Each removal updates the in-memory list, then the dislike state in
' MeGustanManager, then the "LISTA_NEGRA" database table. When the page is hidden, the image
' streams are disposed and the grid is emptied. The page acts as the items' manager, so the item
' buttons call back into it.
Imports System.Windows
Imports System.Windows.Media
Imports System.Windows.Media.Imaging

Public Class ListaNegraPage
    Implements ListaWallsItemManager
    Private Shared myself As ListaNegraPage

    Private Sub ListaNegraPage_Initialized(sender As Object, e As EventArgs) Handles Me.Initialized
        ' Registers this instance as the control for the LISTA_NEGRA page entry once
        ' initialization finishes.
        PaginaEnum.LISTA_NEGRA.Control = Me
    End Sub
    ''' <summary>
    ''' Clears and rebuilds the grid so it mirrors the current list; each item gets this page as its
    ''' manager, so its buttons call back here.
    ''' </summary>
    Private Sub CargarItemsListaNegra()
        GridFondos.Children.Clear()

        For Each Wall In Funciones.LISTA_NEGRA
            Dim Item As New ListaWallsItem(Wall, Me)
            Item.Margin = New Thickness(1)
            Item.BorderBrush = New SolidColorBrush(Colors.LightGray)
            Item.BorderThickness = New Thickness(1)
            Item.HorizontalAlignment = HorizontalAlignment.Stretch
            Item.MostrarImagen()
            GridFondos.Children.Add(Item)
        Next
    End Sub

    Private Sub btnBorrarElegidos_Click(sender As Object, e As RoutedEventArgs) Handles btnBorrarElegidos.InnerButtonClick
        ' Only the list and the database change inside the loop, and the grid is rebuilt after it,
        ' so its children are not altered while they are being enumerated.
        For Each item As ListaWallsItem In GridFondos.Children
            If item.IsChecked Then
                QuitarDeListaNegra(item.Wall)
                DBManager.EliminarFondo("LISTA_NEGRA", item.Wall)
            End If
        Next
        CargarItemsListaNegra()
    End Sub

    ''' <summary>
    ''' Matches by LocalUrl rather than by reference, so an item's Wallpaper finds its list entry
    ''' even if it is a different object; if nothing matches, nothing is changed.
    ''' </summary>
    Private Sub QuitarDeListaNegra(Wall As Wallpaper)
        Dim wallEnLista As Wallpaper = Nothing
        'Comprobamos si ya está en la lista negra
        For Each wallActual In Funciones.LISTA_NEGRA
            If wallActual.LocalUrl = Wall.LocalUrl Then
                wallEnLista = wallActual
                Exit For
            End If
        Next

        If wallEnLista IsNot Nothing Then
            Funciones.LISTA_NEGRA.Remove(wallEnLista)
            MeGustanManager.QuitarNoMeGusta(wallEnLista)
        End If
    End Sub

    Private Sub SeleccionarTodo(seleccionar As Boolean)
        For Each item As ListaWallsItem In GridFondos.Children
            item.SetChecked(seleccionar)
        Next
    End Sub

    Private Sub ListaNegraPage_IsVisibleChanged(sender As Object, e As DependencyPropertyChangedEventArgs) Handles Me.IsVisibleChanged
        ' Items and their images exist only while the page is visible.
        If e.NewValue = True Then
            CargarItemsListaNegra()
        Else
            'Poner Wall.Imagen a null si la página está cambiando y se está ocultando
            'para que el Garbage Collector libere la RAM que ocupan todas las imágenes
            'de la lista de fondos.
            For Each item As ListaWallsItem In GridFondos.Children
                ' Disposing each image stream before clearing the grid lets the image memory be
                ' released; items with no image source are skipped.
                Dim image As BitmapImage
                image = item.imgWall.Source
                If image IsNot Nothing Then image.StreamSource.Dispose()
            Next
            GridFondos.Children.Clear()

        End If
    End Sub

    ''' <summary>
    ''' Single-item removal follows the same order as the bulk removal: list, dislike state,
    ''' database, then rebuild.
    ''' </summary>
    Public Sub OnClickRemover(item As ListaWallsItem) Implements ListaWallsItemManager.OnClickRemover
        QuitarDeListaNegra(item.Wall)
        DBManager.EliminarFondo("LISTA_NEGRA", item.Wall)
        CargarItemsListaNegra()
    End Sub
    Public Function GetTextoRemover() As String Implements ListaWallsItemManager.GetTextoRemover
        Return BririLio.Languages.Language.lista_negra_quitar
    End Function
    Private Sub chkMarcar_Checked(sender As Object, e As RoutedEventArgs) Handles chkMarcar.Checked, chkMarcar.Unchecked
        ' Both the Checked and Unchecked events come here, so toggling the header box checks or
        ' unchecks every item currently shown.
        SeleccionarTodo(chkMarcar.IsChecked)
    End Sub

    Public Sub OnClickEstablecer(wall As Wallpaper) Implements ListaWallsItemManager.OnClickEstablecer
        ' The history call takes no argument, so it is made after the wallpaper has been set.
        WallpaperManager.EstablecerFondoActual(wall)
        HistorialManager.AgregarActualAHistorial()
    End Sub
End Class
