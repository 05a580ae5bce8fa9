' Stand-in for BririLio's web service, the service behind the addresses of UrlsManager: a small
' HTTP server on localhost (System.Net.HttpListener) that answers what the program calls and keeps
' what it receives as JSON files in its data folder:
'   read:    deshabilitados.json (["provider name", ...]), encuesta.json (a DatosEncuesta),
'            descargas/version.json ({"Version": "2.9.0.0", "FileName": "setup.exe"}) beside the
'            installer it names, cambios/<lang>.html (else cambios/es.html)
'   written: listas.json, sync.json, megusta.json, thumbs/<md5>.jpg, encuesta_respuestas.json,
'            errores.json
Imports System.IO
Imports System.Net
Imports System.Text
Imports System.Text.Json.Nodes

Public Class Servidor

    ''' <summary>
    ''' A shared list is hot content when its categories (ListaWeb.Categorias, the names joined by
    ''' ", ") include this one, the name of the Chicas category.
    ''' </summary>
    Private Const CATEGORIA_HOT As String = "Chicas"
    Private Const HTML As String = "text/html; charset=utf-8"

    Private Shared Escucha As HttpListener
    Private Shared Carpeta As String

    Public Shared Sub Iniciar(puerto As Integer, carpetaDatos As String)
        Carpeta = Path.GetFullPath(carpetaDatos)
        Directory.CreateDirectory(Carpeta)
        Escucha = New HttpListener
        Escucha.Prefixes.Add("http://localhost:" & puerto & "/")
        Escucha.Start()
        Dim hilo As New Threading.Thread(AddressOf Atender) With {.IsBackground = True}
        hilo.Start(Escucha)
    End Sub

    Public Shared Sub Detener()
        Escucha.Close()
    End Sub

    ''' <summary>
    ''' One request at a time, so the data files need no lock. Ends when the listener is closed.
    ''' </summary>
    Private Shared Sub Atender(escuchaActual As Object)
        Do
            Dim ctx As HttpListenerContext
            Try
                ctx = CType(escuchaActual, HttpListener).GetContext()
            Catch ex As Exception
                Return
            End Try
            Dim tipo As String = "application/json; charset=utf-8"
            Dim cuerpo As Byte()
            Try
                cuerpo = Procesar(ctx.Request, tipo)
                If cuerpo Is Nothing Then
                    ctx.Response.StatusCode = 404
                    tipo = "text/plain; charset=utf-8"
                    cuerpo = Encoding.UTF8.GetBytes("No encontrado")
                End If
            Catch ex As Exception
                ctx.Response.StatusCode = 500
                tipo = "text/plain; charset=utf-8"
                cuerpo = Encoding.UTF8.GetBytes(ex.Message)
            End Try
            ctx.Response.ContentType = tipo
            ctx.Response.OutputStream.Write(cuerpo)
            ctx.Response.Close()
        Loop
    End Sub

    ''' <summary>
    ''' The answer's body, or Nothing for 404.
    ''' </summary>
    Private Shared Function Procesar(pedido As HttpListenerRequest, ByRef tipo As String) As Byte()
        Dim partes As String() = pedido.Url.AbsolutePath.Trim("/"c).Split("/"c)
        Dim q = pedido.QueryString
        If pedido.HttpMethod = "POST" Then
            Dim dato As JsonNode = LeerDato(pedido)
            Select Case partes(0)
                Case "listas" : Return Texto(PublicarLista(dato))
                Case "sync" : Return Texto(GuardarSync(dato))
                Case "megusta" : Return Texto(RegistrarMeGusta(dato))
                Case "encuesta" : Return Texto(Agregar("encuesta_respuestas.json", dato))
                Case "errores" : Return Texto(Agregar("errores.json", dato))
            End Select
            Return Nothing
        End If
        Select Case partes(0)
            Case ""
                tipo = HTML
                Return Texto(PaginaInicio())
            Case "cambios"
                tipo = HTML
                Return PaginaCambios(q("lang"))
            Case "listas"
                Return Texto(If(q("op") = "LISTA", ObtenerLista(q("uuid")), ListarListas(q("co") = "true")))
            Case "sync"
                If partes.Length = 3 AndAlso partes(1) = "info" Then Return Texto(InfoSync(partes(2)))
                If partes.Length = 2 Then Return Texto(ObtenerSync(partes(1)))
            Case "deshabilitados"
                Return Texto(New JsonObject From {{"Resultado", "OK"}, {"ListContent", If(Leer("deshabilitados.json"), New JsonArray)}}.ToJsonString())
            Case "encuesta"
                Return Texto(EncuestaPendiente(q("usuario")))
            Case "version"
                Return Texto(UltimaVersion()?.ToJsonString())
            Case "descargas"
                tipo = "application/octet-stream"
                Dim archivo As String = Path.Combine(Carpeta, "descargas", Path.GetFileName(partes.Last))
                If File.Exists(archivo) Then Return File.ReadAllBytes(archivo)
        End Select
        Return Nothing
    End Function

    ''' <summary>
    ''' The JSON of the form field data=. SyncManager posts it as it is; the other callers
    ''' URL-encode it.
    ''' </summary>
    Private Shared Function LeerDato(pedido As HttpListenerRequest) As JsonNode
        Dim cuerpo As String
        Using lector As New StreamReader(pedido.InputStream, Encoding.UTF8)
            cuerpo = lector.ReadToEnd()
        End Using
        Dim valor As String = cuerpo.Substring(cuerpo.IndexOf("data=") + 5)
        If Not valor.StartsWith("{") Then valor = WebUtility.UrlDecode(valor)
        Return JsonNode.Parse(valor)
    End Function

    ''' <summary>
    ''' A list published again replaces its earlier copy; the service dates it.
    ''' </summary>
    Private Shared Function PublicarLista(lista As JsonNode) As String
        Dim listas As JsonArray = If(Leer("listas.json"), New JsonArray).AsArray()
        For Each anterior In listas.Where(Function(l) Cadena(l("UUID")) = Cadena(lista("UUID"))).ToList()
            listas.Remove(anterior)
        Next
        lista("Fecha") = Date.Now.ToString("yyyy-MM-dd HH:mm:ss")
        listas.Add(lista)
        Guardar("listas.json", listas)
        Return "OK"
    End Function

    ''' <summary>
    ''' Every shared list; the hot ones only with conHot.
    ''' </summary>
    Private Shared Function ListarListas(conHot As Boolean) As String
        Dim listas As JsonArray = If(Leer("listas.json"), New JsonArray).AsArray()
        Return New JsonArray(listas.Where(Function(l) conHot OrElse Not Cadena(l("Categorias")).Split(", ").Contains(CATEGORIA_HOT)).Select(Function(l) l.DeepClone()).ToArray()).ToJsonString()
    End Function

    ''' <summary>
    ''' The MiLista of a shared list, or Nothing when no list has that UUID.
    ''' </summary>
    Private Shared Function ObtenerLista(uuid As String) As String
        Dim listas As JsonArray = If(Leer("listas.json"), New JsonArray).AsArray()
        Return listas.FirstOrDefault(Function(l) Cadena(l("UUID")) = uuid)?("Lista")?.ToJsonString()
    End Function

    Private Shared Function InfoSync(usuario As String) As String
        Dim datos As JsonNode = Leer("sync.json")?(usuario)
        If datos Is Nothing Then Return New JsonObject From {{"status", "SIN_REGISTRO"}, {"syncId", -1}}.ToJsonString()
        Return New JsonObject From {{"status", "OK"}, {"syncId", datos("syncId").DeepClone()}}.ToJsonString()
    End Function

    Private Shared Function ObtenerSync(usuario As String) As String
        Dim datos As JsonNode = Leer("sync.json")?(usuario)
        If datos Is Nothing Then Return New JsonObject From {{"status", "SIN_REGISTRO"}}.ToJsonString()
        datos("status") = "OK"
        Return datos.ToJsonString()
    End Function

    ''' <summary>
    ''' A push (PUSH_SYNC) replaces the user's data.
    ''' </summary>
    Private Shared Function GuardarSync(datos As JsonNode) As String
        Dim todos As JsonObject = If(Leer("sync.json"), New JsonObject).AsObject()
        todos(Cadena(datos("usuario"))) = datos
        Guardar("sync.json", todos)
        Return "OK"
    End Function

    ''' <summary>
    ''' THUMB stores the thumbnail of an md5; any other operation (ME_GUSTA, NO_ME_GUSTA,
    ''' QUITAR_..., FONDO_ESTABLECIDO) is recorded and answers "thumb" while no thumbnail of its
    ''' md5 is held.
    ''' </summary>
    Private Shared Function RegistrarMeGusta(dato As JsonNode) As String
        Dim md5 As String = Cadena(dato("md5"))
        Dim thumb As String = If(md5 Is Nothing, Nothing, Path.Combine(Carpeta, "thumbs", Path.GetFileName(md5) & ".jpg"))
        If Cadena(dato("operacion")) = "THUMB" Then
            Directory.CreateDirectory(Path.GetDirectoryName(thumb))
            ' The program URL-encodes the base64 text before it goes into the JSON.
            File.WriteAllBytes(thumb, Convert.FromBase64String(WebUtility.UrlDecode(Cadena(dato("data")))))
            Return "OK"
        End If
        Agregar("megusta.json", dato)
        Return If(thumb IsNot Nothing AndAlso Not File.Exists(thumb), "thumb", "OK")
    End Function

    ''' <summary>
    ''' The survey of encuesta.json, or null when there is none or the user answered it.
    ''' </summary>
    Private Shared Function EncuestaPendiente(usuario As String) As String
        Dim encuesta As JsonNode = Leer("encuesta.json")
        If encuesta Is Nothing Then Return "null"
        Dim respuestas As JsonArray = If(Leer("encuesta_respuestas.json"), New JsonArray).AsArray()
        If respuestas.Any(Function(r) Cadena(r("Usuario")) = usuario AndAlso r("IdEncuesta").ToJsonString() = encuesta("Id").ToJsonString()) Then Return "null"
        Return encuesta.ToJsonString()
    End Function

    ''' <summary>
    ''' descargas/version.json with, when its installer is there, that file's MD5 for both builds
    ''' (one installer serves both).
    ''' </summary>
    Private Shared Function UltimaVersion() As JsonNode
        Dim version As JsonNode = Leer(Path.Combine("descargas", "version.json"))
        If version Is Nothing Then Return Nothing
        Dim instalador As String = Path.Combine(Carpeta, "descargas", Path.GetFileName(Cadena(version("FileName"))))
        If File.Exists(instalador) Then
            Dim md5 As String = Convert.ToHexStringLower(System.Security.Cryptography.MD5.HashData(File.ReadAllBytes(instalador)))
            version("MD5_x64") = md5
            version("MD5_x86") = md5
        End If
        Return version
    End Function

    ''' <summary>
    ''' The program's home page: the newest version and its download, and the changes.
    ''' </summary>
    Private Shared Function PaginaInicio() As String
        Dim version As JsonNode = UltimaVersion()
        Dim html As New StringBuilder("<!DOCTYPE html><html><head><meta charset=""utf-8""><title>BririLio</title></head><body><h1>BririLio</h1>")
        If version IsNot Nothing Then
            Dim archivo As String = WebUtility.HtmlEncode(Cadena(version("FileName")))
            html.Append("<p>Última versión: " & WebUtility.HtmlEncode(Cadena(version("Version"))) &
                        " &mdash; <a href=""descargas/" & archivo & """>" & archivo & "</a></p>")
        End If
        html.Append("<p><a href=""cambios?lang=es"">Cambios</a></p></body></html>")
        Return html.ToString()
    End Function

    ''' <summary>
    ''' CambiosWindow appends "?rnd=..." after "?lang=xx", so the language ends at the next "?".
    ''' </summary>
    Private Shared Function PaginaCambios(lang As String) As Byte()
        Dim idioma As String = If(lang, "es").Split("?"c)(0)
        For Each archivo In {Path.GetFileName(idioma) & ".html", "es.html"}
            Dim ruta As String = Path.Combine(Carpeta, "cambios", archivo)
            If File.Exists(ruta) Then Return File.ReadAllBytes(ruta)
        Next
        Return Nothing
    End Function

    Private Shared Function Agregar(archivo As String, dato As JsonNode) As String
        Dim lista As JsonArray = If(Leer(archivo), New JsonArray).AsArray()
        lista.Add(dato)
        Guardar(archivo, lista)
        Return "OK"
    End Function

    Private Shared Function Leer(archivo As String) As JsonNode
        Dim ruta As String = Path.Combine(Carpeta, archivo)
        If Not File.Exists(ruta) Then Return Nothing
        Return JsonNode.Parse(File.ReadAllText(ruta))
    End Function

    Private Shared Sub Guardar(archivo As String, nodo As JsonNode)
        File.WriteAllText(Path.Combine(Carpeta, archivo), nodo.ToJsonString())
    End Sub

    Private Shared Function Cadena(nodo As JsonNode) As String
        Return nodo?.GetValue(Of String)()
    End Function

    Private Shared Function Texto(s As String) As Byte()
        If s Is Nothing Then Return Nothing
        Return Encoding.UTF8.GetBytes(s)
    End Function

End Class
