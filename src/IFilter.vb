' Abstract base for image filters. Each subclass supplies an ImageSharp processing action and a
' file-name suffix. The base uses that suffix to build filtered file names and to recognise them.
' nivel and GetNiveles let subclasses expose levels, but the base version returns Nothing.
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

Public MustInherit Class IFilter
	Protected nivel As NivelFiltro

	Public Overridable Function GetNiveles() As List(Of NivelFiltro)
		Return Nothing
	End Function

	Friend MustOverride Function GetFilterAction() As Action(Of IImageProcessingContext)
	Protected MustOverride Function GetSufijoFiltro() As String


	Public Overridable Function AplicarNombre(nombre As String) As String
		' Inserts the suffix before the last dot, so "a.b.jpg" with "_blue" becomes
		' "a.b_blue.jpg"; a name with no dot makes LastIndexOf return -1 and Substring throw.
		nombre = nombre.Substring(0, nombre.LastIndexOf(".")) & GetSufijoFiltro() & nombre.Substring(nombre.LastIndexOf("."))
		Return nombre
	End Function

	Public Overridable Function EsImagenFiltrada(archivo As String) As Boolean
		' Checks for the suffix followed by the file's own extension, so "x_blue.jpg" matches
		' "_blue.jpg"; a name with no dot throws here too.
		Return archivo.EndsWith(GetSufijoFiltro() & archivo.Substring(archivo.LastIndexOf(".")))
	End Function

End Class
