' Scales and positions every control of the detail form for the current screen, using form bounds,
' screen ratios and spacing values that are not declared in this method (FormTop, FormLeft,
' FormWidth, FormHeight, ScrWidRatio, ScrHtRatio, FormRowSpace, FormColSpace). ReSizeTheForm first
' picks one font size from the ratios and takes a shared row height from it. It then walks the
' form top to bottom, placing each row under the previous one and each control next to or beneath
' one placed earlier. Right-hand controls hang off a common right edge and off a second label/box
' column pair taken from the county fields. Any exception is passed to CommonErrorAbortRoutine
' with a message naming the method.
Imports MicroLog.ModSubs
Imports MicroLog.ModDb


Partial Public Class FormDet
    Inherits System.Windows.Forms.Form

#Region "ReSizing"

    ''' <summary>
    ''' Widths are multiplied by the ratio starting from their current values, so the method expects
    ''' controls at their design widths; a second call would scale them again. Order matters
    ''' throughout: many lines read the Left, Width or Top of controls set earlier, so moving a
    ''' block can leave later controls using unscaled or stale values.
    ''' </summary>
    Private Sub ReSizeTheForm()

        Try
            ' Form bounds are copied straight from stored values rather than scaled here; only the
            ' contents below are scaled by the ratios.
            Me.Top = FormTop
            Me.Left = FormLeft
            Me.Width = FormWidth
            Me.Height = FormHeight

            ' Font size steps are 12 by default, 14 when both ratios exceed 1.16, and 16 when both
            ' exceed 1.33. The second test runs after the first and overrides it. Example: width
            ' ratio 1.4 and height ratio 1.25 give 14, because the 16 test needs both ratios above
            ' 1.33.
            Dim Fntz As Single = 12
            If ScrWidRatio > 1.16 And ScrHtRatio > 1.16 Then Fntz = 14        'establish Fonts
            If ScrWidRatio > 1.33 And ScrHtRatio > 1.33 Then Fntz = 16
            ' The new font copies LabCall's design-time name, style and unit before LabCall itself
            ' receives the new font, so it depends on that label's original font. This one Font
            ' object is shared by every control below.
            Dim Fnt10 As New Font(LabCall.Font.Name, Fntz, LabCall.Font.Style, LabCall.Font.Unit)
            TbFirstName.Font = Fnt10
            ' Row height is read only after TbFirstName has the new font, so every row is as tall
            ' as that text box in the chosen size; reading it before the font change would give a
            ' stale height.
            Dim RowHt As Integer = TbFirstName.Height     'establish RowHt

            ' This separator must be scaled before the panel height formula reads it; separators
            ' 2, 3, 4 and 5 later copy this scaled height.
            LabBlkLn1.Height = LabBlkLn1.Height * ScrHtRatio

            ' The panel keeps a 6-pixel margin scaled separately on each axis, and its Top and
            ' Left become the starting point for the first row of controls.
            Panel1.Top = 6 * ScrHtRatio
            Panel1.Left = 6 * ScrWidRatio
            '#Panel 1
            Dim Pnl1Wid As Integer = FormWidth - 2 * Panel1.Left - 26
            ' Starts as the form width minus the left margin on both sides and 26 more; further
            ' down the same variable is reused as scratch space for right edges in width
            ' calculations.
            Panel1.Width = Pnl1Wid
            ' Panel height counts 37 rows, 44 row gaps, 6 separator heights and a scaled 124-pixel
            ' allowance. Example: RowHt 20, FormRowSpace 4, separator 10 and height ratio 1.0 give
            ' 740 + 176 + 60 + 124 = 1100 pixels. The count is fixed, not derived from the rows
            ' placed below, so adding or removing rows means adjusting these numbers.
            Panel1.Height = 37 * RowHt + 44 * FormRowSpace +
                            6 * LabBlkLn1.Height + CInt(124 * ScrHtRatio)
            'each one separately
            Dim Col0 As Integer = Panel1.Left
            ' Col1 is the shared right edge: right-aligned controls set Left to Col1 minus their
            ' width, and stretched controls set Width to Col1 minus their Left.
            Dim Col1 As Integer = Panel1.Width - 2             'use left edge, not center
            ' Col21 and Col22 will hold the second-column label and box widths, and w21 and w22
            ' their left edges, computed once the county controls are scaled.
            Dim Col21 As Integer, Col22 As Integer, w21 As Integer, w22 As Integer


            ' The top row starts at the panel's top-left corner; LabCallX, the van-call check box
            ' and TbTop each start after the right edge of the control before them.
            LabCall.Top = Panel1.Top
            LabCall.Left = Panel1.Left
            LabCall.Font = Fnt10
            LabCall.Width = LabCall.Width * ScrWidRatio
            LabCall.Height = RowHt
            LabCallX.Top = LabCall.Top
            LabCallX.Left = LabCall.Left + LabCall.Width + FormColSpace
            LabCallX.Font = Fnt10
            LabCallX.Width = LabCallX.Width * ScrWidRatio
            LabCallX.Height = RowHt
            CheckBoxVanCall.Top = LabCall.Top + 1              'center with TB center
            CheckBoxVanCall.Left = LabCallX.Left + LabCallX.Width + 2 * FormColSpace
            CheckBoxVanCall.Font = Fnt10
            CheckBoxVanCall.Width = CheckBoxVanCall.Width * ScrWidRatio
            CheckBoxVanCall.Height = RowHt
            TbTop.Top = LabCall.Top
            TbTop.Left = CheckBoxVanCall.Left + CheckBoxVanCall.Width + 5
            TbTop.Font = Fnt10
            TbTop.Width = TbTop.Width * ScrWidRatio
            TbTop.Height = RowHt
            ' Width is scaled before Left is computed, because Left is Col1 minus that scaled
            ' width.
            ButtonPost.Top = LabCall.Top
            ButtonPost.Font = Fnt10
            ButtonPost.Width = ButtonPost.Width * ScrWidRatio
            ButtonPost.Left = Col1 - ButtonPost.Width
            ButtonPost.Height = RowHt

            LabFirstName.Top = LabCall.Top + LabCall.Height + FormRowSpace
            LabFirstName.Left = LabCall.Left
            LabFirstName.Font = Fnt10
            LabFirstName.Width = LabFirstName.Width * ScrWidRatio
            LabFirstName.Height = RowHt
            TbFirstName.Top = LabFirstName.Top
            TbFirstName.Left = LabFirstName.Left + LabFirstName.Width + FormColSpace
            TbFirstName.Font = Fnt10
            TbFirstName.Width = TbFirstName.Width * ScrWidRatio
            TbFirstName.Height = RowHt
            ButtonExit.Font = Fnt10
            ButtonExit.Top = LabFirstName.Top
            ' The exit button copies ButtonPost's scaled width, so the two right-aligned buttons
            ' line up on both edges.
            ButtonExit.Width = ButtonPost.Width
            ButtonExit.Left = Col1 - ButtonExit.Width
            ButtonExit.Height = RowHt
            ' With DialogResult set to Cancel, a click on this button closes the form with a
            ' Cancel result when it was shown with ShowDialog.
            ButtonExit.DialogResult = System.Windows.Forms.DialogResult.Cancel

            LabLastName.Top = LabFirstName.Top + LabFirstName.Height + FormRowSpace
            LabLastName.Left = LabFirstName.Left
            LabLastName.Font = Fnt10
            LabLastName.Width = LabFirstName.Width
            LabLastName.Height = RowHt
            TbLastName.Top = LabLastName.Top
            TbLastName.Left = TbFirstName.Left
            TbLastName.Font = Fnt10
            TbLastName.Width = TbFirstName.Width
            TbLastName.Height = RowHt
            ' ButtonRacCd shares ButtonPost's left edge but scales its own design width, so its
            ' right edge reaches Col1 only when both buttons have the same design width.
            ButtonRacCd.Top = LabLastName.Top
            ButtonRacCd.Left = ButtonPost.Left
            ButtonRacCd.Font = Fnt10
            ButtonRacCd.Width = ButtonRacCd.Width * ScrWidRatio
            ButtonRacCd.Height = RowHt

            ' Link labels on this row are chained left to right with five column gaps between
            ' them, and ButtonHelp is right-aligned at Col1.
            LinkLabRac.Top = LabLastName.Top + LabLastName.Height + FormRowSpace
            LinkLabRac.Left = LabFirstName.Left
            LinkLabRac.Font = Fnt10
            LinkLabRac.Width = LinkLabRac.Width * ScrWidRatio
            LinkLabRac.Height = RowHt
            LinkLabBma.Top = LinkLabRac.Top
            LinkLabBma.Left = LinkLabRac.Left + LinkLabRac.Width + 5 * FormColSpace
            LinkLabBma.Font = Fnt10
            LinkLabBma.Width = LinkLabBma.Width * ScrWidRatio
            LinkLabBma.Height = RowHt
            LinkLabQrz.Top = LinkLabRac.Top
            LinkLabQrz.Left = LinkLabBma.Left + LinkLabBma.Width + 5 * FormColSpace
            LinkLabQrz.Font = Fnt10
            LinkLabQrz.Width = LinkLabQrz.Width * ScrWidRatio
            LinkLabQrz.Height = RowHt
            ButtonHelp.Top = LinkLabRac.Top
            ButtonHelp.Font = Fnt10
            ButtonHelp.Width = ButtonHelp.Width * ScrWidRatio
            ButtonHelp.Left = Col1 - ButtonHelp.Width
            ButtonHelp.Height = RowHt

            ' Separator lines get two row gaps above and below, where ordinary rows get one; this
            ' one spans from the left edge to Col1 and sets the width later separators copy.
            LabBlkLn1.Top = LinkLabRac.Top + LinkLabRac.Height + 2 * FormRowSpace
            LabBlkLn1.Left = LabCall.Left
            LabBlkLn1.Font = Fnt10
            LabBlkLn1.Width = Col1 - LabBlkLn1.Left

            ' The transmitter heading spans the same width as the separator above it.
            LabXmtr.Top = LabBlkLn1.Top + LabBlkLn1.Height + 2 * FormRowSpace
            LabXmtr.Left = LabBlkLn1.Left
            LabXmtr.Font = Fnt10
            LabXmtr.Width = LabBlkLn1.Width
            LabXmtr.Height = RowHt
            ' From this row on, most first-column labels copy LabXmtrCity's Left and Width and
            ' first-column boxes copy TbXmtrCity's, so this row defines the first column pair for
            ' all sections below.
            LabXmtrCity.Top = LabXmtr.Top + LabXmtr.Height + FormRowSpace
            LabXmtrCity.Left = LabCall.Left
            LabXmtrCity.Font = Fnt10
            LabXmtrCity.Width = LabXmtrCity.Width * ScrWidRatio
            LabXmtrCity.Height = RowHt
            TbXmtrCity.Top = LabXmtrCity.Top
            TbXmtrCity.Left = LabXmtrCity.Left + LabXmtrCity.Width + FormColSpace
            TbXmtrCity.Font = Fnt10
            TbXmtrCity.Width = TbXmtrCity.Width * ScrWidRatio
            TbXmtrCity.Height = RowHt
            ' County label and box are scaled here first because their widths become Col21 and
            ' Col22 for every second-column field; they are positioned only after w21 and w22
            ' exist.
            LabXmtrCounty.Font = Fnt10
            LabXmtrCounty.Width = LabXmtrCounty.Width * ScrWidRatio
            TbXmtrCounty.Font = Fnt10
            TbXmtrCounty.Width = TbXmtrCounty.Width * ScrWidRatio
            'do specifics
            Col21 = LabXmtrCounty.Width
            Col22 = TbXmtrCounty.Width
            ' The second pair is right-aligned to Col1. Example: Col1 700, Col21 90, Col22 150 and
            ' FormColSpace 5 give w21 = 700 - 150 - 5 - 90 = 455 and w22 = 455 + 90 + 5 = 550, so
            ' the box ends exactly at 700.
            w21 = Col1 - Col22 - FormColSpace - Col21
            w22 = w21 + Col21 + FormColSpace
            LabXmtrCounty.Top = LabXmtrCity.Top
            LabXmtrCounty.Left = w21
            ' Font and width are set again to the values already assigned above, so no further
            ' scaling happens on these two controls.
            LabXmtrCounty.Font = Fnt10
            LabXmtrCounty.Width = Col21
            LabXmtrCounty.Height = RowHt
            TbXmtrCounty.Top = LabXmtrCounty.Top
            TbXmtrCounty.Left = w22
            TbXmtrCounty.Font = Fnt10
            TbXmtrCounty.Width = Col22
            TbXmtrCounty.Height = RowHt

            LabXmtrState.Top = LabXmtrCity.Top + LabXmtrCity.Height + FormRowSpace
            LabXmtrState.Left = LabXmtrCity.Left
            LabXmtrState.Font = Fnt10
            LabXmtrState.Width = LabXmtrCity.Width
            LabXmtrState.Height = RowHt
            ComboXmtrState.Top = LabXmtrState.Top
            ComboXmtrState.Left = TbXmtrCity.Left
            ComboXmtrState.Font = Fnt10
            ComboXmtrState.Width = TbXmtrCity.Width
            ComboXmtrState.Height = RowHt
            ' Both check boxes on the state row sit in the second column, taking the county
            ' label's and county box's left edges.
            CheckBoxDxPed.Top = LabXmtrState.Top + 1           'center with combo center
            CheckBoxDxPed.Left = LabXmtrCounty.Left
            CheckBoxDxPed.Font = Fnt10
            CheckBoxDxPed.Width = CheckBoxDxPed.Width * ScrWidRatio
            CheckBoxDxPed.Height = RowHt
            CheckBoxSpecEvent.Top = LabXmtrState.Top + 1       'center with combo center
            CheckBoxSpecEvent.Left = TbXmtrCounty.Left
            CheckBoxSpecEvent.Font = Fnt10
            CheckBoxSpecEvent.Width = CheckBoxSpecEvent.Width * ScrWidRatio
            CheckBoxSpecEvent.Height = RowHt

            LabXmtrCountry.Top = LabXmtrState.Top + LabXmtrState.Height + FormRowSpace
            LabXmtrCountry.Left = LabXmtrCity.Left
            LabXmtrCountry.Font = Fnt10
            LabXmtrCountry.Width = LabXmtrCity.Width
            LabXmtrCountry.Height = RowHt
            ComboXmtrCountry.Top = LabXmtrCountry.Top
            ComboXmtrCountry.Left = TbXmtrCity.Left
            ComboXmtrCountry.Font = Fnt10
            ' The country combo stretches from the first box column all the way to Col1.
            ComboXmtrCountry.Width = Col1 - ComboXmtrCountry.Left
            ComboXmtrCountry.Height = RowHt

            LabContinent.Top = LabXmtrCountry.Top + LabXmtrCountry.Height + FormRowSpace
            LabContinent.Left = LabXmtrCity.Left
            LabContinent.Font = Fnt10
            LabContinent.Width = LabXmtrCity.Width
            LabContinent.Height = RowHt
            ComboContinent.Top = LabContinent.Top
            ComboContinent.Left = TbXmtrCity.Left
            ComboContinent.Font = Fnt10
            ComboContinent.Width = TbXmtrCity.Width
            ComboContinent.Height = RowHt
            CheckBox3rdPartyYn.Top = LabContinent.Top + 2      'do it 1st so we can center with combo
            ' Starts 2 pixels to the right of the second-column label edge.
            CheckBox3rdPartyYn.Left = w21 + 2
            CheckBox3rdPartyYn.Font = Fnt10
            CheckBox3rdPartyYn.Width = CheckBox3rdPartyYn.Width * ScrWidRatio
            CheckBox3rdPartyYn.Height = RowHt

            ' Latitude and longitude follow the standard two-pair row: first pair from the city
            ' row, second pair at w21 and w22 with widths Col21 and Col22; most rows below repeat
            ' this pattern.
            LabLat.Top = LabContinent.Top + LabContinent.Height + FormRowSpace
            LabLat.Left = LabXmtrCity.Left
            LabLat.Font = Fnt10
            LabLat.Width = LabXmtrCity.Width
            LabLat.Height = RowHt
            TbLat.Top = LabLat.Top
            TbLat.Left = TbXmtrCity.Left
            TbLat.Font = Fnt10
            TbLat.Width = TbXmtrCity.Width
            TbLat.Height = RowHt
            LabLong.Top = LabLat.Top
            LabLong.Left = w21
            LabLong.Font = Fnt10
            LabLong.Width = Col21
            LabLong.Height = RowHt
            TbLong.Top = LabLong.Top
            TbLong.Left = w22
            TbLong.Font = Fnt10
            TbLong.Width = Col22
            TbLong.Height = RowHt

            LabItuZone.Top = LabLat.Top + LabLat.Height + FormRowSpace
            LabItuZone.Left = LabXmtrCity.Left
            LabItuZone.Font = Fnt10
            LabItuZone.Width = LabXmtrCity.Width
            LabItuZone.Height = RowHt
            TbItuZone.Top = LabItuZone.Top
            TbItuZone.Left = TbXmtrCity.Left
            TbItuZone.Font = Fnt10
            TbItuZone.Width = TbXmtrCity.Width
            TbItuZone.Height = RowHt
            LabCqZone.Top = LabItuZone.Top
            LabCqZone.Left = w21
            LabCqZone.Font = Fnt10
            LabCqZone.Width = Col21
            LabCqZone.Height = RowHt
            TbCqZone.Top = LabCqZone.Top
            TbCqZone.Left = w22
            TbCqZone.Font = Fnt10
            TbCqZone.Width = Col22
            TbCqZone.Height = RowHt

            LabGrid.Top = LabItuZone.Top + LabItuZone.Height + FormRowSpace
            LabGrid.Left = LabItuZone.Left
            LabGrid.Font = Fnt10
            LabGrid.Width = LabItuZone.Width
            LabGrid.Height = RowHt
            TbGrid.Top = LabGrid.Top
            TbGrid.Left = TbItuZone.Left
            TbGrid.Font = Fnt10
            TbGrid.Width = TbItuZone.Width
            TbGrid.Height = RowHt
            ' Capital fields copy the CQ zone pair, which already sits at w21 and w22 with the
            ' Col21 and Col22 widths.
            LabCapital.Top = LabGrid.Top
            LabCapital.Left = LabCqZone.Left
            LabCapital.Font = Fnt10
            LabCapital.Width = LabCqZone.Width
            LabCapital.Height = RowHt
            TbCapital.Top = LabGrid.Top
            TbCapital.Left = TbCqZone.Left
            TbCapital.Font = Fnt10
            TbCapital.Width = TbCqZone.Width
            TbCapital.Height = RowHt

            LabXmtrArrlSec.Top = LabGrid.Top + LabGrid.Height + FormRowSpace
            LabXmtrArrlSec.Left = LabXmtrCity.Left
            LabXmtrArrlSec.Font = Fnt10
            LabXmtrArrlSec.Width = LabXmtrCity.Width
            LabXmtrArrlSec.Height = RowHt
            ComboXmtrArrlSec.Top = LabXmtrArrlSec.Top
            ComboXmtrArrlSec.Left = TbXmtrCity.Left
            ComboXmtrArrlSec.Font = Fnt10
            ' The ARRL section combo scales its own width instead of copying TbXmtrCity's, and
            ' LinkLabArrl starts one column gap after its right edge.
            ComboXmtrArrlSec.Width = ComboXmtrArrlSec.Width * ScrWidRatio
            ComboXmtrArrlSec.Height = RowHt
            LinkLabArrl.Top = LabXmtrArrlSec.Top + 2           'center with text center
            LinkLabArrl.Left = ComboXmtrArrlSec.Left + ComboXmtrArrlSec.Width + FormColSpace
            LinkLabArrl.Font = Fnt10
            LinkLabArrl.Width = LinkLabArrl.Width * ScrWidRatio
            LinkLabArrl.Height = RowHt

            LabIota.Top = LabXmtrArrlSec.Top + LabXmtrArrlSec.Height + FormRowSpace
            LabIota.Left = LabXmtrCity.Left
            LabIota.Font = Fnt10
            LabIota.Width = LabXmtrCity.Width
            LabIota.Height = RowHt
            ' LinkLabIota is right-aligned before the combo is sized, because the combo's width is
            ' measured back from the link's Left.
            LinkLabIota.Font = Fnt10
            LinkLabIota.Top = LabIota.Top + 2                  'center with combo, which is taller
            LinkLabIota.Width = LinkLabIota.Width * ScrWidRatio
            LinkLabIota.Left = Col1 - LinkLabIota.Width
            LinkLabIota.Height = RowHt
            ComboIota.Top = LabIota.Top
            ComboIota.Left = TbXmtrCity.Left
            ComboIota.Font = Fnt10
            ' Pnl1Wid now holds a right limit one column gap left of the link, not a panel width;
            ' the combo fills from its Left up to that limit.
            Pnl1Wid = LinkLabIota.Left - FormColSpace
            ComboIota.Width = Pnl1Wid - ComboIota.Left
            ComboIota.Height = RowHt

            LabSota.Top = LabIota.Top + LabIota.Height + FormRowSpace
            LabSota.Left = LabIota.Left
            LabSota.Font = Fnt10
            LabSota.Width = LabIota.Width
            LabSota.Height = RowHt
            TbSota.Top = LabSota.Top
            TbSota.Left = ComboIota.Left
            TbSota.Font = Fnt10
            ' TbSota copies TbItuZone's width rather than TbXmtrCity's, and LinkLabSota follows
            ' one gap after it.
            TbSota.Width = TbItuZone.Width
            TbSota.Height = RowHt
            LinkLabSota.Top = LabSota.Top
            LinkLabSota.Left = TbSota.Left + TbSota.Width + FormColSpace
            LinkLabSota.Font = Fnt10
            LinkLabSota.Width = LinkLabSota.Width * ScrWidRatio
            LinkLabSota.Height = RowHt

            ' This separator reuses LabBlkLn1's already scaled height and width; separators get no
            ' font.
            LabBlkLn2.Top = LabSota.Top + LabSota.Height + 2 * FormRowSpace
            LabBlkLn2.Left = LabBlkLn1.Left
            LabBlkLn2.Width = LabBlkLn1.Width
            LabBlkLn2.Height = LabBlkLn1.Height

            LabMisc.Top = LabBlkLn2.Top + LabBlkLn2.Height + 2 * FormRowSpace
            LabMisc.Left = LabBlkLn2.Left
            LabMisc.Font = Fnt10
            LabMisc.Width = LabBlkLn2.Width
            LabMisc.Height = RowHt

            ' Misc section: the combo starts one gap after its label, and the mobile check box is
            ' right-aligned at Col1, setting the left edge CheckBoxIrlp and LinkLabSat reuse.
            LabHowContact.Top = LabMisc.Top + LabMisc.Height + FormRowSpace
            LabHowContact.Left = LabMisc.Left
            LabHowContact.Font = Fnt10
            LabHowContact.Width = LabHowContact.Width * ScrWidRatio
            LabHowContact.Height = RowHt
            ComboHowContact.Top = LabHowContact.Top
            ComboHowContact.Left = LabHowContact.Left + LabHowContact.Width + FormColSpace
            ComboHowContact.Font = Fnt10
            ComboHowContact.Width = ComboHowContact.Width * ScrWidRatio
            ComboHowContact.Height = RowHt
            CheckBoxMobile.Top = LabHowContact.Top
            CheckBoxMobile.Font = Fnt10
            CheckBoxMobile.Width = CheckBoxMobile.Width * ScrWidRatio
            CheckBoxMobile.Left = Col1 - CheckBoxMobile.Width
            CheckBoxMobile.Height = RowHt

            ' On the echo row, CheckBoxEcho sits in the first column, LinkLabEcho at the combo's
            ' Left, CheckBoxIrlp at CheckBoxMobile's Left, and LinkLabIrlp one gap after that
            ' check box.
            CheckBoxEcho.Top = LabHowContact.Top + LabHowContact.Height + FormRowSpace
            CheckBoxEcho.Left = LabXmtrCity.Left + 2      'center with text
            CheckBoxEcho.Font = Fnt10
            CheckBoxEcho.Width = CheckBoxEcho.Width * ScrWidRatio
            CheckBoxEcho.Height = RowHt
            LinkLabEcho.Top = CheckBoxEcho.Top
            LinkLabEcho.Left = ComboHowContact.Left
            LinkLabEcho.Font = Fnt10
            LinkLabEcho.Width = LinkLabEcho.Width * ScrWidRatio
            LinkLabEcho.Height = RowHt
            CheckBoxIrlp.Top = CheckBoxEcho.Top       'centered w/ LinkLabEcho
            CheckBoxIrlp.Left = CheckBoxMobile.Left
            CheckBoxIrlp.Font = Fnt10
            CheckBoxIrlp.Width = CheckBoxIrlp.Width * ScrWidRatio
            CheckBoxIrlp.Height = RowHt
            LinkLabIrlp.Top = LinkLabEcho.Top
            LinkLabIrlp.Left = CheckBoxIrlp.Left + CheckBoxIrlp.Width + FormColSpace
            LinkLabIrlp.Font = Fnt10
            LinkLabIrlp.Width = LinkLabIrlp.Width * ScrWidRatio
            LinkLabIrlp.Height = RowHt

            CheckBoxSat.Top = CheckBoxEcho.Top + CheckBoxEcho.Height + FormRowSpace
            CheckBoxSat.Left = LabHowContact.Left
            CheckBoxSat.Font = Fnt10
            CheckBoxSat.Width = CheckBoxSat.Width * ScrWidRatio
            CheckBoxSat.Height = RowHt
            LabSatName.Top = CheckBoxSat.Top
            LabSatName.Left = ComboHowContact.Left
            LabSatName.Font = Fnt10
            LabSatName.Width = LabSatName.Width * ScrWidRatio
            LabSatName.Height = RowHt

            ' LinkLabSat is placed before TbSatName because the box fills the space from its Left
            ' up to seven column gaps short of the link.
            LinkLabSat.Top = CheckBoxSat.Top
            LinkLabSat.Left = CheckBoxIrlp.Left
            LinkLabSat.Font = Fnt10
            LinkLabSat.Width = LinkLabSat.Width * ScrWidRatio
            LinkLabSat.Height = RowHt
            TbSatName.Top = LabSatName.Top
            TbSatName.Left = LabSatName.Left + LabSatName.Width + FormColSpace
            TbSatName.Font = Fnt10
            TbSatName.Width = LinkLabSat.Left - TbSatName.Left - 7 * FormColSpace
            TbSatName.Height = RowHt

            ' This separator scales its own design height instead of copying LabBlkLn1's;
            ' LabBlkLn2b later copies this height.
            LabBlkLn2a.Top = CheckBoxSat.Top + CheckBoxSat.Height + 2 * FormRowSpace
            LabBlkLn2a.Left = LabBlkLn1.Left
            LabBlkLn2a.Width = LabBlkLn1.Width
            LabBlkLn2a.Height = LabBlkLn2a.Height * ScrHtRatio

            LabQslMngr.Top = LabBlkLn2a.Top + LabBlkLn2a.Height + 2 * FormRowSpace
            LabQslMngr.Left = LabXmtrCity.Left
            LabQslMngr.Font = Fnt10
            LabQslMngr.Width = LabXmtrCity.Width
            LabQslMngr.Height = RowHt
            TbQslMngr.Top = LabQslMngr.Top
            TbQslMngr.Left = TbXmtrCity.Left
            TbQslMngr.Font = Fnt10
            TbQslMngr.Width = TbXmtrCity.Width
            TbQslMngr.Height = RowHt
            ' QSL date fields take the standard second-column pair at w21 and w22.
            LabDateQslSent.Top = LabQslMngr.Top
            LabDateQslSent.Left = w21
            LabDateQslSent.Font = Fnt10
            LabDateQslSent.Width = Col21
            LabDateQslSent.Height = RowHt
            TbDateQslSent.Top = LabDateQslSent.Top
            TbDateQslSent.Left = w22
            TbDateQslSent.Font = Fnt10
            TbDateQslSent.Width = Col22
            TbDateQslSent.Height = RowHt

            CheckBoxQslSent.Top = LabQslMngr.Top + LabQslMngr.Height + FormRowSpace
            CheckBoxQslSent.Left = LabQslMngr.Left + 2    'centered w/ TpQslMngr
            CheckBoxQslSent.Font = Fnt10
            CheckBoxQslSent.Width = CheckBoxQslSent.Width * ScrWidRatio
            CheckBoxQslSent.Height = RowHt
            CheckBoxQslRcvd.Top = CheckBoxQslSent.Top
            CheckBoxQslRcvd.Left = TbQslMngr.Left + 2     'centered w/ TbQslMngr
            CheckBoxQslRcvd.Font = Fnt10
            CheckBoxQslRcvd.Width = CheckBoxQslRcvd.Width * ScrWidRatio
            CheckBoxQslRcvd.Height = RowHt
            CheckBoxConfReq.Top = CheckBoxQslSent.Top ' centered w/ CheckBoxQslSent
            CheckBoxConfReq.Font = Fnt10
            ' Pnl1Wid here is the right edge of LabDateQslSent (w21 + Col21), so CheckBoxConfReq
            ' ends where that label ends.
            Pnl1Wid = LabDateQslSent.Left + LabDateQslSent.Width
            CheckBoxConfReq.Width = CheckBoxConfReq.Width * ScrWidRatio
            CheckBoxConfReq.Left = Pnl1Wid - CheckBoxConfReq.Width
            CheckBoxConfReq.Height = RowHt
            CheckBoxQsoConfirmed.Top = CheckBoxConfReq.Top
            CheckBoxQsoConfirmed.Font = Fnt10
            CheckBoxQsoConfirmed.Width = CheckBoxQsoConfirmed.Width * ScrWidRatio
            ' The extra 2 pixels move this check box so its right edge lands 2 pixels past Col1.
            CheckBoxQsoConfirmed.Left = Col1 - CheckBoxQsoConfirmed.Width + 2 '        "   2 for Wid differnce
            CheckBoxQsoConfirmed.Height = RowHt

            LabQslVia.Top = CheckBoxQslSent.Top + CheckBoxQslSent.Height + FormRowSpace
            LabQslVia.Left = CheckBoxQslSent.Left
            LabQslVia.Font = Fnt10
            LabQslVia.Width = LabQslMngr.Width
            LabQslVia.Height = RowHt

            ' The via row reuses edges from the row above: bureau under CheckBoxQslRcvd, direct
            ' four gaps after bureau, LoTW under CheckBoxConfReq, eQSL under CheckBoxQsoConfirmed,
            ' each LoTW and eQSL box followed by its link label.
            CheckBoxQbBur.Top = LabQslVia.Top
            CheckBoxQbBur.Left = CheckBoxQslRcvd.Left
            CheckBoxQbBur.Font = Fnt10
            CheckBoxQbBur.Width = CheckBoxQbBur.Width * ScrWidRatio
            CheckBoxQbBur.Height = RowHt
            CheckBoxQbDirect.Top = LabQslVia.Top
            CheckBoxQbDirect.Left = CheckBoxQbBur.Left + CheckBoxQbBur.Width + 4 * FormColSpace
            CheckBoxQbDirect.Font = Fnt10
            CheckBoxQbDirect.Width = CheckBoxQbDirect.Width * ScrWidRatio
            CheckBoxQbDirect.Height = RowHt

            CheckBoxQbLotw.Top = LabQslVia.Top
            CheckBoxQbLotw.Left = CheckBoxConfReq.Left
            CheckBoxQbLotw.Font = Fnt10
            CheckBoxQbLotw.Width = CheckBoxQbLotw.Width * ScrWidRatio
            CheckBoxQbLotw.Height = RowHt
            LinkLabQbLotw.Top = LabQslVia.Top
            LinkLabQbLotw.Left = CheckBoxQbLotw.Left + CheckBoxQbLotw.Width + FormColSpace
            LinkLabQbLotw.Font = Fnt10
            LinkLabQbLotw.Width = LinkLabQbLotw.Width * ScrWidRatio
            LinkLabQbLotw.Height = RowHt

            CheckBoxQbEqsl.Top = LabQslVia.Top
            CheckBoxQbEqsl.Left = CheckBoxQsoConfirmed.Left
            CheckBoxQbEqsl.Font = Fnt10
            CheckBoxQbEqsl.Width = CheckBoxQbEqsl.Width * ScrWidRatio
            CheckBoxQbEqsl.Height = RowHt
            LinkLabQbEqsl.Top = LabQslVia.Top
            LinkLabQbEqsl.Left = CheckBoxQbEqsl.Left + CheckBoxQbEqsl.Width + FormColSpace
            LinkLabQbEqsl.Font = Fnt10
            LinkLabQbEqsl.Width = LinkLabQbEqsl.Width * ScrWidRatio
            LinkLabQbEqsl.Height = RowHt

            ' LabBlkLn2b copies LabBlkLn2a's height rather than LabBlkLn1's.
            LabBlkLn2b.Top = LabQslVia.Top + LabQslVia.Height + 2 * FormRowSpace
            LabBlkLn2b.Left = LabBlkLn1.Left
            LabBlkLn2b.Width = LabBlkLn1.Width
            LabBlkLn2b.Height = LabBlkLn2a.Height

            ' Class and previous-call fields follow the standard two-pair row.
            LabClass.Top = LabBlkLn2b.Top + LabBlkLn2b.Height + 2 * FormRowSpace
            LabClass.Left = LabXmtrCity.Left
            LabClass.Font = Fnt10
            LabClass.Width = LabXmtrCity.Width
            LabClass.Height = RowHt
            ComboClass.Top = LabClass.Top
            ComboClass.Left = TbXmtrCity.Left
            ComboClass.Font = Fnt10
            ComboClass.Width = TbXmtrCity.Width
            ComboClass.Height = RowHt
            LabPrevCall.Top = LabClass.Top
            LabPrevCall.Left = w21
            LabPrevCall.Font = Fnt10
            LabPrevCall.Width = Col21
            LabPrevCall.Height = RowHt
            TbPrevCall.Top = LabPrevCall.Top
            TbPrevCall.Left = w22
            TbPrevCall.Font = Fnt10
            TbPrevCall.Width = Col22
            TbPrevCall.Height = RowHt

            LabTypeStation.Top = LabClass.Top + LabClass.Height + FormRowSpace
            LabTypeStation.Left = LabXmtrCity.Left
            LabTypeStation.Font = Fnt10
            LabTypeStation.Width = LabXmtrCity.Width
            LabTypeStation.Height = RowHt
            ComboTypeStation.Top = LabTypeStation.Top
            ComboTypeStation.Left = TbXmtrCity.Left
            ComboTypeStation.Font = Fnt10
            ComboTypeStation.Width = TbXmtrCity.Width
            ComboTypeStation.Height = RowHt
            LabTrustee.Top = LabTypeStation.Top
            LabTrustee.Left = w21
            LabTrustee.Font = Fnt10
            LabTrustee.Width = Col21
            LabTrustee.Height = RowHt
            TbTrustee.Top = LabTrustee.Top
            TbTrustee.Left = w22
            TbTrustee.Font = Fnt10
            TbTrustee.Width = Col22
            TbTrustee.Height = RowHt

            ' LinkLabTt is right-aligned to the right edge of the first box column
            ' (TbXmtrCity.Left + Width), and Tb1010 then fills from that column's Left to one gap
            ' before the link.
            Lab1010.Top = LabTypeStation.Top + LabTypeStation.Height + FormRowSpace
            Lab1010.Left = LabXmtrCity.Left
            Lab1010.Font = Fnt10
            Lab1010.Width = LabXmtrCity.Width
            Lab1010.Height = RowHt
            LinkLabTt.Font = Fnt10
            LinkLabTt.Top = Lab1010.Top + 2              '        "
            LinkLabTt.Width = LinkLabTt.Width * ScrWidRatio
            Pnl1Wid = TbXmtrCity.Left + TbXmtrCity.Width
            LinkLabTt.Left = Pnl1Wid - LinkLabTt.Width
            LinkLabTt.Height = RowHt
            Tb1010.Top = Lab1010.Top
            Tb1010.Left = TbXmtrCity.Left
            Tb1010.Font = Fnt10
            Pnl1Wid = LinkLabTt.Left - FormColSpace
            Tb1010.Width = Pnl1Wid - Tb1010.Left
            Tb1010.Height = RowHt
            LabFist.Top = Lab1010.Top
            LabFist.Left = w21
            LabFist.Font = Fnt10
            LabFist.Width = Col21
            LabFist.Height = RowHt
            ' The same pattern in the second column: LinkLabFist is right-aligned at Col1 first,
            ' then TbFist fills from w22 to one gap before it.
            LinkLabFist.Font = Fnt10
            LinkLabFist.Top = Lab1010.Top                'center with text for underline
            LinkLabFist.Width = LinkLabFist.Width * ScrWidRatio
            LinkLabFist.Left = Col1 - LinkLabFist.Width
            LinkLabFist.Height = RowHt
            TbFist.Top = Lab1010.Top
            TbFist.Left = w22
            TbFist.Font = Fnt10
            Pnl1Wid = LinkLabFist.Left - FormColSpace
            TbFist.Width = Pnl1Wid - TbFist.Left
            TbFist.Height = RowHt

            LabDtLic.Top = Lab1010.Top + Lab1010.Height + FormRowSpace
            LabDtLic.Left = LabXmtrCity.Left
            LabDtLic.Font = Fnt10
            LabDtLic.Width = LabXmtrCity.Width
            LabDtLic.Height = RowHt
            TbDtLic.Top = LabDtLic.Top
            TbDtLic.Left = TbXmtrCity.Left
            TbDtLic.Font = Fnt10
            TbDtLic.Width = TbXmtrCity.Width
            TbDtLic.Height = RowHt
            LabDtExp.Top = LabDtLic.Top
            LabDtExp.Left = w21
            LabDtExp.Font = Fnt10
            LabDtExp.Width = Col21
            LabDtExp.Height = RowHt
            TbDtExp.Top = LabDtExp.Top
            TbDtExp.Left = w22
            TbDtExp.Font = Fnt10
            TbDtExp.Width = Col22
            TbDtExp.Height = RowHt

            LabAge.Top = LabDtLic.Top + LabDtLic.Height + FormRowSpace
            LabAge.Left = LabDtLic.Left
            LabAge.Font = Fnt10
            ' LabAge takes Col21's width instead of LabXmtrCity's, unlike the other first-column
            ' labels.
            LabAge.Width = Col21
            LabAge.Height = RowHt
            TbAge.Top = LabAge.Top
            TbAge.Left = TbDtLic.Left
            TbAge.Font = Fnt10
            TbAge.Width = TbDtLic.Width
            TbAge.Height = RowHt
            ' CheckBoxYL reuses CheckBoxQbLotw's Left, so it must stay after that row; each link
            ' label here starts 4 pixels inside its check box's right edge, and the QRP box sits 2
            ' pixels right of TbDtExp.
            CheckBoxYL.Top = LabAge.Top
            CheckBoxYL.Left = CheckBoxQbLotw.Left
            CheckBoxYL.Font = Fnt10
            CheckBoxYL.Width = CheckBoxYL.Width * ScrWidRatio
            CheckBoxYL.Height = RowHt
            LinkLabYL.Top = LabAge.Top
            LinkLabYL.Left = CheckBoxYL.Left + CheckBoxYL.Width - 4
            LinkLabYL.Font = Fnt10
            LinkLabYL.Width = LinkLabYL.Width * ScrWidRatio
            LinkLabYL.Height = RowHt
            CheckBoxQrp.Top = LabAge.Top
            CheckBoxQrp.Left = TbDtExp.Left + 2
            CheckBoxQrp.Font = Fnt10
            CheckBoxQrp.Width = CheckBoxQrp.Width * ScrWidRatio
            CheckBoxQrp.Height = RowHt
            LinkLabQrp.Top = LabAge.Top
            LinkLabQrp.Left = CheckBoxQrp.Left + CheckBoxQrp.Width - 4
            LinkLabQrp.Font = Fnt10
            LinkLabQrp.Width = LinkLabQrp.Width * ScrWidRatio
            LinkLabQrp.Height = RowHt

            LabPhone.Top = LabAge.Top + LabAge.Height + FormRowSpace
            LabPhone.Left = LabXmtrCity.Left
            LabPhone.Font = Fnt10
            LabPhone.Width = LabXmtrCity.Width
            LabPhone.Height = RowHt
            TbPhone.Top = LabPhone.Top
            TbPhone.Left = TbXmtrCity.Left
            TbPhone.Font = Fnt10
            TbPhone.Width = TbXmtrCity.Width
            TbPhone.Height = RowHt
            LabEmail.Top = LabPhone.Top
            LabEmail.Left = w21
            LabEmail.Font = Fnt10
            LabEmail.Width = Col21
            LabEmail.Height = RowHt
            TbEmail.Top = LabEmail.Top
            TbEmail.Left = w22
            TbEmail.Font = Fnt10
            TbEmail.Width = Col22
            TbEmail.Height = RowHt

            LabWebsite.Top = LabPhone.Top + LabPhone.Height + FormRowSpace
            LabWebsite.Left = LabXmtrCity.Left
            LabWebsite.Font = Fnt10
            LabWebsite.Width = LabXmtrCity.Width
            LabWebsite.Height = RowHt
            TbWebsite.Top = LabWebsite.Top
            TbWebsite.Left = TbXmtrCity.Left
            TbWebsite.Font = Fnt10
            TbWebsite.Width = TbXmtrCity.Width
            TbWebsite.Height = RowHt
            LabQcwa.Top = LabWebsite.Top
            LabQcwa.Left = w21
            LabQcwa.Font = Fnt10
            LabQcwa.Width = Col21
            LabQcwa.Height = RowHt
            TbQcwa.Top = LabQcwa.Top
            TbQcwa.Left = w22
            TbQcwa.Font = Fnt10
            ' TbQcwa's scaled width is widened by two column gaps, and its link label starts two
            ' more gaps after it.
            TbQcwa.Width = CInt(TbQcwa.Width * ScrWidRatio) + 2 * FormColSpace
            TbQcwa.Height = RowHt
            LinkLabQcwa.Top = LabQcwa.Top + 1
            LinkLabQcwa.Left = TbQcwa.Left + TbQcwa.Width + 2 * FormColSpace
            LinkLabQcwa.Font = Fnt10
            LinkLabQcwa.Width = LinkLabQcwa.Width * ScrWidRatio
            LinkLabQcwa.Height = RowHt

            LabBlkLn3.Top = LabWebsite.Top + LabWebsite.Height + 2 * FormRowSpace
            LabBlkLn3.Left = LabBlkLn1.Left
            LabBlkLn3.Width = LabBlkLn1.Width
            LabBlkLn3.Height = LabBlkLn1.Height

            ' The station section heading spans the separator width; its rows use the standard
            ' two-pair layout.
            LabMyStuff.Top = LabBlkLn3.Top + LabBlkLn3.Height + 2 * FormRowSpace
            LabMyStuff.Left = LabBlkLn3.Left
            LabMyStuff.Font = Fnt10
            LabMyStuff.Width = LabBlkLn3.Width
            LabMyStuff.Height = RowHt
            LabMyRig.Top = LabMyStuff.Top + LabMyStuff.Height + FormRowSpace
            LabMyRig.Left = LabXmtrCity.Left
            LabMyRig.Font = Fnt10
            LabMyRig.Width = LabXmtrCity.Width
            LabMyRig.Height = RowHt
            TbMyRig.Top = LabMyRig.Top
            TbMyRig.Left = TbXmtrCity.Left
            TbMyRig.Font = Fnt10
            TbMyRig.Width = TbXmtrCity.Width
            TbMyRig.Height = RowHt
            LabMyAntenna.Top = LabMyRig.Top
            LabMyAntenna.Left = w21
            LabMyAntenna.Font = Fnt10
            LabMyAntenna.Width = Col21
            LabMyAntenna.Height = RowHt
            TbMyAntenna.Top = LabMyAntenna.Top
            TbMyAntenna.Left = w22
            TbMyAntenna.Font = Fnt10
            TbMyAntenna.Width = Col22
            TbMyAntenna.Height = RowHt
            LabMyLocation.Top = LabMyRig.Top + LabMyRig.Height + FormRowSpace
            LabMyLocation.Left = LabXmtrCity.Left
            LabMyLocation.Font = Fnt10
            LabMyLocation.Width = LabXmtrCity.Width
            LabMyLocation.Height = RowHt
            TbMyLocation.Top = LabMyLocation.Top
            TbMyLocation.Left = TbXmtrCity.Left
            TbMyLocation.Font = Fnt10
            TbMyLocation.Width = TbXmtrCity.Width
            TbMyLocation.Height = RowHt

            LabMyXmtrPower.Top = LabMyLocation.Top
            LabMyXmtrPower.Left = w21
            LabMyXmtrPower.Font = Fnt10
            LabMyXmtrPower.Width = Col21
            LabMyXmtrPower.Height = RowHt
            ' CheckBoxMyQrp is right-aligned at Col1 first, so TbMyXmtrPower can fill from w22 to
            ' four column gaps short of it.
            CheckBoxMyQrp.Font = Fnt10
            CheckBoxMyQrp.Top = LabMyLocation.Top + 2          '        "
            CheckBoxMyQrp.Width = CheckBoxMyQrp.Width * ScrWidRatio
            CheckBoxMyQrp.Left = Col1 - CheckBoxMyQrp.Width
            CheckBoxMyQrp.Height = RowHt
            TbMyXmtrPower.Top = LabMyLocation.Top
            TbMyXmtrPower.Left = w22
            TbMyXmtrPower.Font = Fnt10
            Pnl1Wid = CheckBoxMyQrp.Left - 4 * FormColSpace
            TbMyXmtrPower.Width = Pnl1Wid - TbMyXmtrPower.Left
            TbMyXmtrPower.Height = RowHt

            LabBlkLn4.Top = LabMyLocation.Top + LabMyLocation.Height + 2 * FormRowSpace
            LabBlkLn4.Left = LabBlkLn1.Left
            LabBlkLn4.Width = LabBlkLn1.Width
            LabBlkLn4.Height = LabBlkLn1.Height

            ' The home section reuses the first column pair and the second pair at w21 and w22.
            LabHome.Top = LabBlkLn4.Top + LabBlkLn4.Height + 2 * FormRowSpace
            LabHome.Left = LabBlkLn4.Left
            LabHome.Font = Fnt10
            LabHome.Width = LabBlkLn4.Width
            LabHome.Height = RowHt
            LabAddress.Top = LabHome.Top + LabHome.Height + FormRowSpace
            LabAddress.Left = LabXmtrCity.Left
            LabAddress.Font = Fnt10
            LabAddress.Width = LabXmtrCity.Width
            LabAddress.Height = RowHt
            TbAddress.Top = LabAddress.Top
            TbAddress.Left = TbXmtrCity.Left
            TbAddress.Font = Fnt10
            TbAddress.Width = TbXmtrCity.Width
            TbAddress.Height = RowHt

            LabHomeCity.Top = LabAddress.Top + LabAddress.Height + FormRowSpace
            LabHomeCity.Left = LabXmtrCity.Left
            LabHomeCity.Font = Fnt10
            LabHomeCity.Width = LabXmtrCity.Width
            LabHomeCity.Height = RowHt
            TbHomeCity.Top = LabHomeCity.Top
            TbHomeCity.Left = TbXmtrCity.Left
            TbHomeCity.Font = Fnt10
            TbHomeCity.Width = TbXmtrCity.Width
            TbHomeCity.Height = RowHt
            LabHomeCounty.Top = LabHomeCity.Top
            LabHomeCounty.Left = w21
            LabHomeCounty.Font = Fnt10
            LabHomeCounty.Width = Col21
            LabHomeCounty.Height = RowHt
            TbHomeCounty.Top = LabHomeCounty.Top
            TbHomeCounty.Left = w22
            TbHomeCounty.Font = Fnt10
            TbHomeCounty.Width = Col22
            TbHomeCounty.Height = RowHt

            LabHomeState.Top = LabHomeCity.Top + LabHomeCity.Height + FormRowSpace
            LabHomeState.Left = LabXmtrCity.Left
            LabHomeState.Font = Fnt10
            LabHomeState.Width = LabXmtrCity.Width
            LabHomeState.Height = RowHt
            ComboHomeState.Top = LabHomeState.Top
            ComboHomeState.Left = TbXmtrCity.Left
            ComboHomeState.Font = Fnt10
            ComboHomeState.Width = TbXmtrCity.Width
            ComboHomeState.Height = RowHt
            LabZip.Top = LabHomeState.Top
            LabZip.Left = w21
            LabZip.Font = Fnt10
            LabZip.Width = Col21
            LabZip.Height = RowHt
            TbZip.Top = LabZip.Top
            TbZip.Left = w22
            TbZip.Font = Fnt10
            TbZip.Width = Col22
            TbZip.Height = RowHt

            LabHomeCountry.Top = LabHomeState.Top + LabHomeState.Height + FormRowSpace
            LabHomeCountry.Left = LabXmtrCity.Left
            LabHomeCountry.Font = Fnt10
            LabHomeCountry.Width = LabXmtrCity.Width
            LabHomeCountry.Height = RowHt
            ComboHomeCountry.Top = LabHomeCountry.Top
            ComboHomeCountry.Left = TbXmtrCity.Left
            ComboHomeCountry.Font = Fnt10
            ' The home country combo stretches to Col1 like the transmitter country combo.
            ComboHomeCountry.Width = Col1 - ComboHomeCountry.Left
            ComboHomeCountry.Height = RowHt

            ' The last separator closes the layout; nothing here feeds back into the panel height
            ' computed at the top.
            LabBlkLn5.Top = LabHomeCountry.Top + LabHomeCountry.Height + 2 * FormRowSpace
            LabBlkLn5.Left = LabBlkLn1.Left
            LabBlkLn5.Width = LabBlkLn1.Width
            LabBlkLn5.Height = LabBlkLn1.Height

        Catch ex As Exception
            ' An exception stops the layout part way, so controls already handled keep their new
            ' bounds and later ones keep their earlier ones; the message combines a label naming
            ' this method with the exception text before CommonErrorAbortRoutine is called.
            Dim Msg As String = ex.Message.ToString
            MessageBoxText = "FormDet  ..  ReSize-The-Form" & vbCrLf & vbCrLf & Msg
            CommonErrorAbortRoutine()
        End Try

    End Sub

#End Region

End Class
