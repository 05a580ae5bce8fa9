''' <summary>
''' Named list of wallpapers in which Fondos starts empty, EsMia True and Compartiendo False;
''' ToString shows the name with the item count, for example "Trip (3)".
''' </summary>
Public Class MiLista
	Public Nombre As String
	Public Fondos As New List(Of Wallpaper)
	Public EsMia As Boolean = True
	Public UUID As String
	Public Compartiendo As Boolean = False

	Public Overrides Function ToString() As String
		Return Me.Nombre & " (" & Me.Fondos.Count & ")"
	End Function
End Class
