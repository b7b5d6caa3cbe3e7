Option Compare Text

Partial Public Class FormPrtQ
    Inherits System.Windows.Forms.Form

#Region "Global Level Declares"
#End Region

    Private Sub FormPrtQ_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown

        Try
            If e.KeyCode = Keys.Enter Then
                ' Enter moves to the next tab-stop control, wrapping around, like Tab.
                SelectNextControl(ActiveControl, True, True, True, True)
                e.SuppressKeyPress = True   'Prevent that annoying ding when pressing the enter key.
            End If

        Catch ex As Exception
            Dim ExceptionMessage As String = ex.Message.ToString
            ' MessageBoxText is filled in before CommonErrorAbortRoutine is called.
            MessageBoxText = "FormPrtQ  ..  Form-KeyDown" & vbCrLf & vbCrLf & ExceptionMessage
            CommonErrorAbortRoutine()
        End Try
    End Sub

    Private Sub FormPrtQ_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load

        'This form's Load Event is used merely to do the post match-up maintenance.
        Try
            FormOthr.Close()        'Close the instance of the "other" form that opened this form.
            FormOthr.Dispose()      'This cleans up by deleting that instance from memory.

            Label5160or5161 = ""    'This assignment is to eliminate a compiler warning.
            ReSizeTheForm()
            PanelNoFoc.BorderStyle = BorderStyle.None
            Me.Text = TitleBarCaption   'Put in the Titlebar caption.
            LabHint.Text = "  Select one or more records .. then choose one of the (tasks) at the bottom."

            'Put in the ListView column headings.
            CreateListViewColumns()

            'Populate the listview, depending on which selection radiobutton was checked when the form was closed.
            DisplayTheLog()

            'Set the combo box to its first task:
            '  -  by setting "FormBeingLoaded" to True;
            '  -  moving the combobox to index 0; and
            '  -  then resetting "FormBeingLoaded" to False.
            FormBeingLoaded = True
            ComboTask.SelectedIndex = 0
            FormBeingLoaded = False

            'Set the working margin and start label parameters.
            MLmarginDown = 0.5  'Sets up-from-bottom margin at the default .5 inch.
            MLstartLabel = 1    'Sets the staring on the first label (i.e., the UL one).
            PrtTestSheet = False     'No test print sheet will be printed before doing the actual labels.

            'Initialize theses global level flags.
            SetMarginLabsOrQslCds = ""

            'Establish the Escape key as a GUI-equivalent of clicking the "Close Form" button.
            Me.CancelButton = ButtonExit

            'Initialize these global level flags.
            ReturnCode = ""                     'This initiallizes the return code to be use from other forms.
            ReturningToFormMmFrom = "Other-FormPrtQ"    'This returning "door code" is for the main menu form, 
            'in case the user closes this form while they are deep within it using the Pwin task radio buttons.
            'Then, to re-open this form with the last used Pwin radio buttons (and task selection?) in place.

            PanelNoFoc.Select()

        Catch ex As Exception
            Dim ExceptionMessage As String = ex.Message.ToString
            MessageBoxText = "FormPrtQ  ..  Form-Load" & vbCrLf & vbCrLf & ExceptionMessage
            CommonErrorAbortRoutine()
        End Try
    End Sub

    Private Sub FormPrtQ_Paint(ByVal sender As Object, ByVal e As PaintEventArgs) Handles Me.Paint
        'This segment is activated when this firm is shown.

        Try
            ' Paint runs on every redraw, so the flag is cleared first to make this return
            ' handling happen only once.
            If ReturningToFormPrtQFrom = "FormQcrd" Then
                ReturningToFormPrtQFrom = ""
                FormQcrd.Close()        'Close the instance of the prior form.

                'Save the "ReturnCode" ..
                ReturnCode = "Other-Print-Qsl-Cards"
                ' ReturnCode is set before the exit routine runs. Nothing is passed for sender and
                ' e.
                ButtonExit_Click(Nothing, Nothing)
            End If

        Catch ex As Exception
            Dim ExceptionMessage As String = ex.Message.ToString
            MessageBoxText = "FormPrtQ  ..  Form-Paint" & vbCrLf & vbCrLf & ExceptionMessage
            CommonErrorAbortRoutine()
        End Try
    End Sub

    Private Sub TbMLdown_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles TbMLdown.GotFocus, TbMLstart.GotFocus, TbSrqcFld.GotFocus

        ' The name is saved here because the shared LostFocus handler reads it to know which field
        ' to validate.
        HadFocus = ActiveControl.Name
    End Sub

    Private Sub TbMLdown_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles TbMLdown.KeyDown, TbMLstart.KeyDown, TbSrqcFld.KeyDown

        Try
            ' Up and Down are marked handled so these arrow keys are not processed further in
            ' these fields.
            If e.KeyCode = Keys.Up Or e.KeyCode = Keys.Down Then
                e.Handled = True
            End If

        Catch ex As Exception
            Dim ExceptionMessage As String = ex.Message.ToString
            MessageBoxText = "FormPrtQ  ..  Tb-ML-Down-KeyDown" & vbCrLf & vbCrLf & ExceptionMessage
            CommonErrorAbortRoutine()
        End Try
    End Sub

    Private Sub TbMLdown_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles TbMLdown.KeyPress, TbMLstart.KeyPress, TbSrqcFld.KeyPress

        Try
            Dim AArea, KeyHit As String, LikeTest As Boolean, WorkPos As Integer
            Dim SRQCflds As String = "SRQC-"
            Dim IsNumeric23 As String = "[0-9]"
            Dim IsNumeric45 As String = "[0-9.]"

            ' The key is uppercased so lowercase s, r, q and c are accepted too.
            KeyHit = e.KeyChar.ToString.ToUpper
            'Determine if key hit is an upper or lower case "S", "R" or "Q".
            If KeyHit = ChrW(Keys.Back) Then
                '(disregard the backspace character ("ChrW(Keys.Back)"), in case it is needed.
            ElseIf Me.ActiveControl Is TbMLdown Then
                ' Digits and periods are allowed while typing. A malformed number such as "1..2"
                ' is caught on LostFocus.
                AArea = IsNumeric45
                LikeTest = KeyHit Like AArea
                If LikeTest = False Then e.Handled = True
            ElseIf Me.ActiveControl Is TbMLstart Then
                AArea = IsNumeric23
                LikeTest = KeyHit Like AArea
                If LikeTest = False Then e.Handled = True
            ElseIf Me.ActiveControl Is TbSrqcFld Then
                ' The hyphen is allowed so the single "-" code can be typed.
                AArea = SRQCflds
                WorkPos = AArea.IndexOf(KeyHit)
                ' Control keys other than backspace are rejected by all three checks.
                If WorkPos < 0 Then e.Handled = True
            Else
                'No other controls to process.
            End If

        Catch ex As Exception
            Dim ExceptionMessage As String = ex.Message.ToString
            MessageBoxText = "FormPrtQ  ..  Tb-ML-Down-KeyPress" & vbCrLf & vbCrLf & ExceptionMessage
            CommonErrorAbortRoutine()
        End Try
    End Sub

    Private Sub TbMLdown_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles TbMLdown.LostFocus, TbMLstart.LostFocus, TbSrqcFld.LostFocus

        'Note ".LostFocus" appears to work better than the usual "Validating".
        Try
            Dim dFieldValue As Double, iFieldValue, Loopctr, MaxNumberPositions As Integer
            Dim TestString, TestChar, WorkString As String
            Dim SRQCflds As String = "SRQC"

            ' This handler is shared by three text boxes, so HadFocus, recorded on GotFocus,
            ' decides which field is checked.
            If HadFocus = "TbMLdown" Then
                'Up from bottom margin field.
                'Validity requirements for the vertical margin number-setting is: 0 to 2 inches.
                WorkString = TbMLdown.Text.Trim
                ' An empty, non-numeric or out-of-range margin resets to 0.45, not to the 0.5 set
                ' at load.
                If WorkString = "" Then
                    TbMLdown.Text = "0.45"
                    MLmarginDown = 0.45
                Else
                    If StrIsNumber(WorkString, "N", "Y") = False Then
                        TbMLdown.Text = "0.45"
                        MLmarginDown = 0.45
                    Else
                        ' Implicit string-to-Double conversion, reached only after StrIsNumber
                        ' accepted the text.
                        dFieldValue = WorkString
                        If dFieldValue < 0.0 Or dFieldValue > 2.0 Then
                            TbMLdown.Text = "0.45"
                            MLmarginDown = 0.45
                        Else
                            ' The margin is shown with two decimals, for example "1.5" becomes
                            ' "1.50". Focus only moves on to the start-label field after a valid
                            ' margin.
                            TbMLdown.Text = dFieldValue.ToString("0.00")
                            MLmarginDown = dFieldValue
                            TbMLstart.Select()
                        End If
                    End If
                End If
            Else
                MaxNumberPositions = 20     'This is for 20 label (5161) sizing.
                ' This allows 30 positions when the label type is "5160", otherwise 20.
                If Label5160or5161 = "5160" Then MaxNumberPositions = 30
                If HadFocus = "TbMLstart" Then
                    'Start Label field.
                    'Make sure the entry in the "StartLabel" field is between "1" and the
                    ' number of label placements on the selected paper size.  Then display the
                    ' cleaned-up start label number.
                    WorkString = TbMLstart.Text.Trim
                    If WorkString = "" Then
                        TbMLstart.Text = "1"
                        MLstartLabel = 1
                    Else
                        If StrIsNumber(WorkString, "N", "N") = False Then
                            TbMLstart.Text = "1"
                            MLstartLabel = 1
                        Else
                            ' Implicit string-to-Integer conversion, reached only after
                            ' StrIsNumber accepted the text.
                            iFieldValue = WorkString
                            ' The valid range is 1 to MaxNumberPositions, so 1-20 or 1-30.
                            ' Anything outside it resets to 1.
                            If iFieldValue < 1 Or iFieldValue > MaxNumberPositions Then
                                TbMLstart.Text = "1"
                                MLstartLabel = 1
                            Else
                                TbMLstart.Text = iFieldValue.ToString
                                MLstartLabel = iFieldValue
                            End If
                        End If
                    End If
                Else
                    ' TestString also has to start as "" because IndexOf is called on it and
                    ' characters are appended to it in the loop below.
                    TestString = ""     'This line is used to steer around ".net's" check for value asssignment 
                    'judgement, with respect to the "TestString" string, when called from tbSrqcFld.LostFocus.
                    If HadFocus = "TbSrqcFld" Then
                        'SRQC Field.
                        WorkString = TbSrqcFld.Text.ToUpper.Trim
                        ' A single "-" is accepted as typed and skips the letter checks. It is
                        ' saved as the code just like a valid letter set.
                        If WorkString = "-" Then
                        Else
                            'Validity requirements for the setting is: a combination of 1-4 characters, 
                            '  in any order, only different letters between the set "S", "R", "Q" and "C".
                            '  If an arror is detect, the TB set is set to an empty string, ready for the 
                            '  new entry or adjustment from the user.......
                            Loopctr = WorkString.Length
                            ' A length of 1 to 4 is checked before duplicates are dropped, so
                            ' "SSRR" passes here and is then reduced to "SR".
                            If Loopctr < 1 Or Loopctr > 4 Then GoTo InvalidHandlerForSrqc
                            For ListPos As Integer = 0 To Loopctr - 1
                                TestChar = WorkString.Substring(ListPos, 1)
                                ' Any character outside S, R, Q and C rejects the whole entry.
                                If SRQCflds.IndexOf(TestChar) < 0 Then GoTo InvalidHandlerForSrqc
                                ' Repeated letters are kept only once, in the order first typed.
                                ' For example, "QSQ" becomes "QS".
                                If TestString.IndexOf(TestChar) < 0 Then
                                    TestString = TestString & TestChar
                                End If
                            Next

                            Loopctr = TestString.Length
                            If Loopctr < 1 Or Loopctr > 4 Then GoTo InvalidHandlerForSrqc
                            WorkString = TestString     'This is a cleaned up, uppercase string.
                        End If

                        'Save the QSL code setting 
                        NewQslValues = WorkString
                        'Turn off this panel and continue operations.
                        PanelSrqc.Enabled = False
                        ' The panel is hidden and focus is parked on PanelNoFoc before the records
                        ' are flagged.
                        PanelSrqc.Visible = False
                        LabHint.Text = "  Working"
                        PanelNoFoc.Select()

                        'Next change the selected records' "QslsPrtd" field rendition to show they are "Sent".
                        FlagRecordsAsQslSent()
                        ' This jump is needed so that a valid code does not fall through into the
                        ' invalid-entry handler below.
                        GoTo SkipOverBothErrorHandlers4LostFocus
                    End If
' Reached by the GoTo jumps above, and also by falling through when HadFocus names none of the
' three fields. It clears the entry and puts focus back so the user must re-enter the code.
InvalidHandlerForSrqc:
                    TbSrqcFld.Text = ""
                    NewQslValues = ""
                    TbSrqcFld.Select()
                End If
            End If
SkipOverBothErrorHandlers4LostFocus:    'This path is taken when there was no error.

        Catch ex As Exception
            Dim ExceptionMessage As String = ex.Message.ToString
            MessageBoxText = "FormPrtQ  ..  Tb-ML-Down-Lost-Focus" & vbCrLf & vbCrLf & ExceptionMessage
            CommonErrorAbortRoutine()
        End Try
    End Sub

End Class
