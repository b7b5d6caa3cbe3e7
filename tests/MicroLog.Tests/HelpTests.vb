''' <summary>
''' Opens the help window at fixed size values and steps through every topic after the first. It
''' collects each topic whose text is shorter than 20 characters or still holds "~~~". The list must
''' end up empty.
''' </summary>
Public Class HelpTests

    <Fact>
    Public Sub EveryHelpTopicHasItsSectionInTheManual()
        PathOfProgramDir = ProgramDir
        FormWidth = 1000 : FormHeight = 700 : ScrWidRatio = 1 : ScrHtRatio = 1
        Dim F As New FormHelp
        F.Show()
        Dim Missing As String = ""
        For I As Integer = 1 To F.ComboHelp.Items.Count - 1
            F.ComboHelp.SelectedIndex = I
            If F.TbNotes.Text.Length < 20 OrElse F.TbNotes.Text.Contains("~~~") Then Missing &= F.ComboHelp.Items(I).ToString & "|"
        Next
        F.Close()
        F.Dispose()
        Assert.Equal("", Missing)
    End Sub

End Class
