''' <summary>
''' Calls the program's shared routines directly, without a window, and reads their results from
''' ByRef arguments and shared variables. Grid squares are derived from latitude and longitude, and
''' an out-of-range latitude yields an empty grid. Dates are checked against the chosen format and
''' times against a single day. Call parsing needs the state-name arrays filled first, from the OthS
''' file that FullNameOfDocDirOthS points to. It then reports "ok", "?" or "error" and sets the home
''' and transmitter prefixes. Log names keep the part after the last path separator, and the short
''' form drops the part up to the hyphen.
''' </summary>
Public Class ModSubsTests

    <Fact>
    Public Sub GridSquareFromLatitudeAndLongitude()
        Dim Grid As String = ""
        ConvertLatLongToGrid("40.75", "-74.01", Grid)
        Assert.Equal("FN20XS", Grid)
        ConvertLatLongToGrid("95", "-74.0", Grid)
        Assert.Equal("", Grid)
    End Sub

    <Fact>
    Public Sub DatesAreCheckedInTheChosenFormat()
        Assert.True(ValidDate("2024-02-29", "yyyy-mm-dd"))
        Assert.False(ValidDate("2024-13-01", "yyyy-mm-dd"))
        Assert.True(ValidDate("12/31/2023", "mm/dd/yyyy"))
        Assert.False(ValidDate("31/12/2023", "mm/dd/yyyy"))
    End Sub

    <Fact>
    Public Sub CallsAreSplitIntoHomeAndTransmitterPrefixes()
        FullNameOfDocDirOthS = Path.Combine(ScratchDirWith("OthS"), "OthS")
        FillStateNameEtcArrays()
        Dim Result As String = ""
        ParseCallEntered("W1QZX/VE3", Result)
        Assert.Equal("ok", Result)
        Assert.True(OperatingPortable)
        Assert.Equal("W1QZX", HisCall)
        Assert.Equal("K", DxccPrefixHomeLoc)
        Assert.Equal("VE", DxccPrefixXmtrLoc)
        Assert.Equal("VE3", WpxPrefixXmtrLoc)
        ParseCallEntered("4X4QZX/QRP", Result)
        Assert.Equal("ok", Result)
        Assert.False(OperatingPortable)
        Assert.Equal("4X4", WpxPrefixXmtrLoc)
        ParseCallEntered("W1QZX/VE3/K2", Result)
        Assert.Equal("?", Result)
        Assert.Equal("Unknown", CountryXmtrLoc)
        ParseCallEntered("W1QZXW1QZXW1QZXW", Result)
        Assert.Equal("error", Result)
    End Sub

    <Fact>
    Public Sub TimesAreTakenAsHoursAndMinutesOfOneDay()
        Dim Entered As String = "0130"
        AddColonToEnteredTime(Entered)
        Assert.Equal("01:30", Entered)
        Assert.True(ValidTime("23:59"))
        Assert.False(ValidTime("24:00"))
        Assert.False(ValidTime("12:60"))
        Entered = "130"
        AddColonToEnteredTime(Entered)
        Assert.False(ValidTime(Entered))
    End Sub

    <Fact>
    Public Sub LogNameIsTakenAfterTheLastSeparator()
        Dim LongForm As String = "", ShortForm As String = ""
        ExtractLogNameFromFullName(Path.Combine("C:\MicroLog Files (4p1)", "Logs", "MyLog-Field Day"), LongForm, ShortForm)
        Assert.Equal("MyLog-Field Day", LongForm)
        Assert.Equal("Field Day", ShortForm)
    End Sub

End Class
