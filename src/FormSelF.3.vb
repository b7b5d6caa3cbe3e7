' Lays out the field-selection form: it sizes and places the form, a list view, a hint label and
' section labels, three buttons and a grid of field check boxes, using shared screen ratios and
' spacing values. One font size, chosen from the screen ratios, goes to every text control. The
' heights read back from the hint label and the first check box then become the row heights.
' Controls are placed top to bottom, each row's Top taken from the row above and most Left values
' copied from controls placed earlier, so the statements depend on their order. The caller string
' FormSelFldsCalledBy changes the list and panel heights and, in one mode, hides the print button,
' and Option Compare Text makes those string tests case-insensitive.
Option Compare Text
Option Explicit On
Imports System.Data.OleDb
Imports System.Drawing.Rectangle

Partial Public Class FormSelF
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' This is the single routine for sizing and placing this form's controls, run at start-up and
    ''' on each re-size as its own header says. It reads the shared values FormTop, FormLeft,
    ''' FormWidth, FormHeight, ScrWidRatio, ScrHtRatio, FormRowSpace, FormColSpace and
    ''' FormSelFldsCalledBy, and changes none of them. An exception anywhere stops the remaining
    ''' placement and goes to the Catch block.
    ''' </summary>
    Private Sub ReSizeTheForm()
        '=============================================
        ' --- Re-Set the form and ALL of it's Object
        '        Sizes and locations
        ' --- Used at start-up, with every form re-size
        ' --- NO object 'size' code should be done anywhere else
        '=============================================

        Try
            ' The form's bounds come straight from the shared Form values, so Me.Width is already
            ' final when the panel width is worked out from it below.
            Me.Top = FormTop
            Me.Left = FormLeft
            Me.Width = FormWidth
            Me.Height = FormHeight

            Dim MyNewFont As Font
            ' The ! suffix makes this a Single. 12 is the size used unless both screen ratios pass
            ' a threshold.
            Dim MyFontSize! = 12

            ' Both ratios must exceed the threshold, so the smaller ratio decides, and the 1.33
            ' test runs second and overrides. Example: ScrWidRatio 1.25 with ScrHtRatio 1.40 gives
            ' 14, because the width ratio passes 1.16 but not 1.33; ratios of 1.5 and 1.5 end at
            ' 16.
            If ScrWidRatio > 1.16 And ScrHtRatio > 1.16 Then MyFontSize = 14
            If ScrWidRatio > 1.33 And ScrHtRatio > 1.33 Then MyFontSize = 16

            ' Only the size changes, since name, style and unit are copied from LabHint's current
            ' font. This one Font object is then assigned to every text control below.
            MyNewFont = New Font(LabHint.Font.Name,
                                     MyFontSize, LabHint.Font.Style, LabHint.Font.Unit)
            LabHint.Font = MyNewFont
            ChkBoxCall.Font = MyNewFont
            ' Heights are read after LabHint and ChkBoxCall get the new font, so the row units
            ' follow the font as applied. LabHeight becomes the height of every label and button,
            ' and CbBoxRowHt the height of every check box.
            Dim CbBoxRowHt, LabHeight As Integer
            LabHeight = LabHint.Height
            CbBoxRowHt = ChkBoxCall.Height

            ' The panel offsets scale with the screen. CInt rounds half to even, so 6 * 1.25 = 7.5
            ' gives 8.
            Panel1.Top = CInt(6 * ScrHtRatio)
            Panel1.Left = CInt(6 * ScrWidRatio)
            ' The width leaves the panel's left offset on both sides plus a further 28 pixels.
            Dim PanelWid As Integer = Me.Width - (2 * Panel1.Left) - 28
            Panel1.Width = PanelWid
            ' The height matches the content stacked below: 22 check-box rows (the number of
            ' check-box rows laid out below) and six label-height items (the hint, four section
            ' labels and the button row). It adds 36 row spacings and a screen-scaled 107 on top.
            ' Example: CbBoxRowHt 20, LabHeight 24, FormRowSpace 2 and ScrHtRatio 1 give 440 + 144
            ' + 72 + 107 = 763. Adding or removing a row of controls means changing this formula
            ' with it.
            Panel1.Height = (22 * CbBoxRowHt) + (6 * LabHeight) + (36 * FormRowSpace) + CInt(107 * ScrHtRatio)

            ' These two caller modes get extra panel height equal to the list view height set a
            ' few lines later, 9 or 4 label heights. In other modes the list view keeps its
            ' current height and no extra is added.
            If FormSelFldsCalledBy = "Other-Disp-Log" Then Panel1.Height += (9 * LabHeight)
            If FormSelFldsCalledBy = "Setup-FormMm-Log-Columns" Then Panel1.Height += (4 * LabHeight)

            ' These locals hold the panel values used below for the list view width and the
            ' right-aligned Exit button.
            Dim PanelLeft As Integer = Panel1.Left
            Dim PanelWidth As Integer = Panel1.Width
            ListViewLog.Top = Panel1.Top
            ListViewLog.Left = Panel1.Left
            ListViewLog.Font = MyNewFont
            ' Example: PanelWidth 900 and PanelLeft 8 give 892.
            ListViewLog.Width = PanelWidth - PanelLeft
            If FormSelFldsCalledBy = "Other-Disp-Log" Then ListViewLog.Height = 9 * LabHeight
            If FormSelFldsCalledBy = "Setup-FormMm-Log-Columns" Then ListViewLog.Height = 4 * LabHeight

            ' Everything under the list view is chained from its bottom edge, so a changed list
            ' height shifts the whole layout below it.
            LabHint.Top = ListViewLog.Top + ListViewLog.Height + (2 * FormRowSpace)
            LabHint.Left = ListViewLog.Left
            LabHint.Width = ListViewLog.Width
            LabHint.Height = LabHeight

            ' The button row sits two row spacings below the hint and takes the label height.
            ButtonDisp.Top = LabHint.Top + LabHint.Height + (2 * FormRowSpace)
            ButtonDisp.Left = LabHint.Left
            ButtonDisp.Font = MyNewFont
            ' The width is scaled from the control's current width, not from a fixed value. Every
            ' button and check box below repeats this pattern.
            ButtonDisp.Width = CInt(ButtonDisp.Width * ScrWidRatio)
            ButtonDisp.Height = LabHeight

            ButtonPrint.Top = ButtonDisp.Top
            ' ButtonPrint's Left uses ButtonDisp's already scaled width. Through ChkBoxUtcDt it
            ' later becomes the base of the second check-box column.
            ButtonPrint.Left = ButtonDisp.Left + ButtonDisp.Width + (22 * FormColSpace)
            ButtonPrint.Font = MyNewFont
            ButtonPrint.Width = CInt(ButtonPrint.Width * ScrWidRatio)
            ButtonPrint.Height = LabHeight

            ButtonExit.Font = MyNewFont
            ButtonExit.Top = ButtonDisp.Top
            ButtonExit.Width = CInt(ButtonExit.Width * ScrWidRatio)
            ' Exit is right-aligned against PanelWidth, so its width must be scaled before this
            ' subtraction.
            ButtonExit.Left = PanelWidth - ButtonExit.Width
            ButtonExit.Height = LabHeight

            ' The first check-box row sets the columns that later rows copy. Column one is at
            ' LabHint.Left + 10 and column two is two pixels right of ButtonPrint. Columns three
            ' to five each follow the previous box's scaled width plus a multiple of FormColSpace.
            ChkBoxCall.Top = ButtonDisp.Top + ButtonDisp.Height + (2 * FormRowSpace)
            ChkBoxCall.Left = LabHint.Left + 10
            ChkBoxCall.Font = MyNewFont
            ChkBoxCall.Width = CInt(ChkBoxCall.Width * ScrWidRatio)
            ChkBoxCall.Height = CbBoxRowHt

            ChkBoxUtcDt.Top = ChkBoxCall.Top
            ChkBoxUtcDt.Left = ButtonPrint.Left + 2
            ChkBoxUtcDt.Font = MyNewFont
            ChkBoxUtcDt.Width = CInt(ChkBoxUtcDt.Width * ScrWidRatio)
            ChkBoxUtcDt.Height = CbBoxRowHt

            ChkBoxUtcTime.Top = ChkBoxCall.Top
            ' Example: ChkBoxUtcDt.Left 300, scaled width 80 and FormColSpace 1 give 300 + 80 + 16
            ' = 396. The width used is the one just scaled, so this line must follow that
            ' assignment.
            ChkBoxUtcTime.Left = ChkBoxUtcDt.Left + ChkBoxUtcDt.Width + (16 * FormColSpace)
            ChkBoxUtcTime.Font = MyNewFont
            ChkBoxUtcTime.Width = CInt(ChkBoxUtcTime.Width * ScrWidRatio)
            ChkBoxUtcTime.Height = CbBoxRowHt

            ChkBoxLocDt.Top = ChkBoxCall.Top
            ChkBoxLocDt.Left = ChkBoxUtcTime.Left + ChkBoxUtcTime.Width + (16 * FormColSpace)
            ChkBoxLocDt.Font = MyNewFont
            ChkBoxLocDt.Width = CInt(ChkBoxLocDt.Width * ScrWidRatio)
            ChkBoxLocDt.Height = CbBoxRowHt

            ChkBoxLocTime.Top = ChkBoxCall.Top
            ChkBoxLocTime.Left = ChkBoxLocDt.Left + ChkBoxLocDt.Width + (14 * FormColSpace)
            ChkBoxLocTime.Font = MyNewFont
            ChkBoxLocTime.Width = CInt(ChkBoxLocTime.Width * ScrWidRatio)
            ChkBoxLocTime.Height = CbBoxRowHt

            ' Each later row moves down by the previous row's height plus one FormRowSpace. Boxes
            ' on the same row copy the row's first Top and reuse column Lefts from row one.
            ChkBoxFname.Top = ChkBoxCall.Top + ChkBoxCall.Height + FormRowSpace
            ChkBoxFname.Left = ChkBoxCall.Left
            ChkBoxFname.Font = MyNewFont
            ChkBoxFname.Width = CInt(ChkBoxFname.Width * ScrWidRatio)
            ChkBoxFname.Height = CbBoxRowHt

            ChkBoxLname.Top = ChkBoxFname.Top
            ChkBoxLname.Left = ChkBoxUtcDt.Left
            ChkBoxLname.Font = MyNewFont
            ChkBoxLname.Width = CInt(ChkBoxLname.Width * ScrWidRatio)
            ChkBoxLname.Height = CbBoxRowHt

            ChkBoxTr2m.Top = ChkBoxFname.Top
            ChkBoxTr2m.Left = ChkBoxUtcTime.Left
            ChkBoxTr2m.Font = MyNewFont
            ChkBoxTr2m.Width = CInt(ChkBoxTr2m.Width * ScrWidRatio)
            ChkBoxTr2m.Height = CbBoxRowHt

            ChkBoxMr2t.Top = ChkBoxFname.Top
            ChkBoxMr2t.Left = ChkBoxLocDt.Left
            ChkBoxMr2t.Font = MyNewFont
            ChkBoxMr2t.Width = CInt(ChkBoxMr2t.Width * ScrWidRatio)
            ChkBoxMr2t.Height = CbBoxRowHt

            ChkBoxCallPrfx.Top = ChkBoxFname.Top
            ChkBoxCallPrfx.Left = ChkBoxLocTime.Left
            ChkBoxCallPrfx.Font = MyNewFont
            ChkBoxCallPrfx.Width = CInt(ChkBoxCallPrfx.Width * ScrWidRatio)
            ChkBoxCallPrfx.Height = CbBoxRowHt

            ' The third row fills only the first three columns.
            ChkBoxLogName.Top = ChkBoxFname.Top + ChkBoxFname.Height + FormRowSpace
            ChkBoxLogName.Left = ChkBoxFname.Left
            ChkBoxLogName.Font = MyNewFont
            ChkBoxLogName.Width = CInt(ChkBoxLogName.Width * ScrWidRatio)
            ChkBoxLogName.Height = CbBoxRowHt

            ChkBoxNotes.Top = ChkBoxLogName.Top
            ChkBoxNotes.Left = ChkBoxLname.Left
            ChkBoxNotes.Font = MyNewFont
            ChkBoxNotes.Width = CInt(ChkBoxNotes.Width * ScrWidRatio)
            ChkBoxNotes.Height = CbBoxRowHt

            ChkBoxVanity.Top = ChkBoxLogName.Top
            ChkBoxVanity.Left = ChkBoxTr2m.Left
            ChkBoxVanity.Font = MyNewFont
            ChkBoxVanity.Width = CInt(ChkBoxVanity.Width * ScrWidRatio)
            ChkBoxVanity.Height = CbBoxRowHt

            ' Section labels span the hint's full width and sit two row spacings below the last
            ' row of the group above.
            LabXmtr.Top = ChkBoxLogName.Top + ChkBoxLogName.Height + (2 * FormRowSpace)
            LabXmtr.Left = LabHint.Left
            LabXmtr.Font = MyNewFont
            LabXmtr.Width = LabHint.Width
            LabXmtr.Height = LabHeight

            ' This group keeps columns one, four and five from the first row but sets its own
            ' second column, 54 column spacings past ChkBoxXcity's scaled width. Later rows in the
            ' group copy ChkBoxXcounty.Left for that column.
            ChkBoxXcity.Top = LabXmtr.Top + LabXmtr.Height + FormRowSpace
            ChkBoxXcity.Left = ChkBoxCall.Left
            ChkBoxXcity.Font = MyNewFont
            ChkBoxXcity.Width = CInt(ChkBoxXcity.Width * ScrWidRatio)
            ChkBoxXcity.Height = CbBoxRowHt

            ChkBoxXcounty.Top = ChkBoxXcity.Top
            ChkBoxXcounty.Left = ChkBoxXcity.Left + ChkBoxXcity.Width + (54 * FormColSpace)
            ChkBoxXcounty.Font = MyNewFont
            ChkBoxXcounty.Width = CInt(ChkBoxXcounty.Width * ScrWidRatio)
            ChkBoxXcounty.Height = CbBoxRowHt

            ChkBoxXstate.Top = ChkBoxXcity.Top
            ChkBoxXstate.Left = ChkBoxMr2t.Left
            ChkBoxXstate.Font = MyNewFont
            ChkBoxXstate.Width = CInt(ChkBoxXstate.Width * ScrWidRatio)
            ChkBoxXstate.Height = CbBoxRowHt

            ChkBoxXcountry.Top = ChkBoxXcity.Top
            ChkBoxXcountry.Left = ChkBoxCallPrfx.Left
            ChkBoxXcountry.Font = MyNewFont
            ChkBoxXcountry.Width = CInt(ChkBoxXcountry.Width * ScrWidRatio)
            ChkBoxXcountry.Height = CbBoxRowHt

            ChkBoxX3rdParty.Top = ChkBoxXcity.Top + ChkBoxXcity.Height + FormRowSpace
            ChkBoxX3rdParty.Left = ChkBoxXcity.Left
            ChkBoxX3rdParty.Font = MyNewFont
            ChkBoxX3rdParty.Width = CInt(ChkBoxX3rdParty.Width * ScrWidRatio)
            ChkBoxX3rdParty.Height = CbBoxRowHt

            ChkBoxXcontinent.Top = ChkBoxX3rdParty.Top
            ChkBoxXcontinent.Left = ChkBoxXcounty.Left
            ChkBoxXcontinent.Font = MyNewFont
            ChkBoxXcontinent.Width = CInt(ChkBoxXcontinent.Width * ScrWidRatio)
            ChkBoxXcontinent.Height = CbBoxRowHt

            ChkBoxXlat.Top = ChkBoxX3rdParty.Top
            ChkBoxXlat.Left = ChkBoxXstate.Left
            ChkBoxXlat.Font = MyNewFont
            ChkBoxXlat.Width = CInt(ChkBoxXlat.Width * ScrWidRatio)
            ChkBoxXlat.Height = CbBoxRowHt

            ChkBoxXlong.Top = ChkBoxX3rdParty.Top
            ChkBoxXlong.Left = ChkBoxXcountry.Left
            ChkBoxXlong.Font = MyNewFont
            ChkBoxXlong.Width = CInt(ChkBoxXlong.Width * ScrWidRatio)
            ChkBoxXlong.Height = CbBoxRowHt

            ChkBoxSota.Top = ChkBoxX3rdParty.Top + ChkBoxX3rdParty.Height + FormRowSpace
            ChkBoxSota.Left = ChkBoxXcity.Left
            ChkBoxSota.Font = MyNewFont
            ChkBoxSota.Width = CInt(ChkBoxSota.Width * ScrWidRatio)
            ChkBoxSota.Height = CbBoxRowHt

            ChkBoxXdist.Top = ChkBoxSota.Top
            ChkBoxXdist.Left = ChkBoxXcounty.Left
            ChkBoxXdist.Font = MyNewFont
            ChkBoxXdist.Width = CInt(ChkBoxXdist.Width * ScrWidRatio)
            ChkBoxXdist.Height = CbBoxRowHt

            ChkBoxXitu.Top = ChkBoxSota.Top
            ChkBoxXitu.Left = ChkBoxXstate.Left
            ChkBoxXitu.Font = MyNewFont
            ChkBoxXitu.Width = CInt(ChkBoxXitu.Width * ScrWidRatio)
            ChkBoxXitu.Height = CbBoxRowHt

            ChkBoxXcqwaz.Top = ChkBoxSota.Top
            ChkBoxXcqwaz.Left = ChkBoxXcountry.Left
            ChkBoxXcqwaz.Font = MyNewFont
            ChkBoxXcqwaz.Width = CInt(ChkBoxXcqwaz.Width * ScrWidRatio)
            ChkBoxXcqwaz.Height = CbBoxRowHt

            ChkBoxXtdT2utc.Top = ChkBoxSota.Top + ChkBoxSota.Height + FormRowSpace
            ChkBoxXtdT2utc.Left = ChkBoxXcity.Left
            ChkBoxXtdT2utc.Font = MyNewFont
            ChkBoxXtdT2utc.Width = CInt(ChkBoxXtdT2utc.Width * ScrWidRatio)
            ChkBoxXtdT2utc.Height = CbBoxRowHt

            ChkBoxXtdT2m.Top = ChkBoxXtdT2utc.Top
            ChkBoxXtdT2m.Left = ChkBoxXcounty.Left
            ChkBoxXtdT2m.Font = MyNewFont
            ChkBoxXtdT2m.Width = CInt(ChkBoxXtdT2m.Width * ScrWidRatio)
            ChkBoxXtdT2m.Height = CbBoxRowHt

            ChkBoxXcap.Top = ChkBoxXtdT2utc.Top
            ChkBoxXcap.Left = ChkBoxXstate.Left
            ChkBoxXcap.Font = MyNewFont
            ChkBoxXcap.Width = CInt(ChkBoxXcap.Width * ScrWidRatio)
            ChkBoxXcap.Height = CbBoxRowHt

            ChkBoxXnumHams.Top = ChkBoxXtdT2utc.Top
            ChkBoxXnumHams.Left = ChkBoxXcqwaz.Left
            ChkBoxXnumHams.Font = MyNewFont
            ChkBoxXnumHams.Width = CInt(ChkBoxXnumHams.Width * ScrWidRatio)
            ChkBoxXnumHams.Height = CbBoxRowHt

            ' The columns here come from the row above, which copies ChkBoxXcity, ChkBoxXcounty
            ' and ChkBoxXstate, so every row of the group stays aligned. This row fills three
            ' columns.
            ChkBoxXgrid.Top = ChkBoxXtdT2utc.Top + ChkBoxXtdT2utc.Height + FormRowSpace
            ChkBoxXgrid.Left = ChkBoxXtdT2utc.Left
            ChkBoxXgrid.Font = MyNewFont
            ChkBoxXgrid.Width = CInt(ChkBoxXgrid.Width * ScrWidRatio)
            ChkBoxXgrid.Height = CbBoxRowHt

            ChkBoxXarrlSect.Top = ChkBoxXgrid.Top
            ChkBoxXarrlSect.Left = ChkBoxXtdT2m.Left
            ChkBoxXarrlSect.Font = MyNewFont
            ChkBoxXarrlSect.Width = CInt(ChkBoxXarrlSect.Width * ScrWidRatio)
            ChkBoxXarrlSect.Height = CbBoxRowHt

            ChkBoxXiota.Top = ChkBoxXgrid.Top
            ChkBoxXiota.Left = ChkBoxXcap.Left
            ChkBoxXiota.Font = MyNewFont
            ChkBoxXiota.Width = CInt(ChkBoxXiota.Width * ScrWidRatio)
            ChkBoxXiota.Height = CbBoxRowHt

            LabMisc.Top = ChkBoxXgrid.Top + ChkBoxXgrid.Height + FormRowSpace
            LabMisc.Left = LabHint.Left
            LabMisc.Font = MyNewFont
            LabMisc.Width = LabHint.Width
            LabMisc.Height = LabHeight

            ' This group has three columns. Column one is shared, column two sits 65 spacings
            ' after ChkBoxBand's width, and column three comes from ChkBoxXnumHams. That traces
            ' back through ChkBoxXcqwaz and ChkBoxXcountry to the fifth column of the first row.
            ChkBoxBand.Top = LabMisc.Top + LabMisc.Height + FormRowSpace
            ChkBoxBand.Left = ChkBoxCall.Left
            ChkBoxBand.Font = MyNewFont
            ChkBoxBand.Width = CInt(ChkBoxBand.Width * ScrWidRatio)
            ChkBoxBand.Height = CbBoxRowHt

            ChkBoxMode.Top = ChkBoxBand.Top
            ' ChkBoxMode.Left is the second-column anchor for the rest of this group.
            ChkBoxMode.Left = ChkBoxBand.Left + ChkBoxBand.Width + (65 * FormColSpace)
            ChkBoxMode.Font = MyNewFont
            ChkBoxMode.Width = CInt(ChkBoxMode.Width * ScrWidRatio)
            ChkBoxMode.Height = CbBoxRowHt

            ChkBoxFreq.Top = ChkBoxBand.Top
            ChkBoxFreq.Left = ChkBoxXnumHams.Left
            ChkBoxFreq.Font = MyNewFont
            ChkBoxFreq.Width = CInt(ChkBoxFreq.Width * ScrWidRatio)
            ChkBoxFreq.Height = CbBoxRowHt

            ChkBoxHowCont.Top = ChkBoxBand.Top + ChkBoxBand.Height + FormRowSpace
            ChkBoxHowCont.Left = ChkBoxBand.Left
            ChkBoxHowCont.Font = MyNewFont
            ChkBoxHowCont.Width = CInt(ChkBoxHowCont.Width * ScrWidRatio)
            ChkBoxHowCont.Height = CbBoxRowHt

            ChkBoxSatYn.Top = ChkBoxHowCont.Top
            ChkBoxSatYn.Left = ChkBoxMode.Left
            ChkBoxSatYn.Font = MyNewFont
            ChkBoxSatYn.Width = CInt(ChkBoxSatYn.Width * ScrWidRatio)
            ChkBoxSatYn.Height = CbBoxRowHt

            ChkBoxSatName.Top = ChkBoxHowCont.Top
            ChkBoxSatName.Left = ChkBoxFreq.Left
            ChkBoxSatName.Font = MyNewFont
            ChkBoxSatName.Width = CInt(ChkBoxSatName.Width * ScrWidRatio)
            ChkBoxSatName.Height = CbBoxRowHt

            ChkBoxmobileYn.Top = ChkBoxHowCont.Top + ChkBoxHowCont.Height + FormRowSpace
            ChkBoxmobileYn.Left = ChkBoxBand.Left
            ChkBoxmobileYn.Font = MyNewFont
            ChkBoxmobileYn.Width = CInt(ChkBoxmobileYn.Width * ScrWidRatio)
            ChkBoxmobileYn.Height = CbBoxRowHt

            ChkBoxEchoLinkYn.Top = ChkBoxmobileYn.Top
            ChkBoxEchoLinkYn.Left = ChkBoxMode.Left
            ChkBoxEchoLinkYn.Font = MyNewFont
            ChkBoxEchoLinkYn.Width = CInt(ChkBoxEchoLinkYn.Width * ScrWidRatio)
            ChkBoxEchoLinkYn.Height = CbBoxRowHt

            ChkBoxIrlpYn.Top = ChkBoxmobileYn.Top
            ChkBoxIrlpYn.Left = ChkBoxFreq.Left
            ChkBoxIrlpYn.Font = MyNewFont
            ChkBoxIrlpYn.Width = CInt(ChkBoxIrlpYn.Width * ScrWidRatio)
            ChkBoxIrlpYn.Height = CbBoxRowHt


            ' This row starts from ChkBoxIrlpYn, which shares its Top and Height with
            ' ChkBoxmobileYn, so the spacing matches the other rows.
            ChkBoxQslM.Top = ChkBoxIrlpYn.Top + ChkBoxIrlpYn.Height + FormRowSpace
            ChkBoxQslM.Left = ChkBoxBand.Left
            ChkBoxQslM.Font = MyNewFont
            ChkBoxQslM.Width = CInt(ChkBoxQslM.Width * ScrWidRatio)
            ChkBoxQslM.Height = CbBoxRowHt

            ChkBoxDtQslS.Top = ChkBoxQslM.Top
            ChkBoxDtQslS.Left = ChkBoxMode.Left
            ChkBoxDtQslS.Font = MyNewFont
            ChkBoxDtQslS.Width = CInt(ChkBoxDtQslS.Width * ScrWidRatio)
            ChkBoxDtQslS.Height = CbBoxRowHt

            ChkBoxQslSentYn.Top = ChkBoxQslM.Top
            ChkBoxQslSentYn.Left = ChkBoxFreq.Left
            ChkBoxQslSentYn.Font = MyNewFont
            ChkBoxQslSentYn.Width = CInt(ChkBoxQslSentYn.Width * ScrWidRatio)
            ChkBoxQslSentYn.Height = CbBoxRowHt

            ChkBoxQslRcvdYn.Top = ChkBoxQslM.Top + ChkBoxQslM.Height + FormRowSpace
            ChkBoxQslRcvdYn.Left = ChkBoxBand.Left
            ChkBoxQslRcvdYn.Font = MyNewFont
            ChkBoxQslRcvdYn.Width = CInt(ChkBoxQslRcvdYn.Width * ScrWidRatio)
            ChkBoxQslRcvdYn.Height = CbBoxRowHt

            ChkBoxQsoConfReqYn.Top = ChkBoxQslRcvdYn.Top
            ChkBoxQsoConfReqYn.Left = ChkBoxMode.Left
            ChkBoxQsoConfReqYn.Font = MyNewFont
            ChkBoxQsoConfReqYn.Width = CInt(ChkBoxQsoConfReqYn.Width * ScrWidRatio)
            ChkBoxQsoConfReqYn.Height = CbBoxRowHt

            ChkBoxQsoConfYn.Top = ChkBoxQslRcvdYn.Top
            ChkBoxQsoConfYn.Left = ChkBoxFreq.Left
            ChkBoxQsoConfYn.Font = MyNewFont
            ChkBoxQsoConfYn.Width = CInt(ChkBoxQsoConfYn.Width * ScrWidRatio)
            ChkBoxQsoConfYn.Height = CbBoxRowHt

            ChkBoxPrevCall.Top = ChkBoxQsoConfYn.Top + ChkBoxQsoConfYn.Height + FormRowSpace
            ChkBoxPrevCall.Left = ChkBoxBand.Left
            ChkBoxPrevCall.Font = MyNewFont
            ChkBoxPrevCall.Width = CInt(ChkBoxPrevCall.Width * ScrWidRatio)
            ChkBoxPrevCall.Height = CbBoxRowHt

            ChkBoxTypeStation.Top = ChkBoxPrevCall.Top
            ChkBoxTypeStation.Left = ChkBoxMode.Left
            ChkBoxTypeStation.Font = MyNewFont
            ChkBoxTypeStation.Width = CInt(ChkBoxTypeStation.Width * ScrWidRatio)
            ChkBoxTypeStation.Height = CbBoxRowHt

            ChkBoxClass.Top = ChkBoxPrevCall.Top
            ChkBoxClass.Left = ChkBoxFreq.Left
            ChkBoxClass.Font = MyNewFont
            ChkBoxClass.Width = CInt(ChkBoxClass.Width * ScrWidRatio)
            ChkBoxClass.Height = CbBoxRowHt

            ChkBoxClubTrustee.Top = ChkBoxPrevCall.Top + ChkBoxPrevCall.Height + FormRowSpace
            ChkBoxClubTrustee.Left = ChkBoxBand.Left
            ChkBoxClubTrustee.Font = MyNewFont
            ChkBoxClubTrustee.Width = CInt(ChkBoxClubTrustee.Width * ScrWidRatio)
            ChkBoxClubTrustee.Height = CbBoxRowHt


            ChkBoxTtNo.Top = ChkBoxClubTrustee.Top
            ChkBoxTtNo.Left = ChkBoxMode.Left
            ChkBoxTtNo.Font = MyNewFont
            ChkBoxTtNo.Width = CInt(ChkBoxTtNo.Width * ScrWidRatio)
            ChkBoxTtNo.Height = CbBoxRowHt

            ChkBoxFistNo.Top = ChkBoxClubTrustee.Top
            ChkBoxFistNo.Left = ChkBoxFreq.Left
            ChkBoxFistNo.Font = MyNewFont
            ChkBoxFistNo.Width = CInt(ChkBoxFistNo.Width * ScrWidRatio)
            ChkBoxFistNo.Height = CbBoxRowHt

            ChkBoxDtLic.Top = ChkBoxClubTrustee.Top + ChkBoxClubTrustee.Height + FormRowSpace
            ChkBoxDtLic.Left = ChkBoxBand.Left
            ChkBoxDtLic.Font = MyNewFont
            ChkBoxDtLic.Width = CInt(ChkBoxDtLic.Width * ScrWidRatio)
            ChkBoxDtLic.Height = CbBoxRowHt

            ChkBoxDtLicExp.Top = ChkBoxDtLic.Top
            ChkBoxDtLicExp.Left = ChkBoxMode.Left
            ChkBoxDtLicExp.Font = MyNewFont
            ChkBoxDtLicExp.Width = CInt(ChkBoxDtLicExp.Width * ScrWidRatio)
            ChkBoxDtLicExp.Height = CbBoxRowHt

            ChkBoxAge.Top = ChkBoxDtLic.Top
            ' The third column is taken from ChkBoxFistNo, which equals ChkBoxFreq.Left.
            ChkBoxAge.Left = ChkBoxFistNo.Left
            ChkBoxAge.Font = MyNewFont
            ChkBoxAge.Width = CInt(ChkBoxAge.Width * ScrWidRatio)
            ChkBoxAge.Height = CbBoxRowHt

            ChkBoxPh.Top = ChkBoxDtLic.Top + ChkBoxDtLic.Height + FormRowSpace
            ChkBoxPh.Left = ChkBoxDtLic.Left
            ChkBoxPh.Font = MyNewFont
            ChkBoxPh.Width = CInt(ChkBoxPh.Width * ScrWidRatio)
            ChkBoxPh.Height = CbBoxRowHt

            ChkBoxEmail.Top = ChkBoxPh.Top
            ChkBoxEmail.Left = ChkBoxDtLicExp.Left
            ChkBoxEmail.Font = MyNewFont
            ChkBoxEmail.Width = CInt(ChkBoxEmail.Width * ScrWidRatio)
            ChkBoxEmail.Height = CbBoxRowHt

            ChkBoxWebsite.Top = ChkBoxPh.Top
            ChkBoxWebsite.Left = ChkBoxAge.Left
            ChkBoxWebsite.Font = MyNewFont
            ChkBoxWebsite.Width = CInt(ChkBoxWebsite.Width * ScrWidRatio)
            ChkBoxWebsite.Height = CbBoxRowHt

            ChkBoxYlYn.Top = ChkBoxPh.Top + ChkBoxPh.Height + FormRowSpace
            ChkBoxYlYn.Left = ChkBoxPh.Left
            ChkBoxYlYn.Font = MyNewFont
            ChkBoxYlYn.Width = CInt(ChkBoxYlYn.Width * ScrWidRatio)
            ChkBoxYlYn.Height = CbBoxRowHt

            ChkBoxQrpYn.Top = ChkBoxYlYn.Top
            ChkBoxQrpYn.Left = ChkBoxEmail.Left
            ChkBoxQrpYn.Font = MyNewFont
            ChkBoxQrpYn.Width = CInt(ChkBoxQrpYn.Width * ScrWidRatio)
            ChkBoxQrpYn.Height = CbBoxRowHt

            ChkBoxQcwaNo.Top = ChkBoxYlYn.Top
            ChkBoxQcwaNo.Left = ChkBoxWebsite.Left
            ChkBoxQcwaNo.Font = MyNewFont
            ChkBoxQcwaNo.Width = CInt(ChkBoxQcwaNo.Width * ScrWidRatio)
            ChkBoxQcwaNo.Height = CbBoxRowHt

            LabStation.Top = ChkBoxYlYn.Top + ChkBoxYlYn.Height + FormRowSpace
            LabStation.Left = LabHint.Left
            LabStation.Font = MyNewFont
            LabStation.Width = LabHint.Width
            LabStation.Height = LabHeight

            ' In this group columns two and three are new, placed 40 and 25 spacings after the
            ' preceding scaled widths. The fourth column reuses the first row's fifth column via
            ' ChkBoxXcountry.
            ChkBoxMyRig.Top = LabStation.Top + LabStation.Height + FormRowSpace
            ChkBoxMyRig.Left = ChkBoxXcity.Left
            ChkBoxMyRig.Font = MyNewFont
            ChkBoxMyRig.Width = CInt(ChkBoxMyRig.Width * ScrWidRatio)
            ChkBoxMyRig.Height = CbBoxRowHt

            ChkBoxMyAnt.Top = ChkBoxMyRig.Top
            ChkBoxMyAnt.Left = ChkBoxMyRig.Left + ChkBoxMyRig.Width + (40 * FormColSpace)
            ChkBoxMyAnt.Font = MyNewFont
            ChkBoxMyAnt.Width = CInt(ChkBoxMyAnt.Width * ScrWidRatio)
            ChkBoxMyAnt.Height = CbBoxRowHt

            ChkBoxMyLoc.Top = ChkBoxMyRig.Top
            ChkBoxMyLoc.Left = ChkBoxMyAnt.Left + ChkBoxMyAnt.Width + (25 * FormColSpace)
            ChkBoxMyLoc.Font = MyNewFont
            ChkBoxMyLoc.Width = CInt(ChkBoxMyLoc.Width * ScrWidRatio)
            ChkBoxMyLoc.Height = CbBoxRowHt

            ChkBoxMyXmtrPower.Top = ChkBoxMyRig.Top
            ChkBoxMyXmtrPower.Left = ChkBoxXcountry.Left
            ChkBoxMyXmtrPower.Font = MyNewFont
            ChkBoxMyXmtrPower.Width = CInt(ChkBoxMyXmtrPower.Width * ScrWidRatio)
            ChkBoxMyXmtrPower.Height = CbBoxRowHt

            ChkBoxMyLat.Top = ChkBoxMyRig.Top + ChkBoxMyRig.Height + FormRowSpace
            ChkBoxMyLat.Left = ChkBoxMyRig.Left
            ChkBoxMyLat.Font = MyNewFont
            ChkBoxMyLat.Width = CInt(ChkBoxMyLat.Width * ScrWidRatio)
            ChkBoxMyLat.Height = CbBoxRowHt

            ChkBoxMyLong.Top = ChkBoxMyLat.Top
            ChkBoxMyLong.Left = ChkBoxMyAnt.Left
            ChkBoxMyLong.Font = MyNewFont
            ChkBoxMyLong.Width = CInt(ChkBoxMyLong.Width * ScrWidRatio)
            ChkBoxMyLong.Height = CbBoxRowHt

            ChkBoxTdMe2utc.Top = ChkBoxMyLat.Top
            ChkBoxTdMe2utc.Left = ChkBoxMyLoc.Left
            ChkBoxTdMe2utc.Font = MyNewFont
            ChkBoxTdMe2utc.Width = CInt(ChkBoxTdMe2utc.Width * ScrWidRatio)
            ChkBoxTdMe2utc.Height = CbBoxRowHt

            ChkBoxMyQrpYn.Top = ChkBoxMyLat.Top
            ChkBoxMyQrpYn.Left = ChkBoxMyXmtrPower.Left
            ChkBoxMyQrpYn.Font = MyNewFont
            ChkBoxMyQrpYn.Width = CInt(ChkBoxMyQrpYn.Width * ScrWidRatio)
            ChkBoxMyQrpYn.Height = CbBoxRowHt

            ' The Home label uses LabXmtr.Left, which equals LabHint.Left.
            LabHome.Top = ChkBoxMyLat.Top + ChkBoxMyLat.Height + FormRowSpace
            LabHome.Left = LabXmtr.Left
            LabHome.Font = MyNewFont
            LabHome.Width = LabHint.Width
            LabHome.Height = LabHeight

            ' Home rows reuse the station group's columns. City goes under ChkBoxMyLong
            ' (ChkBoxMyAnt's column), county under ChkBoxTdMe2utc (ChkBoxMyLoc's column), and
            ' state under ChkBoxMyXmtrPower.
            ChkBoxHstreet.Top = LabHome.Top + LabHome.Height + FormRowSpace
            ChkBoxHstreet.Left = ChkBoxCall.Left
            ChkBoxHstreet.Font = MyNewFont
            ChkBoxHstreet.Width = CInt(ChkBoxHstreet.Width * ScrWidRatio)
            ChkBoxHstreet.Height = CbBoxRowHt

            ChkBoxHcity.Top = ChkBoxHstreet.Top
            ChkBoxHcity.Left = ChkBoxMyLong.Left
            ChkBoxHcity.Font = MyNewFont
            ChkBoxHcity.Width = CInt(ChkBoxHcity.Width * ScrWidRatio)
            ChkBoxHcity.Height = CbBoxRowHt

            ChkBoxHcounty.Top = ChkBoxHstreet.Top
            ChkBoxHcounty.Left = ChkBoxTdMe2utc.Left
            ChkBoxHcounty.Font = MyNewFont
            ChkBoxHcounty.Width = CInt(ChkBoxHcounty.Width * ScrWidRatio)
            ChkBoxHcounty.Height = CbBoxRowHt

            ChkBoxHstate.Top = ChkBoxHstreet.Top
            ChkBoxHstate.Left = ChkBoxMyXmtrPower.Left
            ChkBoxHstate.Font = MyNewFont
            ChkBoxHstate.Width = CInt(ChkBoxHstate.Width * ScrWidRatio)
            ChkBoxHstate.Height = CbBoxRowHt

            ChkBoxHzip.Top = ChkBoxHstreet.Top + ChkBoxHstreet.Height + FormRowSpace
            ChkBoxHzip.Left = ChkBoxCall.Left
            ChkBoxHzip.Font = MyNewFont
            ChkBoxHzip.Width = CInt(ChkBoxHzip.Width * ScrWidRatio)
            ChkBoxHzip.Height = CbBoxRowHt

            ChkBoxHcountry.Top = ChkBoxHzip.Top
            ChkBoxHcountry.Left = ChkBoxHcity.Left
            ChkBoxHcountry.Font = MyNewFont
            ChkBoxHcountry.Width = CInt(ChkBoxHcountry.Width * ScrWidRatio)
            ChkBoxHcountry.Height = CbBoxRowHt

            ' This picture box shares the print button's Top and starts two pixels inside its
            ' right edge. It is hidden every time the layout runs.
            PbNoFocus.Top = ButtonPrint.Top
            PbNoFocus.Left = ButtonPrint.Left + ButtonPrint.Width - 2
            PbNoFocus.Visible = False

            ' This is the bottom line, set below the last row. Its height is scaled from its
            ' current value, in the same way as the widths above.
            LabBlkLn.Top = ChkBoxHzip.Top + ChkBoxHzip.Height + (2 * FormRowSpace)
            LabBlkLn.Left = LabXmtr.Left
            LabBlkLn.Width = LabHint.Width
            LabBlkLn.Height = CInt(LabBlkLn.Height * ScrHtRatio)

            ' Only this caller mode hides the print button. The method never sets it visible
            ' again, so other modes keep whatever visibility it already has.
            If FormSelFldsCalledBy = "Setup-FormMm-Log-Columns" Then
                ButtonPrint.Visible = False
            End If

        Catch ex As Exception
            ' The message puts the form and routine name ahead of the exception text in the shared
            ' MessageBoxText, and CommonErrorAbortRoutine is then called. Controls after the
            ' failing statement keep their previous size and position.
            MessageBoxText = "FormSelF  ..  ReSize-The-Form" & vbCrLf & vbCrLf & ex.Message.ToString
            CommonErrorAbortRoutine()
        End Try

    End Sub
End Class
