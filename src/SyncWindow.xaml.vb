' Resolves a newer server copy. Download overwrites local data and restarts. Discard pushes local
' data over the server copy and shows the main window again, unless the app was started minimized.
Imports System.Windows
Imports MahApps.Metro.Controls

Public Class SyncWindow
    Inherits MetroWindow

    Private Sub btnDescargar_Click(sender As Object, e As RoutedEventArgs) Handles btnDescargar.InnerButtonClick
        SYNC_MANAGER.RecibirSincronizacionRemota()
    End Sub

    Private Sub btnDescartar_Click(sender As Object, e As RoutedEventArgs) Handles btnDescartar.InnerButtonClick
        SYNC_MANAGER.EnviarSincronizacionRemota()
        Me.Hide()
        If Not HasArgument("-minimized") Then
            MainWindow.Instance.Show()
        End If
    End Sub

End Class
