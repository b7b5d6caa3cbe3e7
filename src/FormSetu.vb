' Lets the user view and change the default values for the log: call sign, hours from UTC,
' location, latitude and longitude, rig, antenna, power, the QRP flag, the date format, and the
' main form's totals and spot-filter choices. Load lays the controls out with ReSizeTheForm and
' then copies the shared variables into them. After that, every control event writes its value
' straight back to those shared variables, so nothing is saved separately on exit. The eight text
' boxes share one set of focus and key handlers, and GotFocus records the box name in HadFocus so
' LostFocus knows which value to store. Option Compare Text makes the = and Like string
' comparisons in this class case-insensitive.
Option Compare Text

Public Class FormSetu

#Region "  Declarations  "

    ''' <summary>
    ''' Name of the text box that last received focus. GotFocus sets it, and LostFocus reads it to
    ''' choose which shared value to update; the leaving box's LostFocus runs before the next box's
    ''' GotFocus overwrites it.
    ''' </summary>
    Private HadFocus As String
    ''' <summary>
    ''' Trimmed text of the latitude, longitude or time-difference box at the moment that box gained
    ''' focus.
    ''' </summary>
    Private PrevDisplayedValue As String

#End Region


#Region "  Procedures  "

    ''' <summary>
    ''' Sets the form bounds from the shared FormTop, FormLeft, FormWidth and FormHeight values,
    ''' picks a font size from the screen ratios, and then places rows from top to bottom, each one
    ''' FormRowSpace below the row above. Most widths are the current width multiplied by
    ''' ScrWidRatio, so each extra call would compound the scaling; Load calls it once.
    ''' </summary>
    Private Sub ReSizeTheForm()
        Try

            Me.Top = FormTop
            Me.Left = FormLeft
            Me.Width = FormWidth
            Me.Height = FormHeight

            Dim TextBoxLeft, TextBoxWidth As Integer
            Dim LabelWidth, ColDist As Integer
            Dim LeftLimit, RightLimit As Integer
            Dim OneScoot As Integer

            ' ------- get the new fonts ---------------------

            Dim frt As Single = 12
            ' The font size only grows when both ratios pass a threshold, and the second test
            ' overrides the first. Ratios of 1.2 and 1.2 give 14, 1.4 and 1.4 give 16, and 1.4
            ' wide by 1.2 high gives 14.
            If ScrWidRatio > 1.16 And ScrHtRatio > 1.16 Then frt = 14
            If ScrWidRatio > 1.33 And ScrHtRatio > 1.33 Then frt = 16
            ' Only the size changes; the font name, style and unit are taken from the hidden
            ' TbDummy box.
            Dim FormFont As New Font(TbDummy.Font.Name, frt, TbDummy.Font.Style, TbDummy.Font.Unit)

            ' ------- set the heights and positions of the edges --------------------

            Dim ButtonHeight As Integer
            Dim LeftLabelLimit As Integer
            Dim RightLabelLimit As Integer

            ' Left margin of 12 pixels, scaled to the screen width.
            LeftLabelLimit = CInt(12.0! * ScrWidRatio)

            LabRtEdge.BorderStyle = BorderStyle.None
            LabRtEdge.Width = CInt(12.0! * ScrWidRatio)
            LabRtEdge.Dock = DockStyle.Right
            LabRtEdge.Visible = False
            ' The right margin is read from the label's Left after it is docked to the right edge
            ' and hidden.
            RightLabelLimit = LabRtEdge.Left

            ' ------- set the heights and positions of the buttons -----------

            TbDummy.Font = FormFont
            ' A single-line text box sizes its height to its font, so the dummy box's height gives
            ' a row height that fits the chosen font. Every label, box and button below uses it.
            ButtonHeight = TbDummy.Height

            ' Width of the time-difference row (label, column gap, box), computed from designer
            ' widths before those two controls are scaled further down.
            TextBoxWidth = CInt(LabMyTd.Width * ScrWidRatio) + FormColSpace + CInt(TbMyTd.Width * ScrWidRatio)

            ' Centers that row between the margins. For example, with margins 12 and 788 and a row
            ' width of 400, OneScoot is (776 - 400) / 2 = 188, so LeftLimit is 200 and RightLimit
            ' is 600.
            OneScoot = CInt((RightLabelLimit - LeftLabelLimit - TextBoxWidth) / 2)

            LeftLimit = LeftLabelLimit + OneScoot
            RightLimit = RightLabelLimit - OneScoot

            ' row 20
            LabMyCall.Top = CInt(20.0! * ScrHtRatio)
            LabMyCall.Left = LeftLimit
            LabMyCall.Font = FormFont
            LabMyCall.Width = CInt(LabMyCall.Width * ScrWidRatio)
            LabMyCall.Height = ButtonHeight
            '
            TbMyCall.Top = LabMyCall.Top
            TbMyCall.Left = LabMyCall.Left + LabMyCall.Width + FormColSpace
            TbMyCall.Font = FormFont
            TbMyCall.Width = CInt(TbMyCall.Width * ScrWidRatio)
            TbMyCall.Height = ButtonHeight


            ' row 50
            LabMyTd.Top = LabMyCall.Top + LabMyCall.Height + FormRowSpace
            LabMyTd.Left = LabMyCall.Left
            LabMyTd.Font = FormFont
            LabMyTd.Width = CInt(LabMyTd.Width * ScrWidRatio)
            LabMyTd.Height = ButtonHeight
            '
            TbMyTd.Top = LabMyTd.Top
            TbMyTd.Left = LabMyTd.Left + LabMyTd.Width + FormColSpace
            TbMyTd.Font = FormFont
            ' The box stretches to RightLimit so the row ends where the centering placed it.
            TbMyTd.Width = RightLimit - TbMyTd.Left
            TbMyTd.Height = ButtonHeight

            ' row 94
            LabMyLoc.Top = LabMyTd.Top + LabMyTd.Height + (4 * FormRowSpace)
            LabMyLoc.Left = LabMyCall.Left
            LabMyLoc.Font = FormFont
            ' The labels below reuse LabMyCall's scaled width, so their text boxes all line up
            ' under TbMyCall.
            LabMyLoc.Width = LabMyCall.Width
            LabMyLoc.Height = ButtonHeight
            '
            TbMyLoc.Top = LabMyLoc.Top
            TbMyLoc.Left = TbMyCall.Left
            TbMyLoc.Font = FormFont
            TbMyLoc.Width = RightLimit - TbMyLoc.Left
            TbMyLoc.Height = ButtonHeight

            ' row 123
            LabMyLat.Top = LabMyLoc.Top + LabMyLoc.Height + FormRowSpace
            LabMyLat.Left = LabMyCall.Left
            LabMyLat.Font = FormFont
            LabMyLat.Width = LabMyCall.Width
            LabMyLat.Height = ButtonHeight
            '
            TbMyLat.Top = LabMyLat.Top
            TbMyLat.Left = TbMyLoc.Left
            TbMyLat.Font = FormFont
            TbMyLat.Width = CInt(TbMyLat.Width * ScrWidRatio)
            TbMyLat.Height = ButtonHeight
            '
            LabMyLong.Top = LabMyLat.Top
            ' The longitude label and box share the latitude row, two column gaps to the right of
            ' the latitude box.
            LabMyLong.Left = TbMyLat.Left + TbMyLat.Width + (2 * FormColSpace)
            LabMyLong.Font = FormFont
            LabMyLong.Width = CInt(LabMyLong.Width * ScrWidRatio)
            LabMyLong.Height = ButtonHeight
            '
            TbMyLong.Top = LabMyLong.Top
            TbMyLong.Left = LabMyLong.Left + LabMyLong.Width + FormColSpace
            TbMyLong.Font = FormFont
            TbMyLong.Width = CInt(TbMyLong.Width * ScrWidRatio)
            TbMyLong.Height = ButtonHeight
            '
            ButtonLatLongGuess.Font = FormFont
            ButtonLatLongGuess.Top = TbMyLong.Top
            ButtonLatLongGuess.Width = CInt(ButtonLatLongGuess.Width * ScrWidRatio)
            ' The guess button is right-aligned to RightLimit on the latitude/longitude row.
            ButtonLatLongGuess.Left = RightLimit - ButtonLatLongGuess.Width
            ButtonLatLongGuess.Height = ButtonHeight


            ' row 151
            LabMyRig.Top = LabMyLat.Top + LabMyLat.Height + FormRowSpace
            LabMyRig.Left = LabMyCall.Left
            LabMyRig.Font = FormFont
            LabMyRig.Width = LabMyCall.Width
            LabMyRig.Height = ButtonHeight
            '
            TbMyRig.Top = LabMyRig.Top
            TbMyRig.Left = TbMyLat.Left
            TbMyRig.Font = FormFont
            TbMyRig.Width = TbMyLoc.Width
            TbMyRig.Height = ButtonHeight

            ' row 181
            LabMyAnt.Top = LabMyRig.Top + LabMyRig.Height + FormRowSpace
            LabMyAnt.Left = LabMyCall.Left
            LabMyAnt.Font = FormFont
            LabMyAnt.Width = LabMyCall.Width
            LabMyAnt.Height = ButtonHeight
            '
            TbMyAnt.Top = LabMyAnt.Top
            TbMyAnt.Left = TbMyRig.Left
            TbMyAnt.Font = FormFont
            TbMyAnt.Width = TbMyRig.Width
            TbMyAnt.Height = ButtonHeight

            ' row 211
            LabMyPower.Top = LabMyAnt.Top + LabMyAnt.Height + FormRowSpace
            LabMyPower.Left = LabMyCall.Left
            LabMyPower.Font = FormFont
            LabMyPower.Width = LabMyCall.Width
            LabMyPower.Height = ButtonHeight
            '
            TbMyPower.Top = LabMyPower.Top
            TbMyPower.Left = TbMyAnt.Left
            TbMyPower.Font = FormFont
            TbMyPower.Width = CInt(TbMyPower.Width * ScrWidRatio)
            TbMyPower.Height = ButtonHeight
            '
            ChkBoxMeQrp.Top = LabMyPower.Top + 2
            ChkBoxMeQrp.Left = TbMyPower.Left + TbMyPower.Width + (12 * FormColSpace)
            ChkBoxMeQrp.Font = FormFont
            ChkBoxMeQrp.Width = CInt(ChkBoxMeQrp.Width * ScrWidRatio)
            ChkBoxMeQrp.Height = ButtonHeight

            ' row 241
            LabDtFmt.Top = LabMyPower.Top + LabMyPower.Height + FormRowSpace
            LabDtFmt.Left = LabMyCall.Left
            LabDtFmt.Font = FormFont
            LabDtFmt.Width = LabMyCall.Width
            LabDtFmt.Height = ButtonHeight
            '
            ComboDtFmt.Top = LabDtFmt.Top
            ComboDtFmt.Left = TbMyPower.Left
            ComboDtFmt.Font = FormFont
            ' The combo is made 2 pixels wider than the power box it sits under.
            ComboDtFmt.Width = TbMyPower.Width + 2
            ComboDtFmt.Height = ButtonHeight

            ' row 489 and 455
            LabBot.BorderStyle = BorderStyle.None
            ' LabBot is docked to the bottom and hidden; its Top is used only to sit the bottom
            ' buttons just above the form's lower edge.
            LabBot.Height = CInt(16.0! * ScrHtRatio)
            LabBot.Dock = DockStyle.Bottom
            LabBot.Visible = False
            '
            ButtonMmLb.Top = LabBot.Top - ButtonHeight
            ButtonMmLb.Left = LeftLabelLimit
            ButtonMmLb.Font = FormFont
            ButtonMmLb.Width = CInt(Me.ButtonMmLb.Width * ScrWidRatio)
            ButtonMmLb.Height = ButtonHeight
            '
            TbDummy.Top = ButtonMmLb.Top
            TbDummy.Left = ButtonMmLb.Left + ButtonMmLb.Width + FormColSpace
            TbDummy.Visible = False
            '
            ButtonExit.Font = FormFont
            Me.ButtonExit.Top = ButtonMmLb.Top
            Me.ButtonExit.Width = CInt(ButtonExit.Width * ScrWidRatio)
            ' The exit button is right-aligned to the right margin.
            Me.ButtonExit.Left = RightLabelLimit - Me.ButtonExit.Width
            Me.ButtonExit.Height = ButtonHeight
            '
            PbNoFocus.Top = ButtonMmLb.Top
            PbNoFocus.Left = ButtonMmLb.Left + ButtonMmLb.Width + FormColSpace

            ' ------- set the heights of the WC/BM Labels and panels ------------------

            Dim LabWcHeight As Integer
            Dim GroupBmHeight As Integer

            LabWc.Height = ButtonHeight
            ' GroupBm is scaled first because its height is needed to center the whole block
            ' vertically.
            GroupBm.Height = CInt(GroupBm.Height * ScrHtRatio)

            ' determine where to put Label LabWc and Panels

            LabWcHeight = LabWc.Height + GroupBm.Height
            OneScoot = ButtonMmLb.Top - (LabDtFmt.Top + LabDtFmt.Height)
            ' Centers the LabWc-plus-group block in the space between the date-format row and the
            ' bottom buttons. For example, if the buttons start at 500 and the date row ends at
            ' 300, a block 30 + 120 = 150 high gives (200 - 150) / 2 = 25, so LabWc.Top becomes
            ' 325.
            OneScoot = CInt((OneScoot - LabWcHeight) / 2)

            ' row (284/318) and column 12
            LabWc.Top = LabDtFmt.Top + LabDtFmt.Height + OneScoot
            LabWc.Left = LeftLabelLimit
            LabWc.Font = FormFont
            LabWc.Width = CInt(LabWc.Width * ScrWidRatio)
            GroupWc.Top = LabWc.Top + LabWc.Height
            GroupWc.Left = LeftLabelLimit
            GroupWc.Width = CInt(GroupWc.Width * ScrWidRatio)
            GroupWc.Height = CInt(GroupWc.Height * ScrHtRatio)
            '
            RadButWcW.Top = CInt(12.0! * ScrHtRatio)
            RadButWcW.Left = CInt(12.0! * ScrWidRatio)
            RadButWcW.Font = FormFont
            RadButWcW.Width = CInt(RadButWcW.Width * ScrWidRatio)
            RadButWcW.Height = ButtonHeight
            '
            RadButWcC.Top = RadButWcW.Top + RadButWcW.Height + FormRowSpace
            RadButWcC.Left = RadButWcW.Left
            RadButWcC.Font = FormFont
            RadButWcC.Width = CInt(RadButWcC.Width * ScrWidRatio)
            RadButWcC.Height = ButtonHeight

            ' column 204
            GroupBm.Top = GroupWc.Top
            GroupBm.Left = GroupWc.Left + GroupWc.Width + (1 * FormColSpace)
            GroupBm.Width = CInt(GroupBm.Width * ScrWidRatio)
            '
            RadButBmA.Top = RadButWcW.Top
            RadButBmA.Left = CInt(12.0! * ScrWidRatio)
            RadButBmA.Font = FormFont
            RadButBmA.Width = CInt(RadButBmA.Width * ScrWidRatio)
            RadButBmA.Height = ButtonHeight
            '
            RadButBmB.Top = RadButWcC.Top
            RadButBmB.Left = RadButBmA.Left
            RadButBmB.Font = FormFont
            RadButBmB.Width = CInt(RadButBmB.Width * ScrWidRatio)
            RadButBmB.Height = ButtonHeight
            '
            RadButBmM.Top = RadButBmB.Top + RadButBmB.Height + FormRowSpace
            RadButBmM.Left = RadButBmA.Left
            RadButBmM.Font = FormFont
            RadButBmM.Width = CInt(RadButBmM.Width * ScrWidRatio)
            RadButBmM.Height = ButtonHeight
            '
            RadButBmC.Top = RadButBmM.Top + RadButBmM.Height + FormRowSpace
            RadButBmC.Left = RadButBmA.Left
            RadButBmC.Font = FormFont
            RadButBmC.Width = CInt(RadButBmC.Width * ScrWidRatio)
            RadButBmC.Height = ButtonHeight

            ' column 508
            LabWc.Width = (GroupBm.Left + GroupBm.Width) - LabWc.Left
            LabSpots.Top = LabWc.Top
            LabSpots.Width = CInt(LabSpots.Width * ScrWidRatio)
            ' The spots label and its group are right-aligned to the right margin, level with
            ' LabWc.
            LabSpots.Left = RightLabelLimit - LabSpots.Width
            LabSpots.Font = FormFont
            LabSpots.Height = ButtonHeight
            '
            GroupSpots.Top = LabSpots.Top + LabSpots.Height
            GroupSpots.Left = LabSpots.Left
            GroupSpots.Width = CInt(GroupSpots.Width * ScrWidRatio)
            ' The spots group gets a fixed 25 unscaled pixels beyond its scaled height.
            GroupSpots.Height = CInt(GroupSpots.Height * ScrHtRatio) + 25
            '
            '
            RadButSpotsAll.Top = CInt(12.0! * ScrHtRatio)
            RadButSpotsAll.Left = CInt(12.0! * ScrWidRatio)
            RadButSpotsAll.Font = FormFont
            RadButSpotsAll.Width = CInt(RadButSpotsAll.Width * ScrWidRatio)
            RadButSpotsAll.Height = ButtonHeight
            '
            RadButSpotsBand.Top = RadButSpotsAll.Top + RadButSpotsAll.Height + FormRowSpace
            RadButSpotsBand.Left = RadButSpotsAll.Left
            RadButSpotsBand.Font = FormFont
            RadButSpotsBand.Width = CInt(RadButSpotsBand.Width * ScrWidRatio)
            RadButSpotsBand.Height = ButtonHeight
            '
            RadButSpotsMode.Top = RadButSpotsBand.Top + RadButSpotsBand.Height + FormRowSpace
            RadButSpotsMode.Left = RadButSpotsAll.Left
            RadButSpotsMode.Font = FormFont
            RadButSpotsMode.Width = CInt(RadButSpotsMode.Width * ScrWidRatio)
            RadButSpotsMode.Height = ButtonHeight
            '
            RadButSpotsBandMode.Top = RadButSpotsMode.Top + RadButSpotsMode.Height + FormRowSpace
            RadButSpotsBandMode.Left = RadButSpotsAll.Left
            RadButSpotsBandMode.Font = FormFont
            RadButSpotsBandMode.Width = CInt(RadButSpotsBandMode.Width * ScrWidRatio)
            RadButSpotsBandMode.Height = ButtonHeight
            '
            '
            LabWhenSpots.Top = RadButSpotsBandMode.Top + RadButSpotsBandMode.Height + FormRowSpace
            LabWhenSpots.Left = RadButSpotsBandMode.Left
            LabWhenSpots.Font = FormFont
            LabWhenSpots.Width = CInt(LabWhenSpots.Width * ScrWidRatio)
            LabWhenSpots.Height = ButtonHeight

        Catch ex As Exception
            ' The message text names the routine before the shared abort routine runs; every Catch
            ' in this class uses the same pattern.
            MessageBoxText = "FormSetu  ..  ReSize-The-Form" & vbCrLf & vbCrLf & ex.Message.ToString
            CommonErrorAbortRoutine()
        End Try
    End Sub

#End Region

#Region "  Buttons  "

    ''' <summary>
    ''' Returns to the main form. Every value has already been written to the shared variables as it
    ''' was edited.
    ''' </summary>
    Private Sub ButtonExit_Click(sender As Object, e As EventArgs) Handles ButtonExit.Click
        Try

            ' This is set before ReturningFromAnotherForm is called, so the main form can tell
            ' which form it is returning from.
            ReturningToFormMmFrom = "Setup"
            FormMm.Show()
            Me.Hide()
            FormMm.ReturningFromAnotherForm()

        Catch ex As Exception
            MessageBoxText = "FormSetu  ..  Button-Exit-Click" & vbCrLf & vbCrLf & ex.Message.ToString
            CommonErrorAbortRoutine()
        End Try
    End Sub

    ''' <summary>
    ''' Looks up the call sign in the call-book database and fills both coordinate boxes from the
    ''' first matching record. Both boxes and both shared values are blanked first, so a call that
    ''' fails the checks or has no record leaves them empty.
    ''' </summary>
    Private Sub ButtonLatLongGuess_Click(sender As Object, e As EventArgs) Handles ButtonLatLongGuess.Click
        Try

            Dim CallBookCount As Long

            CallBookCount = 0
            TbMyLat.Text = ""
            DefMyLatitude = ""
            TbMyLong.Text = ""
            DefMyLongitude = ""

            ' must have a valid US CALL SIGN

            If MyCall.Length >= 3 Then
                Select Case MyCall.Substring(0, 1)
                    Case "A", "K", "N", "W", "V"

                        ' Apostrophes are doubled so a quote inside the call stays within the SQL
                        ' string literal.
                        SqlString = "SELECT * FROM CallBookTable WHERE Call = '" & MyCall.Replace("'", "''") & "' "
                        CreateConnectionToDb(FullNameOfDocDirUsVeDb, SqlString, "read", "N")

                        ' With no records only the connection is closed; the reader is closed in
                        ' the other branch.
                        If Not FoundDbRecords Then
                            DbConnection.Close()
                            DbConnection.Dispose()
                        Else
                            ' Only the first row is used; both paths inside the loop leave after
                            ' that row.
                            Do While DbDataReader.Read
                                CallBookCount = CallBookCount + 1
                                If CallBookCount = 1 Then
                                    Dim BigString As String
                                    '-----------------------
                                    BigString = DbDataReader.Item("Latitude").ToString.ToUpper
                                    ' Each coordinate is first reformatted by
                                    ' ConvertLatLongTo4p1Format, then passed through
                                    ' ValidateLatLong, and the box shows whatever is then in the
                                    ' shared variable.
                                    ConvertLatLongTo4p1Format("Lat", BigString, 999, DefMyLatitude)
                                    ValidateLatLong("Lat", DefMyLatitude)
                                    TbMyLat.Text = DefMyLatitude.Trim
                                    '-----------------------
                                    BigString = DbDataReader.Item("Longitude").ToString.ToUpper
                                    ConvertLatLongTo4p1Format("Long", BigString, 999, DefMyLongitude)
                                    ValidateLatLong("Long", DefMyLongitude)
                                    TbMyLong.Text = DefMyLongitude.Trim
                                    '-----------------------
                                    Exit Do
                                End If
                                Exit Do
                            Loop

                            ' The reader is closed only if still open, and then the connection is
                            ' closed and disposed.
                            If Not DbDataReader.IsClosed Then DbDataReader.Close()
                            DbConnection.Close()
                            DbConnection.Dispose()
                        End If
                End Select
            End If

            ' Moving focus to the picture box keeps it away from the text boxes, so their
            ' LostFocus checks do not run again on the new values.
            PbNoFocus.Select()

        Catch ex As Exception
            MessageBoxText = "FormSetu  ..  Button-Lat-Long-Guess-Click" & vbCrLf & vbCrLf & ex.Message.ToString
            CommonErrorAbortRoutine()
        End Try
    End Sub

    Private Sub ButtonMmLb_Click(sender As Object, e As EventArgs) Handles ButtonMmLb.Click
        ' FormSelFldsCalledBy tells FormSelF which caller it is serving before this form is
        ' hidden.
        FormSelFldsCalledBy = "Setup-FormMm-Log-Columns"
        FormSelF.Show()
        Me.Hide()
    End Sub

#End Region

#Region "  CheckBox  "

    ''' <summary>
    ''' Stores the QRP flag as "Y" or "N". The handler also runs when Load sets Checked, which
    ''' writes back the same flag.
    ''' </summary>
    Private Sub ChkBoxMeQrp_CheckedChanged(sender As Object, e As EventArgs) Handles ChkBoxMeQrp.CheckedChanged
        If ChkBoxMeQrp.Checked Then
            DefMyXmtrQrpYn = "Y"
        Else
            DefMyXmtrQrpYn = "N"
        End If
        PbNoFocus.Select()
    End Sub

#End Region

#Region "  Combos  "

    ''' <summary>
    ''' Takes a new date format from the combo. The old format is saved first, so a rejected
    ''' selection leaves the previous and current formats equal. An index outside the list or text
    ''' shorter than 8 characters is ignored.
    ''' </summary>
    Private Sub ComboDtFmt_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboDtFmt.SelectedIndexChanged
        Try

            Dim X As Integer

            LogDefPrevDateFmt = LogDefDateFmt
            X = ComboDtFmt.SelectedIndex
            If X < 0 Or X > ComboDtFmt.Items.Count - 1 Then Exit Sub
            Dim Dfmt As String = ComboDtFmt.Text.Trim
            If Dfmt.Length < 8 Then Exit Sub
            LogDefDateFmt = Dfmt

        Catch ex As Exception
            MessageBoxText = "FormSetu  ..  ComboDtFmt_Selected-Index-Changed" & vbCrLf & vbCrLf & ex.Message.ToString
            CommonErrorAbortRoutine()
        End Try
    End Sub

#End Region

#Region "  Forms  "

    ''' <summary>
    ''' Enter moves focus forward through the tab order, wrapping at the end, instead of acting on
    ''' the current control. Suppressing the key press stops the Enter character from reaching that
    ''' control.
    ''' </summary>
    Private Sub FormSetu_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Try

            If e.KeyCode = Keys.Enter Then
                Me.SelectNextControl(Me.ActiveControl, True, True, True, True)
                e.SuppressKeyPress = True
            End If

        Catch ex As Exception
            MessageBoxText = "FormSetu  ..  Form-KeyDow" & vbCrLf & vbCrLf & ex.Message.ToString
            CommonErrorAbortRoutine()
        End Try
    End Sub

    Private Sub FormSetu_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try

            ' Layout happens before the controls are filled.
            ReSizeTheForm()

            Me.Text = "  Set  (or change)  any of the following default values for this log."

            Dim ZoneName As TimeZone = TimeZone.CurrentTimeZone
            Dim ZoneDt As DateTime = DateTime.Now
            Dim LogYear As Integer = ZoneDt.Year
            Dim ZoneUtc As DateTime = ZoneName.ToUniversalTime(ZoneDt)
            Dim UtcOffSet As TimeSpan = ZoneName.GetUtcOffset(ZoneDt)

            ' Each box is loaded from its shared variable; the box handlers later write edits back
            ' to the same variable.
            TbMyCall.Text = MyCall
            TbMyTd.Text = DefMyTimeDiffMeToUtc

            TbMyLoc.Text = DefMyLocation
            TbMyLat.Text = DefMyLatitude
            TbMyLong.Text = DefMyLongitude

            TbMyRig.Text = DefMyRig
            TbMyAnt.Text = DefMyAntenna
            TbMyPower.Text = DefMyXmtrPower
            If DefMyXmtrQrpYn = "Y" Then ChkBoxMeQrp.Checked = True Else ChkBoxMeQrp.Checked = False

            ' A stored date format longer than 2 characters is looked up as an exact item. If it
            ' is missing or too short, item 0 is selected. When the index changes, the
            ' SelectedIndexChanged handler then stores that item's text, so an empty format
            ' becomes the first list entry.
            Dim ZX As Integer = 0
            If LogDefDateFmt.Length > 2 Then
                Dim DateFmt As String = LogDefDateFmt
                ZX = ComboDtFmt.FindStringExact(DateFmt)
                If ZX < 0 Then ZX = 0
            End If
            ComboDtFmt.SelectedIndex = ZX

            ' Any WorC value other than "C", including empty, selects W.
            If LogDefMmTotsByWorC = "C" Then RadButWcC.Checked = True
            If LogDefMmTotsByWorC <> "C" Then RadButWcW.Checked = True

            ' Only the codes B, M, C and N select a band option, and A, B, M and C a spot option
            ' below; any other stored value leaves that group with nothing checked.
            If LogDefMmTotsByBand = "B" Then RadButBmB.Checked = True
            If LogDefMmTotsByBand = "M" Then RadButBmM.Checked = True
            If LogDefMmTotsByBand = "C" Then RadButBmC.Checked = True
            If LogDefMmTotsByBand = "N" Then RadButBmA.Checked = True

            If LogDefMmSpotFilter = "A" Then RadButSpotsAll.Checked = True
            If LogDefMmSpotFilter = "B" Then RadButSpotsBand.Checked = True
            If LogDefMmSpotFilter = "M" Then RadButSpotsMode.Checked = True
            If LogDefMmSpotFilter = "C" Then RadButSpotsBandMode.Checked = True

            PbNoFocus.BorderStyle = BorderStyle.None

            ' Cleared here; the exit button sets it to "Setup" on the way out.
            ReturningToFormMmFrom = ""
            ' Selecting the call box runs GotFocus, which sets HadFocus before the user edits
            ' anything.
            TbMyCall.Select()

        Catch ex As Exception
            MessageBoxText = "FormSetu  ..  Form-Load" & vbCrLf & vbCrLf & ex.Message.ToString
            CommonErrorAbortRoutine()
        End Try
    End Sub

#End Region

#Region "  Radio Buttons  "

    ''' <summary>
    ''' Each radio handler stores its group's code without testing Checked, so it also runs when its
    ''' button is being unchecked. The stored code is the one from whichever handler runs last.
    ''' Focus then moves to PbNoFocus.
    ''' </summary>
    Private Sub RadButBmA_CheckedChanged(sender As Object, e As EventArgs) Handles RadButBmA.CheckedChanged
        LogDefMmTotsByBand = "N"
        PbNoFocus.Select()
    End Sub

    Private Sub RadButBmB_CheckedChanged(sender As Object, e As EventArgs) Handles RadButBmB.CheckedChanged
        LogDefMmTotsByBand = "B"
        PbNoFocus.Select()
    End Sub

    Private Sub RadButBmC_CheckedChanged(sender As Object, e As EventArgs) Handles RadButBmC.CheckedChanged
        LogDefMmTotsByBand = "C"
        PbNoFocus.Select()
    End Sub

    Private Sub RadButBmM_CheckedChanged(sender As Object, e As EventArgs) Handles RadButBmM.CheckedChanged
        LogDefMmTotsByBand = "M"
        PbNoFocus.Select()
    End Sub

    Private Sub RadButSpotsAll_CheckedChanged(sender As Object, e As EventArgs) Handles RadButSpotsAll.CheckedChanged
        LogDefMmSpotFilter = "A"
        PbNoFocus.Select()
    End Sub

    Private Sub RadButSpotsBand_CheckedChanged(sender As Object, e As EventArgs) Handles RadButSpotsBand.CheckedChanged
        LogDefMmSpotFilter = "B"
        PbNoFocus.Select()
    End Sub

    Private Sub RadButSpotsBandMode_CheckedChanged(sender As Object, e As EventArgs) Handles RadButSpotsBandMode.CheckedChanged
        LogDefMmSpotFilter = "C"
        PbNoFocus.Select()
    End Sub

    Private Sub RadButSpotsMode_CheckedChanged(sender As Object, e As EventArgs) Handles RadButSpotsMode.CheckedChanged
        LogDefMmSpotFilter = "M"
        PbNoFocus.Select()
    End Sub

    Private Sub RadButWcC_CheckedChanged(sender As Object, e As EventArgs) Handles RadButWcC.CheckedChanged
        LogDefMmTotsByWorC = "C"
        PbNoFocus.Select()
    End Sub

    Private Sub RadButWcW_CheckedChanged(sender As Object, e As EventArgs) Handles RadButWcW.CheckedChanged
        LogDefMmTotsByWorC = "W"
        PbNoFocus.Select()
    End Sub

#End Region

#Region "  TextBoxes  "

    ''' <summary>
    ''' Shared by all eight boxes. It uses ActiveControl, the box that just received focus, rather
    ''' than sender. For latitude, longitude and time difference it saves the current text and shows
    ''' help in the title bar; LostFocus restores the title afterwards.
    ''' </summary>
    Private Sub TbMyAnt_GotFocus(sender As Object, e As EventArgs) Handles TbMyCall.GotFocus, TbMyRig.GotFocus, TbMyAnt.GotFocus, TbMyPower.GotFocus,
        TbMyTd.GotFocus, TbMyLoc.GotFocus, TbMyLat.GotFocus, TbMyLong.GotFocus
        Try

            Dim DisplayHelpText As String

            If ActiveControl Is TbMyLat Then
                PrevDisplayedValue = TbMyLat.Text.Trim
                DisplayHelpText = "     For your latitude  ..  use  (xx.xxx)  or  (-xx.xxx)  format.       Enter  1.00 --> 89.995     (or)     -1.00  -->  -89.995"
                Me.Text = DisplayHelpText
            ElseIf ActiveControl Is TbMyLong Then
                PrevDisplayedValue = TbMyLong.Text.Trim
                DisplayHelpText = "     For their longitude  ..  use  (xxx.xxx)  or  (-xxx.xxx)  format.       Enter  1.00 --> 179.995  (or)  -1.00  -->  -179.995"
                Me.Text = DisplayHelpText
            ElseIf ActiveControl Is TbMyTd Then
                PrevDisplayedValue = TbMyTd.Text.Trim
                DisplayHelpText = "     The number of hours I am ahead of, or behind, the UTC.        Enter  -12 --> 13.        Missouri is  (-5)  or  (-6)."
                Me.Text = DisplayHelpText
            Else

            End If

            ' Recorded for every box so LostFocus can find the box being left.
            HadFocus = ActiveControl.Name

        Catch ex As Exception
            MessageBoxText = "FormSetu  ..  Tb-MyAnt-GotFocus" & vbCrLf & vbCrLf & ex.Message.ToString
            CommonErrorAbortRoutine()
        End Try
    End Sub

    ''' <summary>
    ''' Marks the Up and Down arrow keys as handled in all eight boxes.
    ''' </summary>
    Private Sub TbMyAnt_KeyDown(sender As Object, e As KeyEventArgs) Handles TbMyCall.KeyDown, TbMyRig.KeyDown, TbMyAnt.KeyDown, TbMyPower.KeyDown,
        TbMyTd.KeyDown, TbMyLoc.KeyDown, TbMyLat.KeyDown, TbMyLong.KeyDown
        Try

            If e.KeyCode = Keys.Up Or e.KeyCode = Keys.Down Then e.Handled = True

        Catch ex As Exception
            MessageBoxText = "FormSetu  ..  Tb-MyAnt-KeyDown" & vbCrLf & vbCrLf & ex.Message.ToString
            CommonErrorAbortRoutine()
        End Try
    End Sub

    ''' <summary>
    ''' Filters typed characters for each box. The key is uppercased before testing, so lowercase
    ''' letters pass wherever the uppercase letter is allowed. Backspace is always accepted. Setting
    ''' e.Handled discards a rejected character.
    ''' </summary>
    Private Sub TbMyAnt_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TbMyCall.KeyPress, TbMyRig.KeyPress, TbMyAnt.KeyPress, TbMyPower.KeyPress,
        TbMyTd.KeyPress, TbMyLoc.KeyPress, TbMyLat.KeyPress, TbMyLong.KeyPress
        Try
            Dim LatChars As String = "[0-9-.]"
            Dim LongChars As String = "[0-9-.]"
            Dim TimeDiffChars As String = "0123456789.-"
            Dim CallChars As String = "ABCDEFGHIJKLMNOPQRSTUVWXYZ0123456789/"
            Dim AllChars As String = "ABCDEFGHIJKLMNOPQRSTUVWXYZ0123456789 - , . / @ # $ & * _ + : < > ? ( ) [ ]"
            Dim X As Integer
            Dim ValidTest As Boolean
            Dim NKey As String
            Dim ValidChars As String

            NKey = e.KeyChar.ToString.ToUpper
            ' if it is a <bs> .. accept it
            If NKey = vbBack Then

                ' if it is NOT a <bs> .. test it
            ElseIf ActiveControl Is TbMyLat Then
                ValidChars = LatChars
                ' The latitude and longitude boxes test the key against a bracketed character list
                ' with Like; the other boxes look the key up in a plain string with IndexOf.
                ValidTest = NKey Like ValidChars
                If Not ValidTest Then e.Handled = True

            ElseIf ActiveControl Is TbMyLong Then
                ValidChars = LongChars
                ValidTest = NKey Like ValidChars
                If Not ValidTest Then e.Handled = True

            ElseIf ActiveControl Is TbMyTd Then
                ValidChars = TimeDiffChars
                X = ValidChars.IndexOf(NKey)
                If X < 0 Then e.Handled = True

            ElseIf ActiveControl Is TbMyCall Then
                ValidChars = CallChars
                X = ValidChars.IndexOf(NKey)
                If X < 0 Then e.Handled = True

            Else
                ' The general list includes the spaces between its symbols, so a space is accepted
                ' in location, rig, antenna and power but not in the call box. For example, "=" is
                ' not in the list and is dropped.
                ValidChars = AllChars
                X = ValidChars.IndexOf(NKey)
                If X < 0 Then e.Handled = True
            End If

        Catch ex As Exception
            MessageBoxText = "FormSetu  ..  Tb-MyAnt-KeyPress" & vbCrLf & vbCrLf & ex.Message.ToString
            CommonErrorAbortRoutine()
        End Try
    End Sub

    ''' <summary>
    ''' Stores the edited value of the box named in HadFocus. Since HadFocus holds one name, only
    ''' one branch runs. Plain text fields are trimmed, stored and written back to the box.
    ''' </summary>
    Private Sub TbMyAnt_LostFocus(sender As Object, e As EventArgs) Handles TbMyCall.LostFocus, TbMyRig.LostFocus, TbMyAnt.LostFocus, TbMyPower.LostFocus,
        TbMyTd.LostFocus, TbMyLoc.LostFocus, TbMyLat.LostFocus, TbMyLong.LostFocus
        Try

            Dim BigStr As String
            Dim BigSng As Single = 0
            Dim BigLng As Long = 0

            If HadFocus = "TbMyAnt" Then
                DefMyAntenna = TbMyAnt.Text.Trim
                TbMyAnt.Text = DefMyAntenna
            End If

            If HadFocus = "TbMyCall" Then
                BigStr = TbMyCall.Text.ToUpper.Trim
                ' An empty call, or one shorter than 3 or longer than 16 characters, becomes
                ' "NOCALL". Otherwise the uppercased text is stored, so "k1ab" is saved as "K1AB"
                ' and "AB" as "NOCALL".
                If BigStr = "" Then
                    TbMyCall.Text = "NOCALL"
                    MyCall = "NOCALL"
                ElseIf BigStr.Length < 3 Or BigStr.Length > 16 Then
                    TbMyCall.Text = "NOCALL"
                    MyCall = "NOCALL"
                Else
                    TbMyCall.Text = BigStr
                    MyCall = BigStr
                End If

            ElseIf HadFocus = "TbMyLat" Then
                DefMyLatitude = TbMyLat.Text.Trim
                ' ValidateLatLong may blank the stored value. The box is cleared only in that
                ' case; otherwise it keeps the text as typed.
                ValidateLatLong("Lat", DefMyLatitude)
                If DefMyLatitude = "" Then TbMyLat.Text = ""

            ElseIf HadFocus = "TbMyLong" Then
                DefMyLongitude = TbMyLong.Text.Trim
                ValidateLatLong("Long", DefMyLongitude)
                If DefMyLongitude = "" Then TbMyLong.Text = ""

            ElseIf HadFocus = "TbMyLoc" Then
                DefMyLocation = TbMyLoc.Text.Trim
                TbMyLoc.Text = DefMyLocation

            ElseIf HadFocus = "TbMyPower" Then
                DefMyXmtrPower = TbMyPower.Text.Trim
                TbMyPower.Text = DefMyXmtrPower

            ElseIf HadFocus = "TbMyRig" Then
                DefMyRig = TbMyRig.Text.Trim
                TbMyRig.Text = DefMyRig

            ElseIf HadFocus = "TbMyTd" Then
                BigStr = TbMyTd.Text.Trim
                ' Empty means 0. Text that StrIsNumber rejects, or a number below -13 or above 13,
                ' puts the last stored value back in the box. For example, "-5" is stored and "14"
                ' reverts.
                If BigStr = "" Then
                    TbMyTd.Text = "0"
                    DefMyTimeDiffMeToUtc = "0"
                ElseIf StrIsNumber(BigStr, "Y", "Y") = False Then
                    TbMyTd.Text = DefMyTimeDiffMeToUtc
                Else
                    BigSng = CSng(BigStr)
                    If BigSng < -13 Or BigSng > 13 Then
                        TbMyTd.Text = DefMyTimeDiffMeToUtc
                    Else
                        TbMyTd.Text = BigStr
                        DefMyTimeDiffMeToUtc = BigStr
                    End If
                End If

            Else

            End If

            ' Replaces any help text shown by GotFocus with the normal caption.
            Me.Text = TitleBarCaption

        Catch ex As Exception
            MessageBoxText = "FormSetu  ..  Tb-MyAnt-Lost-Focus" & vbCrLf & vbCrLf & ex.Message.ToString
            CommonErrorAbortRoutine()
        End Try
    End Sub

#End Region

End Class
