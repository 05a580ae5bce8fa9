' Shows and hides an in-page message panel by switching its own Visibility instead of opening a
' new window. Callers fill the title, message and button text through the setter methods and then
' call Show. Show repaints the panel for the current theme and makes it visible, and the OK button
' hides it again.
Imports System.Windows
Imports System.Windows.Controls
Imports System.Windows.Media
Partial Public Class DialogBox
    Public Shadows Sub Show()
        ' The colours are reapplied on each Show, so a theme change takes effect the next time the
        ' panel opens.
        If Funciones.THEME_MANAGER.IsLightEnabled() Then
            PopUp.Background = New SolidColorBrush(Colors.White)
            PopUp.BorderBrush = New SolidColorBrush(Colors.Black)
            BordeTitulo.Background = New SolidColorBrush(Color.FromArgb(255, 228, 225, 225))
            PopUpShadow.Color = Colors.Black
        Else
            PopUp.Background = New SolidColorBrush(Colors.Black)
            PopUp.BorderBrush = New SolidColorBrush(Colors.White)
            BordeTitulo.Background = New SolidColorBrush(Color.FromArgb(255, 100, 100, 100))
            PopUpShadow.Color = Colors.White
        End If
        Me.Visibility = Visibility.Visible
    End Sub
    Public Shadows Sub Hide()
        Me.Visibility = Visibility.Collapsed
    End Sub

    Private Sub btnAccionOk_Click(sender As Object, e As RoutedEventArgs) Handles btnAccionOk.Click
        Hide()
    End Sub
    Public Shadows Sub SetButtonAceptarMensaje(ByVal TextoBotonAceptar As String)
        btnAccionOk.Content = TextoBotonAceptar
    End Sub
    Public Shadows Sub SetTitulo(titulo As String)
        txtTitulo.Text = titulo
    End Sub
    Public Shadows Sub SetTexto(texto As String)
        txtMensaje.Text = texto
    End Sub

End Class
