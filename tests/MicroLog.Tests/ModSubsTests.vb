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
    Public Sub LogNameIsTakenAfterTheLastSeparator()
        Dim LongForm As String = "", ShortForm As String = ""
        ExtractLogNameFromFullName(Path.Combine("C:\MicroLog Files (4p1)", "Logs", "MyLog-Field Day"), LongForm, ShortForm)
        Assert.Equal("MyLog-Field Day", LongForm)
        Assert.Equal("Field Day", ShortForm)
    End Sub

End Class
