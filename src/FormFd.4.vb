' Builds and swaps the working bitmaps behind the US, Ve and world map picture boxes, and sets up
' the columns of the log list view. It also works out the section code for the transmitter
' location, shuts down the rig serial link and saves that setting, and fills on-screen text such
' as the bearing, the log name, the name/address line and a field parsed from web-site text. The
' Create routines keep a working bitmap and Graphics pair per map, and the Disp map routines avoid
' disposing those pairs when they swap the displayed image. Most state is form-wide or global:
' location strings, section codes, message-box text and the column-width array. Option Compare
' Text makes every plain "=" string test here case-insensitive, so "NEW", "hide" or "on" match
' like their lower- or upper-case forms.
Option Compare Text

Imports System.Drawing.Drawing2D

Partial Public Class FormFd
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Working bitmaps and their Graphics for the Ve and world maps; each pair is replaced as a
    ''' unit by its Create routine, and the matching Disp routine checks against the bitmap so it is
    ''' not disposed while still in use.
    ''' </summary>
    Dim BitMapFdVeMap As Bitmap
    Dim BitMapFdWoMap As Bitmap
    Dim GraphicFdVeMap As Graphics
    Dim GraphicFdWoMap As Graphics

    ''' <summary>
    ''' Set by DispLogNameAtTop to the short log name with a "Log Name = " prefix.
    ''' </summary>
    Dim TitleBarLine As String

    ''' <summary>
    ''' Passing "new" reloads the map from its image file; any other value copies the picture box's
    ''' current image, so drawing on the working bitmap never touches the displayed one until it is
    ''' assigned back.
    ''' </summary>
    Private Sub CreateBitMapforFdUsMap(ByVal ImageX As String)

        Try

            ' The old bitmap and Graphics are held until the new pair exists, so a failed load
            ' leaves the previous pair in place and still usable.
            Dim OldBitMap As Image = BitMapFdUsMap
            Dim OldGraphic As Graphics = GraphicFdUsMap
            If ImageX = "new" Then
                BitMapFdUsMap = New Bitmap(FullNameOfFdUsMap)
            Else
                BitMapFdUsMap = New Bitmap(PicBoxUsMap.Image)
            End If

            GraphicFdUsMap = Graphics.FromImage(BitMapFdUsMap)
            GraphicFdUsMap.InterpolationMode = InterpolationMode.HighQualityBicubic
            ' The Graphics is disposed before its bitmap, and the old bitmap is kept alive when
            ' the picture box is still showing it, because disposing a displayed image makes the
            ' box fail on its next paint.
            If OldGraphic IsNot Nothing Then OldGraphic.Dispose()
            If OldBitMap IsNot Nothing AndAlso OldBitMap IsNot PicBoxUsMap.Image Then OldBitMap.Dispose()

        Catch ex As Exception
            Dim ExStr As String = ex.Message.ToString
            MessageBoxText = "FormFd" & " " & " .. " & " " & "Create-Bit-Map-for-Fd-Us-Map" &
                crlf & crlf & ExStr
            CommonErrorAbortRoutine()
        End Try

    End Sub

    ''' <summary>
    ''' Same replace-then-dispose sequence as the US map, for the Ve map and its picture box.
    ''' </summary>
    Private Sub CreateBitMapforFdVeMap(ByVal ImageX As String)

        Try

            Dim OldBitMap As Image = BitMapFdVeMap
            Dim OldGraphic As Graphics = GraphicFdVeMap
            If ImageX = "new" Then
                BitMapFdVeMap = New Bitmap(FullNameOfFdVeMap)
            Else
                BitMapFdVeMap = New Bitmap(PicBoxVeMap.Image)
            End If

            GraphicFdVeMap = Graphics.FromImage(BitMapFdVeMap)
            GraphicFdVeMap.InterpolationMode = InterpolationMode.HighQualityBicubic
            If OldGraphic IsNot Nothing Then OldGraphic.Dispose()
            If OldBitMap IsNot Nothing AndAlso OldBitMap IsNot PicBoxVeMap.Image Then OldBitMap.Dispose()

        Catch ex As Exception
            Dim ExStr As String = ex.Message.ToString
            MessageBoxText = "FormFd" & " " & " .. " & " " & "Create-Bit-Map-for-Fd-Ve-Map" &
                crlf & crlf & ExStr
            CommonErrorAbortRoutine()
        End Try

    End Sub

    ''' <summary>
    ''' Same replace-then-dispose sequence as the US map, for the world map and its picture box.
    ''' </summary>
    Private Sub CreateBitMapforFdWoMap(ByVal ImageX As String)

        Try

            Dim OldBitMap As Image = BitMapFdWoMap
            Dim OldGraphic As Graphics = GraphicFdWoMap
            If ImageX = "new" Then
                BitMapFdWoMap = New Bitmap(FullNameOfFdWoMap)
            Else
                BitMapFdWoMap = New Bitmap(PicBoxWoMap.Image)
            End If

            GraphicFdWoMap = Graphics.FromImage(BitMapFdWoMap)
            GraphicFdWoMap.InterpolationMode = InterpolationMode.HighQualityBicubic
            If OldGraphic IsNot Nothing Then OldGraphic.Dispose()
            If OldBitMap IsNot Nothing AndAlso OldBitMap IsNot PicBoxWoMap.Image Then OldBitMap.Dispose()

        Catch ex As Exception
            Dim ExStr As String = ex.Message.ToString
            MessageBoxText = "FormFd" & " " & " .. " & " " & "Create-Bit-Map-for-Fd-World-Map" &
                crlf & crlf & ExStr
            CommonErrorAbortRoutine()
        End Try

    End Sub

    ''' <summary>
    ''' Rebuilds the log list view from scratch: Clear drops both the rows and the columns, and
    ''' sorting is switched off so rows added later keep their insertion order.
    ''' </summary>
    Private Sub CreateListViewColumns()

        Dim ListItem As New ListViewItem

        Try

            ' clear the listview control
            ListViewLog.Clear()
            ListViewLog.Sorting = SortOrder.None
            ListViewLog.ListViewItemSorter = Nothing

            ' create all the listview columns
            ListViewLog.Columns.Add("DateTimeKey", 0, HorizontalAlignment.Left)
            ' ArrMaxColWidths is indexed one above the column index, so column 0 maps to slot 1
            ' and column 13 ("gota-op") to slot 14; each slot starts at the column's initial
            ' width, and the hidden key column starts at 0.
            ArrMaxColWidths(1) = 0      'init Max-Col-Width for date/time field

            ListViewLog.Columns.Add("call", 180, HorizontalAlignment.Left)
            ArrMaxColWidths(2) = 180
            ListViewLog.Columns.Add("date/time-utc", 200, HorizontalAlignment.Left)
            ArrMaxColWidths(3) = 200
            ListViewLog.Columns.Add("name", 130, HorizontalAlignment.Left)
            ArrMaxColWidths(4) = 130
            ListViewLog.Columns.Add("their-c/s", 120, HorizontalAlignment.Left)
            ArrMaxColWidths(5) = 120
            ListViewLog.Columns.Add("my-c/s", 120, HorizontalAlignment.Left)
            ArrMaxColWidths(6) = 120
            ListViewLog.Columns.Add("city-xmtr", 120, HorizontalAlignment.Left)
            ArrMaxColWidths(7) = 120
            ListViewLog.Columns.Add("st-xmtr", 80, HorizontalAlignment.Center)
            ArrMaxColWidths(8) = 80
            ListViewLog.Columns.Add("country-xmtr", 150, HorizontalAlignment.Left)
            ArrMaxColWidths(9) = 150

            ListViewLog.Columns.Add("band", 88, HorizontalAlignment.Left)
            ArrMaxColWidths(10) = 88
            ListViewLog.Columns.Add("mode", 100, HorizontalAlignment.Left)
            ArrMaxColWidths(11) = 100

            ListViewLog.Columns.Add("sat", 50, HorizontalAlignment.Left)
            ArrMaxColWidths(12) = 50
            ListViewLog.Columns.Add("np", 50, HorizontalAlignment.Left)
            ArrMaxColWidths(13) = 50

            ' field-day-specific log fields
            ListViewLog.Columns.Add("gota-op", 120, HorizontalAlignment.Left)
            ArrMaxColWidths(14) = 120

        Catch ex As Exception
            Dim ExStr As String = ex.Message.ToString
            MessageBoxText = "FormFd" & " " & " .. " & " " & "Create-ListView-Columns" &
                crlf & crlf & ExStr
            CommonErrorAbortRoutine()
        End Try

    End Sub

    ''' <summary>
    ''' Sets the logged section code and the code used on the maps for the transmitter location,
    ''' from the state code, the county, the postal code and the prefix. The first rule that matches
    ''' jumps to the exit label.
    ''' </summary>
    Private Sub DetermineTheSectons()

        Dim J As Integer
        Dim SectonHomeX As String
        Dim CountyHomeX As String
        Dim PrefixX As String
        Dim ZipX As String

        Try

            ' this routine assumes home or xmtr dxcc-prefix is loaded, and home or xmtr zip-code is loaded
            ArrlSectCodeXmtrLoc = ""
            ArrlSectCode4maps = ""

            SectonHomeX = StateCodeXmtrLoc
            If OperatingPortable Then GoTo ExitDetermineSection
            If DxccPrefixXmtrLoc = "Unknown" Then GoTo ExitDetermineSection

            ' for HI puts in the PAC section
            ' for AK puts in the AK section
            If DxccPrefixXmtrLoc = "KH6" Then StateCodeXmtrLoc = "HI"
            If DxccPrefixXmtrLoc = "KL" Then StateCodeXmtrLoc = "AK"

            ' check for a valid state-code
            If StateCodeXmtrLoc.Length <> 2 Then GoTo CheckForKnownDxccPrefix

            SectonHomeX = StateCodeXmtrLoc

            ' check other states that do NOT have a section, and get assigned to a special section
            If SectonHomeX = "HI" Then
                ArrlSectCodeXmtrLoc = "PAC"
                ArrlSectCode4maps = "PAC"
                GoTo ExitDetermineSection
            End If
            If SectonHomeX = "AK" Then
                ArrlSectCodeXmtrLoc = "AK"
                ArrlSectCode4maps = "AK"
                GoTo ExitDetermineSection
            End If
            If SectonHomeX = "DC" Or SectonHomeX = "MD" Then
                ArrlSectCodeXmtrLoc = "MDC"
                ArrlSectCode4maps = "MDC"
                GoTo ExitDetermineSection
            End If
            ' Pacific territories are logged as PAC but get no map code, e.g. "GU" gives "PAC" and
            ' "".
            If SectonHomeX = "AS" Or SectonHomeX = "FM" Or SectonHomeX = "GU" Or SectonHomeX = "GU" _
                Or SectonHomeX = "MH" Or SectonHomeX = "MP" Or SectonHomeX = "PW" Or SectonHomeX = "UM" Then
                ArrlSectCodeXmtrLoc = "PAC"
                ArrlSectCode4maps = ""
                GoTo ExitDetermineSection
            End If
            ' Canada
            If SectonHomeX = "NB" Or SectonHomeX = "NS" Then
                ArrlSectCodeXmtrLoc = "MAR"
                ArrlSectCode4maps = SectonHomeX
                GoTo ExitDetermineSection
            End If
            If SectonHomeX = "NT" Or SectonHomeX = "NU" Or SectonHomeX = "YT" Then
                ArrlSectCodeXmtrLoc = "NT"
                ArrlSectCode4maps = SectonHomeX
                GoTo ExitDetermineSection
            End If

            ' check whether this state has a valid Section
            SectonHomeX = StateCodeXmtrLoc
            ' J comes back as the matching row of the state table, or negative when the state is
            ' not listed; a county of "*" in that row marks a state with a single section.
            IndexOfRowXinArrayX(Arr_Ast_StateCode, SectonHomeX, J)
            If J >= 0 Then
                If Arr_Ast_County(J) = "*" Then
                    ' state only has one section, so no need to separate it into one of two sections
                    ArrlSectCodeXmtrLoc = SectonHomeX
                    ArrlSectCode4maps = SectonHomeX
                    GoTo ExitDetermineSection
                End If
            End If
            ' the sate has two sections, so use the home location zip-code to determine the correct section
            CountyHomeX = CountyXmtrLoc
            ' For the eight split states, the home county is compared with every state/county row
            ' and the first match supplies the section; if no row matches, control falls through
            ' to the later checks.
            If SectonHomeX = "CA" Or SectonHomeX = "FL" Or SectonHomeX = "MA" Or SectonHomeX = "NJ" _
                Or SectonHomeX = "NY" Or SectonHomeX = "PA" Or SectonHomeX = "TX" Or SectonHomeX = "WA" Then
                ' code assumes that each zip-code is within a single county, but possibly a different section in the same county
                CountyHomeX = CountyHomeLoc.Trim
                If CountyHomeX.Length >= 1 Then
                    Dim LoopEnd2X As Integer = NumArrAstRecords - 1
                    For J = 0 To LoopEnd2X
                        If Arr_Ast_StateCode(J) = SectonHomeX And Arr_Ast_County(J) = CountyHomeX Then
                            ArrlSectCodeXmtrLoc = Arr_Ast_ArrlSectionCode(J)
                            ArrlSectCode4maps = ArrlSectCodeXmtrLoc
                            GoTo ExitDetermineSection
                        End If
                    Next
                End If
            End If

            ' code to replace full logic ..  'ARRL-Section-Determination-v15-Final-3.pdf'   11/28/2016
            ' assign xmtr section
            ZipX = ZipHomeLoc
            ' Ontario defaults to "ONN" and is then narrowed by the first letter of the postal
            ' code: "K" gives "ONE", "M" gives "GH", "L" or "N" gives "ONS". StartsWith is
            ' case-sensitive, so a lower-case code stays "ONN".
            If SectonHomeX = "ON" Then
                ArrlSectCodeXmtrLoc = "ONN"
                If ZipX.StartsWith("K") Then ArrlSectCodeXmtrLoc = "ONE"
                If ZipX.StartsWith("M") Then ArrlSectCodeXmtrLoc = "GH"
                If ZipX.StartsWith("L") Or ZipX.StartsWith("N") Then ArrlSectCodeXmtrLoc = "ONS"
                ArrlSectCode4maps = ArrlSectCodeXmtrLoc
                GoTo ExitDetermineSection
            End If

' Reached directly for a bad state code, or by falling through when no state rule matched.
CheckForKnownDxccPrefix:

            ' if the dxcc-prefix is in the Dxcc table
            PrefixX = DxccPrefixXmtrLoc
            ' A prefix that is missing from the prefix table exits with both codes still empty.
            IndexOfRowXinArrayX(Arr_dpt_DxccPrefix, PrefixX, J)
            If J < 0 Then GoTo ExitDetermineSection
            ' for K prefixes, assume non of the above worked, so default to no-stat area (no section)
            If DxccPrefixXmtrLoc = "K" Then
                ArrlSectCodeXmtrLoc = ""
                ArrlSectCode4maps = ""
            Else
                ' for all other prefixes (asume dx-not-in-usa-or-canada and dx-not-ant), default to dx-area (no section)
                ArrlSectCodeXmtrLoc = "DX"
                ArrlSectCode4maps = ""
            End If

ExitDetermineSection:

        Catch ex As Exception
            Dim ExStr As String = ex.Message.ToString
            MessageBoxText = "FormFd" & " " & " .. " & " " & "Determine-The-Secton" &
                crlf & crlf & ExStr
            CommonErrorAbortRoutine()
        End Try

    End Sub

    ''' <summary>
    ''' Closes the radio serial port, saves the rig settings with the enabled flag set to "N" to the
    ''' current log's defaults table, and unlocks manual frequency, band and mode entry.
    ''' </summary>
    Private Sub DisableRigInterface()

        Dim Temps As String

        Try

            ' The flag is cleared before the settings string is built, so the saved record shows
            ' the interface as disabled.
            RigContEnabledYn = "N"

            RcCommPort.Close()
            RcCommPort.Dispose()

            ' The record is stored as "~"-delimited fields with a leading "~", in this order: rig
            ' type, port, baud, parity, data bits, stop bits, rig address, enabled flag.
            Temps = "~" & RigContRigType & "~" & RigContCommPort & "~" & RigContBaudRate _
                & "~" & RigContParity & "~" & RigContDataBits & "~" & RigContStopBits _
                & "~" & RigContRigAddr & "~" & RigContEnabledYn
            LogDefRigContFields = Temps
            ' The SQL set clause is built from the global fields first, and then written to the
            ' defaults table of the log that is open.
            CreateUpdRecSetStrForSqlStmt("LogDefaultsTable")
            UpdateTheLogDefaultsTable(FullNameOfCurrentLogOpen)

            ' With rig control off, frequency, band and mode must be typed or picked by hand, so
            ' these controls are cleared or enabled.
            TbFreq.Text = ""
            TbFreq.Enabled = True
            ComboBand.Enabled = True
            ComboMode.Enabled = True

            Temps = "MicroLog can no longer interface with the radio." & crlf & crlf & "You have to go" & _
                " back to the (rig-interface) screen to try and re-enable it."
            MessageBoxText = Temps
            MessageBoxTitleBar = "  Rig interface is disabled."
            DispWarningOrNoteDialogBox("h", "N", "W", MessageBoxTitleBar, False, False, "ok")

        Catch ex As Exception
            Dim ExStr As String = ex.Message.ToString
            MessageBoxText = "FormMm" & " " & " .. " & " " & "Disable-Rig-Interface" &
                crlf & crlf & ExStr
            CommonErrorAbortRoutine()
        End Try

    End Sub

    ''' <summary>
    ''' Shows the shared band bitmap itself rather than a copy, so the picture box displays whatever
    ''' is later drawn onto BitMapFdBand once it is repainted.
    ''' </summary>
    Private Sub DispBandChart()

        Try

            'loads band chart graphic into picture-box
            'click on band bar to move user into that band

            Dim Graphic As Graphics = Graphics.FromImage(BitMapFdBand)
            Graphic.InterpolationMode = InterpolationMode.HighQualityBicubic
            Graphic.Dispose()
            PicBoxBandChart.Image = BitMapFdBand

        Catch ex As Exception
            Dim ExStr As String = ex.Message.ToString
            MessageBoxText = "FormFd" & " " & " .. " & " " & "Disp-Band-Chart-On-Form" &
                crlf & crlf & ExStr
            CommonErrorAbortRoutine()
        End Try

    End Sub

    ''' <summary>
    ''' Shows the bearing and distance from my default position to the transmitter location, or
    ''' leaves the label blank when the coordinates are missing or rejected.
    ''' </summary>
    Private Sub DispBearing()

        Try

            ' For "ANT" the routine exits before the label is cleared, so the previous text stays
            ' on screen.
            If DxccPrefixXmtrLoc = "ANT" Then Exit Sub

            LabBear.Text = ""

            ' if latitude and longitude  not loaded leave
            Dim Bearing As String = ""
            Dim Distance As String = ""

            If LatitudeXmtrLoc = "" Or LongitudeXmtrLoc = "" Then Exit Sub

            ' if their latitude or longitude is not valid leave
            ValidateLatLong("Lat", LatitudeXmtrLoc)
            If LatitudeXmtrLoc = "" Then Exit Sub
            ValidateLatLong("Long", LongitudeXmtrLoc)
            If LongitudeXmtrLoc = "" Then Exit Sub

            ' calc and disp bearing and distance
            MyLatitude = DefMyLatitude
            MyLongitude = DefMyLongitude
            CalcBearingAndDist(LatitudeXmtrLoc, LongitudeXmtrLoc, Bearing, Distance)
            ' For example, a bearing "45" and a distance "1200" display as "45 - 1200 Mi"; an
            ' empty bearing leaves the label blank.
            If Bearing <> "" Then LabBear.Text = Bearing & " - " & Distance & " Mi"

        Catch ex As Exception
            Dim ExStr As String = ex.Message.ToString
            MessageBoxText = "FormFd" & " " & " .. " & " " & "Disp-Bearing" &
                crlf & crlf & ExStr
            CommonErrorAbortRoutine()
        End Try

    End Sub

    ''' <summary>
    ''' SorH "hide" restores the notes box and re-enables the "?" button; any other value shows a
    ''' red, centred wait message, reading "Reloading" only when LorRL is "reload".
    ''' </summary>
    Private Sub DispLogLoadWaitMessage(ByVal LorRL As String, ByVal SorH As String)

        Try

            If SorH = "hide" Then
                TbNotes.Text = ""
                TbNotes.ForeColor = ListViewLog.ForeColor
                TbNotes.TextAlign = HorizontalAlignment.Left
                TbNotes.Refresh()
                ButtonQm.Enabled = True
                ButtonQm.Text = "?"
                Exit Sub
            End If

            Dim MsgX As String = "Loading your log .. this may take a minute"
            If LorRL = "reload" Then MsgX = "Reloading your log .. this may take a minute"

            ' Refresh repaints the box right away, so the message is visible before the caller
            ' starts the long log load.
            TbNotes.Text = MsgX
            TbNotes.ForeColor = Color.Red
            TbNotes.TextAlign = HorizontalAlignment.Center
            TbNotes.Refresh()
            ButtonQm.Enabled = False
            ButtonQm.Text = ""

        Catch ex As Exception
            Dim ExStr As String = ex.Message.ToString
            MessageBoxText = "FormFd" & " " & " .. " & " " & "Display-Log-Load-Wait-Message" &
                crlf & crlf & ExStr
            CommonErrorAbortRoutine()
        End Try

    End Sub

    Private Sub DispLogNameAtTop()

        Try

            ' Fills OpenLogLongName and OpenLogShortName from the full path of the open log; the
            ' short name goes to both the title text and the label.
            ExtractLogNameFromFullName(FullNameOfCurrentLogOpen, OpenLogLongName, OpenLogShortName)

            TitleBarLine = "Log Name = " & OpenLogShortName
            LabLogName.Text = "Log Name = " & OpenLogShortName & "  ..  " & "Field-Day  Module"

        Catch ex As Exception
            Dim ExStr As String = ex.Message.ToString
            MessageBoxText = "FormFd" & " " & " .. " & " " & "Disp-Log-Name-In-Contact-Box" &
                crlf & crlf & ExStr
            CommonErrorAbortRoutine()
        End Try

    End Sub

    ''' <summary>
    ''' Builds one line from the name and home address for the contact label and for the global
    ''' NameCityStateCntry.
    ''' </summary>
    Private Sub DispNameAddrInContactBox()

        Dim NamePlusAddr As String

        Try

            ' add in all the fields needed for the name / addr - use " .. " as char-str-delim
            NamePlusAddr = ""

            ' The first name is left out for club stations. First and last name are joined by a
            ' space and every later part by " .. ", e.g. "Ann", "Lee", "Reno", "NV", "USA" gives
            ' "Ann Lee .. Reno .. NV .. USA".
            If FirstName <> "" And TypeStation <> "club" Then NamePlusAddr = FirstName
            If LastName <> "" Then
                If NamePlusAddr <> "" Then NamePlusAddr = NamePlusAddr & " "
                NamePlusAddr = NamePlusAddr & LastName
            End If
            If CityHomeLoc <> "" Then
                If NamePlusAddr <> "" Then NamePlusAddr = NamePlusAddr & " .. "
                NamePlusAddr = NamePlusAddr & CityHomeLoc
            End If
            If StateCodeHomeLoc <> "" Then
                If NamePlusAddr <> "" Then NamePlusAddr = NamePlusAddr & " .. "
                NamePlusAddr = NamePlusAddr & StateCodeHomeLoc
            End If
            If CountryHomeLoc <> "" Then
                If NamePlusAddr <> "" Then NamePlusAddr = NamePlusAddr & " .. "
                NamePlusAddr = NamePlusAddr & CountryHomeLoc
            End If

            ' Portable operation appends "(portable)" plus two spaces and then the transmitter
            ' country, with no separator between them.
            If OperatingPortable Then
                If NamePlusAddr <> "" Then NamePlusAddr = NamePlusAddr & " .. "
                NamePlusAddr = NamePlusAddr & "(portable)  "
                If CountryXmtrLoc <> "" Then NamePlusAddr = NamePlusAddr & CountryXmtrLoc
            End If

            ' limit char-str to label width to make routine more efficient
            If NamePlusAddr.Length <= 150 Then
                LabNaAdr.Text = " " & NamePlusAddr
            Else
                LabNaAdr.Text = " " & NamePlusAddr.Substring(0, 150)
            End If

            ' made global so can be used to create calendar record
            NameCityStateCntry = NamePlusAddr

        Catch ex As Exception
            Dim ExStr As String = ex.Message.ToString
            MessageBoxText = "FormFd" & " " & " .. " & " " & "Disp-Name-Addr-In-Contact-Box" &
                crlf & crlf & ExStr
            CommonErrorAbortRoutine()
        End Try

    End Sub

    ''' <summary>
    ''' loads the US map into a picture-box
    ''' </summary>
    Private Sub DispFdUsMap()

        Try

            ' A new bitmap is read from the map file on every call, so any marks drawn on the old
            ' displayed image are dropped.
            Dim TempMap As New Bitmap(FullNameOfFdUsMap)
            Dim Graphic As Graphics = Graphics.FromImage(TempMap)
            Graphic.InterpolationMode = InterpolationMode.HighQualityBicubic
            Graphic.Dispose()

            ' The old image is disposed only after the swap, and only when it is not the working
            ' bitmap that the Create routine and its Graphics still use.
            Dim OldMap As Image = PicBoxUsMap.Image
            PicBoxUsMap.Image = TempMap
            If OldMap IsNot Nothing AndAlso OldMap IsNot BitMapFdUsMap Then OldMap.Dispose()
            ' Marks are redrawn over the freshly loaded map.
            ModifyUsMapPicBox("paint")

        Catch ex As Exception
            Dim ExStr As String = ex.Message.ToString
            MessageBoxText = "FormFd" & " " & " .. " & " " & "Disp-Fd-Us-Map-On-Form" &
                crlf & crlf & ExStr
            CommonErrorAbortRoutine()
        End Try

    End Sub

    Private Sub DispFdVeMap()

        Try

            ' Same load, swap and guarded dispose as the US map, for the Ve map.
            Dim TempMap As New Bitmap(FullNameOfFdVeMap)
            Dim Graphic As Graphics = Graphics.FromImage(TempMap)
            Graphic.InterpolationMode = InterpolationMode.HighQualityBicubic
            Graphic.Dispose()

            Dim OldMap As Image = PicBoxVeMap.Image
            PicBoxVeMap.Image = TempMap
            If OldMap IsNot Nothing AndAlso OldMap IsNot BitMapFdVeMap Then OldMap.Dispose()
            ModifyVeMapPicBox("paint")

        Catch ex As Exception
            Dim ExStr As String = ex.Message.ToString
            MessageBoxText = "FormFd" & " " & " .. " & " " & "Disp-Fd-Ve-Map" &
                crlf & crlf & ExStr
            CommonErrorAbortRoutine()
        End Try

    End Sub

    Private Sub DispFdWoMap()

        Try

            ' Same load, swap and guarded dispose as the world map's counterparts, for the world
            ' map.
            Dim TempMap As New Bitmap(FullNameOfFdWoMap)
            Dim Graphic As Graphics = Graphics.FromImage(TempMap)
            Graphic.InterpolationMode = InterpolationMode.HighQualityBicubic
            Graphic.Dispose()

            Dim OldMap As Image = PicBoxWoMap.Image
            PicBoxWoMap.Image = TempMap
            If OldMap IsNot Nothing AndAlso OldMap IsNot BitMapFdWoMap Then OldMap.Dispose()
            ModifyWoMapPicBox("paint")

        Catch ex As Exception
            Dim ExStr As String = ex.Message.ToString
            MessageBoxText = "FormFd" & " " & " .. " & " " & "Disp-Fd-World-Map" &
                crlf & crlf & ExStr
            CommonErrorAbortRoutine()
        End Try

    End Sub

    ''' <summary>
    ''' function to extract a qrz.com field from the web-File-String
    ''' </summary>
    ''' <param name="FldName">field name</param>
    ''' <param name="Fld">field to be populated with data</param>
    Private Sub ExtractQrzField(ByVal FldName As String, ByRef Fld As String)

        Dim PositionOfStartBracket As Integer
        Dim PositionOfEndBracket As Integer
        Dim PositionOfStartOfDate As Integer
        Dim LenQrzField As Integer

        ' Fld is cleared first, so callers get an empty string when the opening tag is absent or
        ' the closing tag sits too early.
        Fld = ""

        LenQrzField = FldName.Length

        Dim FieldMarkerX As String = "<" & FldName.Trim & ">"
        PositionOfStartBracket = DataFromQrzWebSite.IndexOf(FieldMarkerX, StringComparison.CurrentCultureIgnoreCase)
        If PositionOfStartBracket < 0 Then Exit Sub

        FieldMarkerX = "</" & FldName.Trim & ">"
        PositionOfEndBracket = DataFromQrzWebSite.IndexOf(FieldMarkerX, StringComparison.CurrentCultureIgnoreCase)
        If PositionOfEndBracket < LenQrzField + 3 Then Exit Sub
        ' The data starts just past "<", the name and ">". For example, with "fname" in
        ' "<fname>Ann</fname>" the start is 0+5+2=7, the closing tag is at 10, and the substring
        ' of length 3 is "Ann".
        PositionOfStartOfDate = PositionOfStartBracket + LenQrzField + 2

        Fld = DataFromQrzWebSite.Substring(PositionOfStartOfDate, PositionOfEndBracket - PositionOfStartOfDate)
        Fld = Fld.Trim

    End Sub

End Class
