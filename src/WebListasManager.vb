' Keeps wallpaper lists in step with a remote list service over HTTP. An hourly timer started by
' InicializarRefresco downloads each list the user does not own again and replaces its wallpapers
' in memory and in the database. ObtenerLista and EnviarLista are mirror images. Uploading
' replaces the local storage folder in wallpaper paths with a {LOCAL_URL} placeholder, and
' downloading puts the receiving machine's folder back. Network or parse failures are swallowed:
' they yield Nothing or no upload.
Imports System.Net
Imports ElMariachi.Http.Server
Imports System.Text.Json
Imports System.Net.Http
Public Class WebListasManager

    Public Sub InicializarRefresco()
        Dim R As New Windows.Threading.DispatcherTimer
        AddHandler R.Tick, Sub()
                               RealizarRefresco()
                           End Sub
        ' One hour, so the first refresh happens only after an hour has passed, not when the timer
        ' starts.
        R.Interval = New TimeSpan(1, 0, 0)
        R.Start()
    End Sub

    Private Sub RealizarRefresco()
        ' Only lists with EsMia False are refreshed. If the download fails, ObtenerLista returns
        ' Nothing and that list is left unchanged.
        For Each WL As MiLista In Funciones.MIS_LISTAS.FindAll(Function(L) L.EsMia = False).ToList
            Dim LT As MiLista = ObtenerLista(WL.UUID)
            If LT IsNot Nothing Then
                ' Stored rows are deleted before Fondos is cleared, because the deletion is given
                ' the current wallpapers.
                DBManager.EliminarFondosDeLista(WL, WL.Fondos)
                WL.Fondos.Clear()
                WL.Fondos.AddRange(LT.Fondos)
                DBManager.InsertarFondosEnLista(WL, WL.Fondos)
            End If
        Next
    End Sub

    Public Shared Function ObtenerListas() As List(Of ListaWeb)
        Try
            ' For example, this gives LISTAS_URL?op=LISTAS&co=true when MostrarContenidoHot is on.
            Dim URL_LISTAS As String = UrlsManager.LISTAS_URL & "?op=LISTAS"
            If Funciones.CONFIG.MostrarContenidoHot Then
                URL_LISTAS &= "&co=true"
            End If
            Return FuncionesHttp.DoGet(Of List(Of ListaWeb))(URL_LISTAS)
        Catch ex As Exception

        End Try
        Return Nothing
    End Function

    Public Shared Function ObtenerLista(UUID As String) As MiLista
        Try
            Dim RES As MiLista = FuncionesHttp.DoGet(Of MiLista)(UrlsManager.LISTAS_URL & "?op=LISTA&uuid=" & UUID)
            ' If the download returned Nothing, reading Fondos throws, and the Catch makes the
            ' function return Nothing.
            For Each F As Wallpaper In RES.Fondos
                F.LocalUrl = F.LocalUrl.Replace("{LOCAL_URL}", Funciones.CONFIG.CarpetaAlmacenamiento)
                F.LocalUrlOriginal = F.LocalUrlOriginal.Replace("{LOCAL_URL}", Funciones.CONFIG.CarpetaAlmacenamiento)
            Next
            Return RES
        Catch ex As Exception

        End Try
        Return Nothing
    End Function

    Public Shared Sub EnviarLista(lista As MiLista)
        Try
            Dim NUEVA_LISTA As New MiLista
            NUEVA_LISTA.Compartiendo = True 'como va a aparecer en la web como compartida
            NUEVA_LISTA.EsMia = False
            NUEVA_LISTA.Nombre = lista.Nombre
            NUEVA_LISTA.UUID = lista.UUID
            NUEVA_LISTA.Fondos = New List(Of Wallpaper)
            For Each F As Wallpaper In lista.Fondos
                Dim NUEVO_FONDO As New Wallpaper
                NUEVO_FONDO.Categoria = F.Categoria
                NUEVO_FONDO.Height = F.Height
                NUEVO_FONDO.Provider = F.Provider
                NUEVO_FONDO.ProviderName = F.ProviderName
                NUEVO_FONDO.RemoteUrl = F.RemoteUrl
                NUEVO_FONDO.Width = F.Width
                ' With CarpetaAlmacenamiento C:\Fondos, the path C:\Fondos\a.jpg becomes
                ' {LOCAL_URL}\a.jpg, and ObtenerLista reverses this.
                NUEVO_FONDO.LocalUrl = F.LocalUrl.Replace(Funciones.CONFIG.CarpetaAlmacenamiento, "{LOCAL_URL}")
                NUEVO_FONDO.LocalUrlOriginal = F.LocalUrlOriginal.Replace(Funciones.CONFIG.CarpetaAlmacenamiento, "{LOCAL_URL}")
                NUEVA_LISTA.Fondos.Add(NUEVO_FONDO)
            Next
            Dim LW As ListaWeb = New ListaWeb With {
            .Lista = NUEVA_LISTA,
            .CantidadFondos = lista.Fondos.Count,
            .Nombre = lista.Nombre,
            .UUID = lista.UUID,
            .Usuario = Funciones.CONFIG.Usuario,
            .Categorias = ObtenerCategorias(lista)
            }

            ' The string response is ignored, and any failure is swallowed silently.
            FuncionesHttp.DoPost(Of String, ListaWeb)(LW, UrlsManager.LISTAS_URL & "?op=LISTA")


        Catch ex As Exception

        End Try
    End Sub

    Private Shared Function ObtenerCategorias(lista As MiLista) As String
        ' A hidden category is reported under its parent's name when it has a parent. Names are
        ' then de-duplicated and sorted, for example "Animales, Paisajes".
        Dim RES As List(Of String) = lista.Fondos.Select(Function(F) As String
                                                             If F.Categoria.Oculta Then
                                                                 Dim CAT_PADRE As Categoria = Funciones.ObtenerCategoriaPadre(F.Categoria)
                                                                 If CAT_PADRE IsNot Nothing Then
                                                                     Return CAT_PADRE.Nombre
                                                                 End If
                                                             End If
                                                             Return F.Categoria.Nombre
                                                         End Function).Distinct.ToList
        RES.Sort()
        Return String.Join(", ", RES)
    End Function
End Class
