' Shows a one-question survey. Each time the page becomes visible, it clears the options and
' fetches the survey on a background thread. It then builds the radio buttons on the UI thread. An
' "others" radio and a comment box are created once in the constructor and reused on every
' showing. Voting sends the first checked option and the comment, then returns to the start page.
Imports System.Runtime.CompilerServices
Imports System.Threading
Imports System.Windows
Imports System.Windows.Controls
Imports System.Windows.Media.Animation

Public Class EncuestaPage

    Dim OtrosRadio As RadioButton
    Dim OtrosTexto As TextBox
    Dim DetallePanel As WrapPanel
    Dim Datos As DatosEncuesta
    ''' <summary>
    ''' Set by the constructor. The worker thread reaches the UI dispatcher through it, so it must
    ''' point at the page whose panels are being filled.
    ''' </summary>
    Public Shared Instance As EncuestaPage

    Sub New()

        ' Llamada necesaria para diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        OtrosRadio = New RadioButton With {.Content = Languages.Language.encuesta_otros}
        OtrosTexto = New TextBox With {.Margin = New Thickness(5), .MaxLength = 200, .Width = 400}
        Dim lblComentarios As New Label With {.Content = Languages.Language.encuesta_comentarios}
        DetallePanel = New WrapPanel With {.Margin = New Thickness(30)}
        DetallePanel.Children.Add(lblComentarios)
        DetallePanel.Children.Add(OtrosTexto)
        DetallePanel.HorizontalAlignment = HorizontalAlignment.Center
        OtrosTexto.HorizontalAlignment = HorizontalAlignment.Center

        Instance = Me
    End Sub



    Private Sub EncuestaPage_IsVisibleChanged(sender As Object, e As DependencyPropertyChangedEventArgs) Handles Me.IsVisibleChanged
        If e.NewValue = True Then
            PanelOpciones.Children.Clear()
            txtTextoEncuesta.Text = "-"

            ' The list is replaced before the thread starts, so the worker fills a fresh list. A
            ' vote made before the fetch finishes finds it empty and sends nothing.
            ListaRadios = New List(Of RadioButton)
            Call New Thread(AddressOf ObtenerEncuesta).Start()
        End If
    End Sub

    Private ListaRadios As List(Of RadioButton)

    Public Sub ObtenerEncuesta()
        Datos = EncuestaManager.ObtenerDatosEncuesta(CONFIG.UsuarioUUID)
        ' Nothing when no survey is pending, e.g. once the user has answered it.
        If Datos Is Nothing Then Return

        ' Dispatcher.Invoke runs the control changes on the UI thread, which owns them, and blocks
        ' the worker until they finish.
        Instance.Dispatcher.Invoke(Sub()

                                       txtTextoEncuesta.Text = Datos.Pregunta

                                       For Each Opcion In Datos.Opciones
                                           ' Tag keeps the option key. The vote handler reads it
                                           ' back with CInt, so key 3 is sent as Opcion 3.
                                           Dim Item = New RadioButton() With {.Content = Opcion.Value, .Tag = Opcion.Key}
                                           PanelOpciones.Children.Add(Item)
                                           ListaRadios.Add(Item)
                                       Next

                                       If Datos.Otros Then
                                           OtrosRadio.Tag = Datos.OtrosId
                                           ' Reusing OtrosRadio works because the earlier
                                           ' Children.Clear detaches it from the panel first.
                                           PanelOpciones.Children.Add(OtrosRadio)
                                           ListaRadios.Add(OtrosRadio)
                                       End If

                                       ' The comment box is added even when the survey has no
                                       ' "others" option.
                                       PanelOpciones.Children.Add(DetallePanel)

                                   End Sub)
    End Sub

    Private Sub btnCancelar_Click(sender As Object, e As RoutedEventArgs) Handles btnCancelar.InnerButtonClick
        MainWindow.NavigateToInternal(PaginaEnum.INICIO)
    End Sub

    Private Sub btnVotar_Click(sender As Object, e As RoutedEventArgs) Handles btnVotar.InnerButtonClick
        Dim Seleccionado As RadioButton = Nothing
        For Each Opcion In ListaRadios
            If Opcion.IsChecked Then
                Seleccionado = Opcion
                Exit For
            End If
        Next
        ' With no option checked, the click does nothing and shows no message.
        If Seleccionado IsNot Nothing Then

            ' The "others" option requires non-blank comment text.
            If Seleccionado Is OtrosRadio AndAlso OtrosTexto.Text.Trim = "" Then
                ShowHelp("Error", Languages.Language.encuesta_otros_obligatorio)
                Return
            End If

            ' The comment text is sent with whichever option is chosen, not only with "others".
            Dim Respuesta = New RespuestaEncuesta With {.IdEncuesta = Datos.Id, .Usuario = CONFIG.UsuarioUUID, .Opcion = CInt(Seleccionado.Tag), .Idioma = GetIdiomaAplicacion(), .Otros = OtrosTexto.Text}
            EncuestaManager.ResponderEncuesta(Respuesta)
            MainWindow.NavigateToInternal(PaginaEnum.INICIO)
        End If
    End Sub

    Private Sub btnVotar_Loaded(sender As Object, e As RoutedEventArgs)
    End Sub


End Class
