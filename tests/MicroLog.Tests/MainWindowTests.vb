''' <summary>
''' The main window started the way the program starts, from a scratch program folder, and driven
''' through its own controls: focus moves raise the boxes' LostFocus checks, buttons are clicked.
''' </summary>
Public Class MainWindowTests
    Implements IDisposable

    Private ReadOnly Before As String = Directory.GetCurrentDirectory()
    ''' <summary>
    ''' Ticks every 100 ms. A Windows Forms timer also ticks inside a modal box's message loop, so
    ''' it can answer a box that would otherwise block Show or PerformClick until closed.
    ''' </summary>
    Private ReadOnly Answerer As New Timer With {.Interval = 100}
    ''' <summary>
    ''' "yes" makes AnswerTheBox click the box's Yes button; any other value clicks Cancel.
    ''' </summary>
    Private Answer As String = ""
    Private Mm As FormMm

    Public Sub New()
        ' xUnit builds a new instance for each test, so every test switches to the folder
        ' ScratchProgramDir returns before the window reads any files.
        Directory.SetCurrentDirectory(ScratchProgramDir())
        AddHandler Answerer.Tick, AddressOf AnswerTheBox
        ' Shared program state outlives each test instance, so it is reset before the window
        ' starts.
        ReturningToFormMmFrom = ""
        ' The log starts empty, so the start shows its "set your defaults" note.
        Start("ok")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The timer goes first so no tick lands on a closing window. Setting the default instance
        ' to Nothing disposes the form, so the next access creates a new one instead of reusing
        ' it.
        Answerer.Dispose()
        Mm.Close()
        MicroLog.My.MyProject.Forms.FormMm = Nothing
        Directory.SetCurrentDirectory(Before)
    End Sub

    ''' <summary>
    ''' Shows the program's main window; a message box it raises is answered with the named button.
    ''' </summary>
    Private Sub Start(Optional BoxAnswer As String = "")
        Answer = BoxAnswer
        ' The timer is armed only when an answer is given. It must be running before Show, because
        ' the window's load code raises the box and waits on it.
        Answerer.Enabled = BoxAnswer <> ""
        Mm = MicroLog.My.MyProject.Forms.FormMm
        Mm.Show()
        ' Disarmed once Show returns, so a box raised later in the test is left alone unless the
        ' test re-arms the timer itself.
        Answerer.Enabled = False
    End Sub

    Private Sub Restart()
        Mm.Close()
        ' Clearing the default instance makes Start build a fresh window on the same log, so its
        ' load code reads back what the earlier window saved.
        MicroLog.My.MyProject.Forms.FormMm = Nothing
        Start()
    End Sub

    Private Sub AnswerTheBox(sender As Object, e As EventArgs)
        ' ToList copies the open forms because clicking a box's button closes it and changes
        ' Application.OpenForms. When no box is open, nothing happens and the timer keeps ticking
        ' until one appears.
        For Each Box As FormMesB In Application.OpenForms.OfType(Of FormMesB)().ToList
            ' Disarmed before the click, so a tick during the click's own code cannot answer a
            ' second box.
            Answerer.Enabled = False
            If Answer = "yes" Then Box.ButtonYes.PerformClick() Else Box.ButtonCancel.PerformClick()
        Next
    End Sub

    ''' <summary>
    ''' Types into a box and leaves it for the next one, as the user does.
    ''' </summary>
    Private Shared Sub Key(Box As Control, Text As String, NextBox As Control)
        ' Focus must enter and then leave the box so its LostFocus check runs. Setting Text alone
        ' would skip it.
        Box.Select()
        Box.Text = Text
        NextBox.Select()
    End Sub

    Private Sub Enter(TheCall As String)
        ' Leaving the call box runs the call lookup before any assert.
        Key(Mm.TbCall, TheCall, Mm.TbNotes)
    End Sub

    Private Sub Log(TheCall As String)
        Enter(TheCall)
        Mm.ButtonAdd.PerformClick()
    End Sub

    ''' <summary>
    ''' Raises a control's own event, for the list clicks that have no PerformClick.
    ''' </summary>
    Private Shared Sub Raise(Ctl As Control, OnEvent As String, E As EventArgs)
        ' The On… methods are protected, hence the NonPublic instance lookup on the control's own
        ' type. A misspelt name returns Nothing and Invoke then throws.
        Ctl.GetType().GetMethod(OnEvent, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(Ctl, {E})
    End Sub

    Private Sub SelectRow(Index As Integer)
        WaitATick()
        Mm.ListView1.Select()
        ' Setting Selected does not raise Click, so OnClick is raised afterwards. The window then
        ' loads the row into its boxes.
        Mm.ListView1.Items(Index).Selected = True
        Raise(Mm.ListView1, "OnClick", EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' Opens the details window and puts the focus in it, as the user's first click there does.
    ''' </summary>
    Private Function Details() As FormDet
        Mm.ButtonDetail.PerformClick()
        Dim Det As FormDet = MicroLog.My.MyProject.Forms.FormDet
        Det.Focus()
        Return Det
    End Function

    ''' <summary>
    ''' Lets the one-second timer tick, as it does while the user looks at the screen.
    ''' </summary>
    Private Shared Sub WaitATick()
        ' 1.2 s spans at least one tick of a one-second timer. DoEvents pumps the messages so that
        ' tick runs on this thread.
        Dim Until As Date = Now.AddSeconds(1.2)
        Do While Now < Until
            Application.DoEvents()
        Loop
    End Sub

    Private Shared Function Rows(Sql As String) As Long
        ' The count comes back through the shared NumDbRecordsFound. The shared connection is
        ' closed before returning so later steps do not find it open.
        CreateConnectionToDb(FullNameOfCurrentLogOpen, Sql, "count", "N")
        DbConnection.Close()
        Return NumDbRecordsFound
    End Function

    <Fact>
    Public Sub EnteringACallLooksItUpAndShowsWhatIsNeeded()
        ' Typed lowercase. The assert below expects it shown uppercase after the lookup.
        Enter("w1qzx")
        Assert.Equal("W1QZX", Mm.TbCall.Text)
        Assert.Contains("Alice Example .. (home location) .. Hartford .. CT", Mm.LabNaAdr.Text)
        Assert.Equal("+ need", Mm.LabDup.Text)
        Assert.True(Mm.ButtonAdd.Enabled)
    End Sub

    <Fact>
    Public Sub AWorkedCallIsListedAsADuplicate()
        Log("DL1QZX")
        ' Re-entering an already logged call shows the earlier contact as the single row of
        ' ListView2.
        Enter("DL1QZX")
        Assert.Equal("dup", Mm.LabDup.Text)
        Assert.True(Mm.ListView2.Visible)
        Assert.Equal(1, Mm.ListView2.Items.Count)
    End Sub

    <Fact>
    Public Sub ACallInNoCallbookTakesItsCountrysCoordinates()
        Enter("OH2QZX")
        Assert.Equal("61.38", LatitudeXmtrLoc)
        Assert.Equal("24.82", LongitudeXmtrLoc)
        ' Only the first four grid characters are compared.
        Assert.Equal("KP21", GridXmtrLoc.Substring(0, 4))
    End Sub

    <Fact>
    Public Sub APortableCallKeepsItsHomeStateName()
        ' The home state comes from the call before the slash, the transmitter country from the
        ' part after it.
        Enter("W1QZX/VE3")
        Assert.Equal("Connecticut", StateNameHomeLoc)
        Assert.Equal("Canada", CountryXmtrLoc)
    End Sub

    <Fact>
    Public Sub AddingStoresTheContactUnderItsUtcDateAndTime()
        Enter("VE3QZX")
        ' Undelimited entries: the key below is the date digits, then the time digits, then a
        ' four-digit counter, "20250102" + "1030" + "0000".
        Key(Mm.TbUtcDate, "20250102", Mm.TbUtcTime)
        Key(Mm.TbUtcTime, "1030", Mm.TbNotes)
        ' Pasted text keeps its quotes.
        Key(Mm.TbNotes, "Joe's ""rig""", Mm.TbCall)
        Mm.ButtonAdd.PerformClick()
        ' In the SQL literal the apostrophe is doubled, and the doubled double quotes are Visual
        ' Basic escaping. The stored notes must therefore hold the pasted quotes unchanged.
        Assert.Equal(1, Rows("SELECT count(*) FROM HamLogTable WHERE LogRecKeyYmdHmNnnn = '2025010210300000' AND HisCall = 'VE3QZX' AND StateCodeXmtrLoc = 'ON' AND Notes = 'Joe''s ""rig""'"))
        Assert.Equal(1, Mm.ListView1.Items.Count)
        Assert.Equal("1", Mm.LabQsosX.Text)
        Assert.Equal("", Mm.TbCall.Text)
    End Sub

    <Fact>
    Public Sub ContactsInOneMinuteGetSuccessiveKeys()
        ' Both contacts fall in the same minute. The first takes counter 0000, the second 0001,
        ' and separators in the typed date and time do not change the key.
        For Each TheCall As String In {"VE3QZX", "VA3QZX"}
            Enter(TheCall)
            Key(Mm.TbUtcDate, "2025-01-02", Mm.TbUtcTime)
            Key(Mm.TbUtcTime, "10:30", Mm.TbNotes)
            Mm.ButtonAdd.PerformClick()
        Next
        Assert.Equal(1, Rows("SELECT count(*) FROM HamLogTable WHERE LogRecKeyYmdHmNnnn = '2025010210300001' AND HisCall = 'VA3QZX'"))
    End Sub

    <Fact>
    Public Sub ASelectedContactIsReplacedAndDeletedOnlyOnYes()
        Log("G4QZX")
        SelectRow(0)
        Assert.Equal("G4QZX", Mm.TbCall.Text)
        Assert.True(Mm.ButtonRep.Enabled)
        Key(Mm.TbNotes, "59 both ways", Mm.TbTheirReptToMe)
        Mm.ButtonRep.PerformClick()
        Assert.Equal(1, Rows("SELECT count(*) FROM HamLogTable WHERE HisCall = 'G4QZX' AND Notes = '59 both ways'"))
        ' Still one record: replace rewrote the row instead of adding one.
        Assert.Equal(1, NumberOfRecordsInLog)
        SelectRow(0)
        ' Armed just before the click, because delete blocks on its confirmation box. "no" makes
        ' the handler click Cancel, so the row stays.
        Answer = "no" : Answerer.Enabled = True
        Mm.ButtonDel.PerformClick()
        Assert.Equal(1, Rows("SELECT count(*) FROM HamLogTable"))
        SelectRow(0)
        Answer = "yes" : Answerer.Enabled = True
        Mm.ButtonDel.PerformClick()
        Assert.Equal(0, Rows("SELECT count(*) FROM HamLogTable"))
        Assert.Equal(0, Mm.ListView1.Items.Count)
    End Sub

    <Fact>
    Public Sub DetailsAreCheckedAndPostedOrDiscarded()
        Enter("OH2QZX")
        Mm.ButtonDetail.PerformClick()
        Dim Det As FormDet = Details()
        Assert.True(Det.Visible)
        ' A latitude outside ±90 is expected to be cleared when the box is left.
        Key(Det.TbLat, "95.5", Det.TbFirstName)
        Assert.Equal("", Det.TbLat.Text)
        Key(Det.TbFirstName, "Olli", Det.ComboXmtrState)
        ' FindString matches the start of an item, ignoring case.
        Det.ComboXmtrState.SelectedIndex = Det.ComboXmtrState.FindString("Ontario")
        ' PerformClick does not move focus, so Post is selected first to run the leave check of
        ' the box just edited.
        Det.ButtonPost.Select()
        Det.ButtonPost.PerformClick()
        Assert.True(Mm.Visible)
        Assert.Equal("Olli", FirstName)
        Assert.Equal("ON", StateCodeXmtrLoc)
        Assert.Equal("Ontario", StateNameXmtrLoc)
        Det = Details()
        Key(Det.TbFirstName, "Xyz", Det.TbLastName)
        ' Exit discards the typed first name. The stored row below must still carry only the
        ' posted values.
        Det.ButtonExit.PerformClick()
        Mm.ButtonAdd.PerformClick()
        Assert.Equal(1, Rows("SELECT count(*) FROM HamLogTable WHERE HisCall = 'OH2QZX' AND FirstName = 'Olli' AND StateCodeXmtrLoc = 'ON'"))
    End Sub

    <Fact>
    Public Sub AnEditedLatitudeOrLongitudeGivesTheBearingThatIsPosted()
        ' Set directly, so bearing and distance are computed from this home position.
        DefMyLatitude = "37.2" : DefMyLongitude = "-93.3"
        Enter("GM4QZX")
        Assert.Equal("40 NE", BearingXmtrLoc)
        Dim Det As FormDet = Details()
        Key(Det.TbLat, "51.51", Det.TbLong)
        ' Exit leaves the bearing as it was before the edit.
        Det.ButtonExit.PerformClick()
        Assert.Equal("40 NE", BearingXmtrLoc)
        Det = Details()
        Key(Det.TbLat, "51.51", Det.TbLong)
        Det.ButtonPost.Select()
        Det.ButtonPost.PerformClick()
        Assert.Equal("45 NE", BearingXmtrLoc)
        Assert.Equal("4268", DistanceXmtrLoc)
        Det = Details()
        ' The second post keeps the posted latitude and changes the longitude, so both edits feed
        ' the new bearing and distance.
        Key(Det.TbLong, "3.40", Det.TbItuZone)
        Det.ButtonPost.Select()
        Det.ButtonPost.PerformClick()
        Assert.Equal("43 NE", BearingXmtrLoc)
        Assert.Equal("4520", DistanceXmtrLoc)
    End Sub

    <Fact>
    Public Sub EnterMovesToTheNextBoxAndLooksTheCallUp()
        Mm.TbCall.Select()
        Mm.TbCall.Text = "w1qzx"
        ' The key is raised on the window, not the box. The window's own KeyDown handling must
        ' move focus and run the lookup.
        Raise(Mm, "OnKeyDown", New KeyEventArgs(Keys.Enter))
        Assert.Same(Mm.TbNotes, Mm.ActiveControl)
        Assert.Contains("Alice Example", Mm.LabNaAdr.Text)
    End Sub

    <Fact>
    Public Sub BandAndModeComeBackOnTheNextStart()
        ' The stored band is the array entry "40 m", while the combo shows "40 meters" after
        ' restart.
        Mm.ComboBand.SelectedIndex = Array.IndexOf(ArrBands, "40 m")
        Mm.ComboMode.SelectedIndex = Array.IndexOf(ArrModes, "ft8")
        Log("JA1QZX")
        Assert.Equal(1, Rows("SELECT count(*) FROM HamLogTable WHERE QsoBand = '40 m' AND QsoMode = 'ft8'"))
        Restart()
        Assert.Equal("40 meters", Mm.ComboBand.Text)
        Assert.Equal("ft8", Mm.ComboMode.Text)
    End Sub

    <Fact>
    Public Sub LocalAndUtcBoxesConvertAndRefuseBadEntries()
        ' With offset -6, local 2025-01-02 19:30 plus six hours gives UTC 2025-01-03 01:30.
        DefMyTimeDiffMeToUtc = "-6"
        Enter("K6QZX")
        Key(Mm.TbLocDate, "2025-01-02", Mm.TbLocTime)
        Key(Mm.TbLocTime, "1930", Mm.TbNotes)
        Assert.Equal("2025-01-03", Mm.TbUtcDate.Text)
        Assert.Equal("01:30", Mm.TbUtcTime.Text)
        ' 75 minutes is refused and the box keeps its previous value; so is "1::30" below.
        Key(Mm.TbUtcTime, "2575", Mm.TbNotes)
        Assert.Equal("01:30", Mm.TbUtcTime.Text)
        Key(Mm.TbUtcTime, "1::30", Mm.TbNotes)
        Assert.Equal("01:30", Mm.TbUtcTime.Text)
        ' Month 13 is refused the same way.
        Key(Mm.TbUtcDate, "20251302", Mm.TbNotes)
        Assert.Equal("2025-01-03", Mm.TbUtcDate.Text)
        Mm.ButtonResetTime.PerformClick()
        Assert.Equal(NowUtcTimeHm, Mm.TbUtcTime.Text)
        Assert.Equal(NowLocalTimeHm, Mm.TbLocTime.Text)
    End Sub

    <Fact>
    Public Sub AColumnHeaderClickSortsTheLog()
        Log("ZL1QZX")
        Log("EA4QZX")
        Log("PY2QZX")
        ' Column 1 holds the call. The first click sorts ascending, the second reverses the order.
        Raise(Mm.ListView1, "OnColumnClick", New ColumnClickEventArgs(1))
        Assert.Equal({"EA4QZX", "PY2QZX", "ZL1QZX"}, Mm.ListView1.Items.Cast(Of ListViewItem).Select(Function(I) I.SubItems(1).Text))
        Raise(Mm.ListView1, "OnColumnClick", New ColumnClickEventArgs(1))
        Assert.Equal("ZL1QZX", Mm.ListView1.Items(0).SubItems(1).Text)
    End Sub

    <Fact>
    Public Sub CancelClearsTheContact()
        Enter("VK2QZX")
        ' The button caption is read only after a tick has run.
        WaitATick()
        Assert.Equal("cancel", Mm.ButtonQuit.Text)
        Mm.ButtonQuit.PerformClick()
        Assert.Equal("", Mm.TbCall.Text)
        Assert.Equal("", CallEntered)
        Assert.Equal("shut down", Mm.ButtonQuit.Text)
        Assert.False(Mm.ButtonAdd.Enabled)
    End Sub

    <Fact>
    Public Sub TheCountryMapMarksAWorkedCountryWithoutUsContacts()
        ' The map thumbnail click puts the country map in the left blow-up box.
        Raise(Mm.PicBoxMap, "OnClick", EventArgs.Empty)
        Log("DL1QZX")
        Enter("DL1QZX")
        Dim Ix As Integer = Array.IndexOf(Arr_Md4dm_WorldMapDxccPrefix, "DL")
        Dim Map As Bitmap = CType(Mm.PicBoxLeftBlowUpInside.Image, Bitmap)
        ' The pixel at the DL entry's map coordinates must be painted blue once DL is worked.
        Assert.Equal(Color.Blue.ToArgb, Map.GetPixel(CInt(Arr_Md4dm_WorldMapRdXPix(Ix)), CInt(Arr_Md4dm_WorldMapRdYPix(Ix))).ToArgb)
    End Sub

End Class
