Option Compare Text

Partial Public Class FormFd
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds the phone, CW and digital totals and the worked US-section, VE-section and
    ''' DX-prefix lists from scratch by reading the whole log, then shows the totals. Everything is
    ''' zeroed first, so repeated calls never double count.
    ''' </summary>
    Private Sub ReCalcPhCwDigTotals()

        Try

            FdNumWorked = 0    '  ..  reset the global counter-variables
            FdNumPhWorked = 0  '  .   and purge the arrays of worked stuff
            FdNumCwWorked = 0
            FdNumDiWorked = 0

            FdNumWorkedUsSections = 0  '  ..  reset the global variables
            FdNumWorkedVeSections = 0

            FdNumWorkedDxPrefixes = 0

            Dim RowX As Integer

            ' The US array is cleared for 120 slots (6 * 20), the VE array for 50 and the DX array
            ' for 500. The add steps below write at the running count, so these sizes bound how
            ' many distinct entries each can hold, and a larger count raises an error that lands
            ' in the Catch.
            For RowX = 0 To ((6 * 20) - 1)

                FdArrUsWorkedSections(RowX) = ""  '  ..  purge

            Next

            For RowX = 0 To 49

                FdArrVeWorkedSections(RowX) = ""  ' purge

            Next

            For RowX = 0 To 499

                FdArrDxWorkedPrefixes(RowX) = "" ' purge

            Next

            SqlString = "SELECT * FROM HamLogTable"

            CreateConnectionToDb(FullNameOfCurrentLogOpen, SqlString, "read", "N")

            ' With no records the loop is skipped, but the reader and connection are still closed
            ' and the zeroed totals are written to the labels.
            If Not FoundDbRecords Then

                GoTo CloseTheDb  '  ..  has zero records

            End If

            Dim FdBand As String
            Dim FdMode As String
            Dim StateCodeXmtrLoc As String
            Dim FdHisSection As String
            Dim DxccPrefixXmtrLoc As String
            Dim IX As Integer
            Dim TempS As String

            While DbDataReader.Read

                FdBand = DbDataReader.Item("FdBand").ToString.Trim
                FdMode = DbDataReader.Item("FdMode").ToString.Trim
                IndexOfRowXinArrayX(FdArrOfFdBands, FdBand, IX)  '  .. find out if the band is one of the FD-valid bands

                If IX < 0 Then Continue While  '  ..  if band is not a valid FD band

                ' Option Compare Text makes these comparisons ignore case, so "CW" or "Phone" in
                ' the log count the same as the lower-case names.
                If FdMode <> "phone" And FdMode <> "cw" And FdMode <> "digital" Then Continue While
                '  ..  if mode is not a valid FD mode

                If FdMode = "phone" Then FdNumPhWorked += 1
                If FdMode = "cw" Then FdNumCwWorked += 1
                If FdMode = "digital" Then FdNumDiWorked += 1

                FdNumWorked += 1

                FdHisSection = DbDataReader.Item("FdHisSect").ToString.Trim

                StateCodeXmtrLoc = DbDataReader.Item("StateCodeXmtrLoc").ToString.Trim  '  ..  where I am at for an FD-contact

                DxccPrefixXmtrLoc = DbDataReader.Item("DxccPrefixXmtrLoc").ToString.Trim  '  ..  where I am at

                ' The contact was already counted in the mode totals above, so a blank section
                ' still adds to the totals but adds no section and no DX prefix.
                If FdHisSection = "" Then Continue While  '  ..  this should never happen .. but ..

                ' A blank location code skips the section lists but still records the DX prefix.
                If StateCodeXmtrLoc = "" Then GoTo AddTheDxPrefix  '  ..  this should never happen .. but ..

                ' .. US and VE sections for the maps
                ' .. us and ve states here in MicroLog:  AK, AL, AR, AZ, CA, CO, CT, DE, FL, GA, HI, IA, ID, IL,
                ' .  IN, KS, KY, LA, MA, MD, ME, MI, MO, MN, MS, MT, NC, ND, NE, NH, NJ, NM, NV, NY,
                ' .  OH, OK, OR, PA, RI, SC, SD, TN, TX, UT, VA, VT, WA, WI, WV, WY
                ' .  ve provs: NB, NS, NT, NU, PAC, PE, PQ, QC, SB, YT,

                If StateCodeXmtrLoc = "PR" Or StateCodeXmtrLoc = "VI" Then GoTo AddTheDxPrefix

                ' For these location codes the section from the log is replaced. HI becomes PAC,
                ' NWT becomes NT, and NB, NS, YT, NU and NT use the location code itself as the
                ' section.
                If StateCodeXmtrLoc = "HI" Then FdHisSection = "PAC"
                If StateCodeXmtrLoc = "NB" Or StateCodeXmtrLoc = "NS" Then FdHisSection = StateCodeXmtrLoc
                If StateCodeXmtrLoc = "YT" Or StateCodeXmtrLoc = "NU" Then FdHisSection = StateCodeXmtrLoc
                If StateCodeXmtrLoc = "NT" Then FdHisSection = StateCodeXmtrLoc
                If StateCodeXmtrLoc = "NWT" Then FdHisSection = "NT"

                ' .. is this FdHisSection in the list of US sections used for the maps?  If so, add if not already there
                ' .. is this FdHisSection in the list of VE sections used for the maps?  If so, add if not already there

                TempS = "~" & FdHisSection & "~"  '  ..  surrounding tildes so a short code does not match inside a longer one
                ' String.IndexOf is case-sensitive whatever Option Compare says, so the section
                ' code must match the case used in the list string.
                If FdUsSectsForPaintingStates.IndexOf(TempS) < 0 Then GoTo NotAUsSection

                IndexOfRowXinArrayX(FdArrUsWorkedSections, FdHisSection, IX)  ' .. is this US section already added to the array?

                If IX < 0 Then  '  ..  not yet added

                    FdArrUsWorkedSections(FdNumWorkedUsSections) = FdHisSection

                    FdNumWorkedUsSections += 1

                    GoTo AddTheDxPrefix  '  ..  we will look no further (not a VE province then)

                End If  '  ..  IX < 0  ..  we just now added it to the array

' Reached when the code is not a US section, and also when it is a US section already in the
' array. It is added to the VE list only if it also appears in the VE list string.
NotAUsSection:
                TempS = "~" & FdHisSection & "~"  '  ..  surrounding tildes so a short code does not match inside a longer one

                If FdVeSectsForPaintingStates.IndexOf(TempS) < 0 Then GoTo AddTheDxPrefix

                IndexOfRowXinArrayX(FdArrVeWorkedSections, FdHisSection, IX)

                If IX < 0 Then

                    FdArrVeWorkedSections(FdNumWorkedVeSections) = FdHisSection

                    FdNumWorkedVeSections += 1

                End If  '  ..  If IX < 0

AddTheDxPrefix: '  ..  is this Dx-prefix already in the DxPrefixArray?  If not, add it

                ' Every contact that passes the band and mode checks and has a section reaches
                ' here, including PR, VI and blank location codes. Each location prefix goes into
                ' the DX list once.
                IndexOfRowXinArrayX(FdArrDxWorkedPrefixes, DxccPrefixXmtrLoc, IX)

                If IX < 0 Then

                    FdArrDxWorkedPrefixes(FdNumWorkedDxPrefixes) = DxccPrefixXmtrLoc

                    FdNumWorkedDxPrefixes += 1

                End If

            End While  '  ..  next one in the db

CloseTheDb:
            If Not DbDataReader.IsClosed Then DbDataReader.Close()

            DbConnection.Close() : DbConnection.Dispose()

            ' The labels are filled only after the reader and connection are closed.
            LabPhoneN.Text = FdNumPhWorked.ToString
            LabCwN.Text = FdNumCwWorked.ToString
            LabDigN.Text = FdNumDiWorked.ToString
            LabTotN.Text = FdNumWorked.ToString

        Catch ex As Exception

            Dim ExMsg As String = ex.Message.ToString

            MessageBoxText = "FormFd  ..  ReCalc-PhCwDig-Totals" & vbCrLf & vbCrLf & ExMsg

            CommonErrorAbortRoutine()

        End Try

    End Sub

    ''' <summary>
    ''' Rewrites s in place. A letter, digit, space or listed symbol is kept, anything else becomes
    ''' a space, and runs of spaces are then collapsed. For example, "W1  AW!!" becomes "W1  AW  "
    ''' and then "W1 AW".
    ''' </summary>
    Private Sub RemoveBadCharsFromRqbRec(ByRef s As String)

        ' .. every character that is not a letter, a digit or one of the allowed symbols
        ' .  is replaced by a space, then runs of spaces are collapsed into one.
        ' .  Quotes and apostrophes are not in the allowed set, so they are removed.

        Try

            ' In Visual Basic a Nothing string also equals "", so a Nothing argument returns here
            ' unchanged.
            If s = "" Then Exit Sub  '  ..  there is no op-line to remove chars from .. this is an error that
            ' .  should never happen, but who knows?  And we do not want to display an error msgbox either

            Dim TestStr As String = s.Trim
            Dim TempStr As String

            s = ""

            For J As Integer = 0 To (TestStr.Length - 1)

                TempStr = TestStr.Substring(J, 1) '  ..  grab one char fm the str

                ' Under Option Compare Text this Like test ignores case.
                If TempStr Like "[a-zA-Z0-9]" Then s = s & TempStr : Continue For  '  ..  if char is ok, save it

                If TempStr = " " Or TempStr = "@" Then s = s & TempStr : Continue For

                If TempStr = "#" Or TempStr = "$" Then s = s & TempStr : Continue For

                If TempStr = "%" Or TempStr = "&" Then s = s & TempStr : Continue For

                If TempStr = "*" Or TempStr = "(" Then s = s & TempStr : Continue For

                If TempStr = ")" Or TempStr = "-" Then s = s & TempStr : Continue For

                If TempStr = "_" Or TempStr = "+" Then s = s & TempStr : Continue For

                If TempStr = "=" Or TempStr = "\" Then s = s & TempStr : Continue For

                If TempStr = ":" Or TempStr = ";" Then s = s & TempStr : Continue For

                If TempStr = "<" Or TempStr = "<" Then s = s & TempStr : Continue For

                If TempStr = "," Or TempStr = ">" Then s = s & TempStr : Continue For

                If TempStr = "." Or TempStr = "?" Then s = s & TempStr : Continue For

                If TempStr = "/" Or TempStr = "`" Then s = s & TempStr : Continue For

                s = s & " "  '  ..  not a legal char .. replace it with a space

            Next

            ' .. s  has been rejiggered .. illegal chars are gone (replaced by spaces), but now excess spaces
            ' .  could be inside the Str .. get rid of them

            While s.IndexOf("  ") >= 0  '  ..  remove any double, triple, qtpl, quin, etc..

                s = s.Replace("  ", " ").Trim

            End While

            s = s.Trim

            Exit Sub

        Catch ex As Exception

            Dim ExMsg As String = ex.Message.ToString

            MessageBoxText = "FormFd  ..  Remove-Bad-Chars-From-Rqb-Rec" & vbCrLf & vbCrLf & ExMsg

            CommonErrorAbortRoutine()

        End Try

    End Sub

    ''' <summary>
    ''' Lays out every control from the global screen ratios. Each scaled width is taken from the
    ''' control's current width, so the routine is meant to run once. A second call scales again: 80
    ''' px at ratio 1.25 becomes 100, then 125.
    ''' </summary>
    Private Sub ReSizeTheForm()

        Try

            Me.Top = FormTop : Me.Left = FormLeft  '  globals
            Me.Width = FormWidth : Me.Height = FormHeight   '  these are the box top, left, width and height

            Dim FormFont As Font
            Dim LWid As Integer
            Dim LLeft As Integer
            Dim LHigh As Integer
            Dim LTop As Integer
            Dim L As Integer
            Dim M As Integer
            Dim N As Integer
            Dim FontSize As Single = 12  '  12 is the smallest we can allow

            ' Both ratios must pass a threshold together. Width 1.4 with height 1.2 gives 14, not
            ' 16.
            If ScrWidRatio > 1.16 And ScrHtRatio > 1.16 Then FontSize = 14  '  globals
            If ScrWidRatio > 1.33 And ScrHtRatio > 1.33 Then FontSize = 16

            FormFont = New Font(TbDummy.Font.Name, FontSize, TbDummy.Font.Style, TbDummy.Font.Unit)

            ' ..  All controls .. begin at the top of the form and work down to the bottom.
            ' .   The hidden RtEdge label marks the right edge that no control crosses.

            LWid = CInt(12 * ScrWidRatio)  '  ..  left margin of the controls
            LabRtEdge.BorderStyle = BorderStyle.None
            LabRtEdge.Width = CInt(12 * ScrWidRatio)
            ' Docking to the right moves the label to the right edge, so LLeft is read only after
            ' the Dock assignment.
            LabRtEdge.Dock = System.Windows.Forms.DockStyle.Right
            LabRtEdge.Visible = False
            LLeft = LabRtEdge.Left  '  ..  right edge for all the controls
            ' .. TbDummy is our generic control .. the row height is based off of it

            TbDummy.Font = FormFont
            ' A single-line TextBox sizes its height to its font, so the row height M must be read
            ' after the new font is set.
            M = TbDummy.Height
            ' ..  1st control line
            LabLogName.Top = CInt(10 * ScrHtRatio)
            LabLogName.Left = LWid
            LabLogName.Font = FormFont
            LabLogName.Width = LLeft - LWid
            LabLogName.Height = M

            ListViewLog.Top = LabLogName.Top + LabLogName.Height + FormRowSpace
            ListViewLog.Left = LWid
            ListViewLog.Font = FormFont
            ListViewLog.Width = LLeft - LWid
            ' FormHeight 800 and ScrHtRatio 1.25 give a list 0.17 * 800 * 1.25 = 170 pixels high.
            ListViewLog.Height = CInt(0.17 * FormHeight * ScrHtRatio)

            ' ..  2nd control line
            LabCall.Top = ListViewLog.Top + ListViewLog.Height + 2 * FormRowSpace
            LabCall.Left = ListViewLog.Left
            LabCall.Font = FormFont
            LabCall.Width = CInt(LabCall.Width * ScrWidRatio)
            LabCall.Height = M

            TbCall.Top = LabCall.Top
            TbCall.Left = LabCall.Left + LabCall.Width + FormColSpace
            TbCall.Font = FormFont
            TbCall.Width = CInt(TbCall.Width * ScrWidRatio)
            TbCall.Height = M

            LabClass.Top = LabCall.Top
            LabClass.Left = TbCall.Left + TbCall.Width + (8 * FormColSpace)
            LabClass.Font = FormFont
            LabClass.Width = CInt(LabClass.Width * ScrWidRatio)
            LabClass.Height = M

            TbClass.Top = LabCall.Top
            TbClass.Left = LabClass.Left + LabClass.Width + FormColSpace
            TbClass.Font = FormFont
            TbClass.Width = CInt(TbClass.Width * ScrWidRatio)
            TbClass.Height = M

            LabSection.Top = LabCall.Top
            LabSection.Left = TbClass.Left + TbClass.Width + (4 * FormColSpace)
            LabSection.Font = FormFont
            LabSection.Width = CInt(LabSection.Width * ScrWidRatio)
            LabSection.Height = M

            TbSection.Top = LabCall.Top
            TbSection.Left = LabSection.Left + LabSection.Width + FormColSpace
            TbSection.Font = FormFont
            TbSection.Width = CInt(TbSection.Width * ScrWidRatio)
            TbSection.Height = M

            ButtonQm.Font = FormFont
            ButtonQm.Top = LabCall.Top
            ButtonQm.Width = CInt(ButtonQm.Width * ScrWidRatio)
            ' Right-aligned controls get their scaled Width before Left, because Left is worked
            ' back from LLeft by that width.
            ButtonQm.Left = LLeft - ButtonQm.Width
            ButtonQm.Height = TbSection.Height

            ' ..  3rd control line
            LabNaAdr.Top = LabCall.Top + LabCall.Height + FormRowSpace
            LabNaAdr.Left = LabCall.Left
            LabNaAdr.Font = FormFont
            N = TbSection.Left + TbSection.Width
            LabNaAdr.Width = N - LabNaAdr.Left
            LabNaAdr.Height = M

            LabTime.Font = FormFont
            LabTime.Top = LabNaAdr.Top
            LabTime.Width = CInt(LabTime.Width * ScrWidRatio)
            LabTime.Left = LLeft - LabTime.Width
            LabTime.Height = M

            ' ..  adjust labnaadr now
            N = (LLeft - LWid) - LabTime.Width - FormColSpace
            ' This replaces the width set just above, leaving room for LabTime and one column
            ' space to its right.
            LabNaAdr.Width = N

            ' ..  4th control line
            LabUtc.Top = LabNaAdr.Top + LabNaAdr.Height + FormRowSpace
            LabUtc.Left = LabCall.Left
            LabUtc.Font = FormFont
            LabUtc.Width = CInt(LabUtc.Width * ScrWidRatio)
            LabUtc.Height = M

            TbUtcDate.Top = LabUtc.Top
            TbUtcDate.Left = LabUtc.Left + LabUtc.Width + FormColSpace
            TbUtcDate.Font = FormFont
            TbUtcDate.Width = CInt(TbUtcDate.Width * ScrWidRatio)
            TbUtcDate.Height = M

            TbUtcTime.Top = LabUtc.Top
            TbUtcTime.Left = TbUtcDate.Left + TbUtcDate.Width + FormColSpace
            TbUtcTime.Font = FormFont
            TbUtcTime.Width = CInt(TbUtcTime.Width * ScrWidRatio)
            TbUtcTime.Height = M

            ButtonResetTime.Top = LabUtc.Top
            ButtonResetTime.Left = TbUtcTime.Left + TbUtcTime.Width + CInt(6 * ScrWidRatio)
            ButtonResetTime.Font = FormFont
            ButtonResetTime.Width = CInt(ButtonResetTime.Width * ScrWidRatio)
            ButtonResetTime.Height = M

            TbMyReptToHim.Font = FormFont
            TbMyReptToHim.Top = LabUtc.Top
            TbMyReptToHim.Width = CInt(TbMyReptToHim.Width * ScrWidRatio)
            TbMyReptToHim.Left = LLeft - TbMyReptToHim.Width
            TbMyReptToHim.Height = M

            LabMyReptToHim.Font = FormFont
            LabMyReptToHim.Top = LabUtc.Top
            LabMyReptToHim.Width = CInt(LabMyReptToHim.Width * ScrWidRatio)
            ' Placed right to left from TbMyReptToHim, so that text box must be positioned first.
            LabMyReptToHim.Left = TbMyReptToHim.Left - FormColSpace - LabMyReptToHim.Width
            LabMyReptToHim.Height = M

            ' ..  5th control line
            LabNotes.Top = LabUtc.Top + LabUtc.Height + FormRowSpace
            LabNotes.Left = LabCall.Left
            LabNotes.Font = FormFont
            LabNotes.Width = CInt(LabNotes.Width * ScrWidRatio)
            LabNotes.Height = M

            TbNotes.Top = LabNotes.Top
            TbNotes.Left = LabNotes.Left + LabNotes.Width + FormColSpace
            TbNotes.Font = FormFont
            TbNotes.Width = CInt(TbNotes.Width * ScrWidRatio)
            TbNotes.Height = M

            TbGotaOp.Font = FormFont
            TbGotaOp.Top = LabNotes.Top
            ' Copies TbMyReptToHim's geometry so the two boxes line up in one column.
            TbGotaOp.Width = TbMyReptToHim.Width
            TbGotaOp.Left = TbMyReptToHim.Left
            TbGotaOp.Height = M

            LabGotaOp.Font = FormFont
            LabGotaOp.Top = LabNotes.Top
            LabGotaOp.Left = TbNotes.Left + TbNotes.Width + (2 * FormColSpace)
            N = LabMyReptToHim.Left + LabMyReptToHim.Width
            LabGotaOp.Width = N - LabGotaOp.Left
            LabGotaOp.Height = M

            ' ..  6th control line
            ChkBoxSat.Top = LabNotes.Top + LabNotes.Height + (2 * FormRowSpace)
            ChkBoxSat.Left = LabCall.Left
            ChkBoxSat.Font = FormFont
            ChkBoxSat.Width = CInt(ChkBoxSat.Width * ScrWidRatio)
            ChkBoxSat.Height = M

            ChkBoxNatPow.Top = ChkBoxSat.Top
            ChkBoxNatPow.Left = ChkBoxSat.Left + ChkBoxSat.Width + FormColSpace
            ChkBoxNatPow.Font = FormFont
            ChkBoxNatPow.Width = CInt(ChkBoxNatPow.Width * ScrWidRatio)
            ChkBoxNatPow.Height = M

            LabPhone.Top = ChkBoxSat.Top
            LabPhone.Left = ChkBoxNatPow.Left + ChkBoxNatPow.Width + (5 * FormColSpace)
            LabPhone.Font = FormFont
            LabPhone.Width = CInt(LabPhone.Width * ScrWidRatio)
            LabPhone.Height = M

            LabPhoneN.Top = ChkBoxSat.Top
            LabPhoneN.Left = LabPhone.Left + LabPhone.Width + FormColSpace
            LabPhoneN.Font = FormFont
            LabPhoneN.Width = CInt(LabPhoneN.Width * ScrWidRatio)
            LabPhoneN.Height = M

            LabCw.Top = ChkBoxSat.Top
            LabCw.Left = LabPhoneN.Left + LabPhoneN.Width + (5 * FormColSpace)
            LabCw.Font = FormFont
            LabCw.Width = CInt(LabCw.Width * ScrWidRatio)
            LabCw.Height = M

            LabCwN.Top = ChkBoxSat.Top
            LabCwN.Left = LabCw.Left + LabCw.Width + FormColSpace
            LabCwN.Font = FormFont
            LabCwN.Width = CInt(LabCwN.Width * ScrWidRatio)
            LabCwN.Height = M

            LabDig.Top = ChkBoxSat.Top
            LabDig.Left = LabCwN.Left + LabCwN.Width + (5 * FormColSpace)
            LabDig.Font = FormFont
            LabDig.Width = CInt(LabDig.Width * ScrWidRatio)
            LabDig.Height = M

            LabDigN.Top = ChkBoxSat.Top
            LabDigN.Left = LabDig.Left + LabDig.Width + FormColSpace
            LabDigN.Font = FormFont
            LabDigN.Width = CInt(LabDigN.Width * ScrWidRatio)
            LabDigN.Height = M

            LabTotN.Font = FormFont
            LabTotN.Top = ChkBoxSat.Top
            LabTotN.Width = CInt(LabTotN.Width * ScrWidRatio)
            LabTotN.Left = LLeft - LabTotN.Width
            LabTotN.Height = M

            LabTot.Font = FormFont
            LabTot.Top = ChkBoxSat.Top
            LabTot.Width = CInt(LabTot.Width * ScrWidRatio)
            LabTot.Left = LabTotN.Left - FormColSpace - LabTot.Width
            LabTot.Height = M

            ' ..  7th control line .. placed just above the hidden LabBot label
            ' .   that is docked at the very bottom of the form

            LabBot.BorderStyle = BorderStyle.None
            LabBot.Height = CInt(16 * ScrHtRatio)
            ' The bottom row is placed from LabBot.Top, so the label must be docked before LabBand
            ' is positioned.
            LabBot.Dock = System.Windows.Forms.DockStyle.Bottom
            LabBot.Visible = False

            LabBand.Top = LabBot.Top - M - 2
            LabBand.Left = LabCall.Left
            LabBand.Font = FormFont
            LabBand.Width = CInt(LabBand.Width * ScrWidRatio)
            LabBand.Height = M

            ComboBand.Top = LabBand.Top
            ComboBand.Left = LabBand.Left + LabBand.Width + FormColSpace
            ComboBand.Font = FormFont
            ComboBand.Width = CInt(ComboBand.Width * ScrWidRatio)
            ComboBand.Height = M

            LabMode.Top = LabBand.Top
            LabMode.Left = ComboBand.Left + ComboBand.Width + (2 * FormColSpace)
            LabMode.Font = FormFont
            LabMode.Width = CInt(LabMode.Width * ScrWidRatio)
            LabMode.Height = M

            ComboMode.Top = LabBand.Top
            ComboMode.Left = LabMode.Left + LabMode.Width + FormColSpace
            ComboMode.Font = FormFont
            ComboMode.Width = CInt(ComboMode.Width * ScrWidRatio)
            ComboMode.Height = M

            LabFreq.Top = LabBand.Top
            LabFreq.Left = ComboMode.Left + ComboMode.Width + (4 * FormColSpace)
            LabFreq.Font = FormFont
            LabFreq.Width = CInt(LabFreq.Width * ScrWidRatio)
            LabFreq.Height = M

            TbFreq.Top = LabBand.Top
            TbFreq.Left = LabFreq.Left + LabFreq.Width + FormColSpace
            TbFreq.Font = FormFont
            TbFreq.Width = CInt(TbFreq.Width * ScrWidRatio)
            TbFreq.Height = M

            TbDummy.Top = LabBand.Top
            TbDummy.Left = ComboMode.Left + ComboMode.Width + FormColSpace
            TbDummy.Visible = False

            ButtonExit.Font = FormFont
            ButtonExit.Top = LabBand.Top
            ButtonExit.Width = CInt(ButtonExit.Width * ScrWidRatio)
            ButtonExit.Left = LLeft - ButtonExit.Width
            ButtonExit.Height = M

            ' ..  the button lines

            ButtonAdd.Top = LabBand.Top - (4 * FormRowSpace) - LabBand.Height
            ButtonAdd.Left = LabCall.Left
            ButtonAdd.Font = FormFont
            ButtonAdd.Width = CInt(ButtonAdd.Width * ScrWidRatio)
            ButtonAdd.Height = M

            ButtonRep.Top = ButtonAdd.Top
            ButtonRep.Left = ButtonAdd.Left + ButtonAdd.Width + (5 * FormColSpace)
            ButtonRep.Font = FormFont
            ButtonRep.Width = CInt(ButtonRep.Width * ScrWidRatio)
            ButtonRep.Height = M

            ButtonDel.Top = ButtonAdd.Top
            ButtonDel.Left = ButtonRep.Left + ButtonRep.Width + (2 * FormColSpace)
            ButtonDel.Font = FormFont
            ButtonDel.Width = CInt(ButtonDel.Width * ScrWidRatio)
            ButtonDel.Height = M

            ButtonPrint.Top = ButtonAdd.Top
            ButtonPrint.Left = ButtonDel.Left + ButtonDel.Width + (5 * FormColSpace)
            ButtonPrint.Font = FormFont
            ButtonPrint.Width = CInt(ButtonPrint.Width * ScrWidRatio)
            ButtonPrint.Height = M

            ButtonDf.Top = ButtonAdd.Top
            ButtonDf.Left = ButtonPrint.Left + ButtonPrint.Width + (2 * FormColSpace)
            ButtonDf.Font = FormFont
            ButtonDf.Width = CInt(ButtonDf.Width * ScrWidRatio)
            ButtonDf.Height = M

            ' ..  now set up the map images and the band points chart
            ' .             US section map, VE province map, and WO country map

            Dim nToRt As Integer = LLeft - LWid
            Dim n1 As Integer = ButtonRep.Top - (ChkBoxSat.Top + ChkBoxSat.Height)
            Dim mToRt As Integer = nToRt - (6 * FormColSpace)
            Dim n2 As Integer = ButtonRep.Top - (ChkBoxSat.Top + ChkBoxSat.Height) - (4 * FormRowSpace)

            FullNameOfFdUsMap = PathOfDocImagesDir & IO.Path.DirectorySeparatorChar & "FdUsMap.jpg"
            FullNameOfFdVeMap = PathOfDocImagesDir & IO.Path.DirectorySeparatorChar & "FdVeMap.jpg"
            FullNameOfFdWoMap = PathOfDocImagesDir & IO.Path.DirectorySeparatorChar & "FdWoMap.jpg"

            ' Image.FromFile throws if a map file is missing or unreadable, which ends the layout
            ' in the Catch.
            Using ImgUs As Image = Image.FromFile(FullNameOfFdUsMap)
                BitMapFdUsMap = New Bitmap(ImgUs)
            End Using
            Using ImgVe As Image = Image.FromFile(FullNameOfFdVeMap)
                BitMapFdVeMap = New Bitmap(ImgVe)
            End Using
            Using ImgWo As Image = Image.FromFile(FullNameOfFdWoMap)
                BitMapFdWoMap = New Bitmap(ImgWo)
            End Using

            PicBoxUsMap.Top = ChkBoxSat.Top + ChkBoxSat.Height + (2 * FormRowSpace)
            PicBoxUsMap.Left = LabCall.Left
            PicBoxUsMap.Width = BitMapFdUsMap.Width
            PicBoxUsMap.Height = BitMapFdUsMap.Height

            PicBoxVeMap.Top = PicBoxUsMap.Top
            PicBoxVeMap.Left = PicBoxUsMap.Left + PicBoxUsMap.Width + (2 * FormColSpace)
            PicBoxVeMap.Width = BitMapFdVeMap.Width
            PicBoxVeMap.Height = BitMapFdVeMap.Height

            PicBoxWoMap.Top = PicBoxUsMap.Top
            PicBoxWoMap.Left = PicBoxVeMap.Left + PicBoxVeMap.Width + (2 * FormColSpace)
            ' The WO map and the band chart take the US map's size, not their own bitmap's.
            PicBoxWoMap.Width = PicBoxUsMap.Width
            PicBoxWoMap.Height = PicBoxUsMap.Height

            PicBoxBandChart.Top = PicBoxUsMap.Top
            PicBoxBandChart.Left = PicBoxWoMap.Left + PicBoxWoMap.Width + (2 * FormColSpace)
            PicBoxBandChart.Width = PicBoxUsMap.Width
            PicBoxBandChart.Height = PicBoxUsMap.Height

            LabBear.Top = ButtonDf.Top
            LabBear.Left = PicBoxBandChart.Left
            LabBear.Font = FormFont
            LabBear.Width = PicBoxBandChart.Width
            LabBear.Height = M

            ' ..  now the LabBlkLine, centered in the gap between the button row and LabBand
            ' .   1.  LHigh = LabBand.Height/4  ..  the height of the line
            ' .   2.  LTop = gap between ButtonAdd bottom and LabBand.Top, less the line height
            ' .   3.  L = LTop/2  ..  half of the space goes above the line
            ' .   4.  LabBlkLine.Top = ButtonAdd.Top + ButtonAdd.Height + L
            ' .   5.  LabBlkLine.Left = LabBand.Left

            LHigh = CInt(LabBand.Height / 4.0)   '  1
            LabBlkLine.Height = LHigh
            LTop = LabBand.Top - (ButtonAdd.Top + ButtonAdd.Height) - LHigh  '  2
            ' CInt rounds halves to even. LabBand.Height 28 gives LHigh 7. With ButtonAdd's bottom
            ' at 620 and LabBand.Top at 640, LTop is 13 and L is CInt(6.5) = 6, so the line sits
            ' at 626.
            L = CInt(LTop / 2.0)   '  3
            LabBlkLine.Top = ButtonAdd.Top + ButtonAdd.Height + L  '  4
            LabBlkLine.Left = LabBand.Left  '  5
            LabBlkLine.Width = LLeft - LabBand.Left
            LabBlkLine.Height = LHigh

            PbNoFocus.Top = ButtonRep.Top
            PbNoFocus.Left = ButtonQm.Left + ButtonQm.Width + 2
            PbNoFocus.Visible = False

        Catch ex As Exception

            Dim ExMsg As String = ex.Message.ToString

            MessageBoxText = "FormFd  ..  ReSize-The-Form" & vbCrLf & vbCrLf & ExMsg

            CommonErrorAbortRoutine()

        End Try

    End Sub

End Class
