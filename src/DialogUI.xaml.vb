' A message dialog whose OK button hides it; SetTitulo writes the host's Title, and the other
' setters fill in the message text and the OK button label.
Imports System.Windows
Partial Public Class DialogUI
    Private Sub btnAccionOk_Click(ByVal sender As Object, ByVal e As RoutedEventArgs) Handles btnAccionOk.Click
        Me.Hide()
    End Sub
    Public Shadows Sub SetButtonAceptarMensaje(ByVal TextoBotonAceptar As String)
        btnAccionOk.Content = TextoBotonAceptar
    End Sub
    Public Shadows Sub SetTitulo(titulo As String)
        Me.Title = titulo
    End Sub
    Public Shadows Sub SetTexto(texto As String)
        txtMensaje.Text = texto
    End Sub

End Class
