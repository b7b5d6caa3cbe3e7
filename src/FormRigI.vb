Option Compare Text

''' <summary>
''' Settings screen for the serial rig interface. The values live in the shared RigCont fields. The
''' form edits them, polls the radio once a second through RcCommPort while enabled, and saves them
''' to the log defaults on exit.
''' </summary>
Public Class FormRigI

    ''' <summary>
    ''' True during Load so the change handlers skip their work.
    ''' </summary>
    Dim FormLoading As Boolean
    ''' <summary>
    ''' The address text when the box got focus, used to undo a rejected edit.
    ''' </summary>
    Dim PrevRadAdr As String
    ''' <summary>
    ''' True for Yaesu types, which get no separate mode read; their mode comes back with the
    ''' frequency.
    ''' </summary>
    Dim SkipMode As Boolean

    Private Sub Anote()
        '  Nov 12, 2019  -  Version 1.7.00
        '    allow user to control antenna rotator via rig-interface
        '  Nov 18, 2019  -  Version 1.7.01
        '    add Form.CancelButton = ButtonExit
        '  Nov 20, 2019  -  Version 1.7.02
        '    add new radio  .. Icom model 746
        '    add ability to detect mode
        '  Nov 22, 2019  -  Version 1.7.03
        '    add new radio  .. Yaesu  FT-897-D
        '  Aug 15, 2020  -  Version 1.7.04
        '    changes to all files
        '  Sep  8, 2020  -  Version 1.8.00
        '   re-write the serial-port function
        '  Sep 11, 2020  -  Version 1.8.01
        '   fix bug  ..  Yaesu does not recognize the Dispose() method
        '  Oct 25, 2020  -  Version 1.8.03
        '   fix bug  ..  Icom goes catatonic after reading frequency
        '  Nov 01, 2020  -  Version 1.8.04
        '   add Kenwood radios  ..  Elecraft K3, Flex 5000
        '  Mar 12, 2022  -  Version 1.9.00
        '   New Features and Bug Fixes
        '    -  use the keyboard to set frequency and mode
        '    -  add new radios  ..  specific Yaesu models, and other Kenwoods
        '    -  add Pause    ..  stop updating the labels with frequency and mode
        '    -  add Step-Up  ..  step the frequency up by one increment
        '    -  add Step-Dn  ..  step the frequency down by one increment
    End Sub

    ''' <summary>
    ''' Shows the frequency, band and mode that RigContExtractFreqFromCpData parses from the input
    ''' buffer.
    ''' </summary>
    Private Sub CheckResponseForFreq()

        'check the character string returned from the radio
        'if it is valid, extract the frequency

        Try

            Dim FreqIn As String = ""
            Dim ModeIn As String = ""
            Dim BandIn As String = ""
            Dim FreqInError As Integer = -1

            ' The arguments go in the order frequency, mode, band: BandIn receives the mode and
            ' ModeIn the band, so LabFreq shows the band beside the frequency.
            RigContExtractFreqFromCpData(FreqIn, BandIn, ModeIn, FreqInError)

            If FreqIn.Length < 1 Then
                LabFreq.Text = "no response"
            Else
                ' Frequency text is cut to 12 characters.
                If FreqIn.Length > 12 Then FreqIn = FreqIn.Substring(0, 12)
                LabFreq.Text = FreqIn + "  (" + ModeIn + ")"
                ' A blank frequency with no mode would show only "()", so the label is cleared
                ' instead.
                If LabFreq.Text.Trim = "()" Then LabFreq.Text = ""
                ' Yaesu types get no mode read, so LabMode shows the mode returned with the
                ' frequency.
                If SkipMode Then
                    LabMode.Text = BandIn
                End If
            End If


        Catch ex As Exception

            Dim exceptionmessage As String = ex.Message.ToString
            MessageBoxText = "FormRigI  ..  Check-Response-For-Freq" + vbCrLf + vbCrLf + exceptionmessage
            CommonErrorAbortRoutine()

        End Try

    End Sub

    ''' <summary>
    ''' Shows the mode parsed by RigContExtractModeFromCpData. It runs only for types that get a
    ''' separate mode read.
    ''' </summary>
    Private Sub CheckResponseForMode()

        'check the character string returned from the radio
        'if it is valid, extract the mode  (pwr, lsb, usb, cw, atu)

        Try
            Dim ModeIn As String = ""
            Dim ModeInError As Integer = -1
            Call RigContExtractModeFromCpData(ModeIn, ModeInError)
            LabMode.Text = ModeIn
            RigOffReEnableBandMode = False  '  in case we have used buttons on the screen to change the band or mode

        Catch ex As Exception

            Dim exceptionmessage As String = ex.Message.ToString
            MessageBoxText = "FormRigI  ..  Check-Response-For-Mode" + vbCrLf + vbCrLf + exceptionmessage
            CommonErrorAbortRoutine()

        End Try

    End Sub

    ''' <summary>
    ''' "d" disables; any other value enables, and under Option Compare Text "D" also disables. On
    ''' enable, ButtonTest is turned on only when the interface is enabled, and it is never turned
    ''' off here.
    ''' </summary>
    Private Sub EnableDisableButtons(EorD As String)
        If EorD = "d" Then
            ComboTypeRadio.Enabled = False
            ButtonTyRad.Enabled = False
            RadButEnable.Enabled = False
            RadButDisable.Enabled = False
            ButtonTest.Enabled = False
            ButtonQm.Enabled = False
        Else
            ComboTypeRadio.Enabled = True
            ButtonTyRad.Enabled = True
            RadButEnable.Enabled = True
            RadButDisable.Enabled = True
            If RigContEnabledYn = "Y" Then ButtonTest.Enabled = True
            ButtonQm.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Lays out every control from FormTop, FormLeft, FormWidth, FormHeight, ScrWidRatio,
    ''' ScrHtRatio, FormColSpace and FormRowSpace. Widths are multiplied from their current values,
    ''' so this runs once per form instance; a second call would enlarge them again.
    ''' </summary>
    Private Sub ReSizeTheForm()

        Try

            Me.Top = FormTop
            Me.Left = FormLeft
            Me.Width = FormWidth
            Me.Height = FormHeight

            Dim EnlrgFnt As System.Drawing.Font
            Dim FntRatio As Single
            ' Font size is 12, 14 when both ratios exceed 1.16, and 16 when both exceed 1.33. For
            ' example, ratios of 1.40 wide and 1.20 high give 14, because the height ratio is
            ' under 1.33.
            FntRatio = 12
            If ScrWidRatio > 1.16 And ScrHtRatio > 1.16 Then FntRatio = 14
            If ScrWidRatio > 1.33 And ScrHtRatio > 1.33 Then FntRatio = 16
            EnlrgFnt = New Font(TbDummy.Font.Name, FntRatio * 1, TbDummy.Font.Style, TbDummy.Font.Unit)
            Dim LeftMargin As Integer = CInt(16 * ScrWidRatio)

            LabRtEdge.BorderStyle = BorderStyle.None
            LabRtEdge.Width = CInt(16 * ScrWidRatio)
            ' Dock is applied before the label is hidden. RtMargin then reads the Left it was
            ' given, and the label serves only as a right-edge marker.
            LabRtEdge.Dock = DockStyle.Right
            LabRtEdge.Visible = False

            Dim RtMargin As Integer
            RtMargin = LabRtEdge.Left

            TbDummy.Font = EnlrgFnt
            Dim LabelHt As Integer
            ' Read after TbDummy gets the enlarged font, so every row is as tall as a text box in
            ' that font.
            LabelHt = TbDummy.Height

            LabTypeRadio.Top = CInt(16 * ScrHtRatio)
            LabTypeRadio.Left = LeftMargin
            LabTypeRadio.Font = EnlrgFnt
            LabTypeRadio.Width = CInt(LabTypeRadio.Width * ScrWidRatio)
            LabTypeRadio.Height = LabelHt

            ComboTypeRadio.Top = LabTypeRadio.Top
            ComboTypeRadio.Left = LabTypeRadio.Left + LabTypeRadio.Width + 4 * FormColSpace
            ComboTypeRadio.Font = EnlrgFnt
            ComboTypeRadio.Width = CInt(ComboTypeRadio.Width * ScrWidRatio)
            ComboTypeRadio.Height = LabelHt

            ButtonTyRad.Top = LabTypeRadio.Top
            ButtonTyRad.Left = ComboTypeRadio.Left + ComboTypeRadio.Width + 4 * FormColSpace
            ButtonTyRad.Font = EnlrgFnt
            ButtonTyRad.Width = CInt(ButtonTyRad.Width * ScrWidRatio)
            ButtonTyRad.Height = LabelHt

            LabComPort.Top = LabTypeRadio.Top + LabTypeRadio.Height + 4 * FormRowSpace
            LabComPort.Left = LeftMargin
            LabComPort.Font = EnlrgFnt
            LabComPort.Width = LabTypeRadio.Width
            LabComPort.Height = LabelHt

            RadButCom1.Font = EnlrgFnt
            RadButCom1.Width = CInt(RadButCom1.Width * ScrWidRatio)

            PanelComm.Font = EnlrgFnt
            ' Uses RadButCom1's width, scaled just above, for all nine buttons. The left inset of
            ' 4 and the eight gaps of 6 take 52 of the 60 FormColSpace units.
            PanelComm.Width = 9 * RadButCom1.Width + 60 * FormColSpace
            PanelComm.Top = LabComPort.Top
            PanelComm.Left = ComboTypeRadio.Left
            PanelComm.Height = LabelHt

            RadButCom1.Top = 0
            RadButCom1.Left = 4 * FormColSpace
            RadButCom1.Height = LabelHt
            RadButCom2.Top = 0
            RadButCom2.Left = RadButCom1.Left + RadButCom1.Width + 6 * FormColSpace
            RadButCom2.Font = EnlrgFnt
            RadButCom2.Width = CInt(RadButCom2.Width * ScrWidRatio)
            RadButCom2.Height = LabelHt
            RadButCom3.Top = 0
            RadButCom3.Left = RadButCom2.Left + RadButCom2.Width + 6 * FormColSpace
            RadButCom3.Font = EnlrgFnt
            RadButCom3.Width = CInt(RadButCom3.Width * ScrWidRatio)
            RadButCom3.Height = LabelHt
            RadButCom4.Top = 0
            RadButCom4.Left = RadButCom3.Left + RadButCom3.Width + 6 * FormColSpace
            RadButCom4.Font = EnlrgFnt
            RadButCom4.Width = CInt(RadButCom4.Width * ScrWidRatio)
            RadButCom4.Height = LabelHt
            RadButCom5.Top = 0
            RadButCom5.Left = RadButCom4.Left + RadButCom4.Width + 6 * FormColSpace
            RadButCom5.Font = EnlrgFnt
            RadButCom5.Width = CInt(RadButCom5.Width * ScrWidRatio)
            RadButCom5.Height = LabelHt
            RadButCom6.Top = 0
            RadButCom6.Left = RadButCom5.Left + RadButCom5.Width + 6 * FormColSpace
            RadButCom6.Font = EnlrgFnt
            RadButCom6.Width = CInt(RadButCom6.Width * ScrWidRatio)
            RadButCom6.Height = LabelHt
            RadButCom7.Top = 0
            RadButCom7.Left = RadButCom6.Left + RadButCom6.Width + 6 * FormColSpace
            RadButCom7.Font = EnlrgFnt
            RadButCom7.Width = CInt(RadButCom7.Width * ScrWidRatio)
            RadButCom7.Height = LabelHt
            RadButCom8.Top = 0
            RadButCom8.Left = RadButCom7.Left + RadButCom7.Width + 6 * FormColSpace
            RadButCom8.Font = EnlrgFnt
            RadButCom8.Width = CInt(RadButCom8.Width * ScrWidRatio)
            RadButCom8.Height = LabelHt
            RadButCom9.Top = 0
            RadButCom9.Left = RadButCom8.Left + RadButCom8.Width + 6 * FormColSpace
            RadButCom9.Font = EnlrgFnt
            RadButCom9.Width = CInt(RadButCom9.Width * ScrWidRatio)
            RadButCom9.Height = LabelHt

            LabBaud.Top = LabComPort.Top + LabComPort.Height + 4 * FormRowSpace
            LabBaud.Left = LeftMargin
            LabBaud.Font = EnlrgFnt
            LabBaud.Width = LabTypeRadio.Width
            LabBaud.Height = LabelHt

            RadButB1200.Font = EnlrgFnt
            RadButB1200.Width = CInt(RadButB1200.Width * ScrWidRatio)

            PanelBaud.Font = EnlrgFnt
            ' Assumes every baud button is as wide as RadButB1200. The gaps use 4 + 3 + 3 + 3 + 4
            ' + 4 + 4 = 25 of the 40 FormColSpace units.
            PanelBaud.Width = 7 * RadButB1200.Width + 40 * FormColSpace
            PanelBaud.Top = LabBaud.Top
            PanelBaud.Left = PanelComm.Left
            PanelBaud.Height = LabelHt

            RadButB1200.Top = 0
            RadButB1200.Left = 4 * FormColSpace
            RadButB1200.Height = LabelHt
            RadButB2400.Top = 0
            RadButB2400.Left = RadButB1200.Left + RadButB1200.Width + 3 * FormColSpace
            RadButB2400.Font = EnlrgFnt
            RadButB2400.Width = CInt(RadButB2400.Width * ScrWidRatio)
            RadButB2400.Height = LabelHt
            RadButB4800.Top = 0
            RadButB4800.Left = RadButB2400.Left + RadButB2400.Width + 3 * FormColSpace
            RadButB4800.Font = EnlrgFnt
            RadButB4800.Width = CInt(RadButB4800.Width * ScrWidRatio)
            RadButB4800.Height = LabelHt
            RadButB9600.Top = 0
            RadButB9600.Left = RadButB4800.Left + RadButB4800.Width + 3 * FormColSpace
            RadButB9600.Font = EnlrgFnt
            RadButB9600.Width = CInt(RadButB9600.Width * ScrWidRatio)
            RadButB9600.Height = LabelHt
            RadButB19200.Top = 0
            RadButB19200.Left = RadButB9600.Left + RadButB9600.Width + 4 * FormColSpace
            RadButB19200.Font = EnlrgFnt
            RadButB19200.Width = CInt(RadButB19200.Width * ScrWidRatio)
            RadButB19200.Height = LabelHt
            RadButB38400.Top = 0
            RadButB38400.Left = RadButB19200.Left + RadButB19200.Width + 4 * FormColSpace
            RadButB38400.Font = EnlrgFnt
            RadButB38400.Width = CInt(RadButB38400.Width * ScrWidRatio)
            RadButB38400.Height = LabelHt
            RadButB57600.Top = 0
            RadButB57600.Left = RadButB38400.Left + RadButB38400.Width + 4 * FormColSpace
            RadButB57600.Font = EnlrgFnt
            RadButB57600.Width = CInt(RadButB57600.Width * ScrWidRatio)
            RadButB57600.Height = LabelHt

            LabParity.Top = LabBaud.Top + LabBaud.Height + 4 * FormRowSpace
            LabParity.Left = LeftMargin
            LabParity.Font = EnlrgFnt
            LabParity.Width = LabTypeRadio.Width
            LabParity.Height = LabelHt

            RadButPe.Font = EnlrgFnt
            RadButPe.Width = CInt(RadButPe.Width * ScrWidRatio)

            PanelParity.Font = EnlrgFnt
            PanelParity.Width = 3 * RadButPe.Width + 18 * FormColSpace
            PanelParity.Top = LabParity.Top
            PanelParity.Left = PanelBaud.Left
            PanelParity.Height = LabelHt

            RadButPo.Top = 0
            RadButPo.Left = 4 * FormColSpace
            RadButPo.Font = EnlrgFnt
            RadButPo.Width = CInt(RadButPo.Width * ScrWidRatio)
            RadButPo.Height = LabelHt
            RadButPe.Top = 0
            ' Parity buttons line up under the baud columns, so RadButB2400 and RadButB4800 must
            ' be placed first.
            RadButPe.Left = RadButB2400.Left
            RadButPe.Height = LabelHt
            RadButPn.Top = 0
            RadButPn.Left = RadButB4800.Left + 2 * FormColSpace
            RadButPn.Font = EnlrgFnt
            RadButPn.Width = CInt(RadButPn.Width * ScrWidRatio)
            RadButPn.Height = LabelHt


            LabDataBits.Top = LabParity.Top + LabParity.Height + 4 * FormRowSpace
            LabDataBits.Left = LeftMargin
            LabDataBits.Font = EnlrgFnt
            LabDataBits.Width = LabTypeRadio.Width
            LabDataBits.Height = LabelHt

            RadButDb7.Font = EnlrgFnt
            RadButDb7.Width = CInt(RadButDb7.Width * ScrWidRatio)

            PanelDataBits.Font = EnlrgFnt
            PanelDataBits.Width = 2 * RadButDb7.Width + 16 * FormColSpace
            PanelDataBits.Top = LabDataBits.Top
            PanelDataBits.Left = PanelParity.Left
            PanelDataBits.Height = LabelHt

            RadButDb7.Top = 0
            ' Data-bit buttons reuse the comm-port column, and the stop-bit buttons below reuse
            ' the data-bit columns.
            RadButDb7.Left = RadButCom1.Left
            RadButDb7.Height = LabelHt
            RadButDb8.Top = 0
            RadButDb8.Left = RadButDb7.Left + RadButDb7.Width + 6 * FormColSpace
            RadButDb8.Font = EnlrgFnt
            RadButDb8.Width = CInt(RadButDb8.Width * ScrWidRatio)
            RadButDb8.Height = LabelHt

            LabStopBits.Top = LabDataBits.Top + LabDataBits.Height + 4 * FormRowSpace
            LabStopBits.Left = LeftMargin
            LabStopBits.Font = EnlrgFnt
            LabStopBits.Width = LabTypeRadio.Width
            LabStopBits.Height = LabelHt

            PanelStopBits.Top = LabStopBits.Top
            PanelStopBits.Left = PanelDataBits.Left
            PanelStopBits.Font = EnlrgFnt
            PanelStopBits.Width = PanelDataBits.Width
            PanelStopBits.Height = LabelHt

            RadButSb1.Top = 0
            RadButSb1.Left = RadButDb7.Left
            RadButSb1.Font = EnlrgFnt
            RadButSb1.Width = CInt(RadButSb1.Width * ScrWidRatio)
            RadButSb1.Height = LabelHt
            RadButSb2.Top = 0
            RadButSb2.Left = RadButDb8.Left
            RadButSb2.Font = EnlrgFnt
            RadButSb2.Width = CInt(RadButSb2.Width * ScrWidRatio)
            RadButSb2.Height = LabelHt

            LabRadAdr.Top = LabStopBits.Top + LabStopBits.Height + 4 * FormRowSpace
            LabRadAdr.Left = LeftMargin
            LabRadAdr.Font = EnlrgFnt
            LabRadAdr.Width = CInt(LabRadAdr.Width * ScrWidRatio)
            LabRadAdr.Height = LabelHt

            TbRadAdr.Top = LabRadAdr.Top
            TbRadAdr.Left = LabRadAdr.Left + LabRadAdr.Width + 2 * FormColSpace
            TbRadAdr.Font = EnlrgFnt
            TbRadAdr.Width = CInt(TbRadAdr.Width * ScrWidRatio)
            TbRadAdr.Height = LabelHt

            LabHexEx.Top = LabRadAdr.Top + 2
            LabHexEx.Left = TbRadAdr.Left + TbRadAdr.Width + 4 * FormColSpace
            LabHexEx.Font = EnlrgFnt
            LabHexEx.Width = CInt(LabHexEx.Width * ScrWidRatio)
            LabHexEx.Height = LabelHt
            LabHexEx.BorderStyle = BorderStyle.None

            RadButEnable.Top = LabRadAdr.Top + LabRadAdr.Height + 6 * FormRowSpace
            RadButEnable.Left = LabTypeRadio.Left + 2
            RadButEnable.Font = EnlrgFnt
            RadButEnable.Width = CInt(RadButEnable.Width * ScrWidRatio)
            RadButEnable.Height = LabelHt
            RadButDisable.Top = RadButEnable.Top
            RadButDisable.Left = TbRadAdr.Left + 2
            RadButDisable.Font = EnlrgFnt
            RadButDisable.Width = CInt(RadButDisable.Width * ScrWidRatio)
            RadButDisable.Height = LabelHt

            LabBot.BorderStyle = BorderStyle.None
            LabBot.Height = CInt(12 * ScrHtRatio)
            ' LabBot is docked to the bottom as a marker. The bottom row is measured from its Top,
            ' two row spaces above it.
            LabBot.Dock = DockStyle.Bottom
            LabBot.Visible = False

            ButtonTest.Top = LabBot.Top - 2 * FormRowSpace - LabelHt
            ButtonTest.Left = LabTypeRadio.Left
            ButtonTest.Font = EnlrgFnt
            ButtonTest.Width = CInt(ButtonTest.Width * ScrWidRatio)
            ButtonTest.Height = LabelHt

            LabFreq.Top = ButtonTest.Top
            LabFreq.Left = ButtonTest.Left + ButtonTest.Width + 2 * FormColSpace
            LabFreq.Font = EnlrgFnt
            LabFreq.Width = CInt(LabFreq.Width * ScrWidRatio)
            LabFreq.Height = LabelHt

            LabMode.Top = ButtonTest.Top
            LabMode.Left = LabFreq.Left + LabFreq.Width + 2 * FormColSpace
            LabMode.Font = EnlrgFnt
            LabMode.Width = CInt(LabMode.Width * ScrWidRatio)
            LabMode.Height = LabelHt

            ButtonQm.Top = ButtonTest.Top
            ButtonQm.Left = LabMode.Left + LabMode.Width + 2 * FormColSpace
            ButtonQm.Font = EnlrgFnt
            ButtonQm.Width = CInt(ButtonQm.Width * ScrWidRatio)
            ButtonQm.Height = LabelHt

            ButtonExit.Font = EnlrgFnt
            ButtonExit.Top = ButtonTest.Top
            ButtonExit.Width = CInt(ButtonExit.Width * ScrWidRatio)
            ' Right-aligns Exit against the right-edge marker.
            ButtonExit.Left = RtMargin - ButtonExit.Width
            ButtonExit.Height = LabelHt

            TbDummy.Top = ButtonTest.Top - FormRowSpace - LabelHt
            TbDummy.Left = ButtonTest.Left
            ' TbDummy only supplies the font and row height and stays hidden.
            TbDummy.Visible = False
            PanelNoFoc.Top = TbDummy.Top
            PanelNoFoc.Left = TbDummy.Left + TbDummy.Width + FormColSpace
            PanelNoFoc.Visible = False

        Catch ex As Exception

            Dim exceptionmessage As String = ex.Message.ToString
            MessageBoxText = "FormRigI  ..  ReSize-The-Form" + vbCrLf + vbCrLf + exceptionmessage
            CommonErrorAbortRoutine()

        End Try

    End Sub

    Private Sub ButtonExit_Click(sender As Object, e As EventArgs) Handles ButtonExit.Click

        '  exit the form

        Try

            ' Enabled is saved as Y only when both labels show a reading. This depends on every
            ' settings change clearing both labels, so a disabled link, or one changed and not
            ' read since, leaves them blank and is saved as N.
            RigContEnabledYn = "Y"

            Dim TestFreqVar As String = LabFreq.Text.Trim
            Dim TestModeVar As String = LabMode.Text.Trim

            '  we do not want to disable an enabled rig
            '   just because the radio has been turned off while MicroLog was still accessing it
            '  after the Exit button is clicked, we will not be using the rig-interface until 
            '   we return here (FormRigI) where the enable button will need to be clicked
            Const RigNotWorking As String = "no response"
            If TestFreqVar = "" Or TestFreqVar = RigNotWorking Then RigContEnabledYn = "N"
            If TestModeVar = "" Or TestModeVar = RigNotWorking Then RigContEnabledYn = "N"

            '  if rig is currently disabled do not disable it
            '   it may have been disabled when the program switched to the SDE-name-desc screen and never enabled

            Dim SqlTempDataVar As String = "~" + RigContRigType + "~" + RigContCommPort + "~" + RigContBaudRate + "~" + RigContParity + "~" +
                RigContDataBits + "~" + RigContStopBits + "~" + RigContRigAddr + "~" + RigContEnabledYn
            ' Fields are '~'-separated and positional with a leading '~', for example
            ' "~Icom~COM3~9600~None~8~1~5E~Y". Adding or moving a field shifts every later
            ' position.
            LogDefRigContFields = SqlTempDataVar
            Call CreateUpdRecSetStrForSqlStmt("LogDefaultsTable")
            Call UpdateTheLogDefaultsTable(FullNameOfCurrentLogOpen)

            ' The note appears only when the interface is saved as enabled.
            If RigContEnabledYn = "Y" Then
                SqlTempDataVar = "With rig-interface enabled, you will not be able to use the keyboard to enter the frequency, or use the mouse to change the band or mode." + vbCrLf + vbCrLf +
                    "Minimizing the program, or bouncing back-and-forth between programs, may disable rig-interface." + vbCrLf + vbCrLf +
                    "Returning from other screens, such as switching to a different log, may also disable rig-interface."
                MessageBoxText = SqlTempDataVar
                MessageBoxTitleBar = "  Note."
                DispWarningOrNoteDialogBox("h", "N", "N", MessageBoxTitleBar, False, False, "ok")
            End If

            '  before opening form, set a dialog variable so that form will return here
            ReturningToFormMmFrom = "Other-Rig-Interface"
            FormMm.Show()
            Me.Hide()
            '  the dialog variables (above) will be set back to default values in the next line
            FormMm.ReturningFromAnotherForm()

        Catch ex As Exception

            Dim exceptionmessage As String = ex.Message.ToString
            MessageBoxText = "FormRigI  ..  Button-Exit-Click" + vbCrLf + vbCrLf + exceptionmessage
            CommonErrorAbortRoutine()

        End Try

    End Sub

    ''' <summary>
    ''' The settings buttons stay disabled until the dialog call returns.
    ''' </summary>
    Private Sub ButtonQm_Click(sender As Object, e As EventArgs) Handles ButtonQm.Click

        '  give explanation of how to use rig-interface

        EnableDisableButtons("d")

        Dim StrVar1 As String = "   rig interface  ..  reading the frequency and mode from the radio."
        Dim StrVar2 As String = "To test rig interface ..  " + vbCrLf + vbCrLf +
            "  ..  connect the radio to your computer's serial port" + vbCrLf +
            "  ..  select the type of radio" + vbCrLf +
            "  ..  specify the parameters  (comm-port  etc)" + vbCrLf +
            "  ..  click the (enable) button" + vbCrLf +
            "  ..  then click  ..  See if it works" + vbCrLf + vbCrLf
        StrVar2 = StrVar2 +
            "The (comm-port) and other parameters are specified in the owner's manual for your radio." + vbCrLf + vbCrLf
        StrVar2 = StrVar2 +
            "Once a link to your radio has been established,  you can turn the link on or off by clicking the enable or disable buttons." + vbCrLf

        MessageBoxText = StrVar2
        MessageBoxTitleBar = StrVar1
        DispWarningOrNoteDialogBox("f", "Y", "N", MessageBoxTitleBar, False, False, "ok")

        EnableDisableButtons("e")

        PanelNoFoc.Select()

    End Sub

    ''' <summary>
    ''' Clears the readings and starts the one-second timer, so the first reading comes one tick
    ''' later. When the interface is not enabled the button disables itself instead. Load and the
    ''' settings handlers call this too, to restart polling.
    ''' </summary>
    Private Sub ButtonTest_Click(sender As Object, e As EventArgs) Handles ButtonTest.Click

        Try

            LabFreq.Text = ""
            LabMode.Text = ""

            If RigContEnabledYn <> "Y" Then
                ButtonTest.Enabled = False
            Else
                TimerOneSec.Enabled = True
            End If

        Catch ex As Exception

            Dim exceptionmessage As String = ex.Message.ToString
            MessageBoxText = "FormRigI  ..  Button-Test-Click" + vbCrLf + vbCrLf + exceptionmessage
            CommonErrorAbortRoutine()

        End Try

    End Sub

    Private Sub ButtonTyRad_Click(sender As Object, e As EventArgs) Handles ButtonTyRad.Click

        '  give info to the user as to the types of radio supported

        EnableDisableButtons("d")

        Dim StrVar1 As String = "   Frequency and mode can be read from the following radio."
        Dim StrVar2 As String = "At this time, rig-interface has been tested for the following radios:" + vbCrLf + vbCrLf +
            "     DZKit  .......  Sienna" + vbCrLf +
            "     Icom  .......  706,  746,  756,  7800" + vbCrLf +
            "     Kenwood  .......  TS-2000" + vbCrLf +
            "     Elecraft  .......  K3" + vbCrLf +
            "     Flex  .......  5000" + vbCrLf +
            "     TenTec  .......  Orion" + vbCrLf +
            "     Yaesu  .......  FT-847,  FT-857,  FT-857-D,  FT-897,  FT-897-D" + vbCrLf +
            "     Yaesu  .......  FT-950,  FT-1000-MP,  FTdx-101,  FTdx-5000" + vbCrLf + vbCrLf +
            "Selecting Icom or Kenwood may work for other brands of radios."

        MessageBoxText = StrVar2
        MessageBoxTitleBar = StrVar1
        DispWarningOrNoteDialogBox("f", "Y", "N", MessageBoxTitleBar, False, False, "ok")

        EnableDisableButtons("e")

        PanelNoFoc.Select()

    End Sub

    ''' <summary>
    ''' Maps the chosen model to the command family kept in RigContRigType. DZKit Sienna, Elecraft
    ''' and Flex use the Kenwood commands. FT-847, FT-857, FT-857-D, FT-897 and FT-897-D share
    ''' "Yaesu  FT-897-D", and FT-950 shares "Yaesu  FTdx-5000". Every Yaesu choice sets SkipMode,
    ''' as no separate mode read is issued for them.
    ''' </summary>
    Private Sub ComboTypeRadio_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboTypeRadio.SelectedIndexChanged

        Try

            ' Load sets SelectedIndex while FormLoading is True, so the stored type is not
            ' remapped and the port is not rebuilt.
            If FormLoading Then Exit Sub

            RigContRigType = ComboTypeRadio.Text.Trim
            SkipMode = False

            ' The "Yaesu  " names hold two spaces and must match the combo items exactly. Case
            ' does not matter under Option Compare Text, so the mixed-case FT-950 literal still
            ' matches the uppercased WorkStr.
            Dim WorkStr As String = RigContRigType.ToUpper.Trim

            If WorkStr = "DZKIT SIENNA" Then RigContRigType = "Kenwood"
            If WorkStr = "ICOM" Then RigContRigType = "Icom"
            If WorkStr = "KENWOOD" Then RigContRigType = "Kenwood"
            If WorkStr = "ELECRAFT" Then RigContRigType = "Kenwood"
            If WorkStr = "FLEX" Then RigContRigType = "Kenwood"
            If WorkStr = "TENTEC ORION" Then RigContRigType = "TenTec Orion"
            If WorkStr = "YAESU  FT-847" Or WorkStr = "YAESU  FT-857" Or WorkStr = "YAESU  FT-857-D" Then
                RigContRigType = "Yaesu  FT-897-D"   '  at this time, these all use the same commands
                SkipMode = True
            End If
            If WorkStr = "YAESU  FT-897" Or WorkStr = "YAESU  FT-897-D" Then
                RigContRigType = "Yaesu  FT-897-D"
                SkipMode = True
            End If
            If WorkStr = "Yaesu  FT-950" Then
                RigContRigType = "Yaesu  FTdx-5000"   '  at this time, these all use the same commands
                SkipMode = True
            End If
            If WorkStr = "YAESU  FT-1000-MP" Then
                RigContRigType = "Yaesu  FT-1000-MP"
                SkipMode = True
            End If
            If WorkStr = "YAESU  FTDX-101" Then
                RigContRigType = "Yaesu  FTdx-101"
                SkipMode = True
            End If
            If WorkStr = "YAESU  FTDX-5000" Then
                RigContRigType = "Yaesu  FTdx-5000"
                SkipMode = True
            End If

            '  if, for instance, radio type is changed from Kenwood to Icom
            '   then all other parameters would need to be changed as well

            TimerOneSec.Enabled = False
            LabFreq.Text = ""
            LabMode.Text = ""

            ' Closing, disposing and replacing RcCommPort leaves a fresh, unopened port. The next
            ' tick then finds IsOpen False and calls RigContCreateSerialPort with the new
            ' settings. Polling stays stopped here until Test is clicked.
            RcCommPort.Close()                 '  added 09-11-2020
            RcCommPort.Dispose()               '  added 09-11-2020
            RcCommPort = New IO.Ports.SerialPort   '  added 09-11-2020
            PanelNoFoc.Select()

        Catch ex As Exception

            Dim exceptionmessage As String = ex.Message.ToString
            MessageBoxText = "FormRigI  ..  Combo-Type-Radio-Selected-Index-Changed" + vbCrLf + vbCrLf + exceptionmessage
            CommonErrorAbortRoutine()

        End Try

    End Sub

    Private Sub FormRigI_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown

        Try

            If e.KeyCode = Keys.Enter Then

                ' KeyPreview lets the form see Enter first. Focus moves to the next control, and
                ' SuppressKeyPress keeps the key from the focused control.
                SelectNextControl(ActiveControl, True, True, True, True)
                e.SuppressKeyPress = True

            End If

        Catch ex As Exception

            Dim exceptionmessage As String = ex.Message.ToString
            MessageBoxText = "FormRigI  ..  Form-KeyDown" + vbCrLf + vbCrLf + exceptionmessage
            CommonErrorAbortRoutine()

        End Try

    End Sub

    Private Sub FormRigI_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Try

            FormOthr.Close()
            FormOthr.Dispose()

            ' Runs once per instance; see ReSizeTheForm.
            ReSizeTheForm()

            PanelNoFoc.Select()

            ' Set before SelectedIndex so ComboTypeRadio_SelectedIndexChanged returns at once, and
            ' before the buttons are cleared so RadButCom1_CheckedChanged does too.
            FormLoading = True

            LabBot.BorderStyle = BorderStyle.None
            PanelNoFoc.BorderStyle = BorderStyle.None
            Me.Text = "  Allow MicroLog to read the frequency and mode from the radio."
            CancelButton = ButtonExit
            TimerOneSec.Enabled = False

            Dim Idx As Integer
            Dim WorkStr As String = RigContRigType
            ' FindString matches by prefix and ignores case. The saved value is a family name, so
            ' a saved "Kenwood" reopens as the Kenwood entry even when Elecraft, Flex or DZKit
            ' Sienna was picked. Index 0 is the blank entry, used when nothing matches.
            Idx = ComboTypeRadio.FindString(WorkStr)
            If Idx < 0 Then
                Idx = 0
                RigContRigType = ""
            End If
            ComboTypeRadio.SelectedIndex = Idx

            '  turn off all the radio buttons before setting the one(s) that are needed
            RadButCom1.Checked = False
            RadButCom2.Checked = False
            RadButCom3.Checked = False
            RadButCom4.Checked = False
            RadButCom5.Checked = False
            RadButCom6.Checked = False
            RadButCom7.Checked = False
            RadButCom8.Checked = False
            RadButCom9.Checked = False
            RadButB1200.Checked = False
            RadButB2400.Checked = False
            RadButB4800.Checked = False
            RadButB9600.Checked = False
            RadButB19200.Checked = False
            RadButB38400.Checked = False
            RadButB57600.Checked = False
            RadButPo.Checked = False
            RadButPe.Checked = False
            RadButPn.Checked = False
            RadButDb7.Checked = False
            RadButDb8.Checked = False
            RadButSb1.Checked = False
            RadButSb2.Checked = False
            RadButEnable.Checked = False
            RadButDisable.Checked = False
            ' Cleared before the stored values are checked, so those changes do run
            ' RadButCom1_CheckedChanged. It rebuilds the port and clears the labels, but writes a
            ' setting only if an option button is the ActiveControl.
            FormLoading = False

            If RigContCommPort = "COM1" Then RadButCom1.Checked = True
            If RigContCommPort = "COM2" Then RadButCom2.Checked = True
            If RigContCommPort = "COM3" Then RadButCom3.Checked = True
            If RigContCommPort = "COM4" Then RadButCom4.Checked = True
            If RigContCommPort = "COM5" Then RadButCom5.Checked = True
            If RigContCommPort = "COM6" Then RadButCom6.Checked = True
            If RigContCommPort = "COM7" Then RadButCom7.Checked = True
            If RigContCommPort = "COM8" Then RadButCom8.Checked = True
            If RigContCommPort = "COM9" Then RadButCom9.Checked = True
            If RigContBaudRate = "1200" Then RadButB1200.Checked = True
            If RigContBaudRate = "2400" Then RadButB2400.Checked = True
            If RigContBaudRate = "4800" Then RadButB4800.Checked = True
            If RigContBaudRate = "9600" Then RadButB9600.Checked = True
            If RigContBaudRate = "19200" Then RadButB19200.Checked = True
            If RigContBaudRate = "38400" Then RadButB38400.Checked = True
            If RigContBaudRate = "57600" Then RadButB57600.Checked = True
            If RigContParity = "Odd" Then RadButPo.Checked = True
            If RigContParity = "Even" Then RadButPe.Checked = True
            If RigContParity = "None" Then RadButPn.Checked = True
            If RigContDataBits = "7" Then RadButDb7.Checked = True
            If RigContDataBits = "8" Then RadButDb8.Checked = True
            If RigContStopBits = "1" Then RadButSb1.Checked = True
            If RigContStopBits = "2" Then RadButSb2.Checked = True
            TbRadAdr.Text = RigContRigAddr
            LabFreq.Text = ""
            LabMode.Text = ""
            If RigContEnabledYn = "Y" Then
                RadButEnable.Checked = True
                ButtonTest.Enabled = True      '  keyboard cannot be used when rig is enabled
                ' Starts polling when the interface was saved as enabled.
                ButtonTest_Click(Nothing, Nothing)
            Else
                RadButDisable.Checked = True
                ButtonTest.Enabled = False
            End If

            '  set a dialog variable so that if the LogCopyF form is opened, it will return here
            ReturningToFormMmFrom = "Other-Rig-Interface"

            PanelNoFoc.Select()

        Catch ex As Exception

            Dim exceptionmessage As String = ex.Message.ToString
            MessageBoxText = "FormRigI  ..  Form-Load" + vbCrLf + vbCrLf + exceptionmessage
            CommonErrorAbortRoutine()

        End Try

    End Sub

    Private Sub RadButCom1_CheckedChanged(sender As Object, e As EventArgs) Handles RadButCom9.CheckedChanged,
        RadButCom8.CheckedChanged, RadButCom7.CheckedChanged, RadButCom6.CheckedChanged, RadButCom5.CheckedChanged,
        RadButCom4.CheckedChanged, RadButCom3.CheckedChanged, RadButCom2.CheckedChanged, RadButCom1.CheckedChanged,
        RadButB1200.CheckedChanged, RadButB4800.CheckedChanged, RadButB2400.CheckedChanged, RadButB57600.CheckedChanged,
        RadButB19200.CheckedChanged, RadButB9600.CheckedChanged, RadButB38400.CheckedChanged,
        RadButPn.CheckedChanged, RadButPe.CheckedChanged, RadButPo.CheckedChanged, RadButDb8.CheckedChanged,
        RadButDb7.CheckedChanged, RadButSb2.CheckedChanged, RadButSb1.CheckedChanged, RadButEnable.CheckedChanged,
        RadButDisable.CheckedChanged

        If FormLoading Then Exit Sub

        TimerOneSec.Enabled = False
        LabFreq.Text = ""
        LabMode.Text = ""

        ' Same port rebuild as in ComboTypeRadio_SelectedIndexChanged, so the changed setting
        ' takes effect on the next open.
        RcCommPort.Close()                 '  added 09-11-2020
        RcCommPort.Dispose()               '  added 09-11-2020
        RcCommPort = New IO.Ports.SerialPort   '  added 09-11-2020

        ' The setting comes from ActiveControl, not sender. Both the button being unchecked and
        ' the one being checked raise CheckedChanged, so both calls write the same value. A
        ' Checked change made in code while no option button holds focus writes no setting.
        If ActiveControl Is RadButCom1 Then RigContCommPort = "COM1"
        If ActiveControl Is RadButCom2 Then RigContCommPort = "COM2"
        If ActiveControl Is RadButCom3 Then RigContCommPort = "COM3"
        If ActiveControl Is RadButCom4 Then RigContCommPort = "COM4"
        If ActiveControl Is RadButCom5 Then RigContCommPort = "COM5"
        If ActiveControl Is RadButCom6 Then RigContCommPort = "COM6"
        If ActiveControl Is RadButCom7 Then RigContCommPort = "COM7"
        If ActiveControl Is RadButCom8 Then RigContCommPort = "COM8"
        If ActiveControl Is RadButCom9 Then RigContCommPort = "COM9"
        If ActiveControl Is RadButB1200 Then RigContBaudRate = "1200"
        If ActiveControl Is RadButB2400 Then RigContBaudRate = "2400"
        If ActiveControl Is RadButB4800 Then RigContBaudRate = "4800"
        If ActiveControl Is RadButB9600 Then RigContBaudRate = "9600"
        If ActiveControl Is RadButB19200 Then RigContBaudRate = "19200"
        If ActiveControl Is RadButB38400 Then RigContBaudRate = "38400"
        If ActiveControl Is RadButB57600 Then RigContBaudRate = "57600"
        If ActiveControl Is RadButPo Then RigContParity = "Odd"
        If ActiveControl Is RadButPe Then RigContParity = "Even"
        If ActiveControl Is RadButPn Then RigContParity = "None"
        If ActiveControl Is RadButDb7 Then RigContDataBits = "7"
        If ActiveControl Is RadButDb8 Then RigContDataBits = "8"
        If ActiveControl Is RadButSb1 Then RigContStopBits = "1"
        If ActiveControl Is RadButSb2 Then RigContStopBits = "2"
        If ActiveControl Is RadButEnable Then
            RigContEnabledYn = "Y"
            ButtonTest.Enabled = True
        End If
        If ActiveControl Is RadButDisable Then
            RigContEnabledYn = "N"
            ButtonTest.Enabled = False      '  keyboard can be used when rig in disabled
        End If

        ' A change made while enabled restarts polling at once.
        If RigContEnabledYn = "Y" And ButtonTest.Enabled Then ButtonTest_Click(Nothing, Nothing)
        PanelNoFoc.Select()

    End Sub

    ''' <summary>
    ''' Saves the text so LostFocus can restore it when the edit is rejected.
    ''' </summary>
    Private Sub TbRadAdr_GotFocus(sender As Object, e As EventArgs) Handles TbRadAdr.GotFocus

        '  this event is used for the text box

        '  when user clicks on a text box, save the previous value
        '  if user just tabs over it, there is no change and no need for the 'LostFocus' event to happen
        '  if user makes any changes to the value in the text box, the 'LostFocus' event will need
        '   to edit it before saving it

        PrevRadAdr = TbRadAdr.Text.Trim

    End Sub

    Private Sub TbRadAdr_KeyDown(sender As Object, e As KeyEventArgs) Handles TbRadAdr.KeyDown

        '  this event is used for the text box

        Try

            ' Up and Down are swallowed in the address box.
            If e.KeyCode = Keys.Up Or e.KeyCode = Keys.Down Then

                e.Handled = True

            End If

        Catch ex As Exception

            Dim exceptionmessage As String = ex.Message.ToString
            MessageBoxText = "FormRigI  ..  Tb-Rad-Adr-KeyDown" + vbCrLf + vbCrLf + exceptionmessage
            CommonErrorAbortRoutine()

        End Try

    End Sub

    Private Sub TbRadAdr_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TbRadAdr.KeyPress

        '  this event is used for the text box
        '  only hexadecimal characters are permitted

        Try

            Dim OkToKeepKeystrokeBool As Boolean
            Dim KeyStrokeVar As String
            Dim StringOfValidKeystrokes As String
            Dim CompareStringMaskedVar As String

            StringOfValidKeystrokes = "[A-F0-9]"
            KeyStrokeVar = e.KeyChar.ToString.ToUpper
            ' Backspace passes. Any other character outside A-F and 0-9, control characters
            ' included, is dropped. ToUpper and CharacterCasing Upper keep a-f as A-F.
            If KeyStrokeVar = vbBack Then Exit Sub  '  allow the backspace key
            CompareStringMaskedVar = StringOfValidKeystrokes
            ' Like tests the single character against the set.
            OkToKeepKeystrokeBool = KeyStrokeVar Like CompareStringMaskedVar
            If OkToKeepKeystrokeBool = False Then e.Handled = True

        Catch ex As Exception

            Dim exceptionmessage As String = ex.Message.ToString
            MessageBoxText = "FormRigI  ..  Tb-RadAdr-KeyPress" + vbCrLf + vbCrLf + exceptionmessage
            CommonErrorAbortRoutine()

        End Try

    End Sub

    Private Sub TbRadAdr_LostFocus(sender As Object, e As EventArgs) Handles TbRadAdr.LostFocus

        '  this event is used for the text box
        '  the KeyPress-event is used to restrict which characters can be entered into the text box

        Try

            If FormLoading Then Exit Sub

            ' For any type but Icom the address is cleared without validation, and the text in the
            ' box is left as typed.
            If RigContRigType <> "Icom" Then
                RigContRigAddr = ""
                Exit Sub
            End If

            '  Icom radio's address
            Dim TempStr As String = TbRadAdr.Text.Trim
            ' Accepts 2 to 4 hex digits, such as 5E. A single digit or a non-hex value brings back
            ' the text saved in GotFocus.
            If TempStr.Length < 2 Then
                GoTo RestoreText
            End If
            If TempStr.Length > 4 Then
                GoTo RestoreText
            Else
                If Not ValidHexNumber(TempStr) Then
                    GoTo RestoreText
                End If
            End If
            RigContRigAddr = TempStr
            TimerOneSec.Enabled = False
            LabFreq.Text = ""
            LabMode.Text = ""

            RcCommPort.Close()                 '  added 09-11-2020
            RcCommPort.Dispose()               '  added 09-11-2020
            RcCommPort = New IO.Ports.SerialPort   '  added 09-11-2020
            ' A new address restarts polling at once when the interface is enabled.
            If RigContEnabledYn = "Y" And ButtonTest.Enabled Then ButtonTest_Click(Nothing, Nothing)
            PanelNoFoc.Select()

            Exit Sub

RestoreText:
            TbRadAdr.Text = PrevRadAdr

        Catch ex As Exception

            Dim exceptionmessage As String = ex.Message.ToString
            MessageBoxText = "FormRigI  ..  Tb-RadAdr-LostFocus" + vbCrLf + vbCrLf + exceptionmessage
            CommonErrorAbortRoutine()

        End Try

    End Sub

    Private Sub TimerOneSec_Tick(sender As Object, e As EventArgs) Handles TimerOneSec.Tick

        '  this routine is usually called once a second to get the frequency and mode from the radio
        '  when this form is first brought up, this routine is called to get the frequency and mode

        Try

            ' The timer can stay running while the interface is disabled; each tick then does
            ' nothing.
            If Not RadButEnable.Checked Then Exit Sub

            '  open the com port if it isn't already open
            '  Note  ..  if serial port is unable to open, we will stay in this routine
            If Not RcCommPort.IsOpen Then
                ' On failure the timer keeps running, so opening the port is tried again on every
                ' tick.
                RigContCreateSerialPort()
                If RigContCommPortCreatedOk = False Then
                    LabFreq.Text = "no response"
                    Exit Sub
                End If
            End If

            '  Icom    -  six bytes   -   1    3    3   15    1   -  25
            '  Kenwood    -  five bytes  -   1    2    1   -   7
            '  TenTec Orion      - four bytes   -  1    1    1   -   7

            'Consider myCommandToRadio-  if myCommandToRadio is an integer as an array then integer takes 2 byte or 
            'do not use integer to send the byte.

            '  the Yaesu commands are different than the other radios in that no read frequency and mode command is
            '  issued to the radio
            '  instead, a string of commands is issued to the radio one time, and the resulting information is pushed
            '  from the radio
            '  the disadvantage in the case above is that no command is sent to the radio, for instance to get the mode
            '  when the user clicks a band or mode button on the screen

            '  Yaesu does not send out any frequency or mode until the band or mode is changed by the user

            SkipMode = False
            ' SkipMode, cleared just above, is set again below for every Yaesu family. It has to
            ' be settled before CheckResponseForFreq, which puts the band into LabMode only when
            ' SkipMode is True, and before the mode read is skipped.
            Dim TempRadioByte As Byte
            Dim TempArrayIdx As Integer

            '  make up the string to retrieve the frequency from the radio  ..  put the string into a byte array

            If RigContRigType = "YAESU  FT-847" Or RigContRigType = "YAESU  FT-857" Or RigContRigType = "YAESU  FT-857-D" _
                Or RigContRigType = "YAESU  FT-897" Or RigContRigType = "YAESU  FT-897-D" Then
                ' Load does not run the combo-box mapping, so a stored model name is folded into
                ' its command family here. Under Option Compare Text the comparisons ignore case.
                ' The family name replaces RigContRigType and is what ButtonExit_Click saves.
                RigContRigType = "Yaesu  FT-897-D"
                SkipMode = True
            End If
            If RigContRigType = "Yaesu  FT-950" Then
                RigContRigType = "Yaesu  FTdx-5000"
                SkipMode = True
            End If
            If RigContRigType = "YAESU  FT-1000-MP" Then
                RigContRigType = "Yaesu  FT-1000-MP"
                SkipMode = True
            End If
            If RigContRigType = "YAESU  FTDX-101" Then
                RigContRigType = "Yaesu  FTdx-101"
                SkipMode = True
            End If
            If RigContRigType = "YAESU  FTDX-5000" Then
                RigContRigType = "Yaesu  FTdx-5000"
                SkipMode = True
            End If
            rcCommPort.DiscardOutBuffer()    '  get rid of junk left in the serial input output bufffer
            '  issue read frequency command to the radio
            If RigContRigType = "Icom" Then rcCommPort.Write(RigContGetFreqByteArr, 0, 6)
            ' Byte counts must match the command built for each family: 6 for Icom, 5 for Kenwood
            ' and the Yaesu families, 4 for TenTec Orion.
            If RigContRigType = "Kenwood" Then rcCommPort.Write(RigContGetFreqByteArr, 0, 5)
            If RigContRigType = "TenTec Orion" Then rcCommPort.Write(RigContGetFreqByteArr, 0, 4)
            If RigContRigType = "Yaesu  FT-897-D" Then rcCommPort.Write(RigContGetFreqByteArr, 0, 5)
            If RigContRigType = "Yaesu  FT-1000-MP" Then rcCommPort.Write(RigContGetFreqByteArr, 0, 5)
            If RigContRigType = "Yaesu  FTdx-101" Then rcCommPort.Write(RigContGetFreqByteArr, 0, 5)
            If RigContRigType = "Yaesu  FTdx-5000" Then rcCommPort.Write(RigContGetFreqByteArr, 0, 5)

            '  get the result of the frequency read
            RigContInitializeInputCpBuffer()

            '  Icom     -   Tx  -  fe    fe    7e    e0    03    fd
            '                 Rx  -  fe    fe    e0    7e    03  f0  f0  f0 f0  f0   fd
            '         9 15 16 17  18  19  20  21  22  23  24  25  26
            '  Kenwood      -   Tx  -  FA    3B    ?F
            '                 Rx  -  FA    0   7   0   7   0   0   0   3B
            '         9  2   0   9   0  10  11  12  13  14  15  16  17  18  19
            '  TenTec Orion  -   Tx  -  FA    9F
            '                Rx  -  FA    0  0  7  0D
            '        9  3   0   1   2   3   4   5   6   7   8   9   10  11

            '  see RigContCreateSerialPort  ..  serial port data reading can grab enough characters for the biggest string
            '   for which we are looking, then test to be sure we have the correct string

            '  loop through incoming characters until desired end-of-string character is reached
            '  this VB routine reads when data is available on the com port (as opposed to the c++ code)

            Dim EndStringFound As Boolean = False

            If RigContRigType = "Icom" Then
                RigContNumBytesRcvdFromRadio = 0
                ' Seventeen bytes leaves room for the 6-byte command plus the 11-byte reply. If
                ' both arrive, the end test lands on index 17 - 7 = 10, which is the reply's fifth
                ' byte.
                For Idx As Integer = 0 To 16
                    ' ReadByte waits for each byte. Any exception it raises, a timeout included,
                    ' ends the tick in the Catch at the bottom, which stops the timer.
                    TempRadioByte = RcCommPort.ReadByte()
                    RigContCommPortInputByteArr(Idx) = TempRadioByte
                    RigContNumBytesRcvdFromRadio = RigContNumBytesRcvdFromRadio + 1
                    ' 253 ends every Icom frame, so it counts as the end only once at least 11
                    ' bytes are in and the byte six places back is the 3 of the frequency reply.
                    ' For the 11-byte reply shown above, 11 - 7 = index 4, which holds 03. A
                    ' shorter frame ending in 253, such as the 6-byte command itself, is passed
                    ' over.
                    If TempRadioByte = 253 And RigContNumBytesRcvdFromRadio >= 11 Then
                        TempArrayIdx = RigContNumBytesRcvdFromRadio - 7
                        If RigContCommPortInputByteArr(TempArrayIdx) = 3 Then
                            EndStringFound = True
                            Exit For
                        End If
                    End If
                Next
            End If

            If RigContRigType = "Kenwood" Then
                RigContNumBytesRcvdFromRadio = 0
                For Idx As Integer = 0 To 13
                    TempRadioByte = RcCommPort.ReadByte()
                    RigContCommPortInputByteArr(Idx) = TempRadioByte
                    RigContNumBytesRcvdFromRadio = RigContNumBytesRcvdFromRadio + 1
                    ' Kenwood replies end with ';' and at most 14 bytes are read.
                    If TempRadioByte = 59 Then  '  ;   =  59
                        EndStringFound = True
                        Exit For
                    End If
                Next
            End If

            If RigContRigType = "TenTec Orion" Then
                RigContNumBytesRcvdFromRadio = 0
                For Idx As Integer = 0 To 11
                    TempRadioByte = RcCommPort.ReadByte()
                    RigContCommPortInputByteArr(Idx) = TempRadioByte
                    RigContNumBytesRcvdFromRadio = RigContNumBytesRcvdFromRadio + 1
                    ' 13 is the carriage return that ends an Orion reply; at most 12 bytes are
                    ' read.
                    If TempRadioByte = 13 Then
                        EndStringFound = True
                        Exit For
                    End If
                Next
            End If

            If RigContRigType = "Yaesu  FT-897-D" Then
                RigContNumBytesRcvdFromRadio = 0
                ' FT-897-D replies carry no end marker, so exactly five bytes are read and the
                ' reply is taken as complete.
                For Idx As Integer = 0 To 4
                    TempRadioByte = RcCommPort.ReadByte()
                    RigContCommPortInputByteArr(Idx) = TempRadioByte
                    RigContNumBytesRcvdFromRadio = RigContNumBytesRcvdFromRadio + 1
                    If Idx >= 4 Then
                        EndStringFound = True
                        Exit For
                    End If
                Next
            End If

            If RigContRigType = "Yaesu  FT-1000-MP" Then
                RigContNumBytesRcvdFromRadio = 0
                ' The loop exits at Idx 16, so exactly 17 bytes are read despite the larger bound.
                For Idx As Integer = 0 To 1999
                    TempRadioByte = RcCommPort.ReadByte()
                    RigContCommPortInputByteArr(Idx) = TempRadioByte
                    RigContNumBytesRcvdFromRadio = RigContNumBytesRcvdFromRadio + 1
                    If Idx >= 16 Then
                        EndStringFound = True
                        Exit For
                    End If
                Next
            End If

            If RigContRigType = "YAESU  FTDX-101" Then
                RigContNumBytesRcvdFromRadio = 0
                For Idx As Integer = 0 To 27
                    TempRadioByte = RcCommPort.ReadByte()
                    RigContCommPortInputByteArr(Idx) = TempRadioByte
                    RigContNumBytesRcvdFromRadio = RigContNumBytesRcvdFromRadio + 1
                    If TempRadioByte = 59 Then  '  ;   =  59
                        EndStringFound = True
                        Exit For
                    End If
                Next
            End If

            If RigContRigType = "Yaesu  FTdx-5000" Then
                RigContNumBytesRcvdFromRadio = 0
                ' At most 28 bytes are read, stopping at ';'.
                For Idx As Integer = 0 To 27
                    TempRadioByte = RcCommPort.ReadByte()
                    RigContCommPortInputByteArr(Idx) = TempRadioByte
                    RigContNumBytesRcvdFromRadio = RigContNumBytesRcvdFromRadio + 1
                    If TempRadioByte = 59 Then  '  ;   =  59
                        EndStringFound = True
                        Exit For
                    End If
                Next
            End If

            '  if any characters were received, and there is a complete response, check the data
            '  if required responses are received, then update the screen
            '  Note  ..  CheckResponse..  checks the current rig type
            '  Freq and Mode are obtained with separate serial port commands to the radio
            If RigContNumBytesRcvdFromRadio > 0 And EndStringFound = True Then CheckResponseForFreq()

            '  check to see if we also have to get the mode
            '  Yaesu radios do not require a command to get the mode
            If SkipMode = True Then Exit Sub

            '  make up the string to retrieve the mode from the radio  ..  put the string into a byte array

            rcCommPort.DiscardOutBuffer()          '  added 09-11-2020  ..  need to get rid of junk left in the serial input output bufffer
            '  read mode
            '   Icom    -   Tx  -   fe  fe  7e   e0   04  fd
            '             Rx  -  fe  fe  e0  7e   04  s  m  fd  (s = submode ..  m = mode)
            '     indexed 9  15  16  17   18  19  20
            '   Kenwood     -   Tx - mD
            '             Rx  -  am   =  3     3  2  ;        (a = band  m = mode)
            '   indexed -  9   2  0   1   2  3  4  5 
            '  TenTec Orion  -  Tx  -  mD
            '           Rx  -  m  0  13
            '   indexed    9   3  0  1  2    3   4   5

            '  issue read mode command to the radio
            If RigContRigType = "Icom" Then rcCommPort.Write(RigContGetModeByteArr, 0, 6)
            If RigContRigType = "Kenwood" Then rcCommPort.Write(RigContGetModeByteArr, 0, 5)
            ' The Orion mode command is 5 bytes, one more than its frequency command.
            If RigContRigType = "TenTec Orion" Then rcCommPort.Write(RigContGetModeByteArr, 0, 5)

            RigContInitializeInputCpBuffer()

            '  loop through incoming characters until end of string character is reached

            EndStringFound = False

            If RigContRigType = "Icom" Then
                RigContNumBytesRcvdFromRadio = 0
                For Idx As Integer = 0 To 13
                    TempRadioByte = RcCommPort.ReadByte()
                    RigContCommPortInputByteArr(Idx) = TempRadioByte
                    RigContNumBytesRcvdFromRadio = RigContNumBytesRcvdFromRadio + 1
                    ' Mode replies are 8 bytes, so the end test needs at least 8 bytes and checks
                    ' index count - 4 for the 4 of the mode reply: 8 - 4 = 4. The 14-byte loop
                    ' covers the 6-byte command plus that reply, where 14 - 4 = 10.
                    If TempRadioByte = 253 And RigContNumBytesRcvdFromRadio >= 8 Then
                        TempArrayIdx = RigContNumBytesRcvdFromRadio - 4
                        If RigContCommPortInputByteArr(TempArrayIdx) = 4 Then
                            EndStringFound = True
                            Exit For
                        End If
                    End If
                Next
            End If

            If RigContRigType = "Kenwood" Then
                RigContNumBytesRcvdFromRadio = 0
                ' The Kenwood mode reply is read up to 4 bytes, stopping at ';'.
                For Idx As Integer = 0 To 3
                    TempRadioByte = RcCommPort.ReadByte()
                    RigContCommPortInputByteArr(Idx) = TempRadioByte
                    RigContNumBytesRcvdFromRadio = RigContNumBytesRcvdFromRadio + 1
                    If TempRadioByte = 59 Then  '  ;   =  59
                        EndStringFound = True
                        Exit For
                    End If
                Next
            End If

            If RigContRigType = "TenTec Orion" Then
                RigContNumBytesRcvdFromRadio = 0
                ' The Orion mode reply is read up to 6 bytes, stopping at 13.
                For Idx As Integer = 0 To 5
                    TempRadioByte = RcCommPort.ReadByte()
                    RigContCommPortInputByteArr(Idx) = TempRadioByte
                    RigContNumBytesRcvdFromRadio = RigContNumBytesRcvdFromRadio + 1
                    If TempRadioByte = 13 Then
                        EndStringFound = True
                        Exit For
                    End If
                Next
            End If

            '  if any characters were received, and there is a complete response, check the data
            '  if required responses are received, then update the screen
            If RigContNumBytesRcvdFromRadio > 0 And EndStringFound = True Then CheckResponseForMode()

        Catch ex As Exception

            ' Any failure stops polling. Polling resumes only when ButtonTest_Click runs again,
            ' from the button or from a settings change made while enabled.
            TimerOneSec.Enabled = False
            LabFreq.Text = "no response"
            LabMode.Text = "no response"

        End Try

    End Sub

End Class
