' Serializable partial holder of one date, set through the constructor or the property.
<Serializable()>
Partial Public Class ProximoDisparo
    Public Property Fecha As Date

    Public Sub New()

    End Sub

    Public Sub New(fec As Date)
        Fecha = fec
    End Sub

End Class
