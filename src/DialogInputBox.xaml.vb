' Collects a typed value in an in-page panel that is shown and hidden through Visibility, and
' reports the user's choice through the AceptarButtonClick and CancelarButtonClick events. Either
' button raises its event first, then hides the panel and clears txtDato. Handlers must therefore
' read the entered text while the event runs, because the box is empty after it returns.
' DataObject is a public slot that a caller can fill before Show and read back inside a handler.
Imports System.Windows
Imports System.Windows.Media
Partial Public Class DialogInputBox
    ''' <summary>
    ''' These are attached string properties that default to Nothing, and each one is read and
    ''' written through its own Shared Get/Set pair that takes the target object.
    ''' </summary>
    Public Shared ReadOnly TituloTextProperty As DependencyProperty = DependencyProperty.RegisterAttached("TituloText", GetType(String), GetType(DialogInputBox), New FrameworkPropertyMetadata(Nothing))
    Public Shared Function GetTituloText(obj As DependencyObject) As String
        Return obj.GetValue(TituloTextProperty)
    End Function
    Public Shared Sub SetTituloText(obj As DependencyObject, value As String)
        obj.SetValue(TituloTextProperty, value)
    End Sub

    Public Shared ReadOnly ButtonAceptarTextProperty As DependencyProperty = DependencyProperty.RegisterAttached("ButtonAceptarText", GetType(String), GetType(DialogInputBox), New FrameworkPropertyMetadata(Nothing))
    Public Shared Function GetButtonAceptarText(obj As DependencyObject) As String
        Return obj.GetValue(ButtonAceptarTextProperty)
    End Function
    Public Shared Sub SetButtonAceptarText(obj As DependencyObject, value As String)
        obj.SetValue(ButtonAceptarTextProperty, value)
    End Sub

    Public Shared ReadOnly ButtonCancelarTextProperty As DependencyProperty = DependencyProperty.RegisterAttached("ButtonCancelarText", GetType(String), GetType(DialogInputBox), New FrameworkPropertyMetadata(Nothing))
    Public Shared Function GetButtonCancelarText(obj As DependencyObject) As String
        Return obj.GetValue(ButtonCancelarTextProperty)
    End Function
    Public Shared Sub SetButtonCancelarText(obj As DependencyObject, value As String)
        obj.SetValue(ButtonCancelarTextProperty, value)
    End Sub

    Public Delegate Sub UserControlClickHandler(ByVal sender As Object, ByVal e As EventArgs)
    Public Event AceptarButtonClick As UserControlClickHandler
    Public Event CancelarButtonClick As UserControlClickHandler
    Public DataObject As Object
    ''' <summary>
    ''' Light or dark colours from the theme manager are applied again on every call, before the
    ''' panel becomes visible.
    ''' </summary>
    Public Shadows Sub Show()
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
    Private Sub btnAccionOk_Click(ByVal sender As Object, ByVal e As RoutedEventArgs) Handles btnAccionOk.Click
        ' The event is raised before Hide and Clear, so subscribers can still read the typed text
        ' in txtDato.
        RaiseEvent AceptarButtonClick(sender, e)
        Hide()
        txtDato.Clear()
    End Sub
    Private Sub btnAccionCancelar_Click(ByVal sender As Object, ByVal e As RoutedEventArgs) Handles btnAccionCancelar.Click
        RaiseEvent CancelarButtonClick(sender, e)
        Hide()
        txtDato.Clear()
    End Sub
End Class
