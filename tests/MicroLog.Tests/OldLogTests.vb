''' <summary>
''' Builds a scratch program folder beside an old document tree whose OthS table names Log-Home as
''' the last opened log. That log is either built from the bundled 3.2 SQL script or copied from the
''' skeleton log. Each test switches the current directory to that folder and calls
''' DetermineTypeOfRun, as a first start would. It then checks that the run is an upgrade, that the
''' log now sits under the new tree as MyLog-Home, and that OthS points there. It also checks that
''' converted records keep their own values. The directory is restored in Finally even when an
''' assert fails.
''' </summary>
Public Class OldLogTests

    Private ReadOnly Log32Sql As String = File.ReadAllText(Path.Combine(AppContext.BaseDirectory, "Data", "Log32.sql"))

    ''' <summary>
    ''' A program folder beside an old documents tree whose OthS names a 3.2 log as last opened.
    ''' </summary>
    Private Function ProgramDirWithOldTree(Optional OldLogIs4p1 As Boolean = False) As String
        Dim Dir As String = ScratchDirWith("UsVeCb", "DxCb", "OthS", "SkelLog")
        Dim OldTree As String = Path.Combine(Dir, "C:\MicroLog-Files")
        Directory.CreateDirectory(Path.Combine(OldTree, "Files"))
        Directory.CreateDirectory(Path.Combine(OldTree, "Logs"))
        Dim OldLog As String = Path.Combine(OldTree, "Logs", "Log-Home")
        If OldLogIs4p1 Then File.Copy(Path.Combine(Dir, "SkelLog"), OldLog) Else MakeDbFile(OldLog, Log32Sql)
        MakeDbFile(Path.Combine(OldTree, "Files", "OthS"), "CREATE TABLE ProgramDefaultsTable (PathToLogDb TEXT); " &
                   "INSERT INTO ProgramDefaultsTable VALUES ('" & OldLog & "');")
        Return Dir
    End Function

    <Fact>
    Public Sub TheFirstStartConvertsTheLastOldLogIntoTheNewTree()
        Dim Dir As String = ProgramDirWithOldTree()
        Dim Before As String = Directory.GetCurrentDirectory()
        Directory.SetCurrentDirectory(Dir)
        Try
            DetermineTypeOfRun()
            Assert.Equal("Upgrade-From-Old-Program", TypeOfRun)
            Dim NewLog As String = Path.Combine(Dir, "C:\MicroLog Files (4p1)", "Logs", "MyLog-Home")
            Assert.Equal(NewLog, Path.GetFullPath(FullNameOfLog))
            Assert.Equal(NewLog, Path.GetFullPath(DbValue(FullNameOfDocDirOthS, "SELECT PathToLogDb FROM ProgramDefaultsTable")))
            Assert.Equal("3", DbValue(NewLog, "SELECT count(*) FROM HamLogTable"))
            Assert.Equal("4.1", DbValue(NewLog, "SELECT LogVerNum FROM LogDefaultsTable"))
            Assert.Equal("N0OLD", DbValue(NewLog, "SELECT MyCall FROM LogDefaultsTable"))
            Assert.Equal("England", DbValue(NewLog, "SELECT CountryXmtrLoc FROM HamLogTable WHERE HisCall = 'G4QZX'"))
            Assert.Equal("phone", DbValue(NewLog, "SELECT QsoMode FROM HamLogTable WHERE HisCall = 'W1QZX'"))
            Assert.Equal("-72.68", DbValue(NewLog, "SELECT LongitudeXmtrLoc FROM HamLogTable WHERE HisCall = 'W1QZX'"))
        Finally
            Directory.SetCurrentDirectory(Before)
        End Try
    End Sub

    <Fact>
    Public Sub FieldDayValuesStayWithTheirOwnContact()
        Dim Dir As String = ProgramDirWithOldTree()
        Dim Before As String = Directory.GetCurrentDirectory()
        Directory.SetCurrentDirectory(Dir)
        Try
            DetermineTypeOfRun()
            Assert.Equal("2A", DbValue(FullNameOfLog, "SELECT FdHisClass FROM HamLogTable WHERE HisCall = 'VE7QZX'"))
            Assert.Equal("", DbValue(FullNameOfLog, "SELECT FdHisClass FROM HamLogTable WHERE HisCall = 'G4QZX'"))
        Finally
            Directory.SetCurrentDirectory(Before)
        End Try
    End Sub

    <Fact>
    Public Sub AnOldTreeLogAlreadyIn4p1IsCopiedAndTheCopyIsOpened()
        Dim Dir As String = ProgramDirWithOldTree(OldLogIs4p1:=True)
        Dim Before As String = Directory.GetCurrentDirectory()
        Directory.SetCurrentDirectory(Dir)
        Try
            DetermineTypeOfRun()
            Assert.Equal("Upgrade-From-Old-Program", TypeOfRun)
            Assert.Equal(Path.Combine(Dir, "C:\MicroLog Files (4p1)", "Logs", "MyLog-Home"), Path.GetFullPath(FullNameOfLog))
            Assert.True(File.Exists(FullNameOfLog))
        Finally
            Directory.SetCurrentDirectory(Before)
        End Try
    End Sub

End Class
