''' <summary>
''' The main window's panes, awards, setup and help, each run from the program's start.
''' </summary>
Public Class PanesAwardsSetupHelpTests
    Implements IDisposable

    ''' <summary>
    ''' Restored in Dispose after every test.
    ''' </summary>
    Private ReadOnly Before As String = Directory.GetCurrentDirectory()

    ''' <summary>
    ''' Starts the main window in a scratch program folder whose log holds the given contacts,
    ''' each one call, band, mode, state and confirmed flag.
    ''' </summary>
    Private Function StartMainWindow(ParamArray Contacts As String()()) As FormMm
        Directory.SetCurrentDirectory(ScratchProgramDir())
        ' Runs before the inserts so FullNameOfCurrentLogOpen names the log they fill.
        DetermineTypeOfRun()
        Using Cn As New Mono.Data.Sqlite.SqliteConnection("Data Source=" & FullNameOfCurrentLogOpen)
            Cn.Open()
            For I As Integer = 0 To Contacts.Length - 1
                ' The positional parameters are bound in order: the key first, then the contact's
                ' five values in column order. Date and time are the same for every contact.
                Dim Cmd As New Mono.Data.Sqlite.SqliteCommand("INSERT INTO HamLogTable (LogRecKeyYmdHmNnnn, UtcQsoDateYmd, UtcQsoTimeHm, " &
                    "HisCall, QsoBand, QsoMode, StateCodeXmtrLoc, QsoConfirmedYn) VALUES (?, '2026-12-15', '06:00', ?, ?, ?, ?, ?)", Cn)
                ' The contact's index becomes the minute: index 0 gives "2026121506000000", index
                ' 1 gives "2026121506010000".
                Cmd.Parameters.Add(New Mono.Data.Sqlite.SqliteParameter With {.Value = "20261215060" & I & "0000"})
                For Each Value As String In Contacts(I)
                    Cmd.Parameters.Add(New Mono.Data.Sqlite.SqliteParameter With {.Value = Value})
                Next
                Cmd.ExecuteNonQuery()
            Next
        End Using
        ' Shown only after the inserts, so its load code lists these rows.
        Global.MicroLog.My.MyProject.Forms.FormMm.Show()
        Return Global.MicroLog.My.MyProject.Forms.FormMm
    End Function

    Private Shared Sub Click(C As Control)
        ' Uses Control's OnClick, so picture boxes without PerformClick can be clicked.
        GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(C, {EventArgs.Empty})
    End Sub

    ''' <summary>
    ''' Runs Print and returns the text of the new PDF in ~/PDF (the CUPS-PDF queue) that holds
    ''' Expected, or "" when none comes within half a minute.
    ''' </summary>
    Private Shared Function PrintedPdfText(Print As Action, Expected As String) As String
        Dim PdfDir As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "PDF")
        Directory.CreateDirectory(PdfDir)
        ' The files already present are excluded, so only output from this Print is read.
        Dim Old As String() = Directory.GetFiles(PdfDir)
        Print()
        ' Polls every 500 ms, 60 times, for half a minute. A file not yet complete stays in the
        ' new set and is read again next round.
        For Wait As Integer = 1 To 60
            Threading.Thread.Sleep(500)
            For Each Pdf As String In Directory.GetFiles(PdfDir).Except(Old)
                ' pdftotext writes the laid-out text to standard output, read to the end before
                ' waiting for exit.
                Dim P As Process = Process.Start(New ProcessStartInfo("pdftotext", "-layout """ & Pdf & """ -") With {.UseShellExecute = False, .RedirectStandardOutput = True})
                Dim Text As String = P.StandardOutput.ReadToEnd()
                P.WaitForExit()
                If Text.Contains(Expected) Then Return Text
            Next
        Next
        Return ""
    End Function

    <Fact>
    Public Sub AThumbnailClickShowsItsPaneAndTheChoiceComesBackOnTheNextStart()
        Dim F As FormMm = StartMainWindow({"W1QZX", "20 m", "phone", "CT", ""})
        Click(F.PicBoxGrLnMap)
        Assert.Equal("GrLine", LogDefMmLeftBlowupImage)
        F.Close() : F.Dispose()
        ' Cleared in memory, so the assert after the restart proves the choice was read back from
        ' the log.
        LogDefMmLeftBlowupImage = ""
        F = Global.MicroLog.My.MyProject.Forms.FormMm
        F.Show()
        Assert.Equal("GrLine", LogDefMmLeftBlowupImage)
        Assert.True(F.PicBoxLeftBlowUpInside.Visible)
    End Sub

    <Fact>
    Public Sub TheStatesAwardCountsTheLoggedStatesAndPrintsTheTable()
        ' States worked are CT (twice), NY and CA, which is 3, and only the first is confirmed,
        ' which is 1. By band and mode, 20 m phone has 2 worked and 1 confirmed, and 40 m ft8 has
        ' 2 worked and 0 confirmed.
        Dim F As FormMm = StartMainWindow({"W1QZX", "20 m", "phone", "CT", "Y"}, {"K2QZX", "20 m", "phone", "NY", ""},
                                          {"W1QZX", "40 m", "ft8", "CT", ""}, {"K6QZX", "40 m", "ft8", "CA", ""})
        F.ButtonAwards.PerformClick()
        Dim S As FormStat = Global.MicroLog.My.MyProject.Forms.FormStat
        S.ButtonDisp.PerformClick()
        Assert.Equal("3", S.LabTotWorkX.Text)
        Assert.Equal("1", S.LabTotConfX.Text)
        Assert.Equal({"California", "Connecticut", "New York"}, S.ListViewWork.Items.Cast(Of ListViewItem).Select(Function(I) I.Text).OrderBy(Function(T) T))
        Dim Text As String = PrintedPdfText(Sub() S.ButtonPrint.PerformClick(), "any band any mode")
        Assert.Matches("20 m\s+phone\s+2\s+1", Text)
        Assert.Matches("40 m\s+ft8\s+2\s+0", Text)
        S.ButtonExit.PerformClick()
    End Sub

    <Fact>
    Public Sub AnAwardOfNumbersCountsABlankNumberAsNone()
        Dim F As FormMm = StartMainWindow({"W1QZX", "20 m", "phone", "CT", ""})
        F.ButtonAwards.PerformClick()
        Dim S As FormStat = Global.MicroLog.My.MyProject.Forms.FormStat
        ' Picks the first award in the list. The contact has no number, so none is worked.
        S.ComboAward.SelectedIndex = 0
        S.ButtonDisp.PerformClick()
        Assert.Equal("0", S.LabTotWorkX.Text)
        S.ButtonExit.PerformClick()
    End Sub

    <Fact>
    Public Sub SetupIsCheckedAsTypedSavedToTheLogAndShownInTheMainWindow()
        Dim F As FormMm = StartMainWindow({"W1QZX", "20 m", "phone", "CT", ""})
        F.ButtonSetup.PerformClick()
        Dim S As FormSetu = Global.MicroLog.My.MyProject.Forms.FormSetu
        ' Setting ActiveControl moves focus, so leaving each box runs its check.
        S.ActiveControl = S.TbMyCall
        S.TbMyCall.Text = "w0qzx"
        S.ActiveControl = S.TbMyRig
        Dim Quote As New KeyPressEventArgs("'"c)
        ' A typed apostrophe must be refused through Handled, while the pasted text below bypasses
        ' the key check and is kept.
        GetType(Control).GetMethod("OnKeyPress", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(S.TbMyRig, {Quote})
        Assert.True(Quote.Handled)
        S.TbMyRig.Text = "Joe's rig" ' pasted
        S.ActiveControl = S.TbMyLoc
        S.ButtonLatLongGuess.PerformClick()
        ' The chosen format must turn the stored date 2026-12-15 into 12/15/2026 in the main list.
        S.ComboDtFmt.SelectedIndex = S.ComboDtFmt.FindStringExact("mm/dd/yyyy")
        S.ButtonExit.PerformClick()
        ' Cleared in memory, so the asserts show the values were saved to the log and read back.
        MyCall = "" : DefMyLatitude = "" : DefMyLongitude = "" : DefMyRig = ""
        ReadTheLogDefaultsRecord(FullNameOfCurrentLogOpen)
        Assert.Equal("W0QZX", MyCall)
        Assert.Equal("Joe's rig", DefMyRig)
        Assert.Equal("37.17", DefMyLatitude)
        Assert.Equal("-93.31", DefMyLongitude)
        Assert.Equal("12/15/2026", F.ListView1.Items(0).SubItems(2).Text)
    End Sub

    <Fact>
    Public Sub TheLogColumnChosenInSetupShowsInTheMainWindow()
        Dim F As FormMm = StartMainWindow({"W1QZX", "20 m", "phone", "CT", ""})
        F.ButtonSetup.PerformClick()
        Global.MicroLog.My.MyProject.Forms.FormSetu.ButtonMmLb.PerformClick()
        Dim S As FormSelF = Global.MicroLog.My.MyProject.Forms.FormSelF
        ' Unchecks eight columns, leaving mode as the only one after the first.
        For Each Box As CheckBox In {S.ChkBoxCall, S.ChkBoxUtcDt, S.ChkBoxUtcTime, S.ChkBoxFname, S.ChkBoxXcity, S.ChkBoxXstate, S.ChkBoxXcountry, S.ChkBoxBand}
            Box.Checked = False
        Next
        S.ButtonDisp.PerformClick()
        S.ButtonExit.PerformClick()
        Assert.Equal({"mode"}, F.ListView1.Columns.Cast(Of ColumnHeader).Skip(1).Select(Function(C) C.Text))
        Assert.Equal("phone", F.ListView1.Items(0).SubItems(1).Text)
    End Sub

    <Fact>
    Public Sub AHelpTopicPrintsItsSection()
        PathOfProgramDir = ProgramDir
        ' Shared sizes and paths the help window reads; set before it is constructed.
        FormWidth = 1000 : FormHeight = 700 : ScrWidRatio = 1 : ScrHtRatio = 1
        Dim H As New FormHelp
        H.Show()
        H.ComboHelp.SelectedIndex = H.ComboHelp.FindString(" Adding or Changing records")
        Dim Text As String = PrintedPdfText(Sub() H.ButtonPrint.PerformClick(), "adding or changing records")
        Assert.Contains("click (add to log)", Text)
        H.Close() : H.Dispose()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' ToArray copies the list, because closing a form removes it from Application.OpenForms.
        For Each Open As Form In Application.OpenForms.Cast(Of Form).ToArray()
            Open.Close() : Open.Dispose()
        Next
        Directory.SetCurrentDirectory(Before)
    End Sub
End Class
