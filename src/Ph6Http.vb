' PLACEHOLDER (issue 6 takes FuncionesHttp and UrlsManager): compile-only.
Public Module FuncionesHttp
    Public Function DoGet(Of T)(url As String) As T
        Throw New NotImplementedException
    End Function
    Public Function DoPost(Of R, T)(obj As T, url As String) As R
        Throw New NotImplementedException
    End Function
    Public Function DoPost(datos As Byte(), url As String) As String
        Throw New NotImplementedException
    End Function
End Module

Public Module UrlsManager
    Public WEB_URL, LISTAS_URL, SYNC_URL, SYNC_INFO_URL, ME_GUSTA_URL, CAMBIOS_CORE_URL, DESHABILITADOS_URL, ACTUALIZACIONES_URL, DESCARGAS_URL, ENCUESTA_URL, ERRORES_URL As String
    Public Function ObtenerURLLocalizada(url As String) As String
        Throw New NotImplementedException
    End Function
End Module

