Imports System.Windows.Media

''' <summary>
''' The lists of MIS_LISTAS, each with its wallpapers, and the making of a new list that holds the
''' current wallpaper.
''' </summary>
Public Class MisListas
    Implements ListaWallsItemManager

    ''' <summary>
    ''' Created in code: a DialogInputBox names its own root, so a host's XAML cannot name it.
    ''' </summary>
    Private WithEvents dlgNombre As New DialogInputBox

    Public Sub New()
        InitializeComponent()
        dlgNombre.Visibility = Visibility.Collapsed
        dlgNombre.VerticalAlignment = VerticalAlignment.Top
        DialogInputBox.SetTituloText(dlgNombre, Languages.Language.mis_listas_nombre)
        DialogInputBox.SetButtonAceptarText(dlgNombre, Languages.Language.mis_listas_aceptar)
        DialogInputBox.SetButtonCancelarText(dlgNombre, Languages.Language.mis_listas_cancelar)
        GrillaFondo.Children.Add(dlgNombre)
    End Sub

    Private Sub MisListas_IsVisibleChanged(sender As Object, e As DependencyPropertyChangedEventArgs) Handles Me.IsVisibleChanged
        If e.NewValue = True Then
            CargarListas()
        Else
            LimpiarItems()
        End If
    End Sub

    ''' <summary>
    ''' A title and a panel of items per list; each item's Tag holds its list.
    ''' </summary>
    Private Sub CargarListas()
        LimpiarItems()
        For Each lista In MIS_LISTAS
            PanelListas.Children.Add(New TextBlock With {.Text = lista.ToString(), .FontWeight = FontWeights.Bold, .Margin = New Thickness(5, 10, 5, 5)})
            Dim panel As New WrapPanel
            For Each Wall In lista.Fondos
                Dim Item As New ListaWallsItem(Wall, Me)
                Item.Tag = lista
                Item.Margin = New Thickness(1)
                Item.BorderBrush = New SolidColorBrush(Colors.LightGray)
                Item.BorderThickness = New Thickness(1)
                Item.MostrarImagen()
                panel.Children.Add(Item)
            Next
            PanelListas.Children.Add(panel)
            If lista.EsMia Then
                Dim btnCompartir As New Button With {.Content = Languages.Language.mis_listas_compartir, .Tag = lista, .HorizontalAlignment = HorizontalAlignment.Left, .Margin = New Thickness(5, 0, 5, 5)}
                AddHandler btnCompartir.Click, AddressOf btnCompartir_Click
                PanelListas.Children.Add(btnCompartir)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Publishes one of the user's own lists on the web, off the UI thread.
    ''' </summary>
    Private Sub btnCompartir_Click(sender As Object, e As RoutedEventArgs)
        Dim boton As Button = sender
        Dim lista As MiLista = boton.Tag
        boton.IsEnabled = False
        Call New Threading.Thread(Sub() WebListasManager.EnviarLista(lista)).Start()
    End Sub

    Private Sub LimpiarItems()
        For Each panel In PanelListas.Children.OfType(Of WrapPanel)()
            For Each item As ListaWallsItem In panel.Children
                item.LiberarImagen()
            Next
        Next
        PanelListas.Children.Clear()
    End Sub

    ''' <summary>
    ''' Asks the name; the list is made when the name is accepted.
    ''' </summary>
    Public Sub CrearListaYAgregarActual()
        dlgNombre.Show()
    End Sub

    Private Sub btnNuevaLista_Click(sender As Object, e As RoutedEventArgs) Handles btnNuevaLista.Click
        CrearListaYAgregarActual()
    End Sub

    Private Sub dlgNombre_AceptarButtonClick(sender As Object, e As EventArgs) Handles dlgNombre.AceptarButtonClick
        Dim nombre As String = dlgNombre.txtDato.Text.Trim()
        If nombre = "" Then Return

        Dim lista As New MiLista With {.Nombre = nombre, .UUID = Guid.NewGuid().ToString()}
        If FONDO_ACTUAL IsNot Nothing Then lista.Fondos.Add(FONDO_ACTUAL)
        MIS_LISTAS.Add(lista)
        DBManager.InsertarFondosEnLista(lista, lista.Fondos)
        CargarListas()
    End Sub

    Public Sub OnClickRemover(item As ListaWallsItem) Implements ListaWallsItemManager.OnClickRemover
        Dim lista As MiLista = item.Tag
        lista.Fondos.Remove(item.Wall)
        DBManager.EliminarFondosDeLista(lista, New List(Of Wallpaper) From {item.Wall})
        CargarListas()
    End Sub

    Public Function GetTextoRemover() As String Implements ListaWallsItemManager.GetTextoRemover
        Return Languages.Language.mis_listas_quitar
    End Function

    Public Sub OnClickEstablecer(wall As Wallpaper) Implements ListaWallsItemManager.OnClickEstablecer
        WallpaperManager.EstablecerFondoActual(wall)
        ' A web list's wallpaper whose file couldn't be fetched isn't set, and stays out of the history.
        If FONDO_ACTUAL Is wall Then HistorialManager.AgregarActualAHistorial()
    End Sub
End Class
