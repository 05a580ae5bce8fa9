''' <summary>
''' A list of page entries that the constructor fills; the order they are added, INICIO first and
''' ACERCA_DE last, is the order callers iterate.
''' </summary>
Public Class ControlPagesData
	Inherits List(Of PaginaEnum.Pagina)

	Public Sub New()
		MyBase.New
		Me.Add(PaginaEnum.INICIO)
		Me.Add(PaginaEnum.CATEGORIAS)
		Me.Add(PaginaEnum.LISTAS)
		Me.Add(PaginaEnum.HISTORIAL)
		Me.Add(PaginaEnum.FAVORITOS)
		Me.Add(PaginaEnum.LISTA_NEGRA)
		Me.Add(PaginaEnum.CONFIGURACION_IMAGEN)
		Me.Add(PaginaEnum.CONFIGURACION_GENERAL)
		Me.Add(PaginaEnum.ACERCA_DE)
	End Sub
End Class
