' Fills the main ListView with records from the HamLogTable of the open log, and repaints the two
' blow-up picture boxes when they are set to show either the DX country map or the grey-line map.
' LoadLogRecsIntoListBox counts the rows and then reads one keyed record or all records. It maps
' each configured column to a database field through ArrMmListBoxDbFlds and ArrMmListBoxColNames,
' then sizes the columns. Both map routines take an action string and jump between labels
' depending on it. They share form-level state: DxccPrefixXmtrLoc and StateCodeXmtrLoc, the
' bitmaps and Graphics objects created by the CreateBitMapfor... helpers, and
' GreyLineMapHasRedDotYn, which records whether the grey-line bitmap shown carries a dot. Option
' Compare Text makes the = comparisons and Select Case here case-insensitive.
Option Compare Text
Option Explicit On
Imports System.Math
Imports System.Type


Partial Public Class FormMm
    Inherits System.Windows.Forms.Form

    '-------------------------------------------------------------------------------------------

    '-------------------------------------------------------------------------------------------


    Private Sub LoadLogRecsIntoListBox(OneOrAll As String)

        ' Any exception while loading goes to the Catch, which builds MessageBoxText and hands off
        ' to CommonErrorAbortRoutine.
        Try
            ' This first item is only a placeholder; each record replaces it with the item
            ' returned by Items.Add, so SubItems always attach to the row just added.
            Dim MmListBoxRowDataLi As New ListViewItem
            ' Descending sorting orders rows by their item text (the first column) regardless of
            ' the SQL ORDER BY, so a single record loaded later still lands in place.
            ListView1.Sorting = SortOrder.Descending

            '------------------------------------------------------------------------------
            '   Get num recs in current log
            '------------------------------------------------------------------------------
            SqlString = "SELECT count(*) FROM HamLogTable"
            ' The count query runs on its own connection, which must be closed before the read
            ' query opens a new one. The count is taken from NumDbRecordsFound and is used only to
            ' decide whether progress messages are shown.
            Call CreateConnectionToDb(FullNameOfCurrentLogOpen, SqlString, "count", "N")
            DbConnection.Close()
            DbConnection.Dispose()
            Dim NumDbRecs As Integer = NumDbRecordsFound
            '------------------------------------------------------------------------------

            If OneOrAll = "one" Then
                ' With "one", only the record whose key equals LogRecKeyYmdHmNnnn is read; any
                ' other OneOrAll value reads every record. Quotes in the key are doubled so they
                ' stay inside the SQL literal.
                SqlString = "SELECT * FROM HamLogTable WHERE LogRecKeyYmdHmNnnn = '" & Replace(LogRecKeyYmdHmNnnn, "'", "''") & "' "
            Else
                SqlString = "SELECT * FROM HamLogTable " &
                        "ORDER BY LogRecKeyYmdHmNnnn DESC"
            End If
            ' In "read" mode, DbDataReader stays open for the loop below. When nothing is found,
            ' the code jumps to the close label, so column sizing still runs.
            Call CreateConnectionToDb(FullNameOfCurrentLogOpen, SqlString, "read", "N")
            '------------------------------------------------------------------------------

            If FoundDbRecords = False Then
                GoTo GoCloseDb
            End If

            NumQsosWorked = 0

            While DbDataReader.Read

                Dim ix1, ix2, ix3, ix4 As Integer, tStr1, tStr2, tStr3, tStr4, FnameLnameFromFlds As String
                tStr2 = DbDataReader("HisCall").ToString.Trim
                ' The column arrays are 1-based, so configured column ix1 becomes ListView column
                ' ix1-1.
                ix2 = NumMmListBoxCols
                '   For each col in listview1 ..
                For ix1 = 1 To ix2
                    If ix1 = 1 Then
                        tStr2 = DbDataReader.Item(ArrMmListBoxDbFlds(1)).ToString.Trim
                        ' Column 1 becomes the item text with image index 0. Every later column
                        ' becomes a subitem in array order, so ArrMmListBoxDbFlds must follow the
                        ' header order.
                        MmListBoxRowDataLi = ListView1.Items.Add(tStr2, 0)
                        Continue For
                    End If
                    tStr3 = ArrMmListBoxDbFlds(ix1).Trim
                    tStr2 = DbDataReader.Item(tStr3).ToString.Trim
                    ' Because of Option Compare Text, "PHONE-SSB" in any case is also shown as
                    ' "phone".
                    If tStr2 = "phone-ssb" Then tStr2 = "phone"

                    FnameLnameFromFlds = ""
                    tStr1 = ""

                    If tStr3 = "DateLicensed" Then
                        ' Blank dates are left blank; only non-empty values go through
                        ' FormatDateForUser.
                        If tStr2 <> "" Then tStr2 = FormatDateForUser(tStr2)
                    End If

                    If tStr3 = "UtcQsoDateYmd" Or tStr3 = "LocalQsoDateYmd" Or
                        tStr3 = "DateQslSentYmd" Or tStr3 = "DateLicExpires" Then
                        If tStr2 <> "" Then tStr2 = FormatDateForUser(tStr2)
                    End If

                    ' Either name field fills the one name column, and which name is shown depends
                    ' on the column's name, not the field. For example, with FirstName "Ann" and
                    ' LastName "": Fname gives "Ann"; Lname falls back to "Ann"; FLname gives
                    ' "Ann" because the outer Trim drops the space. Any other column name leaves
                    ' the cell blank.
                    If tStr3 = "FirstName" Or tStr3 = "LastName" Then
                        '   1st name and last name in either the listBox or  BrowseGridcols
                        tStr4 = ArrMmListBoxColNames(ix1).Trim
                        tStr2 = DbDataReader.Item("FirstName").ToString.Trim
                        FnameLnameFromFlds = DbDataReader.Item("LastName").ToString.Trim
                        '   only 1 column for names
                        tStr1 = ""
                        If tStr4 = "Fname" Then tStr1 = tStr2
                        If tStr4 = "Lname" Then tStr1 = FnameLnameFromFlds
                        If tStr4 = "FLname" Then tStr1 = (tStr2.Trim & " " & FnameLnameFromFlds.Trim).Trim
                        If tStr4 = "Fname" And tStr1 = "" And FnameLnameFromFlds <> "" Then tStr1 = FnameLnameFromFlds
                        If tStr4 = "Lname" And tStr1 = "" And tStr2 <> "" Then tStr1 = tStr2
                        tStr2 = tStr1
                    End If

                    If tStr3 = "SatelliteYn" And tStr2 = "N" Then
                    End If

                    ' Every column adds exactly one subitem, even an empty one, so the cells stay
                    ' aligned under their headers.
                    MmListBoxRowDataLi.SubItems.Add(tStr2)

                Next ix1

                NumQsosWorked += 1

                ' Progress shows only for logs of 1000 or more records, at the first record and
                ' every 1000th. For example, 2500 records show messages at 1, 1000 and 2000.
                ' Refresh is needed because the loop holds the UI thread and the text box would
                ' not repaint otherwise.
                If NumDbRecs >= 1000 Then
                    If NumQsosWorked = 1 Or NumQsosWorked Mod 1000 = 0 Then
                        TbNotes.ForeColor = Color.Red
                        TbNotes.TextAlign = HorizontalAlignment.Center
                        tStr2 = "Log Records loaded .. " & NumQsosWorked
                        TbNotes.Text = tStr2
                        TbNotes.Refresh()
                    End If
                End If

            End While

            ' Clears the progress message and restores normal styling, borrowing TbCall's colour
            ' as the default.
            If NumDbRecs >= 1000 Then
                TbNotes.Text = ""
                TbNotes.ForeColor = TbCall.ForeColor
                TbNotes.TextAlign = HorizontalAlignment.Left
                TbNotes.Refresh()
            End If

' Reached both after the loop and when no records were found. The reader is closed before the
' connection.
GoCloseDb:
            If DbDataReader.IsClosed = False Then DbDataReader.Close()
            DbConnection.Close()
            DbConnection.Dispose()

            ' Widths are first taken from the headers, then adjusted below.
            ListView1.AutoResizeColumns(ColumnHeaderAutoResizeStyle.HeaderSize)

            Dim ix As Integer, tWid As Integer, tMaxWid As Integer
            ' Every column except the first gets 5 extra pixels, then is capped at its 1-based
            ' ArrMmListBoxColMaxWids entry. For example, an 80-pixel column 3 becomes 85, or 70 if
            ' its maximum is 70.
            For ix = 1 To NumMmListBoxCols
                tWid = ListView1.Columns(ix - 1).Width
                If ix > 1 Then tWid = tWid + 5
                ListView1.Columns(ix - 1).Width = tWid
                tMaxWid = CInt(ArrMmListBoxColMaxWids(ix))
                If ListView1.Columns(ix - 1).Width > tMaxWid Then _
                ListView1.Columns(ix - 1).Width = tMaxWid
            Next ix

            ListView1.Refresh()

        Catch ex As Exception
            ' The routine name is put in the message so CommonErrorAbortRoutine can report where
            ' the failure happened.
            MessageBoxText = "FormMm  ..  Load-Log-Recs-Into-ListBox" & vbCrLf & vbCrLf & ex.Message.ToString
            CommonErrorAbortRoutine()
        End Try

    End Sub

    ''' <summary>
    ''' Rebuilds the DX map bitmap for whichever blow-up box is set to "DxCntry". The actions Paint,
    ''' Add, Chg, Del and Esc go straight to the plain world map. "Ce" and "Sel" fall through to the
    ''' country or state map with dots. Any other value only refreshes the boxes.
    ''' </summary>
    Private Sub ModifyDxMapPicBoxes(AddOrDel As String)

        Try

            Dim tStr1 As String, tStr2 As String, tStr3 As String, tStr4 As String, ix1 As Integer,
            tDiameter As Integer = 36, tRadius As Integer = 18,
            ixDxcc As Integer, ix2 As Integer, tRedDotLeft As Integer, tRedDotTop As Integer,
            tRedDotCntryLeft As Integer, tRedDotCntryTop As Integer
            '------------------------------------------------------------
            If LogDefMmLeftBlowupImage <> "DxCntry" And LogDefMmRightBlowupImage <> "DxCntry" Then
                GoTo GoPicBoxRefresh
            End If
            '------------------------------------------------------------

            '   Paint Dx Map  ...  change red dots and dx country code
            If AddOrDel = "Paint" Then
                GoTo GoPaintWoMap
            ElseIf AddOrDel = "Ce" Then
            ElseIf AddOrDel = "Add" Then
                GoTo GoPaintWoMap
            ElseIf AddOrDel = "Sel" Then
            ElseIf AddOrDel = "Chg" Then
                GoTo GoPaintWoMap
            ElseIf AddOrDel = "Del" Then
                GoTo GoPaintWoMap
            ElseIf AddOrDel = "Esc" Then
                GoTo GoPaintWoMap
            Else
                GoTo GoPicBoxRefresh
            End If

            '------------------------------------------------------------------------------
            '   Assume show normal DxMap with red dots for this cntry & wo
            '------------------------------------------------------------------------------
            If TbCall.Text.Trim = "" Then GoTo GoPaintWoMap
            ' A blank call sign, or a missing or "Unknown" prefix, falls back to the plain world
            ' map.
            If DxccPrefixXmtrLoc = "" Then GoTo GoPaintWoMap
            If DxccPrefixXmtrLoc = "Unknown" Then GoTo GoPaintWoMap

            ' tStr2 becomes the lookup key into Arr_Md4dm_WorldMapDxccPrefix. It is either the
            ' bare prefix or "K~XX" / "VE~XX" when a valid two-letter state or province is known,
            ' so that entry's map and dot coordinates are used.
            tStr2 = DxccPrefixXmtrLoc
            Select Case tStr2

                Case "K"
                    ' For example, state "TX" gives "TX~", which is searched for in WasStates; if
                    ' it is found within the index bound, the key becomes "K~TX". "DC" is looked
                    ' up as "MD". Any length other than 2 keeps the bare key "K".
                    If StateCodeXmtrLoc.Length <> 2 Then GoTo GoPaintDxccMap
                    tStr1 = StateCodeXmtrLoc
                    If tStr1 = "DC" Then tStr1 = "MD"
                    tStr4 = tStr1 & "~"
                    If tStr4 = "~" Then tStr4 = "**" & "~"
                    '  Make sure state is valid
                    ix1 = WasStates.IndexOf(tStr4)
                    ' An index outside the accepted range leaves the key as the bare prefix.
                    If ix1 < 0 Or ix1 > 153 Then GoTo GoPaintDxccMap
                    tStr2 = "K~" & tStr1

                Case "VE"
                    If StateCodeXmtrLoc.Length <> 2 Then GoTo GoPaintDxccMap
                    tStr1 = StateCodeXmtrLoc
                    tStr4 = tStr1 & "~"
                    If tStr4 = "~" Then tStr4 = "**" & "~"
                    '  Make sure province is valid
                    ix1 = VeStates.IndexOf(tStr4)
                    ' Same as for states, using VeStates and a tighter index bound.
                    If ix1 < 0 Or ix1 > 36 Then GoTo GoPaintDxccMap
                    tStr2 = "VE~" & tStr1

            End Select

' Reached by falling out of the Select or by jumping when the state or province is rejected.
GoPaintDxccMap:
            '------------------------------------------------------------------------------

            '------------------------------------------------------------------------------
            '   Prep bitmap of Dx Map of countries or worked otherwise display simpler dx map
            '------------------------------------------------------------------------------
            '   This will fetch Image & RedDot Data for this country
            '------------------------------------------------------------------------------
            Call IndexOfRowXinArrayX(Arr_Md4dm_WorldMapDxccPrefix, tStr2, ixDxcc)
            ' The code treats a negative index as not found, and then shows the world map.
            If ixDxcc < 0 Then GoTo GoPaintWoMap

            '   Load for this cntry/prov
            If tStr2 = "Unknown" Then GoTo GoPaintWoMap
            ' A map name shorter than 2 characters, or a file that does not exist, means no
            ' country map, so the world map is used instead.
            If Arr_Md4dm_WorldCountryMapName(ixDxcc).Length < 2 Then GoTo GoPaintWoMap
            DxMapToDisplay = Arr_Md4dm_WorldCountryMapName(ixDxcc)
            tStr1 = PathOfDocImagesDir & IO.Path.DirectorySeparatorChar & DxMapToDisplay
            If Not My.Computer.FileSystem.FileExists(tStr1) Then GoTo GoPaintWoMap

            '------------------------------------------------------------------------------
            '   Stuff image & spot red dots if any
            '------------------------------------------------------------------------------
            CreateBitMapforDxMap(tStr1, "new")
            ' The bitmap is built from the file first; the dots below are then drawn onto
            ' GraphicDxMap so they sit on top of the map.
            PaintTheWorldCntryMap(DxMapToDisplay)
            '------------------------------------------------------------------------------
            '   World Map
            '------------------------------------------------------------------------------
            RedDotDxMapWoTop = 0
            ' All four dot coordinates are reset so values from the previous contact are not
            ' reused. A world-map dot is drawn only when the red-dot code is "D".
            RedDotDxMapWoLeft = 0
            RedDotDxMapCntryTop = 0
            RedDotDxMapCntryLeft = 0
            If Arr_Md4dm_WorldMapRedDotCode(ixDxcc) = "D" Then
                RedDotDxMapWoTop = Arr_Md4dm_WorldMapRdYPix(ixDxcc)
                RedDotDxMapWoLeft = Arr_Md4dm_WorldMapRdXPix(ixDxcc)
            End If
            ' Both coordinates must be positive. The dot is centred by subtracting the radius: a
            ' point at (300,200) gives a 36x36 ellipse at left 282, top 182.
            If RedDotDxMapWoTop > 0 And RedDotDxMapWoLeft > 0 Then
                tRedDotTop = RedDotDxMapWoTop
                tRedDotLeft = RedDotDxMapWoLeft
                tRedDotLeft = tRedDotLeft - tRadius
                tRedDotTop = tRedDotTop - tRadius
                GraphicDxMap.FillEllipse(System.Drawing.Brushes.Red, tRedDotLeft, tRedDotTop, tDiameter, tDiameter)
            End If

            ' A smaller blue dot, offset into the red one, marks a prefix found in
            ' ArrCountriesWorked.
            If NumCountriesWorked > 0 Then
                Call IndexOfRowXinArrayX(ArrCountriesWorked, DxccPrefixXmtrLoc, ix2)
                If ix2 >= 0 Then
                    GraphicDxMap.FillEllipse(System.Drawing.Brushes.Blue, tRedDotLeft + 10, tRedDotTop + 9, 18, 18)
                End If
            End If

            '------------------------------------------------------------------------------
            '   Country Map
            '------------------------------------------------------------------------------
            If DxccPrefixXmtrLoc = "K" Or
            DxccPrefixXmtrLoc = "KL" Or
            DxccPrefixXmtrLoc = "KH6" Then
                ' For K, KL and KH6 the country-map dot uses the entry found above, which is the
                ' state's entry when a valid state built the key.
                RedDotDxMapCntryTop = Arr_Md4dm_CntryMapRdYPix(ixDxcc)
                RedDotDxMapCntryLeft = Arr_Md4dm_CntryMapRdXPix(ixDxcc)
                If RedDotDxMapCntryTop > 0 And RedDotDxMapCntryLeft > 0 Then
                    tRedDotCntryTop = RedDotDxMapCntryTop
                    tRedDotCntryLeft = RedDotDxMapCntryLeft
                    tRedDotCntryLeft = tRedDotCntryLeft - tRadius
                    tRedDotCntryTop = tRedDotCntryTop - tRadius
                    GraphicDxMap.FillEllipse(System.Drawing.Brushes.Red, tRedDotCntryLeft, tRedDotCntryTop, tDiameter, tDiameter)
                End If

                '------------------------------------------------------------------------------
                ' Blue dot at QSOs state if that state is in ARRSTATESWORKED
                '------------------------------------------------------------------------------
                If NumStatesWorked > 0 Then
                    ' The blue dot is based on the state code being in ArrStatesWorked. KL and KH6
                    ' are checked against this list too.
                    If StateCodeXmtrLoc.Length = 2 Then
                        Call IndexOfRowXinArrayX(ArrStatesWorked, StateCodeXmtrLoc, ix2)
                        If ix2 >= 0 Then
                            GraphicDxMap.FillEllipse(System.Drawing.Brushes.Blue, tRedDotCntryLeft + 10, tRedDotCntryTop + 9, 18, 18)
                        End If
                    End If
                End If

            ElseIf DxccPrefixXmtrLoc = "VE" Then
                ' Canada follows the same pattern, with ArrVeProvsWorked for the blue dot.
                RedDotDxMapCntryTop = Arr_Md4dm_CntryMapRdYPix(ixDxcc)
                RedDotDxMapCntryLeft = Arr_Md4dm_CntryMapRdXPix(ixDxcc)
                If RedDotDxMapCntryTop > 0 And RedDotDxMapCntryLeft > 0 Then
                    tRedDotCntryTop = RedDotDxMapCntryTop
                    tRedDotCntryLeft = RedDotDxMapCntryLeft
                    tRedDotCntryLeft = tRedDotCntryLeft - tRadius
                    tRedDotCntryTop = tRedDotCntryTop - tRadius
                    GraphicDxMap.FillEllipse(System.Drawing.Brushes.Red, tRedDotCntryLeft, tRedDotCntryTop, tDiameter, tDiameter)
                End If
                If NumVeProvsWorked > 0 Then
                    If StateCodeXmtrLoc.Length = 2 Then
                        Call IndexOfRowXinArrayX(ArrVeProvsWorked, StateCodeXmtrLoc, ix2)
                        If ix2 >= 0 Then
                            GraphicDxMap.FillEllipse(System.Drawing.Brushes.Blue, tRedDotCntryLeft + 10, tRedDotCntryTop + 9, 18, 18)
                        End If
                    End If
                End If

            Else

                ' For all other prefixes, the blue dot is drawn only when the red dot had positive
                ' coordinates and the prefix is in ArrCountriesWorked.
                RedDotDxMapCntryTop = Arr_Md4dm_CntryMapRdYPix(ixDxcc)
                RedDotDxMapCntryLeft = Arr_Md4dm_CntryMapRdXPix(ixDxcc)
                If RedDotDxMapCntryTop > 0 And RedDotDxMapCntryLeft > 0 Then
                    tRedDotCntryTop = RedDotDxMapCntryTop
                    tRedDotCntryLeft = RedDotDxMapCntryLeft
                    tRedDotCntryLeft = tRedDotCntryLeft - tRadius
                    tRedDotCntryTop = tRedDotCntryTop - tRadius
                    GraphicDxMap.FillEllipse(System.Drawing.Brushes.Red, tRedDotCntryLeft, tRedDotCntryTop, tDiameter, tDiameter)
                End If
                If RedDotDxMapCntryTop > 0 And RedDotDxMapCntryLeft > 0 Then
                    If NumCountriesWorked > 0 Then
                        Call IndexOfRowXinArrayX(ArrCountriesWorked, DxccPrefixXmtrLoc, ix2)
                        If ix2 >= 0 Then
                            GraphicDxMap.FillEllipse(System.Drawing.Brushes.Blue, tRedDotCntryLeft + 10, tRedDotCntryTop + 9, 18, 18)
                        End If
                    End If
                End If

            End If


            ' Both boxes can point at the same BitMapDxMap when both are set to "DxCntry".
            If LogDefMmLeftBlowupImage = "DxCntry" Then PicBoxLeftBlowUpInside.Image = BitMapDxMap
            If LogDefMmRightBlowupImage = "DxCntry" Then PicBoxRightBlowUpInside.Image = BitMapDxMap

            PicBoxLeftBlowUpInside.Refresh()
            PicBoxRightBlowUpInside.Refresh()

            ' Skips the world-map fallback, which would overwrite the map just drawn.
            GoTo GoPicBoxRefresh

            '------------------------------------------------------------------------------
            '   Fill destination picbox with new Dx Map of World countries
            '------------------------------------------------------------------------------
GoPaintWoMap:
            ' The fallback always uses this fixed image. If the file is missing, the boxes are
            ' only refreshed with whatever they already show.
            DxMapToDisplay = "DxMapAtlantis.jpg"
            tStr1 = PathOfDocImagesDir & IO.Path.DirectorySeparatorChar & "DxMapAtlantis.jpg"
            If Not My.Computer.FileSystem.FileExists(tStr1) Then GoTo GoPicBoxRefresh

            '------------------------------------------------------------------------------
            '   Prep bitmap of Dx
            '------------------------------------------------------------------------------
            CreateBitMapforDxMap(tStr1, "new")
            ' The world map is painted with no dots.
            PaintTheWorldCntryMap(DxMapToDisplay)
            If LogDefMmLeftBlowupImage = "DxCntry" Then PicBoxLeftBlowUpInside.Image = BitMapDxMap
            If LogDefMmRightBlowupImage = "DxCntry" Then PicBoxRightBlowUpInside.Image = BitMapDxMap

' Every path ends here so both boxes repaint.
GoPicBoxRefresh:

            PicBoxLeftBlowUpInside.Refresh()
            PicBoxRightBlowUpInside.Refresh()

        Catch ex As Exception
            ' The message names this routine for CommonErrorAbortRoutine.
            MessageBoxText = "FormMm  ..  Modify-Dx-Maps-PicBoxes" & vbCrLf & vbCrLf & ex.Message.ToString
            CommonErrorAbortRoutine()
        End Try

    End Sub
    ''' <summary>
    ''' Uses two grey-line bitmaps: BitMapGLMap, which is drawn on through GraphicGLMap, and
    ''' BitMapGLMapB4, which is shown to undo a dot. "Add", "Chg" and "Del" only show BitMapGLMapB4.
    ''' "Sel" undoes a dot and then redraws one for the new record. "Esc" restores and redraws the
    ''' grey line. "Ce" falls through to the dot drawing. Any other value exits.
    ''' </summary>
    Private Sub ModifyGLMapPicBoxes(AddOrDel As String)

        Try
            Dim tStr1 As String, tStr2 As String, tStr3 As String, ix1 As Integer,
            tDiameter As Integer = 20, tRadius As Integer = 10,
            ixDxcc As Integer, tLat As Single, tLong As Single, tLatStr As String, tLongStr As String,
            tRedDotLeft As Integer, tRedDotTop As Integer

            '   If NOT displaying GL map, leave ..
            If LogDefMmLeftBlowupImage <> "GrLine" And LogDefMmRightBlowupImage <> "GrLine" Then
                Return
            End If

            '------------------------------------------------------------------------------
            '   Paint GreyLine Map ... selecting new log, ctrl-E, ctrl S, etc ..
            '------------------------------------------------------------------------------
            If AddOrDel = "Ce" Then
            ElseIf AddOrDel = "Add" Then
                GoTo GoPicBoxRefresh
            ElseIf AddOrDel = "Sel" Then
                GoTo GoRestoreGreyLineToRevB4
            ElseIf AddOrDel = "Chg" Then
                GoTo GoPicBoxRefresh
            ElseIf AddOrDel = "Del" Then
                GoTo GoPicBoxRefresh
            ElseIf AddOrDel = "Esc" Then
                GoTo GoPaintGreyLineMap
            Else
                Exit Sub
            End If

            '------------------------------------------------------------------------------
            '   Fill with new Grey Line Map of World countries
            '------------------------------------------------------------------------------
GoPaintGreyLineNoRedDot:
            ' Reloads the base grey-line image and then continues toward drawing a dot. Any early
            ' exit below happens before the picture boxes are reassigned.
            DxMapToDisplay = "MmGreyLineMap.jpg"
            tStr1 = PathOfDocImagesDir & IO.Path.DirectorySeparatorChar & DxMapToDisplay
            If Not My.Computer.FileSystem.FileExists(tStr1) Then Exit Sub
            CreateBitMapforGLMap(tStr1)

            ' Without a call sign there is no station to mark.
            If TbCall.Text.Trim = "" Then Exit Sub

            '------------------------------------------------------------------------------
            '   Prep bitmap of GL
            '------------------------------------------------------------------------------
            '   This will fetch Image & RedDot Data for this country
            '------------------------------------------------------------------------------
            tStr3 = DxccPrefixXmtrLoc
            If tStr3 = "" Then Exit Sub
            If tStr3 = "Unknown" Then Exit Sub

            ' The coordinates are reset before the lookups so an exit leaves them at 0.
            RedDotGLMapTop = 0
            RedDotGLMapLeft = 0
            Call IndexOfRowXinArrayX(Arr_Md4dm_WorldMapDxccPrefix, tStr3, ixDxcc)
            If ixDxcc < 0 Then Exit Sub
            ' Only prefixes whose world-map red-dot code is "D" get a dot, and the listed prefixes
            ' below are excluded.
            If Arr_Md4dm_WorldMapRedDotCode(ixDxcc) <> "D" Then Exit Sub

            If tStr3 = "1A" Or tStr3 = "4Y" Then Exit Sub
            If tStr3 = "C7" Or tStr3 = "Unknown" Then Exit Sub

            '------------------------------------------------------------------------------
            '   It is a valid dxcc .. write a red dot.
            '   This code puts a red dot on the Location of the Xmtr Station
            '------------------------------------------------------------------------------
            Call IndexOfRowXinArrayX(Arr_Svct_DxccPrefix, tStr3, ixDxcc)
            ' A second table is searched, and ixDxcc now indexes the Arr_Svct arrays rather than
            ' the map arrays.
            If ixDxcc < 0 Then Exit Sub
            tLatStr = Arr_Svct_Latitude(ixDxcc)
            ' An empty string after ValidateLatLong is treated as unusable, so CSng only sees
            ' values that passed validation.
            Call ValidateLatLong("Lat", tLatStr)
            If tLatStr = "" Then Exit Sub
            tLat = CSng(tLatStr)
            '   Long
            tLongStr = Arr_Svct_Longitude(ixDxcc)
            Call ValidateLatLong("Long", tLongStr)
            If tLongStr = "" Then Exit Sub
            tLong = CSng(tLongStr)

            ' Latitude and longitude map linearly to pixels, with north upward. Lat 0, long 0
            ' gives top 226, left 451. Lat 40, long -75 gives top 125 (from 125.32) and left 262
            ' (from 262.20).
            RedDotGLMapTop = CInt(-2.51044 * tLat + 225.741366)
            RedDotGLMapLeft = CInt(2.51631 * tLong + 450.92248)

            ' These two prefixes use fixed pixel positions instead of the formula.
            If tStr3 = "ANT" Then RedDotGLMapTop = 425 : RedDotGLMapLeft = 570
            If tStr3 = "UA1 (ER)" Then RedDotGLMapTop = 82 : RedDotGLMapLeft = 560

            ' Both values must be positive. For example, lat 90 rounds to top 0, and long -180
            ' gives left -2, so neither draws a dot.
            If RedDotGLMapTop > 0 And RedDotGLMapLeft > 0 Then
                tRedDotLeft = RedDotGLMapLeft
                tRedDotTop = RedDotGLMapTop
                tRedDotLeft = tRedDotLeft - tRadius
                tRedDotTop = tRedDotTop - tRadius
                ' A disc 4 pixels wider is drawn in white first, so the red dot gets a 2-pixel
                ' white border.
                GraphicGLMap.FillEllipse(System.Drawing.Brushes.White,
                tRedDotLeft - 2, tRedDotTop - 2, tDiameter + 4, tDiameter + 4)
                GraphicGLMap.FillEllipse(System.Drawing.Brushes.Red,
                tRedDotLeft, tRedDotTop, tDiameter, tDiameter)
                ' The flag tells a later "Sel" that a dot must be removed first.
                GreyLineMapHasRedDotYn = "Y"
            End If

            ' The dotted bitmap is shown in whichever box is set to "GrLine".
            If LogDefMmLeftBlowupImage = "GrLine" Then PicBoxLeftBlowUpInside.Image = BitMapGLMap
            If LogDefMmRightBlowupImage = "GrLine" Then PicBoxRightBlowUpInside.Image = BitMapGLMap

            Exit Sub
            '------------------------------------------------------------------------------

            '------------------------------------------------------------------------------
            '   Remove red dot by restoring prev rev to dest picbox, then repaint
            '------------------------------------------------------------------------------
GoRestoreGreyLineToRevB4:

            ' The restore is done only when a dot is flagged. It then falls through to paint the
            ' dot for the newly selected record.
            If GreyLineMapHasRedDotYn = "Y" Then
                If LogDefMmLeftBlowupImage = "GrLine" Then PicBoxLeftBlowUpInside.Image = BitMapGLMapB4
                If LogDefMmRightBlowupImage = "GrLine" Then PicBoxRightBlowUpInside.Image = BitMapGLMapB4
                GreyLineMapHasRedDotYn = "N"
            End If
            '------------------------------------------------------------------------------
            GoTo GoPaintGreyLineNoRedDot
            '------------------------------------------------------------------------------


            '------------------------------------------------------------------------------
            '   ESC .. restore prev rev of GL and redraw grey line
            '------------------------------------------------------------------------------
GoPaintGreyLineMap:
            ' Esc shows the saved bitmap and clears the flag. The pixel arrays are rebuilt before
            ' DrawGreyLineMap uses them.
            If LogDefMmLeftBlowupImage = "GrLine" Then PicBoxLeftBlowUpInside.Image = BitMapGLMapB4
            If LogDefMmRightBlowupImage = "GrLine" Then PicBoxRightBlowUpInside.Image = BitMapGLMapB4
            GreyLineMapHasRedDotYn = "N"
            BuildGreyLinePixelArrays() : DrawGreyLineMap()
            Exit Sub
            '------------------------------------------------------------------------------


            '------------------------------------------------------------------------------
            '   Add/Change/Delete .. restore prev rev of GL
            '------------------------------------------------------------------------------
GoPicBoxRefresh:
            ' Add, Chg and Del only show the saved bitmap; GreyLineMapHasRedDotYn is left
            ' unchanged here.
            If LogDefMmLeftBlowupImage = "GrLine" Then PicBoxLeftBlowUpInside.Image = BitMapGLMapB4
            If LogDefMmRightBlowupImage = "GrLine" Then PicBoxRightBlowUpInside.Image = BitMapGLMapB4
            Exit Sub
            '------------------------------------------------------------------------------

        Catch ex As Exception
            ' The message names this routine for CommonErrorAbortRoutine.
            MessageBoxText = "FormMm  ..  Modify-GreyLine-Maps-PicBoxes" & vbCrLf & vbCrLf & ex.Message.ToString
            CommonErrorAbortRoutine()
        End Try

    End Sub

End Class
