Public Class ArranqueTests
    Inherits Entorno

    <Fact>
    Public Sub CarpetaDeDatosTemporal()
        Assert.StartsWith(CARPETA_TEMPORAL, Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData))
    End Sub
End Class
