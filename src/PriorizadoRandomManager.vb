''' <summary>
''' Clase PriorizadoRandomManager
''' Implementa un gestor de selección aleatoria para providers que tiene prioridad para los fondos nuevos.
''' </summary>
Public Class PriorizadoRandomManager
    Implements IRandomManager

    ''' <summary>
    ''' With unicaPagina set, passing cantFondos - 1 as the maximum keeps the biased index within
    ''' 0..cantFondos-1; otherwise the index is drawn uniformly with no bias.
    ''' </summary>
    Public Function ObtenerAleatorio(ByVal provider As IProvider, ByVal categoria As Integer, ByVal pagina As Integer, ByVal cantFondos As Integer, ByVal unicaPagina As Boolean, ByVal masNuevosPrimero As Boolean) As Integer Implements IRandomManager.ObtenerAleatorio
        Dim rnd As Integer = 0
        If unicaPagina Then
            rnd = ObtenerPriorizados(cantFondos - 1, masNuevosPrimero)
        Else
            rnd = New System.Random().Next(cantFondos)
        End If
        LOGGER.SaveDebugLog("Rnd-Priorizado - " & provider.GetNombre & "(" & categoria & ") - Fondo " & rnd & " de " & cantFondos)
        Return rnd
    End Function

    Public Function ObtenerPagina(ByVal provider As IProvider, ByVal categoria As Integer, ByVal paginaMax As Integer, ByVal masNuevosPrimero As Boolean) As Integer Implements IRandomManager.ObtenerPagina
        ' ObtenerPriorizados can return paginaMax itself, so the 1-based page can reach paginaMax
        ' + 1 and is clamped; e.g. paginaMax 5 and a value of 0.95 give CInt(4.75) = 5, then 6,
        ' clamped to 5.
        Dim rnd As Integer = ObtenerPriorizados(paginaMax, masNuevosPrimero) + 1
        If rnd > paginaMax Then rnd = paginaMax
        LOGGER.SaveDebugLog("Rnd-Priorizado - " & provider.GetNombre & "(" & categoria & ") - Pagina " & rnd & " de " & paginaMax)
        Return rnd
    End Function

    Private Function ObtenerPriorizados(ByVal maxNum As Integer, ByVal masPrioridadPrimeros As Boolean) As Integer
        Dim factor As Double = 2
        ' An exponent above 1 pulls uniform values toward 0, favouring the first items; e.g. 0.5
        ' becomes 0.25 with factor 2 and about 0.18 with 2.5.
        If maxNum > 1000 Then factor = 2.5
        ' The inverse exponent (0.5 or 0.4) pulls values toward 1, favouring the last items
        ' instead.
        If masPrioridadPrimeros = False Then factor = 1 / factor

        Dim RandValue As Double = Math.Pow(New System.Random().NextDouble, factor)

        ' CInt rounds to the nearest integer, so the result spans 0..maxNum inclusive.
        Return CInt(maxNum * RandValue)
    End Function

End Class
