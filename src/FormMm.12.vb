' Draws worked-location markers onto map bitmaps shown in the two blow-up picture boxes, counts
' records in a log database, and appends timestamped trace lines to a text file.
' ModifyVeMapPicBoxes is the entry point for the Ve map: it picks a state map from the Md4vesm
' tables and has the bitmap created. It then lets PaintTheVeStMap draw small blue dots for worked
' provinces, adds a large red dot for the current province, and adds a second red dot interpolated
' from the transmitter latitude and longitude. When no suitable Ve map is found it falls back to a
' US map painted by PaintTheUsStMap. The paint routines share the form fields Ix and Iy and the
' Graphic objects, so each bitmap is created before it is painted. Option Compare Text makes the
' string comparisons here case-insensitive, including the code and file-name checks.
Option Compare Text

Imports System.IO
Imports System.Runtime.Serialization.Formatters
Imports System.Data.OleDb
Imports System.Runtime.InteropServices

Partial Public Class FormMm
    Inherits System.Windows.Forms.Form

#Region "Define Variables Used Here"

#End Region

#Region "Modify-VeMap-PicBoxes"

    ''' <summary>
    ''' Selects and redraws the Ve or US map for the blow-up picture boxes according to the action
    ''' word. Paint, Del, Add, Chg and Esc all end at the US-map fallback, Sel behaves like Ce, and
    ''' any other word only refreshes the boxes.
    ''' </summary>
    Private Sub ModifyVeMapPicBoxes(ByVal AddOrDel As String) ' AddOrDel:  "Paint", "Ce", "Add", "Sel", "Chg", "Del", "Esc"

        Dim IndexOfRow, J As Integer
        Dim StateCode As String
        Dim PathAndFileToUse As String
        Dim StMapYpixAtTop, StMapYpixAtBot, StMapXpixAtLeft, StMapXpixAtRight As Integer
        Dim VeLatRange, VeLongRange, StMapLatAtTop, StMapLatAtBot, StMapLongAtLeft, StMapLongAtRight As Single
        Dim ALLatRange, ALLongRange, StLatDifference, StLongDifference As Single
        Dim ALXpixCM, ALYpixCM, FractionOfMapY, FractionOfMapX As Single
        Dim ALYpixVM, ALXpixVM, ALYpixAdd, ALXpixAdd As Integer

        Try

            ' The red dot has diameter 36 and offset 18, half of it, so FillEllipse, which takes a
            ' top-left corner, centres the dot on the table pixel.
            Dim RdDiam = 36
            Dim Offset = 18

            ' Nothing is drawn unless at least one blow-up box is set to StWrk; the exit path
            ' still refreshes both boxes.
            If LogDefMmLeftBlowupImage <> "StWrk" And LogDefMmRightBlowupImage <> "StWrk" Then GoTo FinalMapXit

            If AddOrDel = "Paint" Then GoTo Paint
            If AddOrDel = "Ce" Then GoTo Ce
            If AddOrDel = "Add" Then GoTo Add
            If AddOrDel = "Sel" Then GoTo Sel
            If AddOrDel = "Chg" Then GoTo Chg
            If AddOrDel = "Del" Then GoTo Del
            If AddOrDel = "Esc" Then GoTo Esc

            GoTo FinalMapXit

Ce:         ' Cursor Enter TbCall Box, and on leaving the tbCall Box

            ' Ce needs a call entered and a transmitter prefix of VE; otherwise the boxes are only
            ' refreshed and the current image stays.
            If TbCall.Text.Trim = "" Then GoTo FinalMapXit
            If DxccPrefixXmtrLoc <> "VE" Then GoTo FinalMapXit
            If DxccPrefixXmtrLoc = "Unknown" Then GoTo FinalMapXit

            StateCode = StateCodeXmtrLoc
            ' With no state code the flag map is used, and only the worked-province dots are drawn
            ' on it.
            If StateCode = "" Then
                StMapToDisplay = "VeMapVeFlag.jpg"
            Else
                IndexOfRowXinArrayX(Arr_Md4vesm_VeMapStateCode, StateCode, IndexOfRow)
                ' An unknown code, or a map name shorter than five characters, falls back to the
                ' US map instead of drawing on the wrong image.
                If IndexOfRow < 0 Then GoTo FinalMap
                If Arr_Md4vesm_StateMapName(IndexOfRow).Length < 5 Then GoTo FinalMap
                StMapToDisplay = Arr_Md4vesm_StateMapName(IndexOfRow)
            End If

            PathAndFileToUse = PathOfDocImagesDir & IO.Path.DirectorySeparatorChar & StMapToDisplay
            If My.Computer.FileSystem.FileExists(PathAndFileToUse) = False Then GoTo FinalMap

            ' The bitmap is created before painting because PaintTheVeStMap and the FillEllipse
            ' calls below draw through GraphicVeMap.
            CreateBitMapforVeMap(PathAndFileToUse, "new")
            PaintTheVeStMap(StMapToDisplay)

            ' With an empty StateCode the lookup never ran, so the row-based dots and
            ' interpolation are skipped, and RdVeX and RdVeY keep their earlier values.
            If StateCode = "" Then GoTo Showmap

            ' display the Ve Sec/Div/State/Ve-Province red dot

            RedDotVeMapVeTop = Arr_Md4vesm_VeMapRdYpix(IndexOfRow)
            RedDotVeMapVeLeft = Arr_Md4vesm_VeMapRdXpix(IndexOfRow)

            RdVeX = RedDotVeMapVeLeft - Offset
            RdVeY = RedDotVeMapVeTop - Offset

            GraphicVeMap.FillEllipse(Brushes.Red, RdVeX, RdVeY, RdDiam, RdDiam)

            ' If the current province is also in the worked list, an 18-pixel blue dot is centred
            ' inside the 36-pixel red one, leaving a 9-pixel red ring.
            If NumVeProvsWorked > 0 Then
                IndexOfRowXinArrayX(ArrVeProvsWorked, StateCodeXmtrLoc, J)
                If J >= 0 Then
                    GraphicVeMap.FillEllipse(Brushes.Blue, RedDotVeMapVeLeft - 9, RedDotVeMapVeTop - 9, 18, 18)
                End If
            End If

            '------------------------------------
            ' display the Tx-Location's red dot
            '------------------------------------

            RedDotVeMapStTop = 0
            ' These are reset first so a skipped or out-of-range station leaves zeros, which is
            ' then what the BandChg copies receive.
            RedDotVeMapStLeft = 0
            RdStX = 0
            RdStY = 0

            If LatitudeXmtrLoc = "" Or LongitudeXmtrLoc = "" Then GoTo Showmap

            ' Absolute values are compared, so the signs of latitude and longitude are ignored;
            ' the bounds check needs bottom <= station <= top in latitude and right <= station <=
            ' left in longitude magnitude.
            VeLatRange = Math.Abs(CType(LatitudeXmtrLoc, Single))
            VeLongRange = Math.Abs(CType(LongitudeXmtrLoc, Single))
            StMapLatAtTop = Math.Abs(CType(Arr_Md4vesm_StateMapLatAtTop(IndexOfRow), Single))
            StMapLatAtBot = Math.Abs(CType(Arr_Md4vesm_StateMapLatAtBot(IndexOfRow), Single))
            StMapLongAtLeft = Math.Abs(CType(Arr_Md4vesm_StateMapLongAtLeft(IndexOfRow), Single))
            StMapLongAtRight = Math.Abs(CType(Arr_Md4vesm_StateMapLongAtRight(IndexOfRow), Single))
            StMapYpixAtTop = CType(Arr_Md4vesm_StateMapYpixAtTop(IndexOfRow), Integer)
            StMapYpixAtBot = CType(Arr_Md4vesm_StateMapYpixAtBot(IndexOfRow), Integer)
            StMapXpixAtLeft = CType(Arr_Md4vesm_StateMapXpixAtLeft(IndexOfRow), Integer)
            StMapXpixAtRight = CType(Arr_Md4vesm_StateMapXpixAtRight(IndexOfRow), Integer)

            ' A station outside the map's box gets no dot. If the top and bottom latitudes are
            ' equal, or the left and right longitudes, the division below yields a non-number; its
            ' Integer conversion throws and lands in the Catch.
            If VeLatRange > StMapLatAtTop Or VeLatRange < StMapLatAtBot Or VeLongRange > StMapLongAtLeft Or VeLongRange < StMapLongAtRight Then
                RedDotVeMapStTop = 0
                RedDotVeMapStLeft = 0
                GoTo Showmap
            End If

            ' Y-Calcs

            StLatDifference = StMapLatAtTop - StMapLatAtBot                         ' Diff in latitude ( in degrees ) from top of map to bottom of map
            ' Worked example: top 60, bottom 50 and station 55 give a fraction of 0.5. With pixel
            ' rows 20 to 420, the dot's centre lands at 20 + 200 = 220.
            ALLatRange = StMapLatAtTop - VeLatRange                                 ' diff in latitude from station to top of map ( in degrees )
            FractionOfMapY = ALLatRange / StLatDifference                           ' fraction of map from station to top of map
            ALYpixCM = CSng(StMapYpixAtBot) - CSng(StMapYpixAtTop)                  ' how many pixels from top of map to bottom of map
            ' CType to Integer rounds to the nearest whole pixel, with halves going to the even
            ' value.
            ALYpixVM = CType(FractionOfMapY * ALYpixCM, Integer)                    ' number of pixels from the station to top of map
            ALYpixAdd = StMapYpixAtTop + ALYpixVM
            RedDotVeMapStTop = ALYpixAdd

            ' X-Calcs

            StLongDifference = StMapLongAtLeft - StMapLongAtRight                   ' diff in longitude between left of map and right of longitude ( in degrees )
            ' The X calculation uses the same interpolation: left 120, right 110 and station 117
            ' give (120-117)/10 = 0.3 of the width from the left edge.
            ALLongRange = StMapLongAtLeft - VeLongRange                             ' diff in longitude from station to left of map ( in degrees )
            FractionOfMapX = ALLongRange / StLongDifference                         ' fraction of map from station to left of map
            ALXpixCM = CSng(StMapXpixAtRight) - CSng(StMapXpixAtLeft)               ' diff in pixels from left of map to right of map
            ALXpixVM = CType(FractionOfMapX * ALXpixCM, Integer)                    ' number of pixels from the station to left of map
            ALXpixAdd = StMapXpixAtLeft + ALXpixVM
            RedDotVeMapStLeft = ALXpixAdd

            ' Offsets

            If StateCodeXmtrLoc = "AB" Then RedDotVeMapStLeft += 4 : RedDotVeMapStTop += 16
            If StateCodeXmtrLoc = "BC" Then RedDotVeMapStLeft -= 42 : RedDotVeMapStTop += 60
            If StateCodeXmtrLoc = "MB" Then RedDotVeMapStLeft += 4 : RedDotVeMapStTop += 8
            If StateCodeXmtrLoc = "NB" Then RedDotVeMapStLeft += 6 : RedDotVeMapStTop += 52
            If StateCodeXmtrLoc = "NL" Then RedDotVeMapStLeft += 10 : RedDotVeMapStTop += 20
            If StateCodeXmtrLoc = "NS" Then RedDotVeMapStLeft += 22 : RedDotVeMapStTop += 14
            If StateCodeXmtrLoc = "NT" Then RedDotVeMapStLeft -= 30 : RedDotVeMapStTop += 26
            If StateCodeXmtrLoc = "NU" Then RedDotVeMapStLeft += 32 : RedDotVeMapStTop -= 42
            If StateCodeXmtrLoc = "ON" Then RedDotVeMapStLeft -= 5 : RedDotVeMapStTop += 0
            If StateCodeXmtrLoc = "PE" Then RedDotVeMapStLeft += 4 : RedDotVeMapStTop += 6
            If StateCodeXmtrLoc = "QC" Then RedDotVeMapStLeft += 10 : RedDotVeMapStTop += 12
            If StateCodeXmtrLoc = "SK" Then RedDotVeMapStLeft -= 2 : RedDotVeMapStTop += 0
            If StateCodeXmtrLoc = "YT" Then RedDotVeMapStLeft -= 6 : RedDotVeMapStTop += 8

            ' Display St Red Dot

            RdStX = RedDotVeMapStLeft - Offset
            RdStY = RedDotVeMapStTop - Offset
            ' The dot is drawn only when both top-left coordinates are positive, so a dot whose
            ' corner falls at or beyond the top or left edge is not drawn.
            If RdStX > 0 And RdStY > 0 Then GraphicVeMap.FillEllipse(Brushes.Red, RdStX, RdStY, RdDiam, RdDiam)

Showmap:

            ' Show the ve map image

            If LogDefMmLeftBlowupImage = "StWrk" Then PicBoxLeftBlowUpInside.Image = BitMapVeMap
            If LogDefMmRightBlowupImage = "StWrk" Then PicBoxRightBlowUpInside.Image = BitMapVeMap
            PicBoxLeftBlowUpInside.Refresh()
            PicBoxRightBlowUpInside.Refresh()

            ' The latest dot positions and diameter are copied into the BandChg fields so they
            ' hold what was last drawn.
            BandChgRdVeX = RdVeX
            BandChgRdVeY = RdVeY
            BandChgRdStX = RdStX
            BandChgRdStY = RdStY
            BandChgRdDiam = RdDiam

            GoTo FinalMapXit

Esc:
            GoTo FinalMap

Sel:        GoTo Ce

Add:        GoTo FinalMap

Chg:        GoTo FinalMap

Del:

Paint:

FinalMap:   ' have not found the state of interest, so use the United-State-Map

            ' On fallback the US map is rebuilt and painted with worked-state dots; if its file is
            ' missing the boxes are only refreshed.
            StMapToDisplay = "UsMapSouthPole.jpg"

            PathAndFileToUse = PathOfDocImagesDir & IO.Path.DirectorySeparatorChar & "UsMapSouthPole.jpg"
            If My.Computer.FileSystem.FileExists(PathAndFileToUse) = False Then GoTo FinalMapXit

            CreateBitMapforUsMap(PathAndFileToUse, "new")
            PaintTheUsStMap(StMapToDisplay)

            If LogDefMmLeftBlowupImage = "StWrk" Then PicBoxLeftBlowUpInside.Image = BitMapUsMap
            If LogDefMmRightBlowupImage = "StWrk" Then PicBoxRightBlowUpInside.Image = BitMapUsMap

FinalMapXit:

            PicBoxLeftBlowUpInside.Refresh()
            PicBoxRightBlowUpInside.Refresh()

            Exit Sub

        Catch ex As Exception
            Dim exs As String = ex.Message.ToString
            ' The message and CommonErrorAbortRoutine report any failure, including conversion
            ' errors from table values or coordinates.
            MessageBoxText = "FormMm  ..  Modify-Us-Map-PicBoxes" & vbCrLf & vbCrLf & exs
            CommonErrorAbortRoutine()
            Exit Sub
        End Try
    End Sub

#End Region

#Region "Get-Nunber-Of-Recs-In-CurrentLog"

    ''' <summary>
    ''' The CurLog parameter shadows the form field of the same name. There is no Catch, so open or
    ''' query errors propagate to the caller.
    ''' </summary>
    Private Sub GetNunRecsInCurLogDb(ByVal CurLog As String)
        ' Purpose - Determine Number-Of-Records-In-CurLog

        Dim AccessDatabaseEngineLoc, GetNumberOfRecsSql, NunOfRecsAsText As String
        Dim AccessDatabaseEngine As OleDbConnection

        ' This uses the Jet OLEDB 4.0 provider with the file path concatenated directly into the
        ' connection string as the data source.
        AccessDatabaseEngineLoc = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + CurLog
        AccessDatabaseEngine = New OleDbConnection(AccessDatabaseEngineLoc)
        Try
        AccessDatabaseEngine.Open()

        GetNumberOfRecsSql = "SELECT count(*) FROM HamLogTable"
        Using ComOfDbObj As OleDbCommand = New OleDbCommand(GetNumberOfRecsSql, AccessDatabaseEngine)
        ' ExecuteScalar returns the single count value, which ToString and CInt turn into
        ' NumberOfRecordsInLog; that form field is assigned only when the query succeeds.
        NunOfRecsAsText = ComOfDbObj.ExecuteScalar.ToString
        NumberOfRecordsInLog = CInt(NunOfRecsAsText)
        End Using

        Finally
        ' Finally closes and disposes the connection whether Open and the query succeeded or
        ' threw.
        AccessDatabaseEngine.Close()
        AccessDatabaseEngine.Dispose()
        End Try
    End Sub

#End Region

#Region "Paint-The-Us-State-Map"

    ''' <summary>
    ''' Draws a 14-pixel blue dot for each worked state found in the Md4sm US table onto
    ''' GraphicUsMap, then refreshes both blow-up boxes.
    ''' </summary>
    Private Sub PaintTheUsStMap(ByVal MapToPaint As String)
        Dim J, IndexOfRow As Integer
        Dim State As String
        Try
            Dim Diam As Integer = 14
            Dim Offset As Integer = 7

            ' show all states worked

            If NumStatesWorked < 1 Then GoTo Showmap
            For J = 0 To NumStatesWorked - 1
                State = ArrStatesWorked(J)
                IndexOfRowXinArrayX(Arr_Md4sm_UsMapStateCode, State, IndexOfRow)
                ' States missing from the table are skipped without any message.
                If IndexOfRow < 0 Then GoTo NextState

                ' Ix and Iy are form fields, not locals; subtracting 7 centres the 14-pixel dot on
                ' the table pixel.
                Ix = CType(Arr_Md4sm_UsMapRdXpix(IndexOfRow), Integer) - Offset
                Iy = CType(Arr_Md4sm_UsMapRdYpix(IndexOfRow), Integer) - Offset
                ' A top-left of exactly zero in either axis, which comes from a table pixel of 7,
                ' is skipped.
                If Ix = 0 Or Iy = 0 Then GoTo NextState
                GraphicUsMap.FillEllipse(Brushes.Blue, Ix, Iy, Diam, Diam)
NextState:
            Next

Showmap:
            PicBoxLeftBlowUpInside.Refresh()
            PicBoxRightBlowUpInside.Refresh()

        Catch ex As Exception
            Dim exs As String = ex.Message.ToString
            MessageBoxText = "FormMm  ..  Paint-The-Us-State-Map" & vbCrLf & vbCrLf & exs
            CommonErrorAbortRoutine()
            Exit Sub
        End Try

    End Sub
#End Region

#Region "Paint-The-Ve-State-Map"

    ''' <summary>
    ''' Draws a 14-pixel blue dot for each worked province found in the Md4vesm table onto
    ''' GraphicVeMap. ModifyVeMapPicBoxes calls it right after building the Ve bitmap.
    ''' </summary>
    Private Sub PaintTheVeStMap(ByVal MapToPaint As String)
        Dim J, IndexOfRow As Integer
        Dim State As String
        Try
            Dim Diam As Integer = 14
            Dim Offset As Integer = 7

            ' show all states worked

            If NumVeProvsWorked < 1 Then GoTo Showmap
            For J = 0 To NumVeProvsWorked - 1
                State = ArrVeProvsWorked(J)
                IndexOfRowXinArrayX(Arr_Md4vesm_VeMapStateCode, State, IndexOfRow)
                ' Codes missing from the table are skipped, and a top-left of exactly zero in
                ' either axis is also skipped.
                If IndexOfRow < 0 Then GoTo NextState

                Ix = CType(Arr_Md4vesm_VeMapRdXpix(IndexOfRow), Integer) - Offset
                Iy = CType(Arr_Md4vesm_VeMapRdYpix(IndexOfRow), Integer) - Offset
                If Ix = 0 Or Iy = 0 Then GoTo NextState
                GraphicVeMap.FillEllipse(Brushes.Blue, Ix, Iy, Diam, Diam)
NextState:
            Next

Showmap:
            PicBoxLeftBlowUpInside.Refresh()
            PicBoxRightBlowUpInside.Refresh()

        Catch ex As Exception
            Dim exs As String = ex.Message.ToString
            MessageBoxText = "FormMm  ..  Paint-The-Ve-State-Map" & vbCrLf & vbCrLf & exs
            CommonErrorAbortRoutine()
            Exit Sub
        End Try

    End Sub

#End Region

#Region "Paint-The-World-Cntry-Map"

    ''' <summary>
    ''' Marks worked countries on the world map, then marks detail-map dots chosen by the
    ''' transmitter prefix, all with 14-pixel blue dots through GraphicDxMap.
    ''' </summary>
    Private Sub PaintTheWorldCntryMap(ByVal MapToPaint As String)
        Dim J, IndexOfRow As Integer
        Dim Country, Map, Key As String
        Try
            Dim Diam As Integer = 14
            Dim Offset As Integer = 7

            ' show all countries worked

            If NumCountriesWorked < 1 Then GoTo Showmap
            For J = 0 To NumCountriesWorked - 1
                Country = ArrCountriesWorked(J)
                If Country = "" Then GoTo NextCountry
                IndexOfRowXinArrayX(Arr_Md4dm_WorldMapDxccPrefix, Country, IndexOfRow)
                If IndexOfRow < 0 Then GoTo NextCountry

                ' Rows with paint code N are never marked on the world map.
                If Arr_Md4dm_WorldMapPaintCode(IndexOfRow) = "N" Then GoTo NextCountry

                Ix = CType(Arr_Md4dm_WorldMapRdXPix(IndexOfRow), Integer) - Offset
                Iy = CType(Arr_Md4dm_WorldMapRdYPix(IndexOfRow), Integer) - Offset
                ' This one entry always uses the fixed position 250,299 instead of its table
                ' pixels.
                If Country = "4U (UNH)" Then Ix = 250 - Offset : Iy = 299 - Offset
                If Ix = 0 Or Iy = 0 Then GoTo NextCountry

                GraphicDxMap.FillEllipse(Brushes.Blue, Ix, Iy, Diam, Diam)
NextCountry:
            Next

            ' show all country's states worked

            If DxccPrefixXmtrLoc = "K" Or DxccPrefixXmtrLoc = "KL" Or DxccPrefixXmtrLoc = "KH6" Then GoTo dmMapUSA
            If DxccPrefixXmtrLoc = "VE" Then GoTo dmMapVE

            For J = 0 To NumCountriesWorked - 1
                Country = ArrCountriesWorked(J)
                If Country = "" Then GoTo NextCountry2
                IndexOfRowXinArrayX(Arr_Md4dm_WorldMapDxccPrefix, Country, IndexOfRow)
                If IndexOfRow < 0 Then GoTo NextCountry2

                Map = Arr_Md4dm_WorldCountryMapName(IndexOfRow)
                ' Only countries drawn on the map being painted are marked, and the CntryMap
                ' columns give their pixels on that map rather than on the world map.
                If Map <> MapToPaint Then GoTo NextCountry2
                If Arr_Md4dm_CntryMapPaintCode(IndexOfRow) = "N" Then GoTo NextCountry2

                Ix = CType(Arr_Md4dm_CntryMapRdXPix(IndexOfRow), Integer) - Offset
                Iy = CType(Arr_Md4dm_CntryMapRdYPix(IndexOfRow), Integer) - Offset
                If Ix = 0 Or Iy = 0 Then GoTo NextCountry2
                GraphicDxMap.FillEllipse(Brushes.Blue, Ix, Iy, Diam, Diam)
NextCountry2:
            Next
            GoTo Showmap

dmMapVE:

            ' Province dots only go on DxMapCanada.jpg; each worked code is looked up as VE~ plus
            ' the code, for example VE~ON.
            If MapToPaint <> "DxMapCanada.jpg" Then GoTo Showmap
            If NumVeProvsWorked < 1 Then GoTo Showmap
            For J = 0 To NumVeProvsWorked - 1
                Country = ArrVeProvsWorked(J)
                If Country = "" Then GoTo NextVeState
                Key = "VE~" + Country
                IndexOfRowXinArrayX(Arr_Md4dm_WorldMapDxccPrefix, Key, IndexOfRow)
                If IndexOfRow < 0 Then GoTo NextVeState

                Ix = CType(Arr_Md4dm_CntryMapRdXPix(IndexOfRow), Integer) - Offset
                Iy = CType(Arr_Md4dm_CntryMapRdYPix(IndexOfRow), Integer) - Offset
                If Ix = 0 Or Iy = 0 Then GoTo NextVeState
                GraphicDxMap.FillEllipse(Brushes.Blue, Ix, Iy, Diam, Diam)
NextVeState:
            Next
            GoTo Showmap

dmMapUSA:

            ' US dots only go on DxMapUsStates.jpg. HI and AK map to the KH6 and KL rows, and any
            ' other code becomes K~ plus the code, so TX becomes K~TX.
            If MapToPaint <> "DxMapUsStates.jpg" Then GoTo Showmap
            If NumStatesWorked < 1 Then GoTo Showmap
            For J = 0 To NumStatesWorked - 1
                Map = ArrStatesWorked(J)
                If Map = "" Then GoTo NextUsState
                Country = ""
                If Map = "HI" Then Country = "KH6"
                If Map = "AK" Then Country = "KL"
                If Country = "" Then Country = "K~" & Map
                IndexOfRowXinArrayX(Arr_Md4dm_WorldMapDxccPrefix, Country, IndexOfRow)
                If IndexOfRow < 0 Then GoTo NextUsState

                Ix = CType(Arr_Md4dm_CntryMapRdXPix(IndexOfRow), Integer) - Offset
                Iy = CType(Arr_Md4dm_CntryMapRdYPix(IndexOfRow), Integer) - Offset
                If Ix = 0 Or Iy = 0 Then GoTo NextUsState
                GraphicDxMap.FillEllipse(Brushes.Blue, Ix, Iy, Diam, Diam)
NextUsState:
            Next

Showmap:
            PicBoxLeftBlowUpInside.Refresh()
            PicBoxRightBlowUpInside.Refresh()

        Catch ex As Exception
            Dim exs As String = ex.Message.ToString
            MessageBoxText = "FormMm  ..  Paint-The-World-Cntry-Map" & vbCrLf & vbCrLf & exs
            CommonErrorAbortRoutine()
            Exit Sub
        End Try

    End Sub

#End Region

#Region "Print-Elapsed-Time"

    ''' <summary>
    ''' Appends a blank line, then a line holding the 24-hour time and the given text, to
    ''' C:\Temp\Time.txt for timing traces.
    ''' </summary>
    Private Sub PrintElapsedTime(ByVal s As String)
        Dim Strm As StreamWriter
        Dim Path As String

        Try
            Path = "C:\Temp" & IO.Path.DirectorySeparatorChar & "Time.txt"
            ' The True argument appends and creates the file if it is absent; a missing C:\Temp
            ' folder throws and goes to the Catch.
            Strm = New StreamWriter(Path, True) ' append, rsther than create a new file

            Dim TimeNow As String

            ' TimeOfDay holds only the time part, formatted for example as 14:05:09.
            TimeNow = Format(TimeOfDay, "HH:mm:ss")

            Strm.WriteLine(" ")
            Strm.WriteLine(" " & TimeNow & " .. " & s)

            Strm.Close()
            Strm.Dispose()

        Catch ex As Exception
            Dim exs As String = ex.Message.ToString
            MessageBoxText = "FormMm  ..  Print-Elapsed-Time" & vbCrLf & vbCrLf & exs
            CommonErrorAbortRoutine()
            Exit Sub
        End Try
    End Sub

#End Region

End Class
