<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Each test runs in a new folder of its own, where the program reads and writes killer.ini.
''' </summary>
Public MustInherit Class InOwnFolder
    Protected Sub New()
        Environment.CurrentDirectory = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())).FullName
    End Sub
End Class
