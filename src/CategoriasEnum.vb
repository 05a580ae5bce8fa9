Imports BririLio.Languages

''' <summary>
''' The category catalogue of this version. The providers register their CategoriaProvider entries
''' in these shared instances.
''' </summary>
Public Class CategoriasEnum
    Public Shared _3D As New Categoria(1, Categorias.Cat_3D)
    Public Shared Aviones As New Categoria(2, Categorias.Cat_Aviones)
    Public Shared Animales As New Categoria(3, Categorias.Cat_Animales)
    Public Shared Anime As New Categoria(4, Categorias.Cat_Anime)
    Public Shared Calendarios As New Categoria(5, Categorias.Cat_Calendarios)
    Public Shared Autos As New Categoria(6, Categorias.Cat_Autos)
    Public Shared Computadoras As New Categoria(7, Categorias.Cat_Computadoras)
    Public Shared CelebridadesFemeninas As New Categoria(8, Categorias.Cat_CelebridadesFemeninas)
    Public Shared Juegos As New Categoria(9, Categorias.Cat_Juegos)
    Public Shared Celebraciones As New Categoria(10, Categorias.Cat_Celebraciones)
    Public Shared Chicas As New Categoria(11, Categorias.Cat_Chicas)
    Public Shared CelebridadesMasculinas As New Categoria(12, Categorias.Cat_CelebridadesMasculinas)
    Public Shared Motos_Y_Bicicletas As New Categoria(13, Categorias.Cat_MotosYBicicletas)
    Public Shared Peliculas As New Categoria(14, Categorias.Cat_Peliculas)
    Public Shared Musica As New Categoria(15, Categorias.Cat_Musica)
    Public Shared Naturaleza As New Categoria(16, Categorias.Cat_Naturaleza)
    Public Shared Deportes As New Categoria(17, Categorias.Cat_Deportes)
    Public Shared TV_Series As New Categoria(18, Categorias.Cat_TVSeries)
    Public Shared Mundo_Y_Ciudades As New Categoria(19, Categorias.Cat_MundoYCiudades)
    Public Shared Otros As New Categoria(20, Categorias.Cat_Otros)
    ''' <summary>
    ''' Wallpapers of an older version's offline mode; no provider serves it, so it is kept out of
    ''' the choices as super-hidden.
    ''' </summary>
    Public Shared Offline As New Categoria(21, Categorias.Cat_Offline, True, True)

    Private Shared Function GetAll() As List(Of Categoria)
        Return New List(Of Categoria) From {_3D, Aviones, Animales, Anime, Calendarios, Autos, Computadoras, CelebridadesFemeninas, Juegos, Celebraciones,
            Chicas, CelebridadesMasculinas, Motos_Y_Bicicletas, Peliculas, Musica, Naturaleza, Deportes, TV_Series, Mundo_Y_Ciudades, Otros, Offline}
    End Function

    ''' <summary>
    ''' The top-level categories; hidden and super-hidden ones only when asked.
    ''' </summary>
    Public Shared Function GetPrincipales(conOcultas As Boolean, conSuperOcultas As Boolean) As List(Of Categoria)
        Return GetAll().Where(Function(c) c.Madre Is Nothing AndAlso (Not c.Oculta Or conOcultas) AndAlso (Not c.SuperOculta Or conSuperOcultas)).ToList
    End Function

    ''' <summary>
    ''' The entries of that category whose provider is in PROVIDERS and in CONFIG.Proveedores. A
    ''' settings copy (read from JSON, Proveidas Nothing) is matched to the catalogue by Id.
    ''' </summary>
    Public Shared Function GetAllProveidas(cat As Categoria) As List(Of CategoriaProvider)
        Dim catalogada As Categoria = GetAll().Find(Function(c) c.Id = cat.Id)
        Return catalogada.GetProveidas().Where(Function(cp) PROVIDERS.Contains(cp.Provider) AndAlso CONFIG.Proveedores.Contains(cp.Provider.GetNombre)).ToList
    End Function
End Class
