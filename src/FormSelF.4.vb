' Fills the form's log list view with contacts from the open log database, one row per record and
' one column per ticked field box, so the user can pick records to print. The button handler takes
' one of two paths, chosen by ModSubs.FormSelFldsCalledBy. In column setup mode it builds the
' columns and a single row of dashes, then locks the field boxes so only dragging headers and the
' exit button remain. Otherwise it rebuilds the columns, counts the records, reads every row
' through ModSubs.DbDataReader and enables printing. Shared fields in ModSubs carry the SQL text,
' connection, reader, record counts and message box text between this form and those helpers.
' Option Compare Text makes every = string test here case-insensitive, so "n" is treated like "N".
Option Compare Text

Partial Public Class FormSelF
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds the list view in one of two modes and leaves the form ready for the next step: the
    ''' go-back button in setup mode, the print button in normal mode. Any exception from the list
    ''' view or the database lands in the Catch block, which hands a message to the common abort
    ''' routine.
    ''' </summary>
    Private Sub ButtonDisp_Click(sender As Object, e As EventArgs) Handles ButtonDisp.Click
        Try
            ' The initial empty item is never used. Each Items.Add call below returns the item it
            ' inserted, and that becomes LvItem.
            Dim LvItem As ListViewItem = New ListViewItem()
            Dim ColWidth As Integer
            Dim MaxWidthOfColInPix As Integer
            Dim Fname As String
            Dim Lname As String
            Dim FnameLname As String
            Dim CsWork As String
            Dim MsgText As String
            Dim TitleForMsgBox As String
            '
            If ModSubs.FormSelFldsCalledBy = "Setup-FormMm-Log-Columns" Then
                '
                ' show one placeholder row so the user can re-arrange the columns
                '
                Call CreateListViewColumns()
                ' When NumCbChked is below 3, the columns from CreateListViewColumns stay on
                ' screen but no sample row is added and the form is left as it was.
                If NumCbChked < 3 Then
                    Exit Try
                End If
                ' The exit button is turned off while the sample row and widths are built. It is
                ' turned back on only after the field boxes are locked, so the user cannot leave
                ' halfway through setup.
                ButtonExit.Enabled = False
                ' Every cell of the sample row holds a dash, so headers can be dragged on a
                ' visible row without touching the database.
                CsWork = "-"
                ' The item text is the first cell, and 0 is the image index. The sub-items that
                ' follow fill the later columns strictly by position.
                LvItem = ListViewLog.Items.Add(CsWork, 0)
                ' Sub-items are matched to columns by position only, so the order of these checks
                ' must match the order of the data loop below and the column order
                ' CreateListViewColumns builds. One extra or missing Add shifts every later cell
                ' into the wrong column.
                If ChkBoxCall.Checked Then LvItem.SubItems.Add(CsWork)
                If ChkBoxUtcDt.Checked Then LvItem.SubItems.Add(CsWork)
                If ChkBoxUtcTime.Checked Then LvItem.SubItems.Add(CsWork)
                If ChkBoxLocDt.Checked Then LvItem.SubItems.Add(CsWork)
                If ChkBoxLocTime.Checked Then LvItem.SubItems.Add(CsWork)
                ' Ticking both name boxes yields a single combined cell rather than two, matching
                ' the one "first last" cell the data loop adds in that case.
                If ChkBoxFname.Checked = True And ChkBoxLname.Checked = True Then
                    LvItem.SubItems.Add(CsWork)
                Else
                    ' With only one name box ticked, only that name gets a cell. With neither
                    ' ticked, no name cell is added.
                    If ChkBoxFname.Checked Then LvItem.SubItems.Add(CsWork)
                    If ChkBoxLname.Checked Then LvItem.SubItems.Add(CsWork)
                End If
                If ChkBoxTr2m.Checked Then LvItem.SubItems.Add(CsWork)
                If ChkBoxMr2t.Checked Then LvItem.SubItems.Add(CsWork)
                If ChkBoxCallPrfx.Checked Then LvItem.SubItems.Add(CsWork)
                If ChkBoxLogName.Checked Then LvItem.SubItems.Add(CsWork)
                If ChkBoxNotes.Checked Then LvItem.SubItems.Add(CsWork)
                If ChkBoxVanity.Checked Then LvItem.SubItems.Add(CsWork)
                If ChkBoxXcity.Checked Then LvItem.SubItems.Add(CsWork)
                If ChkBoxXcounty.Checked Then LvItem.SubItems.Add(CsWork)
                If ChkBoxXstate.Checked Then LvItem.SubItems.Add(CsWork)
                If ChkBoxXcountry.Checked Then LvItem.SubItems.Add(CsWork)
                If ChkBoxX3rdParty.Checked Then LvItem.SubItems.Add(CsWork)
                If ChkBoxXcontinent.Checked Then LvItem.SubItems.Add(CsWork)
                If ChkBoxXlat.Checked Then LvItem.SubItems.Add(CsWork)
                If ChkBoxXlong.Checked Then LvItem.SubItems.Add(CsWork)
                If ChkBoxSota.Checked Then LvItem.SubItems.Add(CsWork)
                If ChkBoxXdist.Checked Then LvItem.SubItems.Add(CsWork)
                If ChkBoxXitu.Checked Then LvItem.SubItems.Add(CsWork)
                If ChkBoxXcqwaz.Checked Then LvItem.SubItems.Add(CsWork)
                If ChkBoxXtdT2utc.Checked Then LvItem.SubItems.Add(CsWork)
                If ChkBoxXtdT2m.Checked Then LvItem.SubItems.Add(CsWork)
                If ChkBoxXcap.Checked Then LvItem.SubItems.Add(CsWork)
                If ChkBoxXnumHams.Checked Then LvItem.SubItems.Add(CsWork)
                If ChkBoxXgrid.Checked Then LvItem.SubItems.Add(CsWork)
                If ChkBoxXarrlSect.Checked Then LvItem.SubItems.Add(CsWork)
                If ChkBoxXiota.Checked Then LvItem.SubItems.Add(CsWork)
                If ChkBoxBand.Checked Then LvItem.SubItems.Add(CsWork)
                If ChkBoxMode.Checked Then LvItem.SubItems.Add(CsWork)
                If ChkBoxFreq.Checked Then LvItem.SubItems.Add(CsWork)
                If ChkBoxHowCont.Checked Then LvItem.SubItems.Add(CsWork)
                If ChkBoxSatYn.Checked Then LvItem.SubItems.Add(CsWork)
                If ChkBoxSatName.Checked Then LvItem.SubItems.Add(CsWork)
                If ChkBoxmobileYn.Checked Then LvItem.SubItems.Add(CsWork)
                If ChkBoxEchoLinkYn.Checked Then LvItem.SubItems.Add(CsWork)
                If ChkBoxIrlpYn.Checked Then LvItem.SubItems.Add(CsWork)
                If ChkBoxQslM.Checked Then LvItem.SubItems.Add(CsWork)
                If ChkBoxDtQslS.Checked Then LvItem.SubItems.Add(CsWork)
                If ChkBoxQslSentYn.Checked Then LvItem.SubItems.Add(CsWork)
                If ChkBoxQslRcvdYn.Checked Then LvItem.SubItems.Add(CsWork)
                If ChkBoxQsoConfReqYn.Checked Then LvItem.SubItems.Add(CsWork)
                If ChkBoxQsoConfYn.Checked Then LvItem.SubItems.Add(CsWork)
                If ChkBoxPrevCall.Checked Then LvItem.SubItems.Add(CsWork)
                If ChkBoxTypeStation.Checked Then LvItem.SubItems.Add(CsWork)
                If ChkBoxClass.Checked Then LvItem.SubItems.Add(CsWork)
                If ChkBoxClubTrustee.Checked Then LvItem.SubItems.Add(CsWork)
                If ChkBoxTtNo.Checked Then LvItem.SubItems.Add(CsWork)
                If ChkBoxFistNo.Checked Then LvItem.SubItems.Add(CsWork)
                If ChkBoxDtLic.Checked Then LvItem.SubItems.Add(CsWork)
                If ChkBoxDtLicExp.Checked Then LvItem.SubItems.Add(CsWork)
                If ChkBoxAge.Checked Then LvItem.SubItems.Add(CsWork)
                If ChkBoxPh.Checked Then LvItem.SubItems.Add(CsWork)
                If ChkBoxEmail.Checked Then LvItem.SubItems.Add(CsWork)
                If ChkBoxWebsite.Checked Then LvItem.SubItems.Add(CsWork)
                If ChkBoxYlYn.Checked Then LvItem.SubItems.Add(CsWork)
                If ChkBoxQrpYn.Checked Then LvItem.SubItems.Add(CsWork)
                If ChkBoxQcwaNo.Checked Then LvItem.SubItems.Add(CsWork)
                If ChkBoxMyRig.Checked Then LvItem.SubItems.Add(CsWork)
                If ChkBoxMyAnt.Checked Then LvItem.SubItems.Add(CsWork)
                If ChkBoxMyLoc.Checked Then LvItem.SubItems.Add(CsWork)
                If ChkBoxMyXmtrPower.Checked Then LvItem.SubItems.Add(CsWork)
                If ChkBoxMyLat.Checked Then LvItem.SubItems.Add(CsWork)
                If ChkBoxMyLong.Checked Then LvItem.SubItems.Add(CsWork)
                If ChkBoxTdMe2utc.Checked Then LvItem.SubItems.Add(CsWork)
                If ChkBoxMyQrpYn.Checked Then LvItem.SubItems.Add(CsWork)
                If ChkBoxHstreet.Checked Then LvItem.SubItems.Add(CsWork)
                If ChkBoxHcity.Checked Then LvItem.SubItems.Add(CsWork)
                If ChkBoxHcounty.Checked Then LvItem.SubItems.Add(CsWork)
                If ChkBoxHstate.Checked Then LvItem.SubItems.Add(CsWork)
                If ChkBoxHzip.Checked Then LvItem.SubItems.Add(CsWork)
                If ChkBoxHcountry.Checked Then LvItem.SubItems.Add(CsWork)
                '
                ListViewLog.AutoResizeColumns(ColumnHeaderAutoResizeStyle.HeaderSize)
                '
                ' resize columns to a maximum width
                '
                For D = 1 To ListViewLog.Columns.Count   ' set column widths
                    ColWidth = ListViewLog.Columns.Item(D - 1).Width
                    ' A column narrower than 20 pixels gets -5 here, so the +5 below makes its
                    ' width 0. A wider column gains 5 pixels of padding; for example, 140 becomes
                    ' 145.
                    If ColWidth < 20 Then
                        ColWidth = -5
                    End If
                    ListViewLog.Columns.Item(D - 1).Width = (ColWidth + 5)
                    MaxWidthOfColInPix = ArrMaxColWidths(D)
                    ' The padded width is capped at the stored maximum. With a width of 145 and
                    ' ArrMaxColWidths(D) of 120 the column ends at 120, while a width of 90 under
                    ' the same cap stays 90.
                    If ListViewLog.Columns.Item(D - 1).Width > MaxWidthOfColInPix Then
                        ListViewLog.Columns.Item(D - 1).Width = MaxWidthOfColInPix
                    End If
                Next D
                '
                MsgText = "You can arrange the (columns) in the order you want by dragging the column headers." & vbCrLf & vbCrLf & "When you are finished, click the (go-back) button."
                TitleForMsgBox = "   Re-arrange the columns."
                ' The dialog routine gets its body text and title from these shared ModSubs
                ' fields, so both must be set before the call.
                ModSubs.MessageBoxText = MsgText
                ModSubs.MessageBoxTitleBar = TitleForMsgBox
                ' Focus goes to the list view before the modal note appears, so it is the active
                ' control once the note is dismissed.
                ListViewLog.Select()
                Call ModSubs.DispWarningOrNoteDialogBox("h", "N", "N", ModSubs.MessageBoxTitleBar, False, False, "ok")
                '
                ButtonDisp.Enabled = False
                ChkBoxCall.Enabled = False
                ChkBoxUtcDt.Enabled = False
                ChkBoxUtcTime.Enabled = False
                ChkBoxLocDt.Enabled = False
                ChkBoxLocTime.Enabled = False
                ChkBoxFname.Enabled = False
                ChkBoxLname.Enabled = False
                ChkBoxTr2m.Enabled = False
                ChkBoxMr2t.Enabled = False
                ChkBoxCallPrfx.Enabled = False
                ChkBoxLogName.Enabled = False
                ChkBoxNotes.Enabled = False
                ChkBoxVanity.Enabled = False
                ChkBoxXcity.Enabled = False
                ChkBoxXcounty.Enabled = False
                ChkBoxXstate.Enabled = False
                ChkBoxXcountry.Enabled = False
                ChkBoxX3rdParty.Enabled = False
                ChkBoxXcontinent.Enabled = False
                ChkBoxXlat.Enabled = False
                ChkBoxXlong.Enabled = False
                ChkBoxSota.Enabled = False
                ChkBoxXdist.Enabled = False
                ChkBoxXitu.Enabled = False
                ChkBoxXcqwaz.Enabled = False
                ChkBoxXtdT2utc.Enabled = False
                ChkBoxXtdT2m.Enabled = False
                ChkBoxXcap.Enabled = False
                ChkBoxXnumHams.Enabled = False
                ChkBoxXgrid.Enabled = False
                ChkBoxXarrlSect.Enabled = False
                ChkBoxXiota.Enabled = False
                ChkBoxBand.Enabled = False
                ChkBoxMode.Enabled = False
                ChkBoxFreq.Enabled = False
                ChkBoxHowCont.Enabled = False
                ChkBoxSatYn.Enabled = False
                ChkBoxSatName.Enabled = False
                ChkBoxmobileYn.Enabled = False
                ChkBoxEchoLinkYn.Enabled = False
                ChkBoxIrlpYn.Enabled = False
                ChkBoxQslM.Enabled = False
                ChkBoxDtQslS.Enabled = False
                ChkBoxQslSentYn.Enabled = False
                ChkBoxQslRcvdYn.Enabled = False
                ChkBoxQsoConfReqYn.Enabled = False
                ChkBoxQsoConfYn.Enabled = False
                ChkBoxPrevCall.Enabled = False
                ChkBoxTypeStation.Enabled = False
                ChkBoxClass.Enabled = False
                ChkBoxClubTrustee.Enabled = False
                ChkBoxTtNo.Enabled = False
                ChkBoxFistNo.Enabled = False
                ChkBoxDtLic.Enabled = False
                ChkBoxDtLicExp.Enabled = False
                ChkBoxAge.Enabled = False
                ChkBoxPh.Enabled = False
                ChkBoxEmail.Enabled = False
                ChkBoxWebsite.Enabled = False
                ChkBoxYlYn.Enabled = False
                ChkBoxQrpYn.Enabled = False
                ChkBoxQcwaNo.Enabled = False
                ChkBoxMyRig.Enabled = False
                ChkBoxMyAnt.Enabled = False
                ChkBoxMyLoc.Enabled = False
                ChkBoxMyXmtrPower.Enabled = False
                ChkBoxMyLat.Enabled = False
                ChkBoxMyLong.Enabled = False
                ChkBoxTdMe2utc.Enabled = False
                ChkBoxMyQrpYn.Enabled = False
                ChkBoxHstreet.Enabled = False
                ChkBoxHcity.Enabled = False
                ChkBoxHcounty.Enabled = False
                ChkBoxHstate.Enabled = False
                ChkBoxHzip.Enabled = False
                ChkBoxHcountry.Enabled = False
                LabHint.Text = " Re-arrange the (columns) in the order you want them displayed .. then click (go back)."
                ButtonExit.Enabled = True
                ListViewLog.Select()
                ' Leaving here skips the whole database load, so setup mode never opens a
                ' connection.
                Exit Try
            End If
            '
            ' if coming back to (see screen) after printing,
            ' clear previous info from screen
            '
            If (ListViewBoxHasColumns) Then
                ListViewLog.Columns.Clear()
                ListViewLog.Items.Clear()
                ListViewLog.Clear()
                ' Sorting and the custom sorter are cleared so rows from the new read are not
                ' re-ordered as they are added or compared by a sorter left from the last display.
                ListViewLog.Sorting = Windows.Forms.SortOrder.None
                ListViewLog.ListViewItemSorter = Nothing
                ListViewBoxHasColumns = False
            End If
            '
            Call CreateListViewColumns()
            '
            ' save original listview columns in array,
            '  in case user changes sort order
            '
            For C = 0 To 98  '  initialize array elements 0 to 98
                ArrColNameB4Chg(C) = ""
            Next
            '
            ' count the number of columns in the listview object,
            ' and create a row in the array for each column
            '
            ' set column names
            '
            For C = 0 To ListViewLog.Columns.Count - 1
                CsWork = CollectionOfColNames(C + 1).ToString.Trim
                ArrColNameB4Chg(C) = CsWork
            Next
            '
            '  determine if no qso records in this log
            '
            ModSubs.SqlString = "SELECT count(*) FROM HamLogTable"
            Call ModSubs.CreateConnectionToDb(ModSubs.FullNameOfCurrentLogOpen, ModSubs.SqlString, "count", "N")
            ModSubs.NumberOfRecordsInLog = ModSubs.NumDbRecordsFound
            '
            ModSubs.DbConnection.Close()
            ModSubs.DbConnection.Dispose()
            '
            If ModSubs.NumberOfRecordsInLog < 1 Then
                PbNoFocus.Select()
                Exit Try
            End If
            '
            ModSubs.SqlString = "SELECT * FROM HamLogTable"
            ' In "read" mode the helper leaves ModSubs.DbDataReader open over every row and sets
            ' FoundDbRecords. Rows are read only when that flag is True.
            Call ModSubs.CreateConnectionToDb(ModSubs.FullNameOfCurrentLogOpen, ModSubs.SqlString, "read", "N")
            If ModSubs.FoundDbRecords = True Then
                Do While ModSubs.DbDataReader.Read
                    CsWork = ModSubs.DbDataReader("HisCall").ToString.Trim
                    ' The item text, and so the first column of every row, is the record key
                    ' LogRecKeyYmdHmNnnn, not the call sign read just above.
                    CsWork = ModSubs.DbDataReader("LogRecKeyYmdHmNnnn").ToString.Trim
                    LvItem = ListViewLog.Items.Add(CsWork, 0)
                    ' Each ticked box adds exactly one cell, in the same order as the setup row
                    ' above. Fields are read by column name, so a renamed table column raises an
                    ' exception that ends in the Catch block.
                    If ChkBoxCall.Checked Then
                        CsWork = ModSubs.DbDataReader("HisCall").ToString.Trim
                        LvItem.SubItems.Add(CsWork)
                    End If
                    If ChkBoxUtcDt.Checked Then
                        CsWork = ModSubs.DbDataReader("UtcQsoDateYmd").ToString.Trim
                        ' The stored date string passes through FormatDateForUser before display.
                        ' FnameLname serves only as a holder for the result here, and it is
                        ' reassigned at the name step of each row.
                        FnameLname = ModSubs.FormatDateForUser(CsWork)
                        LvItem.SubItems.Add(FnameLname)
                    End If
                    If ChkBoxUtcTime.Checked Then
                        CsWork = ModSubs.DbDataReader("UtcQsoTimeHm").ToString.Trim
                        LvItem.SubItems.Add(CsWork)
                    End If
                    If ChkBoxLocDt.Checked Then
                        CsWork = ModSubs.DbDataReader("LocalQsoDateYmd").ToString.Trim
                        FnameLname = ModSubs.FormatDateForUser(CsWork)
                        LvItem.SubItems.Add(FnameLname)
                    End If
                    If ChkBoxLocTime.Checked Then
                        CsWork = ModSubs.DbDataReader("LocalQsoTimeHm").ToString.Trim
                        LvItem.SubItems.Add(CsWork)
                    End If
                    ' Both names are read for every row, whether or not a name box is ticked,
                    ' because the combined cell needs both.
                    Fname = ModSubs.DbDataReader("FirstName").ToString.Trim
                    Lname = ModSubs.DbDataReader("LastName").ToString.Trim
                    ' Trimming after the join removes the lone space when one name is empty: "Ann"
                    ' with an empty last name gives "Ann " and then "Ann".
                    FnameLname = Fname.Trim & " " & Lname.Trim
                    FnameLname = FnameLname.Trim
                    '
                    If ChkBoxFname.Checked = True And ChkBoxLname.Checked = True Then
                        LvItem.SubItems.Add(FnameLname)
                    Else
                        If ChkBoxFname.Checked = True Then
                            LvItem.SubItems.Add(Fname)
                        End If
                        If ChkBoxLname.Checked = True Then
                            LvItem.SubItems.Add(Lname)
                        End If
                    End If
                    If ChkBoxTr2m.Checked Then
                        CsWork = ModSubs.DbDataReader("ReptHis2me").ToString.Trim
                        LvItem.SubItems.Add(CsWork)
                    End If
                    If ChkBoxMr2t.Checked Then
                        CsWork = ModSubs.DbDataReader("ReptMe2him").ToString.Trim
                        LvItem.SubItems.Add(CsWork)
                    End If
                    If ChkBoxCallPrfx.Checked Then
                        CsWork = ModSubs.DbDataReader("WpxPrefixXmtrLoc").ToString.Trim
                        LvItem.SubItems.Add(CsWork)
                    End If
                    If ChkBoxLogName.Checked Then
                        CsWork = ModSubs.DbDataReader("LogNameShortForm").ToString.Trim
                        LvItem.SubItems.Add(CsWork)
                    End If
                    If ChkBoxNotes.Checked Then
                        CsWork = ModSubs.DbDataReader("Notes").ToString.Trim
                        LvItem.SubItems.Add(CsWork)
                    End If

                    If ChkBoxVanity.Checked Then
                        CsWork = ModSubs.DbDataReader("VanityCallYn").ToString.Trim
                        LvItem.SubItems.Add(CsWork)
                    End If

                    If ChkBoxXcity.Checked Then
                        CsWork = ModSubs.DbDataReader("CityXmtrLoc").ToString.Trim
                        LvItem.SubItems.Add(CsWork)
                    End If

                    If ChkBoxXcounty.Checked Then
                        CsWork = ModSubs.DbDataReader("CountyXmtrLoc").ToString.Trim
                        LvItem.SubItems.Add(CsWork)
                    End If

                    If ChkBoxXstate.Checked Then
                        CsWork = ModSubs.DbDataReader("StateCodeXmtrLoc").ToString.Trim
                        LvItem.SubItems.Add(CsWork)
                    End If

                    If ChkBoxXcountry.Checked Then
                        CsWork = ModSubs.DbDataReader("CountryXmtrLoc").ToString.Trim
                        LvItem.SubItems.Add(CsWork)
                    End If

                    If ChkBoxX3rdParty.Checked Then
                        CsWork = ModSubs.DbDataReader("ThirdPartyYn").ToString.Trim
                        ' A stored "N" shows as an empty cell, so only yes values stand out. Under
                        ' Option Compare Text a lower-case "n" is blanked too.
                        If CsWork = "N" Then
                            CsWork = ""
                        End If
                        LvItem.SubItems.Add(CsWork)
                    End If

                    If ChkBoxXcontinent.Checked Then
                        CsWork = ModSubs.DbDataReader("ContinentXmtrLoc").ToString.Trim
                        LvItem.SubItems.Add(CsWork)
                    End If

                    If ChkBoxXlat.Checked Then
                        CsWork = ModSubs.DbDataReader("LatitudeXmtrLoc").ToString.Trim
                        LvItem.SubItems.Add(CsWork)
                    End If

                    If ChkBoxXlong.Checked Then
                        CsWork = ModSubs.DbDataReader("LongitudeXmtrLoc").ToString.Trim
                        LvItem.SubItems.Add(CsWork)
                    End If

                    If ChkBoxSota.Checked Then
                        CsWork = ModSubs.DbDataReader("SotaCodeXmtrLoc").ToString.Trim
                        LvItem.SubItems.Add(CsWork)
                    End If

                    If ChkBoxXdist.Checked Then
                        CsWork = ModSubs.DbDataReader("DistanceXmtrLoc").ToString.Trim
                        ' A stored zero shows as an empty cell, so missing numbers do not appear
                        ' as 0. The test is on the trimmed text, so "0" is blanked but "00" or
                        ' "0.0" would be displayed.
                        If CsWork = "0" Then
                            CsWork = ""
                        End If
                        LvItem.SubItems.Add(CsWork)
                    End If

                    If ChkBoxXitu.Checked Then
                        CsWork = ModSubs.DbDataReader("ItuZoneXmtrLoc").ToString.Trim
                        If CsWork = "0" Then
                            CsWork = ""
                        End If
                        LvItem.SubItems.Add(CsWork)
                    End If

                    If ChkBoxXcqwaz.Checked Then
                        CsWork = ModSubs.DbDataReader("CqWazZoneXmtrLoc").ToString.Trim
                        If CsWork = "0" Then
                            CsWork = ""
                        End If
                        LvItem.SubItems.Add(CsWork)
                    End If

                    If ChkBoxXtdT2utc.Checked Then
                        CsWork = ModSubs.DbDataReader("TimeDiffHimToUtcXmtrLoc").ToString.Trim
                        LvItem.SubItems.Add(CsWork)
                    End If

                    If ChkBoxXtdT2m.Checked Then
                        CsWork = ModSubs.DbDataReader("TimeDiffHimToMeXmtrLoc").ToString.Trim
                        LvItem.SubItems.Add(CsWork)
                    End If

                    If ChkBoxXcap.Checked Then
                        CsWork = ModSubs.DbDataReader("CapitalXmtrLoc").ToString.Trim
                        LvItem.SubItems.Add(CsWork)
                    End If

                    If ChkBoxXnumHams.Checked Then
                        CsWork = ModSubs.DbDataReader("NumberOfHamsXmtrLoc").ToString.Trim
                        If CsWork = "0" Then
                            CsWork = ""
                        End If
                        LvItem.SubItems.Add(CsWork)
                    End If

                    If ChkBoxXgrid.Checked Then
                        CsWork = ModSubs.DbDataReader("GridXmtrLoc").ToString.Trim
                        ' Only the first 4 characters of the grid value are shown. For example,
                        ' "FN31pr" becomes "FN31", while values of 4 or fewer characters pass
                        ' through unchanged.
                        If CsWork.Length > 4 Then
                            CsWork = CsWork.Substring(0, 4)
                        End If
                        LvItem.SubItems.Add(CsWork)
                    End If

                    If ChkBoxXarrlSect.Checked Then
                        CsWork = ModSubs.DbDataReader("ArrlSectCodeXmtrLoc").ToString.Trim
                        LvItem.SubItems.Add(CsWork)
                    End If

                    If ChkBoxXiota.Checked Then
                        CsWork = ModSubs.DbDataReader("IotaCodeXmtrLoc").ToString.Trim
                        LvItem.SubItems.Add(CsWork)
                    End If

                    If ChkBoxBand.Checked Then
                        CsWork = ModSubs.DbDataReader("QsoBand").ToString.Trim
                        LvItem.SubItems.Add(CsWork)
                    End If

                    If ChkBoxMode.Checked Then
                        CsWork = ModSubs.DbDataReader("QsoMode").ToString.Trim
                        LvItem.SubItems.Add(CsWork)
                    End If

                    If ChkBoxFreq.Checked Then
                        CsWork = ModSubs.DbDataReader("QsoFreq").ToString.Trim
                        LvItem.SubItems.Add(CsWork)
                    End If

                    If ChkBoxHowCont.Checked Then
                        CsWork = ModSubs.DbDataReader("HowContact").ToString.Trim
                        LvItem.SubItems.Add(CsWork)
                    End If

                    If ChkBoxSatYn.Checked Then
                        CsWork = ModSubs.DbDataReader("SatelliteYn").ToString.Trim
                        If CsWork = "N" Then
                            CsWork = ""
                        End If
                        LvItem.SubItems.Add(CsWork)
                    End If

                    If ChkBoxSatName.Checked Then
                        CsWork = ModSubs.DbDataReader("SatelliteName").ToString.Trim
                        LvItem.SubItems.Add(CsWork)
                    End If

                    If ChkBoxmobileYn.Checked Then
                        CsWork = ModSubs.DbDataReader("mobileYn").ToString.Trim
                        If CsWork = "N" Then
                            CsWork = ""
                        End If
                        LvItem.SubItems.Add(CsWork)
                    End If

                    If ChkBoxEchoLinkYn.Checked Then
                        CsWork = ModSubs.DbDataReader("EchoLinkYn").ToString.Trim
                        If CsWork = "N" Then
                            CsWork = ""
                        End If
                        LvItem.SubItems.Add(CsWork)
                    End If

                    If ChkBoxIrlpYn.Checked Then
                        CsWork = ModSubs.DbDataReader("IrlpYn").ToString.Trim
                        If CsWork = "N" Then
                            CsWork = ""
                        End If
                        LvItem.SubItems.Add(CsWork)
                    End If

                    If ChkBoxQslM.Checked Then
                        CsWork = ModSubs.DbDataReader("QslManager").ToString.Trim
                        LvItem.SubItems.Add(CsWork)
                    End If

                    If ChkBoxDtQslS.Checked Then
                        CsWork = ModSubs.DbDataReader("DateQslSentYmd").ToString.Trim
                        FnameLname = ModSubs.FormatDateForUser(CsWork)
                        LvItem.SubItems.Add(FnameLname)
                    End If

                    If ChkBoxQslSentYn.Checked Then
                        CsWork = ModSubs.DbDataReader("QslSentYn").ToString.Trim
                        If CsWork = "N" Then
                            CsWork = ""
                        End If
                        LvItem.SubItems.Add(CsWork)
                    End If

                    If ChkBoxQslRcvdYn.Checked Then
                        CsWork = ModSubs.DbDataReader("QslRcvdYn").ToString.Trim
                        If CsWork = "N" Then
                            CsWork = ""
                        End If
                        LvItem.SubItems.Add(CsWork)
                    End If

                    If ChkBoxQsoConfReqYn.Checked Then
                        CsWork = ModSubs.DbDataReader("QsoConfRequestedYn").ToString.Trim
                        If CsWork = "N" Then
                            CsWork = ""
                        End If
                        LvItem.SubItems.Add(CsWork)
                    End If

                    If ChkBoxQsoConfYn.Checked Then
                        CsWork = ModSubs.DbDataReader("QsoConfirmedYn").ToString.Trim
                        If CsWork = "N" Then
                            CsWork = ""
                        End If
                        LvItem.SubItems.Add(CsWork)
                    End If

                    If ChkBoxPrevCall.Checked Then
                        CsWork = ModSubs.DbDataReader("PrevCall").ToString.Trim
                        LvItem.SubItems.Add(CsWork)
                    End If

                    If ChkBoxTypeStation.Checked Then
                        CsWork = ModSubs.DbDataReader("TypeStation").ToString.Trim
                        LvItem.SubItems.Add(CsWork)
                    End If

                    If ChkBoxClass.Checked Then
                        CsWork = ModSubs.DbDataReader("HisClass").ToString.Trim
                        LvItem.SubItems.Add(CsWork)
                    End If

                    If ChkBoxClubTrustee.Checked Then
                        CsWork = ModSubs.DbDataReader("ClubTrustee").ToString.Trim
                        LvItem.SubItems.Add(CsWork)
                    End If

                    If ChkBoxTtNo.Checked Then
                        CsWork = ModSubs.DbDataReader("TenTenNumber").ToString.Trim
                        If CsWork = "0" Then
                            CsWork = ""
                        End If
                        LvItem.SubItems.Add(CsWork)
                    End If

                    If ChkBoxFistNo.Checked Then
                        CsWork = ModSubs.DbDataReader("FistNumber").ToString.Trim
                        If CsWork = "0" Then
                            CsWork = ""
                        End If
                        LvItem.SubItems.Add(CsWork)
                    End If

                    If ChkBoxDtLic.Checked Then
                        CsWork = ModSubs.DbDataReader("DateLicensed").ToString.Trim
                        FnameLname = ModSubs.FormatDateForUser(CsWork)
                        LvItem.SubItems.Add(FnameLname)
                    End If

                    If ChkBoxDtLicExp.Checked Then
                        CsWork = ModSubs.DbDataReader("DateLicExpires").ToString.Trim
                        FnameLname = ModSubs.FormatDateForUser(CsWork)
                        LvItem.SubItems.Add(FnameLname)
                    End If

                    If ChkBoxAge.Checked Then
                        CsWork = ModSubs.DbDataReader("Age").ToString.Trim
                        If CsWork = "0" Then
                            CsWork = ""
                        End If
                        LvItem.SubItems.Add(CsWork)
                    End If

                    If ChkBoxPh.Checked Then
                        CsWork = ModSubs.DbDataReader("PhoneHomeLoc").ToString.Trim
                        LvItem.SubItems.Add(CsWork)
                    End If

                    If ChkBoxEmail.Checked Then
                        CsWork = ModSubs.DbDataReader("EmailHomeLoc").ToString.Trim
                        LvItem.SubItems.Add(CsWork)
                    End If

                    If ChkBoxWebsite.Checked Then
                        CsWork = ModSubs.DbDataReader("Website").ToString.Trim
                        If CsWork.StartsWith("www.", StringComparison.CurrentCultureIgnoreCase) Then
                            CsWork = Replace(CsWork, "www.", "")
                        End If
                        LvItem.SubItems.Add(CsWork)
                    End If

                    If ChkBoxYlYn.Checked Then
                        CsWork = ModSubs.DbDataReader("YlYn").ToString.Trim
                        If CsWork = "N" Then
                            CsWork = ""
                        End If
                        LvItem.SubItems.Add(CsWork)
                    End If

                    If ChkBoxQrpYn.Checked Then
                        CsWork = ModSubs.DbDataReader("QrpYn").ToString.Trim
                        If CsWork = "N" Then
                            CsWork = ""
                        End If
                        LvItem.SubItems.Add(CsWork)
                    End If

                    If ChkBoxQcwaNo.Checked Then
                        CsWork = ModSubs.DbDataReader("QcwaNumber").ToString.Trim
                        If CsWork = "0" Then
                            CsWork = ""
                        End If
                        LvItem.SubItems.Add(CsWork)
                    End If

                    If ChkBoxMyRig.Checked Then
                        CsWork = ModSubs.DbDataReader("MyRig").ToString.Trim
                        LvItem.SubItems.Add(CsWork)
                    End If

                    If ChkBoxMyAnt.Checked Then
                        CsWork = ModSubs.DbDataReader("MyAntenna").ToString.Trim
                        LvItem.SubItems.Add(CsWork)
                    End If

                    If ChkBoxMyLoc.Checked Then
                        CsWork = ModSubs.DbDataReader("MyLocation").ToString.Trim
                        LvItem.SubItems.Add(CsWork)
                    End If

                    If ChkBoxMyXmtrPower.Checked Then
                        CsWork = ModSubs.DbDataReader("MyXmtrPower").ToString.Trim
                        LvItem.SubItems.Add(CsWork)
                    End If

                    If ChkBoxMyLat.Checked Then
                        CsWork = ModSubs.DbDataReader("MyLatitude").ToString.Trim
                        LvItem.SubItems.Add(CsWork)
                    End If

                    If ChkBoxMyLong.Checked Then
                        CsWork = ModSubs.DbDataReader("MyLongitude").ToString.Trim
                        LvItem.SubItems.Add(CsWork)
                    End If

                    If ChkBoxTdMe2utc.Checked Then
                        CsWork = ModSubs.DbDataReader("MyTimeDiffMeToUtc").ToString.Trim
                        LvItem.SubItems.Add(CsWork)
                    End If

                    If ChkBoxMyQrpYn.Checked Then
                        CsWork = ModSubs.DbDataReader("MyXmtrQrpYn").ToString.Trim
                        If CsWork = "N" Then
                            CsWork = ""
                        End If
                        LvItem.SubItems.Add(CsWork)
                    End If

                    If ChkBoxHstreet.Checked Then
                        CsWork = ModSubs.DbDataReader("StreetHomeLoc").ToString.Trim
                        LvItem.SubItems.Add(CsWork)
                    End If

                    If ChkBoxHcity.Checked Then
                        CsWork = ModSubs.DbDataReader("CityHomeLoc").ToString.Trim
                        LvItem.SubItems.Add(CsWork)
                    End If

                    If ChkBoxHcounty.Checked Then
                        CsWork = ModSubs.DbDataReader("CountyHomeLoc").ToString.Trim
                        LvItem.SubItems.Add(CsWork)
                    End If

                    If ChkBoxHstate.Checked Then
                        CsWork = ModSubs.DbDataReader("StateCodeHomeLoc").ToString.Trim
                        LvItem.SubItems.Add(CsWork)
                    End If

                    If ChkBoxHzip.Checked Then
                        CsWork = ModSubs.DbDataReader("ZipHomeLoc").ToString.Trim
                        LvItem.SubItems.Add(CsWork)
                    End If

                    If ChkBoxHcountry.Checked Then
                        CsWork = ModSubs.DbDataReader("CountryHomeLoc").ToString.Trim
                        LvItem.SubItems.Add(CsWork)
                    End If
                Loop
            End If
            '
            If ModSubs.DbDataReader.IsClosed = False Then
                ModSubs.DbDataReader.Close()
            End If
            ModSubs.DbConnection.Close()
            ModSubs.DbConnection.Dispose()
            '
            ListViewLog.AutoResizeColumns(ColumnHeaderAutoResizeStyle.HeaderSize)
            '
            ' resize columns to a maximum width
            '
            For D = 1 To ListViewLog.Columns.Count   ' set column widths
                ColWidth = ListViewLog.Columns.Item(D - 1).Width
                If ColWidth < 20 Then
                    ColWidth = -5
                End If
                ListViewLog.Columns.Item(D - 1).Width = (ColWidth + 5)
                MaxWidthOfColInPix = ArrMaxColWidths(D)
                If ListViewLog.Columns.Item(D - 1).Width > MaxWidthOfColInPix Then
                    ListViewLog.Columns.Item(D - 1).Width = MaxWidthOfColInPix
                End If
            Next D
            '
            ListViewColToSort = 99999
            Call ListViewLog_ColumnClick(Nothing, Nothing)
            '
            ButtonPrint.Enabled = True
            LabHint.Text = " Select the records you want to print .. then click the (print) button."
            ListViewLog.Select()
            '
        Catch ex As Exception
            ' The message names the form and handler ahead of the exception text, then passes
            ' through the shared MessageBoxText field to CommonErrorAbortRoutine, which reads it
            ' from there.
            Dim ErrMsg As String = ex.Message.ToString
            ModSubs.MessageBoxText = "FormSelF  ..  Button-Disp-Click" & vbCrLf & vbCrLf & ErrMsg
            Call ModSubs.CommonErrorAbortRoutine()
        End Try
    End Sub
End Class
