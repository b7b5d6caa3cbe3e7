' Filters keystrokes for the detail form's text boxes, so each box accepts only the characters in
' its own allowed-character string. One shared KeyPress handler first turns single and double
' quotes into a backtick and lets backspace through. It then picks an allowed set by the focused
' control's name and cancels the key when the character is not in that set. Any exception builds
' an error message and hands off to CommonErrorAbortRoutine.
Option Compare Text
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Public Class FormDet
    Inherits System.Windows.Forms.Form

	''' <summary>
	''' The branch is chosen from ActiveControl.Name, not from sender. Option Compare Text makes
	''' those name tests case-insensitive, but it does not govern the String.IndexOf lookups below.
	''' A listed box with no branch, such as TbTop, gets only the quote substitution.
	''' </summary>
	Private Sub Tb1010_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TbLastName.KeyPress, TbAddress.KeyPress, TbPhone.KeyPress, TbLat.KeyPress, TbItuZone.KeyPress, TbPrevCall.KeyPress, TbTrustee.KeyPress, TbFirstName.KeyPress, TbHomeCity.KeyPress, TbZip.KeyPress, TbHomeCounty.KeyPress, TbEmail.KeyPress, TbAge.KeyPress, TbXmtrCounty.KeyPress, TbLong.KeyPress, TbCqZone.KeyPress, TbGrid.KeyPress, TbFist.KeyPress, Tb1010.KeyPress, TbDateQslSent.KeyPress, TbQslMngr.KeyPress, TbDtLic.KeyPress, TbDtExp.KeyPress, TbMyXmtrPower.KeyPress, TbMyAntenna.KeyPress, TbMyLocation.KeyPress, TbMyRig.KeyPress, TbWebsite.KeyPress, TbXmtrCity.KeyPress, TbQcwa.KeyPress, TbSota.KeyPress, TbSatName.KeyPress, TbCapital.KeyPress, TbTop.KeyPress
		Try
			If e.KeyChar = "'" Or e.KeyChar = Chr(34) Then
				' The swap happens before the allowed-set checks, so a quote typed into a filtered
				' box survives only if that box's set contains the backtick; otherwise it is
				' dropped like any other rejected key.
				e.KeyChar = "`" ' this is the funny character  `  under the tilde
			End If
			Dim i As Integer
			' The key becomes a one-character string so it can be looked up in the
			' allowed-character strings.
			Dim TestChars As String = e.KeyChar.ToString()

			' Allow backspace
			'========================================
			If TestChars = ControlChars.Back Then GoTo SkipKeyCheck

			' ALPHABETICAL CHECK
			'==================================================================
			If ActiveControl.Name = "TbFirstName" Or ActiveControl.Name = "TbLastName" Then
				' IndexOf returns -1 when the character is missing. Setting e.Handled to True then
				' stops the box from inserting it. For example, if VCfn has no "7", typing 7 gives
				' -1 and nothing appears.
				Dim CmpEfn As String = VCfn
				i = CmpEfn.IndexOf(TestChars)
				If i < 0 Then e.Handled = True
				'==================================================================
			ElseIf ActiveControl.Name = "TbXmtrCity" Or ActiveControl.Name = "TbXmtrCounty" Or ActiveControl.Name = "TbCapital" Then
				' Transmitter city, transmitter county and capital share one allowed set.
				Dim CmpExmtrcity As String = VCxmtrcity
				i = CmpExmtrcity.IndexOf(TestChars)
				If i < 0 Then e.Handled = True
				'==================================================================
			ElseIf ActiveControl.Name = "TbLat" Or ActiveControl.Name = "TbLong" Then
				Dim CmpElat As String = VClat
				i = CmpElat.IndexOf(TestChars)
				If i < 0 Then e.Handled = True
				'==================================================================
			ElseIf ActiveControl.Name = "TbItuZone" Or ActiveControl.Name = "TbCqZone" Or ActiveControl.Name = "Tb1010" Or
			ActiveControl.Name = "TbFist" Or ActiveControl.Name = "TbAge" Or ActiveControl.Name = "TbQcwa" Then
				Dim CmpEitu As String = VCitu
				i = CmpEitu.IndexOf(TestChars)
				If i < 0 Then e.Handled = True
				'==================================================================
			ElseIf ActiveControl.Name = "TbGrid" Then
				' Only the lookup copy is uppercased, so lowercase letters pass if their uppercase
				' form is allowed. The box still receives the letter as typed, because e.KeyChar
				' is left unchanged.
				TestChars = TestChars.ToUpper()
				Dim CmpEgrid As String = VCgrid
				i = CmpEgrid.IndexOf(TestChars)
				If i < 0 Then e.Handled = True
				'==================================================================
			ElseIf ActiveControl.Name = "TbSota" Then
				TestChars = TestChars.ToUpper()
				Dim CmpEsota As String = VCsota
				i = CmpEsota.IndexOf(TestChars)
				If i < 0 Then e.Handled = True
				'==================================================================
			ElseIf ActiveControl.Name = "TbSatName" Then
				Dim CmpEsatname As String = VCsatname
				i = CmpEsatname.IndexOf(TestChars)
				If i < 0 Then e.Handled = True
				'==================================================================
			ElseIf ActiveControl.Name = "TbQslMngr" Or ActiveControl.Name = "TbPrevCall" Or ActiveControl.Name = "TbTrustee" Then
				TestChars = TestChars.ToUpper()
				Dim CmpEqslman As String = VCqslman
				i = CmpEqslman.IndexOf(TestChars)
				If i < 0 Then e.Handled = True
				'==================================================================
			ElseIf ActiveControl.Name = "TbDateQslSent" Or
			ActiveControl.Name = "TbDtLic" Or ActiveControl.Name = "TbDtExp" Then
				TestChars = TestChars.ToUpper()
				Dim CmpEdate As String = VCdateD
				' Which date set applies depends on the default log date format. A format
				' containing "/" uses VCdateS, and any other format uses VCdateD.
				If LogDefDateFmt.IndexOf("/") >= 0 Then CmpEdate = VCdateS
				i = CmpEdate.IndexOf(TestChars)
				If i < 0 Then e.Handled = True
				'==================================================================
			ElseIf ActiveControl.Name = "TbPhone" Then
				Dim CmpEp As String = VCphone
				i = CmpEp.IndexOf(TestChars)
				If i < 0 Then e.Handled = True
				'==================================================================
			ElseIf ActiveControl.Name = "TbEmail" Then
				Dim CmpEem As String = VCemail
				i = CmpEem.IndexOf(TestChars)
				If i < 0 Then e.Handled = True
				'==================================================================
			ElseIf ActiveControl.Name = "TbWebsite" Then
				Dim CmpEw As String = VCweb
				i = CmpEw.IndexOf(TestChars)
				If i < 0 Then e.Handled = True
				'==================================================================
			ElseIf ActiveControl.Name = "TbMyRig" Then
				Dim CmpEr As String = VCmyrig
				i = CmpEr.IndexOf(TestChars)
				If i < 0 Then e.Handled = True
				'==================================================================
			ElseIf ActiveControl.Name = "TbMyAntenna" Then
				Dim CmpEa As String = VCmyant
				i = CmpEa.IndexOf(TestChars)
				If i < 0 Then e.Handled = True
				'==================================================================
			ElseIf ActiveControl.Name = "TbMyLocation" Then
				Dim CmpEl As String = VCmyloc
				i = CmpEl.IndexOf(TestChars)
				If i < 0 Then e.Handled = True
				'==================================================================
			ElseIf ActiveControl.Name = "TbMyXmtrPower" Then
				Dim CmpEp As String = VCmypower
				i = CmpEp.IndexOf(TestChars)
				If i < 0 Then e.Handled = True
				'==================================================================
			ElseIf ActiveControl.Name = "TbAddress" Then
				' Address, home city and home county reuse the transmitter-city set rather than
				' sets of their own.
				Dim CmpEa As String = VCxmtrcity
				i = CmpEa.IndexOf(TestChars)
				If i < 0 Then e.Handled = True
				'==================================================================
			ElseIf ActiveControl.Name = "TbHomeCity" Then
				Dim CmpEc As String = VCxmtrcity
				i = CmpEc.IndexOf(TestChars)
				If i < 0 Then e.Handled = True
				'==================================================================
			ElseIf ActiveControl.Name = "TbHomeCounty" Then
				Dim CmpEc As String = VCxmtrcity
				i = CmpEc.IndexOf(TestChars)
				If i < 0 Then e.Handled = True
				'==================================================================
			ElseIf ActiveControl.Name = "TbZip" Then
				' Uppercasing lets lowercase postal-code letters match an uppercase VChomezip set.
				TestChars = TestChars.ToUpper()
				Dim CmpEz As String = VChomezip
				i = CmpEz.IndexOf(TestChars)
				If i < 0 Then e.Handled = True

			End If
' Target of the backspace jump, so backspace skips every set check and always reaches the box.
SkipKeyCheck:
		Catch ex As Exception
			' The catch reuses the name TestChars for the exception text. The message passed on
			' names the form and this handler.
			Dim TestChars As String = ex.Message.ToString()
			MessageBoxText = "FormDet  ..  TextBox-KeyPress" & vbNewLine & vbNewLine & TestChars
			CommonErrorAbortRoutine()
		End Try
	End Sub

End Class
