''' <summary>
''' Error reports to the web service.
''' </summary>
Public Module WebStatsManager

    ''' <summary>
    ''' Sends the exception, as an ErrorWall after the prefix, with the app's context. Never throws.
    ''' </summary>
    Public Sub EnviarError(prefijo As String, ex As Exception)
        Try
            Dim ensamblado = GetType(WebStatsManager).Assembly.GetName()
            Dim stat As New WebStat With {
                .operacion = "ERROR",
                .aplicacion = ensamblado.Name,
                .version = ensamblado.Version.ToString(),
                .idioma = GetIdiomaAplicacion(),
                .sistemaOperativo = Runtime.InteropServices.RuntimeInformation.OSDescription,
                .resolucion = SCREEN_WIDTH & "x" & SCREEN_HEIGHT,
                .mensaje = prefijo & GetJson(New ErrorWall(ex)),
                .usuario = CONFIG?.UsuarioUUID
            }
            FuncionesHttp.DoPost(Of String, WebStat)(stat, UrlsManager.ERRORES_URL)
        Catch
            ' An error report that cannot be sent is dropped.
        End Try
    End Sub
End Module
