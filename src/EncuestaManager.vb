''' <summary>
''' The survey pending for a user, and its answer, through the web service.
''' </summary>
Public Module EncuestaManager

    ''' <summary>
    ''' The survey the user has still to answer, or Nothing when none is pending.
    ''' </summary>
    Public Function ObtenerDatosEncuesta(usuario As String) As DatosEncuesta
        Return FuncionesHttp.DoGet(Of DatosEncuesta)(UrlsManager.ENCUESTA_URL & "?usuario=" & Uri.EscapeDataString(usuario))
    End Function

    Public Sub ResponderEncuesta(respuesta As RespuestaEncuesta)
        FuncionesHttp.DoPost(Of String, RespuestaEncuesta)(respuesta, UrlsManager.ENCUESTA_URL)
    End Sub
End Module
