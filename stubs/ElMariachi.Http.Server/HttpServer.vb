' Stand-in for the ElMariachi.Http.Server library, which NuGet does not serve here: only the members
' HttpServiceManager calls, as a small HTTP server on System.Net.HttpListener.
Imports System.Net
Imports System.Text
Imports Microsoft.Extensions.DependencyInjection

Namespace ElMariachi.Http.Server.Models
    Public Enum HttpStatus
        Ok = 200
        BadRequest = 400
    End Enum
    Public Interface IHttpRequest
        ReadOnly Property Method As String
        ReadOnly Property AbsRequestUri As Uri
        ReadOnly Property InputStream As IO.Stream
        Sub SendResponse(response As HttpResponse)
    End Interface
    Public Class HttpResponse
        Public Property Status As HttpStatus
        Public Property Content As ResponseContent.IResponseContent
        Public Sub New(status As HttpStatus)
            Me.Status = status
        End Sub
    End Class

    ''' <summary>
    ''' One request received by HttpListener; SendResponse writes the status and content and closes it.
    ''' </summary>
    Friend Class HttpRequest
        Implements IHttpRequest
        Private ReadOnly contexto As HttpListenerContext
        Public Sub New(contexto As HttpListenerContext)
            Me.contexto = contexto
        End Sub
        Public ReadOnly Property Method As String Implements IHttpRequest.Method
            Get
                Return contexto.Request.HttpMethod
            End Get
        End Property
        Public ReadOnly Property AbsRequestUri As Uri Implements IHttpRequest.AbsRequestUri
            Get
                Return contexto.Request.Url
            End Get
        End Property
        Public ReadOnly Property InputStream As IO.Stream Implements IHttpRequest.InputStream
            Get
                Return contexto.Request.InputStream
            End Get
        End Property
        Public Sub SendResponse(response As HttpResponse) Implements IHttpRequest.SendResponse
            contexto.Response.StatusCode = response.Status
            If response.Content IsNot Nothing Then
                If response.Content.ContentType IsNot Nothing Then
                    contexto.Response.ContentType = response.Content.ContentType
                End If
                contexto.Response.ContentLength64 = response.Content.Bytes.Length
                contexto.Response.OutputStream.Write(response.Content.Bytes, 0, response.Content.Bytes.Length)
            End If
            contexto.Response.Close()
        End Sub
    End Class
End Namespace

Namespace ElMariachi.Http.Server.Models.ResponseContent
    Public Interface IResponseContent
        ReadOnly Property ContentType As String
        ReadOnly Property Bytes As Byte()
    End Interface
    ''' <summary>
    ''' Text sent as UTF-8.
    ''' </summary>
    Public Class StringResponseContent
        Implements IResponseContent
        Public ReadOnly Property ContentType As String Implements IResponseContent.ContentType
        Public ReadOnly Property Bytes As Byte() Implements IResponseContent.Bytes
        Public Sub New(texto As String, contentType As String)
            Me.ContentType = contentType & "; charset=utf-8"
            Me.Bytes = Encoding.UTF8.GetBytes(texto)
        End Sub
    End Class
    ''' <summary>
    ''' Bytes sent as they are, with no content type.
    ''' </summary>
    Public Class ByteArrayResponseContent
        Implements IResponseContent
        Public ReadOnly Property ContentType As String Implements IResponseContent.ContentType
        Public ReadOnly Property Bytes As Byte() Implements IResponseContent.Bytes
        Public Sub New(bytes As Byte())
            Me.Bytes = bytes
        End Sub
    End Class
End Namespace
Namespace ElMariachi.Http.Server
    Public Interface IHttpServer
        Property IPAddress As IPAddress
        Property Port As Integer
        Function Start(handler As Action(Of Models.IHttpRequest)) As Task
    End Interface

    ''' <summary>
    ''' Listens on IPAddress:Port (IPAddress.Any: every interface, or localhost alone where Windows
    ''' refuses that prefix) and hands each request to the handler on its own task; the returned
    ''' task runs as long as the server listens.
    ''' </summary>
    Friend Class HttpServer
        Implements IHttpServer
        Public Property IPAddress As IPAddress Implements IHttpServer.IPAddress
        Public Property Port As Integer Implements IHttpServer.Port

        Public Async Function Start(handler As Action(Of Models.IHttpRequest)) As Task Implements IHttpServer.Start
            Dim host As String = If(IPAddress.Equals(IPAddress.Any), "+", IPAddress.ToString())
            Dim listener As New HttpListener
            listener.Prefixes.Add("http://" & host & ":" & Port & "/")
            Try
                listener.Start()
            Catch ex As HttpListenerException When host = "+"
                ' Windows allows "+" only to an elevated process or a reserved URL.
                listener = New HttpListener
                listener.Prefixes.Add("http://localhost:" & Port & "/")
                listener.Start()
            End Try
            Do
                Dim contexto As HttpListenerContext = Await listener.GetContextAsync()
                Dim __ = Task.Run(Sub()
                                      Try
                                          handler(New Models.HttpRequest(contexto))
                                      Catch
                                          ' A handler that fails answers 500 rather than leaving the client waiting.
                                          contexto.Response.StatusCode = 500
                                          contexto.Response.Close()
                                      End Try
                                  End Sub)
            Loop
        End Function
    End Class

    Public Module ServiceCollectionExtensions
        ''' <summary>
        ''' Registers IHttpServer, a new server for each request of the service.
        ''' </summary>
        <Runtime.CompilerServices.Extension>
        Public Function AddHttpServer(services As IServiceCollection) As IServiceCollection
            Return services.AddTransient(Of IHttpServer, HttpServer)()
        End Function
    End Module
End Namespace
