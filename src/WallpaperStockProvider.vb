''' <summary>
''' Supplies random wallpapers scraped from the WallpaperStock site to the provider framework.
''' InicializarCategorias maps twenty site category pages to the app's categories. On each attempt,
''' GetFondoAleatorio calls ObtenerUrlFondo to pick a random listing page and wallpaper link, then
''' ObtenerResoluciones to read that wallpaper's size options, then ObtenerMejorResolucion to choose
''' one. Category pages go through GetDocumentFromCacheOrUrl under keys built from GetNombre, the
''' category Id and the page number, while subpages and wallpaper pages are fetched directly. Page
''' counts found while scraping are fed to RANDOM_CATEGORIA_STRATEGY, and page and item choices come
''' from RANDOM_STRATEGY.
''' </summary>
Public Class WallpaperStockProvider
    Inherits AbstractProvider

    ''' <summary>
    ''' Base address: category paths and wallpaper hrefs are appended to it, and it is stripped back
    ''' out of resolution URLs so they stay relative.
    ''' </summary>
    Private URL As String = "https://wallpaperstock.net"
    ''' <summary>
    ''' Wallpapers counted per listing page when reporting a category's size to
    ''' RANDOM_CATEGORIA_STRATEGY; a category with 7 pages is reported as 70.
    ''' </summary>
    Private CANTIDAD_POR_PAGINA As Integer = 10

    Public Overrides Sub InicializarCategorias()
        ' CatList is rebuilt from scratch, so calling this again doesn't duplicate entries; each
        ' entry pairs a numeric Id, also used in cache keys, with a relative listing page and an
        ' app category.
        CatList = New List(Of CategoriaProvider)
        CatList.Add(New CategoriaProvider(1, Languages.Categorias.Cat_3D, "3d-wallpapers_3.html", CategoriasEnum._3D, Me))
        CatList.Add(New CategoriaProvider(2, Languages.Categorias.Cat_Aviones, "aircrafts-planes-wallpapers_18.html", CategoriasEnum.Aviones, Me))
        CatList.Add(New CategoriaProvider(3, Languages.Categorias.Cat_Animales, "animals-wallpapers_5.html", CategoriasEnum.Animales, Me))
        CatList.Add(New CategoriaProvider(4, Languages.Categorias.Cat_Anime, "anime-animated-wallpapers_17.html", CategoriasEnum.Anime, Me))
        CatList.Add(New CategoriaProvider(5, Languages.Categorias.Cat_Calendarios, "calendars-wallpapers_31.html", CategoriasEnum.Calendarios, Me))
        CatList.Add(New CategoriaProvider(6, Languages.Categorias.Cat_Autos, "cars-wallpapers_2.html", CategoriasEnum.Autos, Me))
        CatList.Add(New CategoriaProvider(7, Languages.Categorias.Cat_Computadoras, "computers-wallpapers_16.html", CategoriasEnum.Computadoras, Me))
        CatList.Add(New CategoriaProvider(8, Languages.Categorias.Cat_CelebridadesFemeninas, "female-celebrities-wallpapers_12.html", CategoriasEnum.CelebridadesFemeninas, Me))
        CatList.Add(New CategoriaProvider(9, Languages.Categorias.Cat_Juegos, "games-wallpapers_8.html", CategoriasEnum.Juegos, Me))
        CatList.Add(New CategoriaProvider(10, Languages.Categorias.Cat_Celebraciones, "holidays-wallpapers_9.html", CategoriasEnum.Celebraciones, Me))
        CatList.Add(New CategoriaProvider(11, Languages.Categorias.Cat_Chicas, "hot-babes-sexy-girls-wallpapers_15.html", CategoriasEnum.Chicas, Me))
        CatList.Add(New CategoriaProvider(12, Languages.Categorias.Cat_CelebridadesMasculinas, "male-celebrities-wallpapers_22.html", CategoriasEnum.CelebridadesMasculinas, Me))
        CatList.Add(New CategoriaProvider(13, Languages.Categorias.Cat_MotosYBicicletas, "motorcycles-wallpapers_20.html", CategoriasEnum.Motos_Y_Bicicletas, Me))
        CatList.Add(New CategoriaProvider(14, Languages.Categorias.Cat_Peliculas, "movies-wallpapers_14.html", CategoriasEnum.Peliculas, Me))
        CatList.Add(New CategoriaProvider(15, Languages.Categorias.Cat_Musica, "music-wallpapers_21.html", CategoriasEnum.Musica, Me))
        CatList.Add(New CategoriaProvider(16, Languages.Categorias.Cat_Naturaleza, "nature-wallpapers_1.html", CategoriasEnum.Naturaleza, Me))
        CatList.Add(New CategoriaProvider(17, Languages.Categorias.Cat_Deportes, "sports-wallpapers_11.html", CategoriasEnum.Deportes, Me))
        CatList.Add(New CategoriaProvider(18, Languages.Categorias.Cat_TVSeries, "tv-shows-wallpapers_33.html", CategoriasEnum.TV_Series, Me))
        CatList.Add(New CategoriaProvider(19, Languages.Categorias.Cat_MundoYCiudades, "world-wallpapers_19.html", CategoriasEnum.Mundo_Y_Ciudades, Me))
        CatList.Add(New CategoriaProvider(20, Languages.Categorias.Cat_Otros, "other-wallpapers_10.html", CategoriasEnum.Otros, Me))
    End Sub

    Public Overrides Function GetFondoAleatorio(categoria As CategoriaProvider) As CambioFondoResult
        Dim result As New CambioFondoResult()
        Dim mejorResolucion As Resolucion = Nothing
        Dim intento As Integer = 0

        Dim fondo As Wallpaper = Nothing
        ' Each attempt picks a fresh random page and wallpaper, stopping once a resolution is
        ' found; if CONFIG.ReintentosFondo is 0 the body never runs and NO_HAY_RESOLUCION is
        ' returned.
        Do While mejorResolucion Is Nothing And intento < CONFIG.ReintentosFondo
            Dim categoriaUrl = URL + "/" + categoria.URL
            Dim urlPagina = ObtenerUrlFondo(categoria, categoriaUrl)
            Dim resoluciones = ObtenerResoluciones(urlPagina)
            mejorResolucion = ObtenerMejorResolucion(resoluciones)
            intento += 1
        Loop

        If Not mejorResolucion Is Nothing Then
            fondo = New Wallpaper(Me, categoria.Categoria, Nothing, mejorResolucion.Url, mejorResolucion.Alto, mejorResolucion.Ancho)
            ' A blacklisted wallpaper restarts the whole search with a new attempt counter, and
            ' that recursive result is returned as it stands.
            If EstaEnListaNegra(fondo) Then
                Return GetFondoAleatorio(categoria)
            End If
            DescargarFondo(fondo)
        Else
            result.Resultado = CambioFondoResult.NO_HAY_RESOLUCION
            Return result
        End If

        ' A LocalUrl still Nothing after DescargarFondo is reported as NO_ESTABLECIDO with no
        ' Fondo; otherwise the wallpaper is returned as ESTABLECIDO.
        If fondo.LocalUrl Is Nothing Then
            result.Resultado = CambioFondoResult.NO_ESTABLECIDO
        Else
            result.Resultado = CambioFondoResult.ESTABLECIDO
            result.Fondo = fondo
        End If
        Return result
    End Function

    ''' <summary>
    ''' Returns the href of one randomly chosen wallpaper in the category, going through an optional
    ''' random subpage, then a random listing page, then a random tile on that page.
    ''' </summary>
    Private Function ObtenerUrlFondo(categoria As CategoriaProvider, categoriaUrl As String) As String
        Dim r As New Random()
        Dim doc = GetDocumentFromCacheOrUrl($"{GetNombre()}_{categoria.Id}.json", categoriaUrl)
        Dim isUnicaPagina As Boolean = False
        Dim urlAux As String = Nothing
        Dim nodosImagen = GetByClass(doc.DocumentNode, "image")
        ' A category page with no image tiles is treated as a list of subpages: one link from the
        ' first "open" block is chosen at random and loaded without the cache, and such subpages
        ' don't update the category size.
        If nodosImagen Is Nothing OrElse nodosImagen.Count = 0 Then
            Dim open = GetByClass(doc.DocumentNode, "open")
            If (Not open Is Nothing And open.Count > 0) Then
                Dim subpaginas = open(0).Descendants("a")
                Dim index = r.Next(0, subpaginas.Count)
                urlAux = URL + subpaginas(index).Attributes("href").Value
                doc = GetDocumentByUrl(urlAux)
                isUnicaPagina = True
            End If
        End If

        Dim numerosPaginas = GetByClass(doc.DocumentNode, "pagination")
        Dim enlacesPaginacion As IEnumerable(Of HtmlAgilityPack.HtmlNode)
        If numerosPaginas.Count > 0 Then
            enlacesPaginacion = numerosPaginas.Last.Descendants("a")
        Else
            enlacesPaginacion = Nothing
        End If


        Dim paginaElegida As Integer
        ' The page count comes from the text of the second-to-last link in the last pagination
        ' block; with no pagination or fewer than two links the category is treated as one page.
        If numerosPaginas.Count = 0 OrElse enlacesPaginacion Is Nothing OrElse enlacesPaginacion.Count < 2 Then
            paginaElegida = 1 ' En el caso que solo sea 1 página de momento devolvamos 1
            If Not isUnicaPagina Then RANDOM_CATEGORIA_STRATEGY.ActualizarValoresProveedor(categoria, CANTIDAD_POR_PAGINA)
        Else
            Dim paginas As Integer = enlacesPaginacion(enlacesPaginacion.Count - 2).InnerText
            If Not isUnicaPagina Then RANDOM_CATEGORIA_STRATEGY.ActualizarValoresProveedor(categoria, CANTIDAD_POR_PAGINA * paginas)
            paginaElegida = RANDOM_STRATEGY.ObtenerPagina(categoria.Provider, categoria.Id, paginas, True)
        End If

        ' Every underscore in the URL gets the page marker, so "nature-wallpapers_1.html" with
        ' page 3 becomes "nature-wallpapers_p3_1.html".
        If isUnicaPagina Then
            doc = GetDocumentByUrl(urlAux.Replace("_", $"_p{paginaElegida}_"))
        Else
            doc = GetDocumentFromCacheOrUrl($"{GetNombre()}_{categoria.Id}_{paginaElegida}.json", categoriaUrl.Replace("_", $"_p{paginaElegida}_"))
        End If
        Dim fondos As IEnumerable(Of HtmlAgilityPack.HtmlNode) = GetByClass(doc.DocumentNode, "image")
        ' The index from ObtenerAleatorio selects a tile on the chosen page, and the first anchor
        ' inside that tile gives the returned href.
        Dim numeroFondo = RANDOM_STRATEGY.ObtenerAleatorio(Me, categoria.Id, paginaElegida, fondos.Count, False, True)
        Dim links = fondos(numeroFondo).Descendants("a")
        Return links(0).Attributes("href").Value()
    End Function

    ''' <summary>
    ''' Reads the first "resolutions" block of the wallpaper page and turns each link into a
    ''' Resolucion with a width, a height and an image path.
    ''' </summary>
    Private Function ObtenerResoluciones(fondoUrl As String) As List(Of Resolucion)
        Dim resoluciones As New List(Of Resolucion)

        Dim doc = GetDocumentByUrl(URL + fondoUrl)
        Dim resoluciones_links = GetByClass(doc.DocumentNode, "resolutions")(0).Descendants("a")
        For Each enlace In resoluciones_links
            Dim regex As New Text.RegularExpressions.Regex("[0-9]*x[0-9]*")
            Dim href As String = enlace.Attributes("href").Value
            Dim coincidencias As Text.RegularExpressions.MatchCollection = regex.Matches(href)
            ' The pattern matches any "x" with optional digits around it, so the last match is
            ' taken as the size; an href ending in "_1920x1080.html" gives Ancho 1920 and Alto
            ' 1080.
            Dim coincidencia = coincidencias(coincidencias.Count - 1)
            Dim resolucion As New Resolucion
            resolucion.Ancho = coincidencia.Value.Split("x")(0)
            resolucion.Alto = coincidencia.Value.Split("x")(1)
            resolucion.Url = href.Replace("_wallpapers", "-wallpapers").Replace(".html", ".jpg")
            ' Limpiamos la url para poder volver a tener las url en bruto y que después 
            ' se pueda formatear al formato deseado
            Dim regex2 As New Text.RegularExpressions.Regex("_[0-9]*\.jpg")
            ' Prefixing "https:" and then removing URL leaves a site-relative path when the href
            ' begins with "//wallpaperstock.net"; other hrefs keep whatever prefix results.
            resolucion.Url = "https:" + regex2.Replace(resolucion.Url, ".jpg")
            resolucion.Url = resolucion.Url.Replace(URL, "")
            resoluciones.Add(resolucion)
        Next

        Return resoluciones
    End Function

    ''' <summary>
    ''' Also forms the prefix of this provider's cache file names.
    ''' </summary>
    Public Overrides Function GetNombre() As String
        Return "WallpaperStock"
    End Function

    Public Overrides Function GetUrl() As String
        Return URL
    End Function

    Public Overrides Function GetDownloadUrl() As String
        Return URL
    End Function

    Public Overrides Function GetNombreFondo(url As String) As String
        Return NombreCortoUrl(url)
    End Function

    Public Overrides Function GetUrlsLink(fondo As Wallpaper) As List(Of Link)
        ' Always a single link to the site's base address, whatever the wallpaper.
        Return New List(Of Link) From {New Link(URL, "WallpaperStock")}
    End Function

    Public Overrides Function HasLinkUrl(fondo As Wallpaper) As Boolean
        Return True
    End Function

End Class
