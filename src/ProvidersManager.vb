''' <summary>
''' Fetches the names of disabled providers from DESHABILITADOS_URL and keeps in PROVIDERS only the
''' providers whose GetNombre is not in that list. A result other than OK, or any exception, is
''' logged and leaves PROVIDERS unchanged. BuscarProviderPorNombre returns the first provider whose
''' name matches exactly, or Nothing.
''' </summary>
Module ProvidersManager

    Public Sub FiltrarDeshabilitados()
        Try
            Dim lr As ListResponse(Of String) = FuncionesHttp.DoGet(Of ListResponse(Of String))(DESHABILITADOS_URL)
            If lr.Resultado = "OK" Then
                PROVIDERS = PROVIDERS.Where(Function(p) Not lr.ListContent.Contains(p.GetNombre)).ToList
            Else
                LOGGER.SaveLog("No se pudo comprobar la lista de proveedores deshabilitados (No se obtuvo respuesta OK)")
            End If
        Catch ex As Exception
            LOGGER.SaveLog("No se pudo comprobar la lista de proveedores deshabilitados", ex)
        End Try
    End Sub


    Public Function BuscarProviderPorNombre(nombre As String) As IProvider
        For Each p As IProvider In PROVIDERS
            If p.GetNombre = nombre Then
                Return p
            End If
        Next
        Return Nothing
    End Function
End Module
