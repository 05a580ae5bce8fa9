<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Base of every test class: points the application-data folder at a temporary one before any
''' module of the program reads it, so a run writes nothing into the user's own folders.
''' </summary>
Public MustInherit Class Entorno
    Public Shared ReadOnly CARPETA_TEMPORAL As String = IO.Path.Combine(IO.Path.GetTempPath(), "BririLioTests_" & Guid.NewGuid().ToString("N"))

    Shared Sub New()
        IO.Directory.CreateDirectory(CARPETA_TEMPORAL)
        Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", CARPETA_TEMPORAL)
        Environment.SetEnvironmentVariable("APPDATA", CARPETA_TEMPORAL)
    End Sub
End Class
