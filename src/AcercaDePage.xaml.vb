' Shows the app title with the entry assembly's version, the runtime description, the provider
' URLs and contact text each time the page becomes visible, then checks for updates on a
' background thread. That thread stores its result in versionNueva and switches back to the UI
' thread through the shared page's Dispatcher. If a version was found, it shows the Descargar
' button; otherwise it shows the Detalles button. Descargar hides the main window and opens an
' update window for the stored version.
Imports System.Runtime.InteropServices
Imports System.Windows.Controls.Primitives
Imports System.Windows.Threading
Imports BririLio.Languages
Imports Wpf.Ui

Class AcercaDePage

    Dim provider As IProvider

    Private Shared myself As AcercaDePage

    Private versionNueva As VersionAC

    Private Sub AcercaDePage_IsVisibleChanged(sender As Object, e As DependencyPropertyChangedEventArgs) Handles Me.IsVisibleChanged
        ' Runs only when the page turns visible. Each showing clears the previous result and hides
        ' Descargar until the new check finishes.
        If e.NewValue = True Then
            versionNueva = Nothing
            btnDescargar.Visibility = Visibility.Hidden

            Dim v = System.Reflection.Assembly.GetEntryAssembly().GetName().Version
            Dim versionStr = "v" & v.Major & "." & v.Minor & "." & v.Build & "." & v.Revision
            txtTitulo.Text = "AC WallManager " & versionStr
            txtFwk.Text = "(" & RuntimeInformation.FrameworkDescription & ")"
            txtVersion.Text = ""

            txtProviders.Text = Languages.Language.acerca_de_proveedores_1 & vbCrLf
            ' The loop variable is the class field provider, so after the loop that field holds
            ' the last item of PROVIDERS.
            For Each provider In PROVIDERS
                txtProviders.Text += vbTab & provider.GetUrl & vbCrLf
            Next
            txtProviders.Text += vbCrLf & Languages.Language.acerca_de_proveedores_2

            txtContacto.Text = Languages.Language.acerca_de_contacto

            ' The check runs off the UI thread so the page stays responsive. Each showing of the
            ' page starts a new thread.
            Dim t = New Threading.Thread(AddressOf VerificarActualizaciones)
            t.Start()
        End If
    End Sub

    Private Sub AcercaDePage_Initialized(sender As Object, e As EventArgs) Handles Me.Initialized
        ' VerificarActualizaciones reaches the Dispatcher through this shared reference. The page
        ' also registers itself as the control for the ACERCA_DE entry.
        myself = Me
        PaginaEnum.ACERCA_DE.Control = Me
    End Sub

    Private Sub VerificarActualizaciones()
        versionNueva = ActualizacionesManager.ComprobarActualizaciones()

        ' Controls may only be touched on the UI thread. Invoke blocks the worker until the lambda
        ' finishes. A Nothing result means no newer version was found.
        myself.Dispatcher.Invoke(Sub()
                                     progressVersion.Visibility = Visibility.Hidden

                                     If versionNueva Is Nothing Then
                                         txtVersion.Text = Languages.Language.acerca_de_no_actualizaciones
                                         btnDescargar.Visibility = Visibility.Hidden
                                         btnDetalles.Visibility = Visibility.Visible
                                     Else
                                         txtVersion.Text = Languages.Language.acerca_de_actualizaciones & ": v" & versionNueva.Version
                                         btnDescargar.Visibility = Visibility.Visible
                                         btnDetalles.Visibility = Visibility.Hidden
                                     End If
                                 End Sub)
    End Sub

    Private Sub btnDescargar_Click(sender As Object, e As RoutedEventArgs) Handles btnDescargar.Click
        Dim window = New ActualizarWindow()
        MainWindow.Instance.Hide()
        window.Show()
        ' versionNueva is set here because the button only becomes visible after a check returned
        ' a version.
        window.IniciarActualizacion(versionNueva)
    End Sub

    Private Sub btnDetalles_Click(sender As Object, e As RoutedEventArgs) Handles btnDetalles.Click
        Dim w = New CambiosWindow()
        w.ShowDialog()
    End Sub

End Class
