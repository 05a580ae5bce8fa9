''' <summary>
''' Sends trace messages to the debug log file through SaveDebugLog.
''' </summary>
Public Class TraceLogger
    Inherits DebugLogger

    Public Overrides Sub SaveTraceLog(mensaje As String)
        SaveDebugLog(mensaje)
    End Sub
End Class
