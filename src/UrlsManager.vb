''' <summary>
''' The web service's addresses, all on one base address read on each use: the debug settings' URL
''' when set, else the web-service stand-in on this machine.
''' </summary>
Public Module UrlsManager

    Private ReadOnly Property BASE As String
        Get
            Dim url As String = DEBUG_CONFIG.URL
            If String.IsNullOrEmpty(url) Then Return "http://localhost:8095/"
            If Not url.EndsWith("/") Then url &= "/"
            Return url
        End Get
    End Property

    Public ReadOnly Property WEB_URL As String
        Get
            Return BASE
        End Get
    End Property

    Public ReadOnly Property LISTAS_URL As String
        Get
            Return BASE & "listas"
        End Get
    End Property

    ''' <summary>
    ''' Callers append the user id.
    ''' </summary>
    Public ReadOnly Property SYNC_INFO_URL As String
        Get
            Return BASE & "sync/info/"
        End Get
    End Property

    ''' <summary>
    ''' Callers append the user id to GET; a push posts here.
    ''' </summary>
    Public ReadOnly Property SYNC_URL As String
        Get
            Return BASE & "sync/"
        End Get
    End Property

    Public ReadOnly Property ME_GUSTA_URL As String
        Get
            Return BASE & "megusta"
        End Get
    End Property

    Public ReadOnly Property CAMBIOS_CORE_URL As String
        Get
            Return BASE & "cambios"
        End Get
    End Property

    Public ReadOnly Property DESHABILITADOS_URL As String
        Get
            Return BASE & "deshabilitados"
        End Get
    End Property

    Public ReadOnly Property ACTUALIZACIONES_URL As String
        Get
            Return BASE & "version"
        End Get
    End Property

    ''' <summary>
    ''' Callers append the installer's FileName.
    ''' </summary>
    Public ReadOnly Property DESCARGAS_URL As String
        Get
            Return BASE & "descargas/"
        End Get
    End Property

    Public ReadOnly Property ENCUESTA_URL As String
        Get
            Return BASE & "encuesta"
        End Get
    End Property

    Public ReadOnly Property ERRORES_URL As String
        Get
            Return BASE & "errores"
        End Get
    End Property

    ''' <summary>
    ''' Adds the application's language, e.g. ".../cambios?lang=es".
    ''' </summary>
    Public Function ObtenerURLLocalizada(url As String) As String
        Return url & "?lang=" & GetIdiomaAplicacion()
    End Function

End Module
