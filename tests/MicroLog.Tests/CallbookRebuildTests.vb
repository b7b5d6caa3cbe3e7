''' <summary>
''' A program folder, its documents Files folder and a download folder holding the FCC and ISED
''' files of CallbookFiles, in a scratch folder, as the rebuild finds them.
''' </summary>
Public Class CallbookRebuildSetup
    ''' <summary>
    ''' The five named files go into a scratch program folder; UsVeCb and OthS are copied from here
    ''' into Files, which is where the module paths below point, so the rebuild never touches these
    ''' originals.
    ''' </summary>
    Public ReadOnly ProgramDir As String = ScratchDirWith("UsVeCb", "OthS", "SkelAm", "SkelHd", "SkelNaCalls")
    Public ReadOnly FilesDir As String = Path.Combine(ProgramDir, "Files")
    ''' <summary>
    ''' The trailing separator matters because every download path is built by plain concatenation,
    ''' e.g. DownloadDir &amp; "EN.dat"; without it the folder and file names would run together.
    ''' </summary>
    Public ReadOnly DownloadDir As String = Path.Combine(ProgramDir, "Downloads") & Path.DirectorySeparatorChar

    Public Sub New()
        Directory.CreateDirectory(FilesDir)
        File.Copy(Path.Combine(ProgramDir, "UsVeCb"), Path.Combine(FilesDir, "UsVeCb"))
        File.Copy(Path.Combine(ProgramDir, "OthS"), Path.Combine(FilesDir, "OthS"))
        Directory.CreateDirectory(DownloadDir)
        ' CallbookFiles is looked for three folders above the test assembly's own folder.
        Dim Input As String = Path.GetFullPath(Path.Combine(AppContext.BaseDirectory, "..", "..", "..", "CallbookFiles"))
        For Each Name As String In Directory.GetFiles(Input)
            ' Only the top-level files are copied, flattened into the download folder under their
            ' own names.
            File.Copy(Name, DownloadDir & Path.GetFileName(Name))
        Next
        ' The module-level paths are shared by every form and test, so they are pointed at this
        ' folder before the arrays are filled.
        UseThisProgramFolder()
        FillStateNameEtcArrays()
    End Sub

    Public Sub UseThisProgramFolder()
        PathOfProgramDir = ProgramDir
        PathOfDocFilesDir = FilesDir
        FullNameOfDocDirUsVeDb = Path.Combine(FilesDir, "UsVeCb")
        FullNameOfDocDirOthS = Path.Combine(FilesDir, "OthS")
        ' The time offset is fixed at "0" rather than left at whatever an earlier test set.
        DefMyTimeDiffMeToUtc = "0"
    End Sub

    ''' <summary>
    ''' The steps ButtonStart_Click runs once the part is picked, the download folder found and
    ''' both confirmations answered yes.
    ''' </summary>
    Public Sub Rebuild(Part As String)
        ' The form is created but never shown; the fields set by reflection below stand where
        ' ButtonStart_Click would have put the user's choices.
        Dim Form As New FormNuCb
        ' Part is compared only against "fcc" and "can" below; any other value, such as "both",
        ' runs the US and the Canadian steps.
        SetField(Form, "WhichCbDbToReBuild", Part)
        SetField(Form, "FullNameOfUsVeDownloadDir", DownloadDir)
        SetField(Form, "FullNameOfAmateurTxt", DownloadDir & "amateur.txt")
        SetField(Form, "FullNameOfEnDatFile", DownloadDir & "EN.dat")
        SetField(Form, "FullNameOfAmDatFile", DownloadDir & "AM.dat")
        SetField(Form, "FullNameOfHdDatFile", DownloadDir & "HD.dat")
        ' This runs before the copy below, and File.Copy without overwrite throws if the target
        ' file already exists.
        RunStep(Form, "DeleteOldFilesFromDownloadDir")
        ' The new callbook starts as a copy of the current one from Files; afterwards the old file
        ' is kept as UsVeCb-Old and this copy is gone from the download folder.
        FullNameOfNewUsVeDb = DownloadDir & "UsVeCbDb"
        File.Copy(FullNameOfDocDirUsVeDb, FullNameOfNewUsVeDb)
        ' With "fcc" the list is the delete step plus the three US steps; with "can" it is the
        ' delete step plus the two Canadian steps; with "both" it holds all six, Canadian first.
        Dim Steps As New List(Of String) From {"DelRecordsFromOldUsVeDb"}
        If Part <> "fcc" Then Steps.AddRange({"ConvertVeFileFromLinToWin", "AddVeRecsToNewUsVeCbDb"})
        If Part <> "can" Then Steps.AddRange({"BuildTempNaCallsAndHdDbs", "CreateAnAmDb", "AddEnAmHdToNewUsVeCbDb"})
        For Each Name As String In Steps
            ' For a ByRef parameter, Invoke writes the final value back into this array, so Ok(0)
            ' holds the step's success flag after the call.
            Dim Ok As Object() = {False}
            RunStep(Form, Name, Ok)
            ' The step name is the failure message, so a failing step names itself.
            Assert.True(CBool(Ok(0)), Name)
        Next
        ' The finishing steps take no arguments and run whatever the part, in this order.
        For Each Name As String In {"FinishStep2", "FinishStep3", "FinishStep4", "FinishStep4b", "AddDateDbCreatedRecs"}
            RunStep(Form, Name)
        Next
        Form.Dispose()
    End Sub

    Private Shared Sub SetField(Form As FormNuCb, Name As String, Value As String)
        ' A misspelt or renamed field makes GetField return Nothing, and the call then fails at
        ' once.
        GetType(FormNuCb).GetField(Name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).SetValue(Form, Value)
    End Sub

    Private Shared Sub RunStep(Form As FormNuCb, Name As String, Optional Args As Object() = Nothing)
        ' Args left as Nothing invokes the step with no arguments.
        GetType(FormNuCb).GetMethod(Name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Form, Args)
    End Sub

    ''' <summary>
    ''' The named columns of the callbook row for a call, joined by "|"; "" when there is none.
    ''' </summary>
    Public Shared Function Row(CallSign As String, ParamArray Columns As String()) As String
        ' The database read is whichever one FullNameOfDocDirUsVeDb names at call time, so the
        ' last UseThisProgramFolder decides which callbook answers.
        Using Connection As New Mono.Data.Sqlite.SqliteConnection("Data Source=" & FullNameOfDocDirUsVeDb)
            Connection.Open()
            Using Command As New Mono.Data.Sqlite.SqliteCommand("SELECT * FROM CallBookTable WHERE Call = ?", Connection)
                Command.Parameters.Add(New Mono.Data.Sqlite.SqliteParameter With {.Value = CallSign})
                Using Reader As Mono.Data.Sqlite.SqliteDataReader = Command.ExecuteReader()
                    If Not Reader.Read() Then Return ""
                    ' Columns come back in the order asked; a NULL column gives "" between the
                    ' bars, as in "MO||||".
                    Return String.Join("|", Columns.Select(Function(C) Reader(C).ToString()))
                End Using
            End Using
        End Using
    End Function

    Public Sub AddZipRow(Table As String, Zip As String, State As String, Latitude As Double, Longitude As Double)
        Using Connection As New Mono.Data.Sqlite.SqliteConnection("Data Source=" & FullNameOfDocDirOthS)
            Connection.Open()
            ' The table name is joined into the SQL, while the four values are bound to the "?"
            ' placeholders in column order.
            Using Command As New Mono.Data.Sqlite.SqliteCommand("INSERT INTO " & Table & " (ZipCode, StateCode, Latitude, Longitude) VALUES (?, ?, ?, ?)", Connection)
                For Each Value As Object In {Zip, State, Latitude, Longitude}
                    Command.Parameters.Add(New Mono.Data.Sqlite.SqliteParameter With {.Value = Value})
                Next
                Command.ExecuteNonQuery()
            End Using
        End Using
    End Sub
End Class

''' <summary>
''' Both parts rebuilt once from the files in CallbookFiles; each test reads its rule's rows.
''' </summary>
Public Class BothPartsRebuilt
    Inherits CallbookRebuildSetup

    Public Sub New()
        ' Coordinates out of range in the zip tables count as missing.
        AddZipRow("UsZipCodeTable", "59001", "MT", 45.78, 999)
        AddZipRow("VeZipCodeTable", "T0A 0A0", "AB", 56.24, 999)
        ' xUnit builds this fixture once and shares it with every test of CallbookRebuildTests, so
        ' the rebuild runs once for all of them.
        Rebuild("both")
    End Sub
End Class

Public Class CallbookRebuildTests
    Implements IClassFixture(Of BothPartsRebuilt)

    Private ReadOnly Rebuilt As BothPartsRebuilt

    Public Sub New(Fixture As BothPartsRebuilt)
        Rebuilt = Fixture
        ' Other test classes repoint the shared module paths, so each test points them back at the
        ' fixture's folder before reading.
        Rebuilt.UseThisProgramFolder()
    End Sub

    Private Function Row(CallSign As String, ParamArray Columns As String()) As String
        Return CallbookRebuildSetup.Row(CallSign, Columns)
    End Function

    <Fact>
    Public Sub TheNewCallbookTakesTheFilesRecordsAndTodaysDates()
        ' W1ABC's row must carry every column taken from the FCC files, from the name to the
        ' vanity flag.
        Assert.Equal("Smith|John|12 Elm St|Hartford|CT|Hartford|06103|FN31PS|2015-04-15|2035-04-15|Extra|KA1XYZ|individual|Y",
                     Row("W1ABC", "LastName", "FirstName", "Street", "City", "State", "County", "Zip", "Grid", "DateLicensedYmd", "DateLicExpiresYmd", "Class", "PrevCall", "TypeStation", "VanityCallYn"))
        Assert.Equal("Frechette|Martin|150 Wellington St|Ottawa|ON|K1A 0A6|Canada|FN25DK|VE advanced",
                     Row("VE3ABC", "LastName", "FirstName", "Street", "City", "State", "Zip", "Country", "Grid", "Class"))
        Dim Today As String = Format(Now, "yyyy-MM-dd")
        ' The marker rows AA00US and AA00VE carry the rebuild's date in yyyy-MM-dd.
        Assert.Equal(Today, Row("AA00US", "DateLicensedYmd"))
        Assert.Equal(Today, Row("AA00VE", "DateLicensedYmd"))
        ' W1QZX and VE3QZX are only in the old callbook, so their absence shows that the old
        ' records were deleted.
        Assert.Equal("", Row("W1QZX", "Call"))
        Assert.Equal("", Row("VE3QZX", "Call"))
        ' The old callbook is kept beside the new one in Files.
        Assert.True(File.Exists(Path.Combine(Rebuilt.FilesDir, "UsVeCb-Old")))
        Assert.False(File.Exists(Rebuilt.DownloadDir & "UsVeCbDb"))
    End Sub

    <Fact>
    Public Sub ALicenceThatIsNotActiveDropsItsCallAndSystemId()
        Assert.Equal("", Row("N4ABC", "Call"))
        ' W1ABC's expired licence (another system id) gives neither its address nor its class.
        Assert.Equal("12 Elm St|Extra", Row("W1ABC", "Street", "Class"))
    End Sub

    <Fact>
    Public Sub TheApplicantTypeGivesTheStationType()
        Assert.Equal("Cascade Amateur Radio Club|PO Box 77|club|K7XYZ", Row("W7ABC", "LastName", "Street", "TypeStation", "ClubTrustee"))
        Assert.Equal("", Row("K5ABC", "Call"))
    End Sub

    <Fact>
    Public Sub TheStateMustBeAStateOrATerritoryAndMatchTheZip()
        Assert.Equal("", Row("N5ABC", "Call"))
        Assert.Equal("Puerto Rico (island)|KP3", Row("KP4ABC", "Country", "DxccPrefix"))
        Assert.Equal("Alaska|KL|Juneau", Row("KL7ABC", "Country", "DxccPrefix", "County"))
        ' K0ABC gives Missouri with a Connecticut zip: no county and no position.
        Assert.Equal("MO||||", Row("K0ABC", "State", "County", "Latitude", "Longitude", "Grid"))
    End Sub

    <Fact>
    Public Sub AnOutOfRangeLongitudeLeavesNoPosition()
        ' Both calls expect no position, with the fixture's zip rows having a longitude of 999.
        Assert.Equal("||", Row("K7ABC", "Latitude", "Longitude", "Grid"))
        Assert.Equal("||", Row("VE6ABC", "Latitude", "Longitude", "Grid"))
    End Sub

    <Fact>
    Public Sub TheFirstQualificationFromEDownToAGivesTheCanadianClass()
        Assert.Equal("VE advanced", Row("VE3ABC", "Class"))
        Assert.Equal("VE basic-honors", Row("VA7ABC", "Class"))
        Assert.Equal("VE 5 wpm", Row("VE2ABC", "Class"))
        Assert.Equal("VE basic", Row("VE6ABC", "Class"))
    End Sub

    <Fact>
    Public Sub APostcodeMustHaveSevenCharactersOnceSpaced()
        Assert.Equal("K1A 0A6", Row("VE3ABC", "Zip"))
        ' VE4ABC's postcode does not make seven characters once spaced, so the whole line is
        ' dropped.
        Assert.Equal("", Row("VE4ABC", "Call"))
    End Sub

    <Fact>
    Public Sub AClubLineWithAFullAddressIsStoredAsTheClub()
        Assert.Equal("Club Radio Amateur De Montreal|55 Rue Sherbrooke|Montreal|QC|H2Y 1C6|club",
                     Row("VE2ABC", "LastName", "Street", "City", "State", "Zip", "TypeStation"))
    End Sub

    <Fact>
    Public Sub CanadianLinesWithoutCityOrProvinceOrFullLengthAreSkipped()
        Assert.Equal("", Row("VE1ABC", "Call"))
        Assert.Equal("", Row("VE9ABC", "Call"))
        Assert.Equal("", Row("VE5ABC", "Call"))
    End Sub

End Class

Public Class OneCountryRebuildTests

    <Fact>
    Public Sub AUsRebuildKeepsTheCanadianPart()
        ' A setup of its own, not the shared fixture, because this rebuild changes the callbook it
        ' starts from.
        Dim Setup As New CallbookRebuildSetup
        ' The Canadian values are read before the rebuild so they can be compared after it.
        Dim VeBefore As String = CallbookRebuildSetup.Row("VE3QZX", "LastName", "Zip", "Class")
        Dim VeDate As String = CallbookRebuildSetup.Row("AA00VE", "DateLicensedYmd")
        Setup.Rebuild("fcc")
        Assert.Equal("Smith", CallbookRebuildSetup.Row("W1ABC", "LastName"))
        Assert.Equal("", CallbookRebuildSetup.Row("W1QZX", "Call"))
        ' VE3ABC exists only in the downloaded ISED file, and an "fcc" rebuild never adds it.
        Assert.Equal("", CallbookRebuildSetup.Row("VE3ABC", "Call"))
        Assert.Equal(VeBefore, CallbookRebuildSetup.Row("VE3QZX", "LastName", "Zip", "Class"))
        ' The Canadian date marker stays unchanged, while the US one gets today's date.
        Assert.Equal(VeDate, CallbookRebuildSetup.Row("AA00VE", "DateLicensedYmd"))
        Assert.Equal(Format(Now, "yyyy-MM-dd"), CallbookRebuildSetup.Row("AA00US", "DateLicensedYmd"))
    End Sub

End Class
