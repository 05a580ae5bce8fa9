' Shows a page where the user picks wallpaper categories or personal lists and writes those
' choices into CONFIG. Becoming visible loads the controls from CONFIG. Hiding saves them back and
' may ask WallpaperManager for a new background. Between those two events, HayCambios and
' UsaCategorias hold the state that decides whether the background changes. The page also
' registers with the theme manager so the category items can recolor themselves.
Imports BririLio.Languages
Imports System.Windows
Imports System.Windows.Controls
Imports System.Windows.Controls.Primitives
Imports System.Windows.Input
Public Class CategoriasPage : Implements CategoriaSeleccionadaListener, IThemeChangeListener


    Dim provider As IProvider
    Dim CategoriasElegidas As List(Of Categoria)
    ''' <summary>
    ''' GuardarCambios sets this to True, then clears it when the current wallpaper's category is
    ''' still among the chosen ones. It is reset to False after each load.
    ''' </summary>
    Dim HayCambios As Boolean
    ''' <summary>
    ''' Holds CONFIG.UsarCategorias as it was at the last load. On hide it is compared with the
    ''' saved value to detect a switch between categories and lists.
    ''' </summary>
    Dim UsaCategorias As Boolean

    Private Sub CategoriasPage_Initialized(sender As Object, e As EventArgs) Handles Me.Initialized
        HayCambios = False
        PaginaEnum.CATEGORIAS.Control = Me
        THEME_MANAGER.AddThemeChangedHandler(Me)
    End Sub

    Public Sub OnThemeChange() Implements IThemeChangeListener.OnThemeChange
        For Each item As CategoriaItem In listCategorias.Items
            item.AplicarColorTema()
        Next
    End Sub

    Private Sub CategoriasPage_IsVisibleChanged(sender As Object, e As System.Windows.DependencyPropertyChangedEventArgs) Handles Me.IsVisibleChanged
        Dim visible As Boolean = (e.NewValue = True)
        If visible Then
            CargarCategorias()
            HayCambios = False
        Else
            GuardarCambios()
            ' Xor is True only when the mode changed. For example, a load with categories on and a
            ' hide with lists chosen gives True Xor False = True, so the background changes even
            ' when HayCambios is False.
            If HayCambios Or (UsaCategorias Xor CONFIG.UsarCategorias) Then
                WallpaperManager.CambiarFondo()
            End If
        End If
    End Sub
    Private Sub CargarCategorias()

        RadioCategorias.IsChecked = CONFIG.UsarCategorias
        RadioMisListas.IsChecked = Not CONFIG.UsarCategorias
        listCategorias.Items.Clear()

        Dim oCategorias As New List(Of Categoria)
        ' The list is sorted through Categoria's own comparison, so the order comes from that
        ' type.
        oCategorias.AddRange(CategoriasEnum.GetPrincipales(False, False))
        oCategorias.Sort()

        For Each OC As Categoria In oCategorias
            Dim cat As New CategoriaItem(OC, Me)
            ' Every saved category is offered to each top-level item, so any item can take a match
            ' for itself or for a child.
            For Each C As Categoria In CONFIG.Categorias
                cat.CheckMeOrChild(C)
            Next
            listCategorias.Items.Add(cat)
        Next

        'Load Mis_Listas
        Dim cFondos As Integer
        cFondos = 0
        ' Counts the backgrounds across all lists. With none, the lists mode cannot be picked.
        MIS_LISTAS.ForEach(Sub(ML) cFondos += ML.Fondos.Count)
        RadioMisListas.IsEnabled = cFondos > 0

        listMisListas.Items.Clear()

        Dim oListas As New List(Of MiLista)
        oListas.AddRange(MIS_LISTAS)
        For Each ML As MiLista In oListas
            Dim ch As New CheckBox()
            ch.DataContext = ML
            ch.Content = ML.Nombre
            ch.IsChecked = False
            If Not CONFIG.ListasActuales Is Nothing Then
                For Each ActualML In CONFIG.ListasActuales
                    ' Lists are matched by Nombre rather than by reference, so a saved list with
                    ' the same name marks the box.
                    If ML.Nombre.Equals(ActualML.Nombre) Then
                        ch.IsChecked = True
                        Exit For
                    End If
                Next
            End If
            listMisListas.Items.Add(ch)
        Next

        UsaCategorias = CONFIG.UsarCategorias
    End Sub


    ''' <summary>
    ''' Both callbacks are empty, because the ticks are only read from the items when GuardarCambios
    ''' runs.
    ''' </summary>
    Public Sub OnCategoriaSeleccionada() Implements CategoriaSeleccionadaListener.OnCategoriaSeleccionada
    End Sub

    Public Sub OnCategoriaDeseleccionada() Implements CategoriaSeleccionadaListener.OnCategoriaDeseleccionada
    End Sub

    Private Sub GuardarCambios()

        ' IsChecked is a nullable Boolean that is converted implicitly here.
        CONFIG.UsarCategorias = RadioCategorias.IsChecked

        CategoriasElegidas = New List(Of Categoria)

        For Each CP As CategoriaItem In listCategorias.Items
            CategoriasElegidas.AddRange(CP.GetCategoriasElegidas)
        Next
        CONFIG.Categorias = CategoriasElegidas
        ' The flag is set first and then cleared on any Id match. For example, if the current
        ' wallpaper has category Id 5 and the chosen Ids are 3 and 5, no change is triggered.
        HayCambios = True

        For Each C As Categoria In CategoriasElegidas
            If Not FONDO_ACTUAL Is Nothing Then
                If FONDO_ACTUAL.Categoria.Id = C.Id Then
                    HayCambios = False
                    Exit For
                End If
            End If
        Next

        'Obtains used Providers
        Dim Proveedores As New List(Of String)
        Dim Cb As New CheckBox
        ' The provider names derived from the chosen categories fully replace the previous
        ' CONFIG.Proveedores contents.
        For Each prov In GetProvidersForCategorias(CategoriasElegidas)
            Proveedores.Add(prov.GetNombre)
        Next
        CONFIG.Proveedores.Clear()
        CONFIG.Proveedores.AddRange(Proveedores)

        'Mis Listas
        Dim ListasActuales As New List(Of MiLista)
        ' VB names are case-insensitive, so CB is the Cb checkbox variable declared above,
        ' reassigned to each list item in turn.
        For Each CB In listMisListas.Items
            If CB.IsChecked Then
                ListasActuales.Add(CB.DataContext)
            End If
        Next
        CONFIG.ListasActuales = ListasActuales

        GuardarConfiguracion()

    End Sub

    Private Sub SeleccionarCategorias(value As Boolean)
        For Each I As CategoriaItem In listCategorias.Items
            I.SetCheckedWithoutEvent(value)
        Next
        ' Bulk ticking saves at once, because the items are set without raising their events.
        GuardarCambios()
    End Sub

    Private Sub chkMarcar_Checked(sender As Object, e As RoutedEventArgs) Handles chkMarcar.Checked, chkMarcar.Unchecked
        SeleccionarCategorias(chkMarcar.IsChecked)
    End Sub

    Private Sub HijasOcultasLbl_MouseDoubleClick(sender As Object, e As MouseButtonEventArgs) Handles HijasOcultasLbl.MouseDoubleClick
        ' The ticks not yet saved are kept through the reload.
        GuardarCambios()
        CONFIG.MostrarCategoriasOcultas = Not CONFIG.MostrarCategoriasOcultas
        GuardarConfiguracion()
        CargarCategorias()
        ' The reload rebuilt the controls from the saved state, so nothing is pending.
        HayCambios = False
    End Sub

    Private Sub RadioCategorias_Checked(sender As Object, e As RoutedEventArgs) Handles RadioCategorias.Checked
        GrillaCategorias.Visibility = Visibility.Visible
        GrillaMisListas.Visibility = Visibility.Collapsed
    End Sub

    Private Sub RadioMisListas_Checked(sender As Object, e As RoutedEventArgs) Handles RadioMisListas.Checked
        GrillaCategorias.Visibility = Visibility.Collapsed
        GrillaMisListas.Visibility = Visibility.Visible
    End Sub

    Private Sub btnAyuda_Click(sender As Object, e As RoutedEventArgs) Handles btnAyuda.InnerButtonClick
        Funciones.ShowHelp(Languages.Language.categorias_title, Languages.Language.categorias_ayuda)
    End Sub

End Class
