Imports System.Windows
Imports System.Windows.Controls

Public Class ExplorarListasPage

    Sub New()

        ' Llamada necesaria para diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
    End Sub

    ''' <summary>
    ''' Runs on the UI thread and fetches again on every show.
    ''' </summary>
    Private Sub ExplorarListasPage_IsVisibleChanged(sender As Object, e As DependencyPropertyChangedEventArgs) Handles Me.IsVisibleChanged
        If e.NewValue = True Then
            CargarListas()
        End If
    End Sub

    Private Sub CargarListas()

        Dim Listas = WebListasManager.ObtenerListas()

        ' Cleared only after the fetch, so old results stay when it fails.
        If Listas Is Nothing Then Return
        PanelResultados.Children.Clear()
        For Each Lista In Listas

            Dim ListaItem = New ListaWebItem(Lista)

            PanelResultados.Children.Add(ListaItem)
        Next

    End Sub

End Class
