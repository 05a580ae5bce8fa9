' Shows the changes page in an embedded browser with file dropping and the context menu turned
' off, and registers itself as the shared Instance.
Imports System.Windows.Controls

Public Class CambiosWindow
    Public Minimizado As Boolean = False

    Public Shared Instance As CambiosWindow

    Private version As VersionAC

    Public Sub New()
        InitializeComponent()
        Instance = Me
        BrowserCambios.AllowDrop = False
        BrowserCambios.ContextMenu = Nothing

    End Sub

    Private Sub CambiosWindow_Initialized(sender As Object, e As EventArgs) Handles MyBase.Initialized
        ' The random GUID query value makes each load request a different URL, so a cached copy is
        ' not reused.
        BrowserCambios.Navigate(UrlsManager.ObtenerURLLocalizada(UrlsManager.CAMBIOS_CORE_URL) &
                                "?rnd=" & Guid.NewGuid.ToString)
    End Sub

    Private Sub btnCerrar_Click(sender As Object, e As RoutedEventArgs) Handles btnCerrar.InnerButtonClick
        Me.Close()
    End Sub
End Class
