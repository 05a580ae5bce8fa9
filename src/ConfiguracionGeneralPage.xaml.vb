''' <summary>
''' Theme, automatic updates and hot content, loaded on each showing and saved with the button.
''' </summary>
Public Class ConfiguracionGeneralPage

    Private Sub ConfiguracionGeneralPage_Initialized(sender As Object, e As EventArgs) Handles Me.Initialized
        PaginaEnum.CONFIGURACION_GENERAL.Control = Me
    End Sub

    Private Sub ConfiguracionGeneralPage_IsVisibleChanged(sender As Object, e As DependencyPropertyChangedEventArgs) Handles Me.IsVisibleChanged
        ' Edits left unsaved are replaced by the stored settings on each showing.
        If e.NewValue = True Then
            CargarConfiguracion()
        End If
    End Sub

    Private Sub CargarConfiguracion()
        comboTema.Items.Clear()
        For Each tema In TemaEnum.GetAll()
            comboTema.Items.Add(tema)
        Next
        ' A setting that names no theme follows the system, as ThemeManager does.
        comboTema.SelectedItem = If(TemaEnum.GetById(CONFIG.Tema), TemaEnum.Sistema)

        chkActualizarAutomaticamente.IsChecked = CONFIG.ActualizarAutomaticamente
        chkMostrarContenidoHot.IsChecked = CONFIG.MostrarContenidoHot
    End Sub

    Private Sub btnGuardar_Click(sender As Object, e As RoutedEventArgs) Handles btnGuardar.Click
        CONFIG.Tema = CType(comboTema.SelectedItem, TemaEnum).Id
        CONFIG.ActualizarAutomaticamente = chkActualizarAutomaticamente.IsChecked
        CONFIG.MostrarContenidoHot = chkMostrarContenidoHot.IsChecked
        GuardarConfiguracion()

        THEME_MANAGER.RefreshCurrentTheme(True)
    End Sub
End Class
