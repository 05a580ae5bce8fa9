Option Strict On
Option Explicit On

Imports System

Namespace Languages
    
    '''<summary>
    '''  Clase de recurso fuertemente tipado, para buscar cadenas traducidas, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "17.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Class Language
        
        Private Shared resourceMan As Global.System.Resources.ResourceManager
        
        Private Shared resourceCulture As Global.System.Globalization.CultureInfo
        
        <Global.System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")>  _
        Friend Sub New()
            MyBase.New
        End Sub
        
        '''<summary>
        '''  Devuelve la instancia de ResourceManager almacenada en caché utilizada por esta clase.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("BririLio.Language", GetType(Language).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property
        
        '''<summary>
        '''  Reemplaza la propiedad CurrentUICulture del subproceso actual para todas las
        '''  búsquedas de recursos mediante esta clase de recurso fuertemente tipado.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Shared Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set
                resourceCulture = value
            End Set
        End Property
        
        Public Shared ReadOnly Property acerca_de_actualizaciones() As String
            Get
                Return ResourceManager.GetString("acerca_de_actualizaciones", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property acerca_de_contacto() As String
            Get
                Return ResourceManager.GetString("acerca_de_contacto", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property acerca_de_descargando() As String
            Get
                Return ResourceManager.GetString("acerca_de_descargando", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property acerca_de_detalles() As String
            Get
                Return ResourceManager.GetString("acerca_de_detalles", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property acerca_de_instalar() As String
            Get
                Return ResourceManager.GetString("acerca_de_instalar", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property acerca_de_no_actualizaciones() As String
            Get
                Return ResourceManager.GetString("acerca_de_no_actualizaciones", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property acerca_de_proveedores_1() As String
            Get
                Return ResourceManager.GetString("acerca_de_proveedores_1", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property acerca_de_proveedores_2() As String
            Get
                Return ResourceManager.GetString("acerca_de_proveedores_2", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property acerca_de_title() As String
            Get
                Return ResourceManager.GetString("acerca_de_title", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property actualizar_cerrar() As String
            Get
                Return ResourceManager.GetString("actualizar_cerrar", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property actualizar_descargando() As String
            Get
                Return ResourceManager.GetString("actualizar_descargando", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property actualizar_descargar() As String
            Get
                Return ResourceManager.GetString("actualizar_descargar", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property actualizar_error() As String
            Get
                Return ResourceManager.GetString("actualizar_error", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property actualizar_esperando() As String
            Get
                Return ResourceManager.GetString("actualizar_esperando", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property actualizar_manual() As String
            Get
                Return ResourceManager.GetString("actualizar_manual", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property actualizar_nueva() As String
            Get
                Return ResourceManager.GetString("actualizar_nueva", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property actualizar_obligatorio() As String
            Get
                Return ResourceManager.GetString("actualizar_obligatorio", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property actualizar_obligatorio_titulo() As String
            Get
                Return ResourceManager.GetString("actualizar_obligatorio_titulo", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property actualizar_reintentando() As String
            Get
                Return ResourceManager.GetString("actualizar_reintentando", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property actualizar_salir() As String
            Get
                Return ResourceManager.GetString("actualizar_salir", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property actualizar_title() As String
            Get
                Return ResourceManager.GetString("actualizar_title", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property ayuda_ok() As String
            Get
                Return ResourceManager.GetString("ayuda_ok", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property ayuda_titulo() As String
            Get
                Return ResourceManager.GetString("ayuda_titulo", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property cambios_error() As String
            Get
                Return ResourceManager.GetString("cambios_error", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property cambios_titulo() As String
            Get
                Return ResourceManager.GetString("cambios_titulo", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property cambios_volver() As String
            Get
                Return ResourceManager.GetString("cambios_volver", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property categoria_establecer_fondo() As String
            Get
                Return ResourceManager.GetString("categoria_establecer_fondo", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property categorias_ayuda() As String
            Get
                Return ResourceManager.GetString("categorias_ayuda", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property categorias_categorias() As String
            Get
                Return ResourceManager.GetString("categorias_categorias", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property categorias_guardar() As String
            Get
                Return ResourceManager.GetString("categorias_guardar", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property categorias_mis_listas() As String
            Get
                Return ResourceManager.GetString("categorias_mis_listas", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property categorias_nada() As String
            Get
                Return ResourceManager.GetString("categorias_nada", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property categorias_proveedores() As String
            Get
                Return ResourceManager.GetString("categorias_proveedores", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property categorias_title() As String
            Get
                Return ResourceManager.GetString("categorias_title", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property categorias_todo() As String
            Get
                Return ResourceManager.GetString("categorias_todo", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property categorias_utilizar() As String
            Get
                Return ResourceManager.GetString("categorias_utilizar", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property config_actualizaciones_automaticas() As String
            Get
                Return ResourceManager.GetString("config_actualizaciones_automaticas", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property config_ajuste_texto() As String
            Get
                Return ResourceManager.GetString("config_ajuste_texto", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property config_ajuste_title() As String
            Get
                Return ResourceManager.GetString("config_ajuste_title", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property config_aleatorio_simple() As String
            Get
                Return ResourceManager.GetString("config_aleatorio_simple", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property config_aumentar_contraste() As String
            Get
                Return ResourceManager.GetString("config_aumentar_contraste", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property config_aumentar_enfoque() As String
            Get
                Return ResourceManager.GetString("config_aumentar_enfoque", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property config_aumentar_saturacion() As String
            Get
                Return ResourceManager.GetString("config_aumentar_saturacion", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property config_buscar_actualizaciones() As String
            Get
                Return ResourceManager.GetString("config_buscar_actualizaciones", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property config_calculando_espacio() As String
            Get
                Return ResourceManager.GetString("config_calculando_espacio", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property config_cambiar_inciar() As String
            Get
                Return ResourceManager.GetString("config_cambiar_inciar", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property config_carpeta() As String
            Get
                Return ResourceManager.GetString("config_carpeta", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property config_carpeta_abrir() As String
            Get
                Return ResourceManager.GetString("config_carpeta_abrir", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property config_carpeta_cambiar() As String
            Get
                Return ResourceManager.GetString("config_carpeta_cambiar", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property config_carpeta_title() As String
            Get
                Return ResourceManager.GetString("config_carpeta_title", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property config_carpeta_vaciar() As String
            Get
                Return ResourceManager.GetString("config_carpeta_vaciar", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property config_categoria_priorizado() As String
            Get
                Return ResourceManager.GetString("config_categoria_priorizado", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property config_categorias_hot() As String
            Get
                Return ResourceManager.GetString("config_categorias_hot", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property config_difuminado_bordes() As String
            Get
                Return ResourceManager.GetString("config_difuminado_bordes", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property config_escalado_interno() As String
            Get
                Return ResourceManager.GetString("config_escalado_interno", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property config_espacio_ocupado() As String
            Get
                Return ResourceManager.GetString("config_espacio_ocupado", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property config_favoritos() As String
            Get
                Return ResourceManager.GetString("config_favoritos", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property config_filtro_nivel() As String
            Get
                Return ResourceManager.GetString("config_filtro_nivel", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property config_filtro_texto() As String
            Get
                Return ResourceManager.GetString("config_filtro_texto", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property config_filtro_title() As String
            Get
                Return ResourceManager.GetString("config_filtro_title", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property config_fondos() As String
            Get
                Return ResourceManager.GetString("config_fondos", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property config_general_title() As String
            Get
                Return ResourceManager.GetString("config_general_title", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property config_guardar() As String
            Get
                Return ResourceManager.GetString("config_guardar", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property config_habilitar_modo_nocturno() As String
            Get
                Return ResourceManager.GetString("config_habilitar_modo_nocturno", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property config_habilitar_offline() As String
            Get
                Return ResourceManager.GetString("config_habilitar_offline", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property config_historial() As String
            Get
                Return ResourceManager.GetString("config_historial", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property config_imagen_title() As String
            Get
                Return ResourceManager.GetString("config_imagen_title", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property config_iniciar_windows() As String
            Get
                Return ResourceManager.GetString("config_iniciar_windows", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property config_intervalo_minutos() As String
            Get
                Return ResourceManager.GetString("config_intervalo_minutos", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property config_intervalo_segundos() As String
            Get
                Return ResourceManager.GetString("config_intervalo_segundos", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property config_intervalo_title() As String
            Get
                Return ResourceManager.GetString("config_intervalo_title", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property config_limitar_espacio() As String
            Get
                Return ResourceManager.GetString("config_limitar_espacio", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property config_limpiar_cache() As String
            Get
                Return ResourceManager.GetString("config_limpiar_cache", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property config_limpieza_diferida() As String
            Get
                Return ResourceManager.GetString("config_limpieza_diferida", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property config_limpieza_diferida_detalle() As String
            Get
                Return ResourceManager.GetString("config_limpieza_diferida_detalle", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property config_limpieza_inmediata() As String
            Get
                Return ResourceManager.GetString("config_limpieza_inmediata", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property config_limpieza_inmediata_detalle() As String
            Get
                Return ResourceManager.GetString("config_limpieza_inmediata_detalle", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property config_lista_negra() As String
            Get
                Return ResourceManager.GetString("config_lista_negra", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property config_minimizar() As String
            Get
                Return ResourceManager.GetString("config_minimizar", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property config_modo_categoria() As String
            Get
                Return ResourceManager.GetString("config_modo_categoria", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property config_modo_fondo() As String
            Get
                Return ResourceManager.GetString("config_modo_fondo", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property config_modo_nocturno_title() As String
            Get
                Return ResourceManager.GetString("config_modo_nocturno_title", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property config_notif_wall() As String
            Get
                Return ResourceManager.GetString("config_notif_wall", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property config_pantalla_completa() As String
            Get
                Return ResourceManager.GetString("config_pantalla_completa", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property config_priorizar_nuevos() As String
            Get
                Return ResourceManager.GetString("config_priorizar_nuevos", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property config_reintentos() As String
            Get
                Return ResourceManager.GetString("config_reintentos", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property config_reintentos_title() As String
            Get
                Return ResourceManager.GetString("config_reintentos_title", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property config_resolucion_title() As String
            Get
                Return ResourceManager.GetString("config_resolucion_title", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property config_resoluciones_menores() As String
            Get
                Return ResourceManager.GetString("config_resoluciones_menores", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property config_resoluciones_prop() As String
            Get
                Return ResourceManager.GetString("config_resoluciones_prop", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property config_resoluciones_prop_2() As String
            Get
                Return ResourceManager.GetString("config_resoluciones_prop_2", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property config_sistema_title() As String
            Get
                Return ResourceManager.GetString("config_sistema_title", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property config_tema() As String
            Get
                Return ResourceManager.GetString("config_tema", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property config_tooltip_wall() As String
            Get
                Return ResourceManager.GetString("config_tooltip_wall", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property de() As String
            Get
                Return ResourceManager.GetString("de", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property desde() As String
            Get
                Return ResourceManager.GetString("desde", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property encuesta_cancelar() As String
            Get
                Return ResourceManager.GetString("encuesta_cancelar", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property encuesta_comentarios() As String
            Get
                Return ResourceManager.GetString("encuesta_comentarios", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property encuesta_otros() As String
            Get
                Return ResourceManager.GetString("encuesta_otros", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property encuesta_otros_obligatorio() As String
            Get
                Return ResourceManager.GetString("encuesta_otros_obligatorio", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property encuesta_title() As String
            Get
                Return ResourceManager.GetString("encuesta_title", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property encuesta_votar() As String
            Get
                Return ResourceManager.GetString("encuesta_votar", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property favoritos_frecuencia_mas() As String
            Get
                Return ResourceManager.GetString("favoritos_frecuencia_mas", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property favoritos_frecuencia_menos() As String
            Get
                Return ResourceManager.GetString("favoritos_frecuencia_menos", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property favoritos_frecuencia_titulo() As String
            Get
                Return ResourceManager.GetString("favoritos_frecuencia_titulo", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property favoritos_lista_titulo() As String
            Get
                Return ResourceManager.GetString("favoritos_lista_titulo", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property favoritos_mostrar_categoria() As String
            Get
                Return ResourceManager.GetString("favoritos_mostrar_categoria", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property favoritos_mostrar_titulo() As String
            Get
                Return ResourceManager.GetString("favoritos_mostrar_titulo", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property favoritos_mostrar_todos() As String
            Get
                Return ResourceManager.GetString("favoritos_mostrar_todos", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property favoritos_quitar() As String
            Get
                Return ResourceManager.GetString("favoritos_quitar", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property favoritos_quitar_seleccionados() As String
            Get
                Return ResourceManager.GetString("favoritos_quitar_seleccionados", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property favoritos_title() As String
            Get
                Return ResourceManager.GetString("favoritos_title", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property general_no() As String
            Get
                Return ResourceManager.GetString("general_no", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property general_si() As String
            Get
                Return ResourceManager.GetString("general_si", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property hasta() As String
            Get
                Return ResourceManager.GetString("hasta", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property historial_quitar() As String
            Get
                Return ResourceManager.GetString("historial_quitar", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property historial_quitar_seleccionados() As String
            Get
                Return ResourceManager.GetString("historial_quitar_seleccionados", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property historial_title() As String
            Get
                Return ResourceManager.GetString("historial_title", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property inicio_abrir_provider() As String
            Get
                Return ResourceManager.GetString("inicio_abrir_provider", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property inicio_cambiando_fondo() As String
            Get
                Return ResourceManager.GetString("inicio_cambiando_fondo", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property inicio_cambiar_fondo() As String
            Get
                Return ResourceManager.GetString("inicio_cambiar_fondo", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property inicio_categoria_actual() As String
            Get
                Return ResourceManager.GetString("inicio_categoria_actual", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property inicio_favoritos_agregar() As String
            Get
                Return ResourceManager.GetString("inicio_favoritos_agregar", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property inicio_favoritos_quitar() As String
            Get
                Return ResourceManager.GetString("inicio_favoritos_quitar", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property inicio_fondo_actual() As String
            Get
                Return ResourceManager.GetString("inicio_fondo_actual", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property inicio_guardar_fondo() As String
            Get
                Return ResourceManager.GetString("inicio_guardar_fondo", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property inicio_lista_negra() As String
            Get
                Return ResourceManager.GetString("inicio_lista_negra", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property inicio_modo_categorias() As String
            Get
                Return ResourceManager.GetString("inicio_modo_categorias", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property inicio_modo_lista() As String
            Get
                Return ResourceManager.GetString("inicio_modo_lista", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property inicio_no_fondo() As String
            Get
                Return ResourceManager.GetString("inicio_no_fondo", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property inicio_obtener_fondo_mobile() As String
            Get
                Return ResourceManager.GetString("inicio_obtener_fondo_mobile", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property inicio_proveedor_actual() As String
            Get
                Return ResourceManager.GetString("inicio_proveedor_actual", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property inicio_proximo_cambio() As String
            Get
                Return ResourceManager.GetString("inicio_proximo_cambio", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property inicio_sin_categorias() As String
            Get
                Return ResourceManager.GetString("inicio_sin_categorias", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property inicio_title() As String
            Get
                Return ResourceManager.GetString("inicio_title", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property item_sin_thumb() As String
            Get
                Return ResourceManager.GetString("item_sin_thumb", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property lista_autor() As String
            Get
                Return ResourceManager.GetString("lista_autor", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property lista_cantidad_fondos() As String
            Get
                Return ResourceManager.GetString("lista_cantidad_fondos", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property lista_categorias() As String
            Get
                Return ResourceManager.GetString("lista_categorias", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property lista_establecer_fondo() As String
            Get
                Return ResourceManager.GetString("lista_establecer_fondo", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property lista_negra_quitar() As String
            Get
                Return ResourceManager.GetString("lista_negra_quitar", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property lista_negra_quitar_seleccionados() As String
            Get
                Return ResourceManager.GetString("lista_negra_quitar_seleccionados", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property lista_negra_texto() As String
            Get
                Return ResourceManager.GetString("lista_negra_texto", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property lista_negra_title() As String
            Get
                Return ResourceManager.GetString("lista_negra_title", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property lista_ultima_actualizacion() As String
            Get
                Return ResourceManager.GetString("lista_ultima_actualizacion", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property lista_ver_fondo() As String
            Get
                Return ResourceManager.GetString("lista_ver_fondo", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property lista_ver_fondo_original() As String
            Get
                Return ResourceManager.GetString("lista_ver_fondo_original", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property listas_descargada() As String
            Get
                Return ResourceManager.GetString("listas_descargada", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property listas_descargando() As String
            Get
                Return ResourceManager.GetString("listas_descargando", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property listas_descargar() As String
            Get
                Return ResourceManager.GetString("listas_descargar", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property listas_explorar_titulo() As String
            Get
                Return ResourceManager.GetString("listas_explorar_titulo", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property listas_title() As String
            Get
                Return ResourceManager.GetString("listas_title", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property menu_abrir_carpeta() As String
            Get
                Return ResourceManager.GetString("menu_abrir_carpeta", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property menu_agregar_a_lista() As String
            Get
                Return ResourceManager.GetString("menu_agregar_a_lista", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property menu_cambiando_fondo() As String
            Get
                Return ResourceManager.GetString("menu_cambiando_fondo", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property menu_cambiar_fondo() As String
            Get
                Return ResourceManager.GetString("menu_cambiar_fondo", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property menu_enviar_a_telefono() As String
            Get
                Return ResourceManager.GetString("menu_enviar_a_telefono", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property menu_establecer() As String
            Get
                Return ResourceManager.GetString("menu_establecer", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property menu_establecer_favoritos() As String
            Get
                Return ResourceManager.GetString("menu_establecer_favoritos", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property menu_favoritos() As String
            Get
                Return ResourceManager.GetString("menu_favoritos", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property menu_favoritos_ya_agregado() As String
            Get
                Return ResourceManager.GetString("menu_favoritos_ya_agregado", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property menu_lista_negra() As String
            Get
                Return ResourceManager.GetString("menu_lista_negra", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property menu_lista_ya_agregado() As String
            Get
                Return ResourceManager.GetString("menu_lista_ya_agregado", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property menu_mostrar() As String
            Get
                Return ResourceManager.GetString("menu_mostrar", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property menu_no_hay_listas() As String
            Get
                Return ResourceManager.GetString("menu_no_hay_listas", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property menu_nueva_lista() As String
            Get
                Return ResourceManager.GetString("menu_nueva_lista", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property menu_quitar_de_lista() As String
            Get
                Return ResourceManager.GetString("menu_quitar_de_lista", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property menu_salir() As String
            Get
                Return ResourceManager.GetString("menu_salir", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property mis_listas_aceptar() As String
            Get
                Return ResourceManager.GetString("mis_listas_aceptar", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property mis_listas_ayuda() As String
            Get
                Return ResourceManager.GetString("mis_listas_ayuda", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property mis_listas_cancelar() As String
            Get
                Return ResourceManager.GetString("mis_listas_cancelar", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property mis_listas_categoria() As String
            Get
                Return ResourceManager.GetString("mis_listas_categoria", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property mis_listas_compartir() As String
            Get
                Return ResourceManager.GetString("mis_listas_compartir", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property mis_listas_compartir_tooltip() As String
            Get
                Return ResourceManager.GetString("mis_listas_compartir_tooltip", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property mis_listas_crear() As String
            Get
                Return ResourceManager.GetString("mis_listas_crear", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property mis_listas_dejar_de_compartir() As String
            Get
                Return ResourceManager.GetString("mis_listas_dejar_de_compartir", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property mis_listas_eliminar() As String
            Get
                Return ResourceManager.GetString("mis_listas_eliminar", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property mis_listas_fondos() As String
            Get
                Return ResourceManager.GetString("mis_listas_fondos", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property mis_listas_lista() As String
            Get
                Return ResourceManager.GetString("mis_listas_lista", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property mis_listas_nombre() As String
            Get
                Return ResourceManager.GetString("mis_listas_nombre", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property mis_listas_nueva() As String
            Get
                Return ResourceManager.GetString("mis_listas_nueva", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property mis_listas_quitar() As String
            Get
                Return ResourceManager.GetString("mis_listas_quitar", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property mis_listas_titulo() As String
            Get
                Return ResourceManager.GetString("mis_listas_titulo", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property mis_listas_todas() As String
            Get
                Return ResourceManager.GetString("mis_listas_todas", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property mis_listas_usuario() As String
            Get
                Return ResourceManager.GetString("mis_listas_usuario", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property mobile_codigo_qr() As String
            Get
                Return ResourceManager.GetString("mobile_codigo_qr", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property mobile_codigo_qr_detalle() As String
            Get
                Return ResourceManager.GetString("mobile_codigo_qr_detalle", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property mobile_explicacion() As String
            Get
                Return ResourceManager.GetString("mobile_explicacion", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property mobile_title() As String
            Get
                Return ResourceManager.GetString("mobile_title", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property mobile_volver() As String
            Get
                Return ResourceManager.GetString("mobile_volver", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property pagina() As String
            Get
                Return ResourceManager.GetString("pagina", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property seleccionar_todas() As String
            Get
                Return ResourceManager.GetString("seleccionar_todas", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property seleccionar_todos() As String
            Get
                Return ResourceManager.GetString("seleccionar_todos", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property subir_title() As String
            Get
                Return ResourceManager.GetString("subir_title", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property toolbar_actualizacion() As String
            Get
                Return ResourceManager.GetString("toolbar_actualizacion", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property toolbar_detalles() As String
            Get
                Return ResourceManager.GetString("toolbar_detalles", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property tooltip_categorias_extra_texto() As String
            Get
                Return ResourceManager.GetString("tooltip_categorias_extra_texto", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property tooltip_categorias_extra_titulo() As String
            Get
                Return ResourceManager.GetString("tooltip_categorias_extra_titulo", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property tooltip_en_listas() As String
            Get
                Return ResourceManager.GetString("tooltip_en_listas", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property tooltip_encuesta_texto() As String
            Get
                Return ResourceManager.GetString("tooltip_encuesta_texto", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property tooltip_no_fondo_texto() As String
            Get
                Return ResourceManager.GetString("tooltip_no_fondo_texto", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property tooltip_no_fondo_titulo() As String
            Get
                Return ResourceManager.GetString("tooltip_no_fondo_titulo", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property tooltip_nueva_version_texto() As String
            Get
                Return ResourceManager.GetString("tooltip_nueva_version_texto", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property tooltip_nueva_version_titulo() As String
            Get
                Return ResourceManager.GetString("tooltip_nueva_version_titulo", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property hot_aviso_texto() As String
            Get
                Return ResourceManager.GetString("hot_aviso_texto", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property hot_aviso_titulo() As String
            Get
                Return ResourceManager.GetString("hot_aviso_titulo", resourceCulture)
            End Get
        End Property
    End Class
End Namespace
