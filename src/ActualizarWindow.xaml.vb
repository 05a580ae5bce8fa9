''' <summary>
''' Hosts the update process in a window that keeps its single live instance in the shared Instance
''' field, so the constructor must run before any shared method is called. Starting an update shows
''' that window and passes the version to ActualizacionPage, and status text is forwarded the same
''' way. CloseMe closes it through its dispatcher, so other threads can call it, and closing brings
''' MainWindow back.
''' </summary>
Public Class ActualizarWindow

    Public Minimizado As Boolean = False

    Public Shared Instance As ActualizarWindow

    Private version As VersionAC


    Public Sub New()
        InitializeComponent()
        ActualizarWindow.Instance = Me
    End Sub

    Private Sub ActualizarWindow_Initialized(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Initialized

    End Sub

    Friend Sub IniciarActualizacion(version As VersionAC)
        Try
            Instance.Show()
            ActualizacionPage.IniciarActualizacion(version)
        Catch ex As Exception
            LOGGER.SaveDeepLog("Error al ejecutar actualizacion", ex)
        End Try
    End Sub

    Friend Shared Sub RefrescarEstado(estado As String)
        ActualizacionPage.RefrescarEstado(estado)
    End Sub

    Friend Shared Sub CloseMe()
        Instance.Dispatcher.Invoke(Sub()
                                       Instance.Close()
                                   End Sub)
    End Sub

    Private Sub ActualizarWindow_Closed(sender As Object, e As EventArgs) Handles MyBase.Closed
        MainWindow.ShowMe()
    End Sub
End Class
