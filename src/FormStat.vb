' Builds award statistics from the open log for one of thirteen award types (AwardIndex 0 to 12),
' shows them in three list views and prints them as a fixed-width table. Option Compare Text makes
' every string = and <> in this class ignore case, including the filter, band, mode and section
' comparisons. The combo handlers store the award, band, mode and filter choices in fields.
' ButtonDisp_Click sizes the call arrays, BldNumWorkNumConfArrays folds each qualifying log record
' into sets of distinct padded keys, and DisplayStatistics counts those keys per band and mode,
' fills the views and records print lines. ButtonPrint_Click then prints those lines page by page
' through the PrintPage handler, sharing the page range in the PrtArr fields.
Option Compare Text

Public Class FormStat

    ''' <summary>
    ''' Set to true while FormStat_Load fills and selects the combos, and set back to false once the
    ''' defaults are in place.
    ''' </summary>
    Dim FormLoading As Boolean
    '
    Dim NbNm As Integer = NumberOfBands * NumberOfModes
    ''' <summary>
    ''' Capacity of the print-line arrays. Each band present gets at most one line per mode plus a
    ''' band total line. Each mode then gets a total line, and one overall line closes the list. So
    ''' bands*(modes+1)+modes+1 equals (bands+1)*(modes+1). With 10 bands and 5 modes that is 66,
    ''' and the arrays below are declared with upper bound 66.
    ''' </summary>
    Dim MaxNumPrtLns As Integer = (NumberOfBands + 1) * (NumberOfModes + 1)
    '
    Dim AwardIndex As Integer
    '
    Dim ArrBaMoValue(NumberOfRecordsInLog) As String
    ''' <summary>
    ''' Together with ArrBaMoValue, these three arrays hold distinct keys built in
    ''' BldNumWorkNumConfArrays. The layouts are band padded to 10 plus mode padded to 15 plus award
    ''' value, then mode padded to 15 plus value, then band padded to 10 plus value.
    ''' DisplayStatistics splits them at those fixed offsets, so the widths must stay in step. They
    ''' are sized once from NumberOfRecordsInLog, and each qualifying record adds at most one key to
    ''' each.
    ''' </summary>
    Dim ArrAnyBaMoValue(NumberOfRecordsInLog) As String
    Dim ArrBaAnyMoValue(NumberOfRecordsInLog) As String
    ''' <summary>
    ''' Holds one entry per distinct award value across all bands and modes. Each entry is the first
    ''' call seen for that value, padded or cut to 15, followed by the value. Its size depends on
    ''' the award, so ButtonDisp_Click must ReDim it before BldNumWorkNumConfArrays reads its
    ''' length.
    ''' </summary>
    Dim ArrCallValue() As String
    ''' <summary>
    ''' Distinct trimmed band names, and below them mode names, seen among the records that passed
    ''' every filter. DisplayStatistics matches ArrBands entries against this list to decide which
    ''' bands get a row.
    ''' </summary>
    Dim ArrBand(NumberOfBands) As String
    Dim ArrMode(NumberOfModes) As String
    ''' <summary>
    ''' Counts every qualifying record for the mode at the same index in ArrMode, duplicates
    ''' included. DisplayStatistics orders the mode columns by it and leaves all counts at zero
    ''' afterward.
    ''' </summary>
    Dim ArrNumPerMode(NumberOfModes) As Integer
    ''' <summary>
    ''' Parallel print-line arrays filled by DisplayStatistics. Each line holds band text, mode
    ''' text, worked count and confirmed count, which PrintDocumentX_PrintPage formats into columns.
    ''' NumPrtLns is the number of lines in use.
    ''' </summary>
    Dim ArrPrtLnBa(MaxNumPrtLns) As String
    Dim ArrPrtLnMo(MaxNumPrtLns) As String
    Dim ArrPrtLnNw(MaxNumPrtLns) As String
    Dim ArrPrtLnNc(MaxNumPrtLns) As String
    ''' <summary>
    ''' Number of used entries in each array above. A new key is written at that index and the
    ''' counter then grows, so entries past it are leftovers from the reset and are never read.
    ''' </summary>
    Dim NumBaMoValueElems As Integer
    Dim NumAnyBaMoValueElems As Integer
    Dim NumBaAnyMoValueElems As Integer
    Dim NumCallValueElems As Integer
    Dim NumBandElems As Integer
    Dim NumModeElems As Integer
    Dim NumPrtLns As Integer
    '
    Dim ArrConfBaMoValue(NumberOfRecordsInLog) As String
    ''' <summary>
    ''' With ArrConfBaMoValue above, the Conf arrays and counters mirror the worked ones with the
    ''' same key layouts. Only records whose QsoConfirmedYn is Y reach them, so every confirmed key
    ''' is also present among the worked keys.
    ''' </summary>
    Dim ArrConfAnyBaMoValue(NumberOfRecordsInLog) As String
    Dim ArrConfBaAnyMoValue(NumberOfRecordsInLog) As String
    Dim ArrConfCallValue() As String
    Dim ArrConfBand(NumberOfBands) As String
    Dim ArrConfMode(NumberOfModes) As String
    Dim ArrNumConfPerMode(NumberOfModes) As Integer
    Dim NumConfBaMoValueElem As Integer
    Dim NumConfAnyBaMoValueElems As Integer
    Dim NumConfBaAnyMoValueElems As Integer
    '
    Dim NumConfCallValueElems As Integer
    Dim NumConfBandElems As Integer
    Dim NumConfModeElems As Integer
    '
    Dim CourierFontExists As Boolean
    ''' <summary>
    ''' First and last print-line indexes for the page being printed. ButtonPrint_Click sets both
    ''' before each Print call. PrintDocumentX_PrintPage lowers PrtArrEndIndex to the last line that
    ''' fit, and the next page starts just past it.
    ''' </summary>
    Dim PrtArrBegIndex As Integer
    Dim PrtArrEndIndex As Integer
    ''' <summary>
    ''' Band text of the last line printed, kept across lines and pages; a change adds a blank line
    ''' before the next printed line.
    ''' </summary>
    Dim PrtPrvBand As String
    '
    Dim AwardType As String
    ''' <summary>
    ''' Texts of the band, mode and filter combo selections. They are compared with the literal
    ''' texts any band, any mode and no filters to decide whether a restriction applies at all.
    ''' </summary>
    Dim AwardBand As String
    Dim AwardMode As String
    Dim AwardFilter As String
    '
    Dim SkipComboBoxRoutine As String
    '
    Private Sub BldNumWorkNumConfArrays()
        ' called by .. ButtonDisp-Click
        Dim Jx As Integer
        ' Resets every worked and confirmed array, counter, list view and total label, then reads
        ' all of HamLogTable once. Each record must pass the filter, band and mode choices and
        ' yield a valid value for the selected award. It is then folded into the worked sets and,
        ' when confirmed, into the confirmed sets. Control moves between steps with GoTo labels. A
        ' jump to GetNextDbHamLogRecord, at the end of the While body, skips the rest of the
        ' record.
        Try
            '
            Dim QsoBand As String
            Dim QsoMode As String
            Dim Ix, MaxElem, NumItems As Integer
            Dim Common_Value As Long
            Dim Common_Value1 As String
            Dim Common_Value2 As Integer
            Dim Common_Value3 As String
            Dim Common_Value4 As String
            Dim Common_Value5 As String
            Dim Common_Value6 As String
            Dim Common_Value8 As String
            '
            For Ix = 0 To NumberOfRecordsInLog
                ' Cleared up to NumberOfRecordsInLog, the upper bound these arrays were declared
                ' with.
                ArrBaMoValue(Ix) = ""
                ArrAnyBaMoValue(Ix) = ""
                ArrBaAnyMoValue(Ix) = ""
            Next Ix
            '
            MaxElem = ArrCallValue.GetLength(0)
            ' The call arrays are sized per award by ButtonDisp_Click, so their length is read at
            ' run time. Their entries are reset to a single apostrophe rather than an empty
            ' string, and only the first NumCallValueElems entries are read back.
            For Ix = 0 To MaxElem - 1
                ArrCallValue(Ix) = "'"
            Next Ix
            '
            For Ix = 0 To NumberOfBands
                ArrBand(Ix) = ""
            Next Ix
            '
            For Ix = 0 To NumberOfModes
                ArrMode(Ix) = ""
                ArrNumPerMode(Ix) = 0
            Next Ix
            '
            For Ix = 0 To MaxNumPrtLns
                ArrPrtLnBa(Ix) = ""
                ArrPrtLnMo(Ix) = ""
                ArrPrtLnNw(Ix) = ""
                ArrPrtLnNc(Ix) = ""
            Next Ix
            '
            For Ix = 0 To NumberOfRecordsInLog
                ArrConfBaMoValue(Ix) = ""
                ArrConfAnyBaMoValue(Ix) = ""
                ArrConfBaAnyMoValue(Ix) = ""
            Next Ix
            '
            MaxElem = ArrConfCallValue.GetLength(0)
            For Ix = 0 To MaxElem - 1
                ArrConfCallValue(Ix) = "'"
            Next Ix
            '
            For Ix = 0 To NumberOfBands
                ArrConfBand(Ix) = ""
            Next Ix
            '
            For Ix = 0 To NumberOfModes
                ArrConfMode(Ix) = ""
                ArrNumConfPerMode(Ix) = 0
            Next Ix
            '
            NumBaMoValueElems = 0
            ' All counters go back to 0 so each run starts from empty sets, while the arrays keep
            ' their sizes.
            NumConfBaMoValueElem = 0
            NumAnyBaMoValueElems = 0
            NumConfAnyBaMoValueElems = 0
            NumBaAnyMoValueElems = 0
            NumConfBaAnyMoValueElems = 0
            '
            NumCallValueElems = 0
            NumConfCallValueElems = 0
            '
            NumBandElems = 0
            NumConfBandElems = 0
            NumModeElems = 0
            NumConfModeElems = 0
            '
            NumPrtLns = 0
            '
            ListViewStat.Clear()
            ' ListView.Clear removes the columns as well as the items, so DisplayStatistics
            ' rebuilds every header on each run.
            ListViewStat.Items.Clear()

            ListViewWork.Clear()
            ListViewWork.Items.Clear()

            ListViewConf.Clear()
            ListViewConf.Items.Clear()

            LabTotAvX.Text = ""
            ' The totals show 0 and the available count stays blank until DisplayStatistics
            ' overwrites them. They keep these values when no record qualifies.
            LabTotWorkX.Text = "0"
            LabTotConfX.Text = "0"

            ' Every row is read and filtered in code rather than in the query. The steps below use
            ' FoundDbRecords, DbDataReader and DbConnection after CreateConnectionToDb returns.
            SqlString = "SELECT * FROM HamLogTable"
            CreateConnectionToDb(FullNameOfCurrentLogOpen, SqlString, "read", "N")
            '
            If FoundDbRecords = False Then GoTo CloseDbHamLogRtn
            '
            While DbDataReader.Read
                '
                Dim QsoIsOutsideUSA As Boolean = False
                '
                QsoIsOutsideUSA = False
                '
                Common_Value8 = DbDataReader("DxccPrefixXmtrLoc").ToString.Trim
                ' Records whose DxccPrefixXmtrLoc is 4Y or C7 are flagged. Awards 1, 3, 4, 5, 6,
                ' 8, 10 and 12 skip flagged records, while awards 0, 2, 7, 9 and 11 ignore the
                ' flag.
                If Common_Value8 = "4Y" Then QsoIsOutsideUSA = True
                '
                If Common_Value8 = "C7" Then QsoIsOutsideUSA = True
                '
                If AwardFilter <> "no filters" Then
                    '
                    If AwardFilter.IndexOf("confirmed", StringComparison.CurrentCultureIgnoreCase) >= 0 Then
                        ' This check and those below look for each keyword as a case-insensitive
                        ' substring of the filter text. A filter entry naming several keywords
                        ' therefore requires all the matching flags. For example, text containing
                        ' both confirmed and QRP keeps only records with QsoConfirmedYn and QrpYn
                        ' equal to Y. Under Option Compare Text a lower-case y also passes.
                        Common_Value8 = DbDataReader("QsoConfirmedYn").ToString.Trim
                        If Common_Value8 <> "Y" Then
                            GoTo GetNextDbHamLogRecord
                        End If
                    End If
                    '
                    If AwardFilter.IndexOf("echolink", StringComparison.CurrentCultureIgnoreCase) >= 0 Then
                        Common_Value8 = DbDataReader("EchoLinkYn").ToString.Trim
                        If Common_Value8 <> "Y" Then
                            GoTo GetNextDbHamLogRecord
                        End If
                    End If
                    '
                    If AwardFilter.IndexOf("IRLP", StringComparison.CurrentCultureIgnoreCase) >= 0 Then
                        Common_Value8 = DbDataReader("IrlpYn").ToString.Trim
                        If Common_Value8 <> "Y" Then
                            GoTo GetNextDbHamLogRecord
                        End If
                    End If
                    '
                    If AwardFilter.IndexOf("mobile", StringComparison.CurrentCultureIgnoreCase) >= 0 Then
                        Common_Value8 = DbDataReader("mobileYn").ToString.Trim
                        If Common_Value8 <> "Y" Then
                            GoTo GetNextDbHamLogRecord
                        End If
                    End If
                    '
                    If AwardFilter.IndexOf("QRP", StringComparison.CurrentCultureIgnoreCase) >= 0 Then
                        Common_Value8 = DbDataReader("QrpYn").ToString.Trim
                        If Common_Value8 <> "Y" Then
                            GoTo GetNextDbHamLogRecord
                        End If
                    End If
                    '
                    If AwardFilter.IndexOf("satellite", StringComparison.CurrentCultureIgnoreCase) >= 0 Then
                        Common_Value8 = DbDataReader("SatelliteYn").ToString.Trim
                        If Common_Value8 <> "Y" Then
                            GoTo GetNextDbHamLogRecord
                        End If
                    End If
                    '
                    If AwardFilter.IndexOf("YL", StringComparison.CurrentCultureIgnoreCase) >= 0 Then
                        ' YL is also a plain substring test, so any filter text containing those
                        ' two letters, in either case, turns this check on.
                        Common_Value8 = DbDataReader("YlYn").ToString.Trim
                        If Common_Value8 <> "Y" Then
                            GoTo GetNextDbHamLogRecord
                        End If
                    End If
                End If
                '
                QsoBand = DbDataReader("QsoBand").ToString.Trim
                ' When a band is chosen, the record's band is looked up in ArrBands and its long
                ' name is compared with the selection. An index outside 0 to NumberOfBands-1 jumps
                ' to CreateStatsRtnErr. That throws and aborts the whole run rather than skipping
                ' the record.
                If AwardBand <> "any band" Then
                    IndexOfRowXinArrayX(ArrBands, QsoBand, Ix)
                    If Ix < 0 Or Ix >= NumberOfBands Then GoTo CreateStatsRtnErr
                    Common_Value8 = ArrBandsLong(Ix)
                    If Common_Value8 <> AwardBand Then GoTo GetNextDbHamLogRecord
                End If
                ' Padding to 10 characters fixes the mode at offset 10 in the band-mode-value
                ' keys. DisplayStatistics reads them back with Substring(0, 10) and Substring(10,
                ' 15).
                Do Until QsoBand.Length = 10
                    QsoBand = QsoBand & " "
                Loop
                '
                QsoMode = DbDataReader("QsoMode").ToString.Trim
                ' The short mode text is compared directly with the selection, ignoring case under
                ' Option Compare Text.
                If AwardMode <> "any mode" Then
                    If QsoMode <> AwardMode Then GoTo GetNextDbHamLogRecord
                End If
                ' Padded to 15, so the value starts at offset 25 in band-mode keys (10 + 15) and
                ' at offset 15 in mode-value keys.
                Do Until QsoMode.Length = 15
                    QsoMode = QsoMode & " "
                Loop
                '
                Common_Value3 = ""
                '
                If AwardIndex = 0 Then
                    ' Award 0 works the same way as awards 7 and 11. The number is read with Val,
                    ' so text that is not numeric gives 0 and the record is skipped. The number is
                    ' zero-padded to six digits, so 1234 becomes 001234 and equal numbers make
                    ' equal keys.
                    Common_Value = Val(DbDataReader("TenTenNumber").ToString)
                    If Common_Value < 1 Then GoTo GetNextDbHamLogRecord
                    Common_Value3 = CStr(Common_Value).Trim
                    Do Until Common_Value3.Length = 6
                        Common_Value3 = "0" & Common_Value3
                    Loop
                End If
                '
                If AwardIndex = 1 Then
                    ' Sections must be two or three characters and not DX. DisplayStatistics later
                    ' requires each kept code to be present in Arr_Ast_ArrlSectionCode, or the
                    ' display aborts.
                    Common_Value3 = DbDataReader("ArrlSectCodeXmtrLoc").ToString.Trim
                    If Common_Value3.ToUpper = "DX" Then GoTo GetNextDbHamLogRecord
                    If QsoIsOutsideUSA = True Then GoTo GetNextDbHamLogRecord
                    If Common_Value3.Length < 2 Or Common_Value3.Length > 3 Then GoTo GetNextDbHamLogRecord
                End If
                '
                If AwardIndex = 2 Then
                    ' Prefixes of 1 to 8 characters are kept as stored, and the 4Y and C7 flag is
                    ' not checked for this award.
                    Common_Value3 = DbDataReader("WpxPrefixXmtrLoc").ToString.Trim
                    If Common_Value3.Length < 1 Or Common_Value3.Length > 8 Then GoTo GetNextDbHamLogRecord
                End If
                '
                If AwardIndex = 3 Then
                    ' For this award and award 5, the value must be non-empty and not Unknown; the
                    ' Unknown test ignores case.
                    Common_Value3 = DbDataReader("ContinentXmtrLoc").ToString.Trim
                    If QsoIsOutsideUSA = True Then GoTo GetNextDbHamLogRecord
                    If Common_Value3.Length < 1 Then GoTo GetNextDbHamLogRecord
                    If Common_Value3 = "Unknown" Then GoTo GetNextDbHamLogRecord
                End If
                '
                If AwardIndex = 4 Then
                    ' The key is the upper-cased two-letter state followed by the county, so OH
                    ' plus Franklin gives OHFranklin. DisplayStatistics splits the key again at
                    ' offset 2. The state, upper-cased with a ~ appended, must be found in
                    ' WasStates.
                    Common_Value4 = DbDataReader("CountyXmtrLoc").ToString.Trim
                    If QsoIsOutsideUSA = True Then GoTo GetNextDbHamLogRecord
                    If Common_Value4.Length < 2 Then GoTo GetNextDbHamLogRecord
                    Common_Value6 = DbDataReader("StateCodeXmtrLoc").ToString.Trim
                    If Common_Value6.Length <> 2 Then GoTo GetNextDbHamLogRecord
                    Common_Value6 = Common_Value6.ToUpper & "~"
                    If Common_Value6 = "~" Then Common_Value6 = "**~"
                    If WasStates.IndexOf(Common_Value6) < 0 Then GoTo GetNextDbHamLogRecord
                    ' Substring(0, 2) drops the ~ again before the state is joined to the county.
                    Common_Value6 = Common_Value6.Substring(0, 2)
                    Common_Value3 = Common_Value6 & Common_Value4
                End If
                '
                If AwardIndex = 5 Then
                    Common_Value3 = DbDataReader("CountryXmtrLoc").ToString.Trim
                    If QsoIsOutsideUSA = True Then GoTo GetNextDbHamLogRecord
                    If Common_Value3.Length < 1 Then GoTo GetNextDbHamLogRecord
                    If Common_Value3 = "Unknown" Then GoTo GetNextDbHamLogRecord
                End If
                '
                If AwardIndex = 6 Then
                    ' The zone is read straight into an Integer and kept only if it is between 1
                    ' and 40. It is zero-padded to two digits, so 5 becomes 05 and every zone key
                    ' has the same width.
                    Common_Value2 = DbDataReader("CqWazZoneXmtrLoc")
                    If QsoIsOutsideUSA = True Then GoTo GetNextDbHamLogRecord
                    If Common_Value2 <= 0 Or Common_Value2 > 40 Then GoTo GetNextDbHamLogRecord
                    Common_Value3 = CStr(Common_Value2).Trim
                    If Common_Value3.Length = 1 Then Common_Value3 = "0" & Common_Value3
                End If
                '
                If AwardIndex = 7 Then
                    Common_Value = Val(DbDataReader("FistNumber").ToString)
                    If Common_Value < 1 Then GoTo GetNextDbHamLogRecord
                    Common_Value3 = CStr(Common_Value).Trim
                    Do Until Common_Value3.Length = 6
                        Common_Value3 = "0" & Common_Value3
                    Loop
                End If
                '
                If AwardIndex = 8 Then
                    ' Only grids of 4 or 6 characters are kept, and six-character grids are cut to
                    ' their first four. As a result AB12cd and AB12 count as the same value.
                    Common_Value3 = DbDataReader("GridXmtrLoc").ToString.Trim
                    If QsoIsOutsideUSA = True Then GoTo GetNextDbHamLogRecord
                    If Common_Value3.Length <> 4 And Common_Value3.Length <> 6 Then GoTo GetNextDbHamLogRecord
                    If Common_Value3.Length = 6 Then Common_Value3 = Common_Value3.Substring(0, 4)
                End If
                '
                If AwardIndex = 9 Then
                    ' Codes must be exactly six characters. DisplayStatistics looks each one up in
                    ' Arr_It_IotaCode and aborts the display if it is missing.
                    Common_Value3 = DbDataReader("IotaCodeXmtrLoc").ToString.Trim
                    If Common_Value3.Length <> 6 Then GoTo GetNextDbHamLogRecord
                End If
                '
                If AwardIndex = 10 Then
                    ' Handled like award 6, but the accepted range is 1 to 90.
                    Common_Value2 = DbDataReader("ItuZoneXmtrLoc")
                    If QsoIsOutsideUSA = True Then GoTo GetNextDbHamLogRecord
                    If Common_Value2 <= 0 Or Common_Value2 > 90 Then GoTo GetNextDbHamLogRecord
                    Common_Value3 = CStr(Common_Value2).Trim
                    If Common_Value3.Length = 1 Then Common_Value3 = "0" & Common_Value3
                End If
                '
                If AwardIndex = 11 Then
                    Common_Value = Val(DbDataReader("QcwaNumber").ToString)
                    If Common_Value < 1 Then GoTo GetNextDbHamLogRecord
                    Common_Value3 = CStr(Common_Value).Trim
                    Do Until Common_Value3.Length = 6
                        Common_Value3 = "0" & Common_Value3
                    Loop
                End If
                '
                If AwardIndex = 12 Then
                    ' DC is counted as MD before the length and WasStates checks, so contacts with
                    ' both add to one state; dc matches too under Option Compare Text.
                    Common_Value3 = DbDataReader("StateCodeXmtrLoc").ToString.Trim
                    If QsoIsOutsideUSA = True Then GoTo GetNextDbHamLogRecord
                    If Common_Value3 = "DC" Then Common_Value3 = "MD"
                    If Common_Value3.Length <> 2 Then GoTo GetNextDbHamLogRecord
                    Common_Value4 = Common_Value3.ToUpper & "~"
                    If Common_Value4 = "~" Then Common_Value4 = "**~"
                    If WasStates.IndexOf(Common_Value4) < 0 Then GoTo GetNextDbHamLogRecord
                End If
                '
                Common_Value4 = DbDataReader("HisCall").ToString.Trim
                ' The call is padded or cut to exactly 15 so the award value always starts at
                ' offset 15 in the call entries.
                Do Until Common_Value4.Length >= 15
                    Common_Value4 = Common_Value4 & " "
                Loop
                If Common_Value4.Length > 15 Then Common_Value4 = Common_Value4.Substring(0, 15)
                '
                Common_Value5 = DbDataReader("QsoConfirmedYn").ToString.Trim
                '
                Common_Value1 = QsoBand & QsoMode & Common_Value3
                ' A key is added only when IndexOfRowXinArrayX finds no existing entry, with Jx
                ' below zero treated as not found. The lookup is skipped while the set is empty.
                ' Each set therefore holds distinct combinations, and a count over it gives
                ' distinct award values, not contacts.
                If NumBaMoValueElems > 0 Then
                    IndexOfRowXinArrayX(ArrBaMoValue, Common_Value1, Jx)
                    If Jx >= 0 Then GoTo AddBandSublengthToArray
                End If
                ArrBaMoValue(NumBaMoValueElems) = Common_Value1
                NumBaMoValueElems += 1
' The labels fall through to the next block, so each following set is updated whether or not this
' key was new.
AddBandSublengthToArray:
                '
                Common_Value1 = QsoMode & Common_Value3
                ' Mode-value keys give the distinct values per mode over all bands, which the
                ' total row of the grid counts.
                If NumAnyBaMoValueElems > 0 Then
                    IndexOfRowXinArrayX(ArrAnyBaMoValue, Common_Value1, Jx)
                    If Jx >= 0 Then GoTo AddAnyBandSublengthToArray
                End If
                ArrAnyBaMoValue(NumAnyBaMoValueElems) = Common_Value1
                NumAnyBaMoValueElems += 1
AddAnyBandSublengthToArray:
                '
                Common_Value1 = QsoBand & Common_Value3
                ' Band-value keys give the distinct values per band over all modes, which the band
                ' total columns count.
                If NumBaAnyMoValueElems > 0 Then
                    IndexOfRowXinArrayX(ArrBaAnyMoValue, Common_Value1, Jx)
                    If Jx >= 0 Then GoTo AddBandAnysublengthToArray
                End If
                ArrBaAnyMoValue(NumBaAnyMoValueElems) = Common_Value1
                NumBaAnyMoValueElems += 1
AddBandAnysublengthToArray:
                '
                Common_Value1 = Common_Value4 & Common_Value3
                ' Calls are deduplicated on the award value alone. Each stored entry is trimmed,
                ' and its text from offset 15 is compared with the value, so only the first call
                ' worked for a value is kept. NumCallValueElems ends as the number of distinct
                ' values over all bands and modes. For example, three contacts giving OH, OH and
                ' TX give 2.
                If NumCallValueElems > 0 Then
                    For Ix = 0 To NumCallValueElems - 1
                        Common_Value8 = ArrCallValue(Ix).Trim
                        NumItems = Common_Value8.Length
                        If NumItems > 15 Then Common_Value8 = Common_Value8.Substring(15)
                        If Common_Value8 = Common_Value3 Then GoTo AddCallSublengthToArray
                    Next Ix
                End If
                ArrCallValue(NumCallValueElems) = Common_Value1
                NumCallValueElems += 1
AddCallSublengthToArray:
                '
                Common_Value1 = QsoBand.Trim
                ' Bands are stored trimmed, matching the trimmed ArrBands entries that
                ' DisplayStatistics looks up.
                If NumBandElems > 0 Then
                    IndexOfRowXinArrayX(ArrBand, Common_Value1, Jx)
                    If Jx >= 0 Then GoTo AddBandToArray
                End If
                ArrBand(NumBandElems) = Common_Value1
                NumBandElems += 1
AddBandToArray:
                '
                Common_Value1 = QsoMode.Trim
                Jx = -1
                If NumModeElems > 0 Then
                    IndexOfRowXinArrayX(ArrMode, Common_Value1, Jx)
                    If Jx >= 0 Then GoTo AddNumModeToArray
                End If
                ' A new mode starts its record count at 1, and a known mode increments its count
                ' at AddNumModeToArray. Both paths then continue at Add_Conf_Values_To_Arrays.
                ArrMode(NumModeElems) = Common_Value1
                ArrNumPerMode(NumModeElems) = 1
                NumModeElems += 1
                GoTo Add_Conf_Values_To_Arrays
AddNumModeToArray: ArrNumPerMode(Jx) += 1
                '
                ' if qso was confirmed .. add the qso to the NumConf.. variable also
Add_Conf_Values_To_Arrays:
                ' Unconfirmed records stop here after updating the worked sets. Confirmed records
                ' repeat the same steps into the Conf arrays.
                If Common_Value5 <> "Y" Then GoTo GetNextDbHamLogRecord
                '
                Common_Value1 = QsoBand & QsoMode & Common_Value3
                If NumConfBaMoValueElem > 0 Then
                    IndexOfRowXinArrayX(ArrConfBaMoValue, Common_Value1, Jx)
                    If Jx >= 0 Then GoTo AddConfBandSublengthToArray
                End If
                ArrConfBaMoValue(NumConfBaMoValueElem) = Common_Value1
                NumConfBaMoValueElem += 1
AddConfBandSublengthToArray:
                '
                Common_Value1 = QsoMode & Common_Value3
                If NumConfAnyBaMoValueElems > 0 Then
                    IndexOfRowXinArrayX(ArrConfAnyBaMoValue, Common_Value1, Jx)
                    If Jx >= 0 Then GoTo AddConfAnyBandSublengthToArray
                End If
                ArrConfAnyBaMoValue(NumConfAnyBaMoValueElems) = Common_Value1
                NumConfAnyBaMoValueElems += 1
AddConfAnyBandSublengthToArray:
                '
                Common_Value1 = QsoBand & Common_Value3
                If NumConfBaAnyMoValueElems > 0 Then
                    IndexOfRowXinArrayX(ArrConfBaAnyMoValue, Common_Value1, Jx)
                    If Jx >= 0 Then GoTo AddConfBandAnysublengthToArray
                End If
                ArrConfBaAnyMoValue(NumConfBaAnyMoValueElems) = Common_Value1
                NumConfBaAnyMoValueElems += 1
AddConfBandAnysublengthToArray:
                '
                Common_Value1 = Common_Value4 & Common_Value3
                ' Confirmed calls are also deduplicated on the value alone. The call listed can
                ' therefore differ from the one in the worked list when the first worked contact
                ' for a value was not confirmed.
                If NumConfCallValueElems > 0 Then
                    For Ix = 0 To NumConfCallValueElems - 1
                        Common_Value8 = ArrConfCallValue(Ix).Trim
                        NumItems = Common_Value8.Length
                        If NumItems > 15 Then Common_Value8 = Common_Value8.Substring(15)
                        If Common_Value8 = Common_Value3 Then GoTo AddConfCallSublengthToArray
                    Next Ix
                End If
                ArrConfCallValue(NumConfCallValueElems) = Common_Value1
                NumConfCallValueElems += 1
AddConfCallSublengthToArray:
                '
                Common_Value1 = QsoBand.Trim
                If NumConfBandElems > 0 Then
                    IndexOfRowXinArrayX(ArrConfBand, Common_Value1, Jx)
                    If Jx >= 0 Then GoTo AddConfBandToArray
                End If
                ArrConfBand(NumConfBandElems) = Common_Value1
                NumConfBandElems += 1
AddConfBandToArray:
                '
                Common_Value1 = QsoMode.Trim
                Jx = -1
                If NumConfModeElems > 0 Then
                    IndexOfRowXinArrayX(ArrConfMode, Common_Value1, Jx)
                    If Jx >= 0 Then GoTo AddConfNumModeToArray
                End If
                ArrConfMode(NumConfModeElems) = Common_Value1
                ArrNumConfPerMode(NumConfModeElems) = 1
                NumConfModeElems += 1
                GoTo GetNextDbHamLogRecord
AddConfNumModeToArray: ArrNumConfPerMode(Jx) += 1
                '
GetNextDbHamLogRecord:
            End While
            '
CloseDbHamLogRtn:
            ' Reached after the last record and also when FoundDbRecords is false, so the reader
            ' and connection are closed on both paths.
            If DbDataReader.IsClosed = False Then DbDataReader.Close()
            DbConnection.Close()
            DbConnection.Dispose()


            Return
            '
CreateStatsRtnErr:
            ' Reached only by GoTo CreateStatsRtnErr. The bare exception passes control to the
            ' Catch, which puts the method name and message in MessageBoxText and calls
            ' CommonErrorAbortRoutine.
            Throw New System.Exception
            '
        Catch ex As Exception
            Dim StackTrace As String = ex.Message.ToString
            MessageBoxText = "FormStat  ..  Bld-Num-Work-Num-Conf-Array" & vbCrLf & vbCrLf &
         StackTrace
            CommonErrorAbortRoutine()
        End Try
    End Sub
    ''' <summary>
    ''' Turns the distinct-key sets into the band-by-mode grid in ListViewStat, the value lists in
    ''' ListViewWork and ListViewConf, the total labels and the print lines. Each grid cell counts
    ''' the band-mode-value keys for that band and mode, giving distinct award values, and is shown
    ''' blank when zero. BldNumWorkNumConfArrays must have run first. This method leaves ArrMode
    ''' reordered and ArrNumPerMode zeroed. A failed code lookup for award 1, 9 or 12 jumps to
    ''' CreateStatsRtnErr and aborts.
    ''' </summary>
    Private Sub DisplayStatistics()
        Try
            '
            Dim Common_Item As ListViewItem = New ListViewItem
            Dim Common_Item1 As ListViewItem = New ListViewItem
            '
            If NumModeElems < 1 Then Return
            '
            Dim Col As Integer
            Dim ColW As Integer
            Dim ColH As Integer
            Dim Ix1, Ix2, Ix3, Ix4, ixm, IxW As Integer
            Dim CurrMaxCount As Integer
            Dim WorkBaCount As Integer
            Dim ConfWorkBaCount As Integer
            Dim NextMode As String
            Dim WorkMode As String
            Dim BandSum As String
            Dim ModeSum As String
            Dim WorkBaMoString As String
            Dim WorkBaMo As String
            Dim WorkMoValue As String
            Dim WorkBaValue As String
            Dim MaxNumWorkings As String
            '
            ' sort mode array to put most commonly used modes next to "Band" column
            For Ix1 = 0 To NumModeElems - 1
                ' Selection sort by record count, highest first. Each pass picks the largest
                ' remaining count, adds that mode's columns, zeroes its count and swaps it into
                ' position Ix1. A zeroed slot is never picked again because the test needs a count
                ' above 0, and every listed mode starts at 1. Example: SSB 3, CW 5, FM 1 gives
                ' columns cw, ssb, fm, and ArrMode becomes CW, SSB, FM.
                CurrMaxCount = 0
                IxW = -1
                For Ix2 = 0 To NumModeElems - 1
                    Ix3 = ArrNumPerMode(Ix2)
                    If Ix3 > CurrMaxCount Then
                        CurrMaxCount = Ix3
                        IxW = Ix2
                    End If
                Next Ix2
                WorkMode = ArrMode(IxW).Trim
                ' tack a "band" column header in front of the first one only
                If Ix1 = 0 Then
                    ' The first pass also adds a hidden one-pixel column, the band header and two
                    ' one-pixel spacers. Column 0 later gets width 0 because it shows the item
                    ' text, which is always empty.
                    ListViewStat.Columns.Add("", 1, HorizontalAlignment.Left)
                    ListViewStat.Columns.Add("band", 70, HorizontalAlignment.Right)
                    ListViewStat.Columns.Add("", 1, HorizontalAlignment.Left)
                    ListViewStat.Columns.Add("", 1, HorizontalAlignment.Left)
                End If
                '
                NextMode = WorkMode.ToLower
                ' Each mode gets a worked column named in lower case, a (c) confirmed column and
                ' two one-pixel spacers. Every mode thus takes four columns, in the same order
                ' that the row loop adds subitems.
                ListViewStat.Columns.Add(NextMode, 80, HorizontalAlignment.Right)
                ' tack a "(c)" column header in behind each one
                ListViewStat.Columns.Add("(c)", 60, HorizontalAlignment.Right)
                ListViewStat.Columns.Add("", 1, HorizontalAlignment.Left)
                ListViewStat.Columns.Add("", 1, HorizontalAlignment.Left)
                '
                ArrNumPerMode(IxW) = 0

                ' move modes with largest scores to the front
                NextMode = ArrMode(Ix1)
                ' The zeroed count is swapped along with the mode. The placed slot ends up holding
                ' 0, and the slot left behind keeps the displaced mode's count for later passes.
                ArrMode(Ix1) = ArrMode(IxW)
                ArrMode(IxW) = NextMode
                '
                ' move the mode "totalnumworkedthatmode" values also
                Ix2 = ArrNumPerMode(Ix1)
                ArrNumPerMode(Ix1) = ArrNumPerMode(IxW)
                ArrNumPerMode(IxW) = Ix2
                '
            Next Ix1
            '
            ' add  "- Total -, worked, and conf" column headers
            If NumModeElems < 2 Then
            Else
                ' Total columns appear only when there are two or more modes. With one mode, the
                ' band and grand total subitems added later have no column header of their own.
                ListViewStat.Columns.Add("- Total -", 70, HorizontalAlignment.Right)
                ListViewStat.Columns.Add("worked", 70, HorizontalAlignment.Right)
                ListViewStat.Columns.Add("conf", 60, HorizontalAlignment.Right)
                ListViewStat.Columns.Add("", 3, HorizontalAlignment.Left)
            End If
            '
            For Ix1 = 0 To NumberOfBands - 1
                ' Rows follow the order of ArrBands and cover only bands found in ArrBand, so a
                ' band with no qualifying record gets no row.
                WorkBaMo = ArrBands(Ix1).Trim
                IndexOfRowXinArrayX(ArrBand, WorkBaMo, Ix2)
                If Not Ix2 >= 0 Then Continue For
                For Ix3 = 0 To NumModeElems - 1
                    WorkMode = ArrMode(Ix3).Trim
                    ' A row starts on the first mode with empty item text for the hidden column,
                    ' then the band and two spacer subitems.
                    If Ix3 = 0 Then
                        Common_Item = ListViewStat.Items.Add("", 0)
                        Common_Item.SubItems.Add(WorkBaMo)
                        Common_Item.SubItems.Add("")
                        Common_Item.SubItems.Add("")
                    End If
                    WorkBaCount = 0
                    ' Counts keys whose first 10 characters are this band and whose next 15 are
                    ' this mode, which gives the distinct values worked on that band in that mode.
                    ' A value worked three times there still counts 1.
                    For Ix4 = 0 To NumBaMoValueElems - 1
                        WorkBaMoString = ArrBaMoValue(Ix4)
                        BandSum = WorkBaMoString.Substring(0, 10).Trim
                        ModeSum = WorkBaMoString.Substring(10, 15).Trim
                        If BandSum = WorkBaMo And ModeSum = WorkMode Then WorkBaCount += 1
                    Next Ix4
                    WorkMoValue = WorkBaCount.ToString
                    If WorkMoValue = "0" Then WorkMoValue = ""
                    Common_Item.SubItems.Add(WorkMoValue)
                    '
                    ConfWorkBaCount = 0
                    ' The confirmed cell applies the same band and mode match to the confirmed
                    ' keys.
                    For Ix4 = 0 To NumConfBaMoValueElem - 1
                        WorkBaMoString = ArrConfBaMoValue(Ix4)
                        BandSum = WorkBaMoString.Substring(0, 10).Trim
                        ModeSum = WorkBaMoString.Substring(10, 15).Trim
                        If BandSum = WorkBaMo And ModeSum = WorkMode Then ConfWorkBaCount += 1
                    Next Ix4
                    WorkMoValue = ConfWorkBaCount.ToString
                    If WorkMoValue = "0" Then WorkMoValue = ""
                    Common_Item.SubItems.Add(WorkMoValue)
                    Common_Item.SubItems.Add("")
                    Common_Item.SubItems.Add("")
                    '
                    If WorkBaCount > 0 Then
                        ' A print line is kept only for a band-mode pair with something worked,
                        ' while the band total line below is always kept.
                        ArrPrtLnBa(NumPrtLns) = WorkBaMo.Trim
                        ArrPrtLnMo(NumPrtLns) = WorkMode.Trim
                        ArrPrtLnNw(NumPrtLns) = WorkBaCount.ToString.Trim
                        ArrPrtLnNc(NumPrtLns) = ConfWorkBaCount.ToString.Trim
                        NumPrtLns += 1
                    End If
                Next Ix3
                ' The band name is repeated in the - Total - column. It is followed by the
                ' distinct values on the band in any mode, taken from the band-value keys, and
                ' then by the confirmed count.
                Common_Item.SubItems.Add(WorkBaMo)
                WorkBaCount = 0
                For Ix4 = 0 To NumBaAnyMoValueElems - 1
                    WorkBaMoString = ArrBaAnyMoValue(Ix4)
                    BandSum = WorkBaMoString.Substring(0, 10).Trim
                    If BandSum = WorkBaMo Then WorkBaCount += 1
                Next Ix4
                WorkMoValue = WorkBaCount.ToString
                If WorkMoValue = "0" Then WorkMoValue = ""
                Common_Item.SubItems.Add(WorkMoValue)
                '
                ConfWorkBaCount = 0
                For Ix4 = 0 To NumConfBaAnyMoValueElems - 1
                    WorkBaMoString = ArrConfBaAnyMoValue(Ix4)
                    BandSum = WorkBaMoString.Substring(0, 10).Trim
                    If BandSum = WorkBaMo Then ConfWorkBaCount += 1
                Next Ix4
                WorkMoValue = ConfWorkBaCount.ToString
                If WorkMoValue = "0" Then WorkMoValue = ""
                Common_Item.SubItems.Add(WorkMoValue)
                Common_Item.SubItems.Add("")
                '
                ArrPrtLnBa(NumPrtLns) = WorkBaMo.Trim
                ArrPrtLnMo(NumPrtLns) = "Total"
                ArrPrtLnNw(NumPrtLns) = WorkBaCount.ToString.Trim
                ArrPrtLnNc(NumPrtLns) = ConfWorkBaCount.ToString.Trim
                NumPrtLns += 1
                '
            Next Ix1
            '
            For Ix3 = 0 To NumModeElems - 1
                ' The total row counts mode-value keys whose first 15 characters are the mode.
                ' Each cell is therefore the number of distinct values worked in that mode on any
                ' band.
                WorkMode = ArrMode(Ix3).Trim
                If Ix3 = 0 Then
                    Common_Item = ListViewStat.Items.Add("", 0)
                    Common_Item.SubItems.Add("- Total -")
                    Common_Item.SubItems.Add("")
                    Common_Item.SubItems.Add("")
                End If
                WorkBaCount = 0
                For Ix4 = 0 To NumAnyBaMoValueElems - 1
                    WorkBaMoString = ArrAnyBaMoValue(Ix4)
                    ModeSum = WorkBaMoString.Substring(0, 15).Trim
                    If ModeSum = WorkMode Then WorkBaCount += 1
                Next Ix4
                WorkMoValue = WorkBaCount.ToString
                If WorkMoValue = "0" Then WorkMoValue = ""
                Common_Item.SubItems.Add(WorkMoValue)
                '
                ConfWorkBaCount = 0
                For Ix4 = 0 To NumConfAnyBaMoValueElems - 1
                    WorkBaMoString = ArrConfAnyBaMoValue(Ix4)
                    ModeSum = WorkBaMoString.Substring(0, 15).Trim
                    If ModeSum = WorkMode Then ConfWorkBaCount += 1
                Next Ix4
                WorkMoValue = ConfWorkBaCount.ToString
                If WorkMoValue = "0" Then WorkMoValue = ""
                Common_Item.SubItems.Add(WorkMoValue)
                Common_Item.SubItems.Add("")
                Common_Item.SubItems.Add("")
                '
                If WorkBaCount > 0 Then
                    ' Mode total lines use Total as their band text. PrintPage treats them as one
                    ' group and puts a single blank line before the first.
                    ArrPrtLnBa(NumPrtLns) = "Total"
                    ArrPrtLnMo(NumPrtLns) = WorkMode.Trim
                    ArrPrtLnNw(NumPrtLns) = WorkBaCount.ToString.Trim
                    ArrPrtLnNc(NumPrtLns) = ConfWorkBaCount.ToString.Trim
                    NumPrtLns += 1
                End If
                '
            Next Ix3
            '
            ' set sizes of  "band" and "mode" columns to the data values
            ' make the size of the first  column zero(0) so the loading will not bother it
            ListViewStat.AutoResizeColumns(ColumnHeaderAutoResizeStyle.HeaderSize)
            '
            ColW = ListViewStat.Columns.Count
            For Ix1 = 1 To ColW
                WorkMode = ListViewStat.Columns(Ix1 - 1).Text.Trim
                If WorkMode = "" Then
                    ListViewStat.Columns(Ix1 - 1).Width = 1
                Else
                    Col = ListViewStat.Columns(Ix1 - 1).Width
                    ListViewStat.Columns(Ix1 - 1).Width = Col + 5
                End If
                If Ix1 = ListViewStat.Columns.Count Then
                    ListViewStat.Columns(Ix1 - 1).Width = 2
                End If
            Next Ix1
            '
            ListViewStat.Columns(0).Width = 0
            '
            MaxNumWorkings = ""
            ' From here on these variables carry the award-specific texts. MaxNumWorkings goes to
            ' LabTotAvX, BandSum is the caption prefix, and WorkMoValue, WorkBaValue and WorkMode
            ' are the three headers of both value lists. Col, ColW and ColH are the starting
            ' widths, and a width of 0 hides the middle column when the award has no second field.
            BandSum = ""
            ' The widths of the two value lists are kept in ixm and Ix3 for the width caps applied
            ' after each list is filled.
            ixm = ListViewWork.Width
            Ix3 = ListViewConf.Width
            WorkMoValue = ""
            WorkBaValue = ""
            WorkMode = ""

            If AwardIndex = 0 Then
                MaxNumWorkings = "54,000"
                BandSum = "1010 numbers "
                WorkMoValue = "1010 #"
                WorkBaValue = ""
                WorkMode = "call"
                Col = 100
                ColW = 0
                ColH = 160
            End If
            '
            If AwardIndex = 1 Then
                MaxNumWorkings = "83"
                BandSum = "arrl sections "
                WorkMoValue = "code"
                WorkBaValue = "call"
                WorkMode = "name"
                Col = 120
                ColW = 0
                ColH = 145
            End If
            '
            If AwardIndex = 2 Then
                MaxNumWorkings = "10,500"
                BandSum = "call prefixes "
                WorkMoValue = "prfx"
                WorkBaValue = ""
                WorkMode = "call"
                Col = 100
                ColW = 0
                ColH = 160
            End If
            '
            If AwardIndex = 3 Then
                MaxNumWorkings = "7"
                BandSum = "continents "
                WorkMoValue = "continent"
                WorkBaValue = ""
                WorkMode = "call"
                Col = 140
                ColW = 0
                ColH = 130
            End If
            '
            If AwardIndex = 4 Then
                MaxNumWorkings = "3077"
                BandSum = "counties "
                WorkMoValue = "st"
                WorkBaValue = "county"
                WorkMode = "call"
                Col = 40
                ColW = 110
                ColH = 110
            End If
            '
            If AwardIndex = 5 Then
                MaxNumWorkings = "342"
                BandSum = "dxcc countries "
                WorkMoValue = "country"
                WorkBaValue = ""
                WorkMode = "call"
                Col = 140
                ColW = 0
                ColH = 120
            End If
            '
            If AwardIndex = 6 Then
                MaxNumWorkings = "40"
                BandSum = "cq waz zones "
                WorkMoValue = "zone"
                WorkBaValue = ""
                WorkMode = "call"
                Col = 60
                ColW = 0
                ColH = 200
            End If
            '
            If AwardIndex = 7 Then
                MaxNumWorkings = "6,000"
                BandSum = "fist numbers "
                WorkMoValue = "fist #"
                WorkBaValue = ""
                WorkMode = "call"
                Col = 100
                ColW = 0
                ColH = 160
            End If
            '
            If AwardIndex = 8 Then
                MaxNumWorkings = "32,400"
                BandSum = "grids "
                WorkMoValue = "grid"
                WorkBaValue = ""
                WorkMode = "call"
                Col = 80
                ColW = 0
                ColH = 180
            End If
            '
            If AwardIndex = 9 Then
                MaxNumWorkings = "1166"
                BandSum = "iota islands "
                WorkMoValue = "code"
                WorkBaValue = "call"
                WorkMode = "island"
                Col = 70
                ColW = 90
                ColH = 120
            End If
            '
            If AwardIndex = 10 Then
                MaxNumWorkings = "90"
                BandSum = "itu zones "
                WorkMoValue = "zone"
                WorkBaValue = ""
                WorkMode = "call"
                Col = 60
                ColW = 0
                ColH = 200
            End If
            '
            If AwardIndex = 11 Then
                MaxNumWorkings = "24,000"
                BandSum = "qcwa numbers "
                WorkMoValue = "qcwa #"
                WorkBaValue = ""
                WorkMode = "call"
                Col = 100
                ColW = 0
                ColH = 160
            End If
            '
            If AwardIndex = 12 Then
                MaxNumWorkings = "50"
                BandSum = "states "
                WorkMoValue = "state"
                WorkBaValue = ""
                WorkMode = "call"
                Col = 130
                ColW = 0
                ColH = 130
            End If
            '
            LabWorked.Text = BandSum & "- worked"
            ' Both captions share the award text, for example states - worked and states -
            ' confirmed.
            LabConf.Text = BandSum & "- confirmed"
            '
            ListViewWork.Columns.Add(WorkMoValue, Col, HorizontalAlignment.Left)
            ' Both value lists get identical headers and starting widths.
            ListViewWork.Columns.Add(WorkBaValue, ColW, HorizontalAlignment.Left)
            ListViewWork.Columns.Add(WorkMode, ColH, HorizontalAlignment.Left)
            '
            ListViewConf.Columns.Add(WorkMoValue, Col, HorizontalAlignment.Left)
            ListViewConf.Columns.Add(WorkBaValue, ColW, HorizontalAlignment.Left)
            ListViewConf.Columns.Add(WorkMode, ColH, HorizontalAlignment.Left)
            '
            If NumCallValueElems < 1 Then GoTo PutTotalCallsInArray
            '
            WorkBaValue = ""
            ' Each call entry is split at offset 15 into the call and the award value. By default
            ' the value goes in the first column and the call in the third, with the middle column
            ' empty.
            For Ix1 = 0 To NumCallValueElems - 1
                '
                WorkMoValue = ArrCallValue(Ix1).Trim
                WorkMode = WorkMoValue.Substring(0, 15).Trim
                BandSum = WorkMoValue.Substring(15).Trim
                '
                If AwardIndex = 1 Then
                    ' For the section award, the call moves to the middle column and the section
                    ' name from Arr_Ast_ArrlSectionName fills the third. ModifyArrlSectionName
                    ' rewrites the code for the first column. Array.IndexOf compares exactly,
                    ' without the case folding of Option Compare Text.
                    WorkBaValue = WorkMode
                    Col = Array.IndexOf(Arr_Ast_ArrlSectionCode, BandSum)
                    If Not Col >= 0 Then GoTo CreateStatsRtnErr
                    WorkMode = Arr_Ast_ArrlSectionName(Col).Trim
                    WorkBaMo = BandSum
                    ModifyArrlSectionName(WorkBaMo, BandSum)
                    If BandSum.Length < 2 Then GoTo CreateStatsRtnErr
                End If
                '
                If AwardIndex = 4 Then
                    ' For the county award, the first two characters are the state and the rest is
                    ' the county, undoing the key built in BldNumWorkNumConfArrays.
                    WorkBaMo = BandSum
                    BandSum = WorkBaMo.Substring(0, 2)
                    WorkBaValue = WorkBaMo.Substring(2).Trim
                End If
                '
                If AwardIndex = 9 Then
                    ' The call moves to the middle column. The third column shows the
                    ' Arr_It_IotaIslandName entry at the code's index, from its eleventh character
                    ' on.
                    WorkBaValue = WorkMode
                    IndexOfRowXinArrayX(Arr_It_IotaCode, BandSum, Col)
                    If Not Col >= 0 Then GoTo CreateStatsRtnErr
                    WorkMode = Arr_It_IotaIslandName(Col).Substring(10).Trim
                End If
                '
                If AwardIndex = 12 Then
                    ' For the state award, the code is replaced by the name at the matching index
                    ' of Arr_Svst_StateName.
                    IndexOfRowXinArrayX(Arr_Svst_StateCode, BandSum, Col)
                    If Not Col >= 0 Then GoTo CreateStatsRtnErr
                    BandSum = Arr_Svst_StateName(Col).Trim
                End If
                '
                Common_Item1 = ListViewWork.Items.Add(BandSum, 0)
                Common_Item1.SubItems.Add(WorkBaValue)
                Common_Item1.SubItems.Add(WorkMode)
                '
            Next Ix1
            '
            ' resize worked qsos list view
            ListViewWork.AutoResizeColumns(ColumnHeaderAutoResizeStyle.HeaderSize)
            '
            If AwardIndex = 0 Or AwardIndex = 2 _
        Or AwardIndex = 3 Or AwardIndex = 6 _
        Or AwardIndex = 7 Or AwardIndex = 8 _
        Or AwardIndex = 10 Or AwardIndex = 11 Or AwardIndex = 12 Then
                ' Awards with no middle field keep that column at width 0 and widen the other two
                ' by 5 pixels after auto-sizing.
                Col = ListViewWork.Columns(0).Width
                ListViewWork.Columns(0).Width = Col + 5
                ListViewWork.Columns(1).Width = 0
                Col = ListViewWork.Columns(2).Width
                ListViewWork.Columns(2).Width = Col + 5
            End If

            If AwardIndex = 1 Then
                Col = ListViewWork.Columns(0).Width
                ListViewWork.Columns(0).Width = Col + 5
                Col = ListViewWork.Columns(1).Width + 5
                ListViewWork.Columns(1).Width = Col
                Col = ListViewWork.Columns(2).Width
                ListViewWork.Columns(2).Width = Col + 5
            End If

            If AwardIndex = 4 Then
                Col = ListViewWork.Columns(0).Width
                ListViewWork.Columns(0).Width = Col + 5
                Col = ListViewWork.Columns(1).Width + 5
                ' The county column is capped at 68 percent of the list width measured before
                ' filling; a 500-pixel list gives a cap of 340.
                If Col > CInt(0.68 * ixm) Then Col = CInt(0.68 * ixm)
                ListViewWork.Columns(1).Width = Col
                Col = ListViewWork.Columns(2).Width
                ListViewWork.Columns(2).Width = Col + 5
            End If

            If AwardIndex = 5 Then
                Col = ListViewWork.Columns(0).Width + 5
                ' The country column is capped at 60 percent of the list width, and the unused
                ' middle column is hidden.
                If Col > CInt(0.6 * ixm) Then Col = CInt(0.6 * ixm)
                ListViewWork.Columns(0).Width = Col
                ListViewWork.Columns(1).Width = 0
                Col = ListViewWork.Columns(2).Width
                ListViewWork.Columns(2).Width = Col + 5
            End If

            If AwardIndex = 9 Then
                Col = ListViewWork.Columns(0).Width
                ListViewWork.Columns(0).Width = Col + 5
                Col = ListViewWork.Columns(1).Width + 5
                ColH = ListViewWork.Columns(0).Width + Col
                ' If the code and call columns together would pass 80 percent of the list width,
                ' the call column shrinks to leave 20 percent for the name. Example: width 500,
                ' code column 65 and call column 405 give 470, which exceeds 400. The call column
                ' then becomes 500 - 65 - 100 = 335, and the name column is capped at 200.
                If ColH > CInt(0.8 * ixm) Then ListViewWork.Columns(1).Width = ixm - ListViewWork.Columns(0).Width - CInt(0.2 * ixm)
                Col = ListViewWork.Columns(2).Width + 5
                If Col > 200 Then Col = 200
                ListViewWork.Columns(2).Width = Col
            End If
            '
            If NumConfCallValueElems < 1 Then GoTo PutTotalCallsInArray
            '
            WorkBaValue = ""
            ' The confirmed list is built from ArrConfCallValue exactly as the worked list was,
            ' and resized with the same rules using the width saved in Ix3. When nothing is
            ' confirmed, the jump above leaves it with headers only.
            For Ix1 = 0 To NumConfCallValueElems - 1
                '
                WorkMoValue = ArrConfCallValue(Ix1).Trim
                WorkMode = WorkMoValue.Substring(0, 15).Trim
                BandSum = WorkMoValue.Substring(15).Trim
                '
                If AwardIndex = 1 Then
                    WorkBaValue = WorkMode
                    Col = Array.IndexOf(Arr_Ast_ArrlSectionCode, BandSum)
                    If Not Col >= 0 Then GoTo CreateStatsRtnErr
                    WorkMode = Arr_Ast_ArrlSectionName(Col).Trim
                    WorkBaMo = BandSum
                    ModifyArrlSectionName(WorkBaMo, BandSum)
                    If BandSum.Length < 2 Then GoTo CreateStatsRtnErr
                End If
                '
                If AwardIndex = 4 Then
                    WorkBaMo = BandSum
                    BandSum = WorkBaMo.Substring(0, 2)
                    WorkBaValue = WorkBaMo.Substring(2).Trim
                End If
                '
                If AwardIndex = 9 Then
                    WorkBaValue = WorkMode
                    IndexOfRowXinArrayX(Arr_It_IotaCode, BandSum, Col)
                    If Not Col >= 0 Then GoTo CreateStatsRtnErr
                    WorkMode = Arr_It_IotaIslandName(Col).Substring(10).Trim
                End If
                '
                If AwardIndex = 12 Then
                    IndexOfRowXinArrayX(Arr_Svst_StateCode, BandSum, Col)
                    If Not Col >= 0 Then GoTo CreateStatsRtnErr
                    BandSum = Arr_Svst_StateName(Col).Trim
                End If
                '
                Common_Item1 = ListViewConf.Items.Add(BandSum, 0)
                Common_Item1.SubItems.Add(WorkBaValue)
                Common_Item1.SubItems.Add(WorkMode)
                '
            Next Ix1
            '
            '
            ' resize confirmed qsos list view
            ListViewConf.AutoResizeColumns(ColumnHeaderAutoResizeStyle.HeaderSize)
            '
            If AwardIndex = 0 Or AwardIndex = 2 _
        Or AwardIndex = 3 Or AwardIndex = 6 _
        Or AwardIndex = 7 Or AwardIndex = 8 _
        Or AwardIndex = 10 Or AwardIndex = 11 Or AwardIndex = 12 Then
                Col = ListViewConf.Columns(0).Width
                ListViewConf.Columns(0).Width = Col + 5
                ListViewConf.Columns(1).Width = 0
                Col = ListViewConf.Columns(2).Width
                ListViewConf.Columns(2).Width = Col + 5
            End If

            If AwardIndex = 1 Then
                Col = ListViewConf.Columns(0).Width
                ListViewConf.Columns(0).Width = Col + 5
                Col = ListViewConf.Columns(1).Width + 5
                ListViewConf.Columns(1).Width = Col
                Col = ListViewConf.Columns(2).Width
                ListViewConf.Columns(2).Width = Col + 5
            End If

            If AwardIndex = 4 Then
                Col = ListViewConf.Columns(0).Width
                ListViewConf.Columns(0).Width = Col + 5
                Col = ListViewConf.Columns(1).Width + 5
                If Col > CInt(0.68 * Ix3) Then Col = CInt(0.68 * Ix3)
                ListViewConf.Columns(1).Width = Col
                Col = ListViewConf.Columns(2).Width
                ListViewConf.Columns(2).Width = Col + 5
            End If

            If AwardIndex = 5 Then
                Col = ListViewConf.Columns(0).Width + 5
                If Col > CInt(0.6 * Ix3) Then Col = CInt(0.6 * Ix3)
                ListViewConf.Columns(0).Width = Col
                ListViewConf.Columns(1).Width = 0
                Col = ListViewConf.Columns(2).Width
                ListViewConf.Columns(2).Width = Col + 5
            End If

            If AwardIndex = 9 Then
                Col = ListViewConf.Columns(0).Width
                ListViewConf.Columns(0).Width = Col + 5
                Col = ListViewConf.Columns(1).Width + 5
                ColH = ListViewConf.Columns(0).Width + Col
                If ColH > CInt(0.8 * Ix3) Then ListViewConf.Columns(1).Width = Ix3 - ListViewConf.Columns(0).Width - CInt(0.2 * Ix3)
                Col = ListViewConf.Columns(2).Width + 5
                If Col > 200 Then Col = 200
                ListViewConf.Columns(2).Width = Col
            End If
            '
PutTotalCallsInArray:
            '
            Common_Item.SubItems.Add("- Total -")
            ' Common_Item is still the total row, so the grand totals fill its - Total - columns.
            ' These are the distinct values worked and confirmed over all bands and modes, the
            ' same figures the total labels show.
            WorkBaValue = NumCallValueElems.ToString.Trim
            Common_Item.SubItems.Add(WorkBaValue)
            '
            WorkMoValue = NumConfCallValueElems.ToString.Trim
            Common_Item.SubItems.Add(WorkMoValue)
            Common_Item.SubItems.Add("")

            ' The closing print line carries the grand totals, with any band and any mode as its
            ' texts.
            ArrPrtLnBa(NumPrtLns) = "any band"
            ArrPrtLnMo(NumPrtLns) = "any mode"
            ArrPrtLnNw(NumPrtLns) = WorkBaValue
            ArrPrtLnNc(NumPrtLns) = WorkMoValue
            NumPrtLns += 1
            '
            LabTotAvX.Text = MaxNumWorkings
            LabTotWorkX.Text = NumCallValueElems.ToString
            LabTotConfX.Text = NumConfCallValueElems.ToString
            '
            If NumberOfRecordsInLog > 0 Then
                ' Printing becomes available only after a display, because ButtonDisp_Click
                ' disables it at the start of each run.
                ButtonPrint.Enabled = True
            End If
            '
            Return
            '
CreateStatsRtnErr:
            ' Reached only through GoTo from the code lookups above; the Catch reports the
            ' exception through CommonErrorAbortRoutine.
            Throw New System.Exception
            '
        Catch ex As Exception
            Dim StackTrace As String = ex.Message.ToString
            MessageBoxText = "FormStat  ..  Display-Statistics" & vbCrLf & vbCrLf &
         StackTrace
            CommonErrorAbortRoutine()
        End Try

    End Sub
    ''' <summary>
    ''' Maps a section code to the text shown in the first value column. Listed codes get a state
    ''' prefix, so LAX becomes CA-LAX, or a -Can suffix, so ON becomes ON-Can. Any other code comes
    ''' back unchanged. NewSc is assigned first, so it always has a value, and under Option Compare
    ''' Text a lower-case code maps too. The caller aborts if the result is shorter than two
    ''' characters.
    ''' </summary>
    Private Sub ModifyArrlSectionName(OldSc As String, ByRef NewSc As String)
        '
        NewSc = OldSc
        If OldSc = "EB" Then NewSc = "CA-EB"
        If OldSc = "LAX" Then NewSc = "CA-LAX"
        If OldSc = "ORG" Then NewSc = "CA-ORG"
        If OldSc = "SB" Then NewSc = "CA-SB"
        If OldSc = "SCV" Then NewSc = "CA-SCV"
        If OldSc = "SDG" Then NewSc = "CA-SDG"
        If OldSc = "SF" Then NewSc = "CA-SF"
        If OldSc = "SJV" Then NewSc = "CA-SJV"
        If OldSc = "SV" Then NewSc = "CA-SV"
        '
        If OldSc = "NFL" Then NewSc = "FL-NFL"
        If OldSc = "SFL" Then NewSc = "FL-SFL"
        If OldSc = "WCF" Then NewSc = "FL-WCF"
        '
        If OldSc = "EMA" Then NewSc = "MA-EMA"
        If OldSc = "WMA" Then NewSc = "MA-WMA"
        '
        If OldSc = "NNJ" Then NewSc = "NJ-NNJ"
        If OldSc = "SNJ" Then NewSc = "NJ-SNJ"
        '
        If OldSc = "ENY" Then NewSc = "NY-ENY"
        If OldSc = "NNY" Then NewSc = "NY-NNY"
        If OldSc = "WNY" Then NewSc = "NY-WNY"
        If OldSc = "NLI" Then NewSc = "NY-NLI"
        '
        If OldSc = "EPA" Then NewSc = "PA-EPA"
        If OldSc = "WPA" Then NewSc = "PA-WPA"
        '
        If OldSc = "NTX" Then NewSc = "TX-NTX"
        If OldSc = "STX" Then NewSc = "TX-STX"
        If OldSc = "WTX" Then NewSc = "TX-WTX"
        '
        If OldSc = "EWA" Then NewSc = "WA-EWA"
        If OldSc = "WWA" Then NewSc = "WA-WWA"
        '
        If OldSc = "AB" Then NewSc = "AB-Can"
        If OldSc = "BC" Then NewSc = "BC-Can"
        If OldSc = "MAR" Then NewSc = "MAR-Can"
        If OldSc = "MB" Then NewSc = "MB-Can"
        If OldSc = "NL" Then NewSc = "NL-Can"
        If OldSc = "NWT" Then NewSc = "NWT-Can"
        If OldSc = "ON" Then NewSc = "ON-Can"
        If OldSc = "PE" Then NewSc = "PE-Can"
        If OldSc = "QC" Then NewSc = "QC-Can"
        If OldSc = "SK" Then NewSc = "SK-Can"
        '
    End Sub
    ''' <summary>
    ''' Draws one page of print lines, from PrtArrBegIndex to PrtArrEndIndex, as a fixed-width table
    ''' under a heading. It never sets HasMorePages, so each Print call gives one page and
    ''' ButtonPrint_Click drives the paging. When the page fills, it stores the last line drawn in
    ''' PrtArrEndIndex. An invalid range prints only the heading.
    ''' </summary>
    Private Sub PrintDocumentX_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocumentX.PrintPage
        Try
            '
            ' get the selected font
            Dim FontName As String = FontDialogX.Font.Name
            ' The size is stored in an Integer, so a fractional size from the dialog is rounded to
            ' a whole number.
            Dim FontSize As Integer = FontDialogX.Font.Size
            ' see if "Courier New" font is installed
            CourierFontExists = False
            ' Courier New is used whenever any installed family name contains it. The columns are
            ' aligned by padding with spaces, which lines up only in a fixed-width font.
            For Each FontX As FontFamily In FontFamily.Families
                Dim FontFamilyName As String
                FontFamilyName = FontX.Name
                If FontFamilyName.IndexOf("Courier New", StringComparison.CurrentCultureIgnoreCase) >= 0 Then CourierFontExists = True
            Next FontX
            ' use "Courier New" font if available .. otherwise use selected font
            Dim DrawFont As Font
            ' Courier New is always drawn at size 12; the dialog's font and size are used only
            ' when it is absent.
            If CourierFontExists = True Then
                DrawFont = New Font("Courier New", 12)
            Else
                DrawFont = New Font(FontName, FontSize)
            End If
            '
            Dim DrawFontHt As Single = DrawFont.Height + 1
            Dim BrushX As SolidBrush = New SolidBrush(Color.Black)
            Dim OneLine As String
            Dim LineX As Single
            Dim LineY As Single
            Dim PointX As PointF
            Dim LineCtr As Integer
            Dim PrintBand As String
            Dim NumWd As String
            Dim ConfWd As String
            '
            ' print the headings
            OneLine = "   Band     Mode        Worked    Confirmed"
            LineX = 0
            ' The heading sits one line height plus 10 below the top, and each later line advances
            ' by the font height plus 1.
            LineY = DrawFontHt + 10
            PointX = New PointF(LineX, LineY)
            e.Graphics.DrawString(OneLine, DrawFont, BrushX, PointX)
            ' number of lines on a page = 47
            LineCtr = 1
            '
            If PrtArrBegIndex < 0 Then GoTo PrtArrEndsRtn
            ' Indexes outside the print lines skip straight to the cleanup, leaving a page with
            ' the heading only.
            If PrtArrEndIndex > NumPrtLns - 1 Then GoTo PrtArrEndsRtn
            If PrtArrBegIndex > PrtArrEndIndex Then GoTo PrtArrEndsRtn
            '
            For Ix As Integer = PrtArrBegIndex To PrtArrEndIndex
                '
                PrintBand = ArrPrtLnBa(Ix).Trim
                ' when we encounter a different band .. skip a line .. print a blank conf value just to erase any old numbers
                If PrintBand <> PrtPrvBand Or Ix = PrtArrBegIndex Then
                    LineY = LineY + DrawFontHt
                    PointX = New PointF(LineX, LineY)
                    e.Graphics.DrawString("", DrawFont, BrushX, PointX)
                    '
                    PrtPrvBand = PrintBand
                    LineCtr = LineCtr + 1
                    '
                End If
                '
                OneLine = "   " & PrintBand
                ' Columns are fixed: three spaces and the band padded to 12, the mode padded to
                ' 24, then the worked count right-aligned in 5, ending at 29. After padding to 35,
                ' the confirmed count is right-aligned in 5, ending at 40. For 20m, CW, 12 worked
                ' and 9 confirmed, the 12 lands in positions 27 and 28 and the 9 in position 39.
                Do Until OneLine.Length >= 12
                    OneLine = OneLine & " "
                Loop
                OneLine = OneLine & ArrPrtLnMo(Ix).Trim
                Do Until OneLine.Length >= 24
                    OneLine = OneLine & " "
                Loop
                NumWd = ArrPrtLnNw(Ix).Trim
                Do Until NumWd.Length >= 5
                    NumWd = " " & NumWd
                Loop
                OneLine = OneLine & NumWd
                Do Until OneLine.Length >= 35
                    OneLine = OneLine & " "
                Loop
                ConfWd = ArrPrtLnNc(Ix).Trim
                Do Until ConfWd.Length >= 5
                    ConfWd = " " & ConfWd
                Loop
                OneLine = OneLine & ConfWd
                '
                LineY = LineY + DrawFontHt
                PointX = New PointF(LineX, LineY)
                e.Graphics.DrawString(OneLine, DrawFont, BrushX, PointX)
                LineCtr = LineCtr + 1
                ' The counter includes the heading and blank lines, so a page holds 47 counted
                ' lines. For example, items 0 to 40 with five blank lines make 1 + 5 + 41 = 47.
                ' PrtArrEndIndex then becomes 40, and the next page starts at 41.
                If LineCtr >= 47 Then
                    PrtArrEndIndex = Ix
                    Exit For
                End If
                '
            Next Ix
            '
            ' release the font and brush used for this page
PrtArrEndsRtn:
            DrawFont.Dispose()
            BrushX.Dispose()
            '
            PrintDocumentX.Dispose()
            '
        Catch ex As Exception
            Dim StackTrace As String = ex.Message.ToString
            MessageBoxText = "FormStat  ..  Print-DocumentX-PrintPage" & vbCrLf & vbCrLf &
             StackTrace
            CommonErrorAbortRoutine()
        End Try
    End Sub
    ''' <summary>
    ''' Lays out every control from the shared screen ratios. The form takes FormTop, FormLeft,
    ''' FormWidth and FormHeight, and a base font of 12, 14 or 16 is chosen. Controls are stacked
    ''' upward from a hidden bottom spacer, and right-aligned ones are placed against a hidden
    ''' right-edge label. Designer widths are multiplied by ScrWidRatio, so each call scales them
    ''' again; FormStat_Load is the caller shown.
    ''' </summary>
    Private Sub ReSizeTheForm()
        Try
            '
            Me.Top = FormTop
            Me.Left = FormLeft
            Me.Width = FormWidth
            Me.Height = FormHeight
            '
            ' base font size = 12  ..  sizes for various other screen resolutions
            Dim BaseFontScale As Single = 12.0!
            ' Both ratios must pass a threshold: 1.2 by 1.4 gives 14, because the width ratio
            ' would also need to exceed 1.33 for 16.
            If ScrWidRatio > 1.16 And ScrHtRatio > 1.16 Then BaseFontScale = 14.0!
            If ScrWidRatio > 1.33 And ScrHtRatio > 1.33 Then BaseFontScale = 16.0!
            '
            Dim RateFont As Drawing.Font = New Drawing.Font(TbDummy.Font.Name, BaseFontScale, TbDummy.Font.Style, TbDummy.Font.Unit)
            ' used for dummy column on right side
            Dim ColW As Integer = 12.0! * ScrWidRatio
            '
            Dim RightEdge As Integer
            '
            LabRtEdge.BorderStyle = BorderStyle.None
            LabRtEdge.Width = 12.0! * ScrWidRatio
            LabRtEdge.Dock = System.Windows.Forms.DockStyle.Right
            LabRtEdge.Visible = False
            ' Docking to the right moves the hidden label to the right edge. Its Left becomes the
            ' right margin for ButtonExit, ComboFilter, LabCmC and the value lists.
            RightEdge = LabRtEdge.Left
            '
            TbDummy.Font = RateFont
            ' Every button, combo and label row takes the height of the dummy text box once it has
            ' the scaled font.
            Dim RowHt As Integer = TbDummy.Height
            ' used for dummy row on bottom
            LabBot.BorderStyle = BorderStyle.None
            LabBot.Height = 16.0! * ScrHtRatio
            LabBot.Dock = System.Windows.Forms.DockStyle.Bottom
            LabBot.Visible = False
            '
            ButtonDisp.Top = LabBot.Top - RowHt
            ' The button row sits one row above the docked bottom spacer; each later row is placed
            ' above the one before it.
            ButtonDisp.Left = ColW
            ButtonDisp.Font = RateFont
            ButtonDisp.Width = ButtonDisp.Width * ScrWidRatio
            ButtonDisp.Height = RowHt
            '
            ButtonPrint.Top = ButtonDisp.Top
            ButtonPrint.Left = ButtonDisp.Left + ButtonDisp.Width + (8 * FormColSpace)
            ButtonPrint.Font = RateFont
            ButtonPrint.Width = ButtonPrint.Width * ScrWidRatio
            ButtonPrint.Height = RowHt
            '
            TbDummy.Top = ButtonDisp.Top
            TbDummy.Left = ButtonPrint.Left + ButtonPrint.Width + FormColSpace
            TbDummy.Visible = False
            '
            PbNoFocus.Top = ButtonDisp.Top
            PbNoFocus.Left = TbDummy.Left + TbDummy.Width + 2
            PbNoFocus.Visible = False
            '
            ButtonQm.Top = ButtonDisp.Top
            ButtonQm.Left = PbNoFocus.Left + PbNoFocus.Width + (8 * FormColSpace)
            ButtonQm.Font = RateFont
            ButtonQm.Width = ButtonQm.Width * ScrWidRatio
            ButtonQm.Height = RowHt
            ButtonQm.Visible = False
            '
            ButtonExit.Font = RateFont
            ButtonExit.Top = ButtonDisp.Top
            ButtonExit.Width = ButtonExit.Width * ScrWidRatio
            ButtonExit.Left = RightEdge - ButtonExit.Width
            ButtonExit.Height = RowHt
            '
            ComboAward.Top = ButtonDisp.Top - (2 * FormRowSpace) - ComboAward.Height
            ' The combo row sits two row spaces above the buttons, and the caption row one row
            ' space above the combos.
            ComboAward.Left = ButtonDisp.Left
            ComboAward.Font = RateFont
            ComboAward.Width = ComboAward.Width * ScrWidRatio
            ComboAward.Height = RowHt
            '
            ComboBand.Top = ComboAward.Top
            ComboBand.Left = ComboAward.Left + ComboAward.Width + (4 * FormColSpace)
            ComboBand.Font = RateFont
            ComboBand.Width = ComboBand.Width * ScrWidRatio
            ComboBand.Height = RowHt
            '
            ComboMode.Top = ComboAward.Top
            ComboMode.Left = ComboBand.Left + ComboBand.Width + (4 * FormColSpace)
            ComboMode.Font = RateFont
            ComboMode.Width = ComboMode.Width * ScrWidRatio
            ComboMode.Height = RowHt
            '
            ComboFilter.Font = RateFont
            ComboFilter.Top = ComboAward.Top
            ComboFilter.Width = ComboFilter.Width * ScrWidRatio
            ' ComboFilter is right-aligned against the right margin, like ButtonExit.
            ComboFilter.Left = RightEdge - ComboFilter.Width
            ComboFilter.Height = RowHt
            '
            LabAward.Top = ComboAward.Top - FormRowSpace - LabAward.Height
            LabAward.Left = ComboAward.Left
            LabAward.Font = RateFont
            LabAward.Width = ComboAward.Width - 1
            LabAward.Height = RowHt
            '
            LabBand.Top = LabAward.Top
            LabBand.Left = ComboBand.Left
            LabBand.Font = RateFont
            LabBand.Width = ComboBand.Width - 1
            LabBand.Height = RowHt
            '
            LabMode.Top = LabAward.Top
            LabMode.Left = ComboMode.Left
            LabMode.Font = RateFont
            LabMode.Width = ComboMode.Width - 1
            LabMode.Height = RowHt
            '
            LabFilter.Top = LabAward.Top
            LabFilter.Left = ComboFilter.Left
            LabFilter.Font = RateFont
            LabFilter.Width = ComboFilter.Width - 1
            LabFilter.Height = RowHt
            '
            ButtonPrint.Left = ComboBand.Left
            ' ButtonPrint moves under ComboBand once the combos are placed, and the hidden
            ' controls after it follow. ButtonQm keeps the position worked out from PbNoFocus's
            ' earlier place.
            TbDummy.Left = ButtonPrint.Left + ButtonPrint.Width + FormColSpace
            PbNoFocus.Left = TbDummy.Left + TbDummy.Width + 2
            '
            LabTotAv.Top = LabAward.Top - (2 * FormRowSpace) - LabTotAv.Height
            LabTotAv.Left = ComboAward.Left
            LabTotAv.Font = RateFont
            LabTotAv.Width = LabTotAv.Width * ScrWidRatio
            LabTotAv.Height = RowHt
            '
            LabTotAvX.Top = LabTotAv.Top
            LabTotAvX.Left = LabTotAv.Left + LabTotAv.Width + FormColSpace
            LabTotAvX.Font = RateFont
            Dim BoxRtEdge As Integer = LabAward.Left + LabAward.Width
            ' Each value label stretches from just past its caption to the right edge of the combo
            ' caption above it, so the three totals line up with the award, band and mode columns.
            LabTotAvX.Width = BoxRtEdge - LabTotAvX.Left
            LabTotAvX.Height = RowHt
            '
            LabTotWork.Top = LabTotAv.Top
            LabTotWork.Left = ComboBand.Left
            LabTotWork.Font = RateFont
            LabTotWork.Width = LabTotWork.Width * ScrWidRatio
            LabTotWork.Height = RowHt
            '
            LabTotWorkX.Top = LabTotAv.Top
            LabTotWorkX.Left = LabTotWork.Left + LabTotWork.Width + FormColSpace
            LabTotWorkX.Font = RateFont
            BoxRtEdge = LabBand.Left + LabBand.Width
            LabTotWorkX.Width = BoxRtEdge - LabTotWorkX.Left
            LabTotWorkX.Height = RowHt
            '
            LabTotConf.Top = LabTotAv.Top
            LabTotConf.Left = ComboMode.Left
            LabTotConf.Font = RateFont
            LabTotConf.Width = LabTotConf.Width * ScrWidRatio
            LabTotConf.Height = RowHt
            '
            LabTotConfX.Top = LabTotAv.Top
            LabTotConfX.Left = LabTotConf.Left + LabTotConf.Width + FormColSpace
            LabTotConfX.Font = RateFont
            BoxRtEdge = LabMode.Left + LabMode.Width
            LabTotConfX.Width = BoxRtEdge - LabTotConfX.Left
            LabTotConfX.Height = RowHt
            '
            LabCmC.Font = RateFont
            LabCmC.BorderStyle = BorderStyle.None
            LabCmC.Top = LabTotAv.Top + 1
            LabCmC.Width = LabCmC.Width * ScrWidRatio
            LabCmC.Left = RightEdge - LabCmC.Width + 5
            LabCmC.Height = RowHt
            '
            ListViewStat.Top = 12.0! * ScrHtRatio
            ListViewStat.Left = ColW
            ListViewStat.Font = RateFont
            ' ListViewStat runs from the top margin down to two row spaces above the total labels.
            ' Its top and height also set the right-hand column of captions and lists.
            ListViewStat.Height = LabTotAv.Top - (2 * FormRowSpace) - ListViewStat.Top
            ListViewStat.Width = ListViewStat.Width * ScrWidRatio
            '
            LabWorked.Top = ListViewStat.Top
            LabWorked.Left = ListViewStat.Left + ListViewStat.Width + (4 * FormColSpace)
            LabWorked.Font = RateFont
            LabWorked.Width = RightEdge - LabWorked.Left
            LabWorked.Height = RowHt
            '
            Dim ListHt As Integer = ListViewStat.Height - (2 * LabWorked.Height) - (4 * FormRowSpace)
            ' The worked and confirmed lists share the height left after two captions and four row
            ' spaces. For example, 600 - 60 - 20 = 520 gives 260 each, with 30-pixel captions and
            ' 5-pixel row spaces.
            ListHt = ListHt / 2
            '
            ListViewWork.Top = LabWorked.Top + LabWorked.Height + FormRowSpace
            ListViewWork.Left = LabWorked.Left
            ListViewWork.Font = RateFont
            ListViewWork.Width = LabWorked.Width
            ListViewWork.Height = ListHt
            '
            LabConf.Top = ListViewWork.Top + ListViewWork.Height + (2 * FormRowSpace)
            LabConf.Left = LabWorked.Left
            LabConf.Font = RateFont
            LabConf.Width = LabWorked.Width
            LabConf.Height = RowHt
            '
            ListViewConf.Top = LabConf.Top + LabConf.Height + FormRowSpace
            ListViewConf.Left = LabConf.Left
            ListViewConf.Font = RateFont
            ListViewConf.Width = LabConf.Width
            ListViewConf.Height = ListHt - 1
            '
        Catch ex As Exception
            Dim StackTrace As String = ex.Message.ToString
            MessageBoxText = "FormStat  ..  ReSize-The-Form" & vbCrLf & vbCrLf &
         StackTrace
            CommonErrorAbortRoutine()
        End Try
    End Sub
    ''' <summary>
    ''' Runs one statistics pass for the current combo choices. Both call arrays are given an upper
    ''' bound above the largest count each award can reach, because BldNumWorkNumConfArrays writes
    ''' one entry per distinct value at index NumCallValueElems. The display step runs only when at
    ''' least one mode was recorded, that is, when at least one record qualified.
    ''' </summary>
    Private Sub ButtonDisp_Click(sender As System.Object, e As System.EventArgs) Handles ButtonDisp.Click
        Try
            '
            '  resize arrays for new action
            If AwardIndex < 0 Or AwardIndex > 12 Then Throw New System.Exception
            '
            If AwardIndex = 0 Then ReDim ArrCallValue(99999)
            ' ReDim discards the previous contents. An award outside 0 to 12 has already thrown
            ' above, so exactly one of these lines applies.
            If AwardIndex = 1 Then ReDim ArrCallValue(100)
            If AwardIndex = 2 Then ReDim ArrCallValue(11000)
            If AwardIndex = 3 Then ReDim ArrCallValue(10)
            If AwardIndex = 4 Then ReDim ArrCallValue(3200)
            If AwardIndex = 5 Then ReDim ArrCallValue(400)
            If AwardIndex = 6 Then ReDim ArrCallValue(50)
            If AwardIndex = 7 Then ReDim ArrCallValue(99999)
            If AwardIndex = 8 Then ReDim ArrCallValue(33000)
            If AwardIndex = 9 Then ReDim ArrCallValue(1200)
            If AwardIndex = 10 Then ReDim ArrCallValue(100)
            If AwardIndex = 11 Then ReDim ArrCallValue(99999)
            If AwardIndex = 12 Then ReDim ArrCallValue(60)
            '
            If AwardIndex = 0 Then ReDim ArrConfCallValue(99999)
            If AwardIndex = 1 Then ReDim ArrConfCallValue(100)
            If AwardIndex = 2 Then ReDim ArrConfCallValue(11000)
            If AwardIndex = 3 Then ReDim ArrConfCallValue(10)
            If AwardIndex = 4 Then ReDim ArrConfCallValue(3200)
            If AwardIndex = 5 Then ReDim ArrConfCallValue(400)
            If AwardIndex = 6 Then ReDim ArrConfCallValue(50)
            If AwardIndex = 7 Then ReDim ArrConfCallValue(99999)
            If AwardIndex = 8 Then ReDim ArrConfCallValue(33000)
            If AwardIndex = 9 Then ReDim ArrConfCallValue(1200)
            If AwardIndex = 10 Then ReDim ArrConfCallValue(100)
            If AwardIndex = 11 Then ReDim ArrConfCallValue(99999)
            If AwardIndex = 12 Then ReDim ArrConfCallValue(60)
            '
            ButtonDisp.Enabled = False
            ' Both buttons stay disabled during the run. Display is re-enabled below, and printing
            ' is re-enabled by DisplayStatistics.
            ButtonPrint.Enabled = False

            BldNumWorkNumConfArrays()

            ' With no qualifying record NumModeElems stays 0, so the grid stays empty and the
            ' totals keep the 0 set during the reset.
            If NumModeElems >= 1 Then DisplayStatistics()
            '
            ButtonDisp.Enabled = True
            ' The help button that explains the totals appears after the first run.
            ButtonQm.Visible = True
            '
        Catch ex As Exception
            Dim StackTrace As String = ex.Message.ToString
            MessageBoxText = "FormStat  ..  Button-Disp-Click" & vbCrLf & vbCrLf &
         StackTrace
            CommonErrorAbortRoutine()
        End Try
    End Sub
    Private Sub ButtonExit_Click(sender As System.Object, e As System.EventArgs) Handles ButtonExit.Click
        Try
            '
            ReturningToFormMmFrom = "Statistics"
            ' ReturningToFormMmFrom is set to Statistics before ReturningFromAnotherForm is
            ' called. This form is hidden rather than closed, so its fields remain for the next
            ' visit.
            FormMm.Show()
            Me.Hide()
            FormMm.ReturningFromAnotherForm()
            '
        Catch ex As Exception
            Dim StackTrace As String = ex.Message.ToString
            MessageBoxText = "FormStat  ..  Button-Exit-Click" & vbCrLf & vbCrLf &
         StackTrace
            CommonErrorAbortRoutine()
        End Try
    End Sub
    ''' <summary>
    ''' Prints the print lines by calling Print repeatedly. Each call raises PrintPage for the
    ''' current PrtArr range, and the next range starts after the PrtArrEndIndex left by that page.
    ''' The first range spans 48 lines and each later one 47 more, capped at the last line. The page
    ''' handler cuts a range short when blank lines fill the page. Example: with 60 lines and a
    ''' first page ending at 40, the second range is 41 to 59, and the loop ends when that page
    ''' reaches 59.
    ''' </summary>
    Private Sub ButtonPrint_Click(sender As System.Object, e As System.EventArgs) Handles ButtonPrint.Click
        Try
            '
            If NumPrtLns < 1 Then Return
            '
            PrtPrvBand = ""
            PrtArrBegIndex = 0
            PrtArrEndIndex = 47
            If PrtArrEndIndex > NumPrtLns - 1 Then PrtArrEndIndex = NumPrtLns - 1
Print_Next_Set:
            PrintDocumentX.Print()
            If PrtArrEndIndex >= NumPrtLns - 1 Then Return
            PrtArrBegIndex = PrtArrEndIndex + 1
            PrtArrEndIndex += 47
            If PrtArrEndIndex > NumPrtLns - 1 Then PrtArrEndIndex = NumPrtLns - 1
            GoTo Print_Next_Set
            '
        Catch ex As Exception
            Dim StackTrace As String = ex.Message.ToString
            MessageBoxText = "FormStat  ..  Button-Print-Click" & vbCrLf & vbCrLf &
         StackTrace
            CommonErrorAbortRoutine()
        End Try
    End Sub
    ''' <summary>
    ''' Shows a note explaining that total cells count distinct values, so they need not equal the
    ''' sum of their row or column.
    ''' </summary>
    Private Sub ButtonQm_Click(sender As System.Object, e As System.EventArgs) Handles ButtonQm.Click
        '
        Dim NewText As String
        Dim QmTitle As String = "   Why don't the (Totals) look right ?"
        NewText = "The  (Total)  values represent the number of " &
                   "different items worked .. such as the number " &
                   "of states worked." & vbCrLf & vbCrLf &
                  "They probably won't equal the sum of the values " &
                   "in that row or column." & vbCrLf & vbCrLf &
                  "For example:  if you work the same state on 3 " &
                   "different (phone) bands .. then the sum of the " &
                   "values in the (phone) column will be 3 .. but " &
                   "the (Total) is 1."
        MessageBoxText = NewText
        MessageBoxTitleBar = QmTitle
        DispWarningOrNoteDialogBox("f", "N", "N", MessageBoxTitleBar,
                     False, False, "ok")
        '
    End Sub
    ''' <summary>
    ''' Stores the list position. ButtonDisp_Click and DisplayStatistics branch on it, so ComboAward
    ''' items 0 to 12 must stay in the order of the award cases.
    ''' </summary>
    Private Sub ComboAward_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles ComboAward.SelectedIndexChanged
        '
        AwardIndex = ComboAward.SelectedIndex
        '
    End Sub
    ''' <summary>
    ''' BldNumWorkNumConfArrays compares this text with any band and with each record's long band
    ''' name.
    ''' </summary>
    Private Sub ComboBand_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles ComboBand.SelectedIndexChanged
        '
        AwardBand = ComboBand.Text.ToString.Trim
    End Sub
    ''' <summary>
    ''' Keyword substrings of this text choose which Y flags a record needs, and no filters turns
    ''' every check off.
    ''' </summary>
    Private Sub ComboFilter_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles ComboFilter.SelectedIndexChanged
        '
        AwardFilter = ComboFilter.Text.ToString.Trim
    End Sub
    ''' <summary>
    ''' BldNumWorkNumConfArrays compares this text with any mode, or else directly with each
    ''' record's QsoMode.
    ''' </summary>
    Private Sub ComboMode_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles ComboMode.SelectedIndexChanged
        '
        AwardMode = ComboMode.Text.ToString.Trim
    End Sub
    ''' <summary>
    ''' Enter moves focus to the next control in tab order, and the key press is suppressed so the
    ''' focused control does not receive it.
    ''' </summary>
    Private Sub FormStat_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Try
            If e.KeyCode = Keys.Enter Then
                Me.SelectNextControl(Me.ActiveControl, True, True, True, True)
                e.SuppressKeyPress = True
            End If
            '
            '
        Catch ex As Exception
            Dim StackTrace As String = ex.Message.ToString
            MessageBoxText = "FormStat  ..  Form-KeyDown" & vbCrLf & vbCrLf &
         StackTrace
            CommonErrorAbortRoutine()
        End Try
    End Sub
    ''' <summary>
    ''' Lays out the form and selects the award at index 12. Fills the band and mode combos with any
    ''' band or any mode first, then the log's bands and modes. Picks defaults from the log
    ''' settings. AwardIndex, AwardBand, AwardMode and AwardFilter are set directly from the combos,
    ''' so the first display needs no user choice. A default that cannot be found throws and aborts
    ''' through CommonErrorAbortRoutine.
    ''' </summary>
    Private Sub FormStat_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Try
            '
            Dim Common_Index, Common_Index1 As Integer
            Dim Common_Item As String
            Dim Common_Value As String
            '
            FormLoading = True
            '
            SkipComboBoxRoutine = ""
            '
            ReSizeTheForm()
            '
            Me.Text = TitleBarCaption
            '
            AwardIndex = 12
            ' Setting SelectedIndex also raises ComboAward_SelectedIndexChanged, which stores the
            ' same index again.
            ComboAward.SelectedIndex = 12
            AwardType = ComboAward.Text.ToString.Trim
            '
            ComboBand.Items.Clear()
            Common_Item = "any band"
            ComboBand.Items.Add(Common_Item)
            For Common_Index = 0 To NumberOfBands - 1
                Common_Item = ArrBandsLong(Common_Index).Trim
                ComboBand.Items.Add(Common_Item)
            Next Common_Index
            If LogDefMmTotsByBand = "B" Or LogDefMmTotsByBand = "C" Then
                Common_Index1 = 0
                Common_Value = ""
                ConvertBandIndexToBand("BtoBi", DefBand, Common_Index1,
                             Common_Value, 0)
                If Common_Index1 < 0 Or Common_Index1 >= NumberOfBands Then GoTo FormModeLoadRtnErr
                ' The combo index is one more than the band index because any band occupies
                ' position 0. The index read back from ConvertBandIndexToBand for DefBand must lie
                ' between 0 and NumberOfBands-1, or the load aborts.
                ComboBand.SelectedIndex = Common_Index1 + 1
            Else
                ComboBand.SelectedIndex = 0
            End If
            AwardBand = ComboBand.Text.ToString.Trim
            '
            ComboMode.Items.Clear()
            Common_Item = "any mode"
            ComboMode.Items.Add(Common_Item)
            For Common_Index = 0 To NumberOfModes - 1
                Common_Item = ArrModes(Common_Index).Trim
                ComboMode.Items.Add(Common_Item)
            Next Common_Index
            If LogDefMmTotsByBand = "M" Or LogDefMmTotsByBand = "C" Then
                If DefMode.Length < 2 Then GoTo FormModeLoadRtnErr
                Common_Item = DefMode
                ' FindString matches the start of an item without regard to case, and the first
                ' mode that begins with DefMode is selected. DefMode must have at least two
                ' characters.
                Common_Index1 = ComboMode.FindString(Common_Item)
                If Common_Index1 < 0 Then GoTo FormModeLoadRtnErr
                ComboMode.SelectedIndex = Common_Index1
            Else
                ComboMode.SelectedIndex = 0
            End If
            AwardMode = ComboMode.Text.ToString.Trim
            '
            If LogDefMmTotsByWorC = "C" Then
                Common_Item = "confirmed contacts only"
                ' This text contains the confirmed keyword, so this default limits runs to
                ' confirmed records. It must exist among the designer items, or the load aborts.
                Common_Index1 = ComboFilter.FindString(Common_Item)
                If Common_Index1 < 0 Then GoTo FormModeLoadRtnErr
                ComboFilter.SelectedIndex = Common_Index1
            Else
                ComboFilter.SelectedIndex = 0
            End If
            AwardFilter = ComboFilter.Text.ToString.Trim
            '
            FormLoading = False
            ButtonPrint.Enabled = False
            '
            ReturningToFormMmFrom = "Statistics"
            PbNoFocus.BorderStyle = BorderStyle.None
            PbNoFocus.Select()
            GoTo LoadStatRtnExit
            '
FormModeLoadRtnErr:
            Throw New System.Exception
            '
LoadStatRtnExit:
            Return
            '
        Catch ex As Exception
            Dim StackTrace As String = ex.Message.ToString
            MessageBoxText = "FormStat  ..  Form-Load" & vbCrLf & vbCrLf &
         StackTrace
            CommonErrorAbortRoutine()
        End Try
    End Sub
    ''' <summary>
    ''' Clicking the same column again sorts it descending and resets LastColSorted to -1, so a
    ''' third click sorts ascending again; any other column sorts ascending. Assigning
    ''' ListViewItemSorter sorts the list at once, with MyOwnListViewColSort comparing the column as
    ''' strings.
    ''' </summary>
    Private Sub ListViewConf_ColumnClick(sender As Object, e As System.Windows.Forms.ColumnClickEventArgs) Handles ListViewConf.ColumnClick
        Try
            Dim SortMethod As SortOrder
            Dim ColNum As Integer
            '
            ColNum = e.Column
            ' Lists with fewer than two items are left unsorted, and LastColSorted is not changed.
            If ListViewConf.Items.Count < 2 Then Return
            If ColNum = LastColSorted Then
                SortMethod = System.Windows.Forms.SortOrder.Descending
                LastColSorted = -1
            Else
                SortMethod = System.Windows.Forms.SortOrder.Ascending
                LastColSorted = ColNum
            End If
            ListViewConf.ListViewItemSorter = New MyOwnListViewColSort(ColNum, "string", SortMethod)
            '
        Catch ex As Exception
            Dim StackTrace As String = ex.Message.ToString
            MessageBoxText = "FormStat  ..  ListViewConf-Column-Click" & vbCrLf & vbCrLf &
         StackTrace
            CommonErrorAbortRoutine()
        End Try

    End Sub
    ''' <summary>
    ''' Uses the same toggle as the confirmed list and the same LastColSorted. Clicking a column
    ''' number in one list and then the same number in the other therefore sorts the second one
    ''' descending.
    ''' </summary>
    Private Sub ListViewWork_ColumnClick(sender As Object, e As System.Windows.Forms.ColumnClickEventArgs) Handles ListViewWork.ColumnClick
        Try
            Dim SortMethod As SortOrder
            Dim ColNum As Integer
            '
            ColNum = e.Column
            If ListViewWork.Items.Count < 2 Then Return
            If ColNum = LastColSorted Then
                SortMethod = System.Windows.Forms.SortOrder.Descending
                LastColSorted = -1
            Else
                SortMethod = System.Windows.Forms.SortOrder.Ascending
                LastColSorted = ColNum
            End If
            ' String
            ListViewWork.ListViewItemSorter = New MyOwnListViewColSort(ColNum, "string", SortMethod)
            '
        Catch ex As Exception
            Dim StackTrace As String = ex.Message.ToString
            MessageBoxText = "FormStat  ..  ListViewWork-Column-Click" & vbCrLf & vbCrLf &
         StackTrace
            CommonErrorAbortRoutine()
        End Try
    End Sub
End Class
