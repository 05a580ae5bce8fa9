''' <summary>
''' Clase SimpleRandomManager
''' Implementa un gestor de selección aleatoria nuevo que permite determinar cuantos números hay por encima del mínimo
''' </summary>
Public Class SimpleRandomManager
    Implements IRandomManager

    ''' <summary>
    ''' The key is provider, category and page. The value holds one pick counter per wallpaper index
    ''' and lasts as long as this instance.
    ''' </summary>
    Private DiccionarioAleatorios As New Dictionary(Of String, Integer())

    ''' <summary>
    ''' Picks at random only among the least-shown indices, so every wallpaper of a page appears
    ''' once before any repeats. For example, counters [1,0,1,0] give candidates {1,3}. cantFondos
    ''' must be at least 1, or there are no candidates to index.
    ''' </summary>
    Public Function ObtenerAleatorio(ByVal provider As IProvider, ByVal categoria As Integer, ByVal pagina As Integer, ByVal cantFondos As Integer, ByVal unicaPagina As Boolean, ByVal masNuevosPrimero As Boolean) As Integer Implements IRandomManager.ObtenerAleatorio
        Dim key As String = provider.GetNombre & "_" & categoria & "_" & pagina
        Dim candidatos As List(Of Integer)
        Dim elegido As Integer
        Dim resultado As Integer
        If DiccionarioAleatorios.ContainsKey(key) Then
            Dim contadores As Integer() = DiccionarioAleatorios(key)
            ' A different length means the page now holds a different number of wallpapers. Old
            ' counters no longer line up, so they are discarded.
            If contadores.Count = cantFondos Then
                'Encontramos el array existente, buscamos todos los que tienen el minimo
                Dim minimo As Integer = Me.ObtenerMinimo(contadores)

                'Crear lista de numeros con el minimo
                candidatos = Me.ObtenerListaMinimos(contadores, minimo)
            Else
                'Como es esta paginada, recreamos el array
                contadores = New Integer((cantFondos - 1)) {}
                ' A fresh all-zero array makes every index a candidate.
                candidatos = Me.ObtenerListaMinimos(contadores, 0)

                'Eliminar el anterior
                DiccionarioAleatorios.Remove(key)
                'Guardar el creado
                DiccionarioAleatorios.Add(key, contadores)
            End If
        Else
            'Crear el elemento para la imagen
            Dim contadores As Integer() = New Integer((cantFondos - 1)) {}
            candidatos = Me.ObtenerListaMinimos(contadores, 0)

            'Guardar el elemento creado
            DiccionarioAleatorios.Add(key, contadores)
        End If


        'Elegir el elemento de la lista de minimos al azar
        elegido = (New System.Random()).Next(candidatos.Count)
        resultado = candidatos(elegido)

        'Incrementamos en uno el valor de la imagen
        DiccionarioAleatorios(key)(resultado) += 1

        LOGGER.SaveDebugLog("Rnd-Simple - " & provider.GetNombre & "(" & categoria & ") - Fondo " & resultado & " de " & cantFondos)
        Return resultado
    End Function

    ''' <summary>
    ''' Returns, in ascending order, the indices whose counter equals min.
    ''' </summary>
    Private Function ObtenerListaMinimos(ByVal array As Integer(), ByVal min As Integer) As List(Of Integer)
        Dim result As New List(Of Integer)
        Dim cont As Integer = 0
        For Each item In array
            If item = min Then
                result.Add(cont)
            End If
            cont += 1
        Next
        Return result
    End Function

    Private Function ObtenerMinimo(ByVal array As Integer()) As Integer
        Dim minimo As Integer = Integer.MaxValue
        For Each i In array
            If i < minimo Then
                minimo = i
            End If
        Next
        Return minimo
    End Function

    Public Function ObtenerPagina(ByVal provider As IProvider, ByVal categoria As Integer, ByVal paginaMax As Integer, ByVal masNuevosPrimero As Boolean) As Integer Implements IRandomManager.ObtenerPagina
        ' Next gives 0..paginaMax-1, and the +1 shifts this to 1..paginaMax. masNuevosPrimero has
        ' no effect here.
        Dim rnd As Integer = New System.Random().Next(paginaMax) + 1
        LOGGER.SaveDebugLog("Rnd-Simple - " & provider.GetNombre & "(" & categoria & ") - Pagina " & rnd & " de " & paginaMax)
        Return rnd
    End Function
End Class
