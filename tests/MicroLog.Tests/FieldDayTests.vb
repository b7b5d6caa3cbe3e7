''' <summary>
''' The field-day window, opened the way a user opens it: the program started in a scratch folder on
''' a log that already holds field-day contacts, then FormFd shown from the main window.
''' </summary>
Public Class FieldDayTests
    Implements IDisposable

    ''' <summary>
    ''' The current directory is changed during each test and restored on Dispose.
    ''' </summary>
    Private ReadOnly Before As String = Directory.GetCurrentDirectory()
    Private Fd As FormFd

    ''' <summary>
    ''' Starts the program on a log holding the given field-day contacts ("call,band,mode,his class,
    ''' his section,state,prefix,GOTA operator", oldest first), then opens the field-day window with
    ''' 20 m phone and "2A MO" as the defaults.
    ''' </summary>
    Private Sub OpenFieldDay(ParamArray Contacts As String())
        ' The program's start-up is run with the scratch folder as the current directory.
        Directory.SetCurrentDirectory(ScratchProgramDir())
        DetermineTypeOfRun()
        ' One SQL script: the defaults update, then one INSERT for each contact.
        Dim Sql As String = "UPDATE LogDefaultsTable SET DefBand = '20 m', DefMode = 'phone', FdDefMyClass = '2A', FdDefMySect = 'MO', FdDefMyReptToHim = '2A MO';"
        For N As Integer = 0 To Contacts.Length - 1
            Dim F As String() = Contacts(N).Split(","c)
            ' N gives both the key and the time, e.g. the first contact gets key 2025062818000000
            ' and time 18:00, and the second 2025062818010000 and 18:01. This keeps the contacts
            ' oldest first while N is a single digit. F(1) and F(2) fill both the normal and the
            ' field-day band and mode, and the trailing comma of "…,K," leaves F(7), the GOTA
            ' operator, empty.
            Sql &= "INSERT INTO HamLogTable (LogRecKeyYmdHmNnnn, HisCall, QsoBand, QsoMode, FdBand, FdMode, FdHisClass, FdHisSect, " &
                   "StateCodeXmtrLoc, DxccPrefixXmtrLoc, FdGotaOp, FdMyClass, FdMySect, FdMyReptToHim, UtcQsoDateYmd, UtcQsoTimeHm) VALUES ('20250628180" & N & "0000', '" &
                   F(0) & "', '" & F(1) & "', '" & F(2) & "', '" & F(1) & "', '" & F(2) & "', '" & F(3) & "', '" & F(4) & "', '" &
                   F(5) & "', '" & F(6) & "', '" & F(7) & "', '2A', 'MO', '2A MO', '2025-06-28', '18:0" & N & "');"
        Next
        MakeDbFile(FullNameOfCurrentLogOpen, Sql)
        ' The main window is shown first, as at start-up; its one-second timer is then stopped so
        ' it does not tick during the test.
        MicroLog.My.MyProject.Forms.FormMm.Show()
        MicroLog.My.MyProject.Forms.FormMm.TimerOneSec.Enabled = False
        Fd = MicroLog.My.MyProject.Forms.FormFd
        Fd.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Setting a My.Forms default instance to Nothing disposes it, so the next test gets fresh
        ' forms.
        MicroLog.My.MyProject.Forms.FormFd = Nothing
        MicroLog.My.MyProject.Forms.FormMm = Nothing
        ' The return tag and the entry state live in modules and would carry over to the next start.
        ReturningToFormMmFrom = ""
        EnteredOrSelected = ""
        Directory.SetCurrentDirectory(Before)
    End Sub

    ''' <summary>
    ''' Types text into a box and moves on to the next one, as the user does with the Tab key.
    ''' </summary>
    Private Sub Enter(Box As Control, Text As String, NextBox As Control)
        ' Selecting the box, then the next one, fires the box's focus-leave handling with the new
        ' text in place.
        Box.Select()
        Box.Text = Text
        NextBox.Select()
    End Sub

    ''' <summary>
    ''' Lets the window's one-second clock tick once, which sets the add, replace and delete buttons.
    ''' </summary>
    Private Sub LetTheClockTick()
        ' 1.2 seconds leaves room for one tick; DoEvents pumps the message loop so the Windows
        ' Forms timer can fire.
        Dim Until As Date = Now.AddSeconds(1.2)
        While Now < Until
            Application.DoEvents()
        End While
    End Sub

    ''' <summary>
    ''' Clicks a row of the log list.
    ''' </summary>
    Private Sub ClickRow(TheCall As String)
        ' Column 1 of the list holds the call; First throws if no row has it.
        Dim Row As ListViewItem = Fd.ListViewLog.Items.Cast(Of ListViewItem).First(Function(R) R.SubItems(1).Text = TheCall)
        Fd.ListViewLog.Select()
        Row.Selected = True
        ' OnClick is protected, so it is called through reflection to raise the list's Click event
        ' as a real click would.
        GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Fd.ListViewLog, {EventArgs.Empty})
    End Sub

    <Fact>
    Public Sub OpeningShowsTheLogsFieldDayContactsTotalsAndSections()
        OpenFieldDay("W1QZX,20 m,phone,3A,CT,CT,K,", "VE3QZX,40 m,cw,1D,ONE,ON,VE,", "W0QZX,40 m,rtty,2A,MO,MO,K,")
        ' Three contacts are stored but two are listed; the list is newest first, so W1QZX, the
        ' oldest listed, is row 1.
        Assert.Equal(2, Fd.ListViewLog.Items.Count)
        Assert.Equal("3A CT", Fd.ListViewLog.Items(1).SubItems(4).Text)
        Assert.Equal({"1", "1", "0", "2"}, {Fd.LabPhoneN.Text, Fd.LabCwN.Text, Fd.LabDigN.Text, Fd.LabTotN.Text})
        Assert.Equal("CT", FdArrUsWorkedSections(0))
        Assert.Equal("ONE", FdArrVeWorkedSections(0))
        Assert.NotNull(Fd.PicBoxBandChart.Image)
    End Sub

    <Fact>
    Public Sub EnteringACallLooksItUpAndFillsTheSectionAndTheMapDot()
        OpenFieldDay("W1QZX,20 m,phone,3A,CT,CT,K,")
        ' The call is typed in lowercase and comes back uppercase, with the address and section
        ' from the callbook.
        Enter(Fd.TbCall, "k6qzx", Fd.TbClass)
        Assert.Equal("K6QZX", Fd.TbCall.Text)
        Assert.Contains("Sunny Coast .. Los Angeles .. CA", Fd.LabNaAdr.Text)
        Assert.Equal("LAX", Fd.TbSection.Text)
        Dim Row As Integer = Array.IndexOf(Arr_Md4fduvm_ArrlSectionCode, "LAX")
        ' The dot is read at the map position kept for the LAX section's row in the section
        ' arrays.
        Dim Dot As System.Drawing.Color = CType(Fd.PicBoxUsMap.Image, System.Drawing.Bitmap).GetPixel(CInt(Arr_Md4fduvm_UsVeMapRdXPix(Row)), CInt(Arr_Md4fduvm_UsVeMapRdYPix(Row)))
        Assert.Equal(System.Drawing.Color.Red.ToArgb(), Dot.ToArgb())
    End Sub

    <Fact>
    Public Sub ACallWorkedOnTheSameBandAndModeIsADuplicateWhateverWasWorkedBefore()
        ' W1QZX's latest contact is 20 m phone, which is the window's default band and mode, so
        ' entering it again is a duplicate even though it was also worked on 40 m cw.
        OpenFieldDay("W1QZX,40 m,cw,3A,CT,CT,K,", "W1QZX,20 m,phone,3A,CT,CT,K,")
        ' The queued "ok" answers the duplicate message box, whose title is then checked.
        AnswerDialogsWith("ok")
        Enter(Fd.TbCall, "W1QZX", Fd.TbClass)
        Assert.Equal("  Duplicate Call.", MessageBoxTitleBar)
        Assert.Equal("", Fd.TbCall.Text)
    End Sub

    <Fact>
    Public Sub AddingWritesTheContactWithItsFieldDayColumns()
        OpenFieldDay("W1QZX,20 m,phone,3A,CT,CT,K,")
        Enter(Fd.TbFreq, "14.250", Fd.TbCall)
        Enter(Fd.TbCall, "K6QZX", Fd.TbClass)
        Enter(Fd.TbClass, "1e", Fd.TbGotaOp)
        Enter(Fd.TbGotaOp, "Ann", Fd.TbNotes)
        Fd.ChkBoxSat.Checked = True
        Fd.ChkBoxNatPow.Checked = True
        LetTheClockTick()
        Fd.ButtonAdd.PerformClick()
        ' Traced: the typed class 1e becomes 1E and the section LAX comes from the look-up, giving
        ' the report "1E LAX". 2A, MO and "2A MO" are the defaults, Ann and the two Y flags come
        ' from the boxes, and 20 m, 14.250 and phone are the default band, the typed frequency and
        ' the default mode.
        Assert.Equal("1E|LAX|1E LAX|LAX|2A|MO|2A MO|Ann|Y|Y|20 m|14.250|phone",
                     DbValue(FullNameOfCurrentLogOpen, "SELECT FdHisClass || '|' || FdHisSect || '|' || ReptHis2me || '|' || ArrlSectCodeXmtrLoc || '|' || FdMyClass || '|' || FdMySect || '|' || " &
                             "FdMyReptToHim || '|' || FdGotaOp || '|' || FdSat || '|' || FdNatPow || '|' || FdBand || '|' || FdFreq || '|' || FdMode FROM HamLogTable WHERE HisCall = 'K6QZX'"))
        ' The new contact heads the list, and the call box is cleared for the next one.
        Assert.Equal("K6QZX", Fd.ListViewLog.Items(0).SubItems(1).Text)
        Assert.Equal("", Fd.TbCall.Text)
    End Sub

    <Fact>
    Public Sub ASelectedContactIsReplacedOrDeletedAndEscapeCancels()
        OpenFieldDay("W1QZX,20 m,phone,3A,CT,CT,K,", "VE3QZX,20 m,phone,1D,ONE,ON,VE,")
        ' Clicking a row loads it into the boxes; Replace then writes the changed class over the
        ' stored contact.
        ClickRow("VE3QZX")
        Enter(Fd.TbClass, "2B", Fd.TbNotes)
        Fd.ButtonRep.PerformClick()
        Assert.Equal("2B ONE", DbValue(FullNameOfCurrentLogOpen, "SELECT FdHisClass || ' ' || FdHisSect FROM HamLogTable WHERE HisCall = 'VE3QZX'"))
        ClickRow("W1QZX")
        Assert.Equal("W1QZX", Fd.TbCall.Text)
        ' The form's CancelButton is what Escape presses, and it clears the loaded contact.
        Fd.CancelButton.PerformClick()
        Assert.Equal("", Fd.TbCall.Text)
        ClickRow("W1QZX")
        ' The queued "yes" answers the delete confirmation.
        AnswerDialogsWith("yes")
        Fd.ButtonDel.PerformClick()
        Assert.Equal("0", DbValue(FullNameOfCurrentLogOpen, "SELECT count(*) FROM HamLogTable WHERE HisCall = 'W1QZX'"))
        Assert.Equal(1, Fd.ListViewLog.Items.Count)
    End Sub

    <Fact>
    Public Sub ABandNotForFieldDayBlanksTheEntryAndTheDefaultsAreSaved()
        OpenFieldDay("W1QZX,20 m,phone,3A,CT,CT,K,")
        ' "1d on" is saved as class 1D, section ONS and report "1D ONS".
        Enter(Fd.TbMyReptToHim, "1d on", Fd.TbGotaOp)
        Enter(Fd.TbGotaOp, "Ann", Fd.TbNotes)
        Fd.ChkBoxNatPow.Checked = True
        ' Picking 30 m, which is not a field-day band, disables the call box and writes the
        ' defaults to the log at once.
        Fd.ComboBand.SelectedIndex = Array.IndexOf(ArrBands, "30 m")
        Assert.False(Fd.TbCall.Enabled)
        Assert.Equal("30 m|1D|ONS|1D ONS|Ann|Y", DbValue(FullNameOfCurrentLogOpen, "SELECT DefBand || '|' || FdDefMyClass || '|' || FdDefMySect || '|' || FdDefMyReptToHim || '|' || FdDefGotaOp || '|' || FdDefNatPow FROM LogDefaultsTable"))
    End Sub

    <Fact>
    Public Sub ABadDateKeepsTheDateTypedBeforeAndUpdateTimeSetsNow()
        OpenFieldDay("W1QZX,20 m,phone,3A,CT,CT,K,")
        Enter(Fd.TbCall, "K6QZX", Fd.TbClass)
        Enter(Fd.TbUtcDate, "2025-06-28", Fd.TbUtcTime)
        ' 2025-13-45 is not a valid date, so both the box and UtcQsoDateYmd keep 2025-06-28.
        Enter(Fd.TbUtcDate, "2025-13-45", Fd.TbUtcTime)
        Assert.Equal("2025-06-28", Fd.TbUtcDate.Text)
        Assert.Equal("2025-06-28", UtcQsoDateYmd)
        Fd.ButtonResetTime.PerformClick()
        Assert.Equal(FormatDateForUser(NowUtcDateYmd), Fd.TbUtcDate.Text)
        Assert.Equal(NowUtcTimeHm, Fd.TbUtcTime.Text)
    End Sub

    <Fact>
    Public Sub TheDocumentationFilesCountTheContacts()
        ' K6QZX has Ann as its GOTA operator, so the non-GOTA total is 3 and K6QZX counts only in
        ' the GOTA bonus. W1QZX is worked on two bands.
        OpenFieldDay("W1QZX,20 m,phone,3A,CT,CT,K,", "N4QZX,40 m,cw,2A,WCF,FL,K,", "K6QZX,40 m,phone,1E,LAX,CA,K,Ann", "W1QZX,40 m,cw,3A,CT,CT,K,")
        ' A cancelled folder choice writes nothing, and the clock goes on (the click takes the focus
        ' from the call box first, whose LostFocus starts the clock too).
        AnswerDialogsWith("Cancel", "OK", "ok")
        Fd.ButtonPrint.Select()
        Fd.ButtonPrint.PerformClick()
        Assert.True(Fd.TimerOneSec.Enabled)
        Fd.ButtonPrint.PerformClick()
        Dim Breakdown As String = File.ReadAllText(Path.Combine(PathOfDocTxtFilesDir, "BandModeQsoBreakdown.txt"))
        ' The 40 m row counts its two cw contacts and the 20 m row its one phone contact, each in
        ' its own mode column.
        Assert.Contains("40 m        2              0              0", Breakdown)
        Assert.Contains("20 m        0              0              1", Breakdown)
        Assert.Contains("Total (non-GOTA) QSOs =  3", Breakdown)
        Assert.Contains("Ann                   0        0             1", File.ReadAllText(Path.Combine(PathOfDocTxtFilesDir, "GotaBonus.txt")))
        Dim Dupes As String = File.ReadAllText(Path.Combine(PathOfDocTxtFilesDir, "DupeSheet.txt"))
        ' The dupe sheet lists the calls under each band and mode heading; carriage returns are
        ' stripped so either line ending matches.
        Assert.Contains("40 m ------ cw" & vbLf & "N4QZX       W1QZX       " & vbLf & "Total       2", Dupes.Replace(vbCr, ""))
        Assert.Contains("Total (non-GOTA) QSOs =  3", Dupes)
    End Sub

    <Fact>
    Public Sub TheListSortsByAColumnTheNotesShowAndExitGoesBackToTheMainWindow()
        OpenFieldDay("W1QZX,20 m,phone,3A,CT,CT,K,", "VE3QZX,20 m,phone,1D,ONE,ON,VE,", "K6QZX,20 m,phone,1E,LAX,CA,K,")
        ' OnColumnClick is protected; clicking column 1 sorts the rows by call, ascending.
        GetType(ListView).GetMethod("OnColumnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Fd.ListViewLog, {New ColumnClickEventArgs(1)})
        Assert.Equal({"K6QZX", "VE3QZX", "W1QZX"}, Fd.ListViewLog.Items.Cast(Of ListViewItem).Select(Function(R) R.SubItems(1).Text).ToArray())
        AnswerDialogsWith("ok", "ok")
        Fd.ButtonQm.PerformClick()
        Assert.Contains("field-day screen", MessageBoxTitleBar)
        Fd.ButtonDf.PerformClick()
        Assert.Contains("(create) button", MessageBoxTitleBar)
        ' Exit disposes the field-day window and brings the main window back.
        Fd.ButtonExit.PerformClick()
        Assert.True(Fd.IsDisposed)
        Assert.True(MicroLog.My.MyProject.Forms.FormMm.Visible)
    End Sub

End Class
