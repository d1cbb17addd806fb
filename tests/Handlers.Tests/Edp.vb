' The processor's windows and the test database are used by one test at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' Opens the data processor window of the "Data Deliverable" tool on a format, and loads files made
' for the test through that format's handler.
Module Edp
    Private ReadOnly Folder As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "edp-" & Guid.NewGuid.ToString("N"))).FullName

    Function MakeFile(name As String, ParamArray lines() As String) As String
        Dim file As String = Path.Combine(Folder, name)
        System.IO.File.WriteAllLines(file, lines)
        Return file
    End Function

    Function Load(format As String, activeTable As String, ParamArray files() As String) As EddProcessor
        Dim p As New EddProcessor(TestDatabase.Connection)
        p.SelectFormat(format)
        Assert.True(p.OpenFiles(activeTable, files))
        Return p
    End Function

    Function Target(p As EddProcessor, table As String) As DataRow
        Return p.Definition.package.Tables(table).NewRow
    End Function
End Module
