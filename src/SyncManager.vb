' Keeps local settings and lists in step with a server copy keyed by GetUniqueId, using the
' counter CONFIG.SyncId to decide which side is newer. The constructor compares counters once. If
' the server is ahead, the user picks a direction in SyncWindow. If the local side is ahead, it
' pushes at once. Otherwise it starts a one-minute DispatcherTimer. Callers flag changes through
' NotifySyncNeeded, and each tick pushes only while MustSync is set.
Imports System.Windows.Threading

Public Class SyncManager

    Private MustSync As Boolean = False
    Private Timer As New DispatcherTimer

    Public Sub New()
        AddHandler Timer.Tick, AddressOf OnTick
        Timer.Interval = TimeSpan.FromMinutes(1)
        Try
            Dim syncIdRemoto As Integer = ObtenerInfoRemoteSync()
            ' Server ahead, for example remote 5 and local 3: the timer stays stopped until
            ' SyncWindow's discard path pushes, since that push restarts it.
            If syncIdRemoto > CONFIG.SyncId Then
                MainWindow.Instance.Hide()
                Dim w As New SyncWindow
                w.InitializeComponent()
                w.Show()
            Else
                ' A SIN_REGISTRO reply gives -1, so any non-negative local counter counts as
                ' ahead. Equal counters leave nothing to send.
                MustSync = CONFIG.SyncId > syncIdRemoto
                If MustSync Then
                    ' The timer is not started here because EnviarSincronizacionRemota starts it
                    ' at its end.
                    OnTick(Nothing, Nothing)
                Else
                    Timer.Start()
                End If
            End If
        Catch ex As Exception
            ' The remote state is unknown (already logged): changes are still pushed on the ticks.
            Timer.Start()
        End Try
    End Sub

    ''' <summary>
    ''' Gives the server's syncId, or -1 for SIN_REGISTRO. Any other status or a null reply is
    ''' logged and rethrown, so the constructor falls back to the timer.
    ''' </summary>
    Private Function ObtenerInfoRemoteSync() As Integer
        Try
            Dim res As DatosSync = DoGet(Of DatosSync)(UrlsManager.SYNC_INFO_URL & GetUniqueId())
            If res IsNot Nothing Then
                If res.status = "OK" Then
                    Return res.syncId
                ElseIf res.status = "SIN_REGISTRO" Then
                    Return -1
                Else
                    Throw New Exception("Resultado no esperado en la respuesta de info:" & GetJson(res))
                End If
            Else
                Throw New Exception("Resultado nulo en la respuesta de info")
            End If
        Catch ex As Exception
            LOGGER.SaveLog("No se pudieron consultar la info de sincronizacion", ex)
            Throw
        End Try
    End Function

    ''' <summary>
    ''' The fetch throws before any file is written, so a failed download leaves the local files
    ''' untouched. The restart reloads the rewritten files.
    ''' </summary>
    Public Sub RecibirSincronizacionRemota()
        Dim datosSync As DatosSync = ObtenerDatosSync()
        SaveJsonAsFile(datosSync.config, CONFIG_FILE)
        SaveJsonAsFile(datosSync.blacklist, LISTA_NEGRA_FILE)
        SaveJsonAsFile(datosSync.favoritos, FAVORITOS_FILE)
        SaveJsonAsFile(datosSync.misListas, MIS_LISTAS_FILE)
        RestartApplication()
    End Sub

    Private Function ObtenerDatosSync() As DatosSync
        Try
            Dim res As DatosSync = DoGet(Of DatosSync)(UrlsManager.SYNC_URL & GetUniqueId())
            If res IsNot Nothing Then
                If res.status = "OK" Then
                    Return res
                Else
                    Throw New Exception("Resultado no esperado en la respuesta de sync:" & GetJson(res))
                End If
            Else
                Throw New Exception("Resultado nulo en la respuesta de sync")
            End If
        Catch ex As Exception
            LOGGER.SaveLog("No se pudieron obtener los datos de sincronizacion", ex)
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Stopping the timer keeps a tick from starting a second push while this one runs.
    ''' </summary>
    Public Sub EnviarSincronizacionRemota()
        Timer.Stop()
        Try
            Dim datos As DatosSync = ObtenerDatosAEnviar()
            MustSync = False
            Dim json As String = GetJson(datos)
            DoPost(System.Text.Encoding.UTF8.GetBytes("data=" & json), UrlsManager.SYNC_URL)
        Catch ex As Exception
            ' Undoes the increment made in ObtenerDatosAEnviar, and the push is tried again on the
            ' next tick.
            CONFIG.SyncId -= 1
            MustSync = True
            LOGGER.SaveLog("No se pudo enviar la sincronizacion", ex)
        End Try
        Timer.Start()
    End Sub

    ''' <summary>
    ''' The saved counter is raised before the payload is built, so the sent syncId is one above the
    ''' last one. For example, 7 becomes 8, which is pushed and compared on the next start.
    ''' </summary>
    Private Function ObtenerDatosAEnviar() As DatosSync
        CONFIG.SyncId += 1
        GuardarConfiguracion()
        Dim datos As New DatosSync
        datos.operacion = "PUSH_SYNC"
        datos.usuario = GetUniqueId()
        Dim ahora = Now
        ' The parts are not zero-padded, so month 3 appears as "3".
        datos.fecha = ahora.Year & "-" & ahora.Month & "-" & ahora.Day & " " & ahora.Hour &
            ":" & ahora.Minute & ":" & ahora.Second
        datos.config = CONFIG
        datos.favoritos = FAVORITOS
        datos.blacklist = LISTA_NEGRA
        datos.misListas = MIS_LISTAS
        datos.syncId = CONFIG.SyncId
        Return datos
    End Function

    Private Sub OnTick(sender As Object, e As EventArgs)
        If MustSync Then EnviarSincronizacionRemota()
    End Sub

    Public Sub NotifySyncNeeded()
        MustSync = True
    End Sub

End Class
