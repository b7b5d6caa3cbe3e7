Option Compare Text

Imports System.Data.OleDb
Imports System.IO
Imports System.IO.Ports
Imports System.Threading

Partial Public Class FormMm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads a marker record from the US/VE and Dx call books and stores each book's creation date;
    ''' any missing or malformed date aborts through CommonErrorAbortRoutine.
    ''' </summary>
    Private Sub SeeWhenCallBksCreated()
        Dim GeneralErrMsg As String = ""
        Try
            Dim CbRecSelected As String = "AA00US"
            ' Set before any database access, so every failure after this point reports this
            ' message rather than the exception's own text.
            GeneralErrMsg = "The (US), (Canadian), or (Dx) database in the (documents) " & _
                                "folder does not contain a valid creation date"
            SqlString = "SELECT * " & _
                        "FROM CallBookTable " & _
                        "WHERE Call = '" & CbRecSelected & "' "
            CreateConnectionToDb(FullNameOfDocDirUsVeDb, SqlString, "read", "N")
            ' A missing marker row, a bad length or an invalid date all jump to the label, which
            ' throws so that the catch shows GeneralErrMsg instead of the empty exception text.
            If FoundDbRecords = False Then GoTo SeeCbBirthdayError00
            Dim ReturnCreationDate As String
            ' If several rows match, the last valid date read is the one kept.
            Do While DbDataReader.Read = True
                ReturnCreationDate = DbDataReader("DateLicensedYmd").ToString
                ' The date must be exactly 10 characters and valid as yyyy-mm-dd, for example
                ' "2021-03-15"; anything else counts as an invalid creation date.
                If ReturnCreationDate.Length <> 10 Then GoTo SeeCbBirthdayError00
                If ValidDate(ReturnCreationDate, "yyyy-mm-dd") = False Then GoTo SeeCbBirthdayError00
                DateUsCbCreated = ReturnCreationDate
            Loop
            ' The reader and connection are shared, so both are closed here before
            ' CreateConnectionToDb reopens them for the next book.
            If DbDataReader.IsClosed = False Then DbDataReader.Close()
            DbConnection.Close()
            DbConnection.Dispose()

            CbRecSelected = "AA00VE"
            SqlString = "SELECT * " & _
                        "FROM CallBookTable " & _
                        "WHERE Call = '" & CbRecSelected & "' "
            CreateConnectionToDb(FullNameOfDocDirUsVeDb, SqlString, "read", "N")
            If FoundDbRecords = False Then GoTo SeeCbBirthdayError00
            Do While DbDataReader.Read = True
                ReturnCreationDate = DbDataReader("DateLicensedYmd").ToString
                If ReturnCreationDate.Length <> 10 Then GoTo SeeCbBirthdayError00
                If ValidDate(ReturnCreationDate, "yyyy-mm-dd") = False Then GoTo SeeCbBirthdayError00
                DateVeCbCreated = ReturnCreationDate
            Loop
            If DbDataReader.IsClosed = False Then DbDataReader.Close()
            DbConnection.Close()
            DbConnection.Dispose()

            'value is always ------00INFO------
            CbRecSelected = "00INFO"
            SqlString = "SELECT * " & _
                        "FROM ForeignCallsTable " & _
                        "WHERE DxCall = '" & CbRecSelected & "' "
            CreateConnectionToDb(FullNameOfDocDirDxDb, SqlString, "read", "N")
            If FoundDbRecords = False Then GoTo SeeCbBirthdayError00
            Do While DbDataReader.Read = True
                ' The Dx book keeps its creation date in the DxCity column of its marker row, not
                ' in a date column.
                ReturnCreationDate = DbDataReader("DxCity").ToString
                If ReturnCreationDate.Length <> 10 Then GoTo SeeCbBirthdayError00
                If ValidDate(ReturnCreationDate, "yyyy-mm-dd") = False Then GoTo SeeCbBirthdayError00
                DateDxCbCreated = ReturnCreationDate
            Loop
            If DbDataReader.IsClosed = False Then DbDataReader.Close()
            DbConnection.Close()
            DbConnection.Dispose()

            GeneralErrMsg = ""
            Exit Sub
SeeCbBirthdayError00:
            Throw New System.Exception("")
        Catch ex As Exception
            Dim ExStr As String = ex.Message.ToString
            If GeneralErrMsg <> "" Then ExStr = GeneralErrMsg
            MessageBoxText = "FormMm" & "  .. " & " See-When-Call-Books-Created" & vbCrLf & vbCrLf & ExStr
            CommonErrorAbortRoutine()
        End Try
    End Sub
    Private Sub SetTabOrder()
        Try
            ' The top box gets focus first, then the call and the QSO fields, with the frequency
            ' last.
            TbTop.TabIndex = 0
            TbCall.TabIndex = 1
            TbNotes.TabIndex = 2
            TbTheirReptToMe.TabIndex = 3
            TbMyReptToThem.TabIndex = 4
            TbFreq.TabIndex = 5
        Catch ex As Exception
            Dim ExStr As String = ex.Message.ToString
            MessageBoxText = "FormDet" & "  .. " & " Set-Tab-Order" & vbCrLf & vbCrLf & ExStr
            CommonErrorAbortRoutine()
        End Try
    End Sub
    Private Sub ShutDownButton()
        Dim KeepCancelYn As String = "Q"
        ' Only these four boxes count; a non-empty one turns Quit into a cancel button and makes
        ' Esc trigger it through CancelButton.
        If TbCall.Text.Trim <> "" Then KeepCancelYn = "C"
        If TbNotes.Text.Trim <> "" Then KeepCancelYn = "C"
        If TbTheirReptToMe.Text.Trim <> "" Then KeepCancelYn = "C"
        If TbMyReptToThem.Text.Trim <> "" Then KeepCancelYn = "C"
        If KeepCancelYn = "C" Then
            ButtonQuit.Text = "cancel"
            CancelButton = ButtonQuit
        Else
            ButtonQuit.Text = "shut down"
            ' The name/address label is cleared only when the form has nothing left to cancel.
            LabNaAdr.Text = ""
            CancelButton = Nothing
        End If
    End Sub
    Private Sub ButtonAdd_Click(sender As Object, e As EventArgs) Handles ButtonAdd.Click
        'UPD-ADDED  :  creating a new qso record consists of a series of steps.
        '              create a complete new log-db record out of the temp-variables and then add the record to the log-db.
        '              add that complete new record to listview control.
        '              re-display the listview control entire contents.
        '              do the same for the bandchart combobox control.
        '              note that as in changing-a-record, the first step on Add is to save the contents
        '              of the FormMm screen to the log-db.
        '*************************************************************************************************************
        Try
            ' The one-second timer and reset-time button are off for the whole save and are turned
            ' back on only at the end; on an error they stay disabled.
            TimerOneSec.Enabled = False
            ButtonResetTime.Enabled = False
            ' The date/time key is calculated before the insert statement is built.
            CalculateDtKeyForLogRec()
            Dim StrConnection As String = "Provider=Microsoft.Jet.OLEDB.4.0;" &
                       "Data Source=" & FullNameOfCurrentLogOpen
            Dim DbConnection As New OleDbConnection(StrConnection)
            DbConnection.Open()
            ' All record values are set before CreateAddRecValStrForSqlStmt builds the field and
            ' value lists.
            HisCall = CallEntered
            AcRecValBand = TempQsoBand
            AcRecValFreq = TempQsoFreq
            AcRecValMode = TempQsoMode
            AcRecValMyLocation = MyLocation
            AcRecValMyLatitude = MyLatitude
            AcRecValMyLongitude = MyLongitude
            AcRecValMyTimeDiffMeToUtc = MyTimeDiffMeToUtc
            AcRecValMyRig = MyRig
            AcRecValMyXmtrPower = MyXmtrPower
            AcRecValMyXmtrQrpYn = MyXmtrQrpYn
            AcRecValMyAntenna = MyAntenna
            'get  LnLf + LnSf
            ExtractLogNameFromFullName(FullNameOfCurrentLogOpen, LnLf, LnSf)
            AcRecValLogNameShortForm = LnSf
            CreateAddRecValStrForSqlStmt("HamLogTable")
            Dim StrInsert As String = "INSERT INTO HamLogTable " & SqlStmtLogFields & SqlStmtLogFieldValues
            Dim CommandInsert As New OleDbCommand(StrInsert, DbConnection)
            For Each V As String In SqlStmtLogFieldParams : CommandInsert.Parameters.AddWithValue("?", If(V, "")) : Next
            CommandInsert.ExecuteNonQuery()
            ' The count goes up only after the insert has run without an exception.
            NumberOfRecordsInLog = NumberOfRecordsInLog + 1
            DbConnection.Close()
            DbConnection.Dispose()

            'USE-LISTVIEW  :  ordered addition to the end of the listview control is at minimum an n-squared process.
            '                 it is so much easier to simply reload the entire listview control in the proper order after each
            '                 update of the log-db file.
            LoadLogRecsIntoListBox("one")
            ListView1.Refresh()

            InsertDatesAndTimes()

            ReCalcWasDxccTotals()

            'MAP-PICBOXES
            If LogDefMmLeftBlowupImage = "StWrk" Or LogDefMmRightBlowupImage = "StWrk" Then
                ModifyUsMapPicBoxes("Add")
            End If

            If LogDefMmLeftBlowupImage = "GrLine" Or LogDefMmRightBlowupImage = "GrLine" Then
                ModifyGLMapPicBoxes("Add")
            End If

            If LogDefMmLeftBlowupImage = "DxCntry" Or LogDefMmRightBlowupImage = "DxCntry" Then
                ModifyDxMapPicBoxes("Add")
            End If

            ClearQsoRelatedVars()
            ClearQsoRelatedFormBoxes()
            EnteredOrSelected = ""

            'bottomline
            AddingRecordYn = "N"
            TimerOneSec.Enabled = True
            ButtonResetTime.Enabled = True
            TbCall.Select()
        Catch ex As Exception
            Dim ExStr As String = ex.Message.ToString
            MessageBoxText = "FormMm" & "  .. " & " Button-Add-Click" & vbCrLf & vbCrLf & ExStr
            CommonErrorAbortRoutine()
        End Try
    End Sub
    Private Sub ButtonAwards_Click(sender As Object, e As EventArgs) Handles ButtonAwards.Click
        ' The timer is stopped before this form hides; ReturningToFormMmFrom is cleared so the
        ' other form starts fresh.
        TimerOneSec.Enabled = False
        ReturningToFormMmFrom = ""
        FormStat.Show()
        Hide()
    End Sub
    Private Sub ButtonDel_Click(sender As Object, e As EventArgs) Handles ButtonDel.Click
        Try
            TimerOneSec.Enabled = False
            ButtonResetTime.Enabled = False
            MessageBoxText = "Do you want to delete the .. " & CallEntered & " .. record  ?"
            MessageBoxTitleBar = "  Please confirm."
            DispWarningOrNoteDialogBox("h", "N", "W", MessageBoxTitleBar, True, False, "no")
            Refresh()
            ' Any answer other than yes goes through the quit handler, as though Quit had been
            ' clicked.
            If MessageBoxResponse <> "yes" Then
                ButtonQuit_Click(Nothing, Nothing)
                Exit Sub
            End If

            Dim StrConnection As String = "Provider=Microsoft.Jet.OLEDB.4.0;" &
                       "Data Source=" & FullNameOfCurrentLogOpen
            Dim DbConnection As New OleDbConnection(StrConnection)
            DbConnection.Open()
            Dim StrDelete As String = "DELETE FROM HamLogTable " &
                                    "WHERE LogRecKeyYmdHmNnnn = ? "
            Dim CommandDelete As New OleDbCommand(StrDelete, DbConnection)
            ' A Nothing key is sent as an empty string, so the parameter is never null.
            CommandDelete.Parameters.AddWithValue("?", If(LogRecKeyYmdHmNnnn, ""))
            CommandDelete.ExecuteNonQuery()
            NumberOfRecordsInLog = NumberOfRecordsInLog - 1
            DbConnection.Close()
            DbConnection.Dispose()

            ' This check runs after the database delete, so a negative index aborts with the
            ' record already removed from the log.
            If IndexOfSelectedRow < 0 Then
                Throw New System.Exception()
            End If
            ListView1.Items.RemoveAt(IndexOfSelectedRow)
            ListView1.Refresh()

            InsertDatesAndTimes()

            'adjust listview column widths
            ListView1.AutoResizeColumns(ColumnHeaderAutoResizeStyle.HeaderSize)
            ' Columns are zero-based but ArrMmListBoxColMaxWids is read from index 1; a column
            ' sized to 60 by its header becomes 65, then is capped if its maximum is lower, e.g.
            ' 50.
            For J As Integer = 1 To NumMmListBoxCols
                Dim ColWid As Integer = ListView1.Columns(J - 1).Width
                ' The first column gets no extra padding.
                If J > 1 Then ColWid = ColWid + 5
                ListView1.Columns(J - 1).Width = ColWid
                Dim ColMax As Integer = CInt(ArrMmListBoxColMaxWids(J))
                If ListView1.Columns(J - 1).Width > ColMax Then ListView1.Columns(J - 1).Width = ColMax
            Next J

            ReCalcWasDxccTotals()

            'MAP-PICBOXES
            If LogDefMmLeftBlowupImage = "StWrk" Or LogDefMmRightBlowupImage = "StWrk" Then
                ModifyUsMapPicBoxes("Del")
            End If

            If LogDefMmLeftBlowupImage = "GrLine" Or LogDefMmRightBlowupImage = "GrLine" Then
                ModifyGLMapPicBoxes("Del")
            End If

            If LogDefMmLeftBlowupImage = "DxCntry" Or LogDefMmRightBlowupImage = "DxCntry" Then
                ModifyDxMapPicBoxes("Del")
            End If

            'BANDCHART
            BandChart2Disp = DefBand
            If LogDefMmLeftBlowupImage = "Band" Then
                DispBandChart("L")
            End If
            If LogDefMmRightBlowupImage = "Band" Then
                DispBandChart("R")
            End If

            ClearQsoRelatedVars()
            ClearQsoRelatedFormBoxes()
            EnteredOrSelected = ""
            TimerOneSec.Enabled = True
            ButtonResetTime.Enabled = True
            TbCall.Select()
        Catch ex As Exception
            Dim ExStr As String = ex.Message.ToString
            MessageBoxText = "FormMm" & "  .. " & " Button-Del-Click" & vbCrLf & vbCrLf & ExStr
            CommonErrorAbortRoutine()
        End Try
    End Sub
    Private Sub ButtonDetail_Click(sender As Object, e As EventArgs) Handles ButtonDetail.Click

        ' With no call there is nothing to show.
        If TbCall.Text.Trim = "" Then
            Exit Sub
        End If
        TimerOneSec.Enabled = False
        ' A pending change keeps its "Change" mode; anything else opens the detail form read-only
        ' as "Details".
        If FormDetAddOrChg <> "Change" Then FormDetAddOrChg = "Details"
        ReturningToFormMmFrom = ""
        FormDet.Show()
        Hide()
    End Sub
    Private Sub ButtonHelp_Click(sender As Object, e As EventArgs) Handles ButtonHelp.Click
        TimerOneSec.Enabled = False
        ReturningToFormMmFrom = ""
        FormHelp.Show()
        Hide()
    End Sub
    Private Sub ButtonOther_Click(sender As Object, e As EventArgs) Handles ButtonOther.Click
        TimerOneSec.Enabled = False
        ReturningToFormMmFrom = ""
        FormOthr.Show()
        Hide()
    End Sub
    Private Sub ButtonQ1_Click(sender As Object, e As EventArgs) Handles ButtonQ1.Click
        ' The timer and reset-time button are off while the modal help box is open.
        TimerOneSec.Enabled = False
        ButtonResetTime.Enabled = False
        Dim TitleStr As String = "   " & _
            "How to specify which fields you want in the list of (my-contacts)."
        Dim BodyStr As String = "To specify which fields you want in the list of contacts, do the following: " & _
                                vbCrLf & _
                                vbCrLf & _
                                "Click the (Setup) button. " & vbCrLf & _
                                vbCrLf & _
                                "In the lower-left corner of the Setup screen, click the (Change the Columns) button. " & _
                                vbCrLf
        MessageBoxText = BodyStr
        MessageBoxTitleBar = TitleStr
        DispWarningOrNoteDialogBox("h", "N", "N", MessageBoxTitleBar, False, False, "ok")
        TimerOneSec.Enabled = True
        ButtonResetTime.Enabled = True
    End Sub
    Private Sub ButtonQ2_Click(sender As Object, e As EventArgs) Handles ButtonQ2.Click
        TimerOneSec.Enabled = False
        ButtonResetTime.Enabled = False
        Dim TitleStr As String = "   " & _
            "If either the (local-date/time) or the (utc-date/time) is not corret,  then do the following:"
        Dim BodyStr As String = "Click the (Setup) button. " & vbCrLf & _
                                vbCrLf & _
                                "Change (the time difference) value. " & vbCrLf
        MessageBoxText = BodyStr
        MessageBoxTitleBar = TitleStr
        DispWarningOrNoteDialogBox("h", "N", "N", MessageBoxTitleBar, False, False, "ok")
        TimerOneSec.Enabled = True
        ButtonResetTime.Enabled = True
    End Sub
    Private Sub ButtonQuit_Click(sender As Object, e As EventArgs) Handles ButtonQuit.Click
        Try
            ' A critical error skips the cancel path and goes straight to exit.
            If AbortDueToCritErr = True Then
                GoTo MicroLogExit00
            End If

            'exit microlog
            If ButtonQuit.Text.Trim = "shut down" Then
                GoTo MicroLogExit00
            Else
                TimerOneSec.Enabled = False
                ButtonResetTime.Enabled = False
                LabDup.Visible = False
                Refresh()
                ListView1.SelectedItems.Clear()

                ClearQsoRelatedVars()
                ClearQsoRelatedFormBoxes()
                ReCalcWasDxccTotals()

                'MAP-PICBOXES
                If LogDefMmLeftBlowupImage = "DxCntry" Or LogDefMmRightBlowupImage = "DxCntry" Then
                    ' "Esc" resets each shown map for a cancelled contact.
                    ModifyDxMapPicBoxes("Esc")
                End If

                If LogDefMmLeftBlowupImage = "GrLine" Or LogDefMmRightBlowupImage = "GrLine" Then
                    ModifyGLMapPicBoxes("Esc")
                End If

                If LogDefMmLeftBlowupImage = "StWrk" Or LogDefMmRightBlowupImage = "StWrk" Then
                    ModifyUsMapPicBoxes("Esc")
                End If

                'BANDCHART
                BandChart2Disp = DefBand
                If LogDefMmLeftBlowupImage = "Band" Then
                    DispBandChart("L")
                End If
                If LogDefMmRightBlowupImage = "Band" Then
                    DispBandChart("R")
                End If
                EnteredOrSelected = ""
                AddingRecordYn = "N"
                ButtonQuit.Text = "shut down"
                TimerOneSec.Enabled = True
                ButtonResetTime.Enabled = True
                TbCall.Select()
            End If
            Exit Sub
MicroLogExit00:
            'CLOSE-RADIO-PORT  ..  this normal closing of the port is not absolutely vital...  if the program is forced to
            '                      close due to the rig break or a window frozen condition the radio port will remain in a 
            '                      frozen condition, hence, the need to un-freeze it when the program is re-started.
            RcCommPort.Close()
            RcCommPort.Dispose()
            Me.Close()
            Me.Dispose()
            End
        Catch ex As Exception
            Dim ExStr As String = ex.Message.ToString
            MessageBoxText = "FormMm" & "  .. " & " Button-Quit-Click" & vbCrLf & vbCrLf & ExStr
            CommonErrorAbortRoutine()
        End Try
    End Sub
    ''' <summary>
    ''' Replaces the selected contact by deleting its record by key and inserting the screen
    ''' contents as a new record.
    ''' </summary>
    Private Sub ButtonRep_Click(sender As Object, e As EventArgs) Handles ButtonRep.Click
        Try
            'when a contact is selected from the listview-control, the contact data flows into the FormMm screen  ..
            'once the operator gets the contact data back into the log-db, the screen should be cleared, as though the contact is first being entered.
            'if the operator wishes to replace apparently bogus data without ever adding it to the log-db file, he/she can select the apparently bogus contact from the listview-control, change the data on the FormMm screen, click the REP button, and the changed data replaces/removes the apparently bogus record from the listview-control. voila, he/she is then clear to enter the new contact.
            '*************************************************************************************************************
            TimerOneSec.Enabled = False
            ButtonResetTime.Enabled = False

            'delete current record
            Dim StrConnection As String = "Provider=Microsoft.Jet.OLEDB.4.0;" &
                       "Data Source=" & FullNameOfCurrentLogOpen
            Dim DbConnection As New OleDbConnection(StrConnection)
            DbConnection.Open()
            Dim StrDelete As String = "DELETE FROM HamLogTable " &
                                    "WHERE LogRecKeyYmdHmNnnn = ? "
            Dim CommandDelete As New OleDbCommand(StrDelete, DbConnection)
            CommandDelete.Parameters.AddWithValue("?", If(LogRecKeyYmdHmNnnn, ""))
            ' The delete and the insert below use separate connections with no transaction; if the
            ' insert fails, the old record stays deleted and the error path aborts.
            CommandDelete.ExecuteNonQuery()
            NumberOfRecordsInLog = NumberOfRecordsInLog - 1
            DbConnection.Close()
            DbConnection.Dispose()

            ' The list row is removed right away because the reload below happens only after the
            ' replacement has been inserted.
            ListView1.Items.RemoveAt(IndexOfSelectedRow)
            ListView1.Refresh()

            'add record as though it were a new record
            CalculateDtKeyForLogRec()

            Dim StrConnection2 As String = "Provider=Microsoft.Jet.OLEDB.4.0;" &
                       "Data Source=" & FullNameOfCurrentLogOpen
            Dim DbConnection2 As New OleDbConnection(StrConnection2)
            DbConnection2.Open()
            HisCall = CallEntered
            AcRecValBand = TempQsoBand
            AcRecValFreq = TempQsoFreq
            AcRecValMode = TempQsoMode
            AcRecValMyLocation = MyLocation
            AcRecValMyLatitude = MyLatitude
            AcRecValMyLongitude = MyLongitude
            AcRecValMyTimeDiffMeToUtc = MyTimeDiffMeToUtc
            AcRecValMyRig = MyRig
            AcRecValMyXmtrPower = MyXmtrPower
            AcRecValMyXmtrQrpYn = MyXmtrQrpYn
            AcRecValMyAntenna = MyAntenna
            'store log-short-form-name in record
            If LogNameShortForm = "" Then LogNameShortForm = OpenLogShortName.Trim
            AcRecValLogNameShortForm = LogNameShortForm

            CreateAddRecValStrForSqlStmt("HamLogTable")
            Dim StrInsert As String = "INSERT INTO HamLogTable " & SqlStmtLogFields & SqlStmtLogFieldValues
            Dim CommandInsert As New OleDbCommand(StrInsert, DbConnection2)
            For Each V As String In SqlStmtLogFieldParams : CommandInsert.Parameters.AddWithValue("?", If(V, "")) : Next
            CommandInsert.ExecuteNonQuery()
            NumberOfRecordsInLog = NumberOfRecordsInLog + 1
            DbConnection2.Close()
            DbConnection2.Dispose()

            'USE-LISTVIEW  :  ordered addition to the end of the listview control is at minimum an n-squared process.
            '                 it is so much easier to simply reload the entire listview control in the proper order after each
            '                 update of the log-db file.
            LoadLogRecsIntoListBox("one")
            ListView1.Refresh()

            InsertDatesAndTimes()

            ReCalcWasDxccTotals()

            'MAP-PICBOXES
            If LogDefMmLeftBlowupImage = "StWrk" Or LogDefMmRightBlowupImage = "StWrk" Then
                ModifyUsMapPicBoxes("Chg")
            End If

            If LogDefMmLeftBlowupImage = "GrLine" Or LogDefMmRightBlowupImage = "GrLine" Then
                ModifyGLMapPicBoxes("Chg")
            End If

            If LogDefMmLeftBlowupImage = "DxCntry" Or LogDefMmRightBlowupImage = "DxCntry" Then
                ModifyDxMapPicBoxes("Chg")
            End If
            'bottomline
            ClearQsoRelatedVars()
            ClearQsoRelatedFormBoxes()
            EnteredOrSelected = ""
            TimerOneSec.Enabled = True
            ButtonResetTime.Enabled = True
            TbCall.Select()

        Catch ex As Exception
            Dim ExStr As String = ex.Message.ToString
            MessageBoxText = "FormMm" & "  .. " & " Button-Replace-Click" & vbCrLf & vbCrLf & ExStr
            CommonErrorAbortRoutine()
        End Try
    End Sub
    Private Sub ButtonResetTime_Click(sender As Object, e As EventArgs) Handles ButtonResetTime.Click
        Try
            TimerOneSec.Enabled = False
            ' Disabled while the date and time are rewritten, then re-enabled.
            ButtonResetTime.Enabled = False

            InsertDatesAndTimes()

            TimerOneSec.Enabled = True
            ButtonResetTime.Enabled = True
        Catch ex As Exception
            Dim ExStr As String = ex.Message.ToString
            MessageBoxText = "FormMm" & "  .. " & " Button-Reset-Time-Click" & vbCrLf & vbCrLf & ExStr
            CommonErrorAbortRoutine()
        End Try
    End Sub
    Private Sub ButtonSetup_Click(sender As Object, e As EventArgs) Handles ButtonSetup.Click
        TimerOneSec.Enabled = False
        ReturningToFormMmFrom = ""
        FormSetu.Show()
        Hide()
    End Sub
    Private Sub ComboBand_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBand.SelectedIndexChanged
        Try
            ' A cleared selection gives -1 and is ignored; ArrBands must list bands in the same
            ' order as the combo items.
            Dim J As Integer = ComboBand.SelectedIndex
            If J < 0 Then
                Exit Sub
            End If
            Dim NewBand As String = ArrBands(J)
            Dim CbsYn As String = "N" '(band-chart-side)
            Dim CmdYn As String = "N" '(contact-main-data)
            Dim SudYn As String = "N" '(ldt-startup-defaults)
            Dim StwYn As String = "N"
            'if just beginning a qso, the operator can change the (band) and this immediately changes the (band-chart) for the selected band, but if
            'the operator begins the qso, then the call is entered, then the band combobox entry is changed inadvertantly due to some fluke such as
            'the cursor touching the combobox and then fluttering off it, the changing band must be rejected in order to keep (band/freq/mode) in sync
            'for a given contact. voila  ..  the change in (band) is accepted only if the call textbox is empty
            '
            'note that even if the band is changed in compliance with the logic test above, the freq and mode are cleared based on the band change.
            'this keeps freq and mode in sync with band
            '
            'major change 7/26/22  ..  here's the applicable design note.
            'a change in (band) must result in  (1) a change in (band-chart), (2) blowing out the freq textbox and pavd-freq, and (3) writing a new
            'ldt-startup-defaults-record if the change in (band) is a conscious decision such as at form-load  or  when-a-band-is-en-or-se-lected  but not
            'when-a-band-is-inadvertantly-changed-midstream-during-qso-data-entry   ..   so voila, a global variable is established to indicate the reason
            'for the band change. this global variable is set to (entered) in button-enter-click and it is set to (selected) in listview-cursor-click.
            If TbCall.Text.Trim = "" Then
                ' During form load the band change is accepted silently: no defaults record is
                ' written and no chart, spots or maps are redrawn, and DefBand is left as it is.
                If BandChgBecause = "FormLoad" Then
                    CbsYn = "N"
                    CmdYn = "N"
                    SudYn = "N"
                    StwYn = "N"
                Else
                    ' Reselecting the current band does nothing.
                    If NewBand = DefBand Then Exit Sub

                    DefBand = NewBand
                    DefBandIndex = J

                    ' With rig control enabled the frequency is kept; otherwise it is cleared
                    ' because it no longer matches the new band.
                    If RigContEnabledYn <> "Y" Then
                        DefFreq = ""
                        TbFreq.Text = ""
                    End If
                    CbsYn = "Y"
                    CmdYn = "Y"
                    SudYn = "Y"
                    StwYn = "Y"
                End If
            Else
                ' With a call entered, the band change is applied only when the contact was
                ' entered or selected; for any other value every flag stays "N" and nothing is
                ' changed.
                If EnteredOrSelected = "entered" Then
                    DefBand = NewBand
                    DefBandIndex = J
                    TempQsoBand = NewBand
                    TempQsoBandIndex = J
                    ' Band, frequency and mode must stay in step for one contact, so the contact's
                    ' frequency is cleared with every accepted band change.
                    TempQsoFreq = ""
                    TbFreq.Text = ""
                    CbsYn = "Y"
                    CmdYn = "Y"
                    SudYn = "Y"
                    StwYn = "Y"
                ElseIf EnteredOrSelected = "selected" Then
                    DefBand = NewBand
                    DefBandIndex = J
                    TempQsoBand = NewBand
                    TempQsoBandIndex = J
                    TempQsoFreq = ""
                    TbFreq.Text = ""
                    CbsYn = "Y"
                    CmdYn = "Y"
                    SudYn = "Y"
                    StwYn = "Y"
                End If
            End If

            'STARTUP-DEFAULTS
            If SudYn = "Y" Then
                CreateUpdRecSetStrForSqlStmt("LogDefaultsTable")
                UpdateTheLogDefaultsTable(FullNameOfCurrentLogOpen)
            End If

            'BANDCHART
            If CbsYn = "Y" Then
                BandChart2Disp = NewBand
                If LogDefMmLeftBlowupImage = "Band" Then
                    DispBandChart("L")
                End If
                If LogDefMmRightBlowupImage = "Band" Then
                    DispBandChart("R")
                End If
            End If

            'DXSPOTS
            If CmdYn = "Y" Then
                If LogDefMmLeftBlowupImage = "Spots" Then
                    DispDxSpots("L")
                End If
                If LogDefMmRightBlowupImage = "Spots" Then
                    DispDxSpots("R")
                End If
            End If

            'there are cases when the (was-dxcc) indication must be re-computed.
            'if a change in band results in the recomputing of (was-dxcc-a, xx-mode, xx) on the form, a re-computing must occur.
            'ditto if the display-format for the dxcc story is (single-line).
            If LogDefMmTotsByBand = "B" Or LogDefMmTotsByBand = "C" Then ReCalcWasDxccTotals()

            'state-and--table maps
            'neither the (state-and-map) nor the (country-map) display band by band, hence, they are not affected by
            ' a change in (band).
            'if a change in (band) is inadvertantly made in the qso-data-entry mode, the (map-pic-box) is set to defaults so
            ' when the operator corrects the change in (band), the band contents revert to the stuff for the correct band
            If StwYn = "Y" Then
                ' Only the US and Dx maps are reset; the grid-line map is not redrawn on a band
                ' change.
                If LogDefMmLeftBlowupImage = "StWrk" Or LogDefMmRightBlowupImage = "StWrk" Then
                    ModifyUsMapPicBoxes("Ce")
                End If
                If LogDefMmLeftBlowupImage = "DxCntry" Or LogDefMmRightBlowupImage = "DxCntry" Then
                    ModifyDxMapPicBoxes("Ce")
                End If
            End If

            ' Focus returns to the call box only when no call has been entered.
            If TbCall.Text.Trim = "" Then
                TbCall.Select()
            Else
                TbTop.Select()
            End If
        Catch ex As Exception
            Dim ExStr As String = ex.Message.ToString
            MessageBoxText = "FormMm" & "  .. " & " Combo-Band-Selected-Index-Changed" & vbCrLf & vbCrLf & ExStr
            CommonErrorAbortRoutine()
        End Try
    End Sub

End Class
