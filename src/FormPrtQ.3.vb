' Exports the log records selected in the list view to an ADIF text file named LogFile.adi, one
' record per line, and it also builds and fills the list view and manages the form's buttons and
' hint label. The list columns and cell values follow the same 1-based column arrays, so column
' j's header, width and database field all share index j. Database access goes through shared
' state filled by CreateConnectionToDb: FoundDbRecords, DbDataReader and DbConnection, which each
' caller closes itself. Errors in every routine end in CommonErrorAbortRoutine after
' MessageBoxText is set.
Option Compare Text

Imports System.IO

Imports MicroLog.ModSubs

Partial Public Class FormPrtQ
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Export flow: check there is a selection, ask for a folder, confirm overwriting, write the
    ''' ADIF header, then for each selected row query its record by key and write one line of
    ''' length-prefixed tags. At the end it restores the controls and hands off to the exit handler.
    ''' </summary>
    Private Sub CreateAnLotwFile()
        Dim objWriter As System.IO.StreamWriter = Nothing
        Try
            LabDone.Visible = False
            Dim SelectedRecords As ListView.SelectedListViewItemCollection
            Dim oneitem As ListViewItem
            Dim i, j As Integer
            Dim k As Long
            Dim KeyValue As String

            Dim PromptMessage, PromptTitleBar As String
            SelectedRecords = ListViewLog.SelectedItems
            ' With nothing selected the routine jumps to the restore block, so k stays 0 and no
            ' "finished" label is shown.
            If SelectedRecords.Count < 1 Then GoTo Rem_Exit
            If Not My.Computer.FileSystem.DirectoryExists(PathOfDocTxtFilesDir) Then _
                My.Computer.FileSystem.CreateDirectory(PathOfDocTxtFilesDir)

            ' .. Some initializations
            PromptMessage = "  Select the folder where you want to save the (LoTW) file"
            PromptTitleBar = "C:\MicroLog Files (4p1)" & IO.Path.DirectorySeparatorChar & "TextFiles"
            With FolderBrowserDialog1
                .Description = PromptMessage
                .RootFolder = Environment.SpecialFolder.Desktop
                .SelectedPath = PromptTitleBar
            End With

            ' .. Prompt for the filename
            If FolderBrowserDialog1.ShowDialog <> DialogResult.OK Then
                ' Cancelling the folder dialog returns straight away; no buttons have been
                ' disabled yet, so only the task combo and focus need resetting.
                Refresh()
                ComboTask.SelectedIndex = 0
                PanelNoFoc.Select()
                Exit Sub ' no file name was selected, so just return
            End If
            Refresh()
            FullNameOfAdiFile = FolderBrowserDialog1.SelectedPath & IO.Path.DirectorySeparatorChar & "LogFile.adi"
            ' The overwrite question uses the shared dialog routine, which reports its answer
            ' through MessageBoxResponse; anything but "yes" skips the export.
            If System.IO.File.Exists(FullNameOfAdiFile) Then
                ' .. If here, the file already exists ..
                Dim PromptForBackupFileReplace As String = FullNameOfAdiFile & ControlChars.NewLine _
                    & ControlChars.NewLine & "already exists." _
                    & ControlChars.NewLine & ControlChars.NewLine & "Do you want to over-write the existing file ?"
                PromptTitleBar = "   Do you want to replace the existing file ?"
                MessageBoxText = PromptForBackupFileReplace
                MessageBoxTitleBar = PromptTitleBar
                DispWarningOrNoteDialogBox("h", "N", "W", MessageBoxTitleBar, True, False, "no")
                If MessageBoxResponse <> "yes" Then GoTo Rem_Exit
            End If
            ' .. Delete the destination log file if it already exists.
            If File.Exists(FullNameOfAdiFile) = True Then _
                My.Computer.FileSystem.DeleteFile(FullNameOfAdiFile)
            ' Opening the writer after the delete means it always starts a new file rather than
            ' appending.
            objWriter = New System.IO.StreamWriter(FullNameOfAdiFile)

            ' .. Emit a comment line or two.
            GetDateTime()
            Dim dp1 As String
            Dim dp2 As String
            Dim sln As String
            dp1 = Format(Now, "yyyy-MM-dd")
            dp2 = Format(Now, "HH:mm")
            ' Text before the first tag is free-form header text in ADIF, so these comment lines
            ' are ignored by readers of the file.
            sln = "Log records exported from the logging program .. " _
                & "MicroLog-By-TORREREX" & ControlChars.NewLine _
                & "This file is in standard ADI (version 3.1.0) format." _
                & ControlChars.NewLine & "Created .. " & dp1 & " at " & dp2
            objWriter.WriteLine(sln)
            objWriter.WriteLine("")
            ' Each tag is written as <NAME:length>value, where length is the character count of
            ' the value, e.g. the five characters of 3.1.0; the 16 on the next tag likewise equals
            ' the program id's length.
            objWriter.WriteLine("<ADIF_VER:5>3.1.0")
            objWriter.WriteLine("<PROGRAMID:16>MicroLog-By-TORREREX")
            objWriter.WriteLine("<EOH>")
            objWriter.WriteLine("")

            ' .. Here we create the output file.
            k = 0
            Dim fld As String = ""
            ' The form's controls stay disabled during the export so no other task can start until
            ' the restore block runs.
            ComboTask.Enabled = False
            ButtonSelAll.Enabled = False
            ButtonQm.Enabled = False
            ButtonExit.Enabled = False
            LabDone.Visible = True

            For Each oneitem In SelectedRecords

                ' .. Extract and test the key of this record.
                KeyValue = oneitem.SubItems(0).Text.Trim

                ' .. Read the record from the log database.
                SqlString = "SELECT * FROM HamLogTable WHERE LogRecKeyYmdHmNnnn = '" & KeyValue.Replace("'", "''") & "' "
                ' The key value has its single quotes doubled before being put into the SQL text.
                ' The call leaves an open reader and connection in the shared DbDataReader and
                ' DbConnection.
                CreateConnectionToDb(FullNameOfCurrentLogOpen, SqlString, "read", "N")
                ' A key with no record stops the whole export, not just this item; records already
                ' written stay in the file.
                If Not FoundDbRecords Then Exit For

                ' .. Extract the needed fields from the record.
                While DbDataReader.Read
                    sln = DbDataReader.Item("LogRecKeyYmdHmNnnn").ToString.Trim()
                    ' A mismatched key leaves the For Each loop as well, ending the export.
                    If sln <> KeyValue Then Exit For ' this should never happen

                    ' From here .. this code builds the ADIF record.
                    ' .. Fill in the log-entry record.
                    Dim LorLwork As String = ""
                    Dim FldWork As String

                    ' .. Set up the parm needed to convert the BAND and FREQ fields.
                    Dim XmtrBand As String = ""
                    Dim AdifModeOrSsb As String = ""

                    ' .. Station Call Sign.
                    FldWork = MyCall.Trim
                    ' The "??" placeholder is only two characters, so an empty station call fails
                    ' the length test and no STATION_CALLSIGN tag is written.
                    If FldWork = "" Then FldWork = "??"
                    If FldWork.Length > 2 Then
                        AdifModeOrSsb = FldWork.Length.ToString.Trim
                        fld = "<STATION_CALLSIGN:" & AdifModeOrSsb & ">" & FldWork.ToUpper()
                        LorLwork += fld
                    End If

                    ' .. CALL Call Sign.
                    FldWork = DbDataReader.Item("HisCall").ToString.Trim()
                    If FldWork = "" Then FldWork = "????"
                    ' Unlike the station call, an empty contact call is still written, as
                    ' <CALL:4>????. A call of AB1CD becomes <CALL:5>AB1CD.
                    AdifModeOrSsb = FldWork.Length.ToString.Trim
                    fld = "<CALL:" & AdifModeOrSsb & ">" & FldWork.ToUpper()
                    LorLwork += fld

                    ' .. BAND Band-name.
                    XmtrBand = ""
                    Dim StrFreq As String = ""
                    FldWork = DbDataReader.Item("QsoBand").ToString.Trim()
                    If FldWork = "" Then FldWork = "???"
                    ' Spaces are removed before the length is taken, so "20 m" becomes
                    ' <BAND:3>20m; the cleaned band is kept for the frequency conversion.
                    FldWork = FldWork.Replace(" ", "")
                    AdifModeOrSsb = FldWork.Length.ToString.Trim
                    fld = "<BAND:" & AdifModeOrSsb & ">" & FldWork
                    LorLwork += fld
                    XmtrBand = FldWork

                    ' .. FREQ Frequency.
                    FldWork = DbDataReader.Item("QsoFreq").ToString.Trim()
                    If FldWork = "" Then FldWork = "??"
                    If FldWork.Length > 2 Then
                        ' StrFreq is checked after the call, and no FREQ tag is written when it
                        ' comes back empty; a blank frequency never reaches the call because "??"
                        ' fails the length test.
                        ConvertFreqToAdifFormat(XmtrBand, FldWork, StrFreq)
                        If StrFreq <> "" Then
                            AdifModeOrSsb = StrFreq.Length.ToString.Trim
                            fld = "<FREQ:" & AdifModeOrSsb & ">" & StrFreq
                            LorLwork += fld
                        End If
                    End If

                    ' .. MODE Transmit-mode info.
                    FldWork = DbDataReader.Item("QsoMode").ToString.Trim()
                    If FldWork = "" Then FldWork = "??"
                    ' .. Fix PHONE
                    If FldWork.ToUpper() = "PHONE" Then FldWork = "SSB"
                    ' FT4 is written as mode MFSK with submode FT4, and the literal lengths 4 and
                    ' 3 match those two values; other modes, including the "??" placeholder, go
                    ' out upper-cased with their own length.
                    If FldWork.ToUpper() = "FT4" Then
                        fld = "<MODE:" & 4 & ">MFSK" & "<SUBMODE:" & 3 & ">FT4"
                    Else
                        AdifModeOrSsb = FldWork.Length.ToString.Trim
                        fld = "<MODE:" & AdifModeOrSsb & ">" & FldWork.ToUpper()
                    End If
                    LorLwork += fld

                    ' .. SATELLITE-NAME if a sat QSO.
                    FldWork = DbDataReader.Item("SatelliteName").ToString.Trim()
                    ' Only a non-empty satellite name marks the contact as satellite propagation,
                    ' adding PROP_MODE SAT ahead of SAT_NAME.
                    If FldWork.Length > 0 Then
                        LorLwork += "<PROP_MODE:3>SAT"
                        AdifModeOrSsb = FldWork.Length.ToString.Trim
                        fld = "<SAT_NAME:" & AdifModeOrSsb & ">" & FldWork
                        LorLwork += fld
                    End If

                    ' .. QSO-DATE-UTC date-QSO-started.
                    FldWork = DbDataReader.Item("UtcQsoDateYmd").ToString.Trim()
                    If FldWork = "" Then FldWork = "????????"
                    ' Only a 10-character stored date is used; removing its two dashes leaves the
                    ' 8 digits ADIF expects, so the tag length is 8. The 8-character placeholder
                    ' fails this test and the tag is left out.
                    If FldWork.Length = 10 Then
                        FldWork = FldWork.Replace("-", "")
                        AdifModeOrSsb = FldWork.Length.ToString.Trim()
                        fld = "<QSO_DATE:" & AdifModeOrSsb & ">" & FldWork
                        LorLwork += fld
                    End If

                    ' .. TIME-ON-UTC time-QSO-started.
                    FldWork = DbDataReader.Item("UtcQsoTimeHm").ToString.Trim()
                    If FldWork = "" Then FldWork = "????"
                    ' A time like 13:45 is 5 characters; removing the colon gives <TIME_ON:4>1345.
                    ' The "????" placeholder is 4 characters and is dropped.
                    If FldWork.Length = 5 Then
                        FldWork = FldWork.Replace(":", "")
                        AdifModeOrSsb = FldWork.Length.ToString.Trim()
                        fld = "<TIME_ON:" & AdifModeOrSsb & ">" & FldWork
                        LorLwork += fld
                    End If

                    ' .. DXCC-ARRL-DXCC-code.
                    sln = DbDataReader.Item("DxccPrefixXmtrLoc").ToString.Trim()
                    If sln = "" Then sln = "???"
                    ' The prefix is looked up in the prefix array and the number is taken from the
                    ' same index of the country-number array. IndexOf gives -1 when the prefix is
                    ' absent, and the test i > 0 also leaves out index 0, so neither case writes a
                    ' DXCC tag.
                    i = Array.IndexOf(Arr_Svct_DxccPrefix, sln)
                    If i > 0 Then
                        j = CInt(Arr_Svct_ArrlCountryNumber(i))
                        FldWork = j.ToString.Trim()
                        AdifModeOrSsb = FldWork.Length.ToString.Trim()
                        fld = "<DXCC:" & AdifModeOrSsb & ">" & FldWork
                        LorLwork += fld
                    End If

                    ' .. CONT-Continent-name.
                    FldWork = DbDataReader.Item("ContinentXmtrLoc").ToString.Trim()
                    If FldWork = "" Then FldWork = "?"
                    ' The one-character placeholder fails this test, and a name outside the seven
                    ' listed leaves sln empty, so in both cases no CONT tag is written.
                    If FldWork.Length > 1 Then
                        sln = ""
                        ' Ok .. Set SLN to the 2-character code for each continent name.
                        If FldWork = "North America" Then sln = "NA"
                        If FldWork = "South America" Then sln = "SA"
                        If FldWork = "Europe" Then sln = "EU"
                        If FldWork = "Africa" Then sln = "AF"
                        If FldWork = "Oceania" Then sln = "OC"
                        If FldWork = "Asia" Then sln = "AS"
                        If FldWork = "Antarctica" Then sln = "AN"
                        ' .. OK .. flag it with the contents of SLN ..
                        If sln.Length = 2 Then
                            AdifModeOrSsb = "2"
                            fld = "<CONT:" & AdifModeOrSsb & ">" & sln
                            LorLwork += fld
                        End If
                    End If

                    ' .. CQZ-CQ-zone.
                    FldWork = DbDataReader.Item("CqWazZoneXmtrLoc").ToString.Trim
                    If FldWork <> "" Then
                        ' CInt throws on non-numeric text, which ends the export through the Catch
                        ' block. Zero or negative zones are left out, and the tag keeps the stored
                        ' text, so "05" becomes <CQZ:2>05.
                        i = CInt(FldWork)
                        If i > 0 Then
                            AdifModeOrSsb = FldWork.Length.ToString.Trim()
                            fld = "<CQZ:" & AdifModeOrSsb & ">" & FldWork
                            LorLwork += fld
                        End If
                    End If

                    ' .. ITUZ-ITU-zone.
                    FldWork = DbDataReader.Item("ItuZoneXmtrLoc").ToString.Trim
                    If FldWork <> "" Then
                        i = CInt(FldWork)
                        If i > 0 Then
                            AdifModeOrSsb = FldWork.Length.ToString.Trim()
                            fld = "<ITUZ:" & AdifModeOrSsb & ">" & FldWork
                            LorLwork += fld
                        End If
                    End If

                    ' .. IOTA-Island-indicator.
                    FldWork = DbDataReader.Item("IotaCodeXmtrLoc").ToString.Trim()
                    If FldWork = "" Then FldWork = "???"
                    ' Only a 6-character IOTA reference is written; anything else, including the
                    ' "???" placeholder, is left out.
                    If FldWork.Length = 6 Then
                        AdifModeOrSsb = FldWork.Length.ToString.Trim()
                        fld = "<IOTA:" & AdifModeOrSsb & ">" & FldWork.ToUpper()
                        LorLwork += fld
                    End If

                    ' .. GRID-square.
                    FldWork = DbDataReader.Item("GridXmtrLoc").ToString.Trim
                    If FldWork = "" Then FldWork = "??"
                    ' Grids of at least four characters are written upper-cased; the "??"
                    ' placeholder is dropped.
                    If FldWork.Length > 3 Then
                        AdifModeOrSsb = FldWork.Length.ToString.Trim()
                        fld = "<GRIDSQUARE:" & AdifModeOrSsb & ">" & FldWork.ToUpper()
                        LorLwork += fld
                    End If

                    ' .. STATE .. and .. CNTY .. A-State-postal-code and 2-part County-name.
                    Dim StrStateFull As String = ""
                    Dim StrCountyFull As String = ""
                    FldWork = DbDataReader.Item("StateCodeXmtrLoc").ToString.Trim
                    If FldWork = "" Then FldWork = "?"
                    If FldWork.Length = 2 Then
                        AdifModeOrSsb = FldWork.Length.ToString.Trim()
                        fld = "<STATE:" & AdifModeOrSsb & ">" & FldWork.ToUpper()
                        LorLwork += fld
                        StrStateFull = FldWork
                    End If
                    ' Without a two-letter state the county step is skipped and the record goes
                    ' straight to its end-of-record tag.
                    If StrStateFull.Length <> 2 Then GoTo Rem_For_Next

                    Dim WasState As String = (StrStateFull & "~").ToUpper()
                    If WasState = "~" Then WasState = "**~" ' state does not matter
                    ' The state plus a "~" terminator must appear in WasStates before a county is
                    ' written, e.g. TX~.
                    i = WasStates.IndexOf(WasState)
                    If i < 0 Then GoTo Rem_For_Next ' state not found in WasStates string
                    FldWork = DbDataReader.Item("CountyXmtrLoc").ToString.Trim()
                    If FldWork = "" Then FldWork = "?"
                    If FldWork.Length > 1 Then
                        ' The county is written as state, comma, county, e.g. <CNTY:9>TX,Harris; a
                        ' one-character value, including the "?" placeholder, is left out.
                        StrCountyFull = StrStateFull & "," & FldWork
                        AdifModeOrSsb = StrCountyFull.Length.ToString.Trim()
                        fld = "<CNTY:" & AdifModeOrSsb & ">" & StrCountyFull
                        LorLwork += fld
                    End If
Rem_For_Next:
                    ' .. End of the record.
                    LorLwork += "<eor>"
                    objWriter.WriteLine(LorLwork)
                    objWriter.WriteLine("")
                    k += 1 ' total flagged ..
                    LorLwork = ""
                End While

                ' Each selected item opens its own connection, so the reader and connection are
                ' closed here before the next query replaces them.
                If Not DbDataReader.IsClosed Then DbDataReader.Close()
                DbConnection.Close()
                DbConnection.Dispose()

                ' The count label is refreshed only every 10 records, e.g. at 10, 20 and 30, to
                ' limit repainting during long exports.
                If k Mod 10 = 0 Then ' the modulus operator is used here
                    LabDone.Text = k.ToString()
                    LabDone.Refresh()
                End If
            Next

            objWriter.Close()
' Reached after a finished export and also from the early jumps for an empty selection or a
' declined overwrite; it always re-enables the controls and resets the task combo.
Rem_Exit:
            ComboTask.Enabled = True
            ComboTask.SelectedIndex = 0
            ButtonSelAll.Enabled = True
            ButtonQm.Enabled = True
            ButtonExit.Enabled = True
            If k > 0 Then
                LabDone.Text = "finished"
                LabDone.Visible = True
            End If
            ' The shared ReturnCode is set before control passes to the exit button handler, which
            ' is called with no sender or event arguments.
            ReturnCode = "Other-Export-Lotw"
            ButtonExit_Click(Nothing, Nothing)
            Exit Sub
        Catch ex As Exception
            Dim ExceptionMsg As String = ex.Message.ToString()
            MessageBoxText = "FormPrtQ" & "  ..  " & "Create-An-LoTW-File" & ControlChars.NewLine _
                & ControlChars.NewLine & ExceptionMsg
            ' The writer is closed here so the file handle is not left open if an error happens
            ' partway through the export.
            If objWriter IsNot Nothing Then objWriter.Close()
            CommonErrorAbortRoutine()
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the list view headers from the column-name and width arrays, using indexes 1
    ''' through NumMmListBoxCols. A count below 1 leaves the list empty, and a count above 21 leaves
    ''' it cleared with no columns added.
    ''' </summary>
    Private Sub CreateListViewColumns()
        Try
            ListViewLog.Columns.Clear()
            ListViewLog.Clear()
            ListViewLog.Items.Clear()
            If NumMmListBoxCols < 1 Then Exit Sub
            If NumMmListBoxCols > 21 Then GoTo Rem_Exit
            Dim ColWid As Integer
            Dim FldName, Xpos As String
            For i As Integer = 1 To NumMmListBoxCols
                ' .. Set up the info needed by the "Add" function here on the next two lines
                ColWid = CInt(ArrMmListBoxColMaxWids(i))
                FldName = ArrMmListBoxColNames(i).Trim
                ' The three name variants all share the header "name"; DisplayTheLog still reads
                ' the unchanged array entry to decide which name parts to show.
                If FldName = "Fname" Or FldName = "Lname" Or FldName = "FLname" Then FldName = "name"
                Xpos = "L"
                ' Numeric, date and time columns are right-aligned, yes/no style flag columns are
                ' centred, and every other column stays left-aligned.
                If FldName = "date-utc" Or FldName = "time-utc" Or FldName = "date-local" _
                    Or FldName = "time-local" Or FldName = "latitude" Or FldName = "longitude" Or FldName = "bearing" _
                    Or FldName = "dist" Or FldName = "itu-z" Or FldName = "cq-z" Or FldName = "time-diff-to-utc" _
                    Or FldName = "time-diff-to-me" Or FldName = "# hams" Or FldName = "band" Or FldName = "frequency" _
                    Or FldName = "date-qsl-sent" Or FldName = "1010 #" Or FldName = "fist #" Or FldName = "Qcwa #" _
                    Or FldName = "licensed" Or FldName = "lic-expires" Or FldName = "age" _
                    Or FldName = "my-lat" Or FldName = "my-long" Or FldName = "time-diff-me-to-utc" Then Xpos = "R"
                If FldName = "3rd-p" Or FldName = "sat" Or FldName = "mobile" Or FldName = "echolink" _
                    Or FldName = "irlp" Or FldName = "qsl-s" Or FldName = "qsl-r" Or FldName = "qso-conf-req" _
                    Or FldName = "qso-conf" Or FldName = "YL" Or FldName = "qcwa" Or FldName = "qrp" Or FldName = "me-qrp" _
                    Or FldName = "state" Or FldName = "st-home" Or FldName = "vanity" Then Xpos = "C"
                If Xpos = "L" Then ListViewLog.Columns.Add(FldName, ColWid, HorizontalAlignment.Left)
                If Xpos = "R" Then ListViewLog.Columns.Add(FldName, ColWid, HorizontalAlignment.Right)
                If Xpos = "C" Then ListViewLog.Columns.Add(FldName, ColWid, HorizontalAlignment.Center)
            Next
Rem_Exit:
        Catch ex As Exception
            Dim ExceptionMsg As String = ex.Message.ToString()
            MessageBoxText = "FormPrtQ" & "  ..  " & "Create-ListView-Columns" & ControlChars.NewLine _
                & ControlChars.NewLine & ExceptionMsg
            CommonErrorAbortRoutine()
        End Try
    End Sub

    ''' <summary>
    ''' Any SorH value other than "hide" shows the red, centred wait text. "hide" restores the hint
    ''' saved in SavedValueOfHintBox, so DisplayTheLog must save that value before the message is
    ''' shown.
    ''' </summary>
    Private Sub DisplayLogLoadWaitMessage(ByVal LorRL As String, ByVal SorH As String)
        Try
            If SorH = "hide" Then GoTo Rem_Hide
            If SorH <> "hide" Then
                Dim WaitMessage As String = "Loading your log .. this may take a minute"
                LabHint.Text = WaitMessage
                LabHint.ForeColor = Color.Red
                LabHint.TextAlign = ContentAlignment.MiddleCenter
                LabHint.Refresh()
                Exit Sub
            End If
Rem_Hide:
            LabHint.Text = SavedValueOfHintBox
            LabHint.ForeColor = ButtonExit.ForeColor
            LabHint.TextAlign = ContentAlignment.MiddleLeft
            LabHint.Refresh()
        Catch ex As Exception
            Dim ExceptionMsg As String = ex.Message.ToString()
            MessageBoxText = "FormMm" & "  ..  " & "Display-Log-Load-Wait-Message" & ControlChars.NewLine _
                & ControlChars.NewLine & ExceptionMsg
            CommonErrorAbortRoutine()
        End Try
    End Sub

    ''' <summary>
    ''' Opens the flag-entry panel for the selected rows, or resets the task combo when none are
    ''' selected. The panel is made visible before EnableDisableButtons runs, because that routine
    ''' checks its visibility to make the panel's exit button the Escape target.
    ''' </summary>
    Private Sub DisplayPromptForQslSrqcValue()
        Try
            LabDone.Visible = False
            Dim SelectedRecordsCount As Integer
            SelectedRecordsCount = ListViewLog.SelectedItems.Count
            If SelectedRecordsCount < 1 Then
                ComboTask.SelectedIndex = 0
                PanelNoFoc.Select()
                Exit Sub
            End If
            With PanelSrqc
                .Enabled = True
                .Visible = True
            End With
            LabHint.Text = "  Enter 1 or more letters to indicate how the selected records should be flagged."
            EnableDisableButtons("off")
            ' NewQslValues is cleared so the entry starts from nothing before focus moves to the
            ' text box.
            NewQslValues = ""
            TbSrqcFld.Select()

        Catch ex As Exception
            Dim ExceptionMsg As String = ex.Message.ToString()
            MessageBoxText = "FormPrtQ" & "  ..  " & "Display-Prompt-For-Qsl-Srqc-Value" & ControlChars.NewLine _
                & ControlChars.NewLine & ExceptionMsg
            CommonErrorAbortRoutine()
        End Try
    End Sub

    ''' <summary>
    ''' Loads every log record into the list view, one row per record. The value for column 1
    ''' becomes the item, and each later column is added as a subitem in order, so subitem indexes
    ''' line up with the column indexes built by CreateListViewColumns.
    ''' </summary>
    Private Sub DisplayTheLog()

        ' .. Here we display the Listview columns and the log contents.
        Try
            ' .. Save the contents of the HintBox, 
            ' .. display the "wait" message if needed, and then restore it.
            Dim ExchRecord As New ListViewItem
            SavedValueOfHintBox = LabHint.Text
            ' The wait message is shown only for logs of more than 400 records, and the same test
            ' at the end hides it again.
            If NumberOfRecordsInLog > 400 Then DisplayLogLoadWaitMessage("load", "show")

            ' .. Read each record and display it based on the users pick-list settings.
            ListViewLog.Items.Clear()
            SqlString = "SELECT * FROM HamLogTable"
            CreateConnectionToDb(FullNameOfCurrentLogOpen, SqlString, "read", "N")
            If Not FoundDbRecords Then GoTo Rem_Exit
            Dim WidthSoFar As Integer
            Dim ColWid As Integer
            While DbDataReader.Read
                Dim FldInDb As String
                Dim FirstName As String = ""
                Dim LastName As String = ""
                Dim ForL As String = ""
                Dim FLname As String = ""
                Dim FieldInUmList As String = ""

                FldInDb = DbDataReader.Item("HisCall").ToString.Trim()
                For j As Integer = 1 To NumMmListBoxCols
                    If j = 1 Then ' .. for col-1, add the item and all its subitems.
                        FldInDb = DbDataReader.Item(ArrMmListBoxDbFlds(1)).ToString.Trim()
                        ExchRecord = ListViewLog.Items.Add(FldInDb, 0)
                    Else
                        FieldInUmList = ArrMmListBoxDbFlds(j).Trim()
                        FldInDb = DbDataReader.Item(FieldInUmList).ToString.Trim()
                        FirstName = ""
                        LastName = ""
                        ForL = ""

                        ' .. The date fields are formatted for the user.
                        If FieldInUmList = "DateLicensed" Then
                            ' Stored dates are passed through FormatDateForUser only for display;
                            ' blank dates are left blank.
                            If FldInDb <> "" Then FldInDb = FormatDateForUser(FldInDb)
                        End If

                        If FieldInUmList = "UtcQsoDateYmd" Or FieldInUmList = "LocalQsoDateYmd" _
                            Or FieldInUmList = "DateQslSentYmd" Or FieldInUmList = "DateLicExpires" Then
                            If FldInDb <> "" Then FldInDb = FormatDateForUser(FldInDb)
                        End If

                        ' .. If the user wants only the first or last name,
                        ' .. display the name accordingly.
                        ' .. The name is not updated in the database,
                        ' .. it is just displayed differently for each row.
                        If FieldInUmList = "FirstName" Or FieldInUmList = "LastName" Then
                            FLname = ArrMmListBoxColNames(j).Trim()
                            FirstName = DbDataReader.Item("FirstName").ToString.Trim
                            LastName = DbDataReader.Item("LastName").ToString.Trim
                            If FLname = "Fname" Then ForL = FirstName
                            If FLname = "Lname" Then ForL = LastName
                            ' The shown name comes from the column's header setting rather than
                            ' the field itself, so Fname, Lname and FLname each show a different
                            ' part of the same record's name.
                            If FLname = "FLname" Then ForL = (FirstName.Trim & " " & LastName.Trim).Trim()
                            FldInDb = ForL.Trim
                        End If

                        ' .. Remove www. from the "website" field.
                        If FieldInUmList = "Website" And FldInDb <> "" Then
                            ' FieldInUmList is reused to hold the cleaned text, so it no longer
                            ' names the field after this point; this is the last test in the loop
                            ' that uses it.
                            FieldInUmList = Replace(FldInDb, "www.", "", 1, -1, CompareMethod.Text)
                            FldInDb = FieldInUmList.Trim
                        End If

                        ' .. Now add the .subitem for the column being processed.
                        ExchRecord.SubItems.Add(FldInDb)
                    End If
                Next
            End While
            ' .. AutoResize each column .. basically just set each to the maximum
            ' .. width used by all items.
            ' .. Add more width to all columns but the first as a precaution.
            ListViewLog.AutoResizeColumns(ColumnHeaderAutoResizeStyle.HeaderSize)
            ' Each column is first sized to its header, then all but the first get 5 extra pixels,
            ' then the width is capped at the array maximum. For example, a 60-pixel header grows
            ' to 65 and a 50 maximum cuts it back to 50.
            For j As Integer = 1 To NumMmListBoxCols
                ColWid = ListViewLog.Columns(j - 1).Width
                If j > 1 Then ColWid += 5
                ListViewLog.Columns(j - 1).Width = ColWid
                WidthSoFar = CInt(ArrMmListBoxColMaxWids(j))
                If ListViewLog.Columns(j - 1).Width > WidthSoFar Then _
                    ListViewLog.Columns(j - 1).Width = WidthSoFar
            Next

            ' .. Set up for the user to click on any column.
            Dim ColNum As Integer = 0 ' numbers are zero-based
            Dim Arg1 As String = "String"
            Dim Arg2 As SortOrder = SortOrder.Descending
            ' A descending sort on the first column is installed, and LastColSorted is set to -1
            ' so the next header click on any column sorts ascending.
            ListViewLog.ListViewItemSorter = New MyOwnListViewColSort(ColNum, Arg1, Arg2)
            LastColSorted = -1
' Reached both normally and when no records are found; the reader and connection are closed in
' either case, and the wait message is hidden.
Rem_Exit:
            If Not DbDataReader.IsClosed Then DbDataReader.Close()
            DbConnection.Close()
            DbConnection.Dispose()
            If NumberOfRecordsInLog > 400 Then DisplayLogLoadWaitMessage("load", "hide")
        Catch ex As Exception
            Dim ExceptionMsg As String = ex.Message.ToString()
            MessageBoxText = "FormPrtQ" & "  ..  " & "Display-The-Log" & ControlChars.NewLine _
                & ControlChars.NewLine & ExceptionMsg
            CommonErrorAbortRoutine()
        End Try
    End Sub

    ''' <summary>
    ''' "off" disables the main controls and moves the Escape key target to whichever flag panel is
    ''' visible. Any other value re-enables them, resets the hint text and task combo, and makes the
    ''' Exit button the Escape target again.
    ''' </summary>
    Private Sub EnableDisableButtons(ByVal OnOff As String)

        ' .. This sub is used when flagging or deleting selected records
        ' .. to disable most buttons while a dialog box is displayed.
        ' .. It is called before, and at the end of, those functions.

        If OnOff = "off" Then
            ButtonSelAll.Enabled = False
            ComboTask.Enabled = False
            ButtonQm.Enabled = False
            ButtonExit.Enabled = False
            ' .. Set a different CancelButton function on the surrogate panel..
            ' .. To prevent exiting this form .. set cancel on the Exit button to do nothing.
            If PanelSrqc.Visible = True Then CancelButton = ButtonSrqcExit
            If PanelML.Visible = True Then
                ButtonMLexit.Enabled = True
                CancelButton = ButtonMLexit
            End If
        End If

        If OnOff <> "off" Then
            LabHint.Text = "  Select one or more records,     then choose one of the (tasks) at the bottom."
            ButtonSelAll.Enabled = True
            ComboTask.Enabled = True
            ComboTask.SelectedIndex = 0
            ButtonQm.Enabled = True
            ButtonExit.Enabled = True
            CancelButton = ButtonExit
        End If

    End Sub

    '
    ' ##############################################################################################
    '
    Private Sub ListViewLog_ColumnClick(sender As Object, e As ColumnClickEventArgs) Handles ListViewLog.ColumnClick
        Try
            ' Called with e Nothing after the list is filled: sort on the first column.
            Dim Col As Integer = 0
            If e IsNot Nothing Then Col = e.Column
            ' With fewer than two rows there is nothing to order, so the sorter is left unchanged.
            If ListViewLog.Items.Count < 2 Then Exit Sub
            ' A second click on the same column sorts descending, a third ascending again.
            Dim NextSort As SortOrder
            If Col = LastColSorted Then
                NextSort = SortOrder.Descending
                LastColSorted = -1
            Else
                NextSort = SortOrder.Ascending
                LastColSorted = Col
            End If
            ' Assigning a new sorter to the list view makes it re-sort its items at once using the
            ' chosen column and order.
            ListViewLog.ListViewItemSorter = New MyOwnListViewColSort(Col, "string", NextSort)
        Catch ex As Exception
            Dim ExMsg As String = ex.Message.ToString
            MessageBoxText = "FormPrtQ  ..  ListViewLog-Column-Click" & vbCrLf & vbCrLf & ExMsg
            CommonErrorAbortRoutine()
        End Try
    End Sub
End Class
