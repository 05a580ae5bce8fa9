' Produces a filtered copy of a wallpaper image according to CONFIG: optional scaling, night-time
' brightness and blue-light filters or else contrast and saturation, sharpening, and a blurred
' border when the image's aspect ratio differs from the screen's. AplicarFiltros derives the
' output name from the active filters, reuses that file if it already exists, and otherwise loads
' the image with ImageSharp, mutates it filter by filter and saves it beside the original.
Imports DevWilson
Imports SixLabors.ImageSharp
Imports SixLabors.ImageSharp.Processing

Public Class FilterManager

    Public Function AplicarFiltros(fondo As String) As String
        Dim filtrosAAplicar As List(Of IFilter) = ObtenerFiltrosAAplicar()
        ' With no filter and no blur to do, the original path is returned without touching the file.
        If filtrosAAplicar.Count = 0 AndAlso Not DebeDifuminar(fondo) Then Return fondo

        ' Each active filter transforms the short file name in turn, so the same filter set always
        ' maps to the same output file.
        Dim newName As String = NombreCorto(fondo)
        For Each filtro In filtrosAAplicar
            newName = filtro.AplicarNombre(newName)
        Next
        ' The blur marker goes before the extension, for example foto.jpg becomes foto_difu.jpg.
        If DebeDifuminar(fondo) Then
            newName = newName.Substring(0, newName.LastIndexOf(".")) & "_difu" & newName.Substring(newName.LastIndexOf("."))
        End If


        Dim fondoConFiltros As String = fondo.Replace(NombreCorto(fondo), newName)
        ' An existing file with that name counts as already processed, which skips the costly load
        ' and save.
        If FileIO.FileSystem.FileExists(fondoConFiltros) Then
            LOGGER.SaveDebugLog("No es necesario aplicar el filtro, el archivo ya existe " & NombreCorto(fondoConFiltros))
            Return fondoConFiltros
        End If

        Using fileStream = System.IO.File.OpenRead(fondo)
            Dim img As Image = SixLabors.ImageSharp.Image.Load(fileStream)
            Try
                For Each filtro In filtrosAAplicar
                    img.Mutate(filtro.GetFilterAction())
                Next

                ' This step checks only the setting; RealizarAjusteConDifuminado itself returns
                ' the image untouched when the aspect ratios already match.
                If CONFIG.DifuminadoBordes Then
                    img = RealizarAjusteConDifuminado(img)
                End If

                img.Save(fondoConFiltros)
            Finally
                img.Dispose()
            End Try
            fileStream.Close()
        End Using

        ' Releases ImageSharp's pooled buffers and forces a collection so large decoded images do
        ' not keep memory held.
        SixLabors.ImageSharp.Configuration.Default.MemoryAllocator.ReleaseRetainedResources()
        GC.Collect()

        Return fondoConFiltros
    End Function

    Private Function ObtenerFiltrosAAplicar() As List(Of IFilter)
        Dim filtros As New List(Of IFilter)
        If CONFIG.EscaladoInterno Then
            filtros.Add(New ScaleFilter())
        End If

        ' At night the brightness and blue-light filters replace contrast and saturation; scaling
        ' and sharpening apply either way.
        If CONFIG.ModoNocturno AndAlso EsHorarioNocturno() Then
            filtros.Add(New BrightnessFilter())
            filtros.Add(New BlueLightFilter())

        Else
            If CONFIG.AumentarContraste Then
                filtros.Add(New ContrastFilter())
            End If

            If CONFIG.AumentarSaturacion Then
                filtros.Add(New SaturationFilter())
            End If
        End If

        If CONFIG.AumentarEnfocado Then
            filtros.Add(New SharpenFilter())
        End If
        Return filtros
    End Function

    Friend Function EsImagenFiltrada(path As String)
        Dim filtrosAAplicar As List(Of IFilter) = ObtenerFiltrosAAplicar()
        For Each filtro In filtrosAAplicar
            If filtro.EsImagenFiltrada(path) Then Return True
        Next
        Return False
    End Function

    Private Function EsHorarioNocturno() As Boolean
        Dim nocturnoDesde As DateTime = DateTime.ParseExact(CONFIG.ModoNocturnoDesde, "HH:mm", System.Globalization.CultureInfo.InvariantCulture)
        Dim nocturnoHasta As DateTime = DateTime.ParseExact(CONFIG.ModoNocturnoHasta, "HH:mm", System.Globalization.CultureInfo.InvariantCulture)
        ' ParseExact gives both bounds today's date, and a start hour greater than the end hour
        ' means the window crosses midnight. For 22:00 to 06:00 the end moves to tomorrow 06:00;
        ' if it is now 03:00, before today's 06:00, both bounds move back a day to yesterday 22:00
        ' and today 06:00, which contains 03:00.
        If CONFIG.ModoNocturnoDesde.Split(":")(0) > CONFIG.ModoNocturnoHasta.Split(":")(0) Then
            nocturnoHasta = nocturnoHasta.AddDays(1)
            If DateTime.Now < nocturnoHasta.AddDays(-1) Then
                nocturnoDesde = nocturnoDesde.AddDays(-1)
                nocturnoHasta = nocturnoHasta.AddDays(-1)
            End If
        End If

        Dim ahora As DateTime = DateTime.Now
        Return (ahora.CompareTo(nocturnoDesde) >= 0) And (ahora.CompareTo(nocturnoHasta) <= 0)
    End Function

    Private Function DebeDifuminar(fondo As String) As Boolean
        Dim sizeWall As System.Drawing.Size = DevWilson.ImageHeader.GetDimensions(fondo)
        ' Aspect ratios are compared as floating-point quotients: on a 1920x1080 screen, 1.777...
        ' against a 1000x1000 image's 1 means the border blur is needed.
        Return CONFIG.DifuminadoBordes And (SCREEN_WIDTH / SCREEN_HEIGHT <> sizeWall.Width / sizeWall.Height)
    End Function

#Region "Ajuste y Difuminado"
    Private Function RealizarAjusteConDifuminado(imagen As Image)
        If SCREEN_WIDTH / SCREEN_HEIGHT <> imagen.Width / imagen.Height Then
            ' Clone leaves imagen unchanged while the copy is blurred and cropped from its
            ' top-left corner to at most the screen size, forming the background.
            Dim imgAjustadaDifuminadaClonada As Image = imagen.Clone(Sub(ctx)
                                                                         ctx.GaussianBlur(10)
                                                                         Dim cropWidth As Integer = IIf(SCREEN_WIDTH > imagen.Width, imagen.Width, SCREEN_WIDTH)
                                                                         Dim cropHeight As Integer = IIf(SCREEN_HEIGHT > imagen.Height, imagen.Height, SCREEN_HEIGHT)
                                                                         ctx.Crop(cropWidth, cropHeight)

                                                                         ' The original is then shrunk to fit within the
                                                                         ' screen and drawn centered on the blurred
                                                                         ' background; posX and posY are half the leftover
                                                                         ' space on each axis.
                                                                         imagen.Mutate(GetAccionEscaladoMin())
                                                                         Dim posX As Integer = (cropWidth - imagen.Width) / 2
                                                                         Dim posY As Integer = (cropHeight - imagen.Height) / 2
                                                                         ctx.DrawImage(imagen, New Point(posX, posY), 1.0F)
                                                                     End Sub)

            ' The input image is disposed here, so callers must use only the returned image, as
            ' AplicarFiltros does by reassigning img.
            imagen.Dispose()

            Return imgAjustadaDifuminadaClonada
        End If

        Return imagen
    End Function

    Private Function GetAccionEscaladoMin() As Action(Of SixLabors.ImageSharp.Processing.IImageProcessingContext)
        Return Sub(ctx As SixLabors.ImageSharp.Processing.IImageProcessingContext)
                   Dim destSize As Size = getDestSizeMin(ctx.GetCurrentSize)

                   Dim resizeOpt = New ResizeOptions()
                   resizeOpt.Mode = ResizeMode.Min
                   resizeOpt.Size = destSize
                   resizeOpt.Sampler = KnownResamplers.Bicubic

                   ctx.Resize(resizeOpt)
               End Sub
    End Function

    Private Function getDestSizeMin(imgSize As SixLabors.ImageSharp.Size) As Size
        Dim tamPantalla As System.Drawing.Size = ScreenSize.GetScreenSize
        Dim destSize As New SixLabors.ImageSharp.Size

        Dim hRatio As Single = imgSize.Height * 1 / tamPantalla.Height
        Dim wRatio As Single = imgSize.Width * 1 / tamPantalla.Width

        ' The larger ratio decides which side fills the screen: a 1000x1000 image on 1920x1080
        ' gives hRatio 0.926 and wRatio 0.521, so height becomes 1080 and width 1000 / 0.926 =
        ' 1080.
        If hRatio > wRatio Then
            destSize.Height = tamPantalla.Height
            destSize.Width = CInt(imgSize.Width / hRatio)
        Else
            destSize.Width = tamPantalla.Width
            destSize.Height = CInt(imgSize.Height / wRatio)
        End If

        Return destSize
    End Function
#End Region
End Class
