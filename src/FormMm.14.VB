Partial Public Class FormMm
    Inherits System.Windows.Forms.Form


    Private Sub ReSizeTheForm()
        Try

            '2016mar14 This following section used to be at the front of Form_Load()
            '  but I have moved it here to put it closer to the associated "Adapt to
            '  monitor size and aspect ratio" code.

            '2016oct03 Now that we support XP thru Win10 and various monitor aspects we have
            '  to try to compromise to accommodate all scenarios with good-enuf success.
            '  The font size will be proportionatly bigger on lotsa high-resol monitors.

            ModSubs.MonitorWidth = My.Computer.Screen.Bounds.Width   'Need to find if
            ModSubs.MonitorHeight = My.Computer.Screen.Bounds.Height  'MicroLog is running
            '  on  vanilla monitors  OR on  HDTms (Front-End-Processors to Big Screen TV's).

            Dim QsoLogon, StayOn As System.Drawing.Font
            Dim MonitorAspectRatio10000 As Double =
                ModSubs.MonitorWidth / ModSubs.MonitorHeight
            If MonitorAspectRatio10000 > 1.33 And MonitorAspectRatio10000 < 1.34 Then
                ModSubs.ScreenWidth = ModSubs.MonitorWidth
                ModSubs.ScreenHeight = ModSubs.MonitorHeight
            End If
            If MonitorAspectRatio10000 > 1.34 Then   'Width is relatively too large
                ModSubs.ScreenHeight = ModSubs.MonitorHeight
                ModSubs.ScreenWidth = ModSubs.MonitorHeight * 1.3333
            End If
            If MonitorAspectRatio10000 < 1.33 Then   'Height is relatively too large
                ModSubs.ScreenWidth = ModSubs.MonitorWidth
                ModSubs.ScreenHeight = ModSubs.MonitorWidth / 1.3333
            End If
            ModSubs.FormWidth = 0.92 * ModSubs.ScreenWidth
            ModSubs.FormHeight = 0.92 * ModSubs.ScreenHeight


            Dim ColumnSpaceExact, RowSpaceExact, TheSpaces As Double
            Dim FormLeftEdge, FormRightEdge, BetweenItems, TempPixels As Integer
            Dim AligningTempVar10000, SpacesEach, SpareWidth As Integer
            Dim SpareHeight As Integer = ModSubs.MonitorHeight - ModSubs.FormHeight
            ModSubs.FormTop = SpareHeight / 2 * 0.375
            SpareWidth = ModSubs.MonitorWidth - ModSubs.FormWidth
            ModSubs.FormLeft = SpareWidth / 2
            Me.Top = ModSubs.FormTop
            Me.Left = ModSubs.FormLeft
            Me.Width = ModSubs.FormWidth
            Me.Height = ModSubs.FormHeight

            '2016mar14 ****** Begin adapting to monitor size *****************
            ModSubs.ScrWidRatio = ModSubs.ScreenWidth / 800
            If ModSubs.ScrWidRatio < 1 Then ModSubs.ScrWidRatio = 1
            ModSubs.ScrHtRatio = ModSubs.ScreenHeight / 600
            If ModSubs.ScrHtRatio < 1 Then ModSubs.ScrHtRatio = 1

            Dim ItemWidth, FormWidthX1794, FormHeightX04929 As Integer
            Dim ShareWidth, ShareHeight As Integer
            Dim FontSizeQsoLog, FontSizeStayOn As Single  '2014aug15

            '2014aug15 ======== START ADAPTING TO SCREEN SIZE ======
            'The basic form is designed on a 1024x768 resolution monitor screen.
            'Its original 1024 width was reduced 8% to make the form 944 wide.

            FontSizeQsoLog = 12
            If ModSubs.ScrWidRatio > 1.16 And ModSubs.ScrHtRatio > 1.16 Then FontSizeQsoLog = 14
            If ModSubs.ScrWidRatio > 1.33 And ModSubs.ScrHtRatio > 1.33 Then FontSizeQsoLog = 16
            FontSizeStayOn = FontSizeQsoLog - 0
            StayOn = New Drawing.Font(LabCall.Font.Name,
                                      FontSizeQsoLog, LabCall.Font.Style,
                                      LabCall.Font.Unit)
            QsoLogon = New Drawing.Font(LabCall.Font.Name,
                                        FontSizeStayOn, LabCall.Font.Style,
                                        LabCall.Font.Unit)
            FormLeftEdge = CInt(12 * ModSubs.ScrWidRatio)
            LabRtEdge.BorderStyle = BorderStyle.None
            LabRtEdge.Width = 12 * ModSubs.ScrWidRatio '2016mar14
            LabRtEdge.Dock = DockStyle.Right
            LabRtEdge.Visible = False
            FormRightEdge = LabRtEdge.Left  '2015mar29
            '2016mar14 I adjusted this to use the "ScrWidRatio"
            '  'cuz you can't just add & subtract with these variables & nice numbers
            ModSubs.FormRowSpace = 6 * ModSubs.ScrHtRatio  '2014sep19
            ModSubs.FormColSpace = 3 * ModSubs.ScrWidRatio '2016mar14
            TbCall.Font = StayOn
            ItemWidth = TbCall.Height  '2016jul05
            ButtonQ1.Top = 10 * ModSubs.ScrHtRatio '2016mar14
            ButtonQ1.Font = StayOn
            ButtonQ1.Width = ButtonQ1.Width * ModSubs.ScrWidRatio
            ButtonQ1.Left = FormRightEdge - ButtonQ1.Width
            ButtonQ1.Height = ItemWidth
            ButtonQ1.TextAlign = ContentAlignment.MiddleCenter '2014aug15
            TbTop.Top = ButtonQ1.Top
            TbTop.Font = StayOn
            TbTop.Width = TbTop.Width * ModSubs.ScrWidRatio
            TbTop.Left = ButtonQ1.Left - TbTop.Width - 5 '2016jun28
            '2016jun28 to + 5 to    - 5; 2014dec15 to + 20 from + 12
            TbTop.Height = ItemWidth  '2016jul02
            LabLogName.Top = ButtonQ1.Top
            LabLogName.Font = StayOn
            LabLogName.Width = TbTop.Left - ModSubs.FormColSpace - FormLeftEdge '2016mar14
            LabLogName.Left = FormLeftEdge
            LabLogName.Height = ItemWidth  '2016jul02
            ListView1.Top = LabLogName.Top + LabLogName.Height + ModSubs.FormRowSpace
            ListView1.Left = FormLeftEdge '2016mar14
            ListView1.Font = StayOn
            ListView1.Width = FormRightEdge - FormLeftEdge '2016mar14 -2014dec15 + form edges
            ListView1.Height = 0.15 * ModSubs.FormHeight * ModSubs.ScrHtRatio
            ListView2.Enabled = False
            ListView2.Visible = False
            ListView2.Size = ListView1.Size
            ListView2.Location = ListView1.Location
            ListView2.Font = StayOn
            LabCall.Top = ListView1.Top + ListView1.Height + ModSubs.FormRowSpace
            LabCall.Left = FormLeftEdge '2016mar14
            LabCall.Font = StayOn
            LabCall.Width = LabCall.Width * ModSubs.ScrWidRatio '2016mar14
            LabCall.Height = ItemWidth  '2016jul02
            TbCall.Top = LabCall.Top
            TbCall.Left = LabCall.Left + LabCall.Width + ModSubs.FormColSpace
            TbCall.Width = TbCall.Width * ModSubs.ScrWidRatio '2016mar14
            TbCall.Height = ItemWidth  '2016jul02        '2016mar14
            LabUtc.Top = LabCall.Top
            LabUtc.Left = TbCall.Left + TbCall.Width + CInt(12 * ModSubs.ScrWidRatio) '2016mar14
            LabUtc.Font = StayOn
            LabUtc.Width = LabUtc.Width * ModSubs.ScrWidRatio '2016mar14
            LabUtc.Height = ItemWidth '2016jul02
            TbUtcDate.Top = LabCall.Top
            TbUtcDate.Left = LabUtc.Left + LabUtc.Width + ModSubs.FormColSpace
            TbUtcDate.Font = StayOn
            TbUtcDate.Width = TbUtcDate.Width * ModSubs.ScrWidRatio '2016mar14
            TbUtcDate.Height = ItemWidth
            TbUtcTime.Top = LabCall.Top
            TbUtcTime.Left = TbUtcDate.Left + TbUtcDate.Width + ModSubs.FormColSpace
            TbUtcTime.Font = StayOn
            TbUtcTime.Width = TbUtcTime.Width * ModSubs.ScrWidRatio
            TbUtcTime.Height = ItemWidth '2014aug15
            ButtonQ2.Top = LabCall.Top
            ButtonQ2.Left = TbUtcTime.Left + TbUtcTime.Width + ModSubs.FormColSpace
            ButtonQ2.Font = StayOn
            ButtonQ2.Width = ButtonQ2.Width * ModSubs.ScrWidRatio
            ButtonQ2.Height = ItemWidth '2014aug15
            LabLocal.Top = LabCall.Top
            LabLocal.Left = ButtonQ2.Left + ButtonQ2.Width + CInt(12 * ModSubs.ScrWidRatio)
            LabLocal.Font = StayOn
            LabLocal.Width = LabLocal.Width * ModSubs.ScrWidRatio '2016mar14
            LabLocal.Height = ItemWidth '2016jul02
            TbLocDate.Top = LabCall.Top
            TbLocDate.Left = LabLocal.Left + LabLocal.Width + ModSubs.FormColSpace
            TbLocDate.Font = StayOn
            TbLocDate.Width = TbLocDate.Width * ModSubs.ScrWidRatio
            TbLocDate.Height = ItemWidth
            TbLocTime.Top = LabCall.Top
            TbLocTime.Left = TbLocDate.Left + TbLocDate.Width + ModSubs.FormColSpace
            TbLocTime.Font = StayOn
            TbLocTime.Width = TbLocTime.Width * ModSubs.ScrWidRatio
            TbLocTime.Height = ItemWidth
            ButtonResetTime.Font = StayOn
            ButtonResetTime.Top = LabCall.Top
            ButtonResetTime.Width = ButtonResetTime.Width * ModSubs.ScrWidRatio
            ButtonResetTime.Left = FormRightEdge - ButtonResetTime.Width
            ButtonResetTime.Height = ItemWidth
            LabNaAdr.Top = LabCall.Top + LabCall.Height + ModSubs.FormRowSpace
            LabNaAdr.Left = FormLeftEdge '2016mar14
            LabNaAdr.Font = StayOn
            BetweenItems = ButtonResetTime.Left + ButtonResetTime.Width '2016apr19
            LabNaAdr.Width = BetweenItems - LabCall.Left
            LabNaAdr.Height = ItemWidth '2016jul02
            LabNotes.Top = LabNaAdr.Top + LabNaAdr.Height + ModSubs.FormRowSpace
            LabNotes.Left = FormLeftEdge '2016mar14
            LabNotes.Font = StayOn
            LabNotes.Width = LabNotes.Width * ModSubs.ScrWidRatio '2016mar14
            LabNotes.Height = ItemWidth  '2016jul02
            LabTime.Font = StayOn
            LabTime.Top = LabNotes.Top
            LabTime.Width = LabTime.Width * ModSubs.ScrWidRatio
            LabTime.Left = FormRightEdge - LabTime.Width '2016mar14
            LabTime.Height = ItemWidth  '2016jul02
            TbNotes.Top = LabNotes.Top
            TbNotes.Left = LabNotes.Left + LabNotes.Width + ModSubs.FormColSpace
            TbNotes.Font = StayOn
            TbNotes.Width = LabTime.Left - (LabNotes.Left + LabNotes.Width) - (2 * ModSubs.FormColSpace)
            TbNotes.Height = ItemWidth  '2016jul02
            LabTheirReptToMe.Top = LabNotes.Top + LabNotes.Height + ModSubs.FormRowSpace
            LabTheirReptToMe.Left = FormLeftEdge '2016mar14
            LabTheirReptToMe.Font = StayOn
            LabTheirReptToMe.Width = LabTheirReptToMe.Width * ModSubs.ScrWidRatio
            LabTheirReptToMe.Height = ItemWidth '2016jul02
            TbTheirReptToMe.Top = LabTheirReptToMe.Top
            TbTheirReptToMe.Left = LabTheirReptToMe.Left + LabTheirReptToMe.Width _
                + ModSubs.FormColSpace
            TbTheirReptToMe.Font = StayOn
            TbTheirReptToMe.Width = TbTheirReptToMe.Width * ModSubs.ScrWidRatio
            TbTheirReptToMe.Height = ItemWidth
            LabMyReptToThem.Top = LabTheirReptToMe.Top
            LabMyReptToThem.Left = TbTheirReptToMe.Left + TbTheirReptToMe.Width _
                + ModSubs.FormColSpace
            LabMyReptToThem.Font = StayOn
            LabMyReptToThem.Width = LabMyReptToThem.Width * ModSubs.ScrWidRatio
            LabMyReptToThem.Height = ItemWidth
            TbMyReptToThem.Top = LabTheirReptToMe.Top
            TbMyReptToThem.Left = LabMyReptToThem.Left + LabMyReptToThem.Width _
                + ModSubs.FormColSpace
            TbMyReptToThem.Font = StayOn
            TbMyReptToThem.Width = TbMyReptToThem.Width * ModSubs.ScrWidRatio
            TbMyReptToThem.Height = ItemWidth
            LabDup.Top = LabMyReptToThem.Top
            LabDup.Font = StayOn
            TempPixels = FormRightEdge - (TbMyReptToThem.Left + TbMyReptToThem.Width) - (2 * ModSubs.FormColSpace)  '2016mar27
            LabDup.Left = TbMyReptToThem.Left + TbMyReptToThem.Width + (2 * ModSubs.FormColSpace)
            LabDup.Width = TempPixels '2016mar27
            LabDup.Height = ItemWidth  '2016jul02
            LabDup.Visible = False
            ColumnSpaceExact = LabLogName.Width
            RowSpaceExact = ButtonAdd.Width + ButtonRep.Width _
                            + ButtonDel.Width + ButtonDetail.Width _
                            + ButtonAwards.Width + ButtonSetup.Width _
                            + ButtonHelp.Width + ButtonOther.Width _
                            + ButtonQuit.Width
            RowSpaceExact = RowSpaceExact * ModSubs.ScrWidRatio 'changed 5to1  '2016apr19
            TheSpaces = (ColumnSpaceExact - RowSpaceExact) / 8
            SpacesEach = TheSpaces  '2015jul06
            ButtonAdd.Top = LabTheirReptToMe.Top + LabTheirReptToMe.Height + ModSubs.FormRowSpace
            ButtonAdd.Left = LabCall.Left '2016mar14
            ButtonAdd.Font = StayOn
            ButtonAdd.Width = ButtonAdd.Width * ModSubs.ScrWidRatio '2016mar14
            ButtonAdd.Height = ItemWidth  '2016jul02
            ButtonRep.Top = ButtonAdd.Top
            ButtonRep.Left = ButtonAdd.Left + ButtonAdd.Width + (3 * SpacesEach)
            ButtonRep.Font = StayOn
            ButtonRep.Width = ButtonRep.Width * ModSubs.ScrWidRatio '2016mar14
            ButtonRep.Height = ItemWidth '2016jul02
            ButtonDel.Top = ButtonAdd.Top
            ButtonDel.Left = ButtonRep.Left + ButtonRep.Width + 2
            ButtonDel.Font = StayOn
            ButtonDel.Width = ButtonDel.Width * ModSubs.ScrWidRatio '2016mar14
            ButtonDel.Height = ItemWidth  '2016jul02
            ButtonDetail.Top = ButtonAdd.Top
            ButtonDetail.Left = ButtonDel.Left + ButtonDel.Width + (3 * SpacesEach)
            ButtonDetail.Font = StayOn
            ButtonDetail.Width = ButtonDetail.Width * ModSubs.ScrWidRatio '2016mar14
            ButtonDetail.Height = ItemWidth  '2016jul02
            ButtonAwards.Top = ButtonAdd.Top
            ButtonAwards.Left = ButtonDetail.Left + ButtonDetail.Width + (3 * SpacesEach)
            ButtonAwards.Font = StayOn
            ButtonAwards.Width = ButtonAwards.Width * ModSubs.ScrWidRatio '2016mar14
            ButtonAwards.Height = ItemWidth '2016jul02
            ButtonSetup.Top = ButtonAdd.Top
            ButtonSetup.Left = ButtonAwards.Left + ButtonAwards.Width + ModSubs.FormColSpace
            ButtonSetup.Font = StayOn
            ButtonSetup.Width = ButtonSetup.Width * ModSubs.ScrWidRatio
            ButtonSetup.Height = ItemWidth
            ButtonHelp.Top = ButtonAdd.Top
            ButtonHelp.Left = ButtonSetup.Left + ButtonSetup.Width + ModSubs.FormColSpace
            ButtonHelp.Font = StayOn
            ButtonHelp.Width = ButtonHelp.Width * ModSubs.ScrWidRatio
            ButtonHelp.Height = ItemWidth
            ButtonOther.Top = ButtonAdd.Top
            ButtonOther.Left = ButtonHelp.Left + ButtonHelp.Width + ModSubs.FormColSpace
            ButtonOther.Font = StayOn
            ButtonOther.Width = ButtonOther.Width * ModSubs.ScrWidRatio
            ButtonOther.Height = ItemWidth
            ButtonQuit.Top = ButtonAdd.Top
            ButtonQuit.Width = ButtonQuit.Width * ModSubs.ScrWidRatio '2016mar14
            ButtonQuit.Left = FormRightEdge - ButtonQuit.Width    '2016mar30
            ButtonQuit.Font = StayOn
            ButtonQuit.Height = ItemWidth '2016 jul02

            ColumnSpaceExact = LabLogName.Width     '2015jan22
            RowSpaceExact = CInt(LabWas.Width * ModSubs.ScrWidRatio) _
               + CInt(LabWasX.Width * ModSubs.ScrWidRatio) _
               + CInt(LabDxcc.Width * ModSubs.ScrWidRatio) _
               + CInt(LabDxccX.Width * ModSubs.ScrWidRatio) _
               + CInt(LabItu.Width * ModSubs.ScrWidRatio) _
               + CInt(LabItuX.Width * ModSubs.ScrWidRatio) _
               + CInt(LabWaz.Width * ModSubs.ScrWidRatio) _
               + CInt(LabWazX.Width * ModSubs.ScrWidRatio) _
               + CInt(LabGrid.Width * ModSubs.ScrWidRatio) _
               + CInt(LabGridX.Width * ModSubs.ScrWidRatio) _
               + 5 * ModSubs.FormColSpace '2016mar14
            TheSpaces = (ColumnSpaceExact - RowSpaceExact) / 4
            SpacesEach = TheSpaces  '2015jul06
            LabWas.Top = ButtonAdd.Top + ButtonAdd.Height + ModSubs.FormRowSpace
            LabWas.Left = LabCall.Left '2016mar14
            LabWas.Font = StayOn
            LabWas.Width = LabWas.Width * ModSubs.ScrWidRatio
            LabWas.Height = ItemWidth '2016jul02
            LabWasX.Top = LabWas.Top
            LabWasX.Left = LabWas.Left + LabWas.Width + ModSubs.FormColSpace
            LabWasX.Font = StayOn
            LabWasX.Width = LabWasX.Width * ModSubs.ScrWidRatio
            LabWasX.Height = ItemWidth
            LabDxcc.Top = LabWas.Top
            LabDxcc.Left = LabWasX.Left + LabWasX.Width + SpacesEach
            LabDxcc.Font = StayOn    '2016feb16
            LabDxcc.Width = LabDxcc.Width * ModSubs.ScrWidRatio
            LabDxcc.Height = ItemWidth '2016jul02
            LabDxccX.Top = LabWas.Top
            LabDxccX.Left = LabDxcc.Left + LabDxcc.Width + ModSubs.FormColSpace
            LabDxccX.Font = StayOn
            LabDxccX.Width = LabDxccX.Width * ModSubs.ScrWidRatio
            LabDxccX.Height = ItemWidth  '2016jul02
            LabItu.Top = LabWas.Top
            LabItu.Left = LabDxccX.Left + LabDxccX.Width + SpacesEach
            LabItu.Font = StayOn
            LabItu.Width = LabItu.Width * ModSubs.ScrWidRatio
            LabItu.Height = ItemWidth  '2016jul02
            LabItuX.Top = LabWas.Top
            LabItuX.Left = LabItu.Left + LabItu.Width + ModSubs.FormColSpace
            LabItuX.Font = StayOn
            LabItuX.Width = LabItuX.Width * ModSubs.ScrWidRatio
            LabItuX.Height = ItemWidth  '2016jul02
            LabWaz.Top = LabWas.Top
            LabWaz.Left = LabItuX.Left + LabItuX.Width + SpacesEach
            LabWaz.Font = StayOn
            LabWaz.Width = LabWaz.Width * ModSubs.ScrWidRatio
            LabWaz.Height = ItemWidth  '2016jul02
            LabWazX.Top = LabWas.Top
            LabWazX.Left = LabWaz.Left + LabWaz.Width + ModSubs.FormColSpace
            LabWazX.Font = StayOn
            LabWazX.Width = LabWazX.Width * ModSubs.ScrWidRatio
            LabWazX.Height = ItemWidth
            LabGridX.Top = LabWas.Top
            LabGridX.Width = LabGridX.Width * ModSubs.ScrWidRatio '2016mar14
            LabGridX.Left = FormRightEdge - LabGridX.Width
            LabGridX.Font = StayOn
            LabGridX.Height = ItemWidth  '2016jul02
            LabGrid.Top = LabWas.Top
            LabGrid.Width = LabGrid.Width * ModSubs.ScrWidRatio  '2016mar14
            LabGrid.Left = LabGridX.Left - ModSubs.FormColSpace - LabGrid.Width
            LabGrid.Font = StayOn
            LabGrid.Height = ItemWidth  '2016jul02
            LabCounty.Top = LabWas.Top + LabWas.Height + 2 '2016mar14 upon request
            LabCounty.Left = LabWas.Left
            LabCounty.Font = StayOn
            LabCounty.Width = LabWas.Width
            LabCounty.Height = ItemWidth  '2016jul02
            LabCountyX.Top = LabCounty.Top
            LabCountyX.Left = LabWasX.Left
            LabCountyX.Font = StayOn
            LabCountyX.Width = LabWasX.Width
            LabCountyX.Height = ItemWidth  '2016jul02
            LabArrl.Top = LabCounty.Top
            LabArrl.Left = LabDxcc.Left
            LabArrl.Font = StayOn
            LabArrl.Width = LabDxcc.Width
            LabArrl.Height = ItemWidth  '2016jul02
            LabArrlX.Top = LabCounty.Top
            LabArrlX.Left = LabDxccX.Left
            LabArrlX.Font = StayOn
            LabArrlX.Width = LabDxccX.Width
            LabArrlX.Height = ItemWidth  '2016jul02
            LabWpx.Top = LabCounty.Top
            LabWpx.Left = LabItu.Left
            LabWpx.Font = StayOn
            LabWpx.Width = LabItu.Width
            LabWpx.Height = ItemWidth  '2016jul02
            LabWpxX.Top = LabCounty.Top
            LabWpxX.Left = LabItuX.Left
            LabWpxX.Font = StayOn
            LabWpxX.Width = LabItuX.Width
            LabWpxX.Height = ItemWidth  '2016jul02
            LabWac.Top = LabCounty.Top
            LabWac.Left = LabWaz.Left
            LabWac.Font = StayOn
            LabWac.Width = LabWaz.Width
            LabWac.Height = ItemWidth  '2016jul02
            LabWacX.Top = LabCounty.Top
            LabWacX.Left = LabWazX.Left
            LabWacX.Font = StayOn
            LabWacX.Width = LabWazX.Width
            LabWacX.Height = ItemWidth  '2016jul02
            LabQsos.Top = LabCounty.Top
            LabQsos.Left = LabGrid.Left
            LabQsos.Font = StayOn
            LabQsos.Width = LabGrid.Width
            LabQsos.Height = ItemWidth  '2016jul02
            LabQsosX.Top = LabCounty.Top
            LabQsosX.Left = LabGridX.Left
            LabQsosX.Font = StayOn
            LabQsosX.Width = LabGridX.Width
            LabQsosX.Height = ItemWidth  '2016jul02
            LabBand.Top = LabCounty.Top + LabCounty.Height + ModSubs.FormRowSpace
            LabBand.Left = LabCall.Left '2016mar14
            LabBand.Font = StayOn
            LabBand.Width = LabBand.Width * ModSubs.ScrWidRatio  '2016mar14
            LabBand.Height = ItemWidth  '2016jul02
            ComboBand.Top = LabBand.Top
            ComboBand.Left = LabBand.Left + LabBand.Width + ModSubs.FormColSpace
            ComboBand.Font = StayOn
            TempPixels = LabCountyX.Left + LabCountyX.Width '2016mar14
            ComboBand.Width = TempPixels - ComboBand.Left
            ComboBand.Height = ItemWidth  '2016jul02
            LabMode.Top = LabBand.Top
            LabMode.Left = LabArrl.Left
            LabMode.Font = StayOn
            LabMode.Width = LabMode.Width * ModSubs.ScrWidRatio '2016mar14
            LabMode.Height = ItemWidth + 1  '2016jul02
            ComboMode.Top = LabBand.Top
            ComboMode.Left = LabMode.Left + LabMode.Width + ModSubs.FormColSpace
            ComboMode.Font = StayOn
            TempPixels = LabArrlX.Left + LabArrlX.Width  '2016mar14
            ComboMode.Width = TempPixels - ComboMode.Left
            ComboMode.Height = ItemWidth  '2016jul02
            LabFreq.Top = LabBand.Top
            LabFreq.Left = ComboMode.Left + ComboMode.Width + (2 * ModSubs.FormColSpace)    '2016feb15
            LabFreq.Font = StayOn
            LabFreq.Width = LabFreq.Width * ModSubs.ScrWidRatio   '2016feb15
            LabFreq.Height = ItemWidth  '2016jul02
            TbFreq.Top = LabBand.Top       '2016mar14
            TbFreq.Left = LabFreq.Left + LabFreq.Width + ModSubs.FormColSpace
            TbFreq.Font = StayOn
            TbFreq.Width = TbFreq.Width * ModSubs.ScrWidRatio
            TbFreq.Height = ItemWidth  '2016jul02
            LabBearX.Top = LabBand.Top
            LabBearX.Width = LabBearX.Width * ModSubs.ScrWidRatio
            LabBearX.Left = FormRightEdge - LabBearX.Width
            LabBearX.Font = StayOn
            LabBearX.Height = ItemWidth  '2016jul02
            LabBear.Top = LabBand.Top
            LabBear.Width = LabBear.Width * ModSubs.ScrWidRatio '2016 mar14
            LabBear.Left = LabBearX.Left - ModSubs.FormColSpace - LabBear.Width
            LabBear.Font = StayOn
            LabBear.Height = ItemWidth
            '2014aug15 ======== END ADAPTING TO SCREEN SIZE ======
            LabBot.BorderStyle = BorderStyle.None
            LabBot.Height = 12 * ModSubs.ScrHtRatio  '2016mar14a
            LabBot.Dock = DockStyle.Bottom

            '2014aug20 +++++++++ START ADAPTING THE PICBOXES TO SIZE ++++++++
            ' The long rectangle was orginally designed on 1024x768 at 268 x 149 pixels,
            ' MyBooks at 207 x 115 pixels & SunHorizonChart at 1794 x 1000 pixels,
            ' and each has a World Map attached that also needs to fit.
            ' I originally created these at (8.8% of 1024 x 50% of 768) & (7.4% x 7.4%)
            ' respectively to make the pixels closer to square for ease of our designing,
            ' & still do so for world map.
            ' Sun's horizon chart's actual 1794 pixels wide is used as Y & 96% of it as
            ' X (otherwise they were side by side, yet the tops overlap).

            FormHeightX04929 = 0.04929 * ModSubs.FormHeight  '2016jan31 was 0.0345
            FormWidthX1794 = 1.794 * FormHeightX04929
            FormWidthX1794 = FormWidthX1794 - 1
            PicBoxMyBooks.Height = FormHeightX04929
            PicBoxMyBooks.Width = FormWidthX1794
            PicBoxMyBooks.Top = LabBot.Top _
                                - PicBoxMyBooks.Height '2016 jan01
            PicBoxMyBooks.Left = LabCall.Left '2016jan01
            PicBoxBandChart.Height = FormHeightX04929
            PicBoxBandChart.Width = FormWidthX1794
            PicBoxBandChart.Top = PicBoxMyBooks.Top _
                                    - ModSubs.FormRowSpace _
                                    - PicBoxBandChart.Height '2016 jan01
            PicBoxBandChart.Left = LabCall.Left '2016jan01
            PicBoxDxSpots.Height = FormHeightX04929
            PicBoxDxSpots.Width = FormWidthX1794
            PicBoxDxSpots.Top = PicBoxBandChart.Top _
                                  - ModSubs.FormRowSpace _
                                  - PicBoxDxSpots.Height  '2016 jan01
            PicBoxDxSpots.Left = LabCall.Left '2016jan01
            PicBoxStWk.Height = FormHeightX04929
            PicBoxStWk.Width = FormWidthX1794
            PicBoxStWk.Top = PicBoxDxSpots.Top _
                                 - ModSubs.FormRowSpace _
                                 - PicBoxStWk.Height '2016jan01
            PicBoxStWk.Left = LabCall.Left '2016jan01
            PicBoxClear.Height = FormHeightX04929
            PicBoxClear.Width = FormWidthX1794
            PicBoxClear.Top = LabBot.Top _
                            - PicBoxClear.Height
            PicBoxClear.Left = FormRightEdge - PicBoxClear.Width '2016mar14 ; '2016 mar30
            PicBoxMap.Height = FormHeightX04929
            PicBoxMap.Width = FormWidthX1794
            PicBoxMap.Top = PicBoxClear.Top _
                            - ModSubs.FormRowSpace _
                            - PicBoxMap.Height
            PicBoxMap.Left = PicBoxClear.Left
            PicBoxSun.Height = FormHeightX04929
            PicBoxSun.Width = FormWidthX1794
            PicBoxSun.Top = PicBoxMap.Top _
                            - ModSubs.FormRowSpace _
                            - PicBoxSun.Height
            PicBoxSun.Left = PicBoxClear.Left
            PicBoxSun.Height = FormHeightX04929
            PicBoxSun.Width = FormWidthX1794
            PicBoxSun.Top = PicBoxMap.Top _
                            - ModSubs.FormRowSpace _
                            - PicBoxSun.Height
            PicBoxSun.Left = PicBoxClear.Left
            PicBoxGrLnMap.Height = FormHeightX04929
            PicBoxGrLnMap.Width = FormWidthX1794
            PicBoxGrLnMap.Top = PicBoxSun.Top _
                                - ModSubs.FormRowSpace _
                                - PicBoxGrLnMap.Height
            PicBoxGrLnMap.Left = PicBoxClear.Left
            BetweenItems = PicBoxGrLnMap.Left _
                           - (PicBoxStWk.Left + PicBoxStWk.Width)
            ShareWidth = 12 * ModSubs.FormColSpace  '2016mar14
            ShareWidth = (BetweenItems - ShareWidth) / 2
            ShareWidth = ShareWidth - 1
            ShareHeight = 0.23038 * ModSubs.FormHeight  '2016jan31
            PicBoxLeftBlowUp.Width = ShareWidth
            PicBoxLeftBlowUp.Height = ShareHeight
            PicBoxLeftBlowUp.Left = PicBoxStWk.Left + PicBoxStWk.Width _
                                    + 4 * ModSubs.FormColSpace     '2016mar30
            PicBoxLeftBlowUp.Top = PicBoxStWk.Top
            BetweenItems = PicBoxLeftBlowUp.Top + PicBoxLeftBlowUp.Height _
                        - ItemWidth - 10       '2016feb14
            LabXmtrLocL.Top = BetweenItems + 5
            LabXmtrLocL.Left = PicBoxLeftBlowUp.Left
            LabXmtrLocL.Font = StayOn     '2016feb15
            LabXmtrLocL.Height = ItemWidth  '2016jul02
            LabXmtrLocL.Width = LabXmtrLocL.Width + 50 '2016mar14
            LabXmtrLocL.BorderStyle = BorderStyle.None
            LabXmtrLocL.Visible = False    '2016mar30
            PicBoxRightBlowUp.Width = ShareWidth
            PicBoxRightBlowUp.Height = ShareHeight
            PicBoxRightBlowUp.Left = PicBoxGrLnMap.Left - 4 * ModSubs.FormColSpace _
                                         - PicBoxRightBlowUp.Width '2016mar30
            PicBoxRightBlowUp.Top = PicBoxStWk.Top
            BetweenItems = PicBoxRightBlowUp.Top + PicBoxRightBlowUp.Height _
                        - ItemWidth - 10       '2016feb14
            LabXmtrLocR.Top = BetweenItems + 5
            LabXmtrLocR.Left = PicBoxRightBlowUp.Left
            LabXmtrLocR.Font = QsoLogon     '2016feb15
            LabXmtrLocR.Height = ItemWidth  '2016jul02
            LabXmtrLocR.Width = LabXmtrLocR.Width + 50 '2016mar14
            LabXmtrLocR.BorderStyle = BorderStyle.None
            LabXmtrLocR.Visible = False    '2016feb15
            PicBoxLeftBlowUpInside.Visible = False
            PicBoxLeftBlowUpInside.Top = ListView1.Top
            PicBoxLeftBlowUpInside.Left = LabRtEdge.Left + 5
            PicBoxLeftBlowUpInside.Width = 5
            PicBoxLeftBlowUpInside.Height = 5
            PicBoxRightBlowUpInside.Visible = False
            PicBoxRightBlowUpInside.Top = PicBoxLeftBlowUpInside.Top + 10
            PicBoxRightBlowUpInside.Left = LabRtEdge.Left + 5
            PicBoxRightBlowUpInside.Width = 5
            PicBoxRightBlowUpInside.Height = 5
            ListViewLeftDxSpots.Enabled = False
            ListViewLeftDxSpots.Visible = False
            ListViewLeftDxSpots.Top = PicBoxRightBlowUpInside.Top + 10
            ListViewLeftDxSpots.Left = LabRtEdge.Left + 5
            ListViewLeftDxSpots.Width = 5
            ListViewLeftDxSpots.Height = 5
            ListViewRightDxSpots.Enabled = False
            ListViewRightDxSpots.Visible = False
            ListViewRightDxSpots.Top = ListViewLeftDxSpots.Top + 10
            ListViewRightDxSpots.Left = LabRtEdge.Left + 5
            ListViewRightDxSpots.Width = 5
            ListViewRightDxSpots.Height = 5
            LabBand.Top = PicBoxStWk.Top - LabBand.Height - ModSubs.FormRowSpace
            ComboBand.Top = LabBand.Top
            LabMode.Top = LabBand.Top
            ComboMode.Top = LabBand.Top
            LabFreq.Top = LabBand.Top
            TbFreq.Top = LabBand.Top
            LabBear.Top = LabBand.Top
            LabBearX.Top = LabBand.Top
            '2014aug20 +++++++++ END ADAPTING THE PICBOXES TO SIZE ++++++++

            '2015jul12 Added a RowBlackLine for the 1000 Qsos Row 1 stats
            BetweenItems = LabBand.Height / 4
            LabBlkLine.Height = BetweenItems '2016mar14
            TempPixels = LabBand.Top - (LabCounty.Top + LabCounty.Height) _
                           - BetweenItems  '2016mar14
            AligningTempVar10000 = TempPixels / 2  '2016mar14
            LabBlkLine.Top = LabCounty.Top + LabCounty.Height _
                            + AligningTempVar10000
            LabBlkLine.Left = LabBand.Left
            LabBlkLine.Width = FormRightEdge - LabBand.Left '2016mar14
            LabBlkLine.Height = BetweenItems  '2016mar14

        Catch ex As Exception
            Dim ErrTxt As String = ex.Message.ToString
            MessageBoxText = "FormMm  ..  ReSize-The-Form" & vbCrLf & vbCrLf & ErrTxt
            Call CommonErrorAbortRoutine()
        End Try
    End Sub   'End of "ReSize-The-Form"


End Class
