Imports System.Windows

Public Class DebugLogger
    Inherits DefaultLogger

    ''' <summary>
    ''' Overrides the empty base hook so that debug messages are written. Each message gets the same
    ''' timestamp prefix as SaveLog, but it is appended to DEBUG_LOG_FILE instead of LOG_FILE.
    ''' </summary>
    Public Overrides Sub SaveDebugLog(mensaje As String)
        Dim log As String = Now.ToString("dd-MM-yyyy HH:mm:ss")
        log = log & " - " & mensaje
        Try
            Dim fic As New IO.StreamWriter(DEBUG_LOG_FILE, True)
            fic.WriteLine(log)
            fic.Close()
        Catch ex As Exception
            ' The exception is not rethrown, so the caller carries on after the dialog closes.
            MessageBox.Show("No se pudo guardar el log. " & vbNewLine & "Compruebe que posee permisos suficientes o ejecute la aplicación como Administrador")
        End Try
    End Sub
End Class
