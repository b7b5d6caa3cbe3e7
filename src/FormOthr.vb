Option Compare Text

Public Class FormOthr

    ' Each tool form closes and disposes this form in its own Load, and returns to FormMm
    ' itself with its own ReturningToFormMmFrom tag.

    Private Sub FormOthr_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Text = TitleBarCaption
        LabConvLog.Visible = False
    End Sub
    '
    ' ##############################################################################################
    '
    Private Sub ButtonDispCountries_Click(sender As Object, e As EventArgs) Handles ButtonDispCountries.Click
        FormDisC.Show()
    End Sub

    Private Sub ButtonDispGridMaps_Click(sender As Object, e As EventArgs) Handles ButtonDispGridMaps.Click
        FormDisM.Show()
    End Sub

    Private Sub ButtonDispLog_Click(sender As Object, e As EventArgs) Handles ButtonDispLog.Click
        FormSelFldsCalledBy = "Other-Disp-Log"
        FormSelF.Show()
    End Sub

    Private Sub ButtonPrtQ_Click(sender As Object, e As EventArgs) Handles ButtonPrtQ.Click
        FormPrtQ.Show()
    End Sub

    Private Sub ButtonSearch_Click(sender As Object, e As EventArgs) Handles ButtonSearch.Click
        FormSrch.Show()
    End Sub

    Private Sub ButtonRac_Click(sender As Object, e As EventArgs) Handles ButtonRac.Click
        FormRac.Show()
    End Sub

    Private Sub ButtonRigI_Click(sender As Object, e As EventArgs) Handles ButtonRigI.Click
        FormRigI.Show()
    End Sub

    Private Sub ButtonFieldDay_Click(sender As Object, e As EventArgs) Handles ButtonFieldDay.Click
        FormFd.Show()
    End Sub

    Private Sub ButtonNuCb_Click(sender As Object, e As EventArgs) Handles ButtonNuCb.Click
        FormNuCb.Show()
    End Sub
    '
    ' ##############################################################################################
    '
    Private Sub ButtonNewLog_Click(sender As Object, e As EventArgs) Handles ButtonNewLog.Click
        Try
            Dim NewName As String = TbNewLogName.Text.Trim
            ' A log is a file "MyLog-name" in the Logs folder, so the name must make a file name.
            If NewName = "" Or NewName.IndexOfAny(IO.Path.GetInvalidFileNameChars) >= 0 Or NewName.Contains("\") Then
                MessageBoxText = "Type a name for the new log (letters, digits, spaces) in the box first."
                Call DispWarningOrNoteDialogBox("h", "N", "N", "New log", False, False, "ok")
                TbNewLogName.Select()
                Exit Sub
            End If
            FullNameOfNextLogToOpen = IO.Path.Combine(PathOfDocLogsDir, "MyLog-" & NewName)
            If My.Computer.FileSystem.FileExists(FullNameOfNextLogToOpen) Then
                MessageBoxText = "A log named (" & NewName & ") already exists. Choose another name."
                Call DispWarningOrNoteDialogBox("h", "N", "N", "New log", False, False, "ok")
                TbNewLogName.Select()
                Exit Sub
            End If
            ReturnToFormMm("Other-New-Log")
        Catch ex As Exception
            MessageBoxText = "FormOthr  ..  Button-New-Log-Click" & vbCrLf & vbCrLf & ex.Message.ToString
            CommonErrorAbortRoutine()
        End Try
    End Sub
    '
    ' ##############################################################################################
    '
    Private Sub ButtonDiffLog_Click(sender As Object, e As EventArgs) Handles ButtonDiffLog.Click
        Try
            FormMmLogToLoad = ""
            OpenFileDialog1.InitialDirectory = PathOfDocLogsDir
            OpenFileDialog1.FileName = ""
            OpenFileDialog1.Title = "Pick the log to open"
            If OpenFileDialog1.ShowDialog() <> DialogResult.OK Then
                ReturnToFormMm("Other-Diff-Log")
                Exit Sub
            End If
            OpenTheLogPicked(OpenFileDialog1.FileName)
        Catch ex As Exception
            MessageBoxText = "FormOthr  ..  Button-Diff-Log-Click" & vbCrLf & vbCrLf & ex.Message.ToString
            CommonErrorAbortRoutine()
        End Try
    End Sub

    ''' <summary>
    ''' A 4.1 log opens as it is; a 3.2 log is first converted into a new 4.1 log.
    ''' </summary>
    Private Sub OpenTheLogPicked(ByVal LogPicked As String)
        Try
            LogsVerNo = ""
            FindVerNumOfLogToOpen(LogPicked)
            If LogsVerNo = LatestVersionOfTheProgram Then
                FormMmLogToLoad = LogPicked
            ElseIf LogsVerNo = "3.2" Then
                ' The old log stays as it is; a 4.1 copy is made from SkelLog in the Logs folder.
                ExtractLogNameFromFullName(LogPicked, OpenLogLongName, OpenLogShortName)
                If OpenLogShortName = "" Then OpenLogShortName = IO.Path.GetFileName(LogPicked)
                Dim NewLog As String = IO.Path.Combine(PathOfDocLogsDir, "MyLog-" & OpenLogShortName)
                If My.Computer.FileSystem.FileExists(NewLog) Then NewLog &= Format(Now, "-yyyyMMdd-HHmmss")
                My.Computer.FileSystem.CopyFile(FullNameOfProgDirSkelLog, NewLog)
                WhatCalledConvert3p2To4p1 = "Diff-Log"
                Convert3p2LogTo4p1Log(LogPicked, NewLog)
            Else
                MessageBoxText = "The file (" & LogPicked & ") is not a log that this program can open."
                Call DispWarningOrNoteDialogBox("h", "N", "N", "Open a different log", False, False, "ok")
                Exit Sub
            End If
            ReturnToFormMm("Other-Diff-Log")
        Catch ex As Exception
            MessageBoxText = "FormOthr  ..  Open-The-Log-Picked" & vbCrLf & vbCrLf & ex.Message.ToString
            CommonErrorAbortRoutine()
        End Try
    End Sub
    '
    ' ##############################################################################################
    '
    Private Sub ButtonExit_Click(sender As Object, e As EventArgs) Handles ButtonExit.Click
        ReturnToFormMm("Other")
    End Sub

    Private Sub FormOthr_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then ReturnToFormMm("Other")
    End Sub

    Private Sub ReturnToFormMm(ByVal ReturnTag As String)
        ReturningToFormMmFrom = ReturnTag
        FormMm.Show()
        Me.Hide()
        FormMm.ReturningFromAnotherForm()
    End Sub

End Class
