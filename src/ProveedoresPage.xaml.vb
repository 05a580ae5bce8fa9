' Shows the providers for the configured categories as a checkbox list and saves the checked ones
' back to the configuration. Each time the page becomes visible, the list is rebuilt and
' pre-checked from the saved provider names. Saving collects the names of the checked boxes,
' persists the configuration, then navigates to the categories page.
Imports System.Windows
Imports System.Windows.Automation
Imports System.Windows.Controls
Imports BririLio.CustomMB
Imports HtmlAgilityPack
Imports ModernWpf.Controls
Public Class ProveedoresPage

    Private Sub ProveedoresPage_Initialized(sender As Object, e As EventArgs) Handles Me.Initialized

    End Sub

    Private Sub ProveedoresPage_IsVisibleChanged(sender As Object, e As DependencyPropertyChangedEventArgs) Handles Me.IsVisibleChanged

        If e.NewValue = True Then

            CargarProveedores()

        End If

    End Sub

    Private Sub CargarProveedores()

        ' Clearing first stops items from repeating when the page becomes visible again.
        listProveedores.Items.Clear()

        Dim lista As List(Of IProvider) = Funciones.GetProvidersForCategorias(Funciones.CONFIG.Categorias)

        lista.Sort(Function(x, y) x.GetNombre.CompareTo(y.GetNombre))

        For Each p As IProvider In lista

            Dim chk As New System.Windows.Controls.CheckBox With {.Content = p}

            ' A box is checked when any saved name equals the provider's name.
            For Each proveedor In Funciones.CONFIG.Proveedores

                If proveedor = p.GetNombre Then

                    chk.IsChecked = True

                    Exit For

                End If

            Next

            listProveedores.Items.Add(chk)

        Next

    End Sub

    Private Sub btnGuardar_Click(sender As Object, e As RoutedEventArgs) Handles btnGuardar.InnerButtonClick

        Dim proveedores As New List(Of String)
        Dim chk As System.Windows.Controls.CheckBox

        For Each chk In listProveedores.Items

            If chk.IsChecked Then

                proveedores.Add(chk.Content.GetNombre)

            End If

        Next

        ' Replaces the whole saved list, so saved names without a box in the list are dropped.
        Funciones.CONFIG.Proveedores = proveedores

        Funciones.GuardarConfiguracion()

        MainWindow.NavigateTo(PaginaEnum.CATEGORIAS)

    End Sub

    Private Sub SeleccionarProveedores(value As Boolean)

        For Each c In listProveedores.Items

            ' Each item is a CheckBox because CargarProveedores only adds checkboxes.
            c.IsChecked = value

        Next

    End Sub

End Class
