' Lays out a print-or-QSL form whose controls are sized and placed from the screen ratios
' ScrWidRatio and ScrHtRatio, and routes the user's task choices to the export, print and QSL-flag
' routines. ReSizeTheForm must run first, because it sets NewFont and TbHt, which every later row
' depends on. PanelML, PanelSrqc and the notes box are all given ListViewLog's exact bounds, so
' each one covers the record list while it is shown. EnableDisableButtons("off") is called when an
' overlay opens, and EnableDisableButtons("on") when it closes. Option Compare Text makes every =
' and <> string test here case-insensitive, including the ReturningToFormMmFrom checks.
Option Compare Text

Imports System.Data.OleDb
Imports System.Math
Imports System.Drawing.Printing

Partial Public Class FormPrtQ
    Inherits System.Windows.Forms.Form

#Region "  ReSize-The-Form --------------------------------------------------------- Start"

    ''' <summary>
    ''' Rows are positioned in a fixed order. The font and TbHt come first. Then the right and
    ''' bottom edges come from docked, hidden labels. Bottom-anchored rows stack upward from LabBot,
    ''' and the list fills the gap between LabHint and ButtonSelAll. Any exception is shown through
    ''' MessageBoxText and passed to CommonErrorAbortRoutine.
    ''' </summary>
    Private Sub ReSizeTheForm()
        Try

            '  Redefine how the form is displayed and how each control is displayed.
            Top = FormTop
            Left = FormLeft
            Width = FormWidth
            Height = FormHeight

            '  Redefine the font size.  Then, set the textbox height for this font size.
            Dim FontSize As Single
            ' Both ratios must pass a threshold before the font grows. For example, ratios of 1.25
            ' and 1.20 both exceed 1.16 but not 1.33, giving 14. A width ratio of 1.4 with a
            ' height ratio of 1.1 stays at 12.
            FontSize = 12
            If ScrWidRatio > 1.16 And ScrHtRatio > 1.16 Then FontSize = 14
            If ScrWidRatio > 1.33 And ScrHtRatio > 1.33 Then FontSize = 16
            NewFont = New Font(TbDummy.Font.Name, FontSize, TbDummy.Font.Style, TbDummy.Font.Unit)
            Dim LeftRtEdge, RightRtEdge As Integer
            ' Left margin scaled by width, e.g. CInt(16 * 1.25) = 20 pixels.
            LeftRtEdge = CInt(16 * ScrWidRatio)
            LabRtEdge.BorderStyle = System.Windows.Forms.BorderStyle.None
            LabRtEdge.Width = CInt(16 * ScrWidRatio)
            LabRtEdge.Dock = DockStyle.Right
            LabRtEdge.Visible = False
            ' Once docked to the right, the hidden label's Left marks the right margin for every
            ' right-aligned control below.
            RightRtEdge = LabRtEdge.Left
            TbDummy.Font = NewFont
            ' TbHt is read back after the new font is applied, so the box reports the height that
            ' font needs; every row below uses it.
            TbHt = TbDummy.Height

            '  Precautionary code.
            PanelML.Enabled = False
            PanelML.Visible = False
            PanelSrqc.Enabled = False
            PanelSrqc.Visible = False
            PanelNoFoc.Enabled = False
            PanelNoFoc.Visible = False
            TbNotesOuter.Enabled = False
            TbNotesOuter.Visible = False
            TbNotes.Enabled = False
            TbNotes.Visible = False

            '  Line 1  ..  LabHint
            LabHint.Top = CInt(16 * ScrHtRatio)
            LabHint.Left = LeftRtEdge
            LabHint.Font = NewFont
            LabHint.Width = RightRtEdge - LeftRtEdge
            LabHint.Height = TbHt

            '  Bottom line  ..  LabBot
            LabBot.BorderStyle = System.Windows.Forms.BorderStyle.None
            ' A docked-bottom, hidden label reserves a scaled bottom margin; its Top is the
            ' baseline for the lowest row.
            LabBot.Height = CInt(16 * ScrHtRatio)
            LabBot.Dock = DockStyle.Bottom
            LabBot.Visible = False

            '  Line 2  ..  ComboTask
            ComboTask.Top = LabBot.Top - TbHt
            ComboTask.Left = LabHint.Left
            ComboTask.Font = NewFont
            ComboTask.Width = CInt(ComboTask.Width * ScrWidRatio)
            ComboTask.Height = TbHt

            '  Line 2  ..  LabDone
            LabDone.Top = ComboTask.Top
            ' LabDone starts four column spaces to the right of the combo's scaled width, which
            ' must already be set.
            LabDone.Left = ComboTask.Left + ComboTask.Width + 4 * FormColSpace
            LabDone.Font = NewFont
            LabDone.Width = CInt(LabDone.Width * ScrWidRatio)
            LabDone.Height = TbHt
            LabDone.Visible = False

            '  Line 2  ..  BtnExit
            ButtonExit.Font = NewFont
            ButtonExit.Top = ComboTask.Top
            ButtonExit.Width = CInt(ButtonExit.Width * ScrWidRatio)
            ' Right-aligned against the docked edge label, so the button's right side lines up
            ' with the list's right side.
            ButtonExit.Left = RightRtEdge - ButtonExit.Width
            ButtonExit.Height = TbHt

            '  Line 3  ..  ButtonSelAll
            ButtonSelAll.Font = NewFont
            ButtonSelAll.Height = TbHt
            ButtonSelAll.Top = ComboTask.Top - FormRowSpace - ButtonSelAll.Height
            ButtonSelAll.Left = ComboTask.Left
            ButtonSelAll.Width = CInt(ButtonSelAll.Width * ScrWidRatio)

            '  Line 3  ..  TbDummy
            TbDummy.Top = ButtonSelAll.Top
            TbDummy.Left = ButtonSelAll.Left + ButtonSelAll.Width + FormColSpace
            TbDummy.Visible = False

            '  Line 3  ..  PanelNoFoc
            PanelNoFoc.Top = ButtonSelAll.Top
            PanelNoFoc.Left = TbDummy.Left + TbDummy.Width + FormColSpace
            PanelNoFoc.Visible = False

            '  Line 3  ..  ButtonQm
            ButtonQm.Font = NewFont
            ButtonQm.Top = ButtonSelAll.Top
            ButtonQm.Width = CInt(ButtonQm.Width * ScrWidRatio)
            ButtonQm.Left = RightRtEdge - ButtonQm.Width
            ButtonQm.Height = TbHt

            ''''''''''''''''''''''''''''''''''''''''''''
            '  LISTVIEWLOG  ..  Display a list of records.
            '  Background color is set to (Window) when creating the listviewlog.

            ListViewLog.Top = LabHint.Top + LabHint.Height + FormRowSpace
            ListViewLog.Left = LabHint.Left
            ListViewLog.Font = NewFont
            ListViewLog.Width = LabHint.Width
            ListViewLog.Height = ButtonSelAll.Top - (2 * FormRowSpace) - ListViewLog.Top


            '''''''''''''
            '  PANEL-ML  ..  There are three labels on this panel.

            PanelML.Top = ListViewLog.Top
            PanelML.Left = ListViewLog.Left
            PanelML.Width = ListViewLog.Width
            PanelML.Height = ListViewLog.Height

            '  PanelLabSheet  ..  an inner panel to display the label-template.
            Dim LeftEdgeLabel As Integer
            Dim LabSpacer, RightEdgeLabel As Integer
            PanelLabSheet.Top = 4 * FormRowSpace
            PanelLabSheet.Left = 7 * FormColSpace
            ' These Double products are converted implicitly to the Integer properties.
            PanelLabSheet.Width = 0.35 * PanelML.Width
            ' The sheet height uses LabML1's height as it stands before LabML1.Height is set to
            ' TbHt further down.
            PanelLabSheet.Height = (7 * LabML1.Height) + (9 * FormRowSpace)
            LabML1.Width = 0.4 * PanelLabSheet.Width
            ' Two label columns take 80% of the sheet; the remaining 20% is split into thirds for
            ' spacing. With a 350-pixel sheet, the labels are 140 wide, 70 is left, and LabSpacer
            ' = 70 / 3, stored as 23.
            RightEdgeLabel = PanelLabSheet.Width - (2 * LabML1.Width)
            LabSpacer = RightEdgeLabel / 3

            '  Form 1600  ..  Line 1 and Column 1 and 2
            LabMLSdown.Top = FormRowSpace
            LabMLSdown.Font = NewFont
            LabMLSdown.Width = 0.3 * PanelLabSheet.Width
            ' This Left is provisional; it is recomputed after the label columns are placed, to
            ' center this label.
            LabMLSdown.Left = LabMLSdown.Width
            LabMLSdown.Height = TbHt

            '  Form 1660  ..  Line 2
            LabML1.Top = LabMLSdown.Top + LabMLSdown.Height + FormRowSpace
            LabML1.Left = LabSpacer
            LabML1.Font = NewFont
            LabML1.Height = TbHt

            LabML2.Top = LabML1.Top
            LabML2.Left = LabML1.Left + LabML1.Width + LabSpacer
            LabML2.Font = NewFont
            LabML2.Width = LabML1.Width
            LabML2.Height = TbHt

            ' Each row of the sample sheet is placed below the row before it with a small gap, in
            ' two columns that reuse LabML1's and LabML2's positions and widths.
            LabML4.Top = LabML1.Top + LabML1.Height + 2
            LabML4.Left = LabML1.Left
            LabML4.Font = NewFont
            LabML4.Text = "3"
            LabML4.Width = LabML1.Width
            LabML4.Height = TbHt

            LabML5.Top = LabML4.Top
            LabML5.Left = LabML2.Left
            LabML5.Font = NewFont
            LabML5.Text = "4"
            LabML5.Width = LabML2.Width
            LabML5.Height = TbHt

            LabMLa1.Top = LabML4.Top + LabML4.Height + 2
            LabMLa1.Left = LabML1.Left
            LabMLa1.Font = NewFont
            LabMLa1.Width = LabML1.Width
            LabMLa1.Height = TbHt

            LabMLa2.Top = LabMLa1.Top
            LabMLa2.Left = LabML5.Left
            LabMLa2.Font = NewFont
            LabMLa2.Width = LabML5.Width
            LabMLa2.Height = TbHt

            LabMLb1.Top = LabMLa1.Top + LabMLa1.Height + 1
            LabMLb1.Left = LabML1.Left
            LabMLb1.Font = NewFont
            LabMLb1.Width = LabML1.Width
            LabMLb1.Height = TbHt

            LabMLb2.Top = LabMLb1.Top
            LabMLb2.Left = LabML5.Left
            LabMLb2.Font = NewFont
            LabMLb2.Width = LabML5.Width
            LabMLb2.Height = TbHt

            LabMLc1.Top = LabMLb1.Top + LabMLb1.Height + 1
            LabMLc1.Left = LabML1.Left
            LabMLc1.Font = NewFont
            LabMLc1.Width = LabMLa1.Width
            LabMLc1.Height = TbHt

            LabMLc2.Top = LabMLc1.Top
            LabMLc2.Left = LabML5.Left
            LabMLc2.Font = NewFont
            LabMLc2.Width = LabML5.Width
            LabMLc2.Height = TbHt

            LabML28.Top = LabMLc1.Top + LabMLc1.Height + 2
            LabML28.Left = LabML1.Left
            LabML28.Font = NewFont
            ' The last visible row is numbered 19 and 20, matching the 1 to 20 range asked for in
            ' LabMLstart.
            LabML28.Text = "19"
            LabML28.Width = LabML1.Width
            LabML28.Height = TbHt

            LabML29.Top = LabML28.Top
            LabML29.Left = LabML5.Left
            LabML29.Font = NewFont
            LabML29.Text = "20"
            LabML29.Width = LabML5.Width
            LabML29.Height = TbHt

            ' Centers LabMLSdown over the two columns. For example, the row width is 140 + 23 +
            ' 140 = 303 and the label width is 0.3 * 350 = 105, so (303 - 105) / 2 = 99 and Left =
            ' 23 + 99 = 122.
            LeftEdgeLabel = LabML1.Width + LabSpacer + LabML2.Width - LabMLSdown.Width
            LeftEdgeLabel = CInt(LeftEdgeLabel / 2)
            LabMLSdown.Left = LabML1.Left + LeftEdgeLabel
            ' Third-column labels are hidden, so the sample sheet shows two columns.
            LabML3.Visible = False
            LabML6.Visible = False
            LabMLa3.Visible = False
            LabMLb3.Visible = False
            LabMLc3.Visible = False
            LabML30.Visible = False
            LabPanRtEdge.BorderStyle = System.Windows.Forms.BorderStyle.None
            LabPanRtEdge.Width = CInt(16 * ScrWidRatio)
            LabPanRtEdge.Dock = DockStyle.Right
            LabPanRtEdge.Visible = False
            ' Same docked-hidden-label technique as the form's right edge, giving a right margin
            ' for the margin-entry fields.
            Dim RightRtEdgePan As Integer = LabPanRtEdge.Left
            Dim LeftRtEdgePan As Integer = PanelLabSheet.Left + PanelLabSheet.Width + (12 * FormColSpace)
            RadButMLprtTest.Top = PanelLabSheet.Top
            RadButMLprtTest.Left = LeftRtEdgePan
            RadButMLprtTest.Font = NewFont
            RadButMLprtTest.Width = CInt(RadButMLprtTest.Width * ScrWidRatio)
            RadButMLprtTest.Height = TbHt
            RadButMLsetMar.Top = RadButMLprtTest.Top + RadButMLprtTest.Height + (2 * FormRowSpace)
            RadButMLsetMar.Left = LeftRtEdgePan
            RadButMLsetMar.Font = NewFont
            RadButMLsetMar.Width = CInt(RadButMLsetMar.Width * ScrWidRatio)
            RadButMLsetMar.Height = TbHt
            ' Setting margins is the default choice, so leaving PanelML prints a test page only
            ' when the user has picked the other radio button.
            RadButMLsetMar.Checked = True
            RadButMLprtTest.Checked = False

            '  BOTTOM-LINE of Panel  ..  BtnMLexit
            LabPanBot.BorderStyle = System.Windows.Forms.BorderStyle.None
            LabPanBot.Height = CInt(20 * ScrHtRatio)
            LabPanBot.Dock = DockStyle.Bottom
            LabPanBot.Visible = False
            ButtonMLexit.Font = NewFont
            ButtonMLexit.Height = TbHt
            ButtonMLexit.Top = LabPanBot.Top - ButtonMLexit.Height
            ButtonMLexit.Left = PanelLabSheet.Left
            ButtonMLexit.Width = CInt(ButtonMLexit.Width * ScrWidRatio)
            TbMLstart.Font = NewFont
            ' TbMLstart is widened before LabMLstart's width is computed, because that width
            ' subtracts it.
            TbMLstart.Width = CInt(TbMLstart.Width * ScrWidRatio)
            LabMLstart.Font = NewFont
            LabMLstart.Left = LeftRtEdgePan
            LabMLstart.Height = CInt(LabMLstart.Height * ScrHtRatio)
            LabMLstart.Top = LabPanBot.Top - LabMLstart.Height
            ' The prompt label takes all the width between the radio-button column and the right
            ' edge, minus the text box and two column spaces.
            LabMLstart.Width = RightRtEdgePan - LeftRtEdgePan - TbMLstart.Width - (2 * FormColSpace)
            LabMLstart.Text = "Which label do you want to start with ?     Enter a number from 1 to 20.     (ignore this field if printing a test page.)"
            ' The text box is pushed down inside the taller prompt label's area instead of
            ' aligning with its top.
            TbMLstart.Top = LabMLstart.Top + (5 * FormRowSpace)
            TbMLstart.Left = LabMLstart.Left + LabMLstart.Width + (2 * FormColSpace)
            TbMLstart.Height = TbHt
            ' Default starting label and default top margin, in the units the prompt text
            ' describes.
            TbMLstart.Text = "1"
            LabMLdown.Font = NewFont
            LabMLdown.Height = CInt(LabMLdown.Height * ScrHtRatio)
            LabMLdown.Top = LabMLstart.Top - (2 * FormRowSpace) - LabMLdown.Height
            LabMLdown.Left = LabMLstart.Left
            LabMLdown.Width = LabMLstart.Width
            LabMLdown.Text = "Enter the top (down) margin for your printer.     To skip down 1/4 of an inch,  enter 0.25.     Enter a number from 0.00 to 2.00."
            TbMLdown.Top = LabMLdown.Top + (4 * FormRowSpace)
            TbMLdown.Left = TbMLstart.Left
            TbMLdown.Font = NewFont
            TbMLdown.Width = TbMLstart.Width
            TbMLdown.Height = TbHt
            TbMLdown.Text = "0.45"


            '''''''''''''
            '  PANEL-SRQC  ..  set-qsl-received-or-sent

            PanelSrqc.Top = ListViewLog.Top
            PanelSrqc.Left = ListViewLog.Left
            PanelSrqc.Width = ListViewLog.Width
            PanelSrqc.Height = ListViewLog.Height

            '  LABsrqcS  ..  qsl sent
            LabSrqcS.Top = 5 * FormRowSpace
            LabSrqcS.Left = PanelSrqc.Left + (4 * FormColSpace)
            LabSrqcS.Font = NewFont
            LabSrqcS.Width = CInt(LabSrqcS.Width * ScrWidRatio)
            LabSrqcS.Font = NewFont

            '  LABsrqcR  ..  qsl received
            LabSrqcR.Top = LabSrqcS.Top + LabSrqcS.Height + (4 * FormRowSpace)
            LabSrqcR.Left = LabSrqcS.Left
            LabSrqcR.Font = NewFont
            LabSrqcR.Width = CInt(LabSrqcR.Width * ScrWidRatio)
            LabSrqcR.Font = NewFont

            '  LABsrqcQ  ..  qsl not needed
            LabSrqcQ.Top = LabSrqcR.Top + LabSrqcR.Height + (4 * FormRowSpace)
            LabSrqcQ.Left = LabSrqcS.Left
            LabSrqcQ.Font = NewFont
            LabSrqcQ.Width = CInt(LabSrqcQ.Width * ScrWidRatio)
            LabSrqcQ.Font = NewFont

            '  LABsrqcC  ..  qsl confirmation
            LabSrqcC.Top = LabSrqcQ.Top + LabSrqcQ.Height + (4 * FormRowSpace)
            LabSrqcC.Left = LabSrqcS.Left
            LabSrqcC.Font = NewFont
            LabSrqcC.Width = CInt(LabSrqcC.Width * ScrWidRatio)
            LabSrqcC.Font = NewFont

            '  LABsrqcML  ..  qsl with Mail-Label option
            LabSrqcML.Top = LabSrqcC.Top + LabSrqcC.Height + (8 * FormRowSpace)
            LabSrqcML.Left = LabSrqcS.Left
            LabSrqcML.Font = NewFont
            LabSrqcML.Width = CInt(LabSrqcML.Width * ScrWidRatio)
            LabSrqcML.Font = NewFont

            '  LABsrqcCe  ..  confirmation emailed
            LabSrqcCe.Top = LabSrqcML.Top + LabSrqcML.Height + (4 * FormRowSpace)
            LabSrqcCe.Left = LabSrqcS.Left
            LabSrqcCe.Font = NewFont
            LabSrqcCe.Width = CInt(LabSrqcCe.Width * ScrWidRatio)
            LabSrqcCe.Font = NewFont

            '  PANEL-SRQC  ..  bottom-line contains the tbSrqcFld and the exit button on the right.
            LabSrqcBot.BorderStyle = System.Windows.Forms.BorderStyle.None
            LabSrqcBot.Height = CInt(20 * ScrHtRatio)
            LabSrqcBot.Dock = DockStyle.Bottom
            LabSrqcBot.Visible = False

            '  PANEL-SRQC  ..  TbSrqcFld
            TbSrqcFld.Font = NewFont
            TbSrqcFld.Height = TbHt
            TbSrqcFld.Top = LabSrqcBot.Top - TbSrqcFld.Height
            TbSrqcFld.Left = LabSrqcS.Left
            TbSrqcFld.Width = CInt(TbSrqcFld.Width * ScrWidRatio)

            '  PANEL-SRQC  ..  Exit button.
            LabSrqcRtEdge.BorderStyle = System.Windows.Forms.BorderStyle.None
            LabSrqcRtEdge.Width = CInt(20 * ScrWidRatio)
            LabSrqcRtEdge.Dock = DockStyle.Right
            LabSrqcRtEdge.Visible = False
            Dim RightRtEdgeSrqc As Integer = LabSrqcRtEdge.Left
            ButtonSrqcExit.Font = NewFont
            ButtonSrqcExit.Top = TbSrqcFld.Top
            ButtonSrqcExit.Width = CInt(ButtonSrqcExit.Width * ScrWidRatio)
            ' Right-aligned against the panel's own docked edge label.
            ButtonSrqcExit.Left = RightRtEdgeSrqc - ButtonSrqcExit.Width
            ButtonSrqcExit.Height = TbHt


            ''''''''''''''''''''''''''''
            '  PANEL-NOTES  ..  Display information about how to use the Prt-or-Qsl menu.
            TbNotesOuter.Top = ListViewLog.Top
            TbNotesOuter.Left = ListViewLog.Left
            TbNotesOuter.Width = ListViewLog.Width
            TbNotesOuter.Height = ListViewLog.Height
            TbNotes.Top = TbNotesOuter.Top + FormRowSpace
            TbNotes.Left = TbNotesOuter.Left + (4 * FormColSpace)
            TbNotes.Font = NewFont
            TbNotes.Width = TbNotesOuter.Width - (3 * FormRowSpace)
            TbNotes.Height = TbNotesOuter.Height - (4 * FormColSpace)
            TbNotes.BorderStyle = System.Windows.Forms.BorderStyle.None


        Catch ex As Exception
            Dim exstr As String = ex.Message.ToString()
            MessageBoxText = "FormPrtQ  ..  ReSize-The-Form" & vbCrLf & vbCrLf & exstr
            CommonErrorAbortRoutine()
        End Try


    End Sub

#End Region

#Region "  Set-printer-margins --------------------------------------------------- Start"

    ''' <summary>
    ''' Opens the margin panel over the list and turns off the other buttons; ButtonMLexit_Click
    ''' reverses both steps.
    ''' </summary>
    Private Sub SetPrinterMargins()

        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        '  Ensure that the correct buttons are displayed.

        LabHint.Text = "  set the printer margin and print a test page."
        PanelML.Enabled = True
        PanelML.Visible = True
        LabDone.Visible = False
        EnableDisableButtons("off")

    End Sub

#End Region

#Region "  BUTTON-EXIT-CLICK ------------------------------------------------------ Start"

    ''' <summary>
    ''' Does one of two jobs depending on ButtonExit's current text. If the text contains "hide the
    ''' notes" (set by ButtonQm_Click), it closes the notes. Otherwise it leaves the form for
    ''' FormMm.
    ''' </summary>
    Private Sub ButtonExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
                                                                  Handles ButtonExit.Click
        Try

            Dim mystr As String

            '  Determine if the button-text is asking to hide the TbNotes textbox.
            mystr = ButtonExit.Text
            ' The search ignores case, so any casing of that phrase on the button selects the
            ' notes-closing branch.
            Dim pos As Integer = mystr.IndexOf("hide the notes", StringComparison.CurrentCultureIgnoreCase)
            If pos >= 0 Then

                '  Button-text is asking to hide the TbNotes textbox.
                TbNotesOuter.Enabled = False
                TbNotesOuter.Visible = False
                TbNotes.Enabled = False
                TbNotes.Visible = False
                EnableDisableButtons("on")
                ' Restoring the text makes the next click take the return path.
                ButtonExit.Text = "go back to the main screen"
                Exit Sub
            End If

            '  Button-text is asking to return to FormMm.
            PrintDocumentX.Dispose()
            ' An empty ReturnCode means the user left directly; otherwise the task that set
            ' ReturnCode is reported to FormMm.
            If ReturnCode = "" Then ReturningToFormMmFrom = "Other-FormPrtQ"
            If ReturnCode <> "" Then ReturningToFormMmFrom = ReturnCode

            '  Clear any selected listview items.
            Dim K As Integer
            ' Repeats the same Clear call NumberOfRecordsInLog + 1 times; after the first call
            ' there is nothing left to clear.
            For K = 0 To NumberOfRecordsInLog
                ListViewLog.SelectedItems.Clear()
            Next K

            '  Return to FormMm.
            If ReturningToFormMmFrom = "Other-FormPrtQ" _
               Or ReturningToFormMmFrom = "Other-Export-Adi" _
               Or ReturningToFormMmFrom = "Other-Export-Ascii" _
               Or ReturningToFormMmFrom = "Other-Export-Lotw" _
               Or ReturningToFormMmFrom = "Other-Print-Mail-Labs" _
               Or ReturningToFormMmFrom = "Other-Print-Qsl-Cards" _
               Or ReturningToFormMmFrom = "Other-Print-Qsl-Labs" _
               Or ReturningToFormMmFrom = "Other-Flag-Qsls" Then
                ' Only these listed codes lead back to FormMm; for any other value the form stays
                ' open. FormMm is shown before this form hides, then told it is being returned to.
                FormMm.Show()
                Me.Hide()
                FormMm.ReturningFromAnotherForm()
            Else
                '  do nothing
            End If

        Catch ex As Exception
            Dim exerr As String
            exerr = ex.Message.ToString()
            MessageBoxText = "FormPrtQ  ..  Button-Exit-Click" & vbCrLf & vbCrLf & exerr
            CommonErrorAbortRoutine()
        End Try

    End Sub

#End Region

#Region "  BTN-ML-EXIT-CLICK ------------------------------------------------------ Start"

    ''' <summary>
    ''' Hides the margin panel and turns buttons back on. The test page prints only if the test
    ''' radio button is checked when the panel closes.
    ''' </summary>
    Private Sub ButtonMLexit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
                                                                  Handles ButtonMLexit.Click

        PanelML.Enabled = False
        PanelML.Visible = False
        EnableDisableButtons("on")
        If RadButMLprtTest.Checked Then PrintMLtestPage()

    End Sub

#End Region

#Region "  BTN-QM-QM-CLICK -------------------------------------------------------  Start"

    ''' <summary>
    ''' Builds a block of usage notes, shows it over the list, and switches ButtonExit into its
    ''' notes-closing mode.
    ''' </summary>
    Private Sub ButtonQm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
                                                            Handles ButtonQm.Click

        Dim FamNom, FamText As String
        Dim FontSize As Integer
        FamText = FontDialogX.Font.Name
        FontSize = FontDialogX.Font.Size
        CourierFontExists = False
        ' Scans every installed family for a name containing "Courier New" (ignoring case). A
        ' monospaced font keeps the sample label tables in the notes aligned; if none is found,
        ' TbNotes keeps its current font.
        For Each fam As FontFamily In FontFamily.Families
            FamNom = fam.Name
            If FamNom.IndexOf("Courier New", StringComparison.CurrentCultureIgnoreCase) >= 0 Then CourierFontExists = True
        Next fam
        If CourierFontExists Then
            Dim MyFont As New Font("Courier New", 12)
            TbNotes.Font = MyFont
        End If

        Dim C2 As String
        Dim mystr As String

        '  Instructions on how to select multiple log records.
        mystr = "To select individual records," + vbCrLf _
                + ".. hold the (Ctrl) key down while selecting the records." + vbCrLf + vbCrLf _
                + "To select a range of records," + vbCrLf _
                + ".. select the first record," + vbCrLf _
                + ".. press the (Shift) key and select the last record." + vbCrLf + vbCrLf

        '  Create an (adi) file.
        C2 = "=".PadRight(37, "="c)
        mystr = mystr & C2 & vbCrLf & "Exporting records to an (adi) file." & vbCrLf & C2 & vbCrLf & vbCrLf
        mystr = mystr + "Creating an (adi) file is the way to transfer log records from one logging program to a different logging program." + vbCrLf + vbCrLf _
                + "To transfer log records from one computer to another computer,  use backup and restore." + vbCrLf + vbCrLf
        mystr = mystr + "Unless you specify otherwise, the (adi) file .. LogFile.adi .. " + vbCrLf _
                + "will be stored in Folder .. C:\MicroLog Files (4p1)\TextFiles" + vbCrLf + vbCrLf

        '  Create a comma-delimited (ascii) file.
        C2 = "=".PadRight(37, "="c)
        mystr = mystr & C2 & vbCrLf & "Exporting records to an (ascii) file." & vbCrLf & C2 & vbCrLf & vbCrLf
        mystr = mystr + "Creating a comma-delimited (ascii) file is the way to transfer log records to Notepad, or Microsoft's Word or Microsoft's Excel." + vbCrLf + vbCrLf _
                + "This will allow you to use those programs to create customized reports." + vbCrLf + vbCrLf _
                + "The first record that is written to the ascii file will be the field-names .. call, date, time, etc." + vbCrLf + vbCrLf
        mystr = mystr + "Unless you specify otherwise, the (ascii) file .. LogFile.txt .. " + vbCrLf _
                + "will be stored in Folder .. C:\MicroLog Files (4p1)\TextFiles" + vbCrLf + vbCrLf

        '  Create an (LoTW) file.
        C2 = "=".PadRight(56, "="c)
        mystr = mystr & C2 & vbCrLf & "Exporting records to a Logbook of the world (LoTW) file." & vbCrLf & C2 & vbCrLf & vbCrLf
        mystr = mystr + "Logbook of the World (LoTW) is a way to get award credit for stations you have worked, without having to mail qsl cards as proof of contact." + vbCrLf + vbCrLf _
                + "For more information about LoTW, check the ARRL website .. www.arrl.org/lotw" + vbCrLf + vbCrLf _
                + "The file-format for an LoTW file is (adi)." + vbCrLf + vbCrLf
        mystr = mystr + "Unless you specify otherwise, the (LoTW) file .. LogFile.adi .. " + vbCrLf _
                + "will be stored in Folder .. C:\MicroLog Files (4p1)\TextFiles" + vbCrLf + vbCrLf

        '  Mailing label instructions.
        C2 = "=".PadRight(15, "="c)
        mystr = mystr & C2 & vbCrLf & "Mailing labels." & vbCrLf & C2 & vbCrLf & vbCrLf
        mystr = mystr + "You can print name and address mailing labels on any label-sheet that is compatable with the Avery 5160 or 5161 label-sheet." + vbCrLf + vbCrLf _
                + "A 5160 label-sheet contain 30 labels.  Each label is (1 inch) high and (2-5/8 inches) wide." + vbCrLf + vbCrLf _
                + "A 5161 label-sheet contain 20 labels.  Each label is (1 inch) high and (4 inches) wide." + vbCrLf + vbCrLf _
                + "Prior to printing mailing labels, select the (set-printer-margins) task and select the type of label." + vbCrLf + vbCrLf

        '  QSL labels instructions.
        C2 = "=".PadRight(11, "="c)
        mystr = mystr & C2 & vbCrLf & "Qsl labels." & vbCrLf & C2 & vbCrLf & vbCrLf
        mystr = mystr + "You can also print (qsl labels) on either Avery 5160 or 5161 label-sheets.  5160 sheets have 30 labels per sheet and 5161 sheets have 20 labels per sheet." + vbCrLf + vbCrLf _
                + "A qsl label on a 5160 label sheet would look as follows:" + vbCrLf + vbCrLf _
                + "     station    N0CALL" + vbCrLf _
                + "     mo/day/yr  12/31/09  1530" + vbCrLf _
                + "     band/mode  20   digital" + vbCrLf _
                + "     report     599" + vbCrLf + vbCrLf _
                + "A qsl label on a 5161 label sheet would look as follows:" + vbCrLf + vbCrLf _
                + "     station    mo/da/yr  utc  band--mode rst" + vbCrLf _
                + "     ----------------------------------------" + vbCrLf _
                + "     N0CALL     12/31/09 15:30   20 phone 599" + vbCrLf + vbCrLf
        mystr = mystr + "Prior to printing qsl labels, select the (set-printer-margins) task and select the type of label." + vbCrLf + vbCrLf

        '  QSL card instructions.
        C2 = "=".PadRight(11, "="c)
        mystr = mystr & C2 & vbCrLf & "Qsl cards." & vbCrLf & C2 & vbCrLf & vbCrLf
        mystr = mystr + "You can print QSL cards on any postcard card stock." + vbCrLf + vbCrLf _
                + "The standard size for postcards and qsl cards is 5-1/2 inches by 3-1/2 inches." + vbCrLf + vbCrLf _
                + "I get my blank card stock from .. K7XYZ .. www.cardstock.example" + vbCrLf

        '  Display the notes.
        LabHint.Text = "  Notes"
        TbNotes.Text = mystr
        TbNotesOuter.Enabled = True
        TbNotesOuter.Visible = True
        TbNotes.Enabled = True
        TbNotes.Visible = True
        TbNotes.BringToFront()
        EnableDisableButtons("off")

        '  Set the exit button to hide the TbNotes textbox.
        ButtonExit.Text = "hide the notes"
        ButtonExit.Enabled = True
        ButtonExit.Visible = True

        '  Ensure that the Escape key also hides the notes.
        Me.CancelButton = ButtonExit

    End Sub

#End Region

#Region "  ButtonSelAll_Click ----------------------------------------------------- Start"

    ''' <summary>
    ''' Focuses the list, then marks every item selected, so the record-based tasks in the combo act
    ''' on the whole log.
    ''' </summary>
    Private Sub ButtonSelAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
                                     Handles ButtonSelAll.Click
        ListViewLog.Focus()
        For Each li As ListViewItem In ListViewLog.Items
            li.Selected = True
        Next

    End Sub

#End Region

#Region "  Button-Srqc-Exit-Click ------------------------------------------------- Start"

    ''' <summary>
    ''' Sets ReturnCode and reuses ButtonExit_Click's return path, which ignores the Nothing
    ''' arguments. The return happens only while ButtonExit's text lacks "hide the notes".
    ''' </summary>
    Private Sub ButtonSrqcExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
                                                           Handles ButtonSrqcExit.Click
        '  Exit this task without changing the QslSofR value.

        ReturnCode = "Other-FormPrtQ"
        ButtonExit_Click(Nothing, Nothing)

    End Sub

#End Region

#Region "  COMBO-TASK-SELECTED-INDEX-CHANGED -------------------------------------  Start"

    Private Sub ComboTask_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
                                                                            Handles ComboTask.SelectedIndexChanged
        ' Populating the combo during load would raise this event, so tasks run only once
        ' FormBeingLoaded is cleared.
        If FormBeingLoaded Then
            Exit Sub
        End If

        Dim mystr As String
        Dim Jx As Integer

        '  Determine which task was selected and perform it.
        mystr = ComboTask.Text.ToString().Trim()

        '  The first item on the list re: set your printer margins.
        If mystr.StartsWith("set printer margins", StringComparison.CurrentCultureIgnoreCase) = True Then

            ' The margin task asks for the sheet type first, then opens PanelML; it is the only
            ' task that runs with no records selected.
            PromptFor5160or5161()
            SetPrinterMargins()
            Exit Sub
        End If

        '  The remaining items re:  operate on just the log records that the user has selected.
        Dim slv As ListView.SelectedListViewItemCollection
        slv = ListViewLog.SelectedItems
        NumRecsSelectedToPrtQslCds = slv.Count
        ' With nothing selected, the combo is reset to item 0 and focus moves to PanelNoFoc.
        ' Changing SelectedIndex raises this handler again with item 0's text.
        If NumRecsSelectedToPrtQslCds < 1 Then
            ComboTask.SelectedIndex = 0
            PanelNoFoc.Select()
            Exit Sub
        End If

        ' Cleared here and set only in the qsl-labels branch, so the shared printing code can tell
        ' qsl labels from mailing labels.
        PrintingQslLabels = False
        If mystr.EndsWith("(adi) file", StringComparison.CurrentCultureIgnoreCase) Then
            CreateAnAdiFile()
            GoTo NewExit
        End If
        If mystr.EndsWith("(ascii) text file", StringComparison.CurrentCultureIgnoreCase) Then
            CreateAnAsciiFile()
            GoTo NewExit
        End If
        If mystr.EndsWith("(LoTW) file", StringComparison.CurrentCultureIgnoreCase) Then
            CreateAnLotwFile()
            GoTo NewExit
        End If

        If mystr.EndsWith("qsl sent or received", StringComparison.CurrentCultureIgnoreCase) Then
            DisplayPromptForQslSrqcValue()
            GoTo NewExit
        End If

        If mystr.StartsWith("print mailing labels", StringComparison.CurrentCultureIgnoreCase) Then
            PromptFor5160or5161()
            ' The label print runs only if PromptFor5160or5161 left Label5160or5161 as "5160" or
            ' "5161"; any other value prints nothing.
            If Label5160or5161 = "5160" Then Print5160MailingLabels()
            If Label5160or5161 = "5161" Then Print5161MailingLabels()
            GoTo NewExit
        End If

        '  Print-qsl-cards  ..  load the array of selected items.
        '  Prepare the cards and send them to the printer.
        If mystr.StartsWith("print qsl cards", StringComparison.CurrentCultureIgnoreCase) Then
            ' Clears slots 0 to 999, then fills from slot 0 with the first column's text of each
            ' selected item, in selection order. PrintQslCards then reads that array.
            For Jx = 0 To 999
                ArrQslCardsToPrint(Jx) = ""
            Next Jx
            Jx = 0
            For Each lvi As ListViewItem In ListViewLog.SelectedItems
                ArrQslCardsToPrint(Jx) = lvi.SubItems(0).Text
                Jx += 1
            Next
            PrintQslCards()
            GoTo NewExit
        End If

        If mystr.StartsWith("print qsl labels", StringComparison.CurrentCultureIgnoreCase) Then
            PromptFor5160or5161()
            PrintingQslLabels = True
            If Label5160or5161 = "5160" Then Print5160QslLabels()
            If Label5160or5161 = "5161" Then Print5161QslLabels()
            GoTo NewExit
        End If

' Every handled task jumps here; text that matches no task falls through without acting.
NewExit:

    End Sub


#End Region

End Class
