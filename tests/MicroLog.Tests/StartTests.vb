''' <summary>
''' Checks DetermineTypeOfRun against scratch program folders. The first start in a folder is a
''' New-User run that builds the documents tree with a first log. A second start in the same folder
''' is a Rerun that reopens that log, and a documents folder missing a part is moved aside and built
''' again. StartIn changes the current directory only for the call and restores it even when the
''' call throws.
''' </summary>
Public Class StartTests

    ''' <summary>
    ''' Runs DetermineTypeOfRun with the scratch folder as the program folder, as a start from there.
    ''' </summary>
    Private Sub StartIn(Dir As String)
        ' The start reads its files relative to the current directory, so the scratch folder must
        ' be current for the call.
        Dim Before As String = Directory.GetCurrentDirectory()
        Directory.SetCurrentDirectory(Dir)
        Try
            DetermineTypeOfRun()
        Finally
            Directory.SetCurrentDirectory(Before)
        End Try
    End Sub

    Private Function ScratchProgramDir() As String
        Return ScratchDirWith("UsVeCb", "DxCb", "OthS", "SkelLog", "MmGreyLineMap.jpg")
    End Function

    <Fact>
    Public Sub ANewUserGetsTheDocumentsTreeWithAFirstLog()
        Dim Dir As String = ScratchProgramDir()
        StartIn(Dir)
        Assert.Equal("New-User", TypeOfRun)
        ' On Unix this name is not rooted, so Path.Combine yields a folder of that literal name
        ' inside the scratch folder.
        Dim DocDir As String = Path.Combine(Dir, "C:\MicroLog Files (4p1)")
        Assert.True(File.Exists(Path.Combine(DocDir, "Files", "OthS")))
        Assert.True(File.Exists(Path.Combine(DocDir, "Images", "MmGreyLineMap.jpg")))
        Assert.True(File.Exists(Path.Combine(DocDir, "Logs", "MyLog-My Log")))
        Assert.True(Directory.Exists(Path.Combine(DocDir, "TextFiles")))
    End Sub

    <Fact>
    Public Sub ARerunReopensTheLastLog()
        Dim Dir As String = ScratchProgramDir()
        StartIn(Dir)
        Dim FirstLog As String = FullNameOfCurrentLogOpen
        StartIn(Dir)
        Assert.Equal("Rerun", TypeOfRun)
        Assert.Equal(FirstLog, FullNameOfCurrentLogOpen)
        Assert.Equal("MyLog-My Log", Path.GetFileName(FullNameOfCurrentLogOpen))
    End Sub

    <Fact>
    Public Sub APartialDocumentsFolderIsMovedAsideAndRebuilt()
        Dim Dir As String = ScratchProgramDir()
        StartIn(Dir)
        ' Deleting Images leaves a partial documents tree for the next start to handle.
        Directory.Delete(Path.Combine(Dir, "C:\MicroLog Files (4p1)", "Images"), True)
        StartIn(Dir)
        Assert.Equal("Rerun", TypeOfRun)
        Assert.True(File.Exists(Path.Combine(Dir, "C:\MicroLog Files (4p1)", "Images", "MmGreyLineMap.jpg")))
        ' Exactly one folder of the old name plus a suffix should exist: the partial tree, moved
        ' aside.
        Assert.Single(Directory.GetDirectories(Dir, "C:\MicroLog Files (4p1)-*"))
    End Sub

End Class
