' Loads the global settings into this page's controls each time it becomes visible, and writes
' them back when the save button is pressed. The load rebuilds the time lists and then selects the
' stored values, while the slider, adjustment combo and night-mode checkbox handlers keep their
' labels and enabled states in step with user edits. Saving copies every control into CONFIG,
' persists it, reapplies the current wallpaper if there is one, returns to the home page and
' reloads its background.
Imports System.Windows
Imports System.Windows.Controls

Public Class ConfiguracionImagenPage


    Private Sub ConfiguracionImagenPage_Initialized(sender As Object, e As EventArgs) Handles Me.Initialized
        ' Stores this instance on the CONFIGURACION_IMAGEN entry, so that entry refers to this
        ' page once it is initialized.
        PaginaEnum.CONFIGURACION_IMAGEN.Control = Me
    End Sub

    Private Sub ConfiguracionImagenPage_IsVisibleChanged(sender As Object, e As DependencyPropertyChangedEventArgs) Handles Me.IsVisibleChanged
        ' Acts only when the page is shown, not hidden, so every showing reloads the controls from
        ' CONFIG and drops any unsaved edits.
        If e.NewValue = True Then
            CargarConfiguracion()
        End If
    End Sub

    Private Sub CargarConfiguracion()

        ' Lists are cleared first so that showing the page again does not add the same items
        ' twice.
        cmbDesdeHorasNocturno.Items.Clear()
        cmbHastaHorasNocturno.Items.Clear()
        cmbDesdeMinutosNocturno.Items.Clear()
        cmbHastaMinutosNocturno.Items.Clear()

        For hora As Integer = 0 To 23
            cmbDesdeHorasNocturno.Items.Add($"{hora}".PadLeft(2, "0"c))
            cmbHastaHorasNocturno.Items.Add($"{hora}".PadLeft(2, "0"c))
        Next

        ' Minutes go in steps of five, giving twelve items from "00" to "55"; hours and minutes
        ' are zero-padded, so stored values must be two-digit strings such as "07" to match an
        ' item.
        For minuto As Integer = 0 To 59 Step 5
            cmbDesdeMinutosNocturno.Items.Add($"{minuto}".PadLeft(2, "0"c))
            cmbHastaMinutosNocturno.Items.Add($"{minuto}".PadLeft(2, "0"c))
        Next

        sliderProporcion.Value = CONFIG.ProporcionPermitida.Id
        ' The handler is called directly to refresh the label, because assigning an unchanged
        ' value does not raise ValueChanged.
        sliderProporcion_ValueChanged(Nothing, Nothing)

        chkPermitirResolucionesMenores.IsChecked = CONFIG.PermitirResolucionesMenores
        chkEscaladoInterno.IsChecked = CONFIG.EscaladoInterno
        chkDifuminadoBordes.IsChecked = CONFIG.DifuminadoBordes
        chkAumentarContraste.IsChecked = CONFIG.AumentarContraste
        chkAumentarEnfoque.IsChecked = CONFIG.AumentarEnfocado
        chkAumentarSaturacion.IsChecked = CONFIG.AumentarSaturacion

        chkModoNocturno.IsChecked = CONFIG.ModoNocturno
        ' The time combos are usable only while night mode is ticked, the same rule the checkbox
        ' handler applies on later changes.
        cmbDesdeHorasNocturno.IsEnabled = chkModoNocturno.IsChecked
        cmbDesdeMinutosNocturno.IsEnabled = chkModoNocturno.IsChecked
        cmbHastaHorasNocturno.IsEnabled = chkModoNocturno.IsChecked
        cmbHastaMinutosNocturno.IsEnabled = chkModoNocturno.IsChecked

        ' Stored times are read as "HH:mm": "22:30" selects "22" and "30". A value that is Nothing
        ' or has no colon leaves the combos unselected.
        If CONFIG.ModoNocturnoDesde IsNot Nothing AndAlso CONFIG.ModoNocturnoDesde.Contains(":") Then
            cmbDesdeHorasNocturno.SelectedValue = CONFIG.ModoNocturnoDesde.Split(":")(0)
            cmbDesdeMinutosNocturno.SelectedValue = CONFIG.ModoNocturnoDesde.Split(":")(1)
        End If
        If CONFIG.ModoNocturnoHasta IsNot Nothing AndAlso CONFIG.ModoNocturnoHasta.Contains(":") Then
            cmbHastaHorasNocturno.SelectedValue = CONFIG.ModoNocturnoHasta.Split(":")(0)
            cmbHastaMinutosNocturno.SelectedValue = CONFIG.ModoNocturnoHasta.Split(":")(1)
        End If

        comboAjustes.Items.Clear()
        For Each ajuste In AjusteEnum.GetAll()
            comboAjustes.Items.Add(ajuste)
        Next

        ' The stored adjustment is matched by Id against the freshly listed items instead of by
        ' reference.
        For Each item In comboAjustes.Items
            If item.Id = CONFIG.AjustePantalla.Id Then
                comboAjustes.SelectedItem = item
                Exit For
            End If
        Next
        txtAjuste.Content = comboAjustes.SelectedItem.Explicacion

    End Sub

    Private Sub btnGuardar_Click(sender As Object, e As RoutedEventArgs) Handles btnGuardar.InnerButtonClick
        CONFIG.EscaladoInterno = chkEscaladoInterno.IsChecked
        ' The slider snaps to whole ticks from 0 to 4, so its value is used directly as the
        ' option Id.
        CONFIG.ProporcionPermitida = OpcionProporcionEnum.GetById(sliderProporcion.Value)
        CONFIG.PermitirResolucionesMenores = chkPermitirResolucionesMenores.IsChecked
        CONFIG.AjustePantalla = comboAjustes.SelectedItem
        CONFIG.DifuminadoBordes = chkDifuminadoBordes.IsChecked
        CONFIG.AumentarContraste = chkAumentarContraste.IsChecked
        CONFIG.AumentarEnfocado = chkAumentarEnfoque.IsChecked
        CONFIG.AumentarSaturacion = chkAumentarSaturacion.IsChecked
        CONFIG.ModoNocturno = chkModoNocturno.IsChecked
        ' Builds the same "HH:mm" form that CargarConfiguracion parses; with no minute selected,
        ' "22" gives "22:", which still contains a colon.
        CONFIG.ModoNocturnoDesde = cmbDesdeHorasNocturno.SelectedValue & ":" & cmbDesdeMinutosNocturno.SelectedValue
        CONFIG.ModoNocturnoHasta = cmbHastaHorasNocturno.SelectedValue & ":" & cmbHastaMinutosNocturno.SelectedValue

        ' Settings are saved before the adjustment and the current wallpaper are reapplied, so
        ' both use the new values. With no wallpaper set yet, there is nothing to reapply.
        GuardarConfiguracion()

        If FONDO_ACTUAL IsNot Nothing Then
            EstablecerAjuste(CONFIG.AjustePantalla, Nothing)
            EstablecerFondo(FONDO_ACTUAL)
        End If

        MainWindow.NavigateTo(PaginaEnum.INICIO)
        InicioPage.RecargarFondo(True)
    End Sub

    Private Sub sliderProporcion_ValueChanged(sender As Object, e As Windows.RoutedPropertyChangedEventArgs(Of Double)) Handles sliderProporcion.ValueChanged
        ' The label shows the description of the option whose Id equals the slider value.
        Dim oProporcion As OpcionProporcionEnum = OpcionProporcionEnum.GetById(sliderProporcion.Value)
        txtProporcion.Content = oProporcion.Descripcion
    End Sub

    Private Sub comboAjustes_SelectionChanged(sender As Object, e As SelectionChangedEventArgs) Handles comboAjustes.SelectionChanged
        Dim oAjuste As AjusteEnum = comboAjustes.SelectedItem
        ' Clearing the items in CargarConfiguracion also raises SelectionChanged with no
        ' selection, so Nothing is skipped here.
        If oAjuste IsNot Nothing Then
            txtAjuste.Content = oAjuste.Explicacion
        End If
    End Sub

    ''' <summary>
    ''' One handler serves both Checked and Unchecked, so the combos follow every change of the
    ''' checkbox.
    ''' </summary>
    Private Sub chkModoNocturno_Checked(sender As Object, e As RoutedEventArgs) Handles chkModoNocturno.Checked, chkModoNocturno.Unchecked
        cmbDesdeHorasNocturno.IsEnabled = chkModoNocturno.IsChecked
        cmbDesdeMinutosNocturno.IsEnabled = chkModoNocturno.IsChecked
        cmbHastaHorasNocturno.IsEnabled = chkModoNocturno.IsChecked
        cmbHastaMinutosNocturno.IsEnabled = chkModoNocturno.IsChecked
    End Sub

End Class
