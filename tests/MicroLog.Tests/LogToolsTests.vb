' The log tools reached from FormOthr, run on a program folder whose log holds contacts added
' through the main window's own look-up and add steps; the main window is then started there, so
' the tools can return to it. Printing goes to a preview, and the folder pickers of the exports
' are left to the manual run.
Public Class LogToolsTests
    Implements IDisposable

    Private ReadOnly Before As String = Directory.GetCurrentDirectory()
    ''' <summary>
    ''' My.Forms default instances: each one is created on first use and reused until disposed.
    ''' </summary>
    Private ReadOnly Forms As Global.MicroLog.My.MyProject.MyForms = Global.MicroLog.My.MyProject.Forms

    Private Shared Sub CallPrivate(ByVal Obj As Object, ByVal Name As String, ByVal ParamArray Args() As Object)
        ' The event handlers here are called with Nothing as the sender; the Obj.GetType lookup
        ' works on any form.
        Obj.GetType().GetMethod(Name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Obj, Args)
    End Sub

    ' Types into a box as the user does: the box gets the focus, the text changes, the focus leaves.
    Private Shared Sub TypeInto(ByVal Frm As Windows.Forms.Form, ByVal Box As Windows.Forms.Control, ByVal Text As String, ByVal GotFocus As String, ByVal LostFocus As String)
        ' ActiveControl is set first so the GotFocus handler sees the box as focused.
        Frm.ActiveControl = Box
        CallPrivate(Frm, GotFocus, Box, EventArgs.Empty)
        Box.Text = Text
        CallPrivate(Frm, LostFocus, Box, EventArgs.Empty)
    End Sub

    Public Sub New()
        Directory.SetCurrentDirectory(ScratchProgramDir())
        DetermineTypeOfRun()
        FillStateNameEtcArrays()
        GetProgramDefaultsFromOthDb()
        ReadTheLogDefaultsRecord(FullNameOfCurrentLogOpen)
        ' A throwaway main window adds the three contacts through its own look-up and Add steps,
        ' then is disposed; the main window shown afterwards is a separate default instance.
        Using Mm As New FormMm()
            CallPrivate(Mm, "CreateListViewColumns")
            For Each CallSign As String In {"W1QZX", "G4QZX", "VE3QZX"}
                ' The contact variables are module-level, so they are cleared before each call to
                ' keep one contact's data out of the next.
                CallPrivate(Mm, "ClearQsoRelatedVars")
                Mm.TbCall.Text = CallSign
                CallPrivate(Mm, "TbCall_LostFocus", Nothing, EventArgs.Empty)
                CallPrivate(Mm, "ButtonAdd_Click", Nothing, EventArgs.Empty)
            Next
        End Using
        Forms.FormMm.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' OpenForms is copied to an array first because disposing a form removes it from the
        ' collection being walked.
        For Each Frm As Windows.Forms.Form In Windows.Forms.Application.OpenForms.Cast(Of Windows.Forms.Form).ToArray
            Frm.Dispose()
        Next
        Directory.SetCurrentDirectory(Before)
    End Sub

    Private Function LogValue(ByVal Field As String, ByVal CallSign As String) As String
        Return DbValue(FullNameOfCurrentLogOpen, "SELECT " & Field & " FROM HamLogTable WHERE HisCall = '" & CallSign & "'")
    End Function

    Private Function ListedCalls(ByVal List As Windows.Forms.ListView, ByVal Column As Integer) As String
        ' The texts of one column joined by spaces, e.g. "W1QZX G4QZX VE3QZX".
        Return String.Join(" ", List.Items.Cast(Of Windows.Forms.ListViewItem).Select(Function(I) I.SubItems(Column).Text))
    End Function

    ' Opens FormPrtQ from FormOthr with the given contacts selected in its list.
    Private Function PrtQWith(ParamArray Calls As String()) As FormPrtQ
        Forms.FormOthr.Show()
        CallPrivate(Forms.FormOthr, "ButtonPrtQ_Click", Nothing, EventArgs.Empty)
        Dim F As FormPrtQ = Forms.FormPrtQ
        For Each Item As Windows.Forms.ListViewItem In F.ListViewLog.Items
            ' Every row is set, true only for the listed calls, so PrtQWith() leaves nothing
            ' selected.
            Item.Selected = Calls.Contains(Item.SubItems(1).Text)
        Next
        Return F
    End Function

    <Fact>
    Public Sub CountriesSectionsAndIslandsAreListedInOrder()
        Forms.FormOthr.Show()
        CallPrivate(Forms.FormOthr, "ButtonDispCountries_Click", Nothing, EventArgs.Empty)
        Dim F As FormDisC = Forms.FormDisC
        ' The total label must match the number of listed entries.
        Assert.Equal(F.LabTotAvX.Text, F.ListViewX.Items.Count.ToString)
        Assert.Equal("1A", F.ListViewX.Items(0).Text)
        F.RadButIota.Checked = True
        Dim Codes As String = ListedCalls(F.ListViewX, 0)
        ' After switching to IOTA, the codes must already be in ordinal order.
        Assert.Equal(String.Join(" ", Codes.Split(" "c).OrderBy(Function(C) C, StringComparer.Ordinal)), Codes)
        F.ButtonExit.PerformClick()
        Assert.True(F.IsDisposed)
    End Sub

    <Fact>
    Public Sub GridMapsKeepTheirProportions()
        ' A square map and a 5:1 map, saved as the two grid images the window loads.
        Using Tall As New Drawing.Bitmap(1000, 1000), Wide As New Drawing.Bitmap(2000, 400)
            Tall.Save(Path.Combine(PathOfDocImagesDir, "UsGr.jpg"), Drawing.Imaging.ImageFormat.Jpeg)
            Wide.Save(Path.Combine(PathOfDocImagesDir, "WoGr.jpg"), Drawing.Imaging.ImageFormat.Jpeg)
        End Using
        Forms.FormOthr.Show()
        CallPrivate(Forms.FormOthr, "ButtonDispGridMaps_Click", Nothing, EventArgs.Empty)
        Dim F As FormDisM = Forms.FormDisM
        ' The US map's box must stay square within a pixel, and the world map's box near 5:1 while
        ' still fitting the window.
        Assert.InRange(F.PicBoxMap.Width - F.PicBoxMap.Height, -1, 1)
        F.RadButWoGr.Checked = True
        Assert.InRange(F.PicBoxMap.Width / F.PicBoxMap.Height, 4.9, 5.1)
        Assert.True(F.PicBoxMap.Right <= F.ClientSize.Width)
    End Sub

    <Fact>
    Public Sub TheLogIsDisplayedWithTheTickedFields()
        Forms.FormOthr.Show()
        CallPrivate(Forms.FormOthr, "ButtonDispLog_Click", Nothing, EventArgs.Empty)
        Dim F As FormSelF = Forms.FormSelF
        Assert.Equal(FormHeight, F.Height)
        F.ChkBoxXgrid.Checked = True
        F.ButtonDisp.PerformClick()
        ' The contacts are listed in the order they were added.
        Assert.Equal("W1QZX G4QZX VE3QZX", ListedCalls(F.ListViewLog, 1))
        Assert.Contains("grid", F.ListViewLog.Columns.Cast(Of Windows.Forms.ColumnHeader).Select(Function(C) C.Text))
        Assert.True(F.ButtonPrint.Enabled)
    End Sub

    <Fact>
    Public Sub SelectedContactsAreFlaggedInTheLog()
        Dim F As FormPrtQ = PrtQWith("W1QZX", "G4QZX")
        ' Task 4 flags the QSL card state of the selected contacts; typing "sr" sets sent and
        ' received, and the form closes afterwards.
        F.ComboTask.SelectedIndex = 4
        TypeInto(F, F.TbSrqcFld, "sr", "TbMLdown_GotFocus", "TbMLdown_LostFocus")
        Assert.Equal("Y Y", LogValue("QslSentYn", "W1QZX") & " " & LogValue("QslRcvdYn", "G4QZX"))
        ' VE3QZX was not selected, so its flag stays empty.
        Assert.Equal("", LogValue("QslSentYn", "VE3QZX"))
        Assert.True(F.IsDisposed)
    End Sub

    <Fact>
    Public Sub SelectedContactsAreExportedAsQuotedTextWithQuotesDoubled()
        ' The doubled quotes in the SQL literal store the note as: said "hi".
        MakeDbFile(FullNameOfCurrentLogOpen, "UPDATE HamLogTable SET Notes = 'said ""hi""' WHERE HisCall = 'G4QZX'")
        Dim F As FormPrtQ = PrtQWith("G4QZX")
        AnswerDialogsWith("OK")
        ' The export task is picked by its text's ending rather than by its index.
        F.ComboTask.SelectedIndex = F.ComboTask.Items.Cast(Of Object).ToList.FindIndex(Function(I) I.ToString.EndsWith("(ascii) text file"))
        Dim Lines() As String = File.ReadAllLines(Path.Combine(PathOfDocTxtFilesDir, "LogFile.txt"))
        Assert.Equal(2, Lines.Length)
        Assert.StartsWith("""LogRecKeyYmdHmNnnn"",""HisCall"",", Lines(0))
        Assert.Contains(",""G4QZX"",", Lines(1))
        ' Traced: the note said "hi" is written as "said ""hi""", with each quote doubled inside
        ' the quoted field, as the last field of the line.
        Assert.EndsWith(",""said """"hi""""""", Lines(1))
    End Sub

    <Fact>
    Public Sub ALabelTestSheetPrintsAndTheFormStaysForTheLabels()
        Dim F As FormPrtQ = PrtQWith()
        ' A preview controller collects the pages instead of sending them to a printer; the
        ' margins are set before the print.
        Dim Preview As New Drawing.Printing.PreviewPrintController()
        F.PrintDocumentX.PrintController = Preview
        CallPrivate(F, "SetPrinterMargins")
        F.RadButMLprtTest.Checked = True
        F.ButtonMLexit.PerformClick()
        ' The test sheet is one page, and the form stays open with its task list enabled again.
        Assert.Single(Preview.GetPreviewPageInfo())
        Assert.False(F.IsDisposed)
        Assert.True(F.ComboTask.Enabled)
    End Sub

    <Fact>
    Public Sub CardLinesAreKeptInTheLogAndCardsPrintFourToAPage()
        Dim F As FormPrtQ = PrtQWith("W1QZX", "G4QZX", "VE3QZX")
        F.ComboTask.SelectedIndex = 6
        Dim Q As FormQcrd = Forms.FormQcrd
        TypeInto(Q, Q.TbName, "Pat Tester", "TbSmDown_GotFocus", "TbSmDown_LostFocus")
        Q.ButtonExit.PerformClick()
        Assert.True(Q.IsDisposed)
        ' Leaving the card form saves the typed name in the log defaults, between tildes.
        Assert.Contains("~Pat Tester~", DbValue(FullNameOfCurrentLogOpen, "SELECT LogDefQslCardFields FROM LogDefaultsTable"))
        ' Opening the card task again reads the saved name back into the box.
        PrtQWith("W1QZX", "G4QZX", "VE3QZX").ComboTask.SelectedIndex = 6
        Q = Forms.FormQcrd
        Assert.Equal("Pat Tester", Q.TbName.Text)
        Dim Preview As New Drawing.Printing.PreviewPrintController()
        Q.PrintDocumentX.PrintController = Preview
        Q.ButtonPrtQslCds.PerformClick()
        ' Three cards fit on one page.
        Assert.Single(Preview.GetPreviewPageInfo())
    End Sub

    <Fact>
    Public Sub TheCallbooksAreSearchedByField()
        Forms.FormOthr.Show()
        CallPrivate(Forms.FormOthr, "ButtonSearch_Click", Nothing, EventArgs.Empty)
        Dim F As FormSrch = Forms.FormSrch
        ' Each search clicks Display, collects column 0 and then clicks Exit before returning the
        ' calls.
        Dim Search As Func(Of String) =
            Function()
                F.ButtonDisp.PerformClick()
                Dim Found As String = ListedCalls(F.ListViewLog, 0)
                F.ButtonExit.PerformClick()
                Return Found
            End Function
        F.ActiveControl = F.ComboCountry
        F.ComboCountry.SelectedIndex = F.ComboCountry.FindStringExact("Alaska")
        Assert.Equal("KL7QZX", Search())
        F.ActiveControl = F.ComboCountry
        F.ComboCountry.SelectedIndex = F.ComboCountry.FindStringExact("United States")
        TypeInto(F, F.TbCity, "Springfield", "TbLastName_GotFocus", "TbLastName_LostFocus")
        ' Springfield in the United States matches two calls, in listed order.
        Assert.Equal("N9QZX W0QZX", Search())
        TypeInto(F, F.TbLastName, "Nobody", "TbLastName_GotFocus", "TbLastName_LostFocus")
        Assert.Equal("", Search())
        ' Both boxes are emptied so the Canadian search below is not narrowed by them.
        TypeInto(F, F.TbCity, "", "TbLastName_GotFocus", "TbLastName_LostFocus")
        TypeInto(F, F.TbLastName, "", "TbLastName_GotFocus", "TbLastName_LostFocus")
        ' A county typed for the United States is hidden for Canada and not searched for there.
        TypeInto(F, F.TbCounty, "Hartford", "TbLastName_GotFocus", "TbLastName_LostFocus")
        F.ActiveControl = F.ComboCountry
        F.ComboCountry.SelectedIndex = F.ComboCountry.FindStringExact("Canada")
        TypeInto(F, F.TbCity, "Ottawa", "TbLastName_GotFocus", "TbLastName_LostFocus")
        Assert.Equal("VE3QZX", Search())
        TypeInto(F, F.TbCity, "", "TbLastName_GotFocus", "TbLastName_LostFocus")
        F.ActiveControl = F.ComboCountry
        F.ComboCountry.SelectedIndex = F.ComboCountry.FindStringExact("Japan")
        Assert.Equal("JA1QZX", Search())
    End Sub

    <Fact>
    Public Sub ANewLogIsMadeFromSkelLogOpenedAndTakesAContact()
        Dim FirstLog As String = FullNameOfCurrentLogOpen
        Forms.FormOthr.Show()
        Forms.FormOthr.TbNewLogName.Text = "Second"
        CallPrivate(Forms.FormOthr, "ButtonNewLog_Click", Nothing, EventArgs.Empty)
        ' The new log is named MyLog-Second, made the current log, and starts empty.
        Assert.Equal(Path.Combine(PathOfDocLogsDir, "MyLog-Second"), FullNameOfCurrentLogOpen)
        Assert.Equal("Log Name = Second", Forms.FormMm.LabLogName.Text.Trim)
        Assert.Empty(Forms.FormMm.ListView1.Items)
        Forms.FormMm.TbCall.Text = "K2QZX"
        CallPrivate(Forms.FormMm, "TbCall_LostFocus", Nothing, EventArgs.Empty)
        CallPrivate(Forms.FormMm, "ButtonAdd_Click", Nothing, EventArgs.Empty)
        Assert.Equal("1", DbValue(FullNameOfCurrentLogOpen, "SELECT count(*) FROM HamLogTable WHERE HisCall = 'K2QZX'"))
        ' The first log still holds its three contacts.
        Assert.Equal("3", DbValue(FirstLog, "SELECT count(*) FROM HamLogTable"))
    End Sub

    <Fact>
    Public Sub ADifferentLogOpensAndAnOldOneIsConvertedFirst()
        Dim FirstLog As String = FullNameOfCurrentLogOpen
        Forms.FormOthr.Show()
        Forms.FormOthr.TbNewLogName.Text = "Second"
        CallPrivate(Forms.FormOthr, "ButtonNewLog_Click", Nothing, EventArgs.Empty)
        Forms.FormOthr.Show()
        ' The log path is handed straight to the open step instead of going through a file picker.
        CallPrivate(Forms.FormOthr, "OpenTheLogPicked", FirstLog)
        Assert.Equal(FirstLog, FullNameOfCurrentLogOpen)
        Assert.Equal(3, Forms.FormMm.ListView1.Items.Count)
        Dim OldLog As String = Path.Combine(Path.GetTempPath(), "Log-Home-" & Guid.NewGuid().ToString("N"))
        ' A log made from Log32.sql in the temp folder.
        MakeDbFile(OldLog, File.ReadAllText(Path.Combine(AppContext.BaseDirectory, "Data", "Log32.sql")))
        Forms.FormOthr.Show()
        CallPrivate(Forms.FormOthr, "OpenTheLogPicked", OldLog)
        ' Opening the old log leaves the current log in the logs folder at version 4.1, listing
        ' three contacts with G4QZX among them.
        Assert.Equal(PathOfDocLogsDir, Path.GetDirectoryName(FullNameOfCurrentLogOpen))
        Assert.Equal("4.1", DbValue(FullNameOfCurrentLogOpen, "SELECT LogVerNum FROM LogDefaultsTable"))
        Assert.Equal(3, Forms.FormMm.ListView1.Items.Count)
        Assert.Contains("G4QZX", ListedCalls(Forms.FormMm.ListView1, 1))
    End Sub

End Class
