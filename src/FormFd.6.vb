Option Compare Text
Option Strict Off
Option Explicit On

Partial Public Class FormFd
    Inherits System.Windows.Forms.Form

    Dim TotNumQsos As Integer

    Dim RedDotFdUsMapTop As Integer
    Dim RedDotFdUsMapLeft As Integer


    '========================================================================================================
    Private Sub GetHamsRecFromRacCbDb(ByVal TheCall As String)


        'THIS SUB LOOKS UP THE CALLSIGN IN THE RAC CALLBOOK DB.

        'IF FOUND, THIS SUB LOADS DATA INTO THE EXISTING RACDBFIELDARRAY

        Try

            Dim ErrNumber As Integer
            Dim ErrCode As Integer
            Dim CallBkInfo As String
            Dim CbInfoLen As Integer
            Dim c As Char
            Dim c1 As String
            Dim RacDbx As String
            Dim TransferVarA As String
            Dim TransferVarB As String
            Dim RacRecFcName As String
            Dim RacDbLatestVersionNr As Integer
            Dim CallBkDbxFormatLetter As Integer
            Dim i As Integer

            ErrCode = 99   'INIT AT THE START OF EVERY PASS THRU THIS SUB

            c1 = ""

            ' This is reset on every call, so any early exit reports no record, including a call
            ' shorter than 3 characters. Only the last line of the Try sets "Y".
            RecInRacDbYn = "N"    'INIT AT THE START OF EVERY PASS THRU THIS SUB

            'A VALID CALL CONTAINS AT LEAST 3 CHARS:
            If TheCall.Length < 3 Then Exit Sub

            CallBkInfo = "".PadRight(500, " "c)   'LENGTH OF RAC DB FILE RECORDS
            TransferVarB = TheCall

            '-------------------------------------------------------------------------------------
            ' LOOK FOR MATCH OF THE CALL IN THE RAC DB:
            '------------------------------------------------------------------------------------

            sGetVersionNr(RacDbLatestVersionNr)

            RacDbx = PathToRacDb

            sCheckDatabaseFormat(RacDbx, RacDbLatestVersionNr, CallBkDbxFormatLetter)
            ' A format result of 3 makes the check run again on only the first 3 characters of the
            ' path.
            If CallBkDbxFormatLetter = 3 Then
                RacDbx = RacDbx.Substring(0, 3)
                sCheckDatabaseFormat(RacDbx, RacDbLatestVersionNr, CallBkDbxFormatLetter)
            End If

            ' If either value is nonzero the lookup ends, and RecInRacDbYn is left "N".
            If RacDbLatestVersionNr <> 0 Or CallBkDbxFormatLetter <> 0 Then
                ErrCode = CallBkDbxFormatLetter
                Exit Sub
            End If

            'NOW LOOK UP THE CALL IN RACDB:
            sGetCallInfo(RacDbx, TransferVarB, CallBkInfo, CallBkDbxFormatLetter)
            ErrCode = CallBkDbxFormatLetter
            If ErrCode <> 0 Then Exit Sub
            c1 = CallBkInfo.Trim  'Removes trailing x"000d"
            '---------------------------------------------------------------------------------------

            For i = 0 To 26
                ' Clearing all 27 slots stops fields from a previous call surviving when this
                ' record lacks them. The array needs indexes 0 to 26.
                RacDbFieldArray(i) = ""
            Next

            TransferVarA = c1.Trim
            c1 = TransferVarA.Replace(Chr(34), "`"c)
            CbInfoLen = c1.Length
            ' Each character below code 32 is a field-number marker, and the printable characters
            ' after it are appended to that field. For example, Chr(1) & "ABC" & Chr(4) & "XYZ"
            ' gives field 1 "ABC" and field 4 "XYZ". Text before the first marker goes to field 0,
            ' since ErrNumber starts at 0.
            For i = 0 To CbInfoLen - 1
                c = c1.Substring(i, 1)    'c IS A CHARACTER
                If Asc(c) < 32 Then   ' LESS THAN 32 = FIELD NUMBER, NOT TEXT
                    ErrNumber = Asc(c)
                    ' A marker of 0 or above 26 ends the sub with RecInRacDbYn still "N", and the
                    ' fields parsed so far stay filled. Only the last character is exempt, because
                    ' no text follows it.
                    If i + 1 < CbInfoLen And ErrNumber < 1 Then Exit Sub
                    If i + 1 < CbInfoLen And ErrNumber > 26 Then Exit Sub
                Else
                    RacDbFieldArray(ErrNumber) &= c 'c IS A CHARACTER
                End If
            Next

            ' Field 0 is not cleaned, since it only collects text that comes before the first
            ' marker. Fields 12, 17, 20 and 23 are left as parsed.
            For i = 1 To 26
                If RacDbFieldArray(i) <> "" Then
                    TransferVarA = RacDbFieldArray(i).Trim
                    RemoveBadCharsFromRqbRec(TransferVarA)
                    RacDbFieldArray(i) = TransferVarA.Trim
                End If
            Next

            RacRecFcName = ""
            TransferVarA = RacDbFieldArray(1).ToUpper.Trim   'call
            RacDbFieldArray(1) = TransferVarA

            TransferVarA = JgCap(RacDbFieldArray(2)).Trim    'fc-name-addr
            TransferVarA = TransferVarA.Replace(",", ", ")
            RacRecFcNameAddr = TransferVarA
            RacDbFieldArray(2) = TransferVarA

            TransferVarA = JgCap(RacDbFieldArray(3)).Trim
            If TransferVarA.Length > 50 Then TransferVarA = TransferVarA.Substring(0, 50)
            RacDbFieldArray(3) = TransferVarA

            TransferVarA = JgCap(RacDbFieldArray(4)).Trim     'fc-city
            If TransferVarA.Length > 30 Then TransferVarA = TransferVarA.Substring(0, 30)
            RacDbFieldArray(4) = TransferVarA

            TransferVarA = RacDbFieldArray(5).ToUpper.Trim     'state
            If TransferVarA.Length > 10 Then TransferVarA = TransferVarA.Substring(0, 10)
            RacDbFieldArray(5) = TransferVarA

            TransferVarA = RacDbFieldArray(6).ToUpper.Trim  'exp-date-m/d/y
            RacDbFieldArray(6) = TransferVarA

            TransferVarA = RacDbFieldArray(7).ToUpper.Trim  'exp-date-y/m/d
            RacDbFieldArray(7) = TransferVarA

            TransferVarA = RacDbFieldArray(8).ToUpper.Trim 'issue-date-m/d/y
            RacDbFieldArray(8) = TransferVarA

            TransferVarA = RacDbFieldArray(9).ToUpper.Trim  'issue-date-y/m/d
            RacDbFieldArray(9) = TransferVarA

            TransferVarA = RacDbFieldArray(10).ToUpper.Trim   '9-digit-zip
            RacDbFieldArray(10) = TransferVarA

            TransferVarA = RacDbFieldArray(11).ToUpper.Trim     'zip
            RacDbFieldArray(11) = TransferVarA

            'SKIP 12 = Issue-date-month-dd,yyyy

            TransferVarA = JgCap(RacDbFieldArray(13)).Trim      'fcc-Codeed-city
            If TransferVarA.Length > 20 Then TransferVarA = TransferVarA.Substring(0, 20)
            RacDbFieldArray(13) = TransferVarA

            TransferVarA = RacDbFieldArray(14).ToUpper.Trim  'fcc-Codeed-state
            RacDbFieldArray(14) = TransferVarA

            TransferVarA = RacDbFieldArray(15).ToUpper.Trim    'fcc-Codeed-zip
            RacDbFieldArray(15) = TransferVarA

            TransferVarA = JgCap(RacDbFieldArray(16)).Trim   'fcc-Codeed-country
            If TransferVarA.Length > 45 Then TransferVarA = TransferVarA.Substring(0, 45)
            RacDbFieldArray(16) = TransferVarA

            'SKIP 17 = blank-lat

            TransferVarA = RacDbFieldArray(18).ToUpper.Trim 'ver9=latsign ver10=v-or-hf
            RacDbFieldArray(18) = TransferVarA

            TransferVarA = RacDbFieldArray(19).ToUpper.Trim    'xmtr-grid
            If TransferVarA.Length > 8 Then TransferVarA = TransferVarA.Substring(0, 8)
            RacDbFieldArray(19) = TransferVarA

            'SKIP 20   2.2 = xmtr-grid-type
            'SKIP 20   2.3 ver 9-10 = blank-long

            TransferVarA = RacDbFieldArray(21).ToUpper.Trim   'longsign  ver9  vhfhfcode  ver10
            RacDbFieldArray(21) = TransferVarA


            TransferVarA = RacDbFieldArray(22).ToUpper.Trim   'ariffer=12  vo=Vanity-X  other-CX
            RacDbFieldArray(22) = TransferVarA

            ' Field 24 keeps its case; unlike its neighbours it is neither upper-cased nor passed
            ' to JgCap.
            TransferVarA = RacDbFieldArray(24).Trim  'typestation-code
            If TransferVarA.Length > 30 Then TransferVarA = TransferVarA.Substring(0, 30)
            RacDbFieldArray(24) = TransferVarA

            TransferVarA = JgCap(RacDbFieldArray(25)).Trim   'club-trustee
            If TransferVarA.Length > 35 Then TransferVarA = TransferVarA.Substring(0, 35)
            RacDbFieldArray(25) = TransferVarA

            TransferVarA = RacDbFieldArray(26).ToUpper.Trim   'prev-Call
            RacDbFieldArray(26) = TransferVarA

            RecInRacDbYn = "Y"   'WE MADE IT THRU THE RECORD WITHOUT ANY BAD OR MISSING DATA

        Catch ex As System.Exception
            Dim ErrMessage As String = ex.Message.ToString
            MessageBoxText = "FormFd  ..  Get-Hams-Rec-From-Rac-Cb-Db" & vbCrLf & vbCrLf & ErrMessage
            CommonErrorAbortRoutine()
        End Try

    End Sub

    '============================================================================================================

    Private Sub GetHamsRecFromUsCanCbDb()

        Try

            ' Single quotes in the call are doubled so it fits inside the quoted SQL literal: O'K
            ' becomes 'O''K'.
            SqlString = "SELECT * FROM CallBookTable WHERE Call = '" & Replace(CallEntered, "'", "''") & "' "

            Call CreateConnectionToDb(FullNameOfDocDirUsVeDb, SqlString, "read", "N")
            ' With no match the connection is closed here, because the close after the loop is
            ' never reached.
            If Not FoundDbRecords Then
                DbConnection.Close()   'CLOSE THE NULL-RECORD DB CONNECTION
                DbConnection.Dispose()
                Exit Sub
            End If

            Dim DbRecCount As Long = 0
            Dim LatLongFromCallBk As String
            Dim DateString As String
            Dim c As String

            'WE HAVE A CALL MATCH:
            While DbDataReader.Read
                DbRecCount += 1
                ' Only the first matching row is used; a second row ends the loop.
                If DbRecCount <> 1 Then Exit While
                '================================================================================================

                c = DbDataReader("FirstName").ToString
                FirstName = JgCap(c)
                FirstName = FirstName.Replace("'", "`")

                c = DbDataReader("LastName").ToString
                LastName = JgCap(c)
                LastName = LastName.Replace("'", "`")

                c = DbDataReader("Street").ToString
                StreetHomeLoc = JgCap(c)
                StreetHomeLoc = StreetHomeLoc.Replace("'", "`")

                c = DbDataReader("City").ToString
                CityHomeLoc = JgCap(c)
                CityHomeLoc = CityHomeLoc.Replace("'", "`")
                ' When operating portable, the transmitter city, state, county, country, prefix,
                ' continent and grid keep their own values, and only the home fields come from the
                ' callbook.
                If Not OperatingPortable Then
                    CityXmtrLoc = CityHomeLoc
                End If

                StateCodeHomeLoc = DbDataReader("State").ToString.ToUpper
                If Not OperatingPortable Then
                    StateCodeXmtrLoc = StateCodeHomeLoc
                End If

                c = DbDataReader("County").ToString
                CountyHomeLoc = JgCap(c)
                If Not OperatingPortable Then
                    CountyXmtrLoc = CountyHomeLoc
                End If

                ZipHomeLoc = DbDataReader("Zip").ToString.ToUpper

                c = DbDataReader("Country").ToString
                CountryHomeLoc = JgCap(c)
                CountryHomeLoc = CountryHomeLoc.Replace("  ", " ")
                If Not OperatingPortable Then
                    CountryXmtrLoc = CountryHomeLoc
                End If

                ' A prefix that is already set is kept; the callbook prefix is used only when none
                ' is known.
                If DxccPrefixHomeLoc = "" Then
                    DxccPrefixHomeLoc = DbDataReader("DxccPrefix").ToString.ToUpper
                    If Not OperatingPortable Then
                        DxccPrefixXmtrLoc = DxccPrefixHomeLoc
                    End If
                End If

                If Not OperatingPortable Then
                    ' Any prefix outside the list below leaves the continent as "Oceania". The
                    ' test uses the home prefix, which the step above may have just taken from the
                    ' callbook.
                    ContinentXmtrLoc = "Oceania"
                    If DxccPrefixHomeLoc = "K" Or DxccPrefixHomeLoc = "KG4" Or _
                                            DxccPrefixHomeLoc = "KL" Or _
                                            DxccPrefixHomeLoc = "KP1" Or DxccPrefixHomeLoc = "KP2" Or _
                                            DxccPrefixHomeLoc = "KP3" Or DxccPrefixHomeLoc = "KP5" Or _
                                            DxccPrefixHomeLoc = "VE" _
                                         Then
                        ContinentXmtrLoc = "North America"
                    End If
                End If

                ' Latitude and longitude go into the transmitter fields even when operating
                ' portable.
                LatLongFromCallBk = DbDataReader("Latitude").ToString.Trim
                Call ConvertLatLongTo4p1Format("Lat", LatLongFromCallBk, 999, LatitudeXmtrLoc)

                LatLongFromCallBk = DbDataReader("Longitude").ToString.Trim
                Call ConvertLatLongTo4p1Format("Long", LatLongFromCallBk, 999, LongitudeXmtrLoc)

                If Not OperatingPortable Then
                    GridXmtrLoc = DbDataReader("Grid").ToString.ToUpper
                End If

                DateString = DbDataReader("DateLicensedYmd").ToString
                ' A date that is not exactly 10 characters, or not valid as yyyy-mm-dd, is stored
                ' as "".
                If DateString.Length <> 10 Then DateString = ""
                If Not ValidDate(DateString, "yyyy-mm-dd") Then DateString = ""
                DateLicensed = DateString

                DateString = DbDataReader("DateLicExpiresYmd").ToString
                If DateString.Length <> 10 Then DateString = ""
                If Not ValidDate(DateString, "yyyy-mm-dd") Then DateString = ""
                DateLicExpires = DateString

                HisClass = DbDataReader("Class").ToString.Trim
                PrevCall = DbDataReader("PrevCall").ToString.ToUpper
                TypeStation = DbDataReader("TypeStation").ToString.Trim
                ClubTrustee = DbDataReader("ClubTrustee").ToString.ToUpper
                VanityCallYn = DbDataReader("VanityCallYn").ToString.ToUpper

                '================================================================================================

            End While

            If Not DbDataReader.IsClosed Then DbDataReader.Close()
            DbConnection.Close()   'CLOSE THE NEW DB CONNECTION
            DbConnection.Dispose()

        Catch ex As System.Exception
            Dim ErrMessage As String = ex.Message.ToString
            MessageBoxText = "FormFd  ..  Get-Hams-Rec-From-Us-Can-Cb-Db" & vbCrLf & vbCrLf & ErrMessage
            CommonErrorAbortRoutine()
        End Try

    End Sub

    '========================================================================================================
    Private Sub InsertDatesAndTimes()
        'THIS SUB INSERTS THE DATE AND TIME IN THE MAIN TB CONTROLS ON THE DISPLAY.

        Try

            GetDateTime()  'VB ROUTINE TO GET CURRENT UTC DATE-TIME

            TbUtcDate.Text = FormatDateForUser(NowUtcDateYmd)
            UtcQsoDateYmd = NowUtcDateYmd.Trim
            PrevDisplayedUtcDate = TbUtcDate.Text.Trim

            TbUtcTime.Text = NowUtcTimeHm
            UtcQsoTimeHm = NowUtcTimeHm
            PrevDisplayedUtcTime = TbUtcTime.Text.Trim

            'PLACE A PLACE-HOLDER VALUE HERE

            LogRecKeyYmdHmNnnn = UtcQsoDateYmd.Substring(0, 4) & UtcQsoDateYmd.Substring(5, 2) & UtcQsoDateYmd.Substring(8, 2) & _
                     UtcQsoTimeHm.Substring(0, 2) & UtcQsoTimeHm.Substring(3, 2) & "0000"

        Catch ex As System.Exception
            Dim ErrMessage As String = ex.Message.ToString
            MessageBoxText = "FormFd  ..  Insert-Dates-And-Times" & vbCrLf & vbCrLf & ErrMessage
            CommonErrorAbortRoutine()
        End Try

    End Sub

    '========================================================================================================
    Private Sub LoadLogRecsIntoListBox(ByVal OneOrAll As String)


        'NOTES:
        'TO OPERATE THE STATUS LINE, WE NEED TO KNOW HOW MANY LOG RECS ARE LOADED.
        'FIRST, GET THE COUNT OF HOW MANY RECS IN THE LOG DB.

        Try

            Dim OneLine As ListViewItem
            Dim nRecNumStartsAtOne As Integer
            Dim ShortRecCount As Integer
            Dim TempLogString As String
            Dim TransferVarB As String
            Dim TempNum As Integer
            Dim TempMaxNum As Integer
            Dim i As Integer

            'NOTES:
            'THE LISTVIEW IS SET TO SORT IN REVERSE ORDER... LATEST TO EARLIEST.

            OneLine = New System.Windows.Forms.ListViewItem
            ' Column 0 holds the log key, which starts with yyyymmddhhmm, so descending order on
            ' the item text lists the newest contact first.
            ListViewLog.Sorting = SortOrder.Descending

            'GET THE COUNT OF RECS IN THE CURRENT LOG DB:

            SqlString = "SELECT count(*) FROM HamLogTable"
            ' The count connection is closed at once, and ShortRecCount is read from
            ' NumDbRecordsFound after the count query.
            Call CreateConnectionToDb(FullNameOfCurrentLogOpen, SqlString, "count", "N")
            DbConnection.Close()   'CLOSE THE DB CONNECTION
            DbConnection.Dispose()
            ShortRecCount = NumDbRecordsFound  'returns reccount of current log

            ' When the log has 1000 or more records, load progress appears in red, centred text in
            ' TbNotes. The normal look is restored after the loop.
            If ShortRecCount >= 1000 Then
                TbNotes.ForeColor = Color.Red
                TbNotes.TextAlign = HorizontalAlignment.Center
                TbNotes.Refresh()
            End If

            'IF OneOrAll = "one" THEN ONLY THE RECORD WITH THE CURRENT LOG REC KEY IS LOADED.
            'IF OneOrAll = "all" THEN ALL RECORDS OF THE LOG ARE LOADED.

            If OneOrAll = "one" Then
                SqlString = "SELECT * FROM HamLogTable WHERE LogRecKeyYmdHmNnnn = '" & Replace(LogRecKeyYmdHmNnnn, "'", "''") & "' "
            ElseIf OneOrAll = "all" Then
                SqlString = "SELECT * FROM HamLogTable"
            End If
            TotNumQsos = 0

            Call CreateConnectionToDb(FullNameOfCurrentLogOpen, SqlString, "read", "N")
            If FoundDbRecords Then

                While DbDataReader.Read
                    ' A row is skipped when any required field is empty or when its band or mode
                    ' is not in the Field Day lists. TotNumQsos counts only the rows actually
                    ' added.
                    FdHisClass = DbDataReader("FdHisClass").ToString
                    If FdHisClass = "" Then Continue While   'WILL PICK UP NEXT RECORD IN WHILE LOOP
                    FdHisSect = DbDataReader("FdHisSect").ToString
                    If FdHisSect = "" Then Continue While   'WILL PICK UP NEXT RECORD IN WHILE LOOP
                    FdMyClass = DbDataReader("FdMyClass").ToString
                    If FdMyClass = "" Then Continue While   'WILL PICK UP NEXT RECORD IN WHILE LOOP

                    FdMySect = DbDataReader("FdMySect").ToString
                    If FdMySect = "" Then Continue While   'WILL PICK UP NEXT RECORD IN WHILE LOOP

                    FdMyReptToHim = DbDataReader("FdMyReptToHim").ToString
                    If FdMyReptToHim = "" Then Continue While   'WILL PICK UP NEXT RECORD IN WHILE LOOP

                    FdGotaOp = DbDataReader("FdGotaOp").ToString

                    FdSat = DbDataReader("FdSat").ToString   'N = NO
                    If FdSat = "N" Then FdSat = ""
                    FdNatPow = DbDataReader("FdNatPow").ToString   'N = NO
                    If FdNatPow = "N" Then FdNatPow = ""
                    FdBand = DbDataReader("FdBand").ToString
                    If FdBand = "" Then Continue While   'WILL PICK UP NEXT RECORD IN WHILE LOOP

                    IndexOfRowXinArrayX(FdArrOfFdBands, FdBand, nRecNumStartsAtOne)
                    If nRecNumStartsAtOne < 0 Then
                        Continue While   'SKIPS RECORD WITH AN INVALID BAND
                    End If

                    FdFreq = DbDataReader("FdFreq").ToString
                    FdMode = DbDataReader("FdMode").ToString   'EX CW-LTR-5, etc
                    If FdMode = "" Then Continue While   'WILL PICK UP NEXT RECORD IN WHILE LOOP
                    IndexOfRowXinArrayX(FdArrOfFdModes, FdMode, nRecNumStartsAtOne)
                    If nRecNumStartsAtOne < 0 Then
                        Continue While
                    End If

                    TempLogString = DbDataReader("LogRecKeyYmdHmNnnn").ToString
                    ' This sub never clears the list, so each call adds rows to those already
                    ' shown.
                    OneLine = ListViewLog.Items.Add(TempLogString, 0)  'COL 0 CONTAINS THE LOG REC KEY
                    TempLogString = DbDataReader("HisCall").ToString
                    OneLine.SubItems.Add(TempLogString)   'COL 1 CONTAINS HIS CALL SIGN

                    TempLogString = DbDataReader("UtcQsoDateYmd").ToString
                    TransferVarB = FormatDateForUser(TempLogString)
                    TempLogString = DbDataReader("UtcQsoTimeHm").ToString
                    TransferVarB = TransferVarB & "  " & TempLogString
                    OneLine.SubItems.Add(TransferVarB)   'COL 2 CONTAINS THE DATE AND TIME

                    TempLogString = DbDataReader("FirstName").ToString
                    If TempLogString = "" Then TempLogString = DbDataReader("LastName").ToString
                    OneLine.SubItems.Add(TempLogString)   'COL 3 CONTAINS THE FIRST NAME OR LAST NAME

                    TempLogString = FdHisClass & " " & FdHisSect
                    OneLine.SubItems.Add(TempLogString)   'COL 4 CONTAINS HIS FIELD DAY CLASS AND ARRL SECTION

                    OneLine.SubItems.Add(FdMyReptToHim)    'COL 5 CONTAINS MY FIELD DAY REPORT

                    TempLogString = DbDataReader("CityXmtrLoc").ToString
                    OneLine.SubItems.Add(TempLogString)   'COL 6 CONTAINS HIS CITY

                    TempLogString = DbDataReader("StateCodeXmtrLoc").ToString
                    OneLine.SubItems.Add(TempLogString)   'COL 7 CONTAINS HIS STATE CODE

                    TempLogString = DbDataReader("CountryXmtrLoc").ToString
                    OneLine.SubItems.Add(TempLogString)   'COL 8 CONTAINS HIS COUNTRY

                    OneLine.SubItems.Add(FdBand)   'COL 9 CONTAINS BAND METERS NUMBER

                    OneLine.SubItems.Add(FdMode)   'COL 10 CONTAINS MODE CW, SSB AND/OR FM

                    If FdSat = "N" Then FdSat = ""
                    OneLine.SubItems.Add(FdSat)    'COL 11 CONTAINS SATELLITE Y OR BLANK

                    If FdNatPow = "N" Then FdNatPow = ""
                    OneLine.SubItems.Add(FdNatPow)   'COL 12 CONTAINS NATURAL POWER

                    OneLine.SubItems.Add(FdGotaOp)   'COL 13 Got-a-op?

                    TotNumQsos += 1

                    If ShortRecCount >= 1000 Then
                        ' Progress is written every 1000 rows, for example at 1000, 2000 and 3000.
                        If TotNumQsos Mod 1000 = 0 Then
                            TempLogString = "Loading your log .. Records loaded .. " & TotNumQsos
                            TbNotes.Text = TempLogString
                            TbNotes.Refresh()
                        End If
                    End If

                End While

                If ShortRecCount >= 1000 Then
                    TbNotes.Text = ""
                    TbNotes.ForeColor = TbCall.ForeColor
                    TbNotes.TextAlign = HorizontalAlignment.Left
                    TbNotes.Refresh()
                End If
            End If

            If Not DbDataReader.IsClosed Then DbDataReader.Close()
            DbConnection.Close()   'CLOSE THE DB CONNECTION
            DbConnection.Dispose()

            ' With no records, the columns keep their current widths.
            If Not FoundDbRecords Then Exit Sub

            ListViewLog.AutoResizeColumns(ColumnHeaderAutoResizeStyle.HeaderSize)

            ' Only columns 0 to 11 are capped; columns 12 and 13 keep the header-size width.
            ' ArrMaxColWidths is read at indexes 1 to 12, one above the column index. Every column
            ' except column 0 gets 5 pixels of padding before the cap: a width of 80 becomes 85,
            ' and a cap of 70 cuts it back to 70.
            For i = 1 To 12
                TempNum = ListViewLog.Columns(i - 1).Width 'col head and data
                If i > 1 Then TempNum += 5
                ListViewLog.Columns(i - 1).Width = TempNum     'this pads the Tab Cols
                TempMaxNum = ArrMaxColWidths(i) 'its the integer array
                If ListViewLog.Columns(i - 1).Width > TempMaxNum Then
                    ListViewLog.Columns(i - 1).Width = TempMaxNum
                End If
            Next i

        Catch ex As System.Exception
            Dim ErrMessage As String = ex.Message.ToString
            MessageBoxText = "FormFd  ..  Load-Log-Recs-Into-ListBox" & vbCrLf & vbCrLf & ErrMessage
            CommonErrorAbortRoutine()
        End Try

    End Sub

    '========================================================================================================

    Private Sub ModifyUsMapPicBox(ByVal AddOrDel As String)

        'ADDS OR DELETES ONE FILLED RED CIRCLE AT THE MARKER WHITE DOT.
        'ONLY ONE RED CIRCLE ADDED OR DELETED EACH PASS THROUGH THIS SUB.

        Try

            Dim TopCorner As Integer
            Dim LeftCorner As Integer
            Dim xBoxsize As Integer = 10
            Dim yBoxsize As Integer = 5
            Dim nSectNumFromIndex As Integer
            Dim kRow As Integer
            Dim SectCode As String

            ' "Paint", "Esc", "Add", "Chg" and "Del" fall through to the plain repaint, while any
            ' other value leaves the map unchanged.
            If AddOrDel = "Paint" Then

            ElseIf AddOrDel = "Ce" Then

TryAgainForCenterPoint:

                ' Only a K, KL or KH6 prefix with a 2-letter state code and a known section gets a
                ' circle; anything else redraws the plain map.
                If TbCall.Text.Trim = "" Then GoTo RepaintUsMap  'NEED A US CALL ON THE INPUT LINE
                If DxccPrefixXmtrLoc <> "K" And DxccPrefixXmtrLoc <> "KL" And DxccPrefixXmtrLoc <> "KH6" Then GoTo RepaintUsMap
                If StateCodeXmtrLoc = "" Then GoTo RepaintUsMap
                If StateCodeXmtrLoc.Length <> 2 Then GoTo RepaintUsMap
                If ArrlSectCode4maps = "" Then GoTo RepaintUsMap

                ' The other two maps are called with "Paint" before the US map is marked.
                Call ModifyVeMapPicBox("Paint")
                Call ModifyWoMapPicBox("Paint")
                SectCode = ArrlSectCode4maps
                IndexOfRowXinArrayX(Arr_Md4fduvm_ArrlSectionCode, SectCode, nSectNumFromIndex)
                If nSectNumFromIndex < 0 Then GoTo RepaintUsMap

                'PLACE A SMALL WHITE DOT TO REPLACE ANY LOST IN A PRIOR ERASE STEP:
                Call CreateBitMapforFdUsMap("new")
                Call PaintTheFdUsMap()

                'USES [nSectNumFromIndex] FROM ABOVE
                RedDotFdUsMapTop = Arr_Md4fduvm_UsVeMapRdYPix(nSectNumFromIndex)
                RedDotFdUsMapLeft = Arr_Md4fduvm_UsVeMapRdXPix(nSectNumFromIndex)

                ' A zero in either coordinate table means no circle is drawn, but the plain map is
                ' still shown.
                If RedDotFdUsMapTop = 0 Or RedDotFdUsMapLeft = 0 Then
                Else

                    'PAINT THE RED CIRCLE

                    TopCorner = RedDotFdUsMapLeft - yBoxsize
                    LeftCorner = RedDotFdUsMapTop - yBoxsize

                    GraphicFdUsMap.FillEllipse(Brushes.Red, TopCorner, LeftCorner, xBoxsize, xBoxsize)

                    'IF IT IS A WORKED SECTION MAKE A BLUE CENTER DOT IN THE RED DOT:

                    IndexOfRowXinArrayX(FdArrUsWorkedSections, ArrlSectCode4maps, kRow)
                    If kRow >= 0 Then
                        ' The 6-pixel blue dot is inset by 2, so it shares the red circle's
                        ' centre: 197 + 3 = 200 and 117 + 3 = 120.
                        GraphicFdUsMap.FillEllipse(Brushes.Blue, TopCorner + 2, LeftCorner + 2, 6, 6)
                    End If
                End If

                PicBoxUsMap.Image = BitMapFdUsMap
                ' Exiting here keeps the plain repaint below from wiping out the circle just
                ' drawn.
                Exit Sub
            ElseIf AddOrDel = "Esc" Then

            ElseIf AddOrDel = "Sel" Then
                ' "Sel" runs the same steps as "Ce".
                GoTo TryAgainForCenterPoint
            ElseIf AddOrDel = "Add" Then

            ElseIf AddOrDel = "Chg" Then

            ElseIf AddOrDel = "Del" Then

            Else
                Exit Sub
            End If

RepaintUsMap:

            'ELIMINATE ANY RED CIRCLE AND REPAINT IN THE WHITE RINGS

            Call CreateBitMapforFdUsMap("new")
            Call PaintTheFdUsMap()

            PicBoxUsMap.Image = BitMapFdUsMap

        Catch ex As System.Exception
            Dim ErrMessage As String = ex.Message.ToString
            MessageBoxText = "FormFd  ..  Modify-Us-Map-Pic-Boxes" & vbCrLf & vbCrLf & ErrMessage
            CommonErrorAbortRoutine()
            Exit Sub
        End Try

    End Sub

    '============================================================================================================


End Class
