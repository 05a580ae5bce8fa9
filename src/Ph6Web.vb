' PLACEHOLDER (issue 6): compile-only; the web-service issue replaces this file with the real managers.
Public Module ActualizacionesManager
    Public Function ComprobarActualizaciones() As VersionAC
        Throw New NotImplementedException
    End Function
    Public Sub IniciarDescargaActualizacion(version As VersionAC)
    End Sub
    Public Function EsVersionMayor(a As Integer(), b As Integer()) As Boolean
        Throw New NotImplementedException
    End Function
    Public Function VersionAArray(texto As String) As Integer()
        Throw New NotImplementedException
    End Function
End Module
Public Module EncuestaManager
    Public Function ObtenerDatosEncuesta(usuario As String) As DatosEncuesta
        Throw New NotImplementedException
    End Function
    Public Sub ResponderEncuesta(r As RespuestaEncuesta)
    End Sub
End Module
Public Module WebStatsManager
    Public Sub EnviarError(prefijo As String, ex As Exception)
    End Sub
End Module
