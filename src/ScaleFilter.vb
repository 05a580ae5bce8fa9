' Resizes an image toward the current screen size with bicubic sampling, without changing any file
' names: the suffix is empty, AplicarNombre returns the name unchanged and EsImagenFiltrada always
' returns False. The action reads the current image size, gets a target from getDestSize, and lets
' ResizeMode.Max fit the image within that target while keeping its aspect ratio.
Imports SixLabors.ImageSharp
Imports SixLabors.ImageSharp.Processing
Imports SixLabors.ImageSharp.ColorSpaces
Imports SixLabors.ImageSharp.Formats.Gif
Imports SixLabors.ImageSharp.Formats.Jpeg
Imports SixLabors.ImageSharp.Formats.Png
Imports SixLabors.ImageSharp.Formats.Webp
Imports SixLabors.ImageSharp.Metadata.Profiles.Icc
Imports SixLabors.ImageSharp.Advanced
Imports SixLabors.ImageSharp.Dithering
Imports SixLabors.ImageSharp.Processing.Processors.Dithering

Public Class ScaleFilter
	Inherits IFilter


	Protected Overrides Function GetSufijoFiltro() As String
		Return ""
	End Function

	Friend Overrides Function GetFilterAction() As Action(Of IImageProcessingContext)

		Return Sub(ctx)

				   Dim destSize As Size = getDestSize(ctx.GetCurrentSize())
				   ctx.Resize(New ResizeOptions() With {
						.Mode = ResizeMode.Max,
						.Size = destSize,
						.Sampler = KnownResamplers.Bicubic
					})

			   End Sub
	End Function

	Public Overrides Function AplicarNombre(nombre As String) As String
		Return nombre
	End Function

	Public Overrides Function EsImagenFiltrada(archivo As String) As Boolean
		Return False
	End Function

	''' <summary>
	''' Divides by the smaller size ratio so both sides reach at least the screen size: 4000x2000 on
	''' 1920x1080 gives ratios 1.85 and 2.08, so the target is 2160x1080.
	''' </summary>
	Private Function getDestSize(imgSize As Size) As Size
		Dim screenSize = DevWilson.ScreenSize.GetScreenSize
		Dim modifySize As New Size
		Dim porcRto As Single = imgSize.Height / screenSize.Height
		Dim porcRtoW As Single = imgSize.Width / screenSize.Width

		If porcRto > porcRtoW Then
			modifySize.Width = screenSize.Width
			modifySize.Height = CInt(imgSize.Height / porcRtoW)
		Else

			modifySize.Height = screenSize.Height
			modifySize.Width = CInt(imgSize.Width / porcRto)
		End If

		Return modifySize

	End Function

End Class
