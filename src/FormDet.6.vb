' Fills the contact-detail form from temporary copies of the contact's fields and then serves the
' form's events. The load handler first calls CopyVarsToTempVars, then writes each Temp value into
' a text box, check box or combo box. The state, country, ARRL section and IOTA lists are rebuilt
' from the loaded arrays, and the saved text is then looked up in them. While the form is open,
' the resize handler pins it to the stored geometry, and the link labels open web pages. The
' text-box focus handler shows a hint in the title bar, remembers the value on entry and records
' the box in HadFocus. Option Compare Text makes every "=" string test here case-insensitive,
' including the "Y" flags and the control-name checks.
Option Compare Text

Partial Public Class FormDet
    Inherits Form
    '
    Private Sub FormDet_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        '
        Try
            ' FormLoading stays True while the controls are filled and is cleared only on the
            ' success path, just before Exit Sub. If an exception occurs, the Catch block leaves
            ' it True.
            FormLoading = True
            ' ReSizeTheForm runs before any field is filled. The Resize handler below then keeps
            ' the form at FormTop, FormLeft, FormWidth and FormHeight.
            Call ReSizeTheForm()
            '
            My.Forms.FormMm.Hide()
            '
            Call SetTabOrder()
            '
            Me.Text = TitleBarCaption
            '
            LabXmtr.Text = "Ham's transmitter (xmtr) location  ..  used for contests and awards  ..  see also (home) location at the bottom"
            LabHome.Text = "Ham's (home) location  ..  see also (xmtr) location at the top"
            '
            Call CopyVarsToTempVars()
            '
            If RacQrzBmaIsPrimary = "" Then ButtonRacCd.Enabled = False ' the user doesn't appear to have any call-book installed.
            If PathToRacDb = "" And PathToBmaDb = "" And PathToQrzDb = "" Then ButtonRacCd.Enabled = False ' the user doesn't appear to have any call-book installed.
            '
            Me.CancelButton = ButtonExit
            '
            LinkLabArrl.TabStop = False
            LinkLabEcho.TabStop = False
            LinkLabFist.TabStop = False
            LinkLabIota.TabStop = False
            LinkLabSota.TabStop = False
            LinkLabIrlp.TabStop = False
            LinkLabQcwa.TabStop = False
            LinkLabQrp.TabStop = False
            LinkLabQbEqsl.TabStop = False
            LinkLabQbLotw.TabStop = False
            LinkLabRac.TabStop = False
            LinkLabBma.TabStop = False
            LinkLabQrz.TabStop = False
            LinkLabSat.TabStop = False
            LinkLabTt.TabStop = False
            LinkLabYL.TabStop = False
            '
            LabCallX.Text = CallEntered
            '
            If TempVanityCallYn = "Y" Then
                CheckBoxVanCall.Checked = True
            Else
                CheckBoxVanCall.Checked = False
            End If
            '
            TbFirstName.Text = TempFirstName
            TbLastName.Text = TempLastName
            '
            TbXmtrCity.Text = TempCityXmtrLoc
            TbXmtrCounty.Text = TempCountyXmtrLoc
            '
            ComboXmtrState.Items.Clear()
            '
            Dim ArrIx As Integer
            Dim CharX As String = ""
            ' A blank item always sits at index 0, so state names fill indexes 1 through
            ' NumArrSvstRecords and index 0 means no state chosen.
            ComboXmtrState.Items.Add(CharX)
            For ArrIx = 0 To NumArrSvstRecords - 1
                CharX = Arr_Svst_StateName(ArrIx)
                ComboXmtrState.Items.Add(CharX)
            Next ArrIx
            '
            Dim Integer1 As Integer = ComboXmtrState.FindString(TempStateNameXmtrLoc)
            If Integer1 < 0 Then Integer1 = 0
            ComboXmtrState.SelectedIndex = Integer1
            '
            If TempDxPedYn = "Y" Then
                CheckBoxDxPed.Checked = True
            Else
                CheckBoxDxPed.Checked = False
            End If
            '
            If TempSpecEventStYn = "Y" Then
                CheckBoxSpecEvent.Checked = True
            Else
                CheckBoxSpecEvent.Checked = False
            End If
            '
            ComboXmtrCountry.Items.Clear()
            '
            CharX = ""
            ComboXmtrCountry.Items.Add(CharX)
            ' Same pattern as the state list: a blank first item, then one item per country
            ' record, then a prefix lookup of the saved country.
            For ArrIx = 0 To NumArrSvctRecords - 1
                CharX = Arr_Svct_Country(ArrIx)
                ComboXmtrCountry.Items.Add(CharX)
            Next ArrIx
            '
            Integer1 = ComboXmtrCountry.FindString(TempCountryXmtrLoc)
            If Integer1 < 0 Then Integer1 = 0
            ComboXmtrCountry.SelectedIndex = Integer1
            '
            CharX = TempContinentXmtrLoc
            ' ComboContinent is not cleared or filled here, so its items must already exist. A
            ' continent that is not found selects index 0.
            Integer1 = ComboContinent.FindString(CharX)
            If Integer1 < 0 Then Integer1 = 0
            ComboContinent.SelectedIndex = Integer1
            '
            If TempThirdPartyYn = "Y" Then
                CheckBox3rdPartyYn.Checked = True
            Else
                CheckBox3rdPartyYn.Checked = False
            End If
            '
            If EnteredOrSelected = "selected" Or OperatingPortable = False Then ' .. When using a map, the user cannot change the lat, long, zones and grid.
                TbLat.Text = TempLatitudeXmtrLoc
                TbLong.Text = TempLongitudeXmtrLoc
            End If
            '
            If EnteredOrSelected = "selected" Or OperatingPortable = False Then ' .. When using a map, the user cannot change the lat, long, zones and grid.
                CharX = TempItuZoneXmtrLoc
                ' A stored zone of "0" is shown as an empty box. For example, an ITU zone of "0"
                ' displays blank, while "8" displays 8.
                If CharX = "0" Then CharX = ""
                TbItuZone.Text = CharX
                CharX = TempCqWazZoneXmtrLoc
                If CharX = "0" Then CharX = ""
                TbCqZone.Text = CharX
            End If
            '
            If EnteredOrSelected = "selected" Or OperatingPortable = False Then ' .. When using a map, the user cannot change the lat, long, zones and grid.
                ' The grid follows the same condition as latitude, longitude and the zones.
                TbGrid.Text = TempGridXmtrLoc
            End If
            '
            TbCapital.Text = TempCapitalXmtrLoc
            '
            ComboXmtrArrlSec.Items.Clear()
            '
            CharX = ""
            ComboXmtrArrlSec.Items.Add(CharX)
            ' The ARRL section list is built the same way as the state list: a blank entry at
            ' index 0, then one name per record.
            For ArrIx = 0 To NumArrAstRecords - 1
                CharX = Arr_Ast_ArrlSectionName(ArrIx)
                ComboXmtrArrlSec.Items.Add(CharX)
            Next ArrIx
            '
            Integer1 = ComboXmtrArrlSec.FindString(TempArrlSectNameXmtrLoc)
            If Integer1 < 0 Then Integer1 = 0
            ComboXmtrArrlSec.SelectedIndex = Integer1
            '
            ComboIota.Items.Clear()
            '
            CharX = ""
            ComboIota.Items.Add(CharX)
            ' The IOTA island list is built the same way, and a name that is not found selects the
            ' blank entry.
            For ArrIx = 0 To NumArrItRecords - 1
                CharX = Arr_It_IotaIslandName(ArrIx)
                ComboIota.Items.Add(CharX)
            Next ArrIx
            '
            Integer1 = ComboIota.FindString(TempIotaNameXmtrLoc)
            If Integer1 < 0 Then Integer1 = 0
            ComboIota.SelectedIndex = Integer1
            '
            TbSota.Text = TempSotaCodeXmtrLoc
            '
            Integer1 = 0
            ' The test reads HowContact, not TempHowContact. For example, when HowContact is ""
            ' the combo goes to index 0 even if TempHowContact holds a value.
            If HowContact.Length > 2 Then
                CharX = TempHowContact
                Integer1 = ComboHowContact.FindString(CharX)
                If Integer1 < 0 Then Integer1 = 0
            End If
            ComboHowContact.SelectedIndex = Integer1
            '
            TbSatName.Text = TempSatelliteName
            '
            If TempSatelliteYn = "Y" Then
                CheckBoxSat.Checked = True
            Else
                CheckBoxSat.Checked = False
            End If
            '
            If TempEchoLinkYn = "Y" Then
                CheckBoxEcho.Checked = True
            Else
                CheckBoxEcho.Checked = False
            End If
            '
            If TempIrlpYn = "Y" Then
                CheckBoxIrlp.Checked = True
            Else
                CheckBoxIrlp.Checked = False
            End If
            '
            If TempMobileYn = "Y" Then
                CheckBoxMobile.Checked = True
            Else
                CheckBoxMobile.Checked = False
            End If
            '
            TbQslMngr.Text = TempQslManager
            CharX = TempDateQslSentYmd
            ' The stored QSL-sent date passes through FormatDateForUser before display. The same
            ' conversion is applied below to the license and expiry dates.
            TbDateQslSent.Text = FormatDateForUser(CharX)
            '
            If TempQslSentYn = "Y" Then
                CheckBoxQslSent.Checked = True
            Else
                CheckBoxQslSent.Checked = False
            End If
            '
            If TempQslRcvdYn = "Y" Then
                CheckBoxQslRcvd.Checked = True
            Else
                CheckBoxQslRcvd.Checked = False
            End If
            '
            If TempQsoConfRequestedYn = "Y" Then
                CheckBoxConfReq.Checked = True
            Else
                CheckBoxConfReq.Checked = False
            End If
            '
            If TempQsoConfirmedYn = "Y" Then
                CheckBoxQsoConfirmed.Checked = True
            Else
                CheckBoxQsoConfirmed.Checked = False
            End If
            '
            If TempQslViaBurYn = "Y" Then
                CheckBoxQbBur.Checked = True
            Else
                CheckBoxQbBur.Checked = False
            End If
            '
            If TempQslViaDirYn = "Y" Then
                CheckBoxQbDirect.Checked = True
            Else
                CheckBoxQbDirect.Checked = False
            End If
            '
            If TempQslViaLotwYn = "Y" Then
                CheckBoxQbLotw.Checked = True
            Else
                CheckBoxQbLotw.Checked = False
            End If
            '
            If TempQslViaEqslYn = "Y" Then
                CheckBoxQbEqsl.Checked = True
            Else
                CheckBoxQbEqsl.Checked = False
            End If
            '
            Call DecodeHisClass("Name", TempHisClass, "", ArrIx)
            '
            ComboClass.SelectedIndex = ArrIx
            '
            TbPrevCall.Text = TempPrevCall
            '
            Call DecodeTypeStation("Name", TempTypeStation, "", ArrIx)
            '
            ComboTypeStation.SelectedIndex = ArrIx
            '
            TbTrustee.Text = TempClubTrustee
            '
            CharX = TempTenTenNumber
            ' Membership numbers, age and QCWA number all show "0" as an empty box, the same as
            ' the zones.
            If CharX = "0" Then CharX = ""
            Tb1010.Text = CharX
            CharX = TempFistNumber
            If CharX = "0" Then CharX = ""
            TbFist.Text = CharX
            '
            CharX = TempDateLicensed
            ' The licensed and expiry dates pass through the same user-format conversion as the
            ' QSL-sent date.
            TbDtLic.Text = FormatDateForUser(CharX)
            '
            CharX = TempDateLicExpires
            TbDtExp.Text = FormatDateForUser(CharX)
            '
            CharX = TempAge
            If CharX = "0" Then CharX = ""
            TbAge.Text = CharX
            TbPhone.Text = TempPhoneHomeLoc
            TbEmail.Text = TempEmailHomeLoc
            TbWebsite.Text = TempWebSite
            CharX = TempQcwaNumber
            If CharX = "0" Then CharX = ""
            TbQcwa.Text = CharX
            '
            If TempYlYn = "Y" Then
                CheckBoxYL.Checked = True
            Else
                CheckBoxYL.Checked = False
            End If
            '
            If TempQrpYn = "Y" Then
                CheckBoxQrp.Checked = True
            Else
                CheckBoxQrp.Checked = False
            End If
            '
            TbMyRig.Text = TempMyRig
            TbMyAntenna.Text = TempMyAntenna
            TbMyLocation.Text = TempMyLocation
            TbMyXmtrPower.Text = TempMyXmtrPower
            '
            If TempMyXmtrQrpYn = "Y" Then
                CheckBoxMyQrp.Checked = True
            Else
                CheckBoxMyQrp.Checked = False
            End If
            '
            TbAddress.Text = TempStreetHomeLoc
            '
            TbHomeCity.Text = TempCityHomeLoc
            '
            TbHomeCounty.Text = TempCountyHomeLoc
            '
            ComboHomeState.Items.Clear()
            '
            CharX = ""
            ComboHomeState.Items.Add(CharX)
            ' The home state and home country lists are rebuilt separately from the transmitter
            ' lists, with the same blank-first layout and the same prefix lookup.
            For ArrIx = 0 To NumArrSvstRecords - 1
                CharX = Arr_Svst_StateName(ArrIx)
                ComboHomeState.Items.Add(CharX)
            Next ArrIx
            '
            Integer1 = ComboHomeState.FindString(TempStateNameHomeLoc)
            If Integer1 < 0 Then Integer1 = 0
            ComboHomeState.SelectedIndex = Integer1
            '
            TbZip.Text = TempZipHomeLoc
            '
            ComboHomeCountry.Items.Clear()
            '
            CharX = ""
            ComboHomeCountry.Items.Add(CharX)
            For ArrIx = 0 To NumArrSvctRecords - 1
                CharX = Arr_Svct_Country(ArrIx)
                ComboHomeCountry.Items.Add(CharX)
            Next ArrIx
            '
            Integer1 = ComboHomeCountry.FindString(TempCountryHomeLoc)
            If Integer1 < 0 Then Integer1 = 0
            ComboHomeCountry.SelectedIndex = Integer1
            '
            ReturningToFormMmFrom = "Details"
            ' Focus goes to TbTop, which is also one of the boxes wired to the shared GotFocus and
            ' KeyDown handlers.
            TbTop.Select()
            FormLoading = False
            Exit Sub
            '
        Catch ex As Exception
            ' Any failure during load is reported with the form and event name plus the exception
            ' text, and is handed to CommonErrorAbortRoutine.
            MessageBoxText = "FormDet  ..  Form-Load" & vbCrLf & vbCrLf & ex.Message.ToString
            Call CommonErrorAbortRoutine()
        End Try
        '
    End Sub
    ''' <summary>
    ''' Every resize puts the form back to the stored position and size, so the user cannot change
    ''' its size. Assigning values the form already holds causes no further size change.
    ''' </summary>
    Private Sub FormDet_Resize(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Resize
        '
        Me.Top = FormTop
        Me.Left = FormLeft
        Me.Width = FormWidth
        Me.Height = FormHeight
        '
    End Sub
    ''' <summary>
    ''' One handler serves all the link labels. It picks the address by comparing the sender's Name
    ''' against each label name, so renaming a label without changing its string leaves Url empty.
    ''' </summary>
    Private Sub LinkLabArrl_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles LinkLabTt.LinkClicked, LinkLabFist.LinkClicked, LinkLabYL.LinkClicked, LinkLabQcwa.LinkClicked, LinkLabQrp.LinkClicked, LinkLabSat.LinkClicked, LinkLabIrlp.LinkClicked, LinkLabEcho.LinkClicked, LinkLabIota.LinkClicked, LinkLabArrl.LinkClicked, LinkLabRac.LinkClicked, LinkLabBma.LinkClicked, LinkLabQbEqsl.LinkClicked, LinkLabQbLotw.LinkClicked, LinkLabQrz.LinkClicked, LinkLabSota.LinkClicked
        '
        Try
            Dim linklabel1 As LinkLabel
            Dim Url As String = ""
            linklabel1 = CType(sender, LinkLabel)
            ' The Ifs are independent, not ElseIf, so all of them are evaluated. Each name is
            ' distinct, so at most one sets Url.
            If linklabel1.Name = "LinkLabArrl" Then Url = "http://www.arrl.org"
            If linklabel1.Name = "LinkLabBma" Then Url = "http://hamcall.net"
            If linklabel1.Name = "LinkLabEcho" Then Url = "http://www.echolink.org"
            If linklabel1.Name = "LinkLabFist" Then Url = "http://www.fists.org"
            If linklabel1.Name = "LinkLabIota" Then Url = "http://www.iota-world.org"
            If linklabel1.Name = "LinkLabSota" Then Url = "https://www.sotadata.org.uk/en/summit/list"
            If linklabel1.Name = "LinkLabIrlp" Then Url = "http://www.irlp.net"
            If linklabel1.Name = "LinkLabQbEqsl" Then Url = "http://www.eqsl.cc"
            If linklabel1.Name = "LinkLabQbLotw" Then Url = "http://www.arrl.org/logbook-of-the-world"
            If linklabel1.Name = "LinkLabQcwa" Then Url = "http://www.qcwa.org"
            If linklabel1.Name = "LinkLabQrp" Then Url = "http://www.qrparci.org"
            If linklabel1.Name = "LinkLabQrz" Then Url = "http://www.qrz.com"
            If linklabel1.Name = "LinkLabRac" Then Url = "http://www.callbook.biz"
            If linklabel1.Name = "LinkLabSat" Then Url = "http://www.amsat.org"
            If linklabel1.Name = "LinkLabTt" Then Url = "http://www.Ten-Ten.org"
            If linklabel1.Name = "LinkLabYL" Then Url = "http://www.ylrl.org"
            ' An empty Url, meaning a sender that matched no name, does nothing.
            If Url = "" Then
                '
            Else
                Try
                    ' With a plain web address, OpenWebAddress hands it to the default browser. Any
                    ' failure, whatever its cause, is shown as a single "no internet" note and the
                    ' click ends there.
                    Call OpenWebAddress(Url)
                Catch ex As Exception
                    '
                    Dim ExMessage As String = "Unable to access the internet."
                    ' A failure to open the page is handled here, so the outer Catch and its abort
                    ' routine see only other errors.
                    MessageBoxText = ExMessage
                    MessageBoxTitleBar = "  Note."
                    Call DispWarningOrNoteDialogBox("h", "N", "N", MessageBoxTitleBar, False, False, "ok")
                    Exit Sub
                End Try
            End If
        Catch ex As Exception
            MessageBoxText = "FormDet  ..  LinkLab-Link-Clicked" & vbCrLf & vbCrLf & ex.Message.ToString
            Call CommonErrorAbortRoutine()
        End Try
    End Sub
    '
    Private Sub Panel1_MouseWheel(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Panel1.MouseWheel
        ' Setting Handled stops the panel's default wheel scrolling, so the wheel does not move
        ' the form's contents.
        Dim HandledMouseEventArgs As HandledMouseEventArgs = TryCast(e, HandledMouseEventArgs) ' this routine stops the equipped mouse-wheel from scrolling the page.
        If HandledMouseEventArgs IsNot Nothing Then HandledMouseEventArgs.Handled = True ' Mono passes a plain MouseEventArgs
    End Sub
    ''' <summary>
    ''' One GotFocus handler covers every entry text box. Boxes without a branch below still update
    ''' HadFocus but leave the title bar unchanged.
    ''' </summary>
    Private Sub Tb1010_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TbLastName.GotFocus, TbAddress.GotFocus, TbPhone.GotFocus, TbLat.GotFocus, TbItuZone.GotFocus, TbPrevCall.GotFocus, TbTrustee.GotFocus, TbFirstName.GotFocus, TbHomeCity.GotFocus, TbZip.GotFocus, TbHomeCounty.GotFocus, TbEmail.GotFocus, TbAge.GotFocus, TbXmtrCounty.GotFocus, TbLong.GotFocus, TbCqZone.GotFocus, TbGrid.GotFocus, TbFist.GotFocus, Tb1010.GotFocus, TbDateQslSent.GotFocus, TbQslMngr.GotFocus, TbDtLic.GotFocus, TbDtExp.GotFocus, TbMyXmtrPower.GotFocus, TbMyAntenna.GotFocus, TbMyLocation.GotFocus, TbMyRig.GotFocus, TbWebsite.GotFocus, TbXmtrCity.GotFocus, TbQcwa.GotFocus, TbSota.GotFocus, TbSatName.GotFocus, TbCapital.GotFocus, TbTop.GotFocus
        '
        Try
            Dim PrevFocus As String
            ' Mono leaves ActiveControl on TbTop when the LostFocus handler selects it while this
            ' box takes the focus; the branches here and the key filter read ActiveControl.
            If ActiveControl IsNot sender Then ActiveControl = CType(sender, Control)
            ' Each hint replaces the form's title text. Only the first-name box also scrolls the
            ' form back to the top.
            If ActiveControl.Name = "TbFirstName" Then
                VerticalScroll.Value = 0
                PrevFocus = "     First name (or) club name."
                Me.Text = PrevFocus
            ElseIf ActiveControl.Name = "TbLastName" Then
                PrevFocus = "     Last name (or) club name."
                Me.Text = PrevFocus
                '
            ElseIf ActiveControl.Name = "TbLat" Then
                ' The trimmed text is saved on entry, before any edit, for the numeric and
                ' location boxes. The date boxes save into PrevDisplayedDate instead.
                PrevDisplayedValue = TbLat.Text.Trim
                PrevFocus = "     For their latitude .. use (xx.xxx) or (-xx.xxx) format.       Enter  1.00 --> 89.995     (or) -1.00 --> -89.995"
                Me.Text = PrevFocus
                '
            ElseIf ActiveControl.Name = "TbLong" Then
                PrevDisplayedValue = TbLong.Text.Trim
                PrevFocus = "     For their longitude .. use  (xxx.xxx) or (-xxx.xxx)  format.       Enter 1.00 --> 179.995  (or) -1.00 --> -179.995"
                Me.Text = PrevFocus
                '
            ElseIf ActiveControl.Name = "TbItuZone" Then
                PrevDisplayedValue = TbItuZone.Text.Trim
                PrevFocus = "     The International Telecommunication Union (ITU) has divided the world into zones (1-90). "
                Me.Text = PrevFocus
                '
            ElseIf ActiveControl.Name = "TbCqZone" Then
                PrevDisplayedValue = TbCqZone.Text.Trim
                PrevFocus = "     CQ magazine has divided the world into zones (1-40).         Working all 40 earns you a worked-all-zones (waz) award."
                Me.Text = PrevFocus
                '
            ElseIf ActiveControl.Name = "TbGrid" Then
                PrevDisplayedValue = TbGrid.Text.Trim
                PrevFocus = "     The world is divided into 32,400 (6-digit) Grid (locator)  squares .. Example:  EM37JE"
                Me.Text = PrevFocus
                '
            ElseIf ActiveControl.Name = "TbSota" Then
                PrevFocus = "     SOTA .. Summits On The Air .. For example .. F/AB-503 .. 3Y/BV-001 .. JA8/OH-015"
                Me.Text = PrevFocus
                '
            ElseIf ActiveControl.Name = "TbDateQslSent" Then
                ' The date hint uses the log's date format. HintForEnteringTheDate receives a copy
                ' of LogDefDateFmt, and DateFmt and DateHint are then placed in the title, with
                ' DateHint showing what to type for January 2, 2003.
                PrevDisplayedDate = TbDateQslSent.Text.Trim
                Dim DateFmt As String = LogDefDateFmt
                Dim DateHint As String = ""
                Call HintForEnteringTheDate(DateFmt, DateHint)
                PrevFocus = "     The date a QSL card was sent .. (" & DateFmt & ")              for (January 2, 2003) ..  enter .. " & DateHint
                Me.Text = PrevFocus
                '
            ElseIf ActiveControl.Name = "Tb1010" Then
                PrevDisplayedValue = Tb1010.Text.Trim
                PrevFocus = "     Ten-Ten International .. promotes activity on 10-meters."
                Me.Text = PrevFocus
                '
            ElseIf ActiveControl.Name = "TbFist" Then
                PrevDisplayedValue = TbFist.Text.Trim
                PrevFocus = "     The International Morse Preservation Society .. promotes the use of morse code."
                Me.Text = PrevFocus
                '
            ElseIf ActiveControl.Name = "TbDtLic" Then
                ' The license-date hint is built the same way as the QSL-sent date hint.
                PrevDisplayedDate = TbDtLic.Text.Trim
                Dim DateFmt As String = LogDefDateFmt
                Dim DateHint As String = ""
                Call HintForEnteringTheDate(DateFmt, DateHint)
                PrevFocus = "     The date they were licensed .. (" & DateFmt & ")              for (January 2, 2003) .. enter .. " & DateHint
                Me.Text = PrevFocus
                '
            ElseIf ActiveControl.Name = "TbDtExp" Then
                ' The expiry-date hint is built the same way again.
                PrevDisplayedDate = TbDtExp.Text.Trim
                Dim DateFmt As String = LogDefDateFmt
                Dim DateHint As String = ""
                Call HintForEnteringTheDate(DateFmt, DateHint)
                PrevFocus = "     The date their license expires .. (" & DateFmt & ")              for (January 2, 2003) .. enter .. " & DateHint
                Me.Text = PrevFocus
                '
            ElseIf ActiveControl.Name = "TbQcwa" Then
                PrevDisplayedValue = TbQcwa.Text.Trim
                PrevFocus = "     Quarter Century Wireless Association .. A ham organization for hams who were licensed 25 years ago."
                Me.Text = PrevFocus
                '
            Else
            End If
            '
            HadFocus = ActiveControl.Name
            '
        Catch ex As Exception
            ' An error in the focus handler is reported with its event name and goes to the common
            ' abort routine.
            MessageBoxText = "FormDet  ..  TextBox-GotFocus" & vbCrLf & vbCrLf & ex.Message.ToString
            Call CommonErrorAbortRoutine()
        End Try
        '
    End Sub
    Private Sub Tb1010_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TbLastName.KeyDown, TbAddress.KeyDown, TbPhone.KeyDown, TbLat.KeyDown, TbItuZone.KeyDown, TbPrevCall.KeyDown, TbTrustee.KeyDown, TbFirstName.KeyDown, TbHomeCity.KeyDown, TbZip.KeyDown, TbHomeCounty.KeyDown, TbEmail.KeyDown, TbAge.KeyDown, TbXmtrCounty.KeyDown, TbLong.KeyDown, TbCqZone.KeyDown, TbGrid.KeyDown, TbFist.KeyDown, Tb1010.KeyDown, TbDateQslSent.KeyDown, TbQslMngr.KeyDown, TbDtLic.KeyDown, TbDtExp.KeyDown, TbMyXmtrPower.KeyDown, TbMyAntenna.KeyDown, TbMyLocation.KeyDown, TbMyRig.KeyDown, TbWebsite.KeyDown, TbXmtrCity.KeyDown, TbQcwa.KeyDown, TbSota.KeyDown, TbSatName.KeyDown, TbCapital.KeyDown, TbTop.KeyDown
        '
        Try
            ' Only Up and Down are marked handled; every other key reaches the box unchanged. The
            ' handler is shared by the same set of boxes as the GotFocus handler.
            If e.KeyCode = Keys.Up Or e.KeyCode = Keys.Down Then e.Handled = True ' This disables the numberic-up-down symbol from making a change to any displayed value in this form.
        Catch ex As Exception
            ' An error here is reported and aborted the same way as in the other handlers.
            MessageBoxText = "FormDet  ..  TextBox-KeyDown" & vbCrLf & vbCrLf & ex.Message.ToString
            Call CommonErrorAbortRoutine()
        End Try
        '
    End Sub
    ' 
End Class
