Imports System.IO
Imports System.Windows.Media.Imaging

''' <summary>
''' Shows the current wallpaper with its category and provider, and sends it to the favourites or
''' the blacklist.
''' </summary>
Public Class InicioPage
    Implements WallChangeHandler

    Private Shared myself As InicioPage
    Private fondoMostrado As Wallpaper

    Private Sub InicioPage_Initialized(sender As Object, e As EventArgs) Handles Me.Initialized
        myself = Me
        PaginaEnum.INICIO.Control = Me
        WallpaperManager.AgregarHandler(Me)
    End Sub

    Private Sub InicioPage_IsVisibleChanged(sender As Object, e As DependencyPropertyChangedEventArgs) Handles Me.IsVisibleChanged
        If e.NewValue = True Then
            RecargarFondo(False)
        End If
    End Sub

    ''' <summary>
    ''' Without forzar the image is read again only when the current wallpaper is another one;
    ''' forzar rereads it also when the same wallpaper's file was rewritten (new effects).
    ''' Does nothing before the page exists.
    ''' </summary>
    Public Shared Sub RecargarFondo(forzar As Boolean)
        If myself Is Nothing Then Return
        myself.Dispatcher.Invoke(Sub() myself.MostrarFondo(forzar))
    End Sub

    Private Sub MostrarFondo(forzar As Boolean)
        If FONDO_ACTUAL Is Nothing Then
            fondoMostrado = Nothing
            imgFondo.Source = Nothing
            txtCategoria.Text = Languages.Language.inicio_no_fondo
            txtProveedor.Text = ""
            btnFavoritos.IsEnabled = False
            btnListaNegra.IsEnabled = False
            Return
        End If
        If Not forzar AndAlso FONDO_ACTUAL Is fondoMostrado Then Return

        fondoMostrado = FONDO_ACTUAL
        txtCategoria.Text = Languages.Language.inicio_categoria_actual & ": " & FONDO_ACTUAL.Categoria.Nombre
        txtProveedor.Text = Languages.Language.inicio_proveedor_actual & ": " & FONDO_ACTUAL.ProviderName
        ' A favourite is added once; the blacklist button changes the wallpaper, so it is always on.
        btnFavoritos.IsEnabled = Not FAVORITOS.Contains(FONDO_ACTUAL)
        btnListaNegra.IsEnabled = True

        ' Read whole and closed at once, so the next change can overwrite the file.
        Dim imagen As New BitmapImage
        Using fs = File.OpenRead(FONDO_ACTUAL.LocalUrl)
            imagen.BeginInit()
            imagen.CacheOption = BitmapCacheOption.OnLoad
            imagen.DecodePixelWidth = 1280
            imagen.StreamSource = fs
            imagen.EndInit()
        End Using
        imgFondo.Source = imagen
    End Sub

    ''' <summary>
    ''' The counterpart of FavoritosPage's removal.
    ''' </summary>
    Private Sub btnFavoritos_Click(sender As Object, e As RoutedEventArgs) Handles btnFavoritos.Click
        Dim fondo As Wallpaper = FONDO_ACTUAL
        FAVORITOS.Add(fondo)
        DBManager.InsertarFondo("FAVORITOS", fondo)
        btnFavoritos.IsEnabled = False
        MeGustanManager.AgregarMeGusta(fondo)
    End Sub

    ''' <summary>
    ''' The counterpart of ListaNegraPage's removal; a blacklisted wallpaper is replaced at once.
    ''' </summary>
    Private Sub btnListaNegra_Click(sender As Object, e As RoutedEventArgs) Handles btnListaNegra.Click
        Dim fondo As Wallpaper = FONDO_ACTUAL
        LISTA_NEGRA.Add(fondo)
        DBManager.InsertarFondo("LISTA_NEGRA", fondo)
        MeGustanManager.AgregarNoMeGusta(fondo)
        btnListaNegra.IsEnabled = False
        WallpaperManager.CambiarFondo()
    End Sub

    Public Sub OnInitWallChange() Implements WallChangeHandler.OnInitWallChange
        Dispatcher.Invoke(Sub() txtEstado.Text = Languages.Language.inicio_cambiando_fondo)
    End Sub

    Public Sub OnWallDownloading(progress As Long, total As Long) Implements WallChangeHandler.OnWallDownloading
    End Sub

    ''' <summary>
    ''' Forced, because a change may set the same wallpaper again with other effects.
    ''' </summary>
    Public Sub OnEndWallChange(WallFile As Wallpaper, ResultadoCambio As Integer) Implements WallChangeHandler.OnEndWallChange
        Dispatcher.Invoke(Sub()
                              txtEstado.Text = ""
                              MostrarFondo(True)
                          End Sub)
    End Sub
End Class
