''' <summary>
''' Builds one checkbox node per category, recursively adding a child node for each subcategory that
''' is not hidden, or for every subcategory when the configuration shows hidden ones. The arrow
''' button appears only when there are children and switches their panel and caret. Setting
''' IsChecked cascades down through the child nodes' own IsChecked, and user check changes notify
''' the listener. CheckMeOrChild searches depth-first by Id and checks only the matching node,
''' without raising events. SetCheckedWithoutEvent detaches just the handler for the new state while
''' it cascades. GetCategoriasElegidas gathers checked categories, parent before children.
''' </summary>
Public Class CategoriaItem
    Private Categoria As Categoria
    Private Listener As CategoriaSeleccionadaListener
    Private Abierto As Boolean = False

    Property IsChecked() As Boolean
        Get
            Return chkCategoria.IsChecked
        End Get
        Set(value As Boolean)
            chkCategoria.IsChecked = value
            For Each item In stckHijas.Children
                item.IsChecked = value
            Next
        End Set
    End Property

    Public Sub New(Categoria As Categoria, Listener As CategoriaSeleccionadaListener)
        ' Llamada necesaria para el diseñador.
        InitializeComponent()
        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        Me.Categoria = Categoria
        Me.Listener = Listener
        Me.chkCategoria.Content = Categoria

        For Each cat In Me.Categoria.Hijas
            If Not cat.Oculta Or CONFIG.MostrarCategoriasOcultas Then
                Me.stckHijas.Children.Add(New CategoriaItem(cat, Listener))
            End If
        Next

        If stckHijas.Children.Count > 0 Then
            btnOpen.Visibility = Visibility.Visible
        Else
            btnOpen.Visibility = Visibility.Hidden
        End If

        AplicarColorTema()
    End Sub

    ''' <summary>
    ''' Gives the expander arrow, and those of the child items, the colour of the current theme.
    ''' </summary>
    Friend Sub AplicarColorTema()
        If THEME_MANAGER.IsDarkEnabled() Then
            iconOpen.Foreground = New SolidColorBrush(Colors.White)
        Else
            iconOpen.Foreground = New SolidColorBrush(Colors.Black)
        End If
        For Each item As CategoriaItem In stckHijas.Children
            item.AplicarColorTema()
        Next
    End Sub

    ''' <summary>
    ''' Comprueba si el grupo o alguna de sus hijas están marcadas como visibles
    ''' </summary>
    ''' <returns>True si L categoría está marcada </returns>
    Friend Function CheckMeOrChild(cat As Categoria) As Boolean
        If cat.Id = Me.Categoria.Id Then
            Me.SetCheckedWithoutEventNorChilds(True)
            Return True
        End If
        For Each item As CategoriaItem In stckHijas.Children
            If item.CheckMeOrChild(cat) Then Return True
        Next
        Return False
    End Function

    Public Function GetCategoriasElegidas() As List(Of Categoria)
        Dim LISTA As New List(Of Categoria)
        If Me.IsChecked() Then
            LISTA.Add(Categoria)
        End If
        Dim item As CategoriaItem
        For Each item In stckHijas.Children
            LISTA.AddRange(item.GetCategoriasElegidas())
        Next
        Return LISTA
    End Function

    Private Sub chkCategoria_Checked(sender As Object, e As RoutedEventArgs) Handles chkCategoria.Checked
        Me.IsChecked = chkCategoria.IsChecked
        Listener.OnCategoriaSeleccionada()
    End Sub

    Private Sub chkCategoria_Unchecked(sender As Object, e As RoutedEventArgs) Handles chkCategoria.Unchecked
        Me.IsChecked = chkCategoria.IsChecked
        Listener.OnCategoriaDeseleccionada()
    End Sub

    Public Sub SetCheckedWithoutEventNorChilds(value As Boolean)
        RemoveHandler chkCategoria.Checked, AddressOf chkCategoria_Checked
        RemoveHandler chkCategoria.Unchecked, AddressOf chkCategoria_Unchecked
        chkCategoria.IsChecked = value
        AddHandler chkCategoria.Checked, AddressOf chkCategoria_Checked
        AddHandler chkCategoria.Unchecked, AddressOf chkCategoria_Unchecked
    End Sub

    Public Sub SetCheckedWithoutEvent(value As Boolean)
        If value Then
            RemoveHandler chkCategoria.Checked, AddressOf chkCategoria_Checked
        Else
            RemoveHandler chkCategoria.Unchecked, AddressOf chkCategoria_Unchecked
        End If
        chkCategoria.IsChecked = value
        For Each item As CategoriaItem In stckHijas.Children
            item.SetCheckedWithoutEvent(value)
        Next
        If value Then
            AddHandler chkCategoria.Checked, AddressOf chkCategoria_Checked
        Else
            AddHandler chkCategoria.Unchecked, AddressOf chkCategoria_Unchecked
        End If
    End Sub

    Private Sub ctxEstablecer_Click(sender As Object, e As RoutedEventArgs) Handles ctxEstablecer.Click
        WallpaperManager.CambiarFondoManual(Me.Categoria)
    End Sub

    Private Sub btnOpen_MouseUp(sender As Object, e As System.Windows.Input.MouseButtonEventArgs) Handles btnOpen.MouseUp
        Abierto = Not Abierto

        If Abierto Then
            iconOpen.Symbol = Wpf.Ui.Common.SymbolRegular.CaretDown16
        Else
            iconOpen.Symbol = Wpf.Ui.Common.SymbolRegular.CaretRight16
        End If
        stckHijas.Visibility = GetVisibility(Abierto)
    End Sub
End Class
