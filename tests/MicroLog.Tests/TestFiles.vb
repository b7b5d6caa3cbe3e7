' The program keeps its state in modules, so tests run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Where the built program and its database files are, and a scratch folder per test.
''' </summary>
Module TestFiles
    Public ReadOnly ProgramDir As String = Path.GetFullPath(Path.Combine(AppContext.BaseDirectory, "..", "..", "..", "..", "..", "src", "bin", "Debug", "net48"))

    ''' <summary>
    ''' A new empty folder holding copies of the named files of the program folder.
    ''' </summary>
    Public Function ScratchDirWith(ParamArray Names As String()) As String
        Dim Dir As String = Path.Combine(Path.GetTempPath(), "MicroLogTest-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(Dir)
        For Each Name As String In Names
            File.Copy(Path.Combine(ProgramDir, Name), Path.Combine(Dir, Name))
        Next
        Return Dir
    End Function
End Module
