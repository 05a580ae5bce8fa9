Imports System.IO
Imports System.Windows.Media.Imaging

''' <summary>
''' One wallpaper of a list page: its picture, a tick for the page's bulk actions, and the remove
''' and set buttons, which the page that built the item handles.
''' </summary>
Public Class ListaWallsItem
    Public Wall As Wallpaper
    Private Manager As ListaWallsItemManager

    Public Sub New(wall As Wallpaper, manager As ListaWallsItemManager)
        InitializeComponent()
        Me.Wall = wall
        Me.Manager = manager
        chkElegido.Content = wall.Categoria.Nombre
        btnRemover.Content = manager.GetTextoRemover()
    End Sub

    Public ReadOnly Property IsChecked As Boolean
        Get
            Return chkElegido.IsChecked
        End Get
    End Property

    Public Sub SetChecked(value As Boolean)
        chkElegido.IsChecked = value
    End Sub

    ''' <summary>
    ''' The stored thumbnail, else the image itself, decoded small. The stream stays open in the
    ''' image's StreamSource until the page disposes it (LiberarImagen).
    ''' </summary>
    Public Sub MostrarImagen()
        Dim archivo As String = Wall.ThumbnailUrl()
        If Not File.Exists(archivo) Then archivo = Wall.LocalUrl
        If Not File.Exists(archivo) Then
            txtSinImagen.Visibility = Visibility.Visible
            Return
        End If
        Dim imagen As New BitmapImage
        imagen.BeginInit()
        imagen.DecodePixelWidth = 220
        imagen.StreamSource = File.OpenRead(archivo)
        imagen.EndInit()
        imgWall.Source = imagen
    End Sub

    ''' <summary>
    ''' Closes the picture's file, so the items can be cleared and the file deleted.
    ''' </summary>
    Public Sub LiberarImagen()
        Dim imagen As BitmapImage = imgWall.Source
        If imagen IsNot Nothing Then imagen.StreamSource.Dispose()
        imgWall.Source = Nothing
    End Sub

    Private Sub btnRemover_Click(sender As Object, e As RoutedEventArgs) Handles btnRemover.Click
        Manager.OnClickRemover(Me)
    End Sub

    Private Sub btnEstablecer_Click(sender As Object, e As RoutedEventArgs) Handles btnEstablecer.Click
        Manager.OnClickEstablecer(Wall)
    End Sub
End Class
