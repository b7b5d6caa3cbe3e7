''' <summary>
''' Checks two database helpers on scratch copies of the skeleton files. The log-defaults record is
''' read, changed and written back. Clearing MyCall and DefBand between the write and the second
''' read shows that the values come back from the file. CreateConnectionToDb leaves its reader and
''' connection in module variables, which the test must close itself. A lowercase 'aa00us' query
''' still finds the AA00US row. A count query for an absent call reports 0 as a Long.
''' </summary>
Public Class DatabaseTests

    <Fact>
    Public Sub LogDefaultsAreReadAndWrittenBack()
        Dim Dir As String = ScratchDirWith("SkelLog", "OthS")
        Dim Log As String = Path.Combine(Dir, "SkelLog")
        FullNameOfDocDirOthS = Path.Combine(Dir, "OthS")
        LatestVersionOfTheProgram = "4.1"
        FillStateNameEtcArrays()
        ReadTheLogDefaultsRecord(Log)
        Assert.Equal("4.1", LogVerNum)
        MyCall = "N0TST"
        DefBand = "40 m"
        UpdateTheLogDefaultsTable(Log)
        MyCall = "" : DefBand = ""
        ReadTheLogDefaultsRecord(Log)
        Assert.Equal("N0TST", MyCall)
        Assert.Equal("40 m", DefBand)
    End Sub

    <Fact>
    Public Sub ACallBookRowIsFoundWhateverTheCase()
        Dim Dir As String = ScratchDirWith("UsVeCb")
        CreateConnectionToDb(Path.Combine(Dir, "UsVeCb"), "SELECT * FROM CallBookTable WHERE Call = 'aa00us' ", "read", "N")
        Assert.True(FoundDbRecords)
        DbDataReader.Read()
        Assert.Equal("AA00US", DbDataReader.Item("call").ToString)
        DbDataReader.Close() : DbConnection.Close()
        CreateConnectionToDb(Path.Combine(Dir, "UsVeCb"), "SELECT count(*) FROM CallBookTable WHERE Call = 'ZZ9ZZZ' ", "count", "N")
        Assert.Equal(0L, NumDbRecordsFound)
    End Sub

End Class
