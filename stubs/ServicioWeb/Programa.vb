Imports System.IO

Module Programa

    ''' <summary>
    ''' Arguments: the port (default 8095) and the data folder (default ./datos).
    ''' </summary>
    Sub Main(args As String())
        Dim puerto As Integer = If(args.Length > 0, Integer.Parse(args(0)), 8095)
        Dim carpeta As String = If(args.Length > 1, args(1), "datos")
        Servidor.Iniciar(puerto, carpeta)
        Console.WriteLine("Servicio web en http://localhost:" & puerto & "/ con datos en " & Path.GetFullPath(carpeta))
        Threading.Thread.Sleep(Threading.Timeout.Infinite)
    End Sub

End Module
