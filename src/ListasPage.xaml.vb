' Hosts two sub-pages, the user's own lists and the list explorer, inside PageViewer, and switches
' between them with two toggle buttons that behave as exclusive tabs. Both pages are created once
' and reused.
Imports System.Windows

Public Class ListasPage
    Private paginaMisListas As MisListas
    Private paginaExplorar As ExplorarListasPage
    Public Sub New()
        InitializeComponent()
        paginaMisListas = New MisListas
        paginaExplorar = New ExplorarListasPage
        ' Checking this button fires its Checked handler, so the own-lists page is shown first.
        BtnMisListas.IsChecked = True
    End Sub
    Public Sub CrearListaYAgregarActual()
        paginaMisListas.CrearListaYAgregarActual()
    End Sub
    Private Sub BtnMisListas_Checked(sender As Object, e As RoutedEventArgs) Handles BtnMisListas.Checked
        ' Unchecking the other button keeps only one tab selected.
        BtnExplorarListas.IsChecked = False
        PageViewer.Content = paginaMisListas
    End Sub

    Private Sub BtnExplorarListas_Checked(sender As Object, e As RoutedEventArgs) Handles BtnExplorarListas.Checked
        BtnMisListas.IsChecked = False
        PageViewer.Content = paginaExplorar
    End Sub
End Class
