Imports System.Windows.Threading

''' <summary>
''' The start window: the pages of ControlPagesData listed by title, and a frame that shows the
''' chosen one.
''' </summary>
Public Class MainWindow
    Public Shared Instance As MainWindow

    ''' <summary>
    ''' Created in code: a DialogBox names its own root, so a host's XAML cannot name it.
    ''' </summary>
    Private dlgHot As New DialogBox

    Public Sub New()
        InitializeComponent()
        Instance = Me

        dlgHot.Visibility = Visibility.Collapsed
        Grid.SetRowSpan(dlgHot, 2)
        Grid.SetColumnSpan(dlgHot, 2)
        GrillaPrincipal.Children.Add(dlgHot)

        For Each pagina In New ControlPagesData
            listPaginas.Items.Add(pagina)
        Next
        ' Creating the home page here registers it as a change handler even while the window
        ' stays hidden.
        NavigateTo(PaginaEnum.INICIO)

        ' A Visibility set before the start keeps the application from showing the window.
        If HasArgument("-minimized") Then
            Me.Visibility = Visibility.Hidden
        End If
        ' Queued rather than run on Loaded: a window that stays hidden never raises Loaded, and the
        ' tasks must start once in both cases.
        Dispatcher.BeginInvoke(DispatcherPriority.Loaded, New Action(AddressOf Application.IniciarTareas))
    End Sub

    ''' <summary>
    ''' Selects the page in the list, and the selection shows it.
    ''' </summary>
    Public Shared Sub NavigateTo(pagina As PaginaEnum.Pagina)
        If Instance.listPaginas.SelectedItem Is pagina Then
            NavigateToInternal(pagina)
        Else
            Instance.listPaginas.SelectedItem = pagina
        End If
    End Sub

    ''' <summary>
    ''' Shows the page without touching the list's selection; the page is created on its first
    ''' showing.
    ''' </summary>
    Public Shared Sub NavigateToInternal(pagina As PaginaEnum.Pagina)
        If pagina.Control Is Nothing Then
            pagina.Control = Activator.CreateInstance(pagina.Tipo)
            ' A Frame hands no inherited value to its page, so the page takes the theme's text brush.
            pagina.Control.SetResourceReference(Page.ForegroundProperty, "TextFillColorPrimaryBrush")
        End If
        Instance.framePaginas.Navigate(pagina.Control)
    End Sub

    ''' <summary>
    ''' Shows and activates the window; callable from any thread.
    ''' </summary>
    Public Shared Sub ShowMe()
        Instance.Dispatcher.Invoke(Sub()
                                       Instance.Show()
                                       If Instance.WindowState = WindowState.Minimized Then
                                           Instance.WindowState = WindowState.Normal
                                       End If
                                       Instance.Activate()
                                   End Sub)
    End Sub

    ''' <summary>
    ''' Tells that the liked wallpaper is hot content, which stays hidden until the general settings
    ''' allow it.
    ''' </summary>
    Public Sub MostrarNotificacionHot()
        Dispatcher.Invoke(Sub()
                              dlgHot.SetTitulo(Languages.Language.hot_aviso_titulo)
                              dlgHot.SetTexto(Languages.Language.hot_aviso_texto)
                              dlgHot.Show()
                          End Sub)
    End Sub

    ''' <summary>
    ''' Once the window has a handle, the theme follows Windows' changes.
    ''' </summary>
    Private Sub MainWindow_SourceInitialized(sender As Object, e As EventArgs) Handles Me.SourceInitialized
        THEME_MANAGER.EscucharMensajes(Me)
    End Sub

    Private Sub listPaginas_SelectionChanged(sender As Object, e As SelectionChangedEventArgs) Handles listPaginas.SelectionChanged
        If listPaginas.SelectedItem IsNot Nothing Then
            NavigateToInternal(listPaginas.SelectedItem)
        End If
    End Sub
End Class
