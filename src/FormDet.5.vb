' Holds the field-entry logic of the details form for one contact record. The flag boxes and
' dropdowns write their values into Temp variables as the user works, and these are copied back to
' the stored variables only when the form closes by way of Post. Closing records the outcome in
' ReturningToFormMmFrom and passes control back to FormMm. A separate button collects lookup text
' from up to three sources and shows it in a dialog. Option Compare Text makes every string "="
' here ignore case, so "y" counts as "Y" and "UNKNOWN" counts as "unknown".
Option Compare Text

Partial Public Class FormDet
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Gives the 34 text boxes the TabIndex values 0 to 33 in screen order. These values are the
    ''' order that FormDet_KeyDown follows when it moves the focus on Enter or Tab.
    ''' </summary>
    Private Sub SetTabOrder()
        Try
            '   ------------------------------------------------------------------------------------------
            '   Move focus from item to item in the form when 'Enter' key is pressed
            '      (instead of using the tab key)
            '   ------------------------------------------------------------------------------------------
            TbTop.TabIndex = 0
            TbFirstName.TabIndex = 1
            TbLastName.TabIndex = 2
            TbXmtrCity.TabIndex = 3
            TbXmtrCounty.TabIndex = 4
            TbLat.TabIndex = 5
            TbLong.TabIndex = 6
            TbItuZone.TabIndex = 7
            TbCqZone.TabIndex = 8
            TbGrid.TabIndex = 9
            TbCapital.TabIndex = 10
            TbSota.TabIndex = 11
            TbSatName.TabIndex = 12
            TbQslMngr.TabIndex = 13
            TbDateQslSent.TabIndex = 14
            TbPrevCall.TabIndex = 15
            TbTrustee.TabIndex = 16
            Tb1010.TabIndex = 17
            TbFist.TabIndex = 18
            TbDtLic.TabIndex = 19
            TbDtExp.TabIndex = 20
            TbAge.TabIndex = 21
            TbPhone.TabIndex = 22
            TbEmail.TabIndex = 23
            TbWebsite.TabIndex = 24
            TbQcwa.TabIndex = 25
            TbMyRig.TabIndex = 26
            TbMyAntenna.TabIndex = 27
            TbMyLocation.TabIndex = 28
            TbMyXmtrPower.TabIndex = 29
            TbAddress.TabIndex = 30
            TbHomeCity.TabIndex = 31
            TbHomeCounty.TabIndex = 32
            ' TbZip gets the highest index in this list, so the next Enter moves past the text
            ' boxes to whatever tab stop comes next.
            TbZip.TabIndex = 33
        Catch ex As Exception
            ' Each catch in this form builds MessageBoxText from the form name, the handler name
            ' and the exception text, then hands off to CommonErrorAbortRoutine.
            Dim strErrorMsg As String
            strErrorMsg = ex.Message.ToString
            MessageBoxText = "FormDet  ..  Set-Tab-Order" & vbCrLf & vbCrLf & strErrorMsg
            CommonErrorAbortRoutine()
        End Try
    End Sub

    ''' <summary>
    ''' The result is chosen from ActiveControl, not from which button raised the event. Clicking
    ''' Exit gives ButtonExit the focus, and the GotFocus handler then sets it as ActiveControl, so
    ''' this path normally ends in an Abort result.
    ''' </summary>
    Private Sub ButtonExit_Click(sender As Object, e As EventArgs) Handles ButtonExit.Click
        Try
            ' The mode is "Details" or "Change". Any other value leaves ReturningToFormMmFrom as
            ' it was, but the form still closes.
            If FormDetAddOrChg = "Details" Then
                ' Only the Post branches call CopyTempVarsBackToVars. The Abort branches leave the
                ' edited Temp values uncopied, so the stored record keeps its old values.
                If Me.ActiveControl.Name = "ButtonPost" Then
                    Call CopyTempVarsBackToVars()
                    ReturningToFormMmFrom = "Details-Post"
                Else
                    ReturningToFormMmFrom = "Details-Abort"
                End If
            End If
            If FormDetAddOrChg = "Change" Then
                If Me.ActiveControl.Name = "ButtonPost" Then
                    Call CopyTempVarsBackToVars()
                    ReturningToFormMmFrom = "Change-Post"
                Else
                    ReturningToFormMmFrom = "Change-Abort"
                End If
            End If
            ' FormMm is shown before this form hides, so an application window stays visible
            ' throughout. ReturningFromAnotherForm is called last, after ReturningToFormMmFrom has
            ' been set.
            FormMm.Show()
            Me.Hide()
            FormMm.ReturningFromAnotherForm()
        Catch ex As Exception
            Dim strErrorMsg As String
            strErrorMsg = ex.Message.ToString
            MessageBoxText = "FormDet  ..  Button-Exit" & vbCrLf & vbCrLf & strErrorMsg
            CommonErrorAbortRoutine()
        End Try
    End Sub

    ''' <summary>
    ''' Shows a fixed help note. Temp1 becomes the title bar and Temp2 the body text of the dialog.
    ''' </summary>
    Private Sub ButtonHelp_Click(sender As Object, e As EventArgs) Handles ButtonHelp.Click
        Dim Temp1 As String
        Dim Temp2 As String
        Temp1 = "   What do I enter for a certain box ?"
        Temp2 = "For some of the boxes (such as latitude and longitude) the title bar at the top of the form will tell you what to enter."
        MessageBoxText = Temp2
        MessageBoxTitleBar = Temp1
        Call DispWarningOrNoteDialogBox("h", "N", "N", MessageBoxTitleBar, False, False, "ok")
    End Sub

    ''' <summary>
    ''' Uses the same ActiveControl test as ButtonExit_Click. A click here puts the focus on
    ''' ButtonPost, so the Temp values are copied back and a "-Post" result is recorded.
    ''' </summary>
    Private Sub ButtonPost_Click(sender As Object, e As EventArgs) Handles ButtonPost.Click
        Try
            If FormDetAddOrChg = "Details" Then
                ' Example: in Change mode with the focus on ButtonPost, the Temp values are copied
                ' back and ReturningToFormMmFrom becomes "Change-Post".
                If Me.ActiveControl.Name = "ButtonPost" Then
                    Call CopyTempVarsBackToVars()
                    ReturningToFormMmFrom = "Details-Post"
                Else
                    ReturningToFormMmFrom = "Details-Abort"
                End If
            End If
            If FormDetAddOrChg = "Change" Then
                If Me.ActiveControl.Name = "ButtonPost" Then
                    Call CopyTempVarsBackToVars()
                    ReturningToFormMmFrom = "Change-Post"
                Else
                    ReturningToFormMmFrom = "Change-Abort"
                End If
            End If
            FormMm.Show()
            Me.Hide()
            FormMm.ReturningFromAnotherForm()
        Catch ex As Exception
            Dim strErrorMsg As String
            strErrorMsg = ex.Message.ToString
            MessageBoxText = "FormDet  ..  Button-Post" & vbCrLf & vbCrLf & strErrorMsg
            CommonErrorAbortRoutine()
        End Try
    End Sub

    ''' <summary>
    ''' Builds one dialog from up to three lookup sources. The lookups run in the order QRZ, BMA,
    ''' RAC, and a source is used only when its path variable is not empty.
    ''' </summary>
    Private Sub ButtonRacCd_Click(sender As Object, e As EventArgs) Handles ButtonRacCd.Click
        Try
            Dim ButtonSelected As String
            Dim MessageTitleBar As String
            Dim PossibleButtonsD As String
            Dim InfoReturnedX As Integer
            ButtonSelected = "f"    ' f = ok ; e = cancel ; d = do not save ; y = yes ; n = no
            MessageTitleBar = ""
            PossibleButtonsD = "Y"    ' Y = Add Cancel DoNotSave    E = ok and cancel    H = ok    N = yes and no
            InfoReturnedX = 0
            MessageTitleBar = "   Data from  (Radio-Amateur-Callbook-CD),  (Buckmaster-HamCall-DVD),  or  (QRZ website)."
            ' This is cleared before the lookups run, so the dialog shows only what the display
            ' routines leave in it during this click.
            DataFromBmaQrzOrRac = ""
            ' The empty Then branch means an empty path skips that source.
            If PathToQrzDb = "" Then
            Else
                Call DisplayDataFromQrzWebsite()
            End If
            If PathToBmaDb = "" Then
            Else
                Call DisplayDataFromBmaDvd()
            End If
            If PathToRacDb = "" Then
            Else
                Call DisplayDataFromRacCd()
            End If
            ' When all three paths are empty, nothing is looked up and the dialog body is just
            ' this line break.
            DataFromBmaQrzOrRac &= vbCrLf
            MessageBoxText = DataFromBmaQrzOrRac
            MessageBoxTitleBar = MessageTitleBar
            ' Shows the combined text using the "f" default button and the "Y" button set
            ' described in the comments above.
            Call DispWarningOrNoteDialogBox(ButtonSelected, PossibleButtonsD, "N", MessageBoxTitleBar, False, False, "ok")
        Catch ex As Exception
            Dim strErrorMsg As String
            strErrorMsg = ex.Message.ToString
            MessageBoxText = "FormDet  ..  Button-Rac-Cd.Click" & vbCrLf & vbCrLf & strErrorMsg
            CommonErrorAbortRoutine()
        End Try
    End Sub

    ''' <summary>
    ''' A single handler serves all 19 flag boxes. It finds the box that was clicked through
    ''' ActiveControl rather than sender, and it toggles that box's Temp Y/N variable instead of
    ''' reading the Checked property.
    ''' </summary>
    Private Sub CheckBox3rdPartyYn_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox3rdPartyYn.CheckedChanged, CheckBoxYL.CheckedChanged, CheckBoxMobile.CheckedChanged,
            CheckBoxQrp.CheckedChanged, CheckBoxQsoConfirmed.CheckedChanged, CheckBoxConfReq.CheckedChanged, CheckBoxQslRcvd.CheckedChanged, CheckBoxQslSent.CheckedChanged,
            CheckBoxIrlp.CheckedChanged, CheckBoxEcho.CheckedChanged, CheckBoxMyQrp.CheckedChanged, CheckBoxVanCall.CheckedChanged, CheckBoxQbLotw.CheckedChanged,
            CheckBoxQbBur.CheckedChanged, CheckBoxQbEqsl.CheckedChanged, CheckBoxDxPed.CheckedChanged, CheckBoxSpecEvent.CheckedChanged, CheckBoxSat.CheckedChanged,
                CheckBoxQbDirect.CheckedChanged

        Try
            ' While the form is loading, setting the boxes from stored values raises this event
            ' too. Skipping it here keeps those initial settings from flipping the Temp flags.
            If FormLoading = True Then
            Else
                ' A change raised while the focus is on some other control matches no branch and
                ' leaves every flag unchanged.
                If Me.ActiveControl Is CheckBoxVanCall Then
                    ' Each branch follows the same rule: "Y" becomes "N", and any other value,
                    ' including "" or "N", becomes "Y". Example: TempVanityCallYn = "" and the box
                    ' is ticked, so the flag becomes "Y".
                    If TempVanityCallYn = "Y" Then
                        TempVanityCallYn = "N"
                    Else
                        TempVanityCallYn = "Y"
                    End If

                ElseIf Me.ActiveControl Is CheckBoxDxPed Then
                    If TempDxPedYn = "Y" Then
                        TempDxPedYn = "N"
                    Else
                        TempDxPedYn = "Y"
                    End If

                ElseIf Me.ActiveControl Is CheckBoxSpecEvent Then
                    If TempSpecEventStYn = "Y" Then
                        TempSpecEventStYn = "N"
                    Else
                        TempSpecEventStYn = "Y"
                    End If

                ElseIf Me.ActiveControl Is CheckBox3rdPartyYn Then
                    If TempThirdPartyYn = "Y" Then
                        TempThirdPartyYn = "N"
                    Else
                        TempThirdPartyYn = "Y"
                    End If

                ElseIf Me.ActiveControl Is CheckBoxMobile Then
                    If TempMobileYn = "Y" Then
                        TempMobileYn = "N"
                    Else
                        TempMobileYn = "Y"
                    End If

                ElseIf Me.ActiveControl Is CheckBoxEcho Then
                    If TempEchoLinkYn = "Y" Then
                        TempEchoLinkYn = "N"
                    Else
                        TempEchoLinkYn = "Y"
                    End If

                ElseIf Me.ActiveControl Is CheckBoxIrlp Then
                    If TempIrlpYn = "Y" Then
                        TempIrlpYn = "N"
                    Else
                        TempIrlpYn = "Y"
                    End If

                ElseIf Me.ActiveControl Is CheckBoxSat Then
                    If TempSatelliteYn = "Y" Then
                        TempSatelliteYn = "N"
                    Else
                        TempSatelliteYn = "Y"
                    End If

                ElseIf Me.ActiveControl Is CheckBoxQslSent Then
                    If TempQslSentYn = "Y" Then
                        TempQslSentYn = "N"
                    Else
                        TempQslSentYn = "Y"
                    End If

                ElseIf Me.ActiveControl Is CheckBoxQslRcvd Then
                    If TempQslRcvdYn = "Y" Then
                        TempQslRcvdYn = "N"
                    Else
                        TempQslRcvdYn = "Y"
                    End If

                ElseIf Me.ActiveControl Is CheckBoxConfReq Then
                    If TempQsoConfRequestedYn = "Y" Then
                        TempQsoConfRequestedYn = "N"
                    Else
                        TempQsoConfRequestedYn = "Y"
                    End If

                ElseIf Me.ActiveControl Is CheckBoxQsoConfirmed Then
                    If TempQsoConfirmedYn = "Y" Then
                        TempQsoConfirmedYn = "N"
                    Else
                        TempQsoConfirmedYn = "Y"
                    End If

                ElseIf Me.ActiveControl Is CheckBoxQbBur Then
                    If TempQslViaBurYn = "Y" Then
                        TempQslViaBurYn = "N"
                    Else
                        TempQslViaBurYn = "Y"
                    End If

                ElseIf Me.ActiveControl Is CheckBoxQbDirect Then
                    If TempQslViaDirYn = "Y" Then
                        TempQslViaDirYn = "N"
                    Else
                        TempQslViaDirYn = "Y"
                    End If

                ElseIf Me.ActiveControl Is CheckBoxQbLotw Then
                    If TempQslViaLotwYn = "Y" Then
                        TempQslViaLotwYn = "N"
                    Else
                        TempQslViaLotwYn = "Y"
                    End If

                ElseIf Me.ActiveControl Is CheckBoxQbEqsl Then
                    If TempQslViaEqslYn = "Y" Then
                        TempQslViaEqslYn = "N"
                    Else
                        TempQslViaEqslYn = "Y"
                    End If

                ElseIf Me.ActiveControl Is CheckBoxYL Then
                    If TempYlYn = "Y" Then
                        TempYlYn = "N"
                    Else
                        TempYlYn = "Y"
                    End If

                ElseIf Me.ActiveControl Is CheckBoxQrp Then
                    If TempQrpYn = "Y" Then
                        TempQrpYn = "N"
                    Else
                        TempQrpYn = "Y"
                    End If

                ElseIf Me.ActiveControl Is CheckBoxMyQrp Then
                    If TempMyXmtrQrpYn = "Y" Then
                        TempMyXmtrQrpYn = "N"
                    Else
                        TempMyXmtrQrpYn = "Y"
                    End If

                Else
                    '   Do nothing
                End If
            End If
        Catch ex As Exception
            Dim strErrorMsg As String
            strErrorMsg = ex.Message.ToString
            MessageBoxText = "FormDet  ..  CheckBox-Checked-Changed" & vbCrLf & vbCrLf & strErrorMsg
            CommonErrorAbortRoutine()
        End Try
    End Sub

    ''' <summary>
    ''' Marking every key press as handled throws away typed characters, so a dropdown value cannot
    ''' be typed in. Together with the wheel handler below, this limits how a stored value can
    ''' change.
    ''' </summary>
    Private Sub ComboClass_KeyPress(sender As Object, e As KeyPressEventArgs) Handles ComboClass.KeyPress, ComboContinent.KeyPress, ComboHomeCountry.KeyPress,
        ComboHomeState.KeyPress, ComboHowContact.KeyPress, ComboIota.KeyPress, ComboTypeStation.KeyPress, ComboXmtrArrlSec.KeyPress, ComboXmtrCountry.KeyPress, ComboXmtrState.KeyPress
        e.Handled = True
    End Sub

    ''' <summary>
    ''' Handles a new selection in any of the ten dropdowns. ActiveControl decides which Temp
    ''' variables are updated. Where a code goes with a name, the code is looked up in a parallel
    ''' array at the same row as the name.
    ''' </summary>
    Private Sub Comboclass_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboClass.SelectedIndexChanged, ComboContinent.SelectedIndexChanged,
        ComboHomeCountry.SelectedIndexChanged, ComboHomeState.SelectedIndexChanged, ComboHowContact.SelectedIndexChanged, ComboIota.SelectedIndexChanged,
        ComboTypeStation.SelectedIndexChanged, ComboXmtrArrlSec.SelectedIndexChanged, ComboXmtrCountry.SelectedIndexChanged, ComboXmtrState.SelectedIndexChanged
        Dim ComboText As String
        Dim InfoReturnedX As Integer
        Try
            ' During loading, the dropdowns are filled from stored values, and the Temp variables
            ' must not be rewritten at that point.
            If FormLoading Then
            Else
                ' Names are matched without regard to case because of Option Compare Text.
                If Me.ActiveControl.Name = "ComboXmtrState" Then
                    ComboText = ComboXmtrState.Text.Trim
                    ' IndexOfRowXinArrayX returns the matching row in InfoReturnedX. That row is
                    ' then used to read the parallel code array.
                    Call IndexOfRowXinArrayX(Arr_Svst_StateName, ComboText, InfoReturnedX)
                    ' Any index below zero or at or past the record count counts as not found.
                    ' Example: if the name is found at row 4, TempStateCodeXmtrLoc becomes
                    ' Arr_Svst_StateCode(4).
                    If InfoReturnedX < 0 Or InfoReturnedX >= NumArrSvstRecords Then
                        TempStateCodeXmtrLoc = ""     ' this would be a serious error - 'state name' is selected from dropdown list; it either exists in array or not
                        TempStateNameXmtrLoc = ""
                    Else
                        TempStateCodeXmtrLoc = Arr_Svst_StateCode(InfoReturnedX)
                        TempStateNameXmtrLoc = ComboText
                    End If
                    ' Each branch moves the focus to TbTop afterwards, so later keys and wheel
                    ' turns no longer reach the dropdown.
                    TbTop.Select()
                ElseIf Me.ActiveControl.Name = "ComboXmtrCountry" Then
                    ComboText = ComboXmtrCountry.Text.Trim   ' Do ***NOT*** do upper chars here !
                    Call IndexOfRowXinArrayX(Arr_Svct_Country, ComboText, InfoReturnedX)
                    ' When no country is found, both the box and the Temp country are set to
                    ' "Unknown" and the DXCC prefix to "UNKNOWN". A state that is not found is
                    ' stored as empty strings instead.
                    If InfoReturnedX < 0 Or InfoReturnedX >= NumArrSvctRecords Then
                        ComboXmtrCountry.Text = "Unknown"
                        TempCountryXmtrLoc = "Unknown"
                        TempDxccPrefixXmtrLoc = "UNKNOWN"
                    Else
                        TempCountryXmtrLoc = ComboText
                        TempDxccPrefixXmtrLoc = Arr_Svct_DxccPrefix(InfoReturnedX)
                    End If
                    TbTop.Select()
                ElseIf Me.ActiveControl.Name = "ComboContinent" Then
                    ComboText = ComboContinent.Text.Trim
                    ' An empty continent or "unknown" in any case, such as "UNKNOWN", is shown and
                    ' stored as "Unknown". Any other text is kept as selected.
                    If ComboText = "" Or ComboText = "unknown" Then
                        ComboContinent.Text = "Unknown"
                        TempContinentXmtrLoc = "Unknown"
                    Else
                        TempContinentXmtrLoc = ComboText
                    End If
                    TbTop.Select()
                ElseIf Me.ActiveControl.Name = "ComboXmtrArrlSec" Then
                    ComboText = ComboXmtrArrlSec.Text.Trim
                    Call IndexOfRowXinArrayX(Arr_Ast_ArrlSectionName, ComboText, InfoReturnedX)
                    ' Here both the code and the name are taken from the array row rather than
                    ' from the box text.
                    If InfoReturnedX < 0 Or InfoReturnedX >= NumArrAstRecords Then
                        TempArrlSectCodeXmtrLoc = ""     ' this would be a serious error - 'arrl section name' is selected from dropdown list; it either exists in array or not
                        TempArrlSectNameXmtrLoc = ""
                    Else
                        TempArrlSectCodeXmtrLoc = Arr_Ast_ArrlSectionCode(InfoReturnedX)
                        TempArrlSectNameXmtrLoc = Arr_Ast_ArrlSectionName(InfoReturnedX)
                    End If
                    TbTop.Select()
                ElseIf Me.ActiveControl.Name = "ComboIota" Then
                    ComboText = ComboIota.Text.Trim
                    Call IndexOfRowXinArrayX(Arr_It_IotaIslandName, ComboText, InfoReturnedX)
                    ' An IOTA name that is not found clears both the code and the name.
                    If InfoReturnedX < 0 Or InfoReturnedX >= NumArrItRecords Then
                        TempIotaCodeXmtrLoc = ""     ' this would be a very serious error - 'iota name' is selected from dropdown list; it either exists in array or not
                        TempIotaNameXmtrLoc = ""
                    Else
                        TempIotaCodeXmtrLoc = Arr_It_IotaCode(InfoReturnedX)
                        TempIotaNameXmtrLoc = Arr_It_IotaIslandName(InfoReturnedX)
                    End If
                    TbTop.Select()
                ElseIf Me.ActiveControl.Name = "ComboHowContact" Then
                    ' The next three dropdowns have no code table, so their trimmed text is stored
                    ' as it is.
                    TempHowContact = ComboHowContact.Text.Trim
                    TbTop.Select()
                ElseIf Me.ActiveControl.Name = "ComboClass" Then
                    TempHisClass = ComboClass.Text.Trim
                    TbTop.Select()
                ElseIf Me.ActiveControl.Name = "ComboTypeStation" Then
                    TempTypeStation = ComboTypeStation.Text.Trim
                    TbTop.Select()
                ElseIf Me.ActiveControl.Name = "ComboHomeState" Then
                    ComboText = ComboHomeState.Text.Trim
                    Call IndexOfRowXinArrayX(Arr_Svst_StateName, ComboText, InfoReturnedX)
                    ' Works the same way as the transmitter-state branch, but fills the
                    ' home-location Temp variables.
                    If InfoReturnedX < 0 Or InfoReturnedX >= NumArrSvstRecords Then
                        TempStateCodeHomeLoc = ""
                        TempStateNameHomeLoc = ""
                    Else
                        TempStateCodeHomeLoc = Arr_Svst_StateCode(InfoReturnedX)
                        TempStateNameHomeLoc = ComboText
                    End If
                    TbTop.Select()
                ElseIf Me.ActiveControl.Name = "ComboHomeCountry" Then
                    ComboText = ComboHomeCountry.Text.Trim
                    Call IndexOfRowXinArrayX(Arr_Svct_Country, ComboText, InfoReturnedX)
                    ' Works the same way as the transmitter-country branch. A country that is not
                    ' found again becomes "Unknown", with the prefix "UNKNOWN".
                    If InfoReturnedX < 0 Or InfoReturnedX >= NumArrSvctRecords Then
                        ComboHomeCountry.Text = "Unknown"
                        TempCountryHomeLoc = "Unknown"
                        TempDxccPrefixHomeLoc = "UNKNOWN"
                    Else
                        TempCountryHomeLoc = ComboText
                        TempDxccPrefixHomeLoc = Arr_Svct_DxccPrefix(InfoReturnedX)
                    End If
                    TbTop.Select()
                Else
                End If
            End If
        Catch ex As Exception
            Dim strErrorMsg As String
            strErrorMsg = ex.Message.ToString
            MessageBoxText = "FormDet  ..  ComboBox-Selected-Index-Changed" & vbCrLf & vbCrLf & strErrorMsg
            CommonErrorAbortRoutine()
        End Try
    End Sub

    ''' <summary>
    ''' Windows Forms passes a HandledMouseEventArgs for the wheel. Marking it handled stops the
    ''' wheel from scrolling a dropdown's selection and quietly changing a stored value. Mono passes
    ''' a plain MouseEventArgs after the combo box has already moved, so there it is left alone.
    ''' </summary>
    Private Sub ComboHomeCountry_MouseWheel(sender As Object, e As MouseEventArgs) Handles ComboHomeCountry.MouseWheel, ComboHomeState.MouseWheel, ComboHowContact.MouseWheel, ComboClass.MouseWheel, ComboContinent.MouseWheel, ComboIota.MouseWheel, ComboTypeStation.MouseWheel, ComboXmtrArrlSec.MouseWheel, ComboXmtrCountry.MouseWheel, ComboXmtrState.MouseWheel
        ' The TypeOf test keeps the cast from failing when a plain MouseEventArgs arrives.
        If TypeOf e Is HandledMouseEventArgs Then CType(e, HandledMouseEventArgs).Handled = True
    End Sub

    ''' <summary>
    ''' The post and exit buttons, flag boxes and dropdowns read ActiveControl to learn which one the
    ''' user chose. Mono leaves ActiveControl on TbTop when a text box's LostFocus handler selects it
    ''' while one of these takes the focus, so it is set here to the control that has the focus.
    ''' </summary>
    Private Sub ButtonPost_GotFocus(sender As Object, e As EventArgs) Handles ButtonPost.GotFocus, ButtonExit.GotFocus,
            CheckBox3rdPartyYn.GotFocus, CheckBoxYL.GotFocus, CheckBoxMobile.GotFocus, CheckBoxQrp.GotFocus, CheckBoxQsoConfirmed.GotFocus,
            CheckBoxConfReq.GotFocus, CheckBoxQslRcvd.GotFocus, CheckBoxQslSent.GotFocus, CheckBoxIrlp.GotFocus, CheckBoxEcho.GotFocus,
            CheckBoxMyQrp.GotFocus, CheckBoxVanCall.GotFocus, CheckBoxQbLotw.GotFocus, CheckBoxQbBur.GotFocus, CheckBoxQbEqsl.GotFocus,
            CheckBoxDxPed.GotFocus, CheckBoxSpecEvent.GotFocus, CheckBoxSat.GotFocus, CheckBoxQbDirect.GotFocus,
            ComboClass.GotFocus, ComboContinent.GotFocus, ComboHomeCountry.GotFocus, ComboHomeState.GotFocus, ComboHowContact.GotFocus,
            ComboIota.GotFocus, ComboTypeStation.GotFocus, ComboXmtrArrlSec.GotFocus, ComboXmtrCountry.GotFocus, ComboXmtrState.GotFocus
        ' ActiveControl is assigned only when it differs, so a control that already holds the
        ' focus is left as it is.
        If ActiveControl IsNot sender Then ActiveControl = CType(sender, Control)
    End Sub

    ''' <summary>
    ''' Enter moves the focus as Tab does, along the TabIndex order set in SetTabOrder.
    ''' </summary>
    Private Sub FormDet_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Try
            ' The Enter and Tab keys both lead to the same forward move.
            If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Tab Then
                ' The arguments are forward, tab stops only, nested containers included, and wrap.
                ' With wrap on, the move goes from the last tab stop back to the first instead of
                ' stopping.
                SelectNextControl(ActiveControl, True, True, True, True)
            End If
        Catch ex As Exception
            Dim strErrorMsg As String
            strErrorMsg = ex.Message.ToString
            MessageBoxText = "FormDet  ..  Form-KeyDown" & vbCrLf & vbCrLf & strErrorMsg
            CommonErrorAbortRoutine()
        End Try
    End Sub

End Class
