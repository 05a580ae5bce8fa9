''' <summary>
''' A button whose inner click is raised as InnerButtonClick.
''' </summary>
Public Class BotonPersonalizado
    Public Event InnerButtonClick(sender As Object, e As RoutedEventArgs)

    Private Sub btnInterno_Click(sender As Object, e As RoutedEventArgs) Handles btnInterno.Click
        RaiseEvent InnerButtonClick(Me, e)
    End Sub
End Class
