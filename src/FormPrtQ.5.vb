' Prints QSL-card labels for the log rows selected in ListViewLog, on either 30-per-sheet (5160)
' or 20-per-sheet (5161) label sheets, and lays out an on-screen sheet diagram.
' PromptFor5160or5161 stores the sheet type in Label5160or5161 and arranges the diagram controls.
' The two print routines confirm with the user, then read each selected record from HamLogTable by
' its key and format its fields into text lines. Those lines go into the shared array
' Arr5160PrtLabs or Arr5161PrtLabs at row PrtLabIndex, and PrintDocumentX.Print is called when a
' sheet fills and once more at the end. MLstartLabel must already hold the chosen start label, and
' Option Compare Text makes every = and <> string test here ignore case.
Option Compare Text

Partial Public Class FormPrtQ
    Inherits System.Windows.Forms.Form

    Private Sub Print5160QslLabels()

        ' Every Throw below routes to the Catch, which reports this routine and calls
        ' CommonErrorAbortRoutine; the whole run stops there.
        Try
            Dim LB As ListView.SelectedListViewItemCollection
            Dim Lsi As ListViewItem
            Dim Lj As Integer
            Dim Lk As Integer
            Dim Lacd As String
            Dim Lham As String
            Dim Lbnd As String
            Dim Lrpt As String

            MessageBoxText = "If you are ready to print the qsl labels .. click the (yes) button." & vbCrLf & vbCrLf &
                    "If you want to set printer margins and print a test sheet .. click the (no) button and choose the " & _
                    "task .. (set printer margins - print a test sheet)."
            MessageBoxTitleBar = "   Are you ready to print the labels ?"
            DispWarningOrNoteDialogBox("h", "N", "W", MessageBoxTitleBar, True, True, "cancel")
            ListViewLog.Refresh()

            ' Any answer other than yes or no, such as cancel, calls ButtonExit_Click. Execution
            ' still continues afterwards, and the next test skips to GetOut5160 because the answer
            ' is not yes. Answering no also skips printing but does not exit.
            If MessageBoxResponse <> "yes" And MessageBoxResponse <> "no" Then
                ButtonExit_Click(Nothing, Nothing)
            End If

            If MessageBoxResponse <> "yes" Then GoTo GetOut5160

            LabHint.Text = "  Working"
            LabDone.Visible = False
            LabHint.Refresh()

            LB = ListViewLog.SelectedItems

            ' With nothing selected the jump skips the counters' setup, so NumQslsPrinted is still
            ' zero at GetOut5160 and LabDone stays hidden.
            If LB.Count < 1 Then GoTo GetOut5160

            ' Clears rows 0 to 30 in all five columns so text from an earlier run cannot reprint.
            ' Only rows 1 to 30 and columns 1 to 4 are filled below.
            For Lj = 0 To 30
                For Lk = 0 To 4
                    Arr5160PrtLabs(Lj, Lk) = ""
                Next Lk
            Next Lj

            NumLabsToPrt = 0
            Dim NumQslsPrinted As Long = 0
            Dim LogRecKey, Lsta, Lacddt, Labdt As String
            Dim Lqsy, Lfff As String
            WhatToPrint = "QslCdLabels"
            ' Set one below the start label because it is incremented before each store: start
            ' label 1 gives 0, and the first label lands in row 1. A start label outside 1 to 30
            ' aborts through the Catch.
            PrtLabIndex = MLstartLabel - 1
            If PrtLabIndex < 0 Or PrtLabIndex > 29 Then Throw New Exception("")

            For Each Lsi In LB

                LogRecKey = Lsi.SubItems(0).Text.Trim
                ' Single quotes in the key are doubled so the key stays one SQL string literal.
                ' When FoundDbRecords is false the selected item has no record, and the run
                ' aborts.
                SqlString = "SELECT * FROM HamLogTable WHERE LogRecKeyYmdHmNnnn = '" & LogRecKey.Replace("'", "''") & "' "
                CreateConnectionToDb(FullNameOfCurrentLogOpen, SqlString, "read", "N")
                If FoundDbRecords = False Then Throw New Exception("")

                Do While DbDataReader.Read

                    LogRecKey = DbDataReader("LogRecKeyYmdHmNnnn").ToString.Trim
                    ' Each returned row must carry the same key as the list item, or the run
                    ' aborts; under Option Compare Text the comparison ignores case.
                    If LogRecKey <> Lsi.SubItems(0).Text.Trim Then Throw New Exception("")

                    Lsta = DbDataReader("HisCall").ToString.Trim
                    If Lsta.Length > 14 Then Lsta = Lsta.Substring(0, 14)
                    Lsta = "station    " & Lsta

                    LogRecKey = DbDataReader("UtcQsoDateYmd").ToString.Trim
                    ' A 10-character date laid out as yyyy-mm-dd becomes mm/dd/yy by taking
                    ' characters 5-6, 8-9 and 2-3. Any other length is kept as it is, cut to 8
                    ' characters.
                    If LogRecKey.Length = 10 Then
                        Lacddt = LogRecKey.Substring(5, 2) & "/" & LogRecKey.Substring(8, 2) & "/" & LogRecKey.Substring(2, 2)
                    Else
                        Lacddt = LogRecKey
                        If Lacddt.Length > 8 Then Lacddt = Lacddt.Substring(0, 8)
                    End If

                    Labdt = DbDataReader("UtcQsoTimeHm").ToString.Trim
                    ' A time such as 14:35 becomes 1435, and anything longer is cut to 4
                    ' characters.
                    Labdt = Labdt.Replace(":", "")
                    If Labdt.Length > 4 Then Labdt = Labdt.Substring(0, 4)

                    Lacd = "mo/day/yr  " & Lacddt & "  " & Labdt

                    LogRecKey = DbDataReader("QsoBand").ToString.Trim
                    ' Band names given in metres or centimetres for the higher bands become
                    ' numbers first. Then spaces, "m" and "c" are removed, so "20 m" becomes "20"
                    ' and "70 cm" becomes "440". The result is cut to 3 characters.
                    If LogRecKey = "1.25 m" Then LogRecKey = "220"
                    If LogRecKey = "70 cm" Then LogRecKey = "440"
                    If LogRecKey = "33 cm" Then LogRecKey = "900"
                    If LogRecKey = "23 cm" Then LogRecKey = "1240"
                    If LogRecKey = "other" Then LogRecKey = "Oth"
                    Lfff = LogRecKey.Replace(" ", "")
                    LogRecKey = Replace(Lfff, "m", "")
                    Lfff = Replace(LogRecKey, "c", "")

                    Lbnd = Lfff.Trim
                    If Lbnd.Length > 3 Then Lbnd = Lbnd.Substring(0, 3)

                    Lqsy = DbDataReader("QsoMode").ToString.Trim
                    If Lqsy.Length > 8 Then Lqsy = Lqsy.Substring(0, 8)
                    Lham = "band/mode  " & Lbnd & "   " & Lqsy

                    Lrpt = DbDataReader("ReptMe2him").ToString.Trim
                    If Lrpt.Length > 14 Then Lrpt = Lrpt.Substring(0, 14)
                    Lrpt = "report     " & Lrpt

                    ' Incrementing before storing means rows run from the start label number
                    ' upward, and column 0 is never written.
                    PrtLabIndex += 1
                    NumQslsPrinted += 1
                    Arr5160PrtLabs(PrtLabIndex, 1) = Lsta
                    Arr5160PrtLabs(PrtLabIndex, 2) = Lacd
                    Arr5160PrtLabs(PrtLabIndex, 3) = Lham
                    Arr5160PrtLabs(PrtLabIndex, 4) = Lrpt

                    NumLabsToPrt += 1

                    ' Filling row 30 completes a sheet, so it is printed at once and followed by a
                    ' one-second pause.
                    If PrtLabIndex >= 30 Then
                        PrintDocumentX.Print()
                        PauseOneSec()
                    End If

                Loop

                ' Each selected item opens its own connection through CreateConnectionToDb, so the
                ' reader and connection are closed before moving to the next item.
                If DbDataReader.IsClosed = False Then DbDataReader.Close()
                DbConnection.Close()
                DbConnection.Dispose()

            Next Lsi

            ' Prints the last, partly filled sheet whenever NumLabsToPrt shows labels were stored.
            If NumLabsToPrt >= 1 Then
                PrintDocumentX.Print()
                PauseOneSec()
            End If

GetOut5160:
            ' Reached on normal completion and on the no, cancel and empty-selection paths.
            ' LabDone appears only when at least one label was formatted.
            EnableDisableButtons("on")

            If NumQslsPrinted > 0 Then LabDone.Visible = True

            PanelNoFoc.Select()
            ReturnCode = "Other-Print-Qsl-Labs"

        Catch ex As Exception
            ' The error message puts the routine name first, then a blank line, then the exception
            ' text.
            Dim Msg As String = ex.Message.ToString
            MessageBoxText = "FormPrtQ  ..  Print-5160-Qsl-Labels" & vbCrLf & vbCrLf & _
                         Msg
            CommonErrorAbortRoutine()

        End Try

    End Sub
    ''' <summary>
    ''' Builds 5161 labels of three lines each: a fixed column header, a 40-dash rule and one data
    ''' line whose fields are padded into the header's columns. It follows the same confirm, fetch
    ''' and print cycle as the 5160 routine, at 20 labels per sheet.
    ''' </summary>
    Private Sub Print5161QslLabels()

        Try
            Dim LB As ListView.SelectedListViewItemCollection
            Dim Lsi As ListViewItem
            Dim Lj As Integer
            Dim Lk As Integer

            Dim Lbnd As String

            MessageBoxText = "If you are ready to print the qsl labels .. click the (yes) button." & vbCrLf & vbCrLf &
                    "If you want to set printer margins and print a test sheet .. click the (no) button and choose the " & _
                    "task .. (set printer margins - print a test sheet)."
            MessageBoxTitleBar = "   Are you ready to print the labels ?"
            DispWarningOrNoteDialogBox("h", "N", "W", MessageBoxTitleBar, True, True, "cancel")
            ListViewLog.Refresh()

            ' As in the 5160 routine, ButtonExit_Click runs for any answer but yes or no, and
            ' execution then still jumps to GetOut5161.
            If MessageBoxResponse <> "yes" And MessageBoxResponse <> "no" Then
                ButtonExit_Click(Nothing, Nothing)
            End If

            If MessageBoxResponse <> "yes" Then GoTo GetOut5161

            LabHint.Text = "  Working"
            LabDone.Visible = False
            LabHint.Refresh()

            LB = ListViewLog.SelectedItems

            If LB.Count < 1 Then GoTo GetOut5161

            ' Clears rows 0 to 20 in all five columns; only rows 1 to 20 and columns 1 to 3 are
            ' filled below.
            For Lj = 0 To 20
                For Lk = 0 To 4
                    Arr5161PrtLabs(Lj, Lk) = ""
                Next Lk
            Next Lj

            NumLabsToPrt = 0
            Dim NumQslsPrinted As Long = 0
            Dim LogRecKey, Lsta, Lacddt, Labdt As String
            Dim Lqsy, Lfff, Lham, Lrpt As String
            WhatToPrint = "QslCdLabels"
            Dim Lline1, Lline2label, Lline3 As String
            ' The header is exactly 40 characters long, and the rule is padded to the same 40 so
            ' both match the data line's width.
            Lline1 = "station    mo/da/yr  utc  band--mode rst"
            Lline2label = "-"
            Lline2label = Lline2label.PadRight(40, "-"c)
            ' The start label must be 1 to 20 here; the first label is stored in the row equal to
            ' the start label.
            PrtLabIndex = MLstartLabel - 1
            If PrtLabIndex < 0 Or PrtLabIndex > 19 Then Throw New Exception("")

            For Each Lsi In LB

                LogRecKey = Lsi.SubItems(0).Text.Trim
                SqlString = "SELECT * FROM HamLogTable WHERE LogRecKeyYmdHmNnnn = '" & LogRecKey.Replace("'", "''") & "' "
                CreateConnectionToDb(FullNameOfCurrentLogOpen, SqlString, "read", "N")
                If FoundDbRecords = False Then Throw New Exception("")

                Do While DbDataReader.Read

                    LogRecKey = DbDataReader("LogRecKeyYmdHmNnnn").ToString.Trim
                    If LogRecKey <> Lsi.SubItems(0).Text.Trim Then Throw New Exception("")

                    Lsta = DbDataReader("HisCall").ToString.Trim
                    If Lsta.Length > 10 Then Lsta = Lsta.Substring(0, 10)
                    ' The call is clipped and right-padded to 10 characters so the date column
                    ' starts at the same position in every line.
                    Lsta = Lsta.PadRight(10)

                    LogRecKey = DbDataReader("UtcQsoDateYmd").ToString.Trim
                    ' A date that is not 10 characters is replaced by 8 spaces, the width of
                    ' mm/dd/yy, so later columns stay aligned.
                    If LogRecKey.Length = 10 Then
                        Lacddt = LogRecKey.Substring(5, 2) & "/" & LogRecKey.Substring(8, 2) & "/" & LogRecKey.Substring(2, 2)
                    Else
                        Lacddt = "        "
                    End If

                    Labdt = DbDataReader("UtcQsoTimeHm").ToString.Trim
                    ' Unlike the 5160 layout, the colon is kept, so 14:35 stays as is; the result
                    ' is padded to 5.
                    If Labdt.Length > 5 Then Labdt = Labdt.Substring(0, 5)
                    Labdt = Labdt.PadRight(5)

                    LogRecKey = DbDataReader("QsoBand").ToString.Trim
                    If LogRecKey = "1.25 m" Then LogRecKey = "220"
                    If LogRecKey = "70 cm" Then LogRecKey = "440"
                    If LogRecKey = "33 cm" Then LogRecKey = "900"
                    If LogRecKey = "23 cm" Then LogRecKey = "1240"
                    If LogRecKey = "other" Then LogRecKey = "Oth"
                    Lfff = LogRecKey.Replace(" ", "")
                    LogRecKey = Replace(Lfff, "m", "")
                    Lfff = Replace(LogRecKey, "c", "")
                    ' The band is left-padded to 4 without clipping, so "20 m" gives "  20" and
                    ' "23 cm" gives "1240".
                    Lbnd = Lfff.PadLeft(4)

                    Lqsy = DbDataReader("QsoMode").ToString.Trim
                    If Lqsy.Length > 5 Then Lqsy = Lqsy.Substring(0, 5)
                    ' Mode is right-aligned in 5 characters and the report in 3, clipping longer
                    ' values.
                    Lqsy = Lqsy.PadLeft(5)

                    Lham = Lbnd & " " & Lqsy

                    Lrpt = DbDataReader("ReptMe2him").ToString.Trim
                    If Lrpt.Length > 3 Then Lrpt = Lrpt.Substring(0, 3)
                    Lrpt = Lrpt.PadLeft(3)

                    PrtLabIndex += 1
                    NumQslsPrinted += 1
                    Arr5161PrtLabs(PrtLabIndex, 1) = Lline1
                    Arr5161PrtLabs(PrtLabIndex, 2) = Lline2label
                    ' Widths 10, 8, 5, 4, 5 and 3 plus five single spaces total 40, matching the
                    ' header and the dashed rule.
                    Lline3 = Lsta & " " & Lacddt & " " & Labdt & " " & Lham & " " & Lrpt
                    Arr5161PrtLabs(PrtLabIndex, 3) = Lline3

                    NumLabsToPrt += 1

                    ' Filling row 20 completes a 5161 sheet, so it is printed immediately.
                    If PrtLabIndex >= 20 Then
                        PrintDocumentX.Print()
                        PauseOneSec()
                    End If

                Loop

                If DbDataReader.IsClosed = False Then DbDataReader.Close()
                DbConnection.Close()
                DbConnection.Dispose()

            Next Lsi

            If NumLabsToPrt >= 1 Then
                PrintDocumentX.Print()
                PauseOneSec()
            End If

GetOut5161:
            EnableDisableButtons("on")

            If NumQslsPrinted > 0 Then LabDone.Visible = True

            PanelNoFoc.Select()
            ReturnCode = "Other-Print-Qsl-Labs"

        Catch ex As Exception
            Dim Msg As String = ex.Message.ToString
            MessageBoxText = "FormPrtQ  ..  Print-5161-Qsl-Labels" & vbCrLf & vbCrLf & _
                         Msg
            CommonErrorAbortRoutine()

        End Try
    End Sub
    ''' <summary>
    ''' Asks which sheet type is in use and stores "5160" or "5161" in Label5160or5161. It then
    ''' sizes the diagram in PanelLabSheet: the first two rows, three closely spaced middle rows and
    ''' the last row, numbered for the chosen sheet.
    ''' </summary>
    Private Sub PromptFor5160or5161()

        Dim Lk As Integer

        Dim F1 As New FormPck1
        DispPickMesBoxTitleBar = "  Which labels are you using ?"
        MessageBoxText = "  Click 1 for (5160) labels - 30 labels per sheet." & vbCrLf & vbCrLf & _
                       "  Click 2 (or cancel) for (5161) labels - 20 labels per sheet." & vbCrLf
        DispPickMesBoxNumButtons = 2
        ' Cleared first so a dialog closed without a choice counts as neither 1 nor 2.
        MessageBoxResponse = ""
        F1.ShowDialog()
        Application.DoEvents()
        F1.Hide()
        F1.Dispose()

        ' Any other response calls ButtonExit_Click and then continues. Label5160or5161 stays
        ' empty, which falls through to the 5161 layout, matching the dialog's "or cancel"
        ' wording.
        If MessageBoxResponse <> "1" And MessageBoxResponse <> "2" Then

            ButtonExit_Click(Nothing, Nothing)

        End If

        Label5160or5161 = ""

        If MessageBoxResponse = "1" Then Label5160or5161 = "5160"
        If MessageBoxResponse = "2" Then Label5160or5161 = "5161"

        If Label5160or5161 = "5160" Then GoTo Label5160Stuff

        'get here if (Label5160or5161 = 5161)
        LabML1.Width = CInt(0.4 * PanelLabSheet.Width)
        Dim Lrem As Integer = PanelLabSheet.Width - 2 * (LabML1.Width)
        Dim Lk2 As Integer = CInt(Lrem / 3)

        ' LabMLSdown's Left here is provisional and is recentred at the end, once the column
        ' positions are known.
        LabMLSdown.Top = FormRowSpace
        LabMLSdown.Font = NewFont
        LabMLSdown.Width = CInt(0.3 * PanelLabSheet.Width)
        LabMLSdown.Left = LabMLSdown.Width
        LabMLSdown.Height = TbHt

        LabML1.Top = LabMLSdown.Top + LabMLSdown.Height + FormRowSpace
        LabML1.Left = Lk2
        LabML1.Font = NewFont
        LabML1.Height = TbHt

        LabML2.Top = LabML1.Top
        LabML2.Left = LabML1.Left + LabML1.Width + Lk2
        LabML2.Font = NewFont
        LabML2.Width = LabML1.Width
        LabML2.Height = TbHt

        ' Numbered rows are spaced 2 pixels apart and the a, b and c rows only 1 pixel. For the
        ' 20-label sheet this row is numbered 3 and 4, and the last row 19 and 20.
        LabML4.Top = LabML1.Top + LabML1.Height + 2
        LabML4.Left = LabML1.Left
        LabML4.Font = NewFont
        LabML4.Text = "3"
        LabML4.Width = LabML1.Width
        LabML4.Height = TbHt

        LabML5.Top = LabML4.Top
        LabML5.Left = LabML2.Left
        LabML5.Font = NewFont
        LabML5.Text = "4"
        LabML5.Width = LabML2.Width
        LabML5.Height = TbHt

        LabMLa1.Top = LabML4.Top + LabML4.Height + 2
        LabMLa1.Left = LabML1.Left
        LabMLa1.Font = NewFont
        LabMLa1.Width = LabML1.Width
        LabMLa1.Height = TbHt

        LabMLa2.Top = LabMLa1.Top
        LabMLa2.Left = LabML5.Left
        LabMLa2.Font = NewFont
        LabMLa2.Width = LabML5.Width
        LabMLa2.Height = TbHt

        LabMLb1.Top = LabMLa1.Top + LabMLa1.Height + 1
        LabMLb1.Left = LabML1.Left
        LabMLb1.Font = NewFont
        LabMLb1.Width = LabML1.Width
        LabMLb1.Height = TbHt

        LabMLb2.Top = LabMLb1.Top
        LabMLb2.Left = LabML5.Left
        LabMLb2.Font = NewFont
        LabMLb2.Width = LabML5.Width
        LabMLb2.Height = TbHt

        LabMLc1.Top = LabMLb1.Top + LabMLb1.Height + 1
        LabMLc1.Left = LabML1.Left
        LabMLc1.Font = NewFont
        LabMLc1.Width = LabMLa1.Width
        LabMLc1.Height = TbHt

        LabMLc2.Top = LabMLc1.Top
        LabMLc2.Left = LabML5.Left
        LabMLc2.Font = NewFont
        LabMLc2.Width = LabML5.Width
        LabMLc2.Height = TbHt

        LabML28.Top = LabMLc1.Top + LabMLc1.Height + 2
        LabML28.Left = LabML1.Left
        LabML28.Font = NewFont
        LabML28.Text = "19"
        LabML28.Width = LabML1.Width
        LabML28.Height = TbHt

        LabML29.Top = LabML28.Top
        LabML29.Left = LabML5.Left
        LabML29.Font = NewFont
        LabML29.Text = "20"
        LabML29.Width = LabML5.Width
        LabML29.Height = TbHt

        ' Centres LabMLSdown over both columns. At width 600, Lk = (240 + 40 + 240 - 180) / 2 =
        ' 170 and Left = 210, so its centre falls at 300.
        Lk = LabML1.Width + Lk2 + LabML2.Width - LabMLSdown.Width
        Lk = CInt(Lk / 2)
        LabMLSdown.Left = LabML1.Left + Lk
        ' The third-column controls are hidden for the two-column sheet; the 5160 branch makes
        ' them visible again.
        LabML3.Visible = False
        LabML6.Visible = False
        LabMLa3.Visible = False
        LabMLb3.Visible = False
        LabMLc3.Visible = False
        LabML30.Visible = False

        LabMLstart.Text = "Which label do you want to start with ?     Enter a number from 1 to 20.     (ignore this field if " & _
                            "printing a test page.)"

        ' Return keeps the 5160 layout below from overwriting this one.
        Return

Label5160Stuff:
        ' Three columns each take 25% of the width, and the remaining 25% is split into four gaps.
        ' With a width of 800, the columns are 200 wide at Left 50, 300 and 550.
        LabML1.Width = CInt(0.25 * PanelLabSheet.Width)
        Dim Lrema As Integer = PanelLabSheet.Width - 3 * (LabML1.Width)
        Dim Lk3 As Integer = CInt(Lrema / 4)

        LabMLSdown.Top = FormRowSpace
        LabMLSdown.Font = NewFont
        LabMLSdown.Width = CInt(0.3 * PanelLabSheet.Width)
        LabMLSdown.Left = LabMLSdown.Width
        LabMLSdown.Height = TbHt

        LabML1.Top = LabMLSdown.Top + LabMLSdown.Height + FormRowSpace
        LabML1.Left = Lk3
        LabML1.Font = NewFont
        LabML1.Height = TbHt

        LabML2.Top = LabML1.Top
        LabML2.Left = LabML1.Left + LabML1.Width + Lk3
        LabML2.Font = NewFont
        LabML2.Width = LabML1.Width
        LabML2.Height = TbHt

        LabML3.Top = LabML1.Top
        LabML3.Left = LabML2.Left + LabML2.Width + Lk3
        LabML3.Font = NewFont
        LabML3.Width = LabML1.Width
        LabML3.Height = TbHt
        LabML3.Visible = True

        LabML4.Top = LabML1.Top + LabML1.Height + 2
        LabML4.Left = LabML1.Left
        LabML4.Font = NewFont
        LabML4.Text = "4"
        LabML4.Width = LabML1.Width
        LabML4.Height = TbHt

        LabML5.Top = LabML4.Top
        LabML5.Left = LabML2.Left
        LabML5.Font = NewFont
        LabML5.Text = "5"
        LabML5.Width = LabML2.Width
        LabML5.Height = TbHt

        LabML6.Top = LabML4.Top
        LabML6.Left = LabML3.Left
        LabML6.Font = NewFont
        LabML6.Text = "6"
        LabML6.Width = LabML3.Width
        LabML6.Height = TbHt
        LabML6.Visible = True

        LabMLa1.Top = LabML4.Top + LabML4.Height + 2
        LabMLa1.Left = LabML1.Left
        LabMLa1.Font = NewFont
        LabMLa1.Width = LabML1.Width
        LabMLa1.Height = TbHt

        LabMLa2.Top = LabMLa1.Top
        LabMLa2.Left = LabML5.Left
        LabMLa2.Font = NewFont
        LabMLa2.Width = LabML5.Width
        LabMLa2.Height = TbHt

        LabMLa3.Top = LabMLa1.Top
        LabMLa3.Left = LabML6.Left
        LabMLa3.Font = NewFont
        LabMLa3.Width = LabML6.Width
        LabMLa3.Height = TbHt
        LabMLa3.Visible = True

        LabMLb1.Top = LabMLa1.Top + LabMLa1.Height + 1
        LabMLb1.Left = LabML1.Left
        LabMLb1.Font = NewFont
        LabMLb1.Width = LabML1.Width
        LabMLb1.Height = TbHt

        LabMLb2.Top = LabMLb1.Top
        LabMLb2.Left = LabML5.Left
        LabMLb2.Font = NewFont
        LabMLb2.Width = LabML5.Width
        LabMLb2.Height = TbHt

        LabMLb3.Top = LabMLb1.Top
        LabMLb3.Left = LabML6.Left
        LabMLb3.Font = NewFont
        LabMLb3.Width = LabML6.Width
        LabMLb3.Height = TbHt
        LabMLb3.Visible = True

        LabMLc1.Top = LabMLb1.Top + LabMLb1.Height + 1
        LabMLc1.Left = LabML1.Left
        LabMLc1.Font = NewFont
        LabMLc1.Width = LabMLa1.Width
        LabMLc1.Height = TbHt

        LabMLc2.Top = LabMLc1.Top
        LabMLc2.Left = LabML5.Left
        LabMLc2.Font = NewFont
        LabMLc2.Width = LabML5.Width
        LabMLc2.Height = TbHt

        LabMLc3.Top = LabMLc1.Top
        LabMLc3.Left = LabML6.Left
        LabMLc3.Font = NewFont
        LabMLc3.Width = LabML6.Width
        LabMLc3.Height = TbHt
        LabMLc3.Visible = True

        LabML28.Top = LabMLc1.Top + LabMLc1.Height + 2
        LabML28.Left = LabML1.Left
        LabML28.Font = NewFont
        LabML28.Text = "28"
        LabML28.Width = LabML1.Width
        LabML28.Height = TbHt

        LabML29.Top = LabML28.Top
        LabML29.Left = LabML5.Left
        LabML29.Font = NewFont
        LabML29.Text = "29"
        LabML29.Width = LabML5.Width
        LabML29.Height = TbHt

        LabML30.Top = LabML28.Top
        LabML30.Left = LabML6.Left
        LabML30.Font = NewFont
        LabML30.Text = "30"
        LabML30.Width = LabML6.Width
        LabML30.Height = TbHt
        LabML30.Visible = True

        ' Centres LabMLSdown over the middle column. At width 800, Lk = (240 - 200) / 2 = 20 and
        ' Left = 280, putting its centre at 400.
        Lk = LabMLSdown.Width - LabML2.Width
        Lk = CInt(Lk / 2)
        LabMLSdown.Left = LabML2.Left - Lk
        ' Restores the third-column controls in case an earlier 5161 layout hid them.
        LabML3.Visible = True
        LabML6.Visible = True
        LabMLa3.Visible = True
        LabMLb3.Visible = True
        LabMLc3.Visible = True
        LabML30.Visible = True

        LabMLstart.Text = "Which label do you want to start with ?     Enter a number from 1 to 30.     (ignore this field if " & _
                        "printing a test page.)"

    End Sub

End Class
