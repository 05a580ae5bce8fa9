''' <summary>
''' The user's settings, stored in CONFIG_FILE and carried by DatosSync. The initial values are
''' those of a first start.
''' </summary>
Public Class Configuracion
    Public UsarCategorias As Boolean = True
    Public Categorias As New List(Of Categoria) From {CategoriasEnum.Naturaleza, CategoriasEnum.Animales, CategoriasEnum.Mundo_Y_Ciudades}
    Public Proveedores As New List(Of String) From {"WallpaperStock"}
    Public ListasActuales As New List(Of MiLista)
    Public MostrarCategoriasOcultas, MostrarContenidoHot, PermitirResolucionesMenores As Boolean
    Public ProporcionPermitida As OpcionProporcionEnum = OpcionProporcionEnum.Parecida
    Public AjustePantalla As AjusteEnum = AjusteEnum.Inteligente
    Public EscaladoInterno, DifuminadoBordes, AumentarContraste, AumentarSaturacion, AumentarEnfocado, ModoNocturno As Boolean
    Public ModoNocturnoDesde As String = "22:00"
    Public ModoNocturnoHasta As String = "07:00"
    Public ReintentosFondo As Integer = 3
    Public Tema As String = TemaEnum.Sistema.Id
    Public SyncId As Integer
    Public UsuarioUUID As String = Guid.NewGuid().ToString()
    Public Usuario As String
    Public CarpetaAlmacenamiento As String = CONFIG_DIR & "Fondos"
    Public ActualizarAutomaticamente As Boolean
    ''' <summary>
    ''' The version that ran last; Nothing before the first start.
    ''' </summary>
    Public UltimaVersion As String
End Class
