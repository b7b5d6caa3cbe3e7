' Lets the user tick which log fields to show, either for a log display or print, or as the
' columns of the main-screen log table, and keeps that choice within a per-purpose limit. On load,
' the form closes the form that opened it, titles itself according to ModSubs.FormSelFldsCalledBy,
' empties the list view and calls InitializeCheckBoxes. After that, every checkbox change runs one
' shared handler. It recounts the ticks into NumCbChked, rejects a tick that goes over the limit,
' and clears any log already shown so the display must be rebuilt. Option Compare Text makes the
' FormSelFldsCalledBy comparisons ignore letter case.
Option Compare Text

Partial Public Class FormSelF
    Inherits Form


    ''' <summary>
    ''' One handler serves every field checkbox, so it never relies on which box changed to get the
    ''' count. It recounts all boxes each time, which keeps NumCbChked correct whether a box was
    ''' ticked or unticked. The sender is used only to undo a tick that breaks the limit. A box
    ''' added to the form needs a Handles entry, an If in the counting block and an If in the reset
    ''' block, or it will be missed by one of the three.
    ''' </summary>
    Private Sub ChkBoxAge_CheckedChanged(sender As Object, e As EventArgs) _
    Handles ChkBoxCall.CheckedChanged, ChkBoxUtcDt.CheckedChanged, ChkBoxUtcTime.CheckedChanged, _
        ChkBoxLocDt.CheckedChanged, ChkBoxLocTime.CheckedChanged, ChkBoxHzip.CheckedChanged, _
        ChkBoxHcounty.CheckedChanged, ChkBoxHcity.CheckedChanged, ChkBoxHstate.CheckedChanged, _
        ChkBoxHstreet.CheckedChanged, ChkBoxPh.CheckedChanged, ChkBoxEmail.CheckedChanged, _
        ChkBoxLname.CheckedChanged, ChkBoxAge.CheckedChanged, ChkBoxFname.CheckedChanged, _
        ChkBoxMr2t.CheckedChanged, ChkBoxTr2m.CheckedChanged, ChkBoxNotes.CheckedChanged, _
        ChkBoxXcontinent.CheckedChanged, ChkBoxXcounty.CheckedChanged, ChkBoxXcity.CheckedChanged, _
        ChkBoxXstate.CheckedChanged, ChkBoxXcountry.CheckedChanged, ChkBoxX3rdParty.CheckedChanged, _
        ChkBoxXlong.CheckedChanged, ChkBoxXlat.CheckedChanged, ChkBoxSota.CheckedChanged, _
        ChkBoxXdist.CheckedChanged, ChkBoxXcqwaz.CheckedChanged, ChkBoxXitu.CheckedChanged, _
        ChkBoxXtdT2utc.CheckedChanged, ChkBoxXtdT2m.CheckedChanged, ChkBoxXarrlSect.CheckedChanged, _
        ChkBoxXiota.CheckedChanged, ChkBoxXcap.CheckedChanged, ChkBoxXnumHams.CheckedChanged, _
        ChkBoxXgrid.CheckedChanged, ChkBoxYlYn.CheckedChanged, ChkBoxIrlpYn.CheckedChanged, _
        ChkBoxEchoLinkYn.CheckedChanged, ChkBoxmobileYn.CheckedChanged, ChkBoxSatName.CheckedChanged, _
        ChkBoxHowCont.CheckedChanged, ChkBoxSatYn.CheckedChanged, ChkBoxMode.CheckedChanged, _
        ChkBoxFreq.CheckedChanged, ChkBoxBand.CheckedChanged, ChkBoxTypeStation.CheckedChanged, _
        ChkBoxPrevCall.CheckedChanged, ChkBoxClass.CheckedChanged, ChkBoxQsoConfYn.CheckedChanged, _
        ChkBoxQslRcvdYn.CheckedChanged, ChkBoxQsoConfReqYn.CheckedChanged, ChkBoxDtQslS.CheckedChanged, _
        ChkBoxQslSentYn.CheckedChanged, ChkBoxQslM.CheckedChanged, ChkBoxFistNo.CheckedChanged, _
        ChkBoxClubTrustee.CheckedChanged, ChkBoxTtNo.CheckedChanged, ChkBoxWebsite.CheckedChanged, _
        ChkBoxDtLicExp.CheckedChanged, ChkBoxDtLic.CheckedChanged, ChkBoxQrpYn.CheckedChanged, _
        ChkBoxHcountry.CheckedChanged, ChkBoxTdMe2utc.CheckedChanged, ChkBoxMyLong.CheckedChanged, _
        ChkBoxMyXmtrPower.CheckedChanged, ChkBoxMyLat.CheckedChanged, ChkBoxMyAnt.CheckedChanged, _
        ChkBoxMyLoc.CheckedChanged, ChkBoxMyRig.CheckedChanged, ChkBoxMyQrpYn.CheckedChanged, _
        ChkBoxLogName.CheckedChanged, ChkBoxVanity.CheckedChanged, ChkBoxQcwaNo.CheckedChanged, _
        ChkBoxCallPrfx.CheckedChanged
        ' Any exception is reported through ModSubs.CommonErrorAbortRoutine in the Catch below
        ' instead of escaping the event.
        Try

            ' The count starts at 1, not 0, so NumCbChked is always one more than the number of
            ' ticked boxes. For example, 3 ticked boxes give 4. Every threshold below is offset by
            ' one to match this.
            NumCbChked = 1  ' NumbrCheckBoxesCheecked; will be 1 or greater for at least 1 checkbox being checked or more being checked

            ' This group counts the contact's call, UTC and local date and time, name and general
            ' log fields. The order of the groups has no effect on the total.
            If ChkBoxCall.Checked Then
                NumCbChked += 1
            End If
            If ChkBoxUtcDt.Checked Then
                NumCbChked += 1
            End If
            If ChkBoxUtcTime.Checked Then
                NumCbChked += 1
            End If
            If ChkBoxLocDt.Checked Then
                NumCbChked += 1
            End If
            If ChkBoxLocTime.Checked Then
                NumCbChked += 1
            End If
            If ChkBoxFname.Checked Then
                NumCbChked += 1
            End If
            If ChkBoxLname.Checked Then
                NumCbChked += 1
            End If
            If ChkBoxTr2m.Checked Then
                NumCbChked += 1
            End If
            If ChkBoxMr2t.Checked Then
                NumCbChked += 1
            End If
            If ChkBoxCallPrfx.Checked Then
                NumCbChked += 1
            End If
            If ChkBoxLogName.Checked Then
                NumCbChked += 1
            End If
            If ChkBoxNotes.Checked Then
                NumCbChked += 1
            End If
            If ChkBoxVanity.Checked Then
                NumCbChked += 1
            End If

            ' This group counts the contact-location fields whose checkbox names begin with X,
            ' plus ChkBoxSota.
            If ChkBoxXcity.Checked Then
                NumCbChked += 1
            End If
            If ChkBoxXcounty.Checked Then
                NumCbChked += 1
            End If
            If ChkBoxXstate.Checked Then
                NumCbChked += 1
            End If
            If ChkBoxXcountry.Checked Then
                NumCbChked += 1
            End If
            If ChkBoxX3rdParty.Checked Then
                NumCbChked += 1
            End If
            If ChkBoxXcontinent.Checked Then
                NumCbChked += 1
            End If
            If ChkBoxXlat.Checked Then
                NumCbChked += 1
            End If
            If ChkBoxXlong.Checked Then
                NumCbChked += 1
            End If
            If ChkBoxSota.Checked Then
                NumCbChked += 1
            End If
            If ChkBoxXdist.Checked Then
                NumCbChked += 1
            End If
            If ChkBoxXitu.Checked Then
                NumCbChked += 1
            End If
            If ChkBoxXcqwaz.Checked Then
                NumCbChked += 1
            End If
            If ChkBoxXtdT2utc.Checked Then
                NumCbChked += 1
            End If
            If ChkBoxXtdT2m.Checked Then
                NumCbChked += 1
            End If
            If ChkBoxXcap.Checked Then
                NumCbChked += 1
            End If
            If ChkBoxXnumHams.Checked Then
                NumCbChked += 1
            End If
            If ChkBoxXgrid.Checked Then
                NumCbChked += 1
            End If
            If ChkBoxXarrlSect.Checked Then
                NumCbChked += 1
            End If
            If ChkBoxXiota.Checked Then
                NumCbChked += 1
            End If

            ' This group counts the band, mode, frequency, contact-method, satellite and QSL or
            ' confirmation fields.
            If ChkBoxBand.Checked Then
                NumCbChked += 1
            End If
            If ChkBoxMode.Checked Then
                NumCbChked += 1
            End If
            If ChkBoxFreq.Checked Then
                NumCbChked += 1
            End If
            If ChkBoxHowCont.Checked Then
                NumCbChked += 1
            End If
            If ChkBoxSatYn.Checked Then
                NumCbChked += 1
            End If
            If ChkBoxSatName.Checked Then
                NumCbChked += 1
            End If
            If ChkBoxmobileYn.Checked Then
                NumCbChked += 1
            End If
            If ChkBoxEchoLinkYn.Checked Then
                NumCbChked += 1
            End If
            If ChkBoxIrlpYn.Checked Then
                NumCbChked += 1
            End If
            If ChkBoxQslM.Checked Then
                NumCbChked += 1
            End If
            If ChkBoxDtQslS.Checked Then
                NumCbChked += 1
            End If
            If ChkBoxQslSentYn.Checked Then
                NumCbChked += 1
            End If
            If ChkBoxQslRcvdYn.Checked Then
                NumCbChked += 1
            End If
            If ChkBoxQsoConfReqYn.Checked Then
                NumCbChked += 1
            End If
            If ChkBoxQsoConfYn.Checked Then
                NumCbChked += 1
            End If
            If ChkBoxPrevCall.Checked Then
                NumCbChked += 1
            End If

            ' This group counts the station, licence and personal-contact fields of the other
            ' operator.
            If ChkBoxTypeStation.Checked Then
                NumCbChked += 1
            End If
            If ChkBoxClass.Checked Then
                NumCbChked += 1
            End If
            If ChkBoxClubTrustee.Checked Then
                NumCbChked += 1
            End If
            If ChkBoxTtNo.Checked Then
                NumCbChked += 1
            End If
            If ChkBoxFistNo.Checked Then
                NumCbChked += 1
            End If
            If ChkBoxDtLic.Checked Then
                NumCbChked += 1
            End If
            If ChkBoxDtLicExp.Checked Then
                NumCbChked += 1
            End If
            If ChkBoxAge.Checked Then
                NumCbChked += 1
            End If
            If ChkBoxPh.Checked Then
                NumCbChked += 1
            End If
            If ChkBoxEmail.Checked Then
                NumCbChked += 1
            End If
            If ChkBoxWebsite.Checked Then
                NumCbChked += 1
            End If
            If ChkBoxYlYn.Checked Then
                NumCbChked += 1
            End If
            If ChkBoxQrpYn.Checked Then
                NumCbChked += 1
            End If

            ' This group counts the ChkBoxQcwaNo field and the operator's own station fields
            ' (ChkBoxMy… and ChkBoxTdMe2utc).
            If ChkBoxQcwaNo.Checked Then
                NumCbChked += 1
            End If
            If ChkBoxMyRig.Checked Then
                NumCbChked += 1
            End If
            If ChkBoxMyAnt.Checked Then
                NumCbChked += 1
            End If
            If ChkBoxMyLoc.Checked Then
                NumCbChked += 1
            End If
            If ChkBoxMyXmtrPower.Checked Then
                NumCbChked += 1
            End If
            If ChkBoxMyLat.Checked Then
                NumCbChked += 1
            End If
            If ChkBoxMyLong.Checked Then
                NumCbChked += 1
            End If
            If ChkBoxTdMe2utc.Checked Then
                NumCbChked += 1
            End If
            If ChkBoxMyQrpYn.Checked Then
                NumCbChked += 1
            End If

            ' This group counts the address fields, the ChkBoxH… boxes.
            If ChkBoxHstreet.Checked Then
                NumCbChked += 1
            End If
            If ChkBoxHcity.Checked Then
                NumCbChked += 1
            End If
            If ChkBoxHcounty.Checked Then
                NumCbChked += 1
            End If
            If ChkBoxHstate.Checked Then
                NumCbChked += 1
            End If
            If ChkBoxHzip.Checked Then
                NumCbChked += 1
            End If
            If ChkBoxHcountry.Checked Then
                NumCbChked += 1
            End If

            ' The count is still brought up to date while the form loads, but no limit is checked
            ' and nothing is reset here. Boxes ticked by InitializeCheckBoxes therefore cannot pop
            ' up warnings or clear the list view.
            If InitializingTheForm Then  ' True at the start of this form load
                Return
            End If

            ' The two callers have separate limits. The flag lets one shared block show the
            ' warning and undo the tick for either case.
            Dim DisplayTooManyMessage As Boolean = False
            Dim MessageText = ""

            ' For the log display, the limit is 40 ticked boxes. Because of the +1 offset, 41
            ' ticks give NumCbChked = 42, which is greater than 41 and triggers the warning; 40
            ' ticks give 41, which is allowed.
            If ModSubs.FormSelFldsCalledBy = "Other-Disp-Log" And NumCbChked > 41 Then
                MessageText = "Errors can occur if you check more than 40 boxes."
                DisplayTooManyMessage = True
            End If

            ' For the main-screen log table, the limit is 20 ticked boxes. Twenty ticks give
            ' NumCbChked = 21, which passes; a 21st tick makes 22, which is greater than 21 and is
            ' refused.
            If ModSubs.FormSelFldsCalledBy = "Setup-FormMm-Log-Columns" And NumCbChked > 21 Then
                MessageText = "Only 20 columns are allowed on the (main-screen) Log table."
                DisplayTooManyMessage = True
            End If

            ' The warning is shown first. Then only the box that raised this event is unticked, so
            ' the boxes ticked earlier are kept.
            If DisplayTooManyMessage = True Then
                ' The message text is not one of the arguments of the dialog call, so it is placed
                ' in the shared ModSubs.MessageBoxText before that call.
                ModSubs.MessageBoxText = MessageText
                ModSubs.MessageBoxTitleBar = "  Too many columns are selected."
                ' Focus is moved off the checkbox before the dialog opens.
                PbNoFocus.Select()
                ModSubs.DispWarningOrNoteDialogBox("h", "N", "W", ModSubs.MessageBoxTitleBar, False, False, "ok")
                ' Re-set this checkbox
                If sender.Equals(ChkBoxCall) Then
                    ' Each test below compares the sender with one box, and at most one of them
                    ' can match. Setting CheckState to Unchecked changes Checked, which raises
                    ' CheckedChanged again. That nested call recounts, now within the limit, and
                    ' updates ButtonDisp and the list view for the reduced selection.
                    ChkBoxCall.CheckState = CheckState.Unchecked
                End If
                If sender.Equals(ChkBoxUtcDt) Then
                    ChkBoxUtcDt.CheckState = CheckState.Unchecked
                End If
                If sender.Equals(ChkBoxUtcTime) Then
                    ChkBoxUtcTime.CheckState = CheckState.Unchecked
                End If
                If sender.Equals(ChkBoxLocDt) Then
                    ChkBoxLocDt.CheckState = CheckState.Unchecked
                End If
                If sender.Equals(ChkBoxLocTime) Then
                    ChkBoxLocTime.CheckState = CheckState.Unchecked
                End If
                If sender.Equals(ChkBoxFname) Then
                    ChkBoxFname.CheckState = CheckState.Unchecked
                End If
                If sender.Equals(ChkBoxLname) Then
                    ChkBoxLname.CheckState = CheckState.Unchecked
                End If
                If sender.Equals(ChkBoxTr2m) Then
                    ChkBoxTr2m.CheckState = CheckState.Unchecked
                End If
                If sender.Equals(ChkBoxMr2t) Then
                    ChkBoxMr2t.CheckState = CheckState.Unchecked
                End If
                If sender.Equals(ChkBoxCallPrfx) Then
                    ChkBoxCallPrfx.CheckState = CheckState.Unchecked
                End If
                If sender.Equals(ChkBoxLogName) Then
                    ChkBoxLogName.CheckState = CheckState.Unchecked
                End If
                If sender.Equals(ChkBoxNotes) Then
                    ChkBoxNotes.CheckState = CheckState.Unchecked
                End If
                If sender.Equals(ChkBoxVanity) Then
                    ChkBoxVanity.CheckState = CheckState.Unchecked
                End If

                If sender.Equals(ChkBoxXcity) Then
                    ChkBoxXcity.CheckState = CheckState.Unchecked
                End If
                If sender.Equals(ChkBoxXcounty) Then
                    ChkBoxXcounty.CheckState = CheckState.Unchecked
                End If
                If sender.Equals(ChkBoxXstate) Then
                    ChkBoxXstate.CheckState = CheckState.Unchecked
                End If
                If sender.Equals(ChkBoxXcountry) Then
                    ChkBoxXcountry.CheckState = CheckState.Unchecked
                End If
                If sender.Equals(ChkBoxX3rdParty) Then
                    ChkBoxX3rdParty.CheckState = CheckState.Unchecked
                End If
                If sender.Equals(ChkBoxXcontinent) Then
                    ChkBoxXcontinent.CheckState = CheckState.Unchecked
                End If
                If sender.Equals(ChkBoxXlat) Then
                    ChkBoxXlat.CheckState = CheckState.Unchecked
                End If
                If sender.Equals(ChkBoxXlong) Then
                    ChkBoxXlong.CheckState = CheckState.Unchecked
                End If
                If sender.Equals(ChkBoxSota) Then
                    ChkBoxSota.CheckState = CheckState.Unchecked
                End If
                If sender.Equals(ChkBoxXdist) Then
                    ChkBoxXdist.CheckState = CheckState.Unchecked
                End If
                If sender.Equals(ChkBoxXitu) Then
                    ChkBoxXitu.CheckState = CheckState.Unchecked
                End If
                If sender.Equals(ChkBoxXcqwaz) Then
                    ChkBoxXcqwaz.CheckState = CheckState.Unchecked
                End If
                If sender.Equals(ChkBoxXtdT2utc) Then
                    ChkBoxXtdT2utc.CheckState = CheckState.Unchecked
                End If
                If sender.Equals(ChkBoxXtdT2m) Then
                    ChkBoxXtdT2m.CheckState = CheckState.Unchecked
                End If
                If sender.Equals(ChkBoxXcap) Then
                    ChkBoxXcap.CheckState = CheckState.Unchecked
                End If
                If sender.Equals(ChkBoxXnumHams) Then
                    ChkBoxXnumHams.CheckState = CheckState.Unchecked
                End If
                If sender.Equals(ChkBoxXgrid) Then
                    ChkBoxXgrid.CheckState = CheckState.Unchecked
                End If
                If sender.Equals(ChkBoxXarrlSect) Then
                    ChkBoxXarrlSect.CheckState = CheckState.Unchecked
                End If
                If sender.Equals(ChkBoxXiota) Then
                    ChkBoxXiota.CheckState = CheckState.Unchecked
                End If

                If sender.Equals(ChkBoxBand) Then
                    ChkBoxBand.CheckState = CheckState.Unchecked
                End If
                If sender.Equals(ChkBoxMode) Then
                    ChkBoxMode.CheckState = CheckState.Unchecked
                End If
                If sender.Equals(ChkBoxFreq) Then
                    ChkBoxFreq.CheckState = CheckState.Unchecked
                End If
                If sender.Equals(ChkBoxHowCont) Then
                    ChkBoxHowCont.CheckState = CheckState.Unchecked
                End If
                If sender.Equals(ChkBoxSatYn) Then
                    ChkBoxSatYn.CheckState = CheckState.Unchecked
                End If
                If sender.Equals(ChkBoxSatName) Then
                    ChkBoxSatName.CheckState = CheckState.Unchecked
                End If
                If sender.Equals(ChkBoxmobileYn) Then
                    ChkBoxmobileYn.CheckState = CheckState.Unchecked
                End If
                If sender.Equals(ChkBoxEchoLinkYn) Then
                    ChkBoxEchoLinkYn.CheckState = CheckState.Unchecked
                End If
                If sender.Equals(ChkBoxIrlpYn) Then
                    ChkBoxIrlpYn.CheckState = CheckState.Unchecked
                End If
                If sender.Equals(ChkBoxQslM) Then
                    ChkBoxQslM.CheckState = CheckState.Unchecked
                End If
                If sender.Equals(ChkBoxDtQslS) Then
                    ChkBoxDtQslS.CheckState = CheckState.Unchecked
                End If
                If sender.Equals(ChkBoxQslSentYn) Then
                    ChkBoxQslSentYn.CheckState = CheckState.Unchecked
                End If
                If sender.Equals(ChkBoxQslRcvdYn) Then
                    ChkBoxQslRcvdYn.CheckState = CheckState.Unchecked
                End If
                If sender.Equals(ChkBoxQsoConfReqYn) Then
                    ChkBoxQsoConfReqYn.CheckState = CheckState.Unchecked
                End If
                If sender.Equals(ChkBoxQsoConfYn) Then
                    ChkBoxQsoConfYn.CheckState = CheckState.Unchecked
                End If
                If sender.Equals(ChkBoxPrevCall) Then
                    ChkBoxPrevCall.CheckState = CheckState.Unchecked
                End If

                If sender.Equals(ChkBoxTypeStation) Then
                    ChkBoxTypeStation.CheckState = CheckState.Unchecked
                End If
                If sender.Equals(ChkBoxClass) Then
                    ChkBoxClass.CheckState = CheckState.Unchecked
                End If
                If sender.Equals(ChkBoxClubTrustee) Then
                    ChkBoxClubTrustee.CheckState = CheckState.Unchecked
                End If
                If sender.Equals(ChkBoxTtNo) Then
                    ChkBoxTtNo.CheckState = CheckState.Unchecked
                End If
                If sender.Equals(ChkBoxFistNo) Then
                    ChkBoxFistNo.CheckState = CheckState.Unchecked
                End If
                If sender.Equals(ChkBoxDtLic) Then
                    ChkBoxDtLic.CheckState = CheckState.Unchecked
                End If
                If sender.Equals(ChkBoxDtLicExp) Then
                    ChkBoxDtLicExp.CheckState = CheckState.Unchecked
                End If
                If sender.Equals(ChkBoxAge) Then
                    ChkBoxAge.CheckState = CheckState.Unchecked
                End If
                If sender.Equals(ChkBoxPh) Then
                    ChkBoxPh.CheckState = CheckState.Unchecked
                End If
                If sender.Equals(ChkBoxEmail) Then
                    ChkBoxEmail.CheckState = CheckState.Unchecked
                End If
                If sender.Equals(ChkBoxWebsite) Then
                    ChkBoxWebsite.CheckState = CheckState.Unchecked
                End If
                If sender.Equals(ChkBoxYlYn) Then
                    ChkBoxYlYn.CheckState = CheckState.Unchecked
                End If
                If sender.Equals(ChkBoxQrpYn) Then
                    ChkBoxQrpYn.CheckState = CheckState.Unchecked
                End If
                If sender.Equals(ChkBoxQcwaNo) Then
                    ChkBoxQcwaNo.CheckState = CheckState.Unchecked
                End If
                If sender.Equals(ChkBoxMyRig) Then
                    ChkBoxMyRig.CheckState = CheckState.Unchecked
                End If
                If sender.Equals(ChkBoxMyAnt) Then
                    ChkBoxMyAnt.CheckState = CheckState.Unchecked
                End If
                If sender.Equals(ChkBoxMyLoc) Then
                    ChkBoxMyLoc.CheckState = CheckState.Unchecked
                End If
                If sender.Equals(ChkBoxMyXmtrPower) Then
                    ChkBoxMyXmtrPower.CheckState = CheckState.Unchecked
                End If
                If sender.Equals(ChkBoxMyLat) Then
                    ChkBoxMyLat.CheckState = CheckState.Unchecked
                End If
                If sender.Equals(ChkBoxMyLong) Then
                    ChkBoxMyLong.CheckState = CheckState.Unchecked
                End If
                If sender.Equals(ChkBoxTdMe2utc) Then
                    ChkBoxTdMe2utc.CheckState = CheckState.Unchecked
                End If
                If sender.Equals(ChkBoxMyQrpYn) Then
                    ChkBoxMyQrpYn.CheckState = CheckState.Unchecked
                End If

                If sender.Equals(ChkBoxHstreet) Then
                    ChkBoxHstreet.CheckState = CheckState.Unchecked
                End If
                If sender.Equals(ChkBoxHcity) Then
                    ChkBoxHcity.CheckState = CheckState.Unchecked
                End If
                If sender.Equals(ChkBoxHcounty) Then
                    ChkBoxHcounty.CheckState = CheckState.Unchecked
                End If
                If sender.Equals(ChkBoxHstate) Then
                    ChkBoxHstate.CheckState = CheckState.Unchecked
                End If
                If sender.Equals(ChkBoxHzip) Then
                    ChkBoxHzip.CheckState = CheckState.Unchecked
                End If
                If sender.Equals(ChkBoxHcountry) Then
                    ChkBoxHcountry.CheckState = CheckState.Unchecked
                End If
                ' Focus is moved to PbNoFocus again once the offending box has been unticked.
                PbNoFocus.Select()
                ' This call returns straight away, because the nested CheckedChanged raised by the
                ' untick has already done the button and list-view work.
                Return
            End If

            ' Control the display button based on how many check boxes are checked
            If NumCbChked <= 1 Then
                ' 'squelch' the Disp Log button if no check boxes are checked
                ButtonDisp.Enabled = False
            Else
                ' The display button is enabled only when at least one box is ticked, that is,
                ' when NumCbChked is 2 or more. Unticking the last box brings the count back to 1
                ' and disables the button.
                ButtonDisp.Enabled = True
            End If

            ' A log shown earlier no longer matches the changed selection. If the list view holds
            ' more than one column, its columns, items, sorting and sorter are all cleared, so no
            ' stale data or sort stays on screen.
            If ListViewLog.Columns.Count > 1 Then
                If ListViewBoxHasColumns Then
                    ListViewLog.Columns.Clear()
                    ListViewLog.Items.Clear()
                    ListViewLog.Clear()
                    ' Sorting and ListViewItemSorter are reset together with the columns, so no
                    ' earlier sort is applied to columns that no longer exist.
                    ListViewLog.Sorting = SortOrder.None
                    ListViewLog.ListViewItemSorter = Nothing
                    ' ListViewBoxHasColumns is cleared so that the next display rebuilds the
                    ' columns from scratch.
                    ListViewBoxHasColumns = False
                End If
                ' For the log display, printing is disabled until the user redisplays with the new
                ' field selection, and the hint asks for that step.
                If ModSubs.FormSelFldsCalledBy = "Other-Disp-Log" Then
                    ButtonPrint.Enabled = False
                    LabHint.Text = " Check which fields you want to display or print .. then click the (display) button."
                End If
                ' For the main-screen column setup, only the hint is reset, because this path
                ' never enables ButtonPrint.
                If ModSubs.FormSelFldsCalledBy = "Setup-FormMm-Log-Columns" Then
                    LabHint.Text = " Check the (columns) you want for the (main-screen) log table .. then click the (display) button."
                End If
            End If
        Catch ex As Exception
            ' The text names the form and this handler, so the shared error routine can show where
            ' the failure happened.
            Dim ExStr1 As String = ex.Message.ToString
            ModSubs.MessageBoxText = "FormSelF  ..  CheckBox-Age-Checked-Changed" & vbCrLf & vbCrLf & ExStr1
            ModSubs.CommonErrorAbortRoutine()
        End Try
    End Sub

    ''' <summary>
    ''' Pressing Enter moves focus to the next control in tab order, including controls in nested
    ''' containers, and wraps from the last control back to the first.
    ''' </summary>
    Private Sub FormSelF_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Try
            If e.KeyCode = Keys.Enter Then
                Me.SelectNextControl(Me.ActiveControl, True, True, True, True)
                ' SuppressKeyPress stops the Enter key from also being passed on as a keypress to
                ' the control that had focus.
                e.SuppressKeyPress = True
            End If

        Catch ex As Exception
            Dim ExceptionString1 As String
            ExceptionString1 = ex.Message.ToString
            ' The text names the form and the key handler for the shared error routine.
            ModSubs.MessageBoxText = "FormSelF  ..  FormSelF  ..  Form-KeyDown" & vbCrLf & vbCrLf & ExceptionString1
            ModSubs.CommonErrorAbortRoutine()
        End Try
    End Sub

    ''' <summary>
    ''' The load steps run in this order: resize the form, close the caller, set the title, empty
    ''' the list view, set the checkboxes, then set the hint. The list view is emptied before
    ''' InitializeCheckBoxes, and the handler skips its limit and reset logic while
    ''' InitializingTheForm is true.
    ''' </summary>
    Private Sub FormSelF_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            Dim MessageText As String = ""

            ' The layout is sized before any control contents are set.
            ReSizeTheForm()

            ' The form that opened this one is closed and disposed, chosen by the caller tag.
            ' Using My.Forms.FormOthr or My.Forms.FormSetu later creates a new default instance of
            ' that form.
            If ModSubs.FormSelFldsCalledBy = "Other-Disp-Log" Then
                My.Forms.FormOthr.Close()
                My.Forms.FormOthr.Dispose()
            End If
            If ModSubs.FormSelFldsCalledBy = "Setup-FormMm-Log-Columns" Then
                My.Forms.FormSetu.Close()
                My.Forms.FormSetu.Dispose()
            End If

            ' ModSubs.CloseFormSelF is set to "Y" as soon as the caller has been closed.
            ModSubs.CloseFormSelF = "Y"

            ' The title bar follows the same caller tag that picks the limit in the CheckedChanged
            ' handler.
            If ModSubs.FormSelFldsCalledBy = "Other-Disp-Log" Then
                Me.Text = "  Display or print your log."
            End If
            If ModSubs.FormSelFldsCalledBy = "Setup-FormMm-Log-Columns" Then
                Me.Text = "  Select the fields to display in the main screen log table."
            End If

            ' The display button starts enabled whatever the initial count is, because the handler
            ' does not update it during initialization. Printing stays off until something has
            ' been displayed.
            ButtonDisp.Enabled = True
            ButtonPrint.Enabled = False
            ' The list view starts with no columns, no items and no sorting. ListViewBoxHasColumns
            ' is set to False to record that.
            ListViewLog.Sorting = SortOrder.None
            ListViewLog.Columns.Clear()
            ListViewLog.Items.Clear()
            ListViewLog.Clear()
            ListViewBoxHasColumns = False

            ' While InitializeCheckBoxes sets the boxes, each change still runs the CheckedChanged
            ' handler, so NumCbChked matches the initial ticks once this call returns.
            InitializeCheckBoxes()

            ' The starting hint depends on the caller, like the title. The CheckedChanged handler
            ' replaces it with a different hint when it clears a displayed log.
            If ModSubs.FormSelFldsCalledBy = "Other-Disp-Log" Then
                LabHint.Text = " Select up to (20) fields you want to display or print .. then click the (display) button."
            End If
            If ModSubs.FormSelFldsCalledBy = "Setup-FormMm-Log-Columns" Then
                LabHint.Text = " Check up to 20 (columns) you want to display on the (main-screen) .. then click (display)."
            End If

            ' ModSubs.ReturningToFormMmFrom is emptied on every load of this form.
            ModSubs.ReturningToFormMmFrom = ""

            ' Focus starts on PbNoFocus, not on a checkbox.
            PbNoFocus.Select()

        Catch ex As Exception
            Dim ExceptionString1 As String
            ExceptionString1 = ex.Message.ToString
            ' The text names the form and the load handler, so the shared error routine can report
            ' where loading failed.
            ModSubs.MessageBoxText = "FormSelF  ..  FormSelF  ..  Form-Load" & vbCrLf & vbCrLf & ExceptionString1
            ModSubs.CommonErrorAbortRoutine()
        End Try
    End Sub


End Class
