' The look-ups of FormMm.8/9.vb reach the callbook stand-ins (stubs/callbooks) that the build
' puts beside MicroLog.exe; each test writes its own data file to a temp folder.
Public Class CallbookTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit creates a new instance of this class for each fact, so every test gets its own form
    ''' and temp folder.
    ''' </summary>
    Private ReadOnly Mm As New FormMm
    Private ReadOnly Dir As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())

    Public Sub New()
        ' The calls looked up here are entered at home, not portable, whatever a test before set.
        OperatingPortable = False
    End Sub

    Private Sub Run(Name As String, ParamArray Args() As Object)
        ' The look-ups are private methods; their results land in module-level variables that the
        ' asserts read directly.
        GetType(FormMm).GetMethod(Name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Mm, Args)
    End Sub

    ''' <summary>
    ''' Writes the lines to Dir\Name\FileName, creating any subfolder that FileName holds, and
    ''' returns Dir\Name with a trailing separator. For example, Folder("Ham0", "hamcall.dat", …)
    ''' gives "&lt;Dir&gt;\Ham0\".
    ''' </summary>
    Private Function Folder(Name As String, FileName As String, ParamArray Lines() As String) As String
        Dim F As String = Path.Combine(Dir, Name)
        Directory.CreateDirectory(Path.GetDirectoryName(Path.Combine(F, FileName)))
        File.WriteAllLines(Path.Combine(F, FileName), Lines)
        Return F & Path.DirectorySeparatorChar
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        Mm.Dispose()
        If Directory.Exists(Dir) Then Directory.Delete(Dir, True)
    End Sub

    <Fact>
    Public Sub RacCdGivesTheRecordOfAFoundCall()
        ' The first line, "RAC-CD 1", marks the file's format; the same data without it gives "N".
        PathToRacDb = Folder("Radio Amateur Callbook", Path.Combine("data", "thedata.dat"), "RAC-CD 1",
            "W1XYZ|3=smith|4=newington|5=06111|6=ct|7=E|16=United States|25=John",
            "G3ABC|2=brown,peter,12 high st,leeds|16=England")
        Run("GetHamsRecFromRacCbDb", "W1XYZ")
        Assert.Equal("Y", RecInRacDbYn)
        ' The values come back capitalised (smith to Smith, ct to CT), and the "United States"
        ' country becomes "US" in field 22.
        Assert.Equal({"W1XYZ", "Smith", "Newington", "06111", "CT", "E", "US"},
                     {RacDbFieldArray(1), RacDbFieldArray(3), RacDbFieldArray(4), RacDbFieldArray(5),
                      RacDbFieldArray(6), RacDbFieldArray(7), RacDbFieldArray(22)})
        Run("GetHamsRecFromRacCbDb", "G3ABC")
        ' A country other than the United States gives "DX".
        Assert.Equal("DX", RacDbFieldArray(22))
        Assert.Equal("Brown, Peter, 12 High St, Leeds", RacRecNameAddrField)
        Run("GetHamsRecFromRacCbDb", "K9NOT")
        Assert.Equal("N", RecInRacDbYn)
    End Sub

    <Fact>
    Public Sub RacCdWithoutItsDataFileOrOfAnotherFormatGivesNothing()
        PathToRacDb = Folder("Radio Amateur Callbook", Path.Combine("data", "thedata.dat"), "W1XYZ|3=Smith")
        Run("GetHamsRecFromRacCbDb", "W1XYZ")
        Assert.Equal("N", RecInRacDbYn)
        ' A folder that does not exist also gives "N".
        PathToRacDb = Path.Combine(Dir, "elsewhere") & Path.DirectorySeparatorChar
        Run("GetHamsRecFromRacCbDb", "W1XYZ")
        Assert.Equal("N", RecInRacDbYn)
    End Sub

    <Fact>
    Public Sub HamCallGivesTheRecordOfAFoundCall()
        ' The file starts with its "HAMCALL 1" line; the same record written under another folder
        ' without that line is not found.
        PathToBmaDb = Folder("Ham0", "hamcall.dat", "HAMCALL 1",
            "G3XYZ|2=a|3=I|4=peter|6=brown|9=leeds|13=19850301|20=g4qsl|27=12345", "G4XYZ|4=anne|6=green|9=york")
        Run("GetHamsRecFromBmaCbDb", "G3XYZ")
        Assert.Equal("Y", RecInBmaDbYn)
        Assert.Equal({"G3XYZ", "A", "Peter", "Brown", "Leeds", "19850301", "G4QSL"},
                     {BmaDbFieldArray(1), BmaDbFieldArray(2), BmaDbFieldArray(4), BmaDbFieldArray(6),
                      BmaDbFieldArray(9), BmaDbFieldArray(13), BmaDbFieldArray(20)})
        ' A record without a station type still fills the rest.
        Run("ClearQsoRelatedVars")
        Run("GetHamsRecFromBmaCbDb", "G4XYZ")
        Run("CopyBmaQrzOrRacDataToHamsData", "Bma", "G4XYZ")
        Assert.Equal({"", "Anne", "Green", "York"}, {TypeStation, FirstName, LastName, CityHomeLoc})
        Run("GetHamsRecFromBmaCbDb", "K9NOT")
        Assert.Equal("N", RecInBmaDbYn)
        PathToBmaDb = Folder("Other", "hamcall.dat", "G3XYZ|4=Peter")
        Run("GetHamsRecFromBmaCbDb", "G3XYZ")
        Assert.Equal("N", RecInBmaDbYn)
    End Sub

    <Fact>
    Public Sub RacClassFillsOnlyAnEmptyClass()
        PathToRacDb = Folder("Radio Amateur Callbook", Path.Combine("data", "thedata.dat"), "RAC-CD 1",
            "W1XYZ|3=Smith|6=CT|7=E|16=United States|25=John")
        ' The state lists are seeded so that CT counts as a known state when the record is copied.
        WasStates = "CT~"
        Arr_Svst_StateCode(0) = "CT"
        Run("ClearQsoRelatedVars")
        Run("GetHamsRecFromRacCbDb", "W1XYZ")
        Run("CopyBmaQrzOrRacDataToHamsData", "Rac", "W1XYZ")
        Assert.Equal({"Extra", "John", "Smith", "CT"}, {HisClass, FirstName, LastName, StateCodeHomeLoc})
        ' A second copy leaves an already-filled class alone.
        HisClass = "General"
        Run("CopyBmaQrzOrRacDataToHamsData", "Rac", "W1XYZ")
        Assert.Equal("General", HisClass)
    End Sub

End Class
