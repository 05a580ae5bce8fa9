''' <summary>
''' One shared list of the web, with a button that downloads it into MIS_LISTAS as a followed list,
''' which WebListasManager refreshes every hour.
''' </summary>
Public Class ListaWebItem
    Private ListaWeb As ListaWeb

    Public Sub New(lista As ListaWeb)
        InitializeComponent()
        ListaWeb = lista
        txtNombre.Text = lista.Nombre
        txtAutor.Text = Languages.Language.lista_autor & ": " & lista.Usuario
        txtCantidad.Text = Languages.Language.lista_cantidad_fondos & ": " & lista.CantidadFondos
        txtCategorias.Text = Languages.Language.lista_categorias & ": " & lista.Categorias
        txtFecha.Text = Languages.Language.lista_ultima_actualizacion & ": " & lista.Fecha
        ' A list already followed is not downloaded twice.
        If MIS_LISTAS.Exists(Function(L) L.UUID = lista.UUID) Then
            btnDescargar.Content = Languages.Language.listas_descargada
            btnDescargar.IsEnabled = False
        Else
            btnDescargar.Content = Languages.Language.listas_descargar
        End If
    End Sub

    Private Sub btnDescargar_Click(sender As Object, e As RoutedEventArgs) Handles btnDescargar.Click
        btnDescargar.IsEnabled = False
        btnDescargar.Content = Languages.Language.listas_descargando
        Dim t As New Threading.Thread(AddressOf DescargarLista)
        t.Start()
    End Sub

    ''' <summary>
    ''' Runs off the UI thread; MIS_LISTAS and the button change on it. A failed download (Nothing)
    ''' gives the button back.
    ''' </summary>
    Private Sub DescargarLista()
        Dim lista As MiLista = WebListasManager.ObtenerLista(ListaWeb.UUID)
        Dispatcher.Invoke(Sub()
                              If lista Is Nothing Then
                                  btnDescargar.Content = Languages.Language.listas_descargar
                                  btnDescargar.IsEnabled = True
                                  Return
                              End If
                              lista.EsMia = False
                              lista.UUID = ListaWeb.UUID
                              MIS_LISTAS.Add(lista)
                              DBManager.InsertarFondosEnLista(lista, lista.Fondos)
                              btnDescargar.Content = Languages.Language.listas_descargada
                          End Sub)
    End Sub
End Class
