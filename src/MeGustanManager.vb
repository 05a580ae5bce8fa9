Imports System.IO
Imports System.Web

Module MeGustanManager

    ''' <summary>
    ''' Holds the request built by the latest public call. EnviarPedido passes its current value to
    ''' the new thread as the start argument, so each thread keeps its own reference.
    ''' </summary>
    Private PedidoElem As MeGustaElem
    ''' <summary>
    ''' Makes the hot-content notice appear at most once while the module is alive.
    ''' </summary>
    Private AvisoMostrado As Boolean = False

    Public Sub AgregarNoMeGusta(Fondo As Wallpaper)
        PedidoElem = ArmarPedidoBase("NO_ME_GUSTA", Fondo)
        EnviarPedido()
    End Sub

    Public Sub AgregarMeGusta(Fondo As Wallpaper)
        PedidoElem = ArmarPedidoBase("ME_GUSTA", Fondo)
        ' The notice is shown only for a like on Chicas or one of its descendants, and only while
        ' CONFIG hides hot content.
        If (Fondo.Categoria.Id = CategoriasEnum.Chicas.Id Or EsHijaDe(Fondo.Categoria, CategoriasEnum.Chicas)) And Not CONFIG.MostrarContenidoHot And Not AvisoMostrado Then
            MainWindow.Instance.MostrarNotificacionHot()
            AvisoMostrado = True
        End If
        EnviarPedido()
    End Sub

    Public Sub QuitarNoMeGusta(Fondo As Wallpaper)
        PedidoElem = ArmarPedidoBase("QUITAR_NO_ME_GUSTA", Fondo)
        EnviarPedido()
    End Sub

    Public Sub QuitarMeGusta(Fondo As Wallpaper)
        PedidoElem = ArmarPedidoBase("QUITAR_ME_GUSTA", Fondo)
        EnviarPedido()
    End Sub


    Private Function ArmarPedidoBase(operacion As String, Fondo As Wallpaper) As MeGustaElem
        Dim M As New MeGustaElem
        M.cpuid = CONFIG.UsuarioUUID
        M.provider = Fondo.ProviderName
        M.categoria = Fondo.Categoria.Id
        M.remoteurl = HttpUtility.UrlEncode(Fondo.RemoteUrl)
        M.localurl = Fondo.LocalUrl
        M.operacion = operacion
        ' remoteurl is sent URL-encoded, but the md5 key uses the raw URL. For example, provider
        ' P, category 7 and URL u hash the text "P_7_u".
        M.md5 = GetStringMD5(M.provider & "_" & M.categoria & "_" & Fondo.RemoteUrl)
        Return M
    End Function


    Private Sub EnviarPedido()
        Dim T As New Threading.Thread(AddressOf EnviarPedidoThread)
        T.Start(PedidoElem)
    End Sub


    Private Sub EnviarPedidoThread(PedidoElem As MeGustaElem)
        Try
            Dim respuesta As String = DoPost(Of String, MeGustaElem)(PedidoElem, ME_GUSTA_URL)
            ' A reply that contains "thumb" triggers a thumbnail upload on another thread under
            ' the same md5. All errors in both threads are swallowed.
            If respuesta.Contains("thumb") Then
                Dim T As New Threading.Thread(AddressOf EnviarThumbThread)
                T.Start(PedidoElem)
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub EnviarThumbThread(PedidoElem As MeGustaElem)
        Try
            Dim t As New ThumbData
            t.operacion = "THUMB"
            t.md5 = PedidoElem.md5
            ' Base64 text can contain +, / and =, so it is URL-encoded before posting.
            t.data = HttpUtility.UrlEncode(CrearThumbnailBase64(PedidoElem))
            DoPost(Of String, ThumbData)(t, ME_GUSTA_URL)
        Catch ex As Exception

        End Try
    End Sub


    Private Function CrearThumbnailBase64(elem As MeGustaElem) As String
        Dim bmi As New Windows.Media.Imaging.BitmapImage()
        Using fs As FileStream = System.IO.File.OpenRead(elem.localurl)
            bmi.BeginInit()
            ' OnLoad decodes the whole image during EndInit, so the file can close when the Using
            ' block ends.
            bmi.CacheOption = Windows.Media.Imaging.BitmapCacheOption.OnLoad
            ' Only the width is set, so WPF keeps the aspect ratio while scaling to 300 pixels.
            bmi.DecodePixelWidth = 300
            bmi.StreamSource = fs
            bmi.EndInit()
        End Using
        Dim encoder As Windows.Media.Imaging.JpegBitmapEncoder = New Windows.Media.Imaging.JpegBitmapEncoder
        encoder.Frames.Add(Windows.Media.Imaging.BitmapFrame.Create(bmi))
        Dim OutputStream As New MemoryStream()
        encoder.Save(OutputStream)
        Dim base64 As String = Convert.ToBase64String(OutputStream.ToArray())
        OutputStream.Close()
        OutputStream.Dispose()
        Return base64

    End Function
End Module
