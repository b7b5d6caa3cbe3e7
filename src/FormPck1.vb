''' <summary>
''' Shows a modal pick box with a yellow title label, a message area and one row of two to six
''' numbered buttons plus Cancel. The layout is sized and placed from shared screen ratios and
''' main-form geometry. The load handler reads DispPickMesBoxTitleBar, MessageBoxText and
''' DispPickMesBoxNumButtons, so these must be set before the form is shown. Each numbered button,
''' or its digit key, writes its number as text into the shared MessageBoxResponse and closes the
''' dialog with Ignore. Cancel writes "cancel" and returns Cancel, so the chosen number travels back
''' through MessageBoxResponse, not the dialog result.
''' </summary>
Public Class FormPck1

    ''' <summary>
    ''' Declared without parameters so the Handles clause still binds it and the key handler can
    ''' call it directly. Setting DialogResult closes a modally shown form, and every numbered
    ''' button returns Ignore, so only MessageBoxResponse, here "1", tells the picks apart.
    ''' </summary>
    Private Sub Button1_Click() Handles Button1.Click
        MessageBoxResponse = "1"
        DialogResult = DialogResult.Ignore
        Exit Sub
    End Sub

    Private Sub Button2_Click() Handles Button2.Click
        MessageBoxResponse = "2"
        DialogResult = DialogResult.Ignore
        Exit Sub
    End Sub

    Private Sub Button3_Click() Handles Button3.Click
        MessageBoxResponse = "3"
        DialogResult = DialogResult.Ignore
        Exit Sub
    End Sub

    Private Sub Button4_Click() Handles Button4.Click
        MessageBoxResponse = "4"
        DialogResult = DialogResult.Ignore
        Exit Sub
    End Sub

    Private Sub Button5_Click() Handles Button5.Click
        MessageBoxResponse = "5"
        DialogResult = DialogResult.Ignore
        Exit Sub
    End Sub

    Private Sub Button6_Click() Handles Button6.Click
        MessageBoxResponse = "6"
        DialogResult = DialogResult.Ignore
        Exit Sub
    End Sub

    ''' <summary>
    ''' Apart from the load-time count check, this is the only path that returns Cancel, and
    ''' MessageBoxResponse gets "cancel" rather than a digit.
    ''' </summary>
    Private Sub ButtonCancel_Click(sender As Object, e As EventArgs) Handles ButtonCancel.Click
        MessageBoxResponse = "cancel"
        DialogResult = DialogResult.Cancel
    End Sub

    Private Sub FormPck1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles MyBase.KeyPress
        ' Pick a button with the number keys
        If e.KeyChar = "1"c Then Button1_Click()
        If e.KeyChar = "2"c Then Button2_Click()
        ' Keys 1 and 2 always act because both buttons are always shown. Keys 3 to 6 act only when
        ' the count makes that button visible, so with a count of 4 the keys 5 and 6 are ignored.
        If DispPickMesBoxNumButtons > 2 Then
            If e.KeyChar = "3"c Then Button3_Click()
        End If
        If DispPickMesBoxNumButtons > 3 Then
            If e.KeyChar = "4"c Then Button4_Click()
        End If
        If DispPickMesBoxNumButtons > 4 Then
            If e.KeyChar = "5"c Then Button5_Click()
        End If
        If DispPickMesBoxNumButtons > 5 Then
            If e.KeyChar = "6"c Then Button6_Click()
        End If
    End Sub

    Private Sub FormMb_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' This is a pick box with no scroll bars, so there is only one button row.
            ' The text does not wrap around but is truncated.  
            ' This box is capable of up to 6 buttons, but only displays if there are 2 or more buttons.
            ' Vertical scrolling is just not needed.

            Dim ButtonHeight As Integer
            Dim ButtonRight As Integer
            Dim LabWorkHoriz As Integer
            Dim ButtonFontSize As Single

            ' Set up the font and font size.
            ButtonFontSize = 12
            ' Both ratios must pass a threshold, so the smaller one rules: ratios of 1.25 wide and
            ' 1.4 high give 14, not 16. When both thresholds pass, the later line overrides the
            ' earlier one.
            If ScrWidRatio > 1.16 And ScrHtRatio > 1.16 Then ButtonFontSize = 14
            If ScrWidRatio > 1.33 And ScrHtRatio > 1.33 Then ButtonFontSize = 16
            ' Keeps the title label's face, style and unit so only the size changes. The same font
            ' object is then shared by the title, the message and all the buttons.
            Dim ButtonFont = New System.Drawing.Font(LabTb.Font.Name, ButtonFontSize, LabTb.Font.Style, LabTb.Font.Unit)

            ' Set-up the buttons' height, widths, font size,and positions.
            ButtonHeight = CType(TbDummy.Height * ScrHtRatio, Integer)

            'Spread the form out
            Me.Top = FormTop + CType(0.2 * FormHeight, Integer)
            Me.Height = CType(0.6 * FormHeight, Integer)
            Me.Left = FormLeft + CType(0.1 * FormWidth, Integer)
            Me.Width = CType(0.8 * FormWidth, Integer)
            Me.Refresh()

            ' Make some fields invisible
            PbNoFocus.Visible = False
            TbDummy.Visible = False

            'Format the first label, used as a form title bar
            LabTb.Top = CType(20 * ScrHtRatio, Integer)
            LabTb.Left = CType(20 * ScrWidRatio, Integer)
            LabTb.Font = ButtonFont
            LabTb.Width = Me.Width - CType(45 * ScrWidRatio, Integer)
            LabTb.Height = ButtonHeight
            LabTb.BackColor = Color.Yellow
            LabTb.Text = DispPickMesBoxTitleBar

            'Set up the pick boxes
            ButtonRight = LabTb.Left + LabTb.Width
            LabBot.BorderStyle = BorderStyle.None
            LabBot.Height = CType(10 * ScrHtRatio, Integer)
            ' Docking moves the hidden label to the bottom of the client area, so its Top is the
            ' anchor that the button row is placed above.
            LabBot.Dock = DockStyle.Bottom
            LabBot.Visible = False

            ' Buttons 1 and 2 are always shown, while 3 to 6 start hidden and disabled and are
            ' turned on below according to the count.
            Button1.Enabled = True
            Button1.Visible = True
            Button2.Enabled = True
            Button2.Visible = True
            Button3.Enabled = False
            Button3.Visible = False
            Button4.Enabled = False
            Button4.Visible = False
            Button5.Enabled = False
            Button5.Visible = False
            Button6.Enabled = False
            Button6.Visible = False

            'Button 1
            Button1.Top = LabBot.Top - FormRowSpace - ButtonHeight
            Button1.Left = LabTb.Left
            Button1.Font = ButtonFont
            ' Scales the width set for Button1 on the form. Every other numbered button copies
            ' this width, so the row is evenly spaced with gaps of twice FormColSpace.
            Button1.Width = CType(Button1.Width * ScrWidRatio, Integer)
            Button1.Height = ButtonHeight
            'Button2
            Button2.Top = Button1.Top
            ' Positions for buttons 3 to 6 are computed even when those buttons stay hidden, so
            ' turning one on needs no further layout.
            Button2.Left = Button1.Left + Button1.Width + CType(2 * FormColSpace, Integer)
            Button2.Font = ButtonFont
            Button2.Width = Button1.Width
            Button2.Height = ButtonHeight
            'Button3
            Button3.Top = Button1.Top
            Button3.Left = Button2.Left + Button2.Width + CType(2 * FormColSpace, Integer)
            Button3.Font = ButtonFont
            Button3.Width = Button1.Width
            Button3.Height = ButtonHeight
            'Button4
            Button4.Top = Button1.Top
            Button4.Left = Button3.Left + Button3.Width + CType(2 * FormColSpace, Integer)
            Button4.Font = ButtonFont
            Button4.Width = Button1.Width
            Button4.Height = ButtonHeight
            'Button5
            Button5.Top = Button1.Top
            Button5.Left = Button4.Left + Button4.Width + CType(2 * FormColSpace, Integer)
            Button5.Font = ButtonFont
            Button5.Width = Button1.Width
            Button5.Height = ButtonHeight
            'Button6
            Button6.Top = Button1.Top
            Button6.Left = Button5.Left + Button5.Width + CType(2 * FormColSpace, Integer)
            Button6.Font = ButtonFont
            Button6.Width = Button1.Width
            Button6.Height = ButtonHeight
            'Cancel Button
            ButtonCancel.Font = ButtonFont
            ButtonCancel.Top = Button1.Top
            ButtonCancel.Width = CType(ButtonCancel.Width * ScrWidRatio, Integer)
            ' Cancel sits at the right end of the row regardless of how many numbered buttons are
            ' shown.
            ButtonCancel.Left = ButtonRight - ButtonCancel.Width
            ButtonCancel.Height = ButtonHeight
            '
            If DispPickMesBoxNumButtons > 2 Then
                Button3.Enabled = True
                Button3.Visible = True
            End If
            If DispPickMesBoxNumButtons > 3 Then
                Button4.Enabled = True
                Button4.Visible = True
            End If
            If DispPickMesBoxNumButtons > 4 Then
                Button5.Enabled = True
                Button5.Visible = True
            End If
            If DispPickMesBoxNumButtons > 5 Then
                Button6.Enabled = True
                Button6.Visible = True
            End If

            'Format the message boxes to be in the center.  With a border
            ' First Outer Label
            LabWorkHoriz = Button1.Top - (LabTb.Top + LabTb.Height)
            ' The outer label fills the space between the title label and the button row, less
            ' margins in multiples of FormRowSpace.
            LabMesOuter.Top = LabTb.Top + LabTb.Height + (2 * FormRowSpace)
            LabMesOuter.Left = LabTb.Left
            LabMesOuter.Width = LabTb.Width - CType(2 * ScrWidRatio, Integer)
            LabMesOuter.Height = Button1.Top - (LabTb.Top + LabTb.Height) - (6 * FormRowSpace)
            'label
            LabMes.Top = LabMesOuter.Top + (3 * FormRowSpace)
            LabMes.Left = LabMesOuter.Left + (4 * FormColSpace)
            LabMes.Font = ButtonFont
            LabMes.Width = LabMesOuter.Width - (4 * FormRowSpace)
            LabMes.Height = LabMesOuter.Height - (8 * FormColSpace)
            LabMes.BorderStyle = BorderStyle.None
            LabMes.Text = MessageBoxText
            LabMes.BringToFront()
            'Just do some error checking
            If DispPickMesBoxNumButtons < 2 Or DispPickMesBoxNumButtons > 6 Then
                DialogResult = DialogResult.Cancel
            End If


        Catch ex As Exception
            'This should not happen
        End Try
    End Sub
End Class
