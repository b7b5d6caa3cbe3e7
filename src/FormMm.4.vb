' Builds the working bitmaps and drawing surfaces for several map images, sets up matching columns
' in two list views, turns off the rig interface, and fills the left and right blow-up picture
' boxes. The strings LogDefMmLeftBlowupImage and LogDefMmRightBlowupImage are shared state: they
' pick what each blow-up shows, DispBlowupImages dispatches on them, and DispBandChart rewrites
' and saves them. Settings are saved by calling CreateUpdRecSetStrForSqlStmt to build the update
' string and then UpdateTheLogDefaultsTable to write it, in that order. Every method except
' DispBlowupImages catches its own errors, puts the text in MessageBoxText and calls
' CommonErrorAbortRoutine. Option Compare Text makes every = string test below case-insensitive,
' so "New" or "band" match too.
Option Compare Text

Imports System
Imports System.Data.SqlClient           'allows connecting to SQL databases.
Imports System.Data.OleDb

Imports System.Drawing.Drawing2D
Imports System.Runtime.InteropServices

Imports System.Net.Mime.MediaTypeNames
Imports System.Xml.XPath

Partial Public Class FormMm
    Inherits System.Windows.Forms.Form

    '******************************************************************************************************************
    '''  <summary>
    '''  Create bit-maps for: DxMap.
    '''  </summary>
    Private Sub CreateBitMapforDxMap(ByVal FullNameOfDxMap As String, ByVal ImageX As String)
        ' When ImageX is "new" the map is loaded from its file; otherwise it is copied from
        ' whichever blow-up box is marked "DxCntry". If both are marked, the right one wins
        ' because its test runs second. If neither is marked, BitMapDxMap keeps its earlier value,
        ' and if that is Nothing then Graphics.FromImage throws and the catch block aborts.
        Try
            If ImageX = "new" Then                                                      '20140212
                BitMapDxMap = New Bitmap(FullNameOfDxMap)                               '20140212
            Else                                                                        '20140212
                ' New Bitmap(Image) makes a separate copy, so drawing on BitMapDxMap leaves the
                ' image shown in the picture box untouched.
                If LogDefMmLeftBlowupImage = "DxCntry" Then BitMapDxMap = New Bitmap(PicBoxLeftBlowUpInside.Image)
                If LogDefMmRightBlowupImage = "DxCntry" Then BitMapDxMap = New Bitmap(PicBoxRightBlowUpInside.Image)
            End If                                                                      '20140212
            ' GraphicDxMap draws onto BitMapDxMap, so later drawing through it changes that
            ' bitmap.
            GraphicDxMap = Graphics.FromImage(BitMapDxMap)
            ' The interpolation mode only affects later scaled DrawImage calls made through this
            ' Graphics.
            GraphicDxMap.InterpolationMode = InterpolationMode.HighQualityBicubic
        Catch ex As Exception
            Dim ExceptionMessage As String = ex.Message.ToString
            MessageBoxText = "FormMm  ..  Create-Bit-Map-for-Dx-Map" & vbNewLine & vbNewLine & ExceptionMessage
            CommonErrorAbortRoutine()
        End Try
    End Sub
    '**********************************************************************************************************************
    '''  <summary>
    '''  Create bit-maps for: GreyLine-Map.
    '''  </summary>
    Private Sub CreateBitMapforGLMap(ByVal FullNameOfGLMap As String)
        Try
            ' Unlike the other map builders, the grey-line map is always loaded from its file and
            ' never copied from a blow-up box.
            BitMapGLMap = New Bitmap(FullNameOfGLMap)
            GraphicGLMap = Graphics.FromImage(BitMapGLMap)
            GraphicGLMap.InterpolationMode = InterpolationMode.HighQualityBicubic
        Catch ex As Exception
            Dim ExceptionMessage As String = ex.Message.ToString
            MessageBoxText = "FormMm  ..  Create-Bit-Map-for-GL-Map" & vbNewLine & vbNewLine & ExceptionMessage
            CommonErrorAbortRoutine()
        End Try
    End Sub
    '******************************************************************************************************************
    '''  <summary>
    '''  Create bit-maps for: WorldMap.
    '''  </summary>
    Private Sub CreateBitMapforUsMap(ByVal FullNameOfUsMap As String, ByVal ImageX As String)
        ' Same pattern as the DxMap builder, but the copy is taken from the box marked "StWrk". If
        ' neither box is marked, BitMapUsMap keeps its earlier value.
        Try
            If ImageX = "new" Then                                                      '20140212
                BitMapUsMap = New Bitmap(FullNameOfUsMap)                               '20140212
            Else                                                                        '20140212
                If LogDefMmLeftBlowupImage = "StWrk" Then BitMapUsMap = New Bitmap(PicBoxLeftBlowUpInside.Image)
                If LogDefMmRightBlowupImage = "StWrk" Then BitMapUsMap = New Bitmap(PicBoxRightBlowUpInside.Image)
            End If                                                                      '20140212
            GraphicUsMap = Graphics.FromImage(BitMapUsMap)
            GraphicUsMap.InterpolationMode = InterpolationMode.HighQualityBicubic
        Catch ex As Exception
            Dim ExceptionMessage As String = ex.Message.ToString
            MessageBoxText = "FormMm  ..  Create-Bit-Map-for-Us-Map" & vbNewLine & vbNewLine & ExceptionMessage
            CommonErrorAbortRoutine()
        End Try
    End Sub
    '******************************************************************************************************************
    '''  <summary>
    '''  Create bit-maps for: VeMap.
    '''  </summary>
    Private Sub CreateBitMapforVeMap(ByVal FullNameOfVeMap As String, ByVal ImageX As String)
        ' Uses the same "StWrk" key as the Us map, so when not loading new, both builders copy
        ' from the same blow-up box.
        Try
            If ImageX = "new" Then                                                      '20140212
                BitMapVeMap = New Bitmap(FullNameOfVeMap)                               '20140212
            Else                                                                        '20140212
                If LogDefMmLeftBlowupImage = "StWrk" Then BitMapVeMap = New Bitmap(PicBoxLeftBlowUpInside.Image)
                If LogDefMmRightBlowupImage = "StWrk" Then BitMapVeMap = New Bitmap(PicBoxRightBlowUpInside.Image)
            End If                                                                      '20140212
            GraphicVeMap = Graphics.FromImage(BitMapVeMap)
            GraphicVeMap.InterpolationMode = InterpolationMode.HighQualityBicubic
        Catch ex As Exception
            Dim ExceptionMessage As String = ex.Message.ToString
            MessageBoxText = "FormMm  ..  Create-Bit-Map-for-Ve-Map" & vbNewLine & vbNewLine & ExceptionMessage
            CommonErrorAbortRoutine()
        End Try
    End Sub
    '******************************************************************************************************************
    '''  <summary>
    '''  Creates the ListView Columns (log data fields).
    '''  </summary>
    Private Sub CreateListViewColumns()
        ' Both list views are rebuilt with identical columns, so switching which one is visible
        ' keeps the same layout.
        Try
            ' Clear removes columns as well as items; the separate Items.Clear is then a no-op.
            ListView1.Clear()
            ListView1.Items.Clear()
            ' Sorting is turned off before the columns are rebuilt, so a comparer left from an
            ' earlier sort is not applied to the new layout.
            ListView1.Sorting = Windows.Forms.SortOrder.None
            ListView1.ListViewItemSorter = Nothing
            '20150210 start ...
            ListView2.Clear()
            ' ListView2 is emptied too, so neither view keeps stale columns.
            ListView2.Items.Clear()
            '20150210 end
            If NumMmListBoxCols < 1 Then Throw New System.Exception()
            ' The count is capped at 21 columns. A count below 1 has already thrown above and ends
            ' in the abort path. The name and width arrays are read from index 1 up to the count,
            ' so index 0 is never used.
            If NumMmListBoxCols > 21 Then NumMmListBoxCols = 21
            For X As Integer = 1 To NumMmListBoxCols
                ' CInt rounds the stored width, e.g. 80.6 becomes 81.
                Dim ColWid As Integer = CInt(ArrMmListBoxColMaxWids(X))
                Dim ColName As String = ArrMmListBoxColNames(X).Trim
                ' The first, last and full name variants all appear under the single header
                ' "name".
                If ColName = "Fname" Or ColName = "Lname" Or ColName = "FLname" Then ColName = "name"
                Dim LeftCentRight As String = "L"
                ' Numeric columns are right-aligned and the flag and time columns below are
                ' centred. The two lists share no names, so each column gets exactly one
                ' alignment, and left is the default. Because comparison is case-insensitive,
                ' "Age" is right-aligned just like "age".
                If ColName = "dist" Or ColName = "1010 #" Or ColName = "itu-z" Or ColName = "cq-z" Or ColName = "time-diff-to-utc" Or ColName = "time-diff-to-me" Or
                    ColName = "qcwa #" Or ColName = "# hams" Or ColName = "fist #" Or ColName = "age" Or
                    ColName = "time-diff-me-to-utc" Then LeftCentRight = "R"
                ' A blank column name lands in the centred group.
                If ColName = "time-utc" Or ColName = "time-local" Or ColName = "3rd-p" Or ColName = "sat" Or ColName = "mobile" Or ColName = "echolink" Or
                    ColName = "irlp" Or ColName = "qsl-s" Or ColName = "qsl-r" Or ColName = "qso-conf-req" Or ColName = "qso-conf" Or
                    ColName = "YL" Or ColName = "qcwa" Or ColName = "qrp" Or ColName = "me-qrp" Or
                    ColName = "st-xmtr" Or ColName = "st-home" Or ColName = "vanity" Or ColName = "" Then LeftCentRight = "C"
                ' The same header, width and alignment go to both views on each pass, keeping
                ' their columns index for index.
                If LeftCentRight = "L" Then
                    ListView1.Columns.Add(ColName, ColWid, HorizontalAlignment.Left)
                    ListView2.Columns.Add(ColName, ColWid, HorizontalAlignment.Left)
                End If
                If LeftCentRight = "R" Then
                    ListView1.Columns.Add(ColName, ColWid, HorizontalAlignment.Right)
                    ListView2.Columns.Add(ColName, ColWid, HorizontalAlignment.Right)
                End If
                If LeftCentRight = "C" Then
                    ListView1.Columns.Add(ColName, ColWid, HorizontalAlignment.Center)
                    ListView2.Columns.Add(ColName, ColWid, HorizontalAlignment.Center)
                End If
            Next
            '20150210 start ...
            If DupOrNeed = "Dup" Then
                ' With DupOrNeed "Dup" only ListView2 is shown and usable; any other value shows
                ' only ListView1.
                ListView1.Enabled = False
                ListView1.Visible = False
                ListView2.Enabled = True
                ListView2.Visible = True
            Else
                ListView2.Enabled = False
                ListView2.Visible = False
                ListView1.Enabled = True
                ListView1.Visible = True
            End If
            '20150210 end
        Catch ex As Exception
            Dim ExceptionMessage As String = ex.Message.ToString
            MessageBoxText = "FormMm  ..  Create-ListView-Columns" & vbNewLine & vbNewLine & ExceptionMessage
            CommonErrorAbortRoutine()
        End Try
    End Sub
    '******************************************************************************************************************
    '''  <summary>
    '''  Disables the rig interface and resets for no rig interface.
    '''  </summary>
    Private Sub DisableRigInterface()
        ' The enabled flag is set to "N" before the field string is rebuilt, so the saved record
        ' carries the disabled state.
        Try
            RigContEnabledYn = "N"                  'set the rig interface status
            ' If Close or Dispose throws, the catch block runs and the settings save, text-box
            ' reset and message below are all skipped.
            RcCommPort.Close()                      'close the com port for the rig.
            RcCommPort.Dispose()
            ' Each of the eight fields is preceded by "~", so the string starts with "~" and the
            ' enabled flag ("N") is the last field.
            Dim L3 As String = "~" & RigContRigType & "~" & RigContCommPort & "~" & RigContBaudRate & "~" & RigContParity & "~" & RigContDataBits & "~" &
                                 RigContStopBits & "~" & RigContRigAddr & "~" & RigContEnabledYn                                                            'create the log rig control fields.
            LogDefRigContFields = L3
            ' The update string has to be built before UpdateTheLogDefaultsTable writes the record
            ' for the open log.
            CreateUpdRecSetStrForSqlStmt("LogDefaultsTable")
            UpdateTheLogDefaultsTable(FullNameOfCurrentLogOpen)                                                 'update the default log setting record.
            ' The frequency box is cleared and the band, mode and frequency controls are unlocked
            ' so these values can be typed in by hand.
            TbFreq.Text = ""                                                                                    'blank out the frequency text box.
            TbFreq.Enabled = True
            ComboBand.Enabled = True
            ComboMode.Enabled = True
            Dim Mes As String = "MicroLog can no longer interface with the radio." & vbCrLf & vbCrLf &
                "You have to go back to the (rig-interface) screen to try to disable/enable it."
            MessageBoxText = Mes
            MessageBoxTitleBar = "  Rig interface is disabled."
            DispWarningOrNoteDialogBox("h", "N", "W", MessageBoxTitleBar, False, False, "ok")           'ok box 
        Catch ex As Exception
            Dim ExceptionMessage As String = ex.Message.ToString
            MessageBoxText = "FormMm  ..  Disable-Rig-Interface" & vbNewLine & vbNewLine & ExceptionMessage
            CommonErrorAbortRoutine()
        End Try
    End Sub
    '******************************************************************************************************************
    '''  <summary>
    '''  Displaying a band-chart to left-blow-up or right blow-up image, based upon LorR being "L" or "R".
    '''  </summary>
    Private Sub DispBandChart(ByVal LorR As String)
        Try
            ' Any LorR value other than "L" is treated as the right side.
            If LorR = "L" Then LabXmtrLocL.Visible = False
            If LorR <> "L" Then LabXmtrLocR.Visible = False
            If LorR = "L" Then
                ' The inner box is 40 pixels shorter than the outer one and 20 pixels lower,
                ' leaving equal top and bottom margins.
                PicBoxLeftBlowUpInside.Height = PicBoxLeftBlowUp.Height - 40
                PicBoxLeftBlowUpInside.Top = PicBoxLeftBlowUp.Top + 20
                ' Width is kept at 1.709 times the height, e.g. a height of 300 gives 512.7, which
                ' CInt rounds to 513.
                PicBoxLeftBlowUpInside.Width = CInt(PicBoxLeftBlowUpInside.Height * 1.709)
                ' The leftover width is split evenly. An outer width of 600 with inner 513 gives
                ' 43.5, which CInt rounds to the even value 44.
                Dim I1 As Integer = CInt((PicBoxLeftBlowUp.Width - PicBoxLeftBlowUpInside.Width) / 2)
                PicBoxLeftBlowUpInside.Left = PicBoxLeftBlowUp.Left + I1
                PicBoxLeftBlowUpInside.Visible = True
            End If
            If LorR <> "L" Then
                PicBoxRightBlowUpInside.Height = PicBoxRightBlowUp.Height - 40
                PicBoxRightBlowUpInside.Top = PicBoxRightBlowUp.Top + 20
                PicBoxRightBlowUpInside.Width = CInt(PicBoxRightBlowUpInside.Height * 1.709)
                Dim I1 As Integer = CInt((PicBoxRightBlowUp.Width - PicBoxRightBlowUpInside.Width) / 2)
                PicBoxRightBlowUpInside.Left = PicBoxRightBlowUp.Left + I1
                PicBoxRightBlowUpInside.Visible = True
            End If
            Dim XX As Integer
            ' XX is filled by IndexOfRowXinArrayX from the position of BandChart2Disp in ArrBands
            ' and is then used to pick the file name from ArrBandCharts.
            IndexOfRowXinArrayX(ArrBands, BandChart2Disp, XX)                    '20151207
            ' Any index outside 0 to 18 falls back to entry 18.
            If XX < 0 Or XX > 18 Then XX = 18                                   '20151207
            Dim FullNameOfDocImagesDir As String = PathOfDocImagesDir & IO.Path.DirectorySeparatorChar & ArrBandCharts(XX)                    '20161230
            ' A new bitmap is loaded from the chart file on every call.
            Dim BitMapX As New Bitmap(FullNameOfDocImagesDir)                   '20140212
            Dim GraphicX As Graphics = Graphics.FromImage(BitMapX)              '20140212
            GraphicX.InterpolationMode = InterpolationMode.HighQualityBicubic
            GraphicX.Dispose()
            If LorR = "L" Then                                                  '20140212
                ' The old image is kept so it can be released after the swap, but only when the
                ' side was already showing a band chart; images left by other modes are not
                ' disposed here.
                Dim OldImageL As System.Drawing.Image = PicBoxLeftBlowUpInside.Image
                PicBoxLeftBlowUpInside.Image = BitMapX                          '20140212
                If LogDefMmLeftBlowupImage = "Band" AndAlso OldImageL IsNot Nothing Then OldImageL.Dispose()
                ' The side's mode is set to "Band" and saved with the log defaults, so the next
                ' DispBlowupImages shows the chart again.
                LogDefMmLeftBlowupImage = "Band"                                '20140212
                CreateUpdRecSetStrForSqlStmt("LogDefaultsTable")                         '20140212
                UpdateTheLogDefaultsTable(FullNameOfCurrentLogOpen)                 '20140212
            End If                                                              '20140212
            If LorR <> "L" Then                                                 '20140212
                Dim OldImageR As System.Drawing.Image = PicBoxRightBlowUpInside.Image
                PicBoxRightBlowUpInside.Image = BitMapX                         '20140212
                If LogDefMmRightBlowupImage = "Band" AndAlso OldImageR IsNot Nothing Then OldImageR.Dispose()
                LogDefMmRightBlowupImage = "Band"                                '20140212
                CreateUpdRecSetStrForSqlStmt("LogDefaultsTable")                         '20140212
                UpdateTheLogDefaultsTable(FullNameOfCurrentLogOpen)                 '20140212
            End If                                                              '20140212
            ' Both boxes are repainted, whichever side changed.
            PicBoxLeftBlowUpInside.Refresh()
            PicBoxRightBlowUpInside.Refresh()
        Catch ex As Exception
            Dim ExceptionMessage As String = ex.Message.ToString
            MessageBoxText = "FormMm  ..  Disp-Band-Chart" & vbNewLine & vbNewLine & ExceptionMessage
            CommonErrorAbortRoutine()
        End Try
    End Sub
    '******************************************************************************************************************
    '''  <summary>
    '''  Display the Transmitter Location compass bearing and distance.
    '''  </summary>
    Private Sub DispBearing()
        Try
            ' Nothing is shown for the "ANT" prefix; the label keeps whatever text it already had.
            If DxccPrefixXmtrLoc = "ANT" Then Exit Sub
            LabBearX.Text = ""
            Dim BearingX As String = ""                             'the result of function "CalcBearingAndDist".
            Dim DistanceX As String = ""
            ' ValidateLatLong works on the shared value, so the blank check after it is what stops
            ' the calculation on bad input. The label has already been cleared, so it stays empty.
            ValidateLatLong("Lat", LatitudeXmtrLoc)                           'validate the lat format and value.
            If LatitudeXmtrLoc = "" Then Exit Sub
            ValidateLatLong("Long", LongitudeXmtrLoc)                         'validate the long format and value.
            If LongitudeXmtrLoc = "" Then Exit Sub
            ' CalcBearingAndDist returns the bearing and distance through its last two arguments.
            CalcBearingAndDist(LatitudeXmtrLoc, LongitudeXmtrLoc, BearingX, DistanceX)    'Calculates the bearing and distance using the Latitude and Longitude.
            If BearingX <> "" Then                                  'bearing input returned from the function?
                ' The label reads bearing, a dash, then the distance with " Mi"; an empty bearing
                ' leaves the label blank.
                LabBearX.Text = BearingX & " - " & DistanceX & " Mi"
            End If
        Catch ex As Exception
            Dim ExceptionMessage As String = ex.Message.ToString
            MessageBoxText = "FormMm  ..  Disp-Bearing" & vbNewLine & vbNewLine & ExceptionMessage
            CommonErrorAbortRoutine()
        End Try
    End Sub
    '******************************************************************************************************************
    '''  <summary>
    '''  Draws both the Right and Left Hand Blow Up images based upon the settings in the log-defaults table. 
    '''  </summary>
    Private Sub DispBlowupImages()
        ' Each side is checked on its own against all eight mode strings, so the left and right
        ' boxes can show different things. A mode string that matches none of them leaves the box
        ' unchanged. Unlike the other methods here, there is no Try block in this dispatcher.
        If LogDefMmLeftBlowupImage = "Band" Then DispBandChart("L")
        If LogDefMmRightBlowupImage = "Band" Then DispBandChart("R")
        If LogDefMmLeftBlowupImage = "Books" Then DispMyBooks("L")
        If LogDefMmRightBlowupImage = "Books" Then DispMyBooks("R")
        If LogDefMmLeftBlowupImage = "Clear" Then DispPicBoxHelpMes("L")
        If LogDefMmRightBlowupImage = "Clear" Then DispPicBoxHelpMes("R")
        If LogDefMmLeftBlowupImage = "DxCntry" Then DispDxCountryMapOnForm("L")
        If LogDefMmRightBlowupImage = "DxCntry" Then DispDxCountryMapOnForm("R")
        If LogDefMmLeftBlowupImage = "GrLine" Then DispGreyLineMapOnForm("L")
        If LogDefMmRightBlowupImage = "GrLine" Then DispGreyLineMapOnForm("R")
        If LogDefMmLeftBlowupImage = "Solar" Then DispSolarMapOnForm("L")
        If LogDefMmRightBlowupImage = "Solar" Then DispSolarMapOnForm("R")
        If LogDefMmLeftBlowupImage = "Spots" Then DispDxSpots("L")
        If LogDefMmRightBlowupImage = "Spots" Then DispDxSpots("R")
        If LogDefMmLeftBlowupImage = "StWrk" Then DispStWrkMapOnForm("L")
        If LogDefMmRightBlowupImage = "StWrk" Then DispStWrkMapOnForm("R")
    End Sub

End Class
