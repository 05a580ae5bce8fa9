''' <summary>
''' A button whose inner click is raised as InnerButtonClick.
''' </summary>
Public Class BotonPersonalizado
    Public Event InnerButtonClick(sender As Object, e As RoutedEventArgs)

    ''' <summary>
    ''' The text that the inner button shows.
    ''' </summary>
    Public Property Texto As String
        Get
            Return btnInterno.Content
        End Get
        Set(value As String)
            btnInterno.Content = value
        End Set
    End Property

    Private Sub btnInterno_Click(sender As Object, e As RoutedEventArgs) Handles btnInterno.Click
        RaiseEvent InnerButtonClick(Me, e)
    End Sub
End Class
