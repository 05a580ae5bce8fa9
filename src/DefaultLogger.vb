Imports System.Windows

Public Class DefaultLogger

    ''' <summary>
    ''' Both exception overloads merge the exception text into one message and send it through
    ''' SaveLog(String), so every entry gets the same timestamp and file.
    ''' </summary>
    Sub SaveLog(mensaje As String, ex As Exception)
        SaveLog(mensaje & vbNewLine & ex.Message)
    End Sub

    Sub SaveDeepLog(mensaje As String, ex As Exception)
        SaveLog(mensaje & vbNewLine & ex.Message & vbNewLine & ex.StackTrace)
    End Sub

    ''' <summary>
    ''' The debug and trace hooks do nothing here, so a subclass must override them to produce
    ''' output.
    ''' </summary>
    Overridable Sub SaveDebugLog(mensaje As String)

    End Sub

    Overridable Sub SaveTraceLog(mensaje As String)

    End Sub


    Sub SaveLog(mensaje As String)
        Dim log As String = Now.ToString("dd-MM-yyyy HH:mm:ss")
        log = log & " - " & mensaje
        Try
            ' Append mode keeps earlier entries. A failure only shows a message box.
            Dim fic As New IO.StreamWriter(LOG_FILE, True)
            fic.WriteLine(log)
            fic.Close()
        Catch ex As Exception
            MessageBox.Show("No se pudo guardar el log. " & vbNewLine & "Compruebe que posee permisos suficientes o ejecute la aplicación como Administrador")
        End Try
    End Sub

End Class
