' Reports each wallpaper that gets set to a remote stats endpoint, posting the user UUID,
' provider, category id, URL-encoded remote URL and operation on a new thread so the caller does
' not wait; posting errors are ignored.
Imports System.Threading
Imports System.Web

Module WallStatsManager

    Dim PedidoElem As MeGustaElem


    Public Sub RegistrarFondoEstablecido(Fondo As Wallpaper)
        PedidoElem = ArmarPedidoBase("FONDO_ESTABLECIDO", Fondo)
        EnviarPedido()
    End Sub

    Private Function ArmarPedidoBase(operacion As String, Fondo As Wallpaper) As MeGustaElem
        Return New MeGustaElem With {
            .cpuid = CONFIG.UsuarioUUID,
            .provider = Fondo.ProviderName,
            .categoria = Fondo.Categoria.Id,
            .remoteurl = System.Web.HttpUtility.UrlEncode(Fondo.RemoteUrl),
            .operacion = operacion
        }
    End Function

    Private Sub EnviarPedido()
        Dim pedidoThr As New Thread(AddressOf EnviarPedidoThread)
        ' The request goes in as the thread argument, so a later call replacing PedidoElem does
        ' not change it.
        pedidoThr.Start(PedidoElem)
    End Sub

    Private Sub EnviarPedidoThread(PedidoElem As MeGustaElem)
        Try
            FuncionesHttp.DoPost(Of String, MeGustaElem)(PedidoElem, UrlsManager.ME_GUSTA_URL)
        Catch ex As Exception
            'No hacemos nada
        End Try
    End Sub

End Module
