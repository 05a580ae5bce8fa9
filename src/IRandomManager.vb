''' <summary>
''' Componente encargado de la generación de números aleatorios para la escogida de imágenes
''' </summary>
Public Interface IRandomManager
    ''' <summary>
    ''' Obtener un número aleatorio de walpaper
    ''' </summary>
    ''' <param name="provider">El proveedor del que se está solicitando el wallpaper</param>
    ''' <param name="categoria">Identificador de la categoría</param>
    ''' <param name="pagina">Número de página de donde se va a recuperar el walpaper</param>
    ''' <param name="cantFondos">Cantidad total de fondos sobre la que se selecciona el aleatorio</param>
    ''' <param name="masNuevosPrimero">Si la lista de fondos que genera el aleatorio se construye partiendo de la resultante de mas nuevos a más viejos o a la inversa</param>
    ''' <param name="unicaPagina">Si la solicitud del número aleatorio para generar el fondo se lleva a cabo a partir de una sola página o de todas las resultantes</param>
    ''' <returns>Un número aleatorio o NumeroAleatorio.ERROR en caso de que no se es posible generar el aleatorio</returns>
    Function ObtenerAleatorio(ByVal provider As IProvider, ByVal categoria As Integer, ByVal pagina As Integer, ByVal cantFondos As Integer, ByVal unicaPagina As Boolean, ByVal masNuevosPrimero As Boolean) As Integer

    ''' <summary>
    ''' Obtener un número de página aleatoria
    ''' </summary>
    ''' <param name="provider">El proveedor del que se está solicitando el wallpaper</param>
    ''' <param name="categoria">Identificador de la categoría</param>
    ''' <param name="paginaMax">Cantidad total de páginas sobre la que se selecciona el aleatorio</param>
    ''' <param name="masNuevosPrimero">Dependiendo la lista de páginas al ser construida partiendo de la primera o la última se selecciona un número dentro de los dos primeros quintiles o el resto respectivamente</param>
    ''' <returns>Un número aleatorio o NumeroAleatorio.ERROR en caso de que no es posible generar el aleatorio</returns>
    Function ObtenerPagina(ByVal provider As IProvider, ByVal categoria As Integer, ByVal paginaMax As Integer, ByVal masNuevosPrimero As Boolean) As Integer

End Interface
