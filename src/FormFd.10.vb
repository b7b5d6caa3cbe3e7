Option Compare Text
Option Explicit On
Option Strict On

Imports System.Data.OleDb

Partial Public Class FormFd
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Row of ListViewLog that ButtonDel_Click and ButtonRep_Click remove after deleting the
    ''' database record, so it must point at the row whose key is in LogRecKeyYmdHmNnnn.
    ''' </summary>
    Dim IndexOfSelectedRow As Integer
    ''' <summary>
    ''' Reason tag for a band change made by code: set just before ComboBand.SelectedIndex is
    ''' assigned and cleared just after, so any handler that runs during that assignment can tell
    ''' the cause ("Ri-Bc" from the rig, "Del-Rec" after a delete, "cancel" from Exit); it is empty
    ''' at all other times.
    ''' </summary>
    Dim BandChgBecause As String
    ''' <summary>
    ''' Same reason-tag scheme as BandChgBecause, used around assignments to ComboMode.SelectedIndex
    ''' ("Ri-Mc", "Del-Rec", "cancel").
    ''' </summary>
    Dim ModeChgBecause As String


    ''' <summary>
    ''' Reads one rig-control sample and brings the screen in line with it: frequency, mode, band
    ''' text and band index are extracted together, a bad band index or (for the listed Yaesu rigs)
    ''' a mode outside the field-day list discards the whole sample, and then the band combo,
    ''' frequency box and mode combo are each changed only when they differ from the stored
    ''' defaults.
    ''' </summary>
    Private Sub RigContCheckDataForFreq()
        Try
            'called from the .. Timer-One-Sec .. subroutine.

            Dim BandIndex As Integer = -1
            Dim RigContDataBand As String
            Dim RigContDataFreq As String
            Dim RigContDataMode As String
            Dim FillerInt As Integer


            ' Outputs start as empty strings so the comparisons below never see Nothing if the
            ' extractor leaves one of them unset; BandIndex starts at -1 for the same reason,
            ' which the range check then rejects.
            RigContDataBand = ""
            RigContDataFreq = ""
            RigContDataMode = ""

            Call RigContExtractFreqFromCpData(RigContDataFreq, RigContDataMode, RigContDataBand, BandIndex)

            ' Caps the frequency text at 12 characters, e.g. "14.074000000000" (15 characters)
            ' becomes "14.074000000", so DefFreq and TbFreq never hold a longer string.
            If RigContDataFreq.Length > 12 Then RigContDataFreq = RigContDataFreq.Substring(0, 12)

            ' Rejects an index outside 0 to NumberOfBands-1 before it can reach
            ' ComboBand.SelectedIndex below, where an out-of-range value would raise an exception
            ' and end in CommonErrorAbortRoutine.
            If BandIndex < 0 Or BandIndex >= NumberOfBands Then Exit Try

            ' Option Compare Text makes these rig-name matches case-insensitive, but the double
            ' space must match exactly. For these rigs, a mode not found in FdArrOfFdModes drops
            ' the sample entirely, so band and frequency are not updated either.
            If RigContRigType = "Yaesu  FT-897-D" Or
                RigContRigType = "Yaesu  FT-1000-MP" Or
                RigContRigType = "Yaesu  FTdx-101" Or
                RigContRigType = "Yaesu  FTdx-5000" Then
                ' FillerInt receives the position found, negative when the mode is not in the
                ' list, which the next check relies on.
                Call IndexOfRowXinArrayX(FdArrOfFdModes, RigContDataMode, FillerInt)
                If FillerInt < 0 Then Exit Try
            End If


            ' Band is compared by text against DefBand, but the combo is moved by index. The tag
            ' is set only for the duration of the assignment, because any change handler runs
            ' inside it.
            If RigContDataBand <> DefBand Then
                BandChgBecause = "Ri-Bc"
                ComboBand.SelectedIndex = BandIndex
                BandChgBecause = ""
            End If

            ' DefFreq and the text box are written only when the value changed, so a steady rig
            ' does not rewrite TbFreq every poll.
            If RigContDataFreq <> DefFreq Then
                DefFreq = RigContDataFreq
                TbFreq.Text = RigContDataFreq
            End If

            If RigContRigType = "Yaesu  FT-897-D" Or
                RigContRigType = "Yaesu  FT-1000-MP" Or
                RigContRigType = "Yaesu  FTdx-101" Or
                RigContRigType = "Yaesu  FTdx-5000" Then
                If RigContDataMode <> DefMode Then
                    ' The position found in ArrModes, a different list from FdArrOfFdModes, is
                    ' used directly as ComboMode's index, so ArrModes and the combo items must be
                    ' in the same order.
                    Call IndexOfRowXinArrayX(ArrModes, RigContDataMode, FillerInt)
                    If FillerInt < 0 Then Exit Try
                    ModeChgBecause = "Ri-Mc"
                    ComboMode.SelectedIndex = FillerInt
                    ModeChgBecause = ""
                End If

            End If


        Catch ex As Exception
            ' Every routine here reports failures the same way: its name and the exception text go
            ' into MessageBoxText and CommonErrorAbortRoutine handles the rest.
            MessageBoxText = "FormFd  ..  Rig-Cont-Check-Data-For-Freq" & vbCrLf & vbCrLf &
                                ex.Message.ToString
            CommonErrorAbortRoutine()
        End Try
    End Sub

    ''' <summary>
    ''' Mode-only counterpart of RigContCheckDataForFreq: the extracted mode index must fall in 0 to
    ''' NumberOfModes-1, and ComboMode is moved only when the mode text differs from DefMode, with
    ''' the "Ri-Mc" tag set around the assignment.
    ''' </summary>
    Private Sub RigContCheckDataForMode()
        Try
            'called from the .. Timer-One-Sec .. subroutine.

            Dim ModeIndex As Integer = -1
            Dim RigContDataMode As String = ""

            Call RigContExtractModeFromCpData(RigContDataMode, ModeIndex)

            If ModeIndex < 0 Or ModeIndex >= NumberOfModes Then Exit Try

            If RigContDataMode <> DefMode Then
                ModeChgBecause = "Ri-Mc"
                ComboMode.SelectedIndex = ModeIndex
                ModeChgBecause = ""
            End If

        Catch ex As Exception
            MessageBoxText = "FormFd  ..  Rig-Cont-Check-Data-For-Mode" & vbCrLf & vbCrLf &
                                ex.Message.ToString
            CommonErrorAbortRoutine()
        End Try

    End Sub


    ''' <summary>
    ''' Fills two globals from one section: SectionForLogRec always gets FdSect as given, while
    ''' SectionForDot is refined by state for a few sections. Examples: MAR with NB gives "NB", MAR
    ''' with any other state gives ""; ON gives "ONS"; NWT with YT gives "YT", otherwise "NWT"; PAC
    ''' with HI gives "HI", otherwise ""; any other section passes through, so "MO" stays "MO".
    ''' Matches are case-insensitive under Option Compare Text.
    ''' </summary>
    Private Sub SectForLogVsSectForDot(FdSect As String, FdState As String)


        Try

            ' Sections shorter than two characters leave both globals holding whatever they held
            ' before.
            If FdSect.Length < 2 Then Exit Sub

            'SectionForLogRec and SectionForDot are used in the 
            'create-text-file-for-cty-table subroutines and the
            'calculate-score subroutine.

            SectionForLogRec = FdSect
            SectionForDot = FdSect

            If FdSect = "MAR" Then
                SectionForDot = ""
                If FdState = "NB" Or
                    FdState = "NS" Then SectionForDot = FdState
            ElseIf FdSect = "ON" Then
                SectionForDot = "ONS"
            ElseIf FdSect = "NWT" Then
                SectionForDot = "NWT"
                If FdState = "NU" Or
                    FdState = "YT" Then SectionForDot = FdState
            ElseIf FdSect = "PAC" Then
                SectionForDot = ""
                If FdState = "HI" Then SectionForDot = FdState
            End If


        Catch ex As Exception
            MessageBoxText = "FormFd  ..  Sect-For-Log-Vs-Sect-For-Dot" & vbCrLf & vbCrLf &
                                ex.Message.ToString
            CommonErrorAbortRoutine()
        End Try

    End Sub

    ''' <summary>
    ''' Adds a new contact, but only when the call was typed rather than picked from the list, is at
    ''' least 3 characters long, and the class, section and report boxes are all filled; otherwise
    ''' the click does nothing. The one-second timer is stopped for the duration so rig polling
    ''' cannot change band, frequency or mode while the record is built.
    ''' </summary>
    Private Sub ButtonAdd_Click(sender As Object, e As EventArgs) Handles ButtonAdd.Click
        Try

            If EnteredOrSelected <> "entered" Then Exit Try
            If CallEntered.Length < 3 Then Exit Try
            If TbClass.Text = "" Then Exit Try
            If TbSection.Text = "" Then Exit Try
            If TbMyReptToHim.Text = "" Then Exit Try

            TimerOneSec.Enabled = False

            ' Runs before the UTC date and time are read below, the same order ButtonRep_Click
            ' uses.
            CalculateDtKeyForLogRec()

            Dim FullLogName As String
            ' Jet 4.0 OLE DB connection to the currently open log file; it is opened here and
            ' closed right after the insert.
            FullLogName = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & FullNameOfCurrentLogOpen
            Dim MainOleDbConnection As New System.Data.OleDb.OleDbConnection(FullLogName)
            Dim OleDbCmd As OleDbCommand
            MainOleDbConnection.Open()

            'convert the utc date and time to local and put those values in the
            'LocalQsoDateYmd and LocalQsoTimeHm variables.

            Dim DateTemp As String
            Dim TimeTemp As String

            DateTemp = UtcQsoDateYmd
            TimeTemp = UtcQsoTimeHm

            ' Fills LocalQsoDateYmd and LocalQsoTimeHm from copies of the UTC date and time.
            Call ConvertDateTimeUtcToLocal(DateTemp, TimeTemp, LocalQsoDateYmd, LocalQsoTimeHm)

            'load the Log record variables.

            HisCall = CallEntered
            ' The location field of the record is the other station's section, not this station's.
            ArrlSectCodeXmtrLoc = TempFdHisSect


            If ChkBoxSat.CheckState = CheckState.Checked Then
                SatelliteYn = "Y"
            Else
                SatelliteYn = ""
            End If

            AcRecValBand = TempFdBand
            AcRecValFreq = TempFdFreq
            AcRecValMode = TempFdMode

            ' Received report is class and section joined by one space, e.g. class "2A" and
            ' section "MO" give "2A MO".
            ReptHis2me = TempFdHisClass & " " & TempFdHisSect
            ReptMe2him = TempFdMyReptToHim


            AcRecValMyLocation = MyLocation
            AcRecValMyLatitude = MyLatitude
            AcRecValMyLongitude = MyLongitude
            AcRecValMyTimeDiffMeToUtc = DefMyTimeDiffMeToUtc
            AcRecValMyRig = MyRig
            AcRecValMyXmtrPower = MyXmtrPower
            AcRecValMyXmtrQrpYn = MyXmtrQrpYn
            AcRecValMyAntenna = MyAntenna

            ' Falls back to the trimmed short name of the open log when no short form has been set
            ' yet.
            If LogNameShortForm = "" Then LogNameShortForm = OpenLogShortName.Trim
            AcRecValLogNameShortForm = LogNameShortForm

            FdHisClass = TempFdHisClass
            FdHisSect = TempFdHisSect
            FdMyClass = TempFdMyClass
            FdMySect = TempFdMySect
            FdMyReptToHim = TempFdMyReptToHim
            FdGotaOp = TempFdGotaOp
            FdSat = TempFdSat
            ' A flag of "N" is stored as empty; any other value is kept as it is.
            If FdSat = "N" Then FdSat = ""
            FdNatPow = TempFdNatPow
            If FdNatPow = "N" Then FdNatPow = ""
            FdBand = TempFdBand
            FdFreq = TempFdFreq
            FdMode = TempFdMode
            Notes = Notes

            'add the record.

            Call CreateAddRecValStrForSqlStmt("HamLogTable")
            Dim InsertSqlString As String = "INSERT INTO HamLogTable " & SqlStmtLogFields & SqlStmtLogFieldValues
            OleDbCmd = New OleDbCommand(InsertSqlString, MainOleDbConnection)
            ' OleDb binds "?" placeholders by position, not by name, so the order of
            ' SqlStmtLogFieldParams must match the order of placeholders in SqlStmtLogFieldValues;
            ' a Nothing entry is sent as "".
            For Each V As String In SqlStmtLogFieldParams : OleDbCmd.Parameters.AddWithValue("?", If(V, "")) : Next
            OleDbCmd.ExecuteNonQuery()
            ' Keeps the in-memory record count in step with the successful insert.
            NumberOfRecordsInLog += 1

            MainOleDbConnection.Close()
            MainOleDbConnection.Dispose()

            'for GOTA opers we will not be updating.
            If TempFdMyClass = FdDefMyClass Then
                If TempFdMySect = FdDefMySect Then
                    If TempFdMyReptToHim = FdDefMyReptToHim Then
                        If TempFdGotaOp = FdDefGotaOp Then
                            If TempFdSat = FdDefSat Then
                                If TempFdNatPow = FdDefNatPow Then
                                    If TempFdBand = DefBand Then
                                        If TempFdMode = DefMode Then
                                            GoTo LoadTextBoxes
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
            End If

            FdDefMyClass = TempFdMyClass
            FdDefMySect = TempFdMySect
            FdDefMyReptToHim = TempFdMyReptToHim
            FdDefGotaOp = TempFdGotaOp
            FdDefSat = TempFdSat
            If FdDefSat = "N" Then FdDefSat = ""
            FdDefNatPow = TempFdNatPow
            If FdDefNatPow = "N" Then FdDefNatPow = ""
            ' Band, frequency and mode defaults are taken from the current screen state (the Def
            ' values), not from this contact's TempFd values.
            FdDefBand = DefBand
            FdDefBandIndex = DefBandIndex
            FdDefFreq = DefFreq
            FdDefMode = DefMode
            FdDefModeIndex = DefModeIndex

            ' Builds the update text from the FdDef values just set, then writes it to the log
            ' that is currently open.
            Call CreateUpdRecSetStrForSqlStmt("LogDefaultsTable")
            Call UpdateTheLogDefaultsTable(FullNameOfCurrentLogOpen)


' Both paths, with or without the defaults-table write, continue here.
LoadTextBoxes:

            Call LoadLogRecsIntoListBox("one")

            ListViewLog.Refresh()

            ' When the table write was skipped, the band check compared TempFdBand rather than
            ' FdDefBand, and frequency was not compared at all, so these bring FdDefBand,
            ' FdDefFreq and FdDefMode into step in memory without writing them to the table.
            If FdDefBand <> DefBand Then
                FdDefBand = DefBand
                FdDefBandIndex = DefBandIndex
            End If

            If FdDefFreq <> DefFreq Then FdDefFreq = DefFreq

            If FdDefMode <> DefMode Then
                FdDefMode = DefMode
                FdDefModeIndex = DefModeIndex
            End If

            ' Clearing the QSO fields and EnteredOrSelected means the next Add or Replace needs a
            ' fresh entry or selection.
            Call ClearQsoRelatedVars()
            Call ClearQsoRelatedFormBoxes()

            EnteredOrSelected = ""

            TimerOneSec.Enabled = True

            TbCall.Select()

        Catch ex As Exception
            MessageBoxText = "FormFd  ..  Button-Add-Click" & vbCrLf & vbCrLf &
                                ex.Message.ToString
            CommonErrorAbortRoutine()
        End Try
    End Sub

    ''' <summary>
    ''' Deletes the selected record after a confirmation. Any answer other than "yes" takes the
    ''' Exit/cancel path. The record is matched by LogRecKeyYmdHmNnnn, then the row at
    ''' IndexOfSelectedRow is removed from ListViewLog, and band, frequency and mode are put back to
    ''' their defaults.
    ''' </summary>
    Private Sub ButtonDel_Click(sender As Object, e As EventArgs) Handles ButtonDel.Click
        Try

            TimerOneSec.Enabled = False

            ' Replace is disabled and its caption cleared before the confirmation is shown.
            ButtonRep.Enabled = False
            ButtonRep.Text = ""

            MessageBoxText = "Do you want to delete the .. " & CallEntered & " .. record  ?"
            MessageBoxTitleBar = "  Please confirm."
            ' The user's answer comes back in MessageBoxResponse, which is tested below.
            Call DispWarningOrNoteDialogBox("h", "N", "W", MessageBoxTitleBar, True, False, "no")

            Me.Refresh()

            If MessageBoxResponse <> "yes" Then
                ' Reuses the Exit handler as the cancel path. If ButtonExit's caption contains "GO
                ' BACK" at that moment, this call switches to FormMm instead.
                Call ButtonExit_Click(Nothing, Nothing)
                Exit Sub
            End If

            Dim FullLogName As String
            FullLogName = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & FullNameOfCurrentLogOpen
            Dim MainOleDbConnection As New System.Data.OleDb.OleDbConnection(FullLogName)
            Dim OleDbCmd As OleDbCommand
            MainOleDbConnection.Open()

            Dim DeleteSqlString As String = "DELETE FROM HamLogTable WHERE LogRecKeyYmdHmNnnn = ?"
            OleDbCmd = New OleDbCommand(DeleteSqlString, MainOleDbConnection)
            OleDbCmd.Parameters.AddWithValue("?", If(LogRecKeyYmdHmNnnn, ""))
            OleDbCmd.ExecuteNonQuery()

            MainOleDbConnection.Close()
            MainOleDbConnection.Dispose()


            ListViewLog.Items.RemoveAt(IndexOfSelectedRow)
            ListViewLog.Refresh()

            ' ComboBand is re-set to DefBandIndex only when FdDefBand and DefBand differ, with the
            ' "Del-Rec" tag set around the assignment.
            If FdDefBand <> DefBand Then
                BandChgBecause = "Del-Rec"
                ComboBand.SelectedIndex = DefBandIndex
                BandChgBecause = ""
            End If

            TbFreq.Text = DefFreq

            If FdDefMode <> DefMode Then
                ModeChgBecause = "Del-Rec"
                ComboMode.SelectedIndex = DefModeIndex
                ModeChgBecause = ""
            End If

            Call ClearQsoRelatedVars()
            Call ClearQsoRelatedFormBoxes()

            EnteredOrSelected = ""

            TimerOneSec.Enabled = True

            TbCall.Select()

        Catch ex As Exception
            MessageBoxText = "FormFd  ..  Button-Del-Click" & vbCrLf & vbCrLf &
                                ex.Message.ToString
            CommonErrorAbortRoutine()
        End Try
    End Sub

    ''' <summary>
    ''' Shows a help note listing the three report files the create button writes, then moves focus
    ''' to PbNoFocus.
    ''' </summary>
    Private Sub ButtonDf_Click(sender As Object, e As EventArgs) Handles ButtonDf.Click

        Dim MBoxText As String
        Dim MBoxTitleBar As String

        MBoxTitleBar = "   The (create) button creates text files which will help you fill out the online field-day reporting app."

        MBoxText = "Band/Mode QSO Breakdown list." & vbCrLf & vbCrLf &
                    "GOTA operator list." & vbCrLf & vbCrLf &
                    "dupe sheet." & vbCrLf & vbCrLf &
                    "The online field-day reporting app is at .. https://field-day.arrl.org/fdentry.php" & vbCrLf

        MessageBoxText = MBoxText
        MessageBoxTitleBar = MBoxTitleBar
        Call DispWarningOrNoteDialogBox("h", "N", "N", MessageBoxTitleBar, False, False, "ok")

        PbNoFocus.Select()
    End Sub

    ''' <summary>
    ''' Has two roles chosen by the button's caption. When the caption contains "GO BACK" it returns
    ''' to FormMm. Otherwise it cancels the current contact: it clears the selection and fields,
    ''' sets both combos back to their default indexes with "cancel" tags, and restarts the timer.
    ''' ToUpper makes the caption match case-insensitive, because String.IndexOf is not affected by
    ''' Option Compare Text.
    ''' </summary>
    Private Sub ButtonExit_Click(sender As Object, e As EventArgs) Handles ButtonExit.Click
        Try

            If ButtonExit.Text.ToUpper.Trim.IndexOf("GO BACK") >= 0 Then GoTo GoBackToFormMm
            'going to form .. Mm .. from form .. Other-Field-Day.

            TimerOneSec.Enabled = False

            ListViewLog.SelectedItems.Clear()

            Call ClearQsoRelatedVars()
            Call ClearQsoRelatedFormBoxes()

            BandChgBecause = "cancel"
            ComboBand.SelectedIndex = DefBandIndex
            BandChgBecause = ""
            ModeChgBecause = "cancel"
            ComboMode.SelectedIndex = DefModeIndex
            ModeChgBecause = ""

            ' Marks that no record is being changed.
            ChangingRecYn = "N"

            EnteredOrSelected = ""

            TimerOneSec.Enabled = True

            TbCall.Select()
            ' Skips the return-to-FormMm section, which only the GoTo reaches.
            Exit Try

GoBackToFormMm:

            ' FormMm is shown before ReturningFromAnotherForm is called on it, and
            ' ReturningToFormMmFrom tells it which form it came from.
            ReturningToFormMmFrom = "Other-Field-Day"
            FormMm.Show()
            Me.Hide()
            FormMm.ReturningFromAnotherForm()

        Catch ex As Exception
            MessageBoxText = "FormFd  ..  Button-Exit-Click" & vbCrLf & vbCrLf &
                                ex.Message.ToString
            CommonErrorAbortRoutine()
        End Try
    End Sub

    ''' <summary>
    ''' Writes the three report-support files into ReportAppFolder. The breakdown result decides
    ''' whether the GOTA list and dupe sheet are written at all.
    ''' </summary>
    Private Sub ButtonPrint_Click(sender As Object, e As EventArgs) Handles ButtonPrint.Click
        Try

            TimerOneSec.Enabled = False

            Dim FdBreakDownOk As String = "N"

            Call PrintBandModeQsoBreakdown(FdBreakDownOk)

            ' The colon puts both statements on the single-line If, so the timer restart and the
            ' exit happen only when the breakdown did not report "Y".
            If FdBreakDownOk <> "Y" Then TimerOneSec.Enabled = True : Exit Try

            Call PrintGotaOpList()
            Call PrintDupeSheet()

            Dim txtTextBox As String
            txtTextBox = "The following (Reporting-app-support-files) are now in folder .. " & vbCrLf & ReportAppFolder &
                        vbCrLf & vbCrLf &
                        "Band-Mode-Qso-Breakdown" & vbCrLf & vbCrLf &
                        "Gota-Bonus" & vbCrLf & vbCrLf &
                        "Dupe-Sheet"
            Dim txtCaptionText As String = "   Finished"

            MessageBoxText = txtTextBox
            MessageBoxTitleBar = txtCaptionText

            Call DispWarningOrNoteDialogBox("h", "N", "N", MessageBoxTitleBar, False, False, "ok")

            TimerOneSec.Enabled = True

        Catch ex As Exception
            MessageBoxText = "FormFd  ..  ButtonPrint-Click" & vbCrLf & vbCrLf &
                                ex.Message.ToString
            CommonErrorAbortRoutine()
        End Try
    End Sub

    ''' <summary>
    ''' Shows help on the allowed bands, the allowed modes and the class-and-section entry format,
    ''' then moves focus to PbNoFocus.
    ''' </summary>
    Private Sub ButtonQm_Click(sender As Object, e As EventArgs) Handles ButtonQm.Click

        Dim MBoxText As String
        Dim MBoxTitleBar As String

        MBoxTitleBar = "   The field-day screen is a little different than the regular logging screen."

        MBoxText = "For field-day contacts, only the following bands are allowed:" & vbCrLf &
                    "160m,  80m,   40m,   20m,   15m,   10m,   50 Mhz and above." & vbCrLf & vbCrLf &
                    "The mode must be  ..  phone,  cw,  or digital." & vbCrLf & vbCrLf &
                    "Be sure to enter your class and ARRL section in the " &
                    "(my-class-and-section)  box.  For example .. 2A MO." & "  " &
                    "Make sure you put a space between your class (2A) and your section (MO)." & vbCrLf & vbCrLf &
                    "To (add) or (replace) a field-day record .. " & vbCrLf &
                    "(their class), (their section), and (my class and section) must be filled in. " & vbCrLf

        MessageBoxText = MBoxText
        MessageBoxTitleBar = MBoxTitleBar
        Call DispWarningOrNoteDialogBox("f", "Y", "N", MessageBoxTitleBar, False, False, "ok")

        PbNoFocus.Select()
    End Sub

    ''' <summary>
    ''' Replaces a record picked from the list. The old record is deleted by key and its list row
    ''' removed, then a new record is inserted from the current fields over a second connection.
    ''' Unlike Add, it leaves NumberOfRecordsInLog unchanged, since one record is removed and one is
    ''' added, and it does not touch LogDefaultsTable.
    ''' </summary>
    Private Sub ButtonRep_Click(sender As Object, e As EventArgs) Handles ButtonRep.Click
        Try

            If EnteredOrSelected <> "selected" Then Exit Try
            If CallEntered.Length < 3 Then Exit Try
            If TbClass.Text = "" Then Exit Try
            If TbSection.Text = "" Then Exit Try
            If TbMyReptToHim.Text = "" Then Exit Try

            TimerOneSec.Enabled = False


            Dim FullLogName As String
            FullLogName = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & FullNameOfCurrentLogOpen
            Dim MainOleDbConnection As New System.Data.OleDb.OleDbConnection(FullLogName)
            Dim OleDbCmd As OleDbCommand
            MainOleDbConnection.Open()

            Dim DeleteSqlString As String = "DELETE FROM HamLogTable WHERE LogRecKeyYmdHmNnnn = ?"
            OleDbCmd = New OleDbCommand(DeleteSqlString, MainOleDbConnection)
            OleDbCmd.Parameters.AddWithValue("?", If(LogRecKeyYmdHmNnnn, ""))
            OleDbCmd.ExecuteNonQuery()


            MainOleDbConnection.Close()
            MainOleDbConnection.Dispose()

            ' The delete is already committed when this runs; an exception before the insert below
            ' goes to CommonErrorAbortRoutine with the old record gone.
            ListViewLog.Items.RemoveAt(IndexOfSelectedRow)
            ListViewLog.Refresh()

            ' Run after the delete, just as Add runs it before its insert, so the UTC date and
            ' time read below are in place.
            Call CalculateDtKeyForLogRec()


            Dim FullLogNam As String
            FullLogNam = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & FullNameOfCurrentLogOpen
            Dim MainOleDbConnectio As New System.Data.OleDb.OleDbConnection(FullLogNam)
            Dim OleDbCm As OleDbCommand
            MainOleDbConnectio.Open()

            'convert the utc date and time to local and put those values in the
            'LocalQsoDateYmd and LocalQsoTimeHm variables.

            Dim DateTemp As String
            Dim TimeTemp As String

            DateTemp = UtcQsoDateYmd
            TimeTemp = UtcQsoTimeHm

            Call ConvertDateTimeUtcToLocal(DateTemp, TimeTemp, LocalQsoDateYmd, LocalQsoTimeHm)

            'load the Log record variables.

            HisCall = CallEntered
            ArrlSectCodeXmtrLoc = TempFdHisSect

            If ChkBoxSat.CheckState = CheckState.Checked Then
                SatelliteYn = "Y"
            Else
                SatelliteYn = ""
            End If

            AcRecValBand = TempFdBand
            AcRecValFreq = TempFdFreq
            AcRecValMode = TempFdMode

            ReptHis2me = TempFdHisClass & " " & TempFdHisSect
            ReptMe2him = TempFdMyReptToHim


            AcRecValMyLocation = MyLocation
            AcRecValMyLatitude = MyLatitude
            AcRecValMyLongitude = MyLongitude
            AcRecValMyTimeDiffMeToUtc = DefMyTimeDiffMeToUtc
            AcRecValMyRig = MyRig
            AcRecValMyXmtrPower = MyXmtrPower
            AcRecValMyXmtrQrpYn = MyXmtrQrpYn
            AcRecValMyAntenna = MyAntenna

            If LogNameShortForm = "" Then LogNameShortForm = OpenLogShortName.Trim
            AcRecValLogNameShortForm = LogNameShortForm

            FdHisClass = TempFdHisClass
            FdHisSect = TempFdHisSect
            FdMyClass = TempFdMyClass
            FdMySect = TempFdMySect
            FdMyReptToHim = TempFdMyReptToHim
            FdGotaOp = TempFdGotaOp
            FdSat = TempFdSat
            If FdSat = "N" Then FdSat = ""
            FdNatPow = TempFdNatPow
            If FdNatPow = "N" Then FdNatPow = ""
            FdBand = TempFdBand
            FdFreq = TempFdFreq
            FdMode = TempFdMode
            Notes = Notes

            'add the record.

            Call CreateAddRecValStrForSqlStmt("HamLogTable")
            Dim InsertSqlString As String = "INSERT INTO HamLogTable " & SqlStmtLogFields & SqlStmtLogFieldValues
            OleDbCm = New OleDbCommand(InsertSqlString, MainOleDbConnectio)
            ' Same positional binding as in Add: parameter order must follow the placeholder
            ' order, and Nothing is sent as "".
            For Each V As String In SqlStmtLogFieldParams : OleDbCm.Parameters.AddWithValue("?", If(V, "")) : Next
            OleDbCm.ExecuteNonQuery()

            MainOleDbConnectio.Close()
            MainOleDbConnectio.Dispose()

            ' Reloads log rows into ListViewLog so the replacement appears in place of the removed
            ' row.
            Call LoadLogRecsIntoListBox("one")


            ListViewLog.Refresh()

            Call ClearQsoRelatedVars()
            Call ClearQsoRelatedFormBoxes()

            EnteredOrSelected = ""

            TimerOneSec.Enabled = True

            TbCall.Select()

        Catch ex As Exception
            MessageBoxText = "FormFd  ..  Button-Replace-Click" & vbCrLf & vbCrLf &
                                ex.Message.ToString
            CommonErrorAbortRoutine()
        End Try
    End Sub

    Private Sub ButtonResetTime_Click(sender As Object, e As EventArgs) Handles ButtonResetTime.Click
        Try

            ' Refreshes the contact's dates and times on request.
            Call InsertDatesAndTimes()

        Catch ex As Exception
            MessageBoxText = "FormFd  ..  Button-Reset-Time-Click" & vbCrLf & vbCrLf &
                                ex.Message.ToString
            CommonErrorAbortRoutine()
            PbNoFocus.Select()
        End Try
    End Sub

    ''' <summary>
    ''' Handles KeyPress for both combos and discards every typed key, so band and mode change only
    ''' by picking from the list or from code.
    ''' </summary>
    Private Sub ComboBand_KeyPress(sender As Object, e As KeyPressEventArgs) Handles ComboBand.KeyPress, ComboMode.KeyPress
        e.Handled = True
    End Sub

End Class
