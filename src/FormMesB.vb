' A modal message box whose load handler sizes and places itself and its controls using shared
' screen-ratio and parent-form geometry values. It then fills the title and body from shared
' message variables and shows the Yes and No buttons only when shared flags ask for them. Each
' button handler stores the choice as a lowercase word in MessageBoxResponse and sets
' DialogResult, which closes a form shown with ShowDialog. Option Compare Text makes string checks
' such as "h", "Y" and "E" ignore case.
Option Compare Text

Public Class FormMesB

    Private Sub ButtonCancel_Click() Handles ButtonCancel.Click
        MessageBoxResponse = "cancel"
        DialogResult = DialogResult.Cancel
    End Sub
    Private Sub ButtonNo_Click() Handles ButtonNo.Click
        MessageBoxResponse = "no"
        DialogResult = DialogResult.No
    End Sub
    Private Sub ButtonYes_Click() Handles ButtonYes.Click
        MessageBoxResponse = "yes"
        DialogResult = DialogResult.Yes
    End Sub
    Private Sub FormMesB_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Pressing n runs the Cancel handler, so the stored response is "cancel".
        If e.KeyChar = "n"c Then
            ButtonCancel_Click()
        End If
    End Sub

    Private Sub FormMb_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Try
            Dim BoxSpace As Integer, BoxRow As Integer, Relationship As Integer
            Dim MidAbs As Integer, NewFontHt As Single = 12
            Dim FMes As Font

            ' The second test can override the first. Both ratios must pass, so ratios of 1.4 wide
            ' and 1.2 high give 14, because the height ratio fails 1.33.
            If ScrWidRatio > 1.16 And ScrHtRatio > 1.16 Then
                NewFontHt = 14
            End If
            If ScrWidRatio > 1.33 And ScrHtRatio > 1.33 Then
                NewFontHt = 16
            End If
            FMes = New Font(LabTb.Font.Name, NewFontHt, LabTb.Font.Style, LabTb.Font.Unit)
            ' One row height, scaled from the hidden TbDummy's design height, is shared by the
            ' title and all three buttons. For example, 20 px at a ratio of 1.5 gives 30.
            BoxRow = TbDummy.Height * ScrHtRatio
            ' This sets a cancel result for very short text, but the layout below still runs.
            If MessageBoxText.Length < 5 Then
                DialogResult = DialogResult.Cancel
            End If

            ' "h" gives a half-height box starting a quarter of the way down. For example, a
            ' FormHeight of 600 gives top FormTop+150 and height 300. Otherwise the box is 80%
            ' high. Width and left offset are the same in both cases.
            If MessageBoxSize = "h" Then
                Top = FormTop + CInt(0.25 * FormHeight)
                Height = CInt(0.50 * FormHeight)
                Left = FormLeft + CInt(0.10 * FormWidth)
                Width = CInt(0.80 * FormWidth)
            Else
                Top = FormTop + CInt(0.10 * FormHeight)
                Height = CInt(0.80 * FormHeight)
                Left = FormLeft + CInt(0.10 * FormWidth)
                Width = CInt(0.80 * FormWidth)
            End If

            'Message title field:
            LabTb.Top = 20 * ScrHtRatio
            LabTb.Left = 20 * ScrWidRatio
            LabTb.Font = FMes
            LabTb.Width = Width - CInt(45 * ScrWidRatio)
            LabTb.Height = BoxRow
            ' This is the title's right edge, used below to right-align the Cancel button.
            MidAbs = LabTb.Left + LabTb.Width

            LabBot.BorderStyle = BorderStyle.None
            LabBot.Height = 14 * ScrHtRatio
            LabBot.Dock = DockStyle.Bottom
            LabBot.Visible = False

            TbDummy.Visible = False

            ButtonYes.Enabled = False
            ButtonYes.Visible = False
            ButtonNo.Enabled = False
            ButtonNo.Visible = False
            ButtonCancel.Enabled = True

            ' The buttons sit one row above the bottom-docked LabBot, so LabBot must be set up
            ' first.
            ButtonYes.Top = LabBot.Top - BoxRow
            ButtonYes.Left = LabTb.Left
            ButtonYes.Font = FMes
            ' Design widths are multiplied by the ratio each time the form loads.
            ButtonYes.Width = ButtonYes.Width * ScrWidRatio
            ButtonYes.Height = BoxRow
            ButtonNo.Top = ButtonYes.Top
            ButtonNo.Left = ButtonYes.Left + ButtonYes.Width + 16 * FormColSpace
            ButtonNo.Font = FMes
            ButtonNo.Width = ButtonNo.Width * ScrWidRatio
            ButtonNo.Height = BoxRow
            ButtonCancel.Font = FMes
            ButtonCancel.Height = BoxRow
            ButtonCancel.Top = ButtonYes.Top
            ButtonCancel.Width = ButtonCancel.Width * ScrWidRatio
            ButtonCancel.Left = MidAbs - ButtonCancel.Width
            ButtonCancel.Text = MessageBoxCancelButtonText

            ' Yes and No start hidden and disabled and appear only when their flags are set.
            ' Cancel is always enabled.
            If DispYesButtonInMesBox Then
                ButtonYes.Enabled = True
                ButtonYes.Visible = True
            End If
            If DispNoButtonInMesBox Then
                ButtonNo.Enabled = True
                ButtonNo.Visible = True
            End If

            BoxSpace = ButtonYes.Top - (LabTb.Top + LabTb.Height)
            'Multi line field with reading text:
            TbMesOuter.Top = LabTb.Top + LabTb.Height + 2 * FormRowSpace
            TbMesOuter.Left = LabTb.Left + CInt(ScrWidRatio)
            TbMesOuter.Width = LabTb.Width - CInt(2 * ScrWidRatio)
            TbMesOuter.Height = ButtonYes.Top - (LabTb.Top + LabTb.Height) - 6 * FormRowSpace
            'Multi line field with reading text:
            TbMes.Font = FMes
            TbMes.Top = TbMesOuter.Top + 4 * FormRowSpace
            TbMes.Left = TbMesOuter.Left + 5 * FormColSpace
            TbMes.Width = TbMesOuter.Width - 7 * FormColSpace
            TbMes.Height = TbMesOuter.Height - 6 * FormRowSpace
            TbMes.BorderStyle = BorderStyle.None
            If MessageBoxScrollBarYn = "Y" Then
                TbMes.ScrollBars = ScrollBars.Vertical
            Else
                TbMes.ScrollBars = ScrollBars.None
            End If

            ' All three kinds colour the title yellow. Only "E" replaces the title text and sets
            ' AbortDueToCritErr.
            If MessageBoxNoteWarnOrErr = "N" Then
                LabTb.BackColor = Color.Yellow
            End If
            If MessageBoxNoteWarnOrErr = "W" Then
                LabTb.BackColor = Color.Yellow
            End If
            If MessageBoxNoteWarnOrErr = "E" Then
                LabTb.BackColor = Color.Yellow
                MessageBoxTitleBar = "  Due to a critical error,  the program is about to stop."
                AbortDueToCritErr = True
            End If
            LabTb.Text = MessageBoxTitleBar
            TbMes.Text = MessageBoxText
            TbMes.Visible = True
            TbMes.BringToFront()

        Catch
            ' Any exception during layout puts the form and step name into MessageBoxText before
            ' the abort routine runs.
            MessageBoxText = "FormMesB  ..  Form-Load"
            CommonErrorAbortRoutine()
        End Try

    End Sub

End Class
