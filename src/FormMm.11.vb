Option Compare Text

Partial Public Class FormMm
    Inherits System.Windows.Forms.Form

    'PaintTheUsStMap
    'ModifyUsMapPicBoxes

    ''' <summary>
    ''' Redraws the state map shown in the StWrk blow-up boxes for the current station. AddOrDel
    ''' picks the action: Ce and Sel draw the state map with its dots, and the other known actions
    ''' show the fallback map.
    ''' </summary>
    Private Sub ModifyUsMapPicBoxes(ByVal AddOrDel As String)
        'Renamed from ModifyUsStMapPicSq to ModifyUsMapPicBoxes 4-feb-2021
        'This renaming will help newbies focus on this function, separate from the many other functions that also deal with PicBox.
        '4rx7 17-dec-2014  handle 4-sq-ltrs for sm map on Mulit scrn
        '4qwj 3-sep-2014
        ' Modified version of ModifyLstBx.  
        'Draws a bubble on the location US_Map x,y Lat/Long of the os center of the transmitter.
        'And another, smaller, filled circle for  state location which is colored sub-state.
        'Uses four-letter ISO 3166-2 state, DC, possession, and en route codes.
        'Draws a red-dot ON the LONG lat-state map.  The text locatin (ABC 45km, NNE of, to save space on the LB screen.)
        'Is retained in the TBox where it is displayed as a  pre-set floating tool tip.
        'If more rectangulat targets from other canadid towns/counties are displays on the map makes sure coloring
        'of other boundaries are not damaged.
        Try
            Dim IndOneA4smUsMap As Integer
            Dim IndOneStatesWorked As Integer
            Dim UsLeftX As Integer, UsTopY As Integer
            Dim StLeftX As Integer, StTopY As Integer
            Dim LatAtBotOfStMapObsDec As Single
            Dim LatAtTopOfStMapObsDec As Single
            Dim LongAtLeftOfStMapMetDec As Single
            Dim LongAtRightOfStMapMetDec As Single
            Dim LatObs As Single
            Dim LongObs As Single
            Dim YpixTopStMap As Integer
            Dim YpixBotStMap As Integer
            Dim XpixLeftStMap As Integer
            Dim XpixRightStMap As Integer
            Dim LenOfStMapByLong As Single
            Dim LenFromTopOfStMapToObs As Single
            Dim FracOfStMapFromTop As Single
            Dim XpixLenOfStMap As Single
            Dim YpixOfObsFromTop As Integer
            Dim XpixOfObsFromLeft As Integer
            Dim YpixFromTopStMap As Integer
            Dim XpixFromLeftStMap As Integer
            Dim LenOfStMapByLat As Single
            Dim LenFromLeftOfStMapToObs As Single
            Dim FracOfStMapFromLeft As Single
            Dim YpixLenOfStMap As Single
            Dim StateCodeXmtrLocLoc As String
            Dim PathFileName As String
            ' The red dots are 36 pixels across. DiamOfStBubble is the 18-pixel offset from a
            ' centre to the corner.
            Dim DiamOfRedDot As Integer = 36
            Dim DiamOfStBubble As Integer = 18

            ' With Option Compare Text, all string tests in this file ignore case. If neither
            ' blow-up box is set to show StWrk, only the refresh runs.
            If LogDefMmLeftBlowupImage <> "StWrk" And LogDefMmRightBlowupImage <> "StWrk" Then GoTo Label8Refresh
            If AddOrDel = "Paint" Then GoTo Label7SouthPole
            If AddOrDel = "Ce" Then GoTo Label2ChgBoxList
            If AddOrDel = "Add" Then GoTo Label3Add 'Just paints the map.
            If AddOrDel = "Sel" Then GoTo LabelSel
            If AddOrDel = "Chg" Then GoTo LabelChg
            If AddOrDel = "Del" Then GoTo Label5
            If AddOrDel = "Esc" Then GoTo Label4
            ' An unknown AddOrDel value only refreshes the boxes. Paint, Add, Chg, Del and Esc
            ' show the fallback map, and Sel works the same as Ce.
            GoTo Label8Refresh

Label2ChgBoxList:
            If TbCall.Text.Trim = "" Then GoTo Label8Refresh

            ' Only the K, KL and KH6 prefixes have state maps.
            If DxccPrefixXmtrLoc <> "K" And DxccPrefixXmtrLoc <> "KL" And DxccPrefixXmtrLoc <> "KH6" Then GoTo Label8Refresh
            If DxccPrefixXmtrLoc = "Unknown" Then GoTo Label8Refresh 'Don't try to look for State Map if DxccPrefixXmtrLoc = "Unknown"
            ' Copied once, so all the state tests below use the same value.
            StateCodeXmtrLocLoc = StateCodeXmtrLoc
            '4rx7 Here get the state map
            If StateCodeXmtrLocLoc = "" Then
                ' An empty state code shows the flag map. The index stays 0, but the state dots
                ' are skipped below.
                StMapToDisplay = "UsMapUsFlag.jpg"
            Else
                IndexOfRowXinArrayX(Arr_Md4sm_UsMapStateCode, StateCodeXmtrLocLoc, IndOneA4smUsMap) 'This sub retains the DxccPrefixXmtrLoc K, WH7, etc.
                ' A negative index means the state code is not in the table, so the fallback map
                ' is shown.
                If IndOneA4smUsMap < 0 Then GoTo Label7SouthPole
                ' A map name under five characters counts as no map.
                If Arr_Md4sm_StateMapName(IndOneA4smUsMap).Length < 5 Then GoTo Label7SouthPole
                StMapToDisplay = Arr_Md4sm_StateMapName(IndOneA4smUsMap)
            End If
            'if  user selects QSO-ed state, provide a mall circle the gives a sub-state location
            PathFileName = PathOfDocImagesDir & IO.Path.DirectorySeparatorChar & StMapToDisplay
            ' A missing map file falls back rather than failing in CreateBitMapforUsMap.
            If My.Computer.FileSystem.FileExists(PathFileName) = False Then GoTo Label7SouthPole
            CreateBitMapforUsMap(PathFileName, "new") '4rx7 need to give new bitmap. else when changing call sign in FormEd get changing small circles.
            PaintTheUsStMap(StMapToDisplay)
            '1  Draw red dot OF STATEIN STATE MAP  ..............................
            If StateCodeXmtrLocLoc = "" Then GoTo Label1PicBoxLogEntryBlowUpInSideCode
            ' The state-dot centre comes from the map table at the row found above.
            RedDotUsMapUsTop = Arr_Md4sm_UsMapRdYpix(IndOneA4smUsMap)
            RedDotUsMapUsLeft = Arr_Md4sm_UsMapRdXpix(IndOneA4smUsMap)
            ' 18 is half of DiamOfRedDot. Subtracting it from the centre gives the upper-left
            ' corner of the 36-pixel circle. For a centre at 200,150 the corner is 182,132.
            UsLeftX = RedDotUsMapUsLeft - DiamOfStBubble  'coord is for ULC to draw circle
            UsTopY = RedDotUsMapUsTop - DiamOfStBubble
            GraphicUsMap.FillEllipse(Brushes.Red, UsLeftX, UsTopY, DiamOfRedDot, DiamOfRedDot) 'Full circle
            ' The worked-states lookup is skipped when nothing has been worked yet.
            If NumStatesWorked > 0 Then 'diamOfbubble has already been made 36, i.e. > 18
                '4rv8 Next line has condition that number subbubbles >0
                'Here for 4qwj state map bubbles too bging to remove red dot by modifying RedDot boundaries
                IndexOfRowXinArrayX(ArrStatesWorked, StateCodeXmtrLoc, IndOneStatesWorked)
                If Not IndOneStatesWorked < 0 Then
                    ' An 18-pixel circle on the same centre, drawn over the red one, so a worked
                    ' state shows blue inside a red ring.
                    GraphicUsMap.FillEllipse(Brushes.Blue, (RedDotUsMapUsLeft - 9), (RedDotUsMapUsTop - 9), 18, 18) 'Full circle
                End If
            End If

            '2  Draw red dot IN STATE MAP for state county that has been previously WKD ..............................
            RedDotUsMapStTop = 0
            RedDotUsMapStLeft = 0
            ' Without both coordinates only the state dot is shown.
            If LatitudeXmtrLoc = "" Or LongitudeXmtrLoc = "" Then GoTo Label1PicBoxLogEntryBlowUpInSideCode

            ' Math.Abs drops the sign, which fits north latitudes and west longitudes only. CSng
            ' reads the text in the current culture. Text that is not a number throws, and the
            ' Catch handles it.
            LatObs = Math.Abs(CSng(LatitudeXmtrLoc))
            LongObs = Math.Abs(CSng(LongitudeXmtrLoc))
            'Next two lines set the Lat-off-Obs
            LatAtTopOfStMapObsDec = Math.Abs(CSng(Arr_Md4sm_StateMapLatAtTop(IndOneA4smUsMap)))
            LatAtBotOfStMapObsDec = Math.Abs(CSng(Arr_Md4sm_StateMapLatAtBot(IndOneA4smUsMap)))
            'Next lines set the Grid box corners and Top and Left Pix
            LongAtLeftOfStMapMetDec = Math.Abs(CSng(Arr_Md4sm_StateMapLongAtLeft(IndOneA4smUsMap)))
            LongAtRightOfStMapMetDec = Math.Abs(CSng(Arr_Md4sm_StateMapLongAtRight(IndOneA4smUsMap)))
            '
            YpixTopStMap = Arr_Md4sm_StateMapYpixAtTop(IndOneA4smUsMap)
            YpixBotStMap = Arr_Md4sm_StateMapYpixAtBot(IndOneA4smUsMap)
            XpixLeftStMap = Arr_Md4sm_StateMapXpixAtLeft(IndOneA4smUsMap)
            XpixRightStMap = Arr_Md4sm_StateMapXpixAtRight(IndOneA4smUsMap)
            '
            If LatObs > LatAtTopOfStMapObsDec Or LatObs < LatAtBotOfStMapObsDec Or LongObs > LongAtLeftOfStMapMetDec Or LongObs < LongAtRightOfStMapMetDec Then
                'Next line prevents red dot from being displayed, allowing 4qwj blue bubble to gleam brightly.
                RedDotUsMapStTop = 0
                RedDotUsMapStLeft = 0
                GoTo Label3GiveUs
            End If
            ' Latitude to pixels. Top 42, bottom 37 and station 40 give (42-40)/5 = 0.4 of the
            ' height. With Ypix top 50 and bottom 550 that is 0.4*500 = 200, so the row is 250. A
            ' box whose top equals its bottom makes this 0/0, and the Integer conversion then
            ' throws into the Catch.
            LenOfStMapByLat = LatAtTopOfStMapObsDec - LatAtBotOfStMapObsDec
            LenFromTopOfStMapToObs = LatAtTopOfStMapObsDec - LatObs
            FracOfStMapFromTop = LenFromTopOfStMapToObs / LenOfStMapByLat
            YpixLenOfStMap = YpixBotStMap - YpixTopStMap
            ' A Single assigned to an Integer rounds to the nearest whole pixel, with ties going
            ' to the even number.
            YpixOfObsFromTop = FracOfStMapFromTop * YpixLenOfStMap
            YpixFromTopStMap = YpixTopStMap + YpixOfObsFromTop
            RedDotUsMapStTop = YpixFromTopStMap
            ' Here ypix orig at top left, as with ypix on us map
            LenOfStMapByLong = LongAtLeftOfStMapMetDec - LongAtRightOfStMapMetDec
            LenFromLeftOfStMapToObs = LongAtLeftOfStMapMetDec - LongObs
            FracOfStMapFromLeft = LenFromLeftOfStMapToObs / LenOfStMapByLong
            XpixLenOfStMap = XpixRightStMap - XpixLeftStMap
            XpixOfObsFromLeft = FracOfStMapFromLeft * XpixLenOfStMap
            XpixFromLeftStMap = XpixLeftStMap + XpixOfObsFromLeft
            RedDotUsMapStLeft = XpixFromLeftStMap
            '
            'ALASKA ALASKA ALASKA ALASKA  ALASKA ALASKA ALASKA ALASKA ALASKA
            If StateCodeXmtrLocLoc = "AK" Then
                RedDotUsMapStTop += 30
                RedDotUsMapStLeft += 4
            End If
            'ALABAMA ALABAMA ALABAMA  ALABAMA ALABAMA ALABAMA ALABAMA ALABAMA
            If StateCodeXmtrLocLoc = "AL" Then
                RedDotUsMapStTop += 2
                RedDotUsMapStLeft -= 14
            End If
            'ARIZONA ARIZONA ARIZONA  ARIZONA ARIZONA ARIZONA ARIZONA ARIZONA
            If StateCodeXmtrLocLoc = "AZ" Then
                RedDotUsMapStTop += 12
                RedDotUsMapStLeft += 8
            End If
            'CALIFORNIA   CALIFORNIA   CALIFORNIA   CALIFORNIA   CALIFORNIA   CALIFORNIA
            If StateCodeXmtrLocLoc = "CA" Then
                RedDotUsMapStTop -= 7
                RedDotUsMapStLeft += 0
            End If
            'COLORADO   COLORADO   COLORADO   COLORADO   COLORADO   COLORADO
            If StateCodeXmtrLocLoc = "CO" Then
                RedDotUsMapStTop -= 14
                RedDotUsMapStLeft += 3
            End If
            'CONNECTICUT CONNECTICUT CONNECTICUT CONNECTICUT CONNECTICUT CONNECTICUT
            If StateCodeXmtrLocLoc = "CT" Then
                RedDotUsMapStTop += 3
                RedDotUsMapStLeft += 13
            End If
            'DC  DC  DC  DC  DC  DC  DC  DC  DC  DC  DC  DC  DC  DC  DC
            If StateCodeXmtrLocLoc = "DC" Then
                RedDotUsMapStTop += 22
                RedDotUsMapStLeft += 9
            End If
            'DELAWARE   DELAWARE   DELAWARE   DELAWARE   DELAWARE   DELAWARE
            If StateCodeXmtrLocLoc = "DE" Then
                RedDotUsMapStTop -= 3
                RedDotUsMapStLeft += 21
            End If
            'FLORIDA FLORIDA FLORIDA FLORIDA FLORIDA FLORIDA FLORIDA
            If StateCodeXmtrLocLoc = "FL" Then
                RedDotUsMapStTop += 10
                RedDotUsMapStLeft -= 26
            End If
            'GEORGIA GEORGIA GEORGIA GEORGIA GEORGIA GEORGIA GEORGIA GEORGIA GEORGIA
            If StateCodeXmtrLocLoc = "GA" Then
                RedDotUsMapStTop += 2
                RedDotUsMapStLeft -= 6
            End If
            'IOWA IOWA IOWA IOWA IOWA IOWA IOWA IOWA IOWA IOWA IOWA IOWA IOWA IOWA
            If StateCodeXmtrLocLoc = "IA" Then
                RedDotUsMapStTop += 12
                RedDotUsMapStLeft -= 2
            End If
            'IDAHO IDAHO IDAHO IDAHO IDAHO IDAHO IDAHO IDAHO IDAHO IDAHO IDAHO
            If StateCodeXmtrLocLoc = "ID" Then
                RedDotUsMapStTop -= 5
                RedDotUsMapStLeft -= 2
            End If
            'INDIANA INDIANA INDIANA INDIANA INDIANA INDIANA
            If StateCodeXmtrLocLoc = "IN" Then
                RedDotUsMapStTop -= 3
                RedDotUsMapStLeft += 27
            End If
            'KANSAS KANSAS KANSAS KANSAS KANSAS KANSAS KANSAS
            If StateCodeXmtrLocLoc = "KS" Then
                RedDotUsMapStTop += 15
                RedDotUsMapStLeft += 4
            End If
            'KENTUCKY   KENTUCKY   KENTUCKY   KENTUCKY   KENTUCKY   KENTUCKY
            If StateCodeXmtrLocLoc = "KY" Then
                RedDotUsMapStTop += 4
                RedDotUsMapStLeft += 6
            End If
            'LOUISIANA   LOUISIANA   LOUISIANA   LOUISIANA   LOUISIANA   LOUISIANA
            If StateCodeXmtrLocLoc = "LA" Then
                RedDotUsMapStTop += 16
                RedDotUsMapStLeft += 8
            End If
            'MASSACHUSETTS MASSACHUSETTS MASSACHUSETTS MASSACHUSETTS MASSACHUSETTS MASSACHUSETTS
            If StateCodeXmtrLocLoc = "MA" Then
                RedDotUsMapStTop -= 28
                RedDotUsMapStLeft += 30
            End If
            'MARYLAND    MARYLAND    MARYLAND    MARYLAND    MARYLAND
            If StateCodeXmtrLocLoc = "MD" Then
                RedDotUsMapStTop += 6
                RedDotUsMapStLeft += 8
            End If
            'MAINE    MAINE    MAINE    MAINE    MAINE    MAINE    MAINE    MAINE
            If StateCodeXmtrLocLoc = "ME" Then
                RedDotUsMapStTop -= 5
                RedDotUsMapStLeft -= 7
            End If
            'MICHIGAN    MICHIGAN    MICHIGAN    MICHIGAN    MICHIGAN
            If StateCodeXmtrLocLoc = "MI" Then
                RedDotUsMapStTop -= 4
                RedDotUsMapStLeft += 9
            End If
            'MINNESOTA    MINNESOTA    MINNESOTA    MINNESOTA    MINNESOTA
            If StateCodeXmtrLocLoc = "MN" Then
                RedDotUsMapStTop -= 0
                RedDotUsMapStLeft += 16
            End If
            'MISSOURI    MISSOURI    MISSOURI    MISSOURI    MISSOURI
            If StateCodeXmtrLocLoc = "MO" Then
                RedDotUsMapStTop -= 6
                RedDotUsMapStLeft += 12
            End If
            'MISSISIPIPI   MISSISIPIPI   MISSISIPIPI   MISSISIPIPI
            If StateCodeXmtrLocLoc = "MS" Then
                RedDotUsMapStTop -= 4
                RedDotUsMapStLeft += 8
            End If
            'MONTANA MONTANA MONTANA MONTANA MONTANA MONTANA MONTANA
            If StateCodeXmtrLocLoc = "MT" Then
                RedDotUsMapStTop += 10
                RedDotUsMapStLeft += 10
            End If
            'NORTH CAROLINA  NORTH CAROLINA  NORTH CAROLINA  NORTH CAROLINA  NORTH CAROLINA
            If StateCodeXmtrLocLoc = "NC" Then
                RedDotUsMapStTop += 18
                RedDotUsMapStLeft += 18
            End If
            'NORTH DAKOTA   NORTH DAKOTA   NORTH DAKOTA   NORTH DAKOTA   NORTH DAKOTA
            If StateCodeXmtrLocLoc = "ND" Then
                RedDotUsMapStTop -= 6
                RedDotUsMapStLeft -= 4
            End If
            'NEBRASKA   NEBRASKA   NEBRASKA   NEBRASKA   NEBRASKA   NEBRASKA
            If StateCodeXmtrLocLoc = "NE" Then
                RedDotUsMapStTop -= 0
                RedDotUsMapStLeft += 10
            End If
            'NEW HAMPSHIRE   NEW HAMPSHIRE   NEW HAMPSHIRE   NEW HAMPSHIRE   NEW HAMPSHIRE
            If StateCodeXmtrLocLoc = "NH" Then
                RedDotUsMapStTop += 2
                RedDotUsMapStLeft += 4
            End If
            'NEW JERSEY NEW JERSEY NEW JERSEY NEW JERSEY NEW JERSEY NEW JERSEY NEW JERSEY
            If StateCodeXmtrLocLoc = "NJ" Then
                RedDotUsMapStTop -= 18
                RedDotUsMapStLeft -= 6
            End If
            'New Mexico
            If StateCodeXmtrLocLoc = "NM" Then
                RedDotUsMapStTop += 8
                RedDotUsMapStLeft += 10
            End If
            'NVNV
            If StateCodeXmtrLocLoc = "NV" Then
                RedDotUsMapStTop -= 8
                RedDotUsMapStLeft += 4
            End If
            'NEW YORK NEW YORK NEW YORK NEW YORK NEW YORK NEW YORK
            If StateCodeXmtrLocLoc = "NY" Then
                RedDotUsMapStTop += 18
                RedDotUsMapStLeft += 8
            End If
            'OHIO OHIO OHIO OHIO OHIO OHIO OHIO OHIO OHIO OHIO OHIO OHIO OHIO
            If StateCodeXmtrLocLoc = "OH" Then
                RedDotUsMapStTop -= 14
                RedDotUsMapStLeft += 0
            End If
            'OKLAHOMA  OKLAHOMA  OKLAHOMA  OKLAHOMA  OKLAHOMA  OKLAHOMA  OKLAHOMA
            If StateCodeXmtrLocLoc = "OK" Then
                RedDotUsMapStTop -= 8
                RedDotUsMapStLeft += 0
            End If
            'OREGON OREGON OREGON OREGON OREGON OREGON OREGON OR
            If StateCodeXmtrLocLoc = "OR" Then
                RedDotUsMapStTop += 8
                RedDotUsMapStLeft -= 8
            End If
            'PA  PA  PA  PA  PA  PA  PA  PA  PA  PA  PA  PA
            If StateCodeXmtrLocLoc = "PA" Then
                RedDotUsMapStTop += 8
                RedDotUsMapStLeft -= 16
            End If
            'Rhodse Ilsand Rhodse Ilsand Rhodse Ilsand Rhodse Ilsand
            If StateCodeXmtrLocLoc = "RI" Then
                RedDotUsMapStTop += 30
                RedDotUsMapStLeft -= 4
            End If
            'South Carolitna South Carolitna South Carolitna South Carolitna
            If StateCodeXmtrLocLoc = "SC" Then
                RedDotUsMapStTop += 4
                RedDotUsMapStLeft += 20
            End If
            'South Dakota South Dakota South Dakota South Dakota
            If StateCodeXmtrLocLoc = "SD" Then
                RedDotUsMapStTop -= 6
                RedDotUsMapStLeft -= 30
            End If
            'TN TN TN TN TN TN TN TN TN TN TN TN TN TN TN TN TN TN TN TN TN TN
            If StateCodeXmtrLocLoc = "TN" Then
                RedDotUsMapStTop -= 16
                RedDotUsMapStLeft -= 4
            End If
            'Texas Texas Texas Texas Texas Texas Texas Texas Texas Texas Texas
            If StateCodeXmtrLocLoc = "TX" Then
                RedDotUsMapStTop += 6
                RedDotUsMapStLeft += 4
            End If
            'Utah Utah Utah Utah Utah Utah Utah Utah Utah Utah Utah Utah Utah
            If StateCodeXmtrLocLoc = "UT" Then
                RedDotUsMapStTop += 8
                RedDotUsMapStLeft -= 10
            End If
            'VA VA VA VA VA VA VA VA VA VA VA VA VA VA VA VA VA VA VA VA VA
            If StateCodeXmtrLocLoc = "VA" Then
                RedDotUsMapStTop -= 10
                RedDotUsMapStLeft += 12
            End If
            'Vermont Vermont Vermont Vermont Vermont Vermont Vermont Vermont
            If StateCodeXmtrLocLoc = "VT" Then
                RedDotUsMapStTop += 8
                RedDotUsMapStLeft += 6
            End If
            'WA WA WA WA WA WA WA WA WA WA WA WA WA WA WA WA WA WA WA WA WA WA
            If StateCodeXmtrLocLoc = "WA" Then
                RedDotUsMapStTop -= 2
                RedDotUsMapStLeft -= 2
            End If
            'WI WI WI WI WI WI WI WI WI WI WI WI WI WI WI WI WI WI WI WI WI WI
            If StateCodeXmtrLocLoc = "WI" Then
                RedDotUsMapStTop -= 6
                RedDotUsMapStLeft += 14
            End If
            'WV WV WV WV WV WV WV WV WV WV WV WV WV WV WV WV WV WV WV WV WV WV
            If StateCodeXmtrLocLoc = "WV" Then
                RedDotUsMapStTop -= 6
                RedDotUsMapStLeft -= 6
            End If
            'WY WY WY WY WY WY WY WY WY WY WY WY WY WY WY WY WY WY WY WY WY WY
            If StateCodeXmtrLocLoc = "WY" Then
                RedDotUsMapStTop += 38
                RedDotUsMapStLeft += 8
            End If
            'The lines below put the damn HI XMTR AT INVISIBLE RED DOT ON MAP. WHY???
            'Maps for Hawaii Counties appear to be of different scale and perspective.
            'After FormRg, and the temporary map, they applear to be of correct scale, etc. as is Us and FL maps.
            If StateCodeXmtrLoc = "HI" Then
                RedDotUsMapStTop = 0
                RedDotUsMapStLeft = 0
                If CountyXmtrLoc = "Kauai" Then
                    RedDotUsMapStTop = 137
                    RedDotUsMapStLeft = 1136
                End If
                If CountyXmtrLoc = "Honolulu" Then
                    RedDotUsMapStTop = 213
                    RedDotUsMapStLeft = 1372
                End If
                If CountyXmtrLoc = "Maui" Then
                    RedDotUsMapStTop = 334
                    RedDotUsMapStLeft = 1643
                End If
                If CountyXmtrLoc = "Hawaii" Then
                    RedDotUsMapStTop = 524
                    RedDotUsMapStLeft = 1772
                End If
            End If
            StLeftX = RedDotUsMapStLeft - DiamOfStBubble  'coord is for ULC to draw circle
            StTopY = RedDotUsMapStTop - DiamOfStBubble
            ' A centre of 0,0 (the reset value) gives -18,-18, so no dot is drawn. A centre within
            ' 18 pixels of the top or left edge is dropped as well.
            If StLeftX > 0 And StTopY > 0 Then
                GraphicUsMap.FillEllipse(Brushes.Red, StLeftX, StTopY, DiamOfRedDot, DiamOfRedDot) 'Full circle
            End If
' Reached with a state map loaded, whether or not the station dot was drawn.
Label3GiveUs:
Label1PicBoxLogEntryBlowUpInSideCode:
            ' The bitmap goes only to the boxes set to StWrk. Both boxes are refreshed anyway.
            If LogDefMmLeftBlowupImage = "StWrk" Then PicBoxLeftBlowUpInside.Image = BitMapUsMap
            If LogDefMmRightBlowupImage = "StWrk" Then PicBoxRightBlowUpInside.Image = BitMapUsMap
            PicBoxLeftBlowUpInside.Refresh()
            PicBoxRightBlowUpInside.Refresh()
            ' Saves the corners and diameter drawn on this call. When a dot was not drawn, its
            ' corner is 0 or the non-positive value that failed the check above.
            BandChgRdUsX = UsLeftX
            BandChgRdUsY = UsTopY
            BandChgRdStX = StLeftX
            BandChgRdStY = StTopY
            BandChgRdDiam = DiamOfRedDot
            ' Skips the fallback so the state map just assigned is kept.
            GoTo Label8Refresh
Label4:
            GoTo Label7SouthPole
LabelSel:
            ' Sel shares the Ce path.
            GoTo Label2ChgBoxList
Label3Add:
            GoTo Label7SouthPole
LabelChg:
            GoTo Label7SouthPole
Label5:
Label7SouthPole:
            ' Fallback map for every case that cannot show a state map.
            StMapToDisplay = "UsMapSouthPole.jpg"
            PathFileName = PathOfDocImagesDir & IO.Path.DirectorySeparatorChar & "UsMapSouthPole.jpg"
            ' If the fallback file is also missing, the boxes keep their previous images and are
            ' only refreshed.
            If My.Computer.FileSystem.FileExists(PathFileName) = False Then GoTo Label8Refresh
            CreateBitMapforUsMap(PathFileName, "new")
            PaintTheUsStMap(StMapToDisplay)
            If LogDefMmLeftBlowupImage = "StWrk" Then PicBoxLeftBlowUpInside.Image = BitMapUsMap
            If LogDefMmRightBlowupImage = "StWrk" Then PicBoxRightBlowUpInside.Image = BitMapUsMap
Label8Refresh:
            PicBoxLeftBlowUpInside.Refresh()
            PicBoxRightBlowUpInside.Refresh()
        Catch ex As Exception
            ' Any failure, including a bad number or a zero-size map box, ends here. The message
            ' names this routine.
            Dim Msg As String = ex.Message.ToString
            MessageBoxText = "FormMm  ..  Modify-Us-Map-PicBoxes" & ControlChars.CrLf & ControlChars.CrLf & Msg
            CommonErrorAbortRoutine()
            Exit Sub
        End Try
    End Sub

End Class
