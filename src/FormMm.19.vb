' Picture-box clicks choose what fills the left or right display panel, and shared key handlers
' filter typing in the logging text boxes. Each panel click does nothing while TbCall holds text.
' Holding Ctrl targets the right panel; otherwise the left panel is used. The matching ListView
' and blow-up picture box are hidden before the display routine is called with "R" or "L". Any
' exception is written to MessageBoxText and passed to CommonErrorAbortRoutine. Option Compare
' Text makes the = and <> string tests here case-insensitive.
Option Compare Text

Partial Public Class FormMm
    Inherits System.Windows.Forms.Form

    Private Sub PicBoxMyBooks_Click(sender As Object, e As EventArgs) Handles PicBoxMyBooks.Click
        ' Panel switching is blocked while any call sign is typed, so an entry in progress isn't
        ' covered.
        If TbCall.Text <> "" Then Exit Sub
        ' Ctrl picks the right panel; a plain click picks the left.
        If My.Computer.Keyboard.CtrlKeyDown = True Then
            ' If the right panel already shows "Books", the panel is left as it is rather than
            ' rebuilt.
            If LogDefMmRightBlowupImage = "Books" Then Exit Sub
            ListViewRightDxSpots.Visible = False
            ListViewRightDxSpots.Enabled = False
            PicBoxRightBlowUpInside.Visible = False
            ' The display routine is passed only a side letter, "R" or "L".
            DispMyBooks("R")
        Else
            If LogDefMmLeftBlowupImage = "Books" Then Exit Sub
            ListViewLeftDxSpots.Visible = False
            ListViewLeftDxSpots.Enabled = False
            PicBoxLeftBlowUpInside.Visible = False
            DispMyBooks("L")
        End If

    End Sub
    ''' <summary>
    ''' Opens a fixed web address, but only when the right panel is currently showing "Books";
    ''' clicks on any other right-panel image do nothing.
    ''' </summary>
    Private Sub PicBoxRightBlowUpInside_Click(sender As Object, e As EventArgs) Handles PicBoxRightBlowUpInside.Click

        Try
            If Not LogDefMmRightBlowupImage = "Books" Then
                Exit Sub
            End If
            Dim Url As String
            Url = ("https://www.bookstore.example/learn-to-program-book")
            OpenWebAddress(Url)

        Catch ex As Exception
            Dim exs As String
            exs = ex.Message.ToString
            MessageBoxText = "FormDet  ..  Pic-Box-Right-BlowUp-Inside Clicked" & vbCrLf & vbCrLf _
                     & exs
            CommonErrorAbortRoutine()
        End Try

    End Sub
    ''' <summary>
    ''' Same pattern as the books click, using the "StWrk" state and DispStWrkMapOnForm.
    ''' </summary>
    Private Sub PicBoxStWk_Click(sender As Object, e As EventArgs) Handles PicBoxStWk.Click
        If TbCall.Text <> "" Then Exit Sub
        If My.Computer.Keyboard.CtrlKeyDown = True Then
            If LogDefMmRightBlowupImage = "StWrk" Then Exit Sub
            ListViewRightDxSpots.Visible = False
            ListViewRightDxSpots.Enabled = False
            PicBoxRightBlowUpInside.Visible = False
            DispStWrkMapOnForm("R")
        Else
            If LogDefMmLeftBlowupImage = "StWrk" Then Exit Sub
            ListViewLeftDxSpots.Visible = False
            ListViewLeftDxSpots.Enabled = False
            PicBoxLeftBlowUpInside.Visible = False
            DispStWrkMapOnForm("L")
        End If

    End Sub
    ''' <summary>
    ''' Same pattern again, using the "Solar" state and DispSolarMapOnForm.
    ''' </summary>
    Private Sub PicBoxSun_Click(sender As Object, e As EventArgs) Handles PicBoxSun.Click
        If TbCall.Text <> "" Then Exit Sub
        If My.Computer.Keyboard.CtrlKeyDown = True Then
            If LogDefMmRightBlowupImage = "Solar" Then Exit Sub
            ListViewRightDxSpots.Visible = False
            ListViewRightDxSpots.Enabled = False
            PicBoxRightBlowUpInside.Visible = False
            DispSolarMapOnForm("R")
        Else
            If LogDefMmLeftBlowupImage = "Solar" Then Exit Sub
            ListViewLeftDxSpots.Visible = False
            ListViewLeftDxSpots.Enabled = False
            PicBoxLeftBlowUpInside.Visible = False
            DispSolarMapOnForm("L")
        End If

    End Sub

    Private Sub TbCall_KeyDown(sender As Object, e As KeyEventArgs) _
    Handles TbCall.KeyDown, TbUtcDate.KeyDown, TbUtcTime.KeyDown, TbLocDate.KeyDown, TbLocTime.KeyDown, TbNotes.KeyDown, TbMyReptToThem.KeyDown, TbTheirReptToMe.KeyDown, TbFreq.KeyDown
        Try
            ' Up and Down are marked handled in every listed text box.
            If e.KeyCode = Keys.Up Or e.KeyCode = Keys.Down Then e.Handled = True
            If Me.ActiveControl Is TbCall Then
                ' And evaluates all three tests. The copy needs Ctrl+C, focus in TbCall and
                ' non-blank text, and the untrimmed text is copied.
                If (e.KeyCode = Keys.C And e.Control = True And TbCall.Text.Trim <> "") Then Clipboard.SetDataObject(TbCall.Text)
            End If
        Catch ex As Exception
            Dim exs As String
            exs = ex.Message.ToString
            MessageBoxText = "FormMm  ..  Tb-Call-KeyDown" & vbCrLf & vbCrLf _
                    & exs
            CommonErrorAbortRoutine()
        End Try
    End Sub

    Private Sub TbCall_KeyPress(sender As Object, e As KeyPressEventArgs) _
        Handles TbCall.KeyPress, TbUtcDate.KeyPress, TbUtcTime.KeyPress, TbLocDate.KeyPress,
        TbLocTime.KeyPress, TbNotes.KeyPress, TbMyReptToThem.KeyPress, TbTheirReptToMe.KeyPress, TbFreq.KeyPress

        'https://www.gotknowhow.com/articles/how-to-validate-textbox-input-in-csharp-or-vb?page=2
        'https://www.youtube.com/watch?v=30CiXd0CETs
        'https://www.freecodecamp.org/news/a-quick-intro-to-vb-net-a43dd8c467d8/

        Try
            Dim VI As Integer

            ' Single and double quotes are turned into a backtick before filtering, so the
            ' backtick is what gets checked and inserted.
            If CStr(e.KeyChar) = "'" Or CStr(e.KeyChar) = CStr(Chr(34)) Then
                e.KeyChar = "`"
            End If
            Dim key As String = e.KeyChar.ToString

            ' Backspace (Chr(8)) passes in every box, and a focused control not named below gets
            ' no filtering at all.
            If key = Chr(8) Then
                'allow backspace
            ElseIf Me.ActiveControl.Name = "TbCall" Then
                ' Only the lookup copy is uppercased; e.KeyChar is unchanged, so a typed "k" is
                ' accepted when "K" is in VCcall but is still inserted as "k".
                key = key.ToUpper
                VI = VCcall.IndexOf(key)
                ' Setting Handled discards the keystroke, so the character never reaches the box.
                If VI < 0 Then e.Handled = True
            ElseIf Me.ActiveControl.Name = "TbUtcDate" Or Me.ActiveControl.Name = "TbLocDate" Then
                key = key.ToUpper
                Dim VC1 As String = VCdateD
                ' The separator set follows the date format: a format such as "dd/MM/yyyy"
                ' contains "/" and selects VCdateS, otherwise VCdateD is used.
                If LogDefDateFmt.IndexOf("/") >= 0 Then VC1 = VCdateS
                VI = VC1.IndexOf(key)
                If VI < 0 Then e.Handled = True
            ElseIf Me.ActiveControl.Name = "TbUtcTime" Or Me.ActiveControl.Name = "TbLocTime" Then
                ' Time, notes, report and frequency keys are not uppercased, so they must match
                ' their allowed set exactly as typed.
                VI = VCtimes.IndexOf(key)
                If VI < 0 Then e.Handled = True
            ElseIf Me.ActiveControl.Name = "TbNotes" Then
                VI = VCnotes.IndexOf(key)
                If VI < 0 Then e.Handled = True
            ElseIf Me.ActiveControl.Name = "TbTheirReptToMe" Or Me.ActiveControl.Name = "TbMyReptToThem" Then
                VI = VCreport.IndexOf(key)
                If VI < 0 Then e.Handled = True
            ElseIf Me.ActiveControl.Name = "TbFreq" Then
                VI = VCfreq.IndexOf(key)
                If VI < 0 Then e.Handled = True
            Else
            End If

        Catch ex As Exception
            Dim exs As String
            exs = ex.Message.ToString
            MessageBoxText = "FormMm  ..  Tb-Call-KeyPress" & vbCrLf & vbCrLf _
                    & exs
            CommonErrorAbortRoutine()
        End Try

    End Sub


End Class
