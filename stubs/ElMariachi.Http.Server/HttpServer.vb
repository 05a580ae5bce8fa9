' PLACEHOLDER (issue 6): compile-only stand-in for the ElMariachi.Http.Server library.
Imports System.Net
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
End Namespace
Namespace ElMariachi.Http.Server.Models.ResponseContent
    Public Interface IResponseContent
    End Interface
    Public Class StringResponseContent
        Implements IResponseContent
        Public Sub New(texto As String, contentType As String)
        End Sub
    End Class
    Public Class ByteArrayResponseContent
        Implements IResponseContent
        Public Sub New(bytes As Byte())
        End Sub
    End Class
End Namespace
Namespace ElMariachi.Http.Server.Models.BodyContent
End Namespace
Namespace ElMariachi.Http.Server.Services
End Namespace
Namespace ElMariachi.Http.Server
    Public Interface IHttpServer
        Property IPAddress As IPAddress
        Property Port As Integer
        Function Start(handler As Action(Of Models.IHttpRequest)) As Task
    End Interface
    Public Module ServiceCollectionExtensions
        <Runtime.CompilerServices.Extension>
        Public Function AddHttpServer(services As Microsoft.Extensions.DependencyInjection.IServiceCollection) As Microsoft.Extensions.DependencyInjection.IServiceCollection
            Return services
        End Function
    End Module
End Namespace
