''' <summary>
''' Servicio encargado de llevar a cabo la tarea del 
''' auto cambio periodico de fondo de escritorio 
''' </summary>
Public Interface IDisparador
    Inherits WallChangeHandler
    ''' <summary>
    ''' Inicializa el auto cambio de fondo de escritorio 
    ''' con los parametros de configuracion por defecto
    ''' </summary>
    Sub Inicializar()
    ''' <summary>
    ''' Actualiza el intervalo de auto cambio de fondo de 
    ''' escritorio de acuerdo al valor establecido en la
    ''' configuracion
    ''' </summary>
    Sub ActualizarIntervalo()
    ''' <summary>
    ''' Obtiene el próximo cambio de fondo de escritorio
    ''' </summary>
    Function ObtenerProximoDisparo() As ProximoDisparo

    ''' <summary>
    ''' Actualiza el valor del próximo disparo
    ''' </summary>
    Sub ActualizarProximoDisparo()
End Interface
