' Draws the Field Day pin maps and writes a band/mode QSO tally. Each map routine rebuilds its
' bitmap and has a PaintThe…Map routine stamp a small blue dot for every worked section or prefix.
' It then adds a large red dot at the current station's location, with a smaller blue dot inside
' when that location is already worked. The Modify routines repaint the other maps with "Paint",
' which clears their red markers. The paint loops reuse the form's red-dot coordinate fields as
' scratch, so those fields must be read after painting. Option Compare Text makes every = and <>
' string test here ignore case, so "cw" also matches "CW".
Option Compare Text

Partial Public Class FormFd
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Centre pixel of the current red marker on the VE map, read from the section table. The VE
    ''' paint loop also writes these as scratch, so until the Modify routine reloads them they hold
    ''' the last dot drawn.
    ''' </summary>
    Dim RedDotFdVeMapTop As Integer
    Dim RedDotFdVeMapLeft As Integer
    ''' <summary>
    ''' Same pair for the world map, shared in the same way with PaintTheFdWoMap.
    ''' </summary>
    Dim RedDotFdWoMapTop As Integer
    Dim RedDotFdWoMapLeft As Integer

    ''' <summary>
    ''' Folder picked in the report's folder dialog; the breakdown file is written there, not in the
    ''' default text-file folder.
    ''' </summary>
    Dim ReportAppFolder As String

    '=============================================================================================
    Private Sub ModifyVeMapPicBox(AddOrDel As String)
        ' Action codes Paint, Esc, Add, Chg and Del only redraw the base map with worked dots. Ce
        ' and Sel go on to place the station marker. Any other code returns and leaves the picture
        ' box as it was.
        Try
            Dim VeRow4map As Integer
            Dim WorkedAlready As Integer
            Dim XcoorRedDot As Integer
            Dim YcoorRedDot As Integer
            Dim XcoorWrkd1 As Integer
            Dim YcoorWrkd1 As Integer
            Dim VeSectCode As String

            ' The marker is centred on the table pixel by offsetting half the diameter. A centre
            ' of (300,120) gives a 10-pixel circle drawn from (295,115).
            Dim RedDotDiameter As Integer = 10
            Dim RedDotRadius As Integer = RedDotDiameter \ 2

            If AddOrDel = "Paint" Then
                'just want to paint the base map
                GoTo LeaveHere
            ElseIf AddOrDel = "Ce" Then
            ElseIf AddOrDel = "Esc" Then
                GoTo LeaveHere
            ElseIf AddOrDel = "Sel" Then
            ElseIf AddOrDel = "Add" Then
                GoTo LeaveHere
            ElseIf AddOrDel = "Chg" Then
                GoTo LeaveHere
            ElseIf AddOrDel = "Del" Then
                GoTo LeaveHere
            Else
                Exit Sub
            End If

            ' The marker is drawn only for a non-blank call whose location is VE, with a
            ' two-character state code and a non-empty section. If any check fails, the plain map
            ' is still repainted.
            If TbCall.Text.Trim = "" Then GoTo LeaveHere
            If DxccPrefixXmtrLoc <> "VE" Then GoTo LeaveHere
            If StateCodeXmtrLoc = "" Then GoTo LeaveHere
            If StateCodeXmtrLoc.Length <> 2 Then GoTo LeaveHere

            If ArrlSectCode4maps = "" Then GoTo LeaveHere

            'this is for the Us and Ve sub section portion
            ModifyUsMapPicBox("Paint")
            ' Repainting the US and world maps with Paint clears any red marker they held, so the
            ' station shows on the VE map only. Paint returns before its own cross-calls, so these
            ' calls never come back here.
            ModifyWoMapPicBox("Paint")

            VeSectCode = ArrlSectCode4maps
            ' A negative row means the section is not in the section table, and the plain map is
            ' shown.
            IndexOfRowXinArrayX(Arr_Md4fduvm_ArrlSectionCode, VeSectCode, VeRow4map)
            If VeRow4map < 0 Then GoTo LeaveHere

            ' The bitmap is rebuilt and worked dots are painted before the marker coordinates are
            ' read. PaintTheFdVeMap overwrites RedDotFdVeMapTop and RedDotFdVeMapLeft while it
            ' loops, so reading them earlier would lose them.
            CreateBitMapforFdVeMap("new")
            PaintTheFdVeMap()

            RedDotFdVeMapTop = CInt(Arr_Md4fduvm_UsVeMapRdYPix(VeRow4map))
            RedDotFdVeMapLeft = CInt(Arr_Md4fduvm_UsVeMapRdXPix(VeRow4map))
            ' A zero coordinate marks a section with no pixel position; the map is shown with
            ' worked dots but no marker.
            If RedDotFdVeMapTop = 0 Or RedDotFdVeMapLeft = 0 Then GoTo ShowMap

            XcoorRedDot = RedDotFdVeMapLeft - RedDotRadius
            YcoorRedDot = RedDotFdVeMapTop - RedDotRadius
            GraphicFdVeMap.FillEllipse(Brushes.Red, XcoorRedDot, YcoorRedDot, RedDotDiameter, RedDotDiameter)

            ' If the section is already in the worked VE list, a blue dot is added inside the red
            ' one.
            IndexOfRowXinArrayX(FdArrVeWorkedSections, ArrlSectCode4maps, WorkedAlready)
            If WorkedAlready < 0 Then GoTo ShowMap

            ' An offset of 2 centres the smaller dot, since (10 - 6) / 2 = 2 and both circles then
            ' share one centre.
            XcoorWrkd1 = XcoorRedDot + 2
            YcoorWrkd1 = YcoorRedDot + 2
            GraphicFdVeMap.FillEllipse(Brushes.Blue, XcoorWrkd1, YcoorWrkd1, 6, 6)

ShowMap:
            PicBoxVeMap.Image = BitMapFdVeMap
            Exit Sub

' Common exit for refresh-only codes and failed checks: a fresh bitmap with worked dots and no
' marker.
LeaveHere:
            CreateBitMapforFdVeMap("new")
            PaintTheFdVeMap()
            PicBoxVeMap.Image = BitMapFdVeMap
            Exit Sub

        Catch ex As Exception
            ' Errors are reported through the shared abort routine, with the routine name ahead of
            ' the exception text.
            MessageBoxText = "FormFd  ..  Modify-Ve-Map-PicBoxes" & ControlChars.CrLf & ControlChars.CrLf & ex.Message.ToString
            CommonErrorAbortRoutine()
            Exit Sub
        End Try

    End Sub   'Modify-Ve-Map-PicBoxes
    '=============================================================================================
    Private Sub ModifyWoMapPicBox(AddOrDel As String)
        ' Same action codes and exits as ModifyVeMapPicBox, but for the world map, keyed by the
        ' DXCC prefix of the station's location.
        Try
            Dim XcoorRedDot As Integer
            Dim YcoorRedDot As Integer
            Dim XcoorWrkd1 As Integer
            Dim YcoorWrkd1 As Integer

            Dim WorldPrefixRow4map As Integer
            Dim WorkedAlready As Integer
            Dim WorldPrefix4map As String

            ' The world marker is larger: a 30-pixel red dot with a 20-pixel blue inner dot offset
            ' by (30 - 20) / 2 = 5.
            Dim RedDotDiameter As Integer = 30
            Dim RedDotRadius As Integer = RedDotDiameter \ 2

            If AddOrDel = "Paint" Then
                'just want to paint the base map
                GoTo LeaveHere
            ElseIf AddOrDel = "Ce" Then
            ElseIf AddOrDel = "Esc" Then
                GoTo LeaveHere
            ElseIf AddOrDel = "Sel" Then
            ElseIf AddOrDel = "Add" Then
                GoTo LeaveHere
            ElseIf AddOrDel = "Chg" Then
                GoTo LeaveHere
            ElseIf AddOrDel = "Del" Then
                GoTo LeaveHere
            Else
                Exit Sub
            End If

            If TbCall.Text.Trim = "" Then GoTo LeaveHere

            ' The marker needs a non-blank call and a prefix found in the world table. Otherwise
            ' only the base map with worked dots is shown.
            If DxccPrefixXmtrLoc = "" Then GoTo LeaveHere
            WorldPrefix4map = DxccPrefixXmtrLoc
            IndexOfRowXinArrayX(Arr_Md4dm_WorldMapDxccPrefix, WorldPrefix4map, WorldPrefixRow4map)
            If WorldPrefixRow4map < 0 Then GoTo LeaveHere

            ' The US map is repainted unless the prefix is K, KL or KH6, and the VE map unless it
            ' is VE. A station in those areas therefore keeps its section marker there as well as
            ' the world marker.
            If DxccPrefixXmtrLoc <> "K" And DxccPrefixXmtrLoc <> "KL" And DxccPrefixXmtrLoc <> "KH6" Then
                ModifyUsMapPicBox("Paint")
            End If

            If DxccPrefixXmtrLoc <> "VE" Then
                ModifyVeMapPicBox("Paint")
            End If

            ' Worked prefixes are painted first because PaintTheFdWoMap reuses RedDotFdWoMapTop
            ' and RedDotFdWoMapLeft. Those fields are then reloaded for the station's own prefix.
            CreateBitMapforFdWoMap("new")
            PaintTheFdWoMap()

            RedDotFdWoMapTop = CInt(Arr_Md4dm_FdWorldMapRdYPix(WorldPrefixRow4map))
            RedDotFdWoMapLeft = CInt(Arr_Md4dm_FdWorldMapRdXPix(WorldPrefixRow4map))
            If RedDotFdWoMapTop = 0 Or RedDotFdWoMapLeft = 0 Then GoTo ShowMap

            XcoorRedDot = RedDotFdWoMapLeft - RedDotRadius
            YcoorRedDot = RedDotFdWoMapTop - RedDotRadius
            GraphicFdWoMap.FillEllipse(Brushes.Red, XcoorRedDot, YcoorRedDot, RedDotDiameter, RedDotDiameter)

            ' An already-worked prefix gets the inner blue dot; one not yet worked shows red only.
            IndexOfRowXinArrayX(FdArrDxWorkedPrefixes, WorldPrefix4map, WorkedAlready)
            If WorkedAlready < 0 Then GoTo ShowMap

            XcoorWrkd1 = XcoorRedDot + 5
            YcoorWrkd1 = YcoorRedDot + 5
            GraphicFdWoMap.FillEllipse(Brushes.Blue, XcoorWrkd1, YcoorWrkd1, 20, 20)

ShowMap:
            PicBoxWoMap.Image = BitMapFdWoMap
            Exit Sub

LeaveHere:
            CreateBitMapforFdWoMap("new")
            PaintTheFdWoMap()
            PicBoxWoMap.Image = BitMapFdWoMap
            Exit Sub

        Catch ex As Exception
            MessageBoxText = "FormFd  ..  Modify-Dx-Map-Pic-Boxes" & ControlChars.CrLf & ControlChars.CrLf & ex.Message.ToString
            CommonErrorAbortRoutine()
            Exit Sub
        End Try

    End Sub   'Modify-Dx-Map-Pic-Boxes
    '=============================================================================================
    Private Sub PaintTheFdUsMap()
        ' Stamps a 4-pixel blue dot on the US bitmap for each worked section that has a table row
        ' and non-zero pixel coordinates. The caller must have built the bitmap already and must
        ' assign it to the picture box itself.
        Try
            Dim Idx As Integer
            Dim Rw4map As Integer
            Dim UsSectCode As String

            Dim RedDotDiameter As Integer = 4
            Dim RedDotRadius As Integer = RedDotDiameter \ 2

            ' With no worked sections the bitmap stays the plain base map.
            If FdNumWorkedUsSections < 1 Then Exit Sub

            For Idx = 0 To FdNumWorkedUsSections - 1
                UsSectCode = FdArrUsWorkedSections(Idx)
                ' NLI entries are never drawn on the US map.
                If UsSectCode = "NLI" Then Continue For

                IndexOfRowXinArrayX(Arr_Md4fduvm_ArrlSectionCode, UsSectCode, Rw4map)
                If Rw4map < 0 Then Continue For

                ' These fields are used as scratch, so after the loop they keep the position of
                ' the last dot drawn.
                RedDotFdUsMapTop = CInt(Arr_Md4fduvm_UsVeMapRdYPix(Rw4map))
                RedDotFdUsMapLeft = CInt(Arr_Md4fduvm_UsVeMapRdXPix(Rw4map))
                If RedDotFdUsMapTop = 0 Or RedDotFdUsMapLeft = 0 Then Continue For

                Dim XcoorRedDot As Integer = RedDotFdUsMapLeft - RedDotRadius
                Dim YcoorRedDot As Integer = RedDotFdUsMapTop - RedDotRadius
                GraphicFdUsMap.FillEllipse(Brushes.Blue, XcoorRedDot, YcoorRedDot, RedDotDiameter, RedDotDiameter)
            Next

            Exit Sub

        Catch ex As Exception
            MessageBoxText = "FormFd  ..  Paint-The-Fd-Us-Map" & ControlChars.CrLf & ControlChars.CrLf & ex.Message.ToString
            CommonErrorAbortRoutine()
            Exit Sub
        End Try

    End Sub    'Paint-The-Fd-Us-Map
    '=============================================================================================
    Private Sub PaintTheFdVeMap()
        ' Same dot stamping as the US painter, for worked VE sections with no section excluded. It
        ' overwrites RedDotFdVeMapTop and RedDotFdVeMapLeft, which is why ModifyVeMapPicBox reads
        ' them only after calling it.
        Try
            Dim Idx As Integer
            Dim Rw4map As Integer
            Dim VeSectCode As String

            Dim RedDotDiameter As Integer = 4
            Dim RedDotRadius As Integer = RedDotDiameter \ 2

            If FdNumWorkedVeSections < 1 Then Exit Sub

            For Idx = 0 To FdNumWorkedVeSections - 1
                VeSectCode = FdArrVeWorkedSections(Idx)

                IndexOfRowXinArrayX(Arr_Md4fduvm_ArrlSectionCode, VeSectCode, Rw4map)
                If Rw4map < 0 Then Continue For

                RedDotFdVeMapTop = CInt(Arr_Md4fduvm_UsVeMapRdYPix(Rw4map))
                RedDotFdVeMapLeft = CInt(Arr_Md4fduvm_UsVeMapRdXPix(Rw4map))
                If RedDotFdVeMapTop = 0 Or RedDotFdVeMapLeft = 0 Then Continue For

                Dim XcoorRedDot As Integer = RedDotFdVeMapLeft - RedDotRadius
                Dim YcoorRedDot As Integer = RedDotFdVeMapTop - RedDotRadius
                GraphicFdVeMap.FillEllipse(Brushes.Blue, XcoorRedDot, YcoorRedDot, RedDotDiameter, RedDotDiameter)
            Next

            Exit Sub

        Catch ex As Exception
            MessageBoxText = "FormFd  ..  Paint-The-Fd-Ve-Map" & ControlChars.CrLf & ControlChars.CrLf & ex.Message.ToString
            CommonErrorAbortRoutine()
            Exit Sub
        End Try

    End Sub   'Paint-The-Fd-Ve-Map
    '=============================================================================================
    Private Sub PaintTheFdWoMap()
        ' Stamps a 10-pixel blue dot for each worked prefix that has a world-table row, a paint
        ' code other than N and non-zero pixel coordinates.
        Try
            Dim Idx As Integer
            Dim Rw4map As Integer
            Dim WorldPrefix As String
            Dim PaintCode As String

            Dim RedDotDiameter As Integer = 10
            Dim RedDotRadius As Integer = RedDotDiameter \ 2

            ' With no worked prefixes it returns before assigning the image, leaving that to the
            ' caller.
            If FdNumWorkedDxPrefixes < 1 Then Exit Sub

            For Idx = 0 To FdNumWorkedDxPrefixes - 1
                WorldPrefix = FdArrDxWorkedPrefixes(Idx)

                IndexOfRowXinArrayX(Arr_Md4dm_WorldMapDxccPrefix, WorldPrefix, Rw4map)
                If Rw4map < 0 Then Continue For

                ' Any paint code other than N, including a blank one, becomes P and is painted;
                ' only N suppresses the dot.
                PaintCode = Arr_Md4dm_FdWorldMapPaintCode(Rw4map).ToUpper
                If PaintCode <> "N" Then PaintCode = "P"
                If PaintCode = "N" Then Continue For

                RedDotFdWoMapTop = CInt(Arr_Md4dm_FdWorldMapRdYPix(Rw4map))
                RedDotFdWoMapLeft = CInt(Arr_Md4dm_FdWorldMapRdXPix(Rw4map))
                If RedDotFdWoMapTop = 0 Or RedDotFdWoMapLeft = 0 Then Continue For

                Dim XcoorRedDot As Integer = RedDotFdWoMapLeft - RedDotRadius
                Dim YcoorRedDot As Integer = RedDotFdWoMapTop - RedDotRadius
                GraphicFdWoMap.FillEllipse(Brushes.Blue, XcoorRedDot, YcoorRedDot, RedDotDiameter, RedDotDiameter)

                ' Add the 6 most inner islands
                If Arr_Md4dm_WorldMapDxccPrefix(Rw4map) = "YB" Then
                    ' For the YB row, six extra dots are drawn at fixed pixel positions. These
                    ' positions are top-left corners rather than centres, so no radius offset is
                    ' applied.
                    GraphicFdWoMap.FillEllipse(Brushes.Blue, 744, 372, RedDotDiameter, RedDotDiameter)
                    GraphicFdWoMap.FillEllipse(Brushes.Blue, 762, 372, RedDotDiameter, RedDotDiameter)
                    GraphicFdWoMap.FillEllipse(Brushes.Blue, 774, 392, RedDotDiameter, RedDotDiameter)
                    GraphicFdWoMap.FillEllipse(Brushes.Blue, 714, 373, RedDotDiameter, RedDotDiameter)
                    GraphicFdWoMap.FillEllipse(Brushes.Blue, 809, 379, RedDotDiameter, RedDotDiameter)
                    GraphicFdWoMap.FillEllipse(Brushes.Blue, 752, 355, RedDotDiameter, RedDotDiameter)
                End If
            Next
            ' Unlike the US and VE painters, this one assigns the finished bitmap to its picture
            ' box itself.
            PicBoxWoMap.Image = BitMapFdWoMap

            Exit Sub

        Catch ex As Exception
            MessageBoxText = "FormFd  ..  Paint-The-World-Pin-Map" & ControlChars.CrLf & ControlChars.CrLf & ex.Message.ToString
            CommonErrorAbortRoutine()
            Exit Sub
        End Try

    End Sub   'Paint-The-World-Pin-Map
    '=============================================================================================
    Private Sub PrintBandModeQsoBreakdown(ByRef OkYn As String)
        ' Counts non-GOTA QSOs in the open log by band and mode, asks for an output folder and
        ' writes a fixed-width table there. OkYn becomes Y just before the folder dialog and N
        ' only if the dialog is cancelled.
        Try
            ' Only indices 0 to 11 are used. Rows 0-7 are matched by band label, 8 and 9 hold 1.25
            ' m and 70 cm under the labels 222 and 432, 10 collects 23 cm and 33 cm as Other, and
            ' 11 collects satellite QSOs.
            Dim BandInfo(15) As String
            Dim CwWrkd(15) As Integer
            Dim DigiWrkd(15) As Integer
            Dim PhoWrkd(15) As Integer

            Dim TestHisCall As String
            Dim TestHisGota As String
            Dim TestHisSat As String
            Dim TestHisBand As String
            Dim TestHisMode As String
            Dim TestMode As String
            Dim TestBand As String
            Dim g As Integer ' Band index

            Dim TotalBandQsosCw As Integer
            Dim TotalBandQsosDigi As Integer
            Dim TotalBandQsosPho As Integer
            Dim Spaces As String
            Dim SpacesToAdd As Integer
            Dim TextLine As String

            BandInfo(0) = "160 m"
            BandInfo(1) = "80 m"
            BandInfo(2) = "40 m"
            BandInfo(3) = "20 m"
            BandInfo(4) = "15 m"
            BandInfo(5) = "10 m"
            BandInfo(6) = "6 m"
            BandInfo(7) = "2 m"
            BandInfo(8) = "222"
            BandInfo(9) = "432"
            BandInfo(10) = "Other"
            BandInfo(11) = "Sat"

            For g = 0 To 14
                CwWrkd(g) = 0
                DigiWrkd(g) = 0
                PhoWrkd(g) = 0
            Next

            TotalBandQsosCw = 0
            TotalBandQsosDigi = 0
            TotalBandQsosPho = 0

            SqlString = "SELECT * FROM " & "HamLogTable"
            ' Opens HamLogTable of the current log for reading; the reader and connection used
            ' below come from this call.
            CreateConnectionToDb(FullNameOfCurrentLogOpen, SqlString, "read", "N")
            ' Skip reading if no records in the log.
            If FoundDbRecords = False Then GoTo DoneReading

            Do While DbDataReader.Read()  '  do this thru the entire file paying attention only to relevant records
                TestHisCall = DbDataReader("HisCall").ToString.Trim()
                ' A non-blank FdGotaOp marks a GOTA contact, and such records are skipped.
                TestHisGota = DbDataReader("FdGotaOp").ToString.Trim()
                ' Make sure only the non GOTA messages are processed
                If TestHisGota.Trim() <> "" Then Continue Do
                TestHisSat = DbDataReader("FdSat").ToString.Trim()
                ' FdSat N is blanked so that only Y sends a record to the satellite row.
                If TestHisSat = "N" Then TestHisSat = ""
                TestHisBand = DbDataReader("FdBand").ToString.Trim()
                ' Records with a blank band or mode are not counted at all.
                If TestHisBand = "" Then Continue Do
                TestHisMode = DbDataReader("FdMode").ToString.Trim()
                If TestHisMode = "" Then Continue Do

                TestBand = TestHisBand
                TestMode = TestHisMode

                ' HF, SSB, CW, Digital
                IndexOfRowXinArrayX(BandInfo, TestBand, g)
                If g >= 0 And g <= 7 Then
                    ' A satellite record skips every band row and is counted only in row 11,
                    ' whatever its band.
                    If TestHisSat = "Y" Then GoTo SatCheck
                    ' Modes other than cw, digital and phone add to no counter.
                    If TestMode = "cw" Then CwWrkd(g) += 1
                    If TestMode = "digital" Then DigiWrkd(g) += 1
                    If TestMode = "phone" Then PhoWrkd(g) += 1
                End If

                ' 222 or 432
                If TestBand = "1.25 m" Or TestBand = "70 cm" Then
                    If TestHisSat = "Y" Then GoTo SatCheck
                    ' Rows 8 and 9 are set directly in g, replacing the failed label lookup from
                    ' above.
                    If TestBand = "1.25 m" Then g = 8
                    If TestBand = "70 cm" Then g = 9
                    '_____________________________________________________________
                    If TestMode = "cw" Then CwWrkd(g) += 1
                    If TestMode = "digital" Then DigiWrkd(g) += 1
                    If TestMode = "phone" Then PhoWrkd(g) += 1
                End If

                ' 23 cm or 33 cm count as Other
                If TestBand = "23 cm" Or TestBand = "33 cm" Then
                    If TestHisSat = "Y" Then GoTo SatCheck
                    '_____________________________________________________________
                    If TestMode = "cw" Then CwWrkd(10) += 1
                    If TestMode = "digital" Then DigiWrkd(10) += 1
                    If TestMode = "phone" Then PhoWrkd(10) += 1
                End If

' Reached by fall-through for every record and by jump for satellite ones, but only FdSat Y adds
' here. For example, a 2 m phone satellite QSO counts under Sat/phone, not 2 m/phone.
SatCheck:
                ' Satellites
                If TestHisSat = "Y" Then
                    '_____________________________________________________________
                    If TestMode = "cw" Then CwWrkd(11) += 1
                    If TestMode = "digital" Then DigiWrkd(11) += 1
                    If TestMode = "phone" Then PhoWrkd(11) += 1
                End If
            Loop  ' loop around until done reading thru the entire logfile

DoneReading:
            ' Reader and connection are closed before the dialog opens, on the no-records path
            ' too.
            If Not DbDataReader.IsClosed Then DbDataReader.Close()
            DbConnection.Close()
            DbConnection.Dispose()

            '============================================================================
            Dim FileNameResult As String = PathOfDocTxtFilesDir & IO.Path.DirectorySeparatorChar & "BandModeQsoBreakdown.txt"

            ' The default text-file folder is created if missing so it can be offered as the
            ' dialog's starting path.
            If My.Computer.FileSystem.DirectoryExists(PathOfDocTxtFilesDir) = False _
                Then My.Computer.FileSystem.CreateDirectory(PathOfDocTxtFilesDir)

            OkYn = "Y"
            Dim FolderMessage = "Select the folder where you want to save the (Reporting App Support Files)  ..  then click  (Ok)" & ControlChars.CrLf &
                        "The default location is .. (C:\MicroLog Files (4p1)\TextFiles)"
            With FolderBrowserDialog1
                .Description = FolderMessage
                .RootFolder = Environment.SpecialFolder.Desktop
                .SelectedPath = PathOfDocTxtFilesDir
            End With

            ' Cancelling returns with OkYn N and writes no file.
            If FolderBrowserDialog1.ShowDialog() <> DialogResult.OK Then
                OkYn = "N"
                Refresh()
                Exit Sub
            End If

            Refresh()
            ReportAppFolder = FolderBrowserDialog1.SelectedPath
            FileNameResult = ReportAppFolder & IO.Path.DirectorySeparatorChar & "BandModeQsoBreakdown.txt"

            ' Any earlier breakdown file in the chosen folder is deleted, so each run replaces it.
            If System.IO.File.Exists(FileNameResult) = True Then My.Computer.FileSystem.DeleteFile(FileNameResult)
            Dim TextLine1 As System.IO.StreamWriter
            TextLine1 = New System.IO.StreamWriter(FileNameResult)
            Dim DateTimeNow As String
            DateTimeNow = Format(Now(), "MMMM dd, yyyy @ hh:mm")

            '=============================================================================
            TextLine = "(Band/Mode QSO Breakdown)  ..  " & DateTimeNow
            TextLine1.WriteLine(TextLine)
            TextLine1.WriteLine(" ")

            TextLine = "Created by logging program .. MicroLog-By-TORREREX"
            TextLine1.WriteLine(TextLine)
            TextLine1.WriteLine(" ")

            TextLine = "Field Day Call Used .. " & MyCall
            TextLine1.WriteLine(TextLine)
            TextLine1.WriteLine(" ")

            TextLine = "            CW             Digital        Phone"
            TextLine1.WriteLine(TextLine)

            TextLine = "Band        QSOs           QSOs           QSOs"
            TextLine1.WriteLine(TextLine)

            TextLine = "-----------------------------------------------"
            TextLine1.WriteLine(TextLine)

            ' Each row pads the band label to 12 characters and each count to 15 so the columns
            ' line up. For 40 m with 123 CW QSOs, 8 spaces follow the label and 12 follow the 123
            ' before the digital count.
            For g = 0 To 11
                TextLine = BandInfo(g)
                SpacesToAdd = 12 - BandInfo(g).Length
                Spaces = Space(SpacesToAdd)
                TextLine = TextLine & Spaces & CwWrkd(g)
                TotalBandQsosCw = TotalBandQsosCw + CwWrkd(g)

                SpacesToAdd = 15 - CwWrkd(g).ToString.Length
                Spaces = Space(SpacesToAdd)
                TextLine = TextLine & Spaces & DigiWrkd(g)
                TotalBandQsosDigi = TotalBandQsosDigi + DigiWrkd(g)

                SpacesToAdd = 15 - DigiWrkd(g).ToString.Length
                Spaces = Space(SpacesToAdd)
                TextLine = TextLine & Spaces & PhoWrkd(g)
                TotalBandQsosPho = TotalBandQsosPho + PhoWrkd(g)

                TextLine1.WriteLine(TextLine)

                TextLine = "-----------------------------------------------"
                TextLine1.WriteLine(TextLine)
            Next g

            ' The totals row uses the same widths: Total plus seven spaces fills the 12-character
            ' label column.
            TextLine = "Total       " & TotalBandQsosCw.ToString.Trim

            SpacesToAdd = 15 - TotalBandQsosCw.ToString.Trim.Length
            Spaces = Space(SpacesToAdd)

            TextLine = TextLine & Spaces & TotalBandQsosDigi.ToString.Trim

            SpacesToAdd = 15 - TotalBandQsosDigi.ToString.Trim.Length
            Spaces = Space(SpacesToAdd)

            TextLine = TextLine & Spaces & TotalBandQsosPho.ToString.Trim
            TextLine1.WriteLine(TextLine)
            TextLine = "-----------------------------------------------"
            TextLine1.WriteLine(TextLine)
            TextLine1.WriteLine(" ")

            ' The grand total adds the three mode totals, which is every counted non-GOTA record,
            ' satellite ones included.
            TextLine = "Total (non-GOTA) QSOs =  " & (TotalBandQsosCw + TotalBandQsosDigi + TotalBandQsosPho)
            TextLine1.WriteLine(TextLine)
            TextLine1.WriteLine(" ")

            ' Closing flushes the writer; the file is complete only after this line.
            TextLine1.Close()

            Exit Sub

        Catch ex As Exception
            ' The message names the report routine ahead of the exception text before the shared
            ' abort routine runs.
            MessageBoxText = "FormFd  ..  Print-Band-Mode-Qso-Breakdown-Text-File" & ControlChars.CrLf & ControlChars.CrLf & ex.Message.ToString
            CommonErrorAbortRoutine()
            Exit Sub
        End Try

    End Sub   'Print-Band-Mode-Qso-Breakdown-Text-File


End Class   'Form-Fd
