Imports System.Net.Http
Imports System.Text.Json

''' <summary>
''' GET and POST against the web service. A failed request (network or non-success status) throws.
''' </summary>
Public Module FuncionesHttp

    Private ReadOnly CLIENTE As New HttpClient

    ''' <summary>
    ''' T = String gives the body as it came; any other T is the body's JSON read with JSON_OPTIONS.
    ''' </summary>
    Public Function DoGet(Of T)(url As String) As T
        Return Leer(Of T)(Enviar(New HttpRequestMessage(HttpMethod.Get, url)))
    End Function

    ''' <summary>
    ''' Posts the form field data= holding obj's JSON; R as in DoGet.
    ''' </summary>
    Public Function DoPost(Of R, T)(obj As T, url As String) As R
        Dim cuerpo As String = "data=" & Net.WebUtility.UrlEncode(JsonSerializer.Serialize(obj, JSON_OPTIONS))
        Return Leer(Of R)(Enviar(CrearPost(Text.Encoding.UTF8.GetBytes(cuerpo), url)))
    End Function

    ''' <summary>
    ''' Posts the bytes as they are, as a form body, and gives the answer's body.
    ''' </summary>
    Public Function DoPost(datos As Byte(), url As String) As String
        Return Leer(Of String)(Enviar(CrearPost(datos, url)))
    End Function

    Private Function CrearPost(datos As Byte(), url As String) As HttpRequestMessage
        Dim pedido As New HttpRequestMessage(HttpMethod.Post, url)
        pedido.Content = New ByteArrayContent(datos)
        pedido.Content.Headers.ContentType = New Headers.MediaTypeHeaderValue("application/x-www-form-urlencoded")
        Return pedido
    End Function

    Private Function Enviar(pedido As HttpRequestMessage) As String
        Using respuesta As HttpResponseMessage = CLIENTE.Send(pedido)
            respuesta.EnsureSuccessStatusCode()
            Return respuesta.Content.ReadAsStringAsync().Result
        End Using
    End Function

    Private Function Leer(Of T)(cuerpo As String) As T
        If GetType(T) Is GetType(String) Then Return CType(CObj(cuerpo), T)
        Return JsonSerializer.Deserialize(Of T)(cuerpo, JSON_OPTIONS)
    End Function

End Module
