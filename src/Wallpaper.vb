' Wallpaper record whose identity is a string key built from the provider name, the category id,
' and either the remote URL or, when that is Nothing, the short name of the original local path.
' Equals and GetHashCode both use this key, so hashed collections treat records with matching keys
' as one entry. Provider is left out of JSON, while the full constructor fills ProviderName from
' it. Thumbnail paths point to a thumbs folder next to LocalUrl.
Imports System.Text.Json
Imports System.Text.Json.Serialization

Public Class Wallpaper

	<JsonIgnore>
	Public Provider As IProvider
	Public ProviderName As String
	Public Categoria As Categoria
	Public LocalUrl As String
	Public LocalUrlOriginal As String
	Public RemoteUrl As String
	Public Height As Integer
	Public Width As Integer

	Sub New()

	End Sub

	Sub New(Provider As IProvider, Categoria As Categoria, LocalUrl As String, RemoteUrl As String, Height As Integer, Width As Integer)
		Me.Provider = Provider
		Me.Categoria = Categoria
		Me.LocalUrl = LocalUrl
		Me.LocalUrlOriginal = LocalUrl
		Me.RemoteUrl = RemoteUrl
		Me.Height = Height
		Me.Width = Width
		Me.ProviderName = Provider.GetNombre()
	End Sub

	Public Overrides Function Equals(obj As Object) As Boolean

		If Not TypeOf obj Is Wallpaper Then Return False
		Return ObtenerKey(Me) = ObtenerKey(CType(obj, Wallpaper))

	End Function

	Public Overrides Function GetHashCode() As Integer
		Return ObtenerKey(Me).GetHashCode()
	End Function

	Public Function ThumbnailUrl() As String
		Return ThumbnailPath() + Funciones.NombreCorto(LocalUrl)
	End Function

	Public Function ThumbnailPath() As String
		Return Me.LocalUrl.Replace(Funciones.NombreCorto(LocalUrl), "") + "thumbs\"
	End Function

	Private Function ObtenerKey(obj As Wallpaper) As String
		Try
			If obj.RemoteUrl Is Nothing Then
				Return obj.ProviderName & "_" & obj.Categoria.Id & "_" & Funciones.NombreCorto(obj.LocalUrlOriginal)
			Else
				Return obj.ProviderName & "_" & obj.Categoria.Id & "_" & obj.RemoteUrl
			End If

		Catch ex As Exception
			' Logs the record as JSON before rethrowing, for example when Categoria is Nothing and
			' reading Id fails.
			Funciones.LOGGER.SaveDebugLog("ERROR CON OBJETO:" & JsonSerializer.Serialize(obj, Funciones.JSON_OPTIONS))
			Throw
		End Try
	End Function
End Class
