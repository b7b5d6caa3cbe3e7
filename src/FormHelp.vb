Option Compare Text

Public Class FormHelp

    Private CourierFontExists, FormBeingLoaded, ManualAlreadyLoaded As Boolean
    Private StartPos, EndPos, NumTopicRows, FstPrtLine, LastPrtLine As Integer
    Private ArrHelpTopic(1000) As String
    Private FullNameOfManualFile, TotalManual, PageToPrint As String

    ''' <summary>
    ''' Each Print() call prints exactly one page, lines FstPrtLine to LastPrtLine of ArrHelpTopic,
    ''' and HasMorePages is never set, so paging is driven by ButtonPrint_Click.
    ''' </summary>
    Private Sub PrintDocumentX_PrintPage(sender As Object, e As Printing.PrintPageEventArgs) _
            Handles PrintDocumentX.PrintPage

        Try

            ' Define the font to be used
            Dim FontNameToUse As String = FontDialogX.Font.Name
            ' CInt rounds the dialog's size to a whole number, so 8.25 becomes 8 when that font is
            ' used.
            Dim FontSize As Integer = CInt(FontDialogX.Font.Size)
            Dim SystemFont As System.Drawing.Font

            CourierFontExists = False

            For Each FontFamilyToTry As FontFamily In FontFamily.Families

                Dim FontStr As String = FontFamilyToTry.Name

                ' Any family whose name contains "Courier New" counts, so the match is a substring
                ' match, not exact.
                If FontStr.IndexOf("Courier New", StringComparison.CurrentCultureIgnoreCase) >= 0 _
                        Then CourierFontExists = True

            Next

            If CourierFontExists Then _
                SystemFont = New System.Drawing.Font("Courier New", 12.0) _
                            Else SystemFont = New System.Drawing.Font(FontNameToUse, FontSize)

            Dim SingleLineHeight As Single = SystemFont.Height + 1
            ' ------------------- and the brush (black assumed for bkgrnd part)
            Dim brushBlack As New SolidBrush(Color.Black)
            ' -------------------------- start the x and y positions at left.top
            '    (with 10 dots (about 1/10") added at top for print positioning)
            Dim PrintAtx As Single = 0.0
            ' The first line starts one blank line plus 10 units down, so a 20-unit line height
            ' puts it at y = 31.
            Dim PrintAty As Single = SingleLineHeight + 10
            ' --------------------------- and put that in a PointF data structure
            Dim pointXY As New PointF(PrintAtx, PrintAty)
            ' --------- start at first printline and stop at end-of-page or file
            For CurrentLine As Integer = FstPrtLine To LastPrtLine
                ' ---------- and exit when past the end of the topic (or file)
                If CurrentLine > NumTopicRows Then Exit For
                ' Rows come from a split on line feeds only, so a carriage return may still end
                ' each row.
                e.Graphics.DrawString(ArrHelpTopic(CurrentLine), SystemFont, brushBlack, pointXY)
                ' -------- increment the y-position by the line-height and put
                '          that in a PointF data structure for the next line
                PrintAty += SingleLineHeight
                pointXY = New PointF(PrintAtx, PrintAty)
            Next
            brushBlack.Dispose()
            SystemFont.Dispose()
            PrintDocumentX.Dispose()

        Catch ex As Exception
            Dim ExceptionMessage As String = ex.Message.ToString()
            MessageBoxText = "FormHelp  ..  Print-DocumentX-PrintPage" + vbCrLf + vbCrLf + ExceptionMessage
            CommonErrorAbortRoutine()
        End Try

    End Sub  ' PrintDocument-PrintPage

    Private Sub ReSizeTheForm()

        Try

            ' The Form* sizes and ratios are applied as they stand; this window computes none of
            ' them.
            Me.Top = FormTop
            Me.Left = FormLeft
            Me.Width = FormWidth
            Me.Height = FormHeight
            ' -------------------- default font-size (for a 1366 x 768 monitor)
            Dim FontSz As Single = 12.0
            ' -------------------------------- font-size if screen-res is bigger
            If ScrWidRatio > 1.16 And ScrHtRatio > 1.16 Then FontSz = 14.0
            ' Both ratios must pass a threshold, so 1.4 wide by 1.2 high gives 14, not 16.
            If ScrWidRatio > 1.33 And ScrHtRatio > 1.33 Then FontSz = 16.0
            Dim MyFont As New System.Drawing.Font(TbDummy.Font.Name, FontSz, _
                                              TbDummy.Font.Style, TbDummy.Font.Unit)
            ' --------------------------------------------- the left-edge column
            Dim LeftEdgeColumn As Integer = CInt(16.0F * ScrWidRatio)
            ' The hidden label is docked before its Left is read, so that Left marks the right
            ' margin of the layout.
            LabRtEdge.BorderStyle = BorderStyle.None
            LabRtEdge.Width = CInt(16.0F * ScrWidRatio)
            LabRtEdge.Dock = DockStyle.Right
            LabRtEdge.Visible = False
            Dim RightEdgeColumn As Integer = LabRtEdge.Left
            ' ------------------------------------------------ types of controls
            TbDummy.Font = MyFont
            ' The dummy box's height after its font change becomes the shared height for the combo
            ' and buttons.
            Dim ComboControlHgt As Integer = TbDummy.Height

            LabBot.BorderStyle = BorderStyle.None
            LabBot.Height = CInt(16.0F * ScrHtRatio)
            ' LabBot is docked before ButtonPrint.Top is computed from LabBot.Top, so this order
            ' must stay.
            LabBot.Dock = DockStyle.Bottom
            LabBot.Visible = False
            ' ----------------------------------------------- non-focus row ctls
            ButtonPrint.Top = LabBot.Top - ComboControlHgt
            ButtonPrint.Left = LeftEdgeColumn
            ButtonPrint.Font = MyFont
            ' Widths scale the current width, so 88 at a 1.25 ratio gives 110, and a second call
            ' would scale again.
            ButtonPrint.Width = CInt(ButtonPrint.Width * ScrWidRatio)
            ButtonPrint.Height = ComboControlHgt
            TbDummy.Top = ButtonPrint.Top
            TbDummy.Left = ButtonPrint.Left + ButtonPrint.Width + FormColSpace
            TbDummy.BorderStyle = BorderStyle.None
            TbDummy.Visible = False
            PanelNoFoc.Top = ButtonPrint.Top
            PanelNoFoc.Left = TbDummy.Left + TbDummy.Width + FormColSpace
            PanelNoFoc.BorderStyle = BorderStyle.None
            PanelNoFoc.Visible = False
            ButtonExit.Font = MyFont
            ButtonExit.Top = ButtonPrint.Top
            ButtonExit.Width = CInt(ButtonExit.Width * ScrWidRatio)
            ButtonExit.Left = RightEdgeColumn - ButtonExit.Width
            ButtonExit.Height = ComboControlHgt
            ' ---------------------------------------------- list-help-line rows
            ComboHelp.Top = CInt(16.0F * ScrHtRatio)
            ComboHelp.Left = LeftEdgeColumn
            ComboHelp.Font = MyFont
            ComboHelp.Width = CInt(ComboHelp.Width * ScrWidRatio)
            ComboHelp.Height = ComboControlHgt
            TbNotes.Top = ComboHelp.Top + ComboHelp.Height + (2 * FormRowSpace)
            TbNotes.Left = LeftEdgeColumn
            TbNotes.Font = MyFont
            TbNotes.Width = RightEdgeColumn - TbNotes.Left
            TbNotes.Height = ButtonPrint.Top - (4 * FormRowSpace) - TbNotes.Top
            ' Sizes the drop-down list to reach about the bottom of the notes box.
            ComboHelp.DropDownHeight = (TbNotes.Top + TbNotes.Height) - ComboHelp.Top - 29

        Catch ex As Exception
            Dim ExceptionMessage As String = ex.Message.ToString()
            MessageBoxText = ("FormHelp  ..  ReSize-The-Form" + vbCrLf + vbCrLf + ExceptionMessage)
            CommonErrorAbortRoutine()
        End Try

    End Sub  '  Re-Size-The-Form

    Private Sub ButtonExit_Click(sender As Object, e As EventArgs) Handles ButtonExit.Click

        Try

            ' The form is hidden, not closed, so the loaded manual stays in memory for the next
            ' visit.
            ReturningToFormMmFrom = "Help"
            FormMm.Show()
            Me.Hide()
            FormMm.ReturningFromAnotherForm()

        Catch ex As Exception
            Dim ExceptionMessage As String = ex.Message.ToString()
            MessageBoxText = ("FormHelp  ..  Button-Exit-Click" + vbCrLf + vbCrLf + ExceptionMessage)
            CommonErrorAbortRoutine()
        End Try

    End Sub  ' Button-Exit-click

    Private Sub ButtonPrint_Click(sender As Object, e As EventArgs) Handles ButtonPrint.Click

        Try

            ' ---------------------- put the entire picked-out-manual topic into
            '         an array of Rows (at each line-feed so max length of row
            '           is 80 (85 max array-size), and no prior lines remaining
            ArrHelpTopic = TbNotes.Text.Split(Microsoft.VisualBasic.ControlChars.Lf)
            ' NumTopicRows is the last index, not the count; the range check needs 5 to 991 rows.
            NumTopicRows = (ArrHelpTopic.GetLength(0)) - 1
            ' ------------------------------ if not-a-valid-size return and exit
            If NumTopicRows < 4 Or NumTopicRows > 990 Then GoTo FinishedAllLines

            ' --------------------------- current first and last lines-to-print
            FstPrtLine = 0
            ' Pages hold 46 rows, indexes 0 to 45.
            LastPrtLine = 45

LoopOverAllTheLines:
            ' ------------------- call print-lines with the first and last lines
            PrintDocumentX.Print()
            ' --------------------- current last-line is greater than the total
            '                once a page (presumably) has been printed each time
            If LastPrtLine >= NumTopicRows Then _
                    GoTo FinishedAllLines
            ' ----------------------------------- inch-pitch until all the lines

            FstPrtLine += 46
            LastPrtLine += 46

            ' With 100 rows (last index 99), the pages are 0-45, 46-91, then 92-137 clamped to
            ' 92-99.
            If LastPrtLine > NumTopicRows Then LastPrtLine = NumTopicRows

            GoTo LoopOverAllTheLines
FinishedAllLines:
            ' After a print, printing stays off until another topic is shown.
            ButtonPrint.Enabled = False
            PanelNoFoc.Select()

        Catch ex As Exception
            Dim ExceptionMessage As String = ex.Message.ToString()
            MessageBoxText = "FormHelp  ..  Button-Print-Click" + vbCrLf + vbCrLf + ExceptionMessage
            CommonErrorAbortRoutine()
        End Try

    End Sub   ' Button-Print-click

    Private Sub ComboHelp_SelectedIndexChanged(sender As Object, e As EventArgs) _
            Handles ComboHelp.SelectedIndexChanged

        Try

            ' Setting the first index during Load must not read the manual file.
            If FormBeingLoaded Then Exit Sub

            If ManualAlreadyLoaded = False Then
                ' ============================================= relatively slow
                '                 just do once, once per-session from disk-file
                FullNameOfManualFile = PathOfProgramDir + IO.Path.DirectorySeparatorChar + "Manual.txt"
                ' If this read throws, the empty Catch hides the error and ManualAlreadyLoaded
                ' stays False, so the next pick tries again.
                TotalManual = System.IO.File.ReadAllText(FullNameOfManualFile)
                ManualAlreadyLoaded = True
                ' ------------- change notes font if Courier to look
                '     like it did in the old a/x/t/v formatted Manual
                CourierFontExists = False

                For Each FontFamilyToTry As FontFamily In FontFamily.Families
                    Dim FontStr As String = FontFamilyToTry.Name
                    If FontStr.IndexOf("Courier New", StringComparison.CurrentCultureIgnoreCase) >= 0 _
                            Then CourierFontExists = True
                Next

                ' These sizes repeat the 12/14/16 thresholds in ReSizeTheForm, so change both
                ' together.
                If CourierFontExists = True Then
                    Dim GraphicFont As New System.Drawing.Font("Courier New", 12.0)
                    If ScrWidRatio > 1.16 And ScrHtRatio > 1.16 _
                       Then GraphicFont = New System.Drawing.Font("Courier New", 14.0)
                    If ScrWidRatio > 1.33 And ScrHtRatio > 1.33 _
                       Then GraphicFont = New System.Drawing.Font("Courier New", 16.0)
                    TbNotes.Font = GraphicFont
                End If
                ' --------------------------------- end of one-time manual-setup
            End If

            Dim ComboHelpLine As String
            Dim LineLength As Integer

            ComboHelpLine = ComboHelp.Text.ToString().Trim()
            LineLength = ComboHelpLine.Length

            If LineLength < 7 Then GoTo NotAValidTopic
            ' The topic code is the last "(" plus the next four characters, for example "(035)".
            Dim StarPos As Integer = ComboHelpLine.LastIndexOf("(")
            ' ------------------ is there a (nn) at the end of this choice line ?
            If LineLength < (StarPos + 5) Then GoTo NotAValidTopic
            Dim CallledTopic As String = ComboHelpLine.Substring(StarPos, 5)
            ' ======================================== do not choke on 000 trash
            If CallledTopic = "(000)" Then
                ButtonPrint.Enabled = False
                TbNotes.Text = ""
                Exit Sub
                ' ========================================= end of trash (000)
            End If
            ' The first match in the manual wins, so list lines that share a code, such as 035 or
            ' 175, show the same section.
            Dim StartPos As Integer = TotalManual.IndexOf(CallledTopic)
            ' A code at position 0 is treated as not found.
            If StartPos < 1 Then GoTo NotAValidTopic
            ' A section ends at the next "~~~" after its code.
            Dim EndPos As Integer = TotalManual.IndexOf("~~~", StartPos)
            If EndPos < (StartPos + 2) Then GoTo NotAValidTopic
            Dim DisplayLength As Integer = EndPos - StartPos
            ' ------------ display the text if the length is 20 characters or more
            If DisplayLength >= 20 Then
                ' The text starts right after the 5-character code.
                TbNotes.Text = TotalManual.Substring(StartPos + 5, DisplayLength - 5)
                ' ------ turn the print button back on if during exploration we
                '       tried to print an empty title and automatically de-activated
                ButtonPrint.Enabled = True
                PanelNoFoc.Select()
                ' ------------------------------------------------ positive length
            Else ' -------------------------------------- length less than twenty
NotAValidTopic:
                ' Setting index 0 runs this handler again with "(000)", which clears the notes.
                ComboHelp.SelectedIndex = 0
                ButtonPrint.Enabled = False
                TbNotes.Text = ""
            End If

        Catch
        End Try

    End Sub  ' Combo-Help selection

    Private Sub FormHelp_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown

        Try

            If e.KeyCode = Keys.Enter Then
                ' Moves to next control when focus in on special buttons or comboboxes
                Me.SelectNextControl(Me.ActiveControl, True, True, True, True)
                ' KeyPreview lets the form see Enter first, and suppressing the key keeps it from
                ' reaching the focused control.
                e.SuppressKeyPress = True
            End If

        Catch ex As Exception
            Dim ExceptionMessage As String = ex.Message.ToString()
            MessageBoxText = "FormHelp  ..  Form-KeyDown" + vbCrLf + vbCrLf + ExceptionMessage
            CommonErrorAbortRoutine()
        End Try

    End Sub  ' Form-KeyDown

    Private Sub FormHelp_Load(sender As Object, e As EventArgs) Handles Me.Load

        Try
            ' The layout is sized before the first topic is selected.
            ReSizeTheForm()
            ' -------------------------------------------- Set the TitleBar Legend
            Me.Text = TitleBarCaption
            ButtonPrint.Enabled = False
            ' ------------------------------------------- When ComboHelp selection
            '     index is first changed, it tries to do actions prior to initiali-
            '     zation, and displays a not-found message incorrectly. Fix that
            FormBeingLoaded = True
            ComboHelp.SelectedIndex = 0
            FormBeingLoaded = False
            TotalManual = ""
            ' The manual is read again on the first topic pick after each Load.
            ManualAlreadyLoaded = False
            ReturningToFormMmFrom = "Help"
            PanelNoFoc.Select()

        Catch ex As Exception
            Dim ExceptionMessage As String = ex.Message.ToString()
            MessageBoxText = "FormHelp  ..  Form-Load" + vbCrLf + vbCrLf + ExceptionMessage
            CommonErrorAbortRoutine()
        End Try

    End Sub
End Class
