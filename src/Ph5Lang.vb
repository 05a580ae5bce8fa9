' PLACEHOLDER (issue 5, resources): compile-only; replaced by the real resource classes.
Namespace Languages
    Public Class AjusteLang
        Public Shared Rellenar, Rellenar_Explicacion, Ajustar, Ajustar_Explicacion, Estirar, Estirar_Explicacion, Centro, Centro_Explicacion, Distribuir, Distribuir_Explicacion, Inteligente, Inteligente_Explicacion As String
    End Class
    Public Class TemaLang
        Public Shared Sistema, Claro, Oscuro As String
    End Class
    Public Class DisparadoresLang
        Public Shared inicio_proximo As String
    End Class
End Namespace
Namespace Languages
    Public Class FrecuenciaFavoritosLang
        Public Shared Ninguno, UnoCadaVeinte, UnoCadaDiez, UnoCadaCinco, UnoCadaDos, Todos As String
    End Class
    Public Class OpcionProporcionLang
        Public Shared Exacta, MuyParecida, Parecida, PocoParecida, Cualquiera As String
    End Class
End Namespace
