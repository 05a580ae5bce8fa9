' Drives the update download screen. IniciarActualizacion may be called before any page exists; it
' then stores the version and sets a pending flag, and the constructor replays the call once. With
' automatic updating configured, the download starts at once. Otherwise the buttons are shown and
' the user starts it with Descargar. The download runs on a worker thread, and RefrescarEstado and
' NotificarProgreso post status text and percentage to the UI through the shared Instance.
Imports System.Windows.Controls.Primitives
Imports System.Windows.Threading
Imports BririLio.Languages

Class ActualizacionPage

    Private Shared Instance As ActualizacionPage

    ''' <summary>
    ''' Set only when a version arrives before a page instance exists, and cleared once the
    ''' constructor handles it.
    ''' </summary>
    Private Shared PendienteActualizar As Boolean = False
    Private Shared version As VersionAC

    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()

        Instance = Me

        ' Instance is assigned first because IniciarActualizacion reads it.
        If PendienteActualizar Then
            PendienteActualizar = False
            IniciarActualizacion(version)
        End If
    End Sub

    Shared Sub IniciarActualizacion(versionNueva As VersionAC)
        version = versionNueva

        If Instance IsNot Nothing Then
            ' In manual mode the close and download buttons are shown, and the progress label
            ' stays hidden until the user starts the download.
            If Not CONFIG.ActualizarAutomaticamente Then
                Instance.btnCerrar.Visibility = Visibility.Visible
                Instance.btnDescargar.Visibility = Visibility.Visible
                Instance.lblProgreso.Visibility = Visibility.Hidden

                Dim texto = Languages.Language.actualizar_nueva
                ' For a mandatory update the close button reads as exit, and btnCerrar_Click then
                ' ends the process instead of closing the window.
                If versionNueva.DebeActualizar Then
                    texto += " " & Languages.Language.actualizar_obligatorio
                    Instance.btnCerrar.Content = Languages.Language.actualizar_salir
                Else
                    Instance.btnCerrar.Content = Languages.Language.actualizar_cerrar
                End If

                RefrescarEstado(texto)
            Else
                ConfirmarInicioActualizacion()
            End If
        Else
            PendienteActualizar = True
        End If
    End Sub

    ''' <summary>
    ''' Sets controls directly, so it must run on the UI thread. The display is reset to 0% before
    ''' the worker starts.
    ''' </summary>
    Private Shared Sub ConfirmarInicioActualizacion()
        Instance.lblProgreso.Visibility = Visibility.Visible
        Instance.progressBar.Value = 0
        Instance.lblProgreso.Content = "0%"
        Instance.lblDescripcion.Text = "-"

        Dim t = New Threading.Thread(AddressOf IniciarActualizacionThread)
        t.Start()
    End Sub

    Private Shared Sub IniciarActualizacionThread()
        ' Any exception from the download is reported, the manual download button is shown and the
        ' status shows the error text.
        Try
            ActualizacionesManager.IniciarDescargaActualizacion(version)
        Catch ex As Exception
            WebStatsManager.EnviarError("UPD1 - ", ex)
            MostrarBotonDescargaManual()
            RefrescarEstado(Languages.Language.actualizar_error)
        End Try
    End Sub

    Private Shared Sub MostrarBotonDescargaManual()
        Instance.Dispatcher.Invoke(Sub()
                                       Instance.btnManual.Visibility = Visibility.Visible
                                       Instance.lblProgreso.Visibility = Visibility.Hidden
                                   End Sub)
    End Sub

    ''' <summary>
    ''' Friend so download code elsewhere can post status text. Invoke blocks the caller until the
    ''' label is updated.
    ''' </summary>
    Friend Shared Sub RefrescarEstado(estado As String)
        Instance.Dispatcher.Invoke(Sub()
                                       Instance.lblDescripcion.Text = estado
                                   End Sub)
    End Sub

    Friend Shared Sub NotificarProgreso(descargado As Long, tamTotal As Long)
        Instance.Dispatcher.Invoke(Sub()
                                       ' Multiplying by 1.0 makes the division floating point, so
                                       ' the Long values are not divided as integers. For example,
                                       ' 512 of 2048 gives 0.25 * 100, which is 25.
                                       Dim porcentaje = CInt(descargado * 1.0 / tamTotal * 100)
                                       Instance.lblProgreso.Content = porcentaje & "%"
                                       Instance.progressBar.Value = porcentaje
                                   End Sub)
    End Sub

    Private Sub btnManual_Click(sender As Object, e As RoutedEventArgs) Handles btnManual.Click
        ' Sends the user to the website to download by hand, then closes the update window.
        Funciones.OpenURLInBrowser(UrlsManager.WEB_URL)
        ActualizarWindow.CloseMe()
    End Sub

    Private Sub btnCerrar_Click(sender As Object, e As RoutedEventArgs) Handles btnCerrar.Click
        ' A mandatory update cannot be skipped, so closing ends the whole application with exit
        ' code 0.
        If version.DebeActualizar Then
            Environment.Exit(0)
        Else
            ActualizarWindow.CloseMe()
        End If
    End Sub

    Private Sub btnDescargar_Click(sender As Object, e As RoutedEventArgs) Handles btnDescargar.Click
        ConfirmarInicioActualizacion()
        ' Both buttons are hidden so the download cannot be started a second time.
        Instance.btnCerrar.Visibility = Visibility.Hidden
        Instance.btnDescargar.Visibility = Visibility.Hidden
    End Sub
End Class
