Imports System.Net.Http

''' <summary>
''' Update check against the web service, and the download and start of the new installer.
''' </summary>
Public Module ActualizacionesManager

    ''' <summary>
    ''' The service's newest version, or Nothing when it is not later than the running one or the
    ''' service can't be asked (AcercaDePage calls this on a thread of its own, with no Try).
    ''' </summary>
    Public Function ComprobarActualizaciones() As VersionAC
        Try
            Dim version As VersionAC = FuncionesHttp.DoGet(Of VersionAC)(UrlsManager.ACTUALIZACIONES_URL)
            Dim versionActual As String = GetType(ActualizacionesManager).Assembly.GetName().Version.ToString()
            If EsVersionMayor(VersionAArray(version.Version), VersionAArray(versionActual)) Then
                Return version
            End If
        Catch ex As Exception
            LOGGER.SaveLog("No se pudo comprobar si hay actualizaciones", ex)
        End Try
        Return Nothing
    End Function

    ''' <summary>
    ''' Downloads the installer with progress, checks its MD5 for this process's bitness, starts it
    ''' and ends the program. Throws on any failure.
    ''' </summary>
    Public Sub IniciarDescargaActualizacion(version As VersionAC)
        ActualizarWindow.RefrescarEstado(Languages.Language.actualizar_descargando)
        Dim archivo As String = IO.Path.Combine(IO.Path.GetTempPath(), version.FileName)
        Using cliente As New HttpClient
            Using respuesta = cliente.Send(New HttpRequestMessage(HttpMethod.Get, UrlsManager.DESCARGAS_URL & version.FileName), HttpCompletionOption.ResponseHeadersRead)
                respuesta.EnsureSuccessStatusCode()
                Dim tamTotal As Long = If(respuesta.Content.Headers.ContentLength, 0)
                Using origen = respuesta.Content.ReadAsStream(), destino = IO.File.Create(archivo)
                    Dim buffer(81919) As Byte
                    Dim descargado As Long = 0
                    Dim leidos As Integer = origen.Read(buffer, 0, buffer.Length)
                    While leidos > 0
                        destino.Write(buffer, 0, leidos)
                        descargado += leidos
                        ' NotificarProgreso needs a total above zero.
                        If tamTotal > 0 Then
                            ActualizacionPage.NotificarProgreso(descargado, tamTotal)
                        End If
                        leidos = origen.Read(buffer, 0, buffer.Length)
                    End While
                End Using
            End Using
        End Using

        Dim md5Esperado As String = If(Environment.Is64BitProcess, version.MD5_x64, version.MD5_x86)
        If Not String.Equals(HashManager.GetMD5(archivo), md5Esperado, StringComparison.OrdinalIgnoreCase) Then
            Throw New Exception("El MD5 de " & version.FileName & " no coincide")
        End If

        ' Shell execute lets an installer that asks for elevation start.
        Process.Start(New ProcessStartInfo(archivo) With {.UseShellExecute = True})
        Environment.Exit(0)
    End Sub

    ''' <summary>
    ''' True when a is a later version than b, comparing part by part; a missing part counts as 0.
    ''' </summary>
    Public Function EsVersionMayor(a As Integer(), b As Integer()) As Boolean
        For i As Integer = 0 To Math.Max(a.Length, b.Length) - 1
            Dim parteA As Integer = If(i < a.Length, a(i), 0)
            Dim parteB As Integer = If(i < b.Length, b(i), 0)
            If parteA <> parteB Then
                Return parteA > parteB
            End If
        Next
        Return False
    End Function

    ''' <summary>
    ''' "2.8.1.0" gives {2, 8, 1, 0}. No text (no version stored yet) gives {0, 0, 0, 0}, the oldest,
    ''' so every upgrade task runs.
    ''' </summary>
    Public Function VersionAArray(texto As String) As Integer()
        If String.IsNullOrEmpty(texto) Then
            Return {0, 0, 0, 0}
        End If
        Return texto.Split("."c).Select(Function(parte) CInt(parte)).ToArray()
    End Function
End Module
