''' <summary>
''' Checks that the resource lookups return their texts: every screen-fit option must have both a
''' description and an explanation, and the other setting types, the start trigger and the language
''' and category resource classes are compared with their exact strings.
''' </summary>
Public Class RecursosTests
    Inherits Entorno

    ''' <summary>
    ''' Each resource class finds its embedded .resx (a missing one throws, a missing key gives Nothing).
    ''' </summary>
    <Fact>
    Public Sub CadaClaseDeRecursosDevuelveSusTextos()
        Assert.All(AjusteEnum.GetAll(), Sub(a)
                                            Assert.False(String.IsNullOrEmpty(a.Descripcion))
                                            Assert.False(String.IsNullOrEmpty(a.Explicacion))
                                        End Sub)
        Assert.Equal("Oscuro", TemaEnum.Oscuro.Descripcion)
        Assert.Equal("Exacta", OpcionProporcionEnum.Exacta.Descripcion)
        Assert.Equal("Uno de cada 5", FrecuenciaFavoritosEnum.UnoCadaCinco.Descripcion)
        Assert.Equal("Pausado", EstadoEnum.Pausado.Descripcion)
        Assert.Equal("Al próximo inicio", New DisparadorInicio().ObtenerProximoDisparo().Texto)
        Assert.Equal("Quitar de la lista negra", Languages.Language.lista_negra_quitar)
        Assert.Equal("Naturaleza", Languages.Categorias.Cat_Naturaleza)
    End Sub
End Class
