' Rebuilds and shows the multi-multi multiplier tallies (states, DXCC countries, ITU and CQ zones,
' grids, counties, ARRL sections, prefixes, continents, QSOs, VE provinces, islands) from the open
' log database, then checks the current entry against them. ReCalcWasDxccTotals clears the shared
' Arr*Worked arrays and Num* counters, refills them from every qualifying HamLogTable row and
' writes the counts to the Lab*X labels. ReDoTotalBoxes reads those same arrays to decide, for the
' station now being entered, whether each field is already worked or is a new "+" need. It only
' gives correct answers after the arrays have been filled. RemoveBadCharsFromRqbRec is a separate
' string cleaner. Option Compare Text makes every "=" and Like test in this file case-insensitive.
Option Compare Text

Imports System.Data.OleDb

Partial Public Class FormMm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Receives the index written by IndexOfRowXinArrayX or Array.IndexOf in ReDoTotalBoxes; a
    ''' negative value means the candidate is not yet in the array.
    ''' </summary>
    Private Ix% '  a utility variable

    ''' <summary>
    ''' Works in three stages: it zeroes each counter and blanks each array, streams every log row
    ''' through a band/mode/confirmed filter, and appends each new value at the slot given by its
    ''' counter. Only then does it push the counters to the labels.
    ''' </summary>
    Private Sub ReCalcWasDxccTotals()
        ' ReCalculate Was and Dxcc total,plus worked status arrays for mults counted in multi-multi logs.

        ' This routine does the same thing as the corresponding section in "ComputeContestStats", but it's here
        '    so it can be done after default changes or any other time desired.

        Dim DxCounter%
        ' "Y" or "N" flag that decides whether the current row counts toward the totals at all.
        Dim ScanWasState$
        Dim RowIx%

        ' General scratch string, reused in turn for the confirmed flag, the state lookup key,
        ' zone text and the state+county key.
        Dim RecFreq$
        ' Holds "W" (worked) or "C" (confirmed) for the row, and is later reused as the
        ' tilde-wrapped island lookup key.
        Dim PrevQso$
        Dim RecFreqBand$
        Dim RecStateAbbrev$
        Dim RecDxccCntryAbbrev$
        Dim RecGrid$
        Dim RecCountyName$
        Dim RecArrlSectionAbbrev$
        Dim RecWpxPrefix$
        Dim RecContinentAbbrev$, RecMode$
        Dim RecDxccPfx$

        Dim TmpItuZone%, TmpCqWazZone%

        Try

            ' Each counter is both the number of distinct entries and the index of the next free
            ' slot in its array, so it must start at zero with the array blanked.
            NumStatesWorked% = 0  '  0 thru 60
            NumCountriesWorked% = 0 '  0 thru 499
            NumItuZonesWorked% = 0 '  0 thru 99 (we assume there will never be more than 99 zones)
            NumCqWazZonesWorked% = 0 '  0 thru 40
            NumGridsWorked% = 0 '  0 thru 999
            NumCountiesWorked% = 0 '  0 thru 5500
            NumArrlSectionsWorked% = 0 '  0 thru 99  (there are about 85 arrl sections)
            NumPrefixesWorked% = 0 '  0 thru 2999 (there are about 1000 call areas)
            NumContinentsWorked% = 0 '  0 thru 7
            NumQsosWorked% = 0 '  0 thru big
            NumVeProvsWorked% = 0 '  0 thru 20
            NumIslandsWorked% = 0 '  0 thru 499 (there are about 300 dxcc islands)

            '  Initialize the arrays...
            For DxCounter% = 0 To 3499
                ' The loop runs up to the largest range being cleared, and each test stops
                ' clearing once that array's own range ends. Blanking matters because the lookups
                ' scan the arrays, so leftovers from an earlier run would look already worked.
                If DxCounter% < 60 Then ArrStatesWorked(DxCounter%) = ""
                If DxCounter% < 500 Then ArrCountriesWorked(DxCounter%) = ""
                ' Zone arrays use 0 as the empty marker; zone 0 is never recorded below, so an
                ' empty slot can't match a real zone.
                If DxCounter% < 100 Then ArrItuZonesWorked(DxCounter%) = 0
                If DxCounter% < 60 Then ArrCqWazZonesWorked(DxCounter%) = 0
                If DxCounter% < 1000 Then ArrGridsWorked(DxCounter%) = ""
                If DxCounter% < 3500 Then ArrCountiesWorked(DxCounter%) = ""
                If DxCounter% < 100 Then ArrArrlSectionsWorked(DxCounter%) = ""
                If DxCounter% < 2500 Then ArrPrefixesWorked(DxCounter%) = ""
                If DxCounter% < 10 Then ArrContinentsWorked(DxCounter%) = ""
                If DxCounter% < 15 Then ArrVeProvsWorked(DxCounter%) = ""
                If DxCounter% < 500 Then ArrIslandsWorked(DxCounter%) = ""
            Next

            ' Band setting: "N" counts every row, "B" only DefBand, "M" only DefMode, "C" both.
            ' Setting "C" in the second value further limits counting to confirmed QSOs.
            Dim TotDefMmTotsByBand$ = LogDefMmTotsByBand
            Dim TotDefMmTotsByWorC$ = LogDefMmTotsByWorC

            Dim MyConnection As OleDbConnection
            ' Opens the current log file through the Jet 4.0 OLE DB provider.
            Dim SqlStmt As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & FullNameOfCurrentLogOpen
            MyConnection = New OleDbConnection(SqlStmt)

            MyConnection.Open()

            '  Read each qso record and accumulate
            SqlString = "SELECT * FROM HamLogTable"

            Dim MyCommand As New OleDbCommand(SqlString, MyConnection)
            Dim MyDataReader As OleDbDataReader = MyCommand.ExecuteReader
            FoundDbRecords = False
            If MyDataReader.HasRows Then FoundDbRecords = True
            ' An empty table skips the loop but still closes the reader and connection and shows
            ' zero in every label.
            If Not FoundDbRecords Then GoTo L11

            Do While MyDataReader.Read()

                RecFreqBand = MyDataReader("QsoBand").ToString.Trim
                RecMode = MyDataReader("QsoMode").ToString.Trim
                PrevQso = "W"
                RecFreq = MyDataReader("QsoConfirmedYn").ToString.Trim
                If RecFreq = "Y" Then PrevQso = "C"
                ScanWasState = "N"
                If TotDefMmTotsByBand = "N" Then ScanWasState = "Y"
                If TotDefMmTotsByBand = "B" And RecFreqBand = DefBand Then ScanWasState = "Y"
                If TotDefMmTotsByBand = "M" And RecMode = DefMode Then ScanWasState = "Y"
                If TotDefMmTotsByBand = "C" And RecFreqBand = DefBand And RecMode = DefMode Then ScanWasState = "Y"
                If ScanWasState = "Y" And TotDefMmTotsByWorC = "C" And PrevQso <> "C" Then ScanWasState = "N"
                If ScanWasState = "N" Then Continue Do

                '  Record the one state worked at each location from rqb records.
                RecStateAbbrev = MyDataReader("StateCodeXmtrLoc").ToString.ToUpper.Trim
                ' Only two-letter codes go on; the same length test at L5 also decides whether
                ' counties are recorded.
                If RecStateAbbrev.Length <> 2 Then GoTo L1
                ' DC is counted as MD, both here and in ReDoTotalBoxes.
                If RecStateAbbrev = "DC" Then RecStateAbbrev = "MD"
                RecFreq = RecStateAbbrev & "~"
                If RecFreq = "~" Then RecFreq = "**~"
                ' The "~" suffix makes "VA" look for "VA~" in the WasStates list. A two-letter
                ' code that is not in the list skips the state count, but it is still used for the
                ' county key.
                If WasStates.IndexOf(RecFreq) < 0 Then GoTo L1
                IndexOfRowXinArrayX(ArrStatesWorked, RecStateAbbrev, RowIx)
                If RowIx >= 0 Then GoTo L1
                ' Append at the counter position, then advance the counter.
                ArrStatesWorked(NumStatesWorked) = RecStateAbbrev
                NumStatesWorked += 1

                '  Record the one dxcc country worked at the xmtr location from rqb records.
L1:             RecDxccCntryAbbrev = MyDataReader("DxccPrefixXmtrLoc").ToString.ToUpper.Trim
                If RecDxccCntryAbbrev.Length < 1 Then GoTo L2
                ' Because of Option Compare Text, this also matches the upper-cased "UNKNOWN".
                If RecDxccCntryAbbrev = "Unknown" Then GoTo L2
                IndexOfRowXinArrayX(ArrCountriesWorked, RecDxccCntryAbbrev, RowIx)
                If RowIx >= 0 Then GoTo L2
                ArrCountriesWorked(NumCountriesWorked) = RecDxccCntryAbbrev
                NumCountriesWorked += 1

                '  Record the one itu zone worked at the xmtr location from rqb records.
L2:             RecFreq = MyDataReader("ItuZoneXmtrLoc").ToString.Trim
                If RecFreq = "" Then GoTo L3
                ' CInt throws on non-numeric text, which ends the whole recalculation in the Catch
                ' block.
                TmpItuZone = CInt(RecFreq)
                If TmpItuZone = 0 Then GoTo L3
                RowIx = Array.IndexOf(ArrItuZonesWorked, TmpItuZone)
                If RowIx >= 0 Then GoTo L3
                ArrItuZonesWorked(NumItuZonesWorked) = TmpItuZone
                NumItuZonesWorked += 1

                '  Record the one cq-wazzone # worked at the xmtr location from rqb records.
L3:             RecFreq = MyDataReader("CqWazZoneXmtrLoc").ToString.Trim
                If RecFreq = "" Then GoTo L4
                TmpCqWazZone = CInt(RecFreq)
                If TmpCqWazZone = 0 Then GoTo L4
                RowIx = Array.IndexOf(ArrCqWazZonesWorked, TmpCqWazZone)
                If RowIx >= 0 Then GoTo L4
                ArrCqWazZonesWorked(NumCqWazZonesWorked) = TmpCqWazZone
                NumCqWazZonesWorked += 1

                '  Record the one grid square worked at the xmtr location from rqb records.
L4:             RecGrid = MyDataReader("GridXmtrLoc").ToString.ToUpper.Trim
                If RecGrid.Length < 4 Then GoTo L5
                ' Longer locators are cut to the four-character square, e.g. "FM18LV" becomes
                ' "FM18".
                If RecGrid.Length > 4 Then RecGrid = RecGrid.Substring(0, 4)
                IndexOfRowXinArrayX(ArrGridsWorked, RecGrid, RowIx)
                If RowIx >= 0 Then GoTo L5
                ArrGridsWorked(NumGridsWorked) = RecGrid
                NumGridsWorked += 1

                '  Record the one county name worked at the xmtr location from rqb records.
L5:             If RecStateAbbrev.Length <> 2 Then GoTo L6
                RecCountyName = MyDataReader("CountyXmtrLoc").ToString.Trim
                If RecCountyName.Length < 2 Then GoTo L6
                ' County names are capped at 16 characters before the state prefix is added, so
                ' the key is at most 18 characters and matches the cap used in ReDoTotalBoxes.
                If RecCountyName.Length > 16 Then RecCountyName = RecCountyName.Substring(0, 16)
                RecFreq = RecStateAbbrev & RecCountyName  '  create complete county name, e.g. "VAFairfax"
                IndexOfRowXinArrayX(ArrCountiesWorked, RecFreq, RowIx)
                If RowIx >= 0 Then GoTo L6
                ArrCountiesWorked(NumCountiesWorked) = RecFreq
                NumCountiesWorked += 1

                '  Record the one arrl section worked at the xmtr location from rqb records.
L6:             RecArrlSectionAbbrev = MyDataReader("ArrlSectCodeXmtrLoc").ToString.ToUpper.Trim
                If RecArrlSectionAbbrev.Length < 2 Then GoTo L7
                ' "DX" is the non-section value and is not counted as a section.
                If RecArrlSectionAbbrev = "DX" Then GoTo L7
                IndexOfRowXinArrayX(ArrArrlSectionsWorked, RecArrlSectionAbbrev, RowIx)
                If RowIx >= 0 Then GoTo L7
                ArrArrlSectionsWorked(NumArrlSectionsWorked) = RecArrlSectionAbbrev
                NumArrlSectionsWorked += 1

                '  Record the one callsign prefix worked from rqb records.
L7:             RecWpxPrefix = MyDataReader("WpxPrefixXmtrLoc").ToString.ToUpper.Trim
                If RecWpxPrefix.Length < 1 Then GoTo L8
                IndexOfRowXinArrayX(ArrPrefixesWorked, RecWpxPrefix, RowIx)
                If RowIx >= 0 Then GoTo L8
                ArrPrefixesWorked(NumPrefixesWorked) = RecWpxPrefix
                NumPrefixesWorked += 1

                '  Record the one continent worked indicated at the xmtr location from rqb records.
L8:             RecContinentAbbrev = MyDataReader("ContinentXmtrLoc").ToString.Trim
                If RecContinentAbbrev.Length < 1 Then GoTo L9
                If RecContinentAbbrev = "Unknown" Then GoTo L9
                IndexOfRowXinArrayX(ArrContinentsWorked, RecContinentAbbrev, RowIx)
                If RowIx >= 0 Then GoTo L9
                ArrContinentsWorked(NumContinentsWorked) = RecContinentAbbrev
                NumContinentsWorked += 1

                '  Record the number of qsos, whether duplicate or not.
L9:             NumQsosWorked += 1

                '  Record the provinces worked.
                RecStateAbbrev = MyDataReader("StateCodeXmtrLoc").ToString.ToUpper.Trim
                If RecStateAbbrev.Length <> 2 Then GoTo L10
                RecFreq = RecStateAbbrev & "~"
                If RecFreq = "~" Then RecFreq = "**~"
                RowIx = VeStates.IndexOf(RecFreq)
                If RowIx < 0 Then GoTo L10
                IndexOfRowXinArrayX(ArrVeProvsWorked, RecStateAbbrev, RowIx)
                If RowIx >= 0 Then GoTo L10
                ArrVeProvsWorked(NumVeProvsWorked) = RecStateAbbrev
                NumVeProvsWorked += 1

                '  Record the  islands worked
L10:            RecDxccPfx = MyDataReader("DxccPrefixXmtrLoc").ToString.ToUpper.Trim
                If RecDxccPfx.Length < 1 Then Continue Do
                ' Wrapping in tildes means a prefix P matches only the whole entry "~P~" in
                ' DxIslands, not part of a longer prefix.
                PrevQso = "~" & RecDxccPfx & "~"
                RowIx = DxIslands.IndexOf(PrevQso)
                If RowIx < 0 Then Continue Do '   not a dxcc island
                IndexOfRowXinArrayX(ArrIslandsWorked, RecDxccPfx, RowIx)
                If RowIx >= 0 Then Continue Do
                ArrIslandsWorked(NumIslandsWorked) = RecDxccPfx
                NumIslandsWorked += 1

            Loop

' The reader is closed before its connection is closed and disposed.
L11:        If Not MyDataReader.IsClosed Then MyDataReader.Close()

            MyConnection.Close()
            MyConnection.Dispose()

            ' Refresh repaints each label at once rather than waiting for the message loop.
            LabWasX.Text = NumStatesWorked.ToString.Trim
            LabWasX.Refresh()

            LabDxccX.Text = NumCountriesWorked.ToString.Trim
            LabDxccX.Refresh()

            LabItuX.Text = NumItuZonesWorked.ToString.Trim
            LabItuX.Refresh()

            LabWazX.Text = NumCqWazZonesWorked.ToString.Trim
            LabWazX.Refresh()

            LabGridX.Text = NumGridsWorked.ToString.Trim
            LabGridX.Refresh()

            LabCountyX.Text = NumCountiesWorked.ToString.Trim
            LabCountyX.Refresh()

            LabArrlX.Text = NumArrlSectionsWorked.ToString.Trim
            LabArrlX.Refresh()

            LabWpxX.Text = NumPrefixesWorked.ToString.Trim
            LabWpxX.Refresh()

            LabWacX.Text = NumContinentsWorked.ToString.Trim
            LabWacX.Refresh()

            LabQsosX.Text = NumQsosWorked.ToString.Trim
            LabQsosX.Refresh()

        Catch ex As Exception
            Dim exs As String = ex.Message.ToString
            ' Names the routine in the message shown by CommonErrorAbortRoutine.
            MessageBoxText = "FormMm  ..  ReCalc-Was-Dxcc-Totals" & vbCrLf & vbCrLf & exs
            CommonErrorAbortRoutine()
        End Try
    End Sub

    ''' <summary>
    ''' Checks the fields of the entry being logged (StateCodeXmtrLoc, DxccPrefixXmtrLoc and so on)
    ''' against the worked arrays. Each label shows the current count if the value is already
    ''' worked, or "+" if it is new. A new value also sets DupOrNeed to "Need", which this routine
    ''' sets but never clears.
    ''' </summary>
    Private Sub ReDoTotalBoxes()

        Dim ScratchPadInt%

        Try

            '  Display rig updates rqb record "DupOrNeed" field of "need" plus corresponding labxxx box text "+".

            '  display new worked state total count
            Dim TmpCand$ = StateCodeXmtrLoc.ToUpper
            ' A missing or malformed state skips only the state check; later checks still run.
            If TmpCand.Length <> 2 Then GoTo L0
            If TmpCand = "DC" Then TmpCand = "MD"
            IndexOfRowXinArrayX(ArrStatesWorked, TmpCand, Ix)
            If Ix >= 0 Then
                LabWasX.Text = NumStatesWorked.ToString()
            Else
                LabWasX.Text = "+"
                DupOrNeed = "Need"
            End If

            '  display new worked country count
L0:         TmpCand = DxccPrefixXmtrLoc.ToUpper()
            ' Under Option Compare Text this matches "Unknown" in any letter case.
            If TmpCand = "" Or TmpCand = "UNKNOWN" Then GoTo L1
            IndexOfRowXinArrayX(ArrCountriesWorked, TmpCand, Ix)
            If Ix >= 0 Then
                LabDxccX.Text = NumCountriesWorked.ToString()
            Else
                LabDxccX.Text = "+"
                DupOrNeed = "Need"
            End If

            '  display new worked itu zone count
L1:         If ItuZoneXmtrLoc = "" Or ItuZoneXmtrLoc = "0" Then GoTo L2
            ScratchPadInt = CInt(ItuZoneXmtrLoc)
            If ScratchPadInt = 0 Then GoTo L2
            Ix = Array.IndexOf(ArrItuZonesWorked, ScratchPadInt)
            If Ix >= 0 Then
                LabItuX.Text = NumItuZonesWorked.ToString()
            Else
                LabItuX.Text = "+"
                DupOrNeed = "Need"
            End If

            '  display new cq-wazzones count
L2:         If CqWazZoneXmtrLoc = "" Or CqWazZoneXmtrLoc = "0" Then GoTo L3
            ScratchPadInt = CInt(CqWazZoneXmtrLoc)
            If ScratchPadInt = 0 Then GoTo L3
            Ix = Array.IndexOf(ArrCqWazZonesWorked, ScratchPadInt)
            If Ix >= 0 Then
                LabWazX.Text = NumCqWazZonesWorked.ToString()
            Else
                LabWazX.Text = "+"
                DupOrNeed = "Need"
            End If

            '  display new grid square count
L3:         TmpCand = GridXmtrLoc.ToUpper()
            ' Only locators of four to six characters are checked; shorter or longer ones leave
            ' the grid label unchanged.
            If (TmpCand.Length < 4) Or (TmpCand.Length > 6) Then GoTo L4
            If TmpCand.Length > 4 Then TmpCand = GridXmtrLoc.Substring(0, 4)
            IndexOfRowXinArrayX(ArrGridsWorked, TmpCand, Ix)
            If Ix >= 0 Then
                LabGridX.Text = NumGridsWorked.ToString()
            Else
                LabGridX.Text = "+"
                DupOrNeed = "Need"
            End If

            '  display new county count
L4:         TmpCand = StateCodeXmtrLoc.ToUpper()
            If TmpCand.Length <> 2 Then GoTo L5
            If TmpCand = "DC" Then TmpCand = "MD"
            Dim CountyScratchPad$ = CountyXmtrLoc.Trim
            If CountyScratchPad.Length > 16 Then CountyScratchPad = CountyScratchPad.Substring(0, 16)
            CountyScratchPad = TmpCand & CountyScratchPad
            ' The key is the two-letter state plus the county, so the county needs at least three
            ' characters here, e.g. "VA" & "Ab" (length 4) is skipped.
            If CountyScratchPad.Length < 5 Then GoTo L5
            IndexOfRowXinArrayX(ArrCountiesWorked, CountyScratchPad, Ix)
            If Ix >= 0 Then
                LabCountyX.Text = NumCountiesWorked.ToString
            Else
                LabCountyX.Text = "+"
                DupOrNeed = "Need"
            End If

            '  display new arrl section count
L5:         TmpCand = ArrlSectCodeXmtrLoc.ToUpper()
            If TmpCand.Length < 2 Then GoTo L6
            IndexOfRowXinArrayX(ArrArrlSectionsWorked, TmpCand, Ix)
            If Ix >= 0 Then
                LabArrlX.Text = NumArrlSectionsWorked.ToString()
            Else
                LabArrlX.Text = "+"
                DupOrNeed = "Need"
            End If


            '  display new wpx count
L6:         '  cannot compute with any scheme -- no action


            '  display new continent count
            TmpCand = ContinentXmtrLoc
            ' ContinentXmtrLoc is not upper-cased, but Option Compare Text makes "UNKNOWN" match
            ' any letter case.
            If TmpCand = "" Or TmpCand = "UNKNOWN" Then GoTo L8
            IndexOfRowXinArrayX(ArrContinentsWorked, TmpCand, Ix)
            If Ix >= 0 Then
                LabWacX.Text = NumContinentsWorked.ToString()
            Else
                LabWacX.Text = "+"
                DupOrNeed = "Need"
            End If

' The need label is only shown here; hiding it again is left to other code.
L8:         If DupOrNeed = "Need" Then
                LabDup.Text = "+ need"
                LabDup.Visible = True
            End If


        Catch ex As Exception
            Dim exs As String = ex.Message.ToString
            MessageBoxText = "FormMm  ..  Disp-Dup-Or-Need-Box" & vbCrLf & vbCrLf & exs
            CommonErrorAbortRoutine()
        End Try

    End Sub

    ''' <summary>
    ''' Cleans the string in place through ByRef. Permitted characters are copied, and any other
    ''' character becomes a space so the words on either side stay apart. Runs of spaces are then
    ''' collapsed and the ends trimmed. Example: "AB" &amp; vbTab &amp; "CD" becomes "AB CD". An
    ''' empty string is returned unchanged.
    ''' </summary>
    Private Sub RemoveBadCharsFromRqbRec(ByRef s$)
        '  removes extra spaces and invalid characters
        Try
            If s = "" Then Exit Sub
            Dim Temp1$ = s.Trim
            s = ""
            For CharIx As Integer = 0 To Temp1.Length - 1
                Dim Temp2$ = Temp1.Substring(CharIx, 1)
                ' Letters and digits pass here; the lines below list the punctuation that is also
                ' kept.
                If Temp2 Like "[a-zA-Z0-9]" Then GoTo L1
                If Temp2 = " " Or Temp2 = "@" Then GoTo L1
                If Temp2 = "#" Or Temp2 = "$" Then GoTo L1
                If Temp2 = "%" Or Temp2 = "&" Then GoTo L1
                If Temp2 = "*" Or Temp2 = "(" Then GoTo L1
                If Temp2 = ")" Or Temp2 = "-" Then GoTo L1
                If Temp2 = "_" Or Temp2 = "+" Then GoTo L1
                If Temp2 = "=" Or Temp2 = "\" Then GoTo L1
                If Temp2 = ":" Or Temp2 = ";" Then GoTo L1
                If Temp2 = "<" Or Temp2 = "<" Then GoTo L1
                If Temp2 = "," Or Temp2 = ">" Then GoTo L1
                If Temp2 = "." Or Temp2 = "?" Then GoTo L1
                If Temp2 = "/" Or Temp2 = "`" Then GoTo L1
                ' A space instead of the character keeps the neighbouring text separated; extra
                ' spaces are removed by the loop below.
                s = s & " "
                Continue For
L1:             s = s & Temp2
            Next
            ' One Replace pass only halves a run of spaces, so it repeats. Example: four spaces
            ' become two after the first pass and one after the second.
            Do While s.IndexOf("  ") >= 0
                s = s.Replace("  ", " ").Trim
            Loop
            s = s.Trim
        Catch ex As Exception
            Dim exs As String = ex.Message.ToString
            MessageBoxText = "FormMm  ..  Remove-Bad-Chars-From-Rqb-Rec" &
                vbCrLf & vbCrLf & exs
            CommonErrorAbortRoutine()
        End Try

    End Sub
End Class
