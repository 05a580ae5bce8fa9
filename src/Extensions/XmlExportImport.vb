' Writes an object of type T to a file and reads it back, either as XML through XmlSerializer or
' as JSON through System.Text.Json. A file must be read back with the same format and the same
' type T it was written with.
Imports System.IO
Imports System.Text.Json
Imports System.Xml
Imports System.Xml.Serialization

Namespace Extensions
Public Module XmlExportImport

    Public Sub XmlExportToFile(Of T)(dc As T, OutPutFilename As String)
        ' File.Create replaces any existing file, so an export overwrites earlier contents.
        Using strmToSerialize As FileStream = File.Create(OutPutFilename)
            Dim xs As XmlSerializer = New XmlSerializer(GetType(T))
            xs.Serialize(strmToSerialize, dc)
        End Using
    End Sub

    Public Function XmlImportFromFile(Of T)(InputFilename As String) As T
        Dim ReturnVariable As T
        Using xr As XmlReader = XmlReader.Create(InputFilename)

            Dim xs As XmlSerializer = New XmlSerializer(GetType(T))
            ' Deserialize returns Object, which the assignment converts to T.
            ReturnVariable = xs.Deserialize(xr)
        End Using

        Return ReturnVariable
    End Function


    Public Sub JsonExportToFile(Of T)(dc As T, OutPutFilename As String)
        Dim jsonS = System.Text.Json.JsonSerializer.Serialize(dc)
        File.WriteAllText(OutPutFilename, jsonS)
    End Sub

    Public Function JsonImportFromFile(Of T)(InputFilename As String) As T
        Return JsonSerializer.Deserialize(Of T)(File.ReadAllText(InputFilename))
    End Function
End Module
End Namespace
