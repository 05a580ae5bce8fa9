' Warms an image by scaling its color channels through an ImageSharp color matrix, and tags the
' filtered output file with the "_blue" suffix using the naming helpers inherited from IFilter.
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

Public Class BlueLightFilter
	Inherits IFilter


	Protected Overrides Function GetSufijoFiltro() As String
		Return "_blue"
	End Function

	Friend Overrides Function GetFilterAction() As Action(Of IImageProcessingContext)
		Return Sub(ctx)

				   ' Red is multiplied by 1.25, green by 1.15 and blue by 0.75, with no
				   ' cross-channel terms, so a blue value of 0.8 becomes 0.6; M44 = 1 leaves alpha
				   ' unchanged.
				   Dim colorMatrix As New ColorMatrix() With {.M11 = 1.25, .M22 = 1.15, .M33 = 0.75, .M44 = 1}
				   ctx.Filter(colorMatrix)

			   End Sub
	End Function

End Class
