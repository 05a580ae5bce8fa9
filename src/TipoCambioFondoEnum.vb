''' <summary>
''' Five shared instances distinguished only by an integer Id from 0 to 4; they carry no
''' description, and the class has no GetAll or GetById.
''' </summary>
Public Class TipoCambioFondoEnum
	Public Shared DeCategorias As New TipoCambioFondoEnum(0)
	Public Shared DeListas As New TipoCambioFondoEnum(1)
	Public Shared DeFavoritos As New TipoCambioFondoEnum(2)
	Public Shared DeListaElegida As New TipoCambioFondoEnum(3)
	Public Shared DeCategoriaElegida As New TipoCambioFondoEnum(4)


	Public Id As Integer
	Public Sub New(id As Integer)
		Me.Id = id
	End Sub
End Class
