Option Compare Text

Imports System.IO.Ports
Partial Public Class FormFd
    Inherits System.Windows.Forms.Form

    Dim PrevDisplayedDate As String
    Dim PrevDisplayedTime As String

    Private Sub TbSection_LostFocus(sender As Object, e As System.EventArgs) Handles TbSection.LostFocus
        Try
            Dim Sect As String
            Dim SectLen As Integer

            Sect = TbSection.Text.Trim.ToUpper
            SectLen = Sect.Length
            ' Empty or too-short or too-long input clears both the box and the stored section
            ' rather than keeping a partial code.
            If SectLen < 2 Or SectLen > 3 Then
                TempFdHisSect = ""
                TbSection.Text = ""
                Exit Sub
            End If

            ' These remaps run in order, and no result is itself remapped again. Option Compare
            ' Text makes the comparisons case-insensitive anyway.
            If Sect = "HI" Then Sect = "PAC"        '   'HI' = Pacific.
            If Sect = "NB" Then Sect = "MAR"        '   'NB' = New Brunswick.
            If Sect = "NS" Then Sect = "MAR"        '   'NS' = Nova Scotia.
            If Sect = "YT" Then Sect = "NT"         '   'YT' = Yukon Territory.
            If Sect = "NU" Then Sect = "NT"         '   'NU' = Nunavut.
            If Sect = "NWT" Then Sect = "NT"        '   'NWT' = Northwest Territory.
            If Sect = "ON" Then Sect = "ONS"        '   'ON' = Ontario south (although 'ON' can mean Ontario north,
            If Sect = "ON" Then Sect = "ONS"        '   'ONS' = Ontario south  (due to Field-Day punctuation errors,
            '                                       ' 'ON' default is always set to 'ONS').
            TempFdHisSect = Sect                    '    It will have to be manually changed for Ontario-north.

            TbSection.Text = Sect

        Catch ex As Exception
            Dim ExMessage As String = ex.Message.ToString

            MessageBoxText = "FormFd  ..  Tb-Section-Lost-Focus" & vbCrLf & vbCrLf _
                & ExMessage
            CommonErrorAbortRoutine()

        End Try
    End Sub

    Private Sub TbUtcDate_GotFocus(sender As Object, e As System.EventArgs) Handles TbUtcDate.GotFocus
        Try
            ' Focus set from code also raises GotFocus, and this check keeps the title hint and
            ' saved value from being overwritten then.
            If Me.ActiveControl IsNot TbUtcDate Then Exit Sub   '   Exit if not a human who entered the date box.
            PrevDisplayedDate = TbUtcDate.Text.Trim

            Dim ParsedDateFmt, NewText, DateExample As String

            ParsedDateFmt = LogDefDateFmt
            DateExample = ""
            HintForEnteringTheDate(ParsedDateFmt, DateExample)

            ' The form title doubles as an entry hint while the box has focus. Leaving the box,
            ' whether the date is valid or not, resets it to the module title.
            NewText = "     Utc date  ..  (" &
                ParsedDateFmt &
                ")              for  (January 2, 2003)  ..  enter  " &
                DateExample
            Me.Text = NewText

        Catch ex As Exception
            Dim ExMessage As String = ex.Message.ToString

            MessageBoxText = "FormFd  ..  Tb-Utc-Date-Got-Focus" & vbCrLf & vbCrLf _
                & ExMessage
            CommonErrorAbortRoutine()

        End Try
    End Sub

    Private Sub TbUtcDate_LostFocus(sender As Object, e As System.EventArgs) Handles TbUtcDate.LostFocus

        Try
            Dim EnteredDate, EnteredTime, ParsedEnteredDateFmt, LocalQsoDate, LocalQsoTime, UtcDateYmd As String

            EnteredDate = TbUtcDate.Text.Trim
            ParsedEnteredDateFmt = LogDefDateFmt

            '   Add correct date-separator slashes to the end-user entered date.
            AddSlashesToEnteredDate(EnteredDate, ParsedEnteredDateFmt)

            ' On an invalid date, nothing below runs, so the stored UTC and local date and time
            ' keep their earlier values.
            If ValidDate(EnteredDate, ParsedEnteredDateFmt) = False Then
                TbUtcDate.Text = PrevDisplayedDate
                Text = "  Field-Day  Module"
                Exit Sub
            End If

            ' Stored in Y-M-D form so that a later time edit can convert using this date without
            ' re-parsing the box.
            UtcDateYmd = FormatDateToYmd(EnteredDate).Trim
            EnteredTime = TbUtcTime.Text.Trim

            LocalQsoDate = ""
            LocalQsoTime = ""
            ConvertDateTimeUtcToLocal(UtcDateYmd, EnteredTime, LocalQsoDate, LocalQsoTime)
            TbUtcDate.Text = EnteredDate
            UtcQsoDateYmd = UtcDateYmd
            LocalQsoDateYmd = LocalQsoDate.Trim
            LocalQsoTimeHm = LocalQsoTime.Trim

            Text = "  Field-Day  Module"

        Catch ex As Exception
            Dim ExMessage As String = ex.Message.ToString

            MessageBoxText = "FormFd  ..  Tb-Utc-Date-Lost-Focus" & vbCrLf & vbCrLf _
                & ExMessage
            CommonErrorAbortRoutine()

        End Try
    End Sub
    Private Sub TbUtcTime_GotFocus(sender As Object, e As System.EventArgs) Handles TbUtcTime.GotFocus
        Try
            Dim NewText As String = "     UTC  time  ..  (HhMm)            for  (1:30 am)  ..  enter  (0130)  or  (01:30)            for  (1:30 pm)  ..  enter  (1330)  or  (13:30)"
            Me.Text = NewText

            PrevDisplayedTime = TbUtcTime.Text.Trim

        Catch ex As Exception
            Dim ExMessage As String = ex.Message.ToString

            MessageBoxText = "FormFd  ..  Tb-Utc-Time-Got-Focus" & vbCrLf & vbCrLf _
                & ExMessage
            CommonErrorAbortRoutine()

        End Try

    End Sub
    Private Sub TbUtcTime_LostFocus(sender As Object, e As System.EventArgs) Handles TbUtcTime.LostFocus

        Try
            Dim EnteredTime, LocalQsoTime, LocalQsoDate As String

            EnteredTime = TbUtcTime.Text.Trim

            ' The colon is added before validation, so "0130" and "01:30" are both accepted.
            AddColonToEnteredTime(EnteredTime)

            ' On an invalid time, the stored UTC and local values are left as they were.
            If ValidTime(EnteredTime) = False Then
                TbUtcTime.Text = PrevDisplayedTime
                Me.Text = "  Field-Day  Module"
                Exit Sub
            End If

            LocalQsoDate = ""
            LocalQsoTime = ""
            ' Uses the UTC date stored by the last valid date entry, not the text currently in the
            ' date box.
            ConvertDateTimeUtcToLocal(UtcQsoDateYmd, EnteredTime, LocalQsoDate, LocalQsoTime)
            TbUtcTime.Text = EnteredTime
            UtcQsoTimeHm = EnteredTime
            LocalQsoDateYmd = LocalQsoDate.Trim
            LocalQsoTimeHm = LocalQsoTime.Trim

            Text = "  Field-Day  Module"

        Catch ex As Exception
            Dim ExMessage As String = ex.Message.ToString

            MessageBoxText = "FormFd  ..  Tb-Utc-Date-Lost-Focus" & vbCrLf & vbCrLf _
                & ExMessage
            CommonErrorAbortRoutine()

        End Try

    End Sub

    Private Sub TimerOneSec_Tick(sender As Object, e As EventArgs) Handles TimerOneSec.Tick

        Dim IcomFreqRsltOk, IcomModeRsltOk As Boolean
        Dim tm As String = ""
        Dim ConQueIdx As Integer

        Try

            ' IndexOf is an ordinal-free .NET call and ignores Option Compare Text, so it is
            ' case-sensitive here. Only a lowercase "cancel" in the exit button's caption, with an
            ' empty call box, closes the form automatically.
            If TbCall.Text.Trim = "" And
                    ButtonExit.Text.IndexOf("cancel") >= 0 Then
                ' The handler is called with no sender or event args, so ButtonExit_Click must not
                ' depend on them.
                ButtonExit_Click(Nothing, Nothing)
            End If

            If TbCall.Text.Trim <> "" Then
                AddRepDelEnOrDis()      '   Delete or enable 'QSO-Repeat' based on ability to find all the call-sign's prefix data.
            End If

            ' Marks the current phase so the catch can tell clock errors, which abort, from
            ' rig-interface errors, which only disable the rig.
            tm = "time"
            '   Update the displayed time every minute.
            Dim TimeStr As String
            Dim Hh As String, Mm As String, Ss As String
            Dim RcvdByte As Byte

            ' "hh" is the 12-hour clock, so 13:05 displays as 01:05. The substrings rely on fixed
            ' positions: two digits, a one-character separator, two digits, and so on.
            TimeStr = Format(Now, "hh:mm:ss")
            Hh = TimeStr.Substring(0, 2)
            Mm = TimeStr.Substring(3, 2)
            Ss = TimeStr.Substring(6, 2)

            ' These counters advance every tick, whether or not the rig interface is enabled.
            NumTimerSpotSecs += 1
            NumTimerGLsecs += 1

            ' Refreshes only when the minute changes, so the label and InsertDatesAndTimes run
            ' once a minute, not once a second.
            If Mm <> MmDisplayedTimeMm Then
                LabTime.Text = Hh & ":" & Mm
                MmDisplayedTimeMm = Mm

                '   Call InsertDatesAndTimes() real time.
                '   But if user is editing a qso, let the user
                '    keep the qso's orig date and time.
                '   Assume if the user callsign box is empty,
                '    the user is not editing a previously saved qso.
                If TbCall.Text = "" Then InsertDatesAndTimes()
            End If


            ' From here on, any exception, including a serial read that times out, lands in the
            ' catch with this marker set. The catch then disables the rig interface instead of
            ' aborting.
            tm = "rig-interface"

            '   Read the frequency and mode every second from the rig, if rig-interface is selected.

            If RigContEnabledYn <> "Y" Then
                Exit Sub
            End If

            '   Make sure the serial port for the rig is open.
            If Not RcCommPort.IsOpen Then
                ' The port is created on demand. If creation fails, the rig interface is turned
                ' off and this tick skips the query.
                RigContCreateSerialPort()

                If RigContCommPortCreatedOk = False Then
                    DisableRigInterface()
                    Exit Sub
                End If
            End If

            '   Query the rig for its frequency.
            RcCommPort.DiscardOutBuffer()
            ' The count is the length of the query command for that rig type.
            ' RigContGetFreqByteArr must hold at least that many bytes.
            If RigContRigType = "Icom" Then RcCommPort.Write(RigContGetFreqByteArr, 0, 6)
            If RigContRigType = "Kenwood" Then RcCommPort.Write(RigContGetFreqByteArr, 0, 5)
            If RigContRigType = "TenTec Orion" Then RcCommPort.Write(RigContGetFreqByteArr, 0, 4)
            If RigContRigType = "Yaesu  FT-897-D" Then RcCommPort.Write(RigContGetFreqByteArr, 0, 5)
            If RigContRigType = "Yaesu  FT-1000-MP" Then RcCommPort.Write(RigContGetFreqByteArr, 0, 5)
            If RigContRigType = "Yaesu  FTdx-101" Then RcCommPort.Write(RigContGetFreqByteArr, 0, 5)
            If RigContRigType = "Yaesu  FTdx-5000" Then RcCommPort.Write(RigContGetFreqByteArr, 0, 5)

            '   Now, read the response from the rig.  
            RigContInitializeInputCpBuffer()

            IcomFreqRsltOk = False    '   Reinitialize this before every read.

            '   Read the comm-port, watching for a properly terminated info string.
            If RigContRigType = "Icom" Then
                RigContNumBytesRcvdFromRadio = 0
                For Idx As Integer = 0 To 16
                    RcvdByte = CByte(RcCommPort.ReadByte())
                    RigContCommPortInputByteArr(Idx) = RcvdByte
                    RigContNumBytesRcvdFromRadio += 1

                    '   Query for the frequency response should be:  18   0   253  144  226  251  253.
                    If RcvdByte = 253 And RigContNumBytesRcvdFromRadio >= 11 Then
                        ' For example, with 11 bytes received the terminator is at index 10 and
                        ' ConQueIdx is 4. A 253 that ends any other frame, such as the echoed
                        ' query, fails the command-byte test, and reading continues to the next
                        ' frame within the 17-byte limit.
                        ConQueIdx = RigContNumBytesRcvdFromRadio - 7    '   This should be the state-command  ("3" = frequency, "4" = mode).
                        If RigContCommPortInputByteArr(ConQueIdx) <> 3 Then Continue For
                        IcomFreqRsltOk = True
                        Exit For
                    End If
                Next
            End If
            ' If no ';' arrives within 14 bytes, the flag stays False and the data is not parsed.
            If RigContRigType = "Kenwood" Then
                RigContNumBytesRcvdFromRadio = 0
                For Idx As Integer = 0 To 13
                    RcvdByte = CByte(RcCommPort.ReadByte())
                    RigContCommPortInputByteArr(Idx) = RcvdByte
                    RigContNumBytesRcvdFromRadio += 1

                    '   Query for the frequency response should be:  FA1234567890.
                    If RcvdByte = 59 Then
                        IcomFreqRsltOk = True
                        Exit For
                    End If
                Next
            End If
            If RigContRigType = "TenTec Orion" Then
                RigContNumBytesRcvdFromRadio = 0
                For Idx As Integer = 0 To 11
                    RcvdByte = CByte(RcCommPort.ReadByte())
                    RigContCommPortInputByteArr(Idx) = RcvdByte
                    RigContNumBytesRcvdFromRadio += 1

                    '   Query for the frequency response should be:  1234567890 + cr  (13 decimal).
                    If RcvdByte = 13 Then   '   'Return' (13 decimal).
                        IcomFreqRsltOk = True
                        Exit For
                    End If
                Next
            End If
            If RigContRigType = "Yaesu  FT-897-D" Then
                RigContNumBytesRcvdFromRadio = 0
                ' This response has no terminator, so the fifth byte read is taken as the end of
                ' it.
                For Idx As Integer = 0 To 4         '   Response is 5 bytes.
                    RcvdByte = CByte(RcCommPort.ReadByte())
                    RigContCommPortInputByteArr(Idx) = RcvdByte
                    RigContNumBytesRcvdFromRadio += 1

                    '   Query for the frequency response should be any 5 characters (anything 0 to 4,
                    '    althought there is no marker for an end-of-string).
                    If Idx >= 4 Then
                        IcomFreqRsltOk = True
                        Exit For
                    End If
                Next
            End If
            If RigContRigType = "Yaesu  FT-1000-MP" Then
                RigContNumBytesRcvdFromRadio = 0
                ' The loop exits at Idx 16, so it reads exactly 17 bytes and never approaches the
                ' 1999 bound.
                For Idx As Integer = 0 To 1999          '   Response is up to 16 digits + unused digits cr lf.
                    RcvdByte = CByte(RcCommPort.ReadByte())
                    RigContCommPortInputByteArr(Idx) = RcvdByte
                    RigContNumBytesRcvdFromRadio += 1

                    '   Query for the frequency response should be any 17 characters.
                    If Idx >= 16 Then
                        IcomFreqRsltOk = True
                        Exit For
                    End If
                Next
            End If
            If RigContRigType = "Yaesu  FTdx-101" Then
                RigContNumBytesRcvdFromRadio = 0
                For Idx As Integer = 0 To 28       '   Read a max of 29 bytes (more than enough to contain the freq-read string).
                    RcvdByte = CByte(RcCommPort.ReadByte())
                    RigContCommPortInputByteArr(Idx) = RcvdByte
                    RigContNumBytesRcvdFromRadio += 1

                    '   The frequency response ends with ';'.
                    If RcvdByte = 59 Then   '   ';' (59 decimal).
                        IcomFreqRsltOk = True
                        Exit For
                    End If
                Next
            End If
            If RigContRigType = "Yaesu  FTdx-5000" Then
                RigContNumBytesRcvdFromRadio = 0
                For Idx As Integer = 0 To 27  '   Read a max of 28 bytes (more than enough to contain the freq-read string).
                    RcvdByte = CByte(RcCommPort.ReadByte())
                    RigContCommPortInputByteArr(Idx) = RcvdByte
                    RigContNumBytesRcvdFromRadio += 1

                    '   The frequency response ends with ';'.
                    If RcvdByte = 59 Then   '   ';' (59 decimal).
                        IcomFreqRsltOk = True
                        Exit For
                    End If
                Next
            End If

            ' Parses only when the loop saw the expected end of the response. A response without
            ' its terminator within the byte limit is dropped for this tick. Despite its name, the
            ' flag serves every rig type.
            If RigContNumBytesRcvdFromRadio > 0 And IcomFreqRsltOk = True Then
                RigContCheckDataForFreq()
            End If

            '   Yaesu's don't support 'mode' read commands.
            If RigContRigType = "Yaesu  FT-897-D" Or
                RigContRigType = "Yaesu  FT-1000-MP" _
                Or RigContRigType = "Yaesu  FTdx-101" Or
                RigContRigType = "Yaesu  FTdx-5000" Then
                ' These rig types stop after the frequency read and are never sent a mode query.
                Exit Sub
            End If

            '   Query the rig for its mode.
            RcCommPort.DiscardOutBuffer()
            If RigContRigType = "Icom" Then RcCommPort.Write(RigContGetModeByteArr, 0, 6)
            If RigContRigType = "Kenwood" Then RcCommPort.Write(RigContGetModeByteArr, 0, 5)
            If RigContRigType = "TenTec Orion" Then RcCommPort.Write(RigContGetModeByteArr, 0, 5)

            '   Now, read the response from the rig.  
            RigContInitializeInputCpBuffer()

            IcomModeRsltOk = False    '   Reinitialize this before every read.

            '   Read the comm-port, watching for a properly terminated info string.
            If RigContRigType = "Icom" Then
                RigContNumBytesRcvdFromRadio = 0
                For Idx As Integer = 0 To 13
                    RcvdByte = CByte(RcCommPort.ReadByte())
                    RigContCommPortInputByteArr(Idx) = RcvdByte
                    RigContNumBytesRcvdFromRadio += 1

                    '   Query for the mode response should be:  14  0   253  144  226  4   0   253.
                    If RcvdByte = 253 And RigContNumBytesRcvdFromRadio >= 8 Then
                        ' For example, with 8 bytes received the terminator is at index 7 and
                        ' ConQueIdx is 4. A frame whose byte there is not 4 is skipped, and
                        ' reading continues.
                        ConQueIdx = RigContNumBytesRcvdFromRadio - 4    '   This should be the state-command ("4" = mode).
                        If RigContCommPortInputByteArr(ConQueIdx) <> 4 Then Continue For
                        IcomModeRsltOk = True
                        Exit For
                    End If
                Next
            End If
            If RigContRigType = "Kenwood" Then
                RigContNumBytesRcvdFromRadio = 0
                For Idx As Integer = 0 To 3
                    RcvdByte = CByte(RcCommPort.ReadByte())
                    RigContCommPortInputByteArr(Idx) = RcvdByte
                    RigContNumBytesRcvdFromRadio += 1

                    '   The mode response ends with ';' (59 decimal).
                    If RcvdByte = 59 Then
                        IcomModeRsltOk = True
                        Exit For
                    End If
                Next
            End If
            If RigContRigType = "TenTec Orion" Then
                RigContNumBytesRcvdFromRadio = 0
                For Idx As Integer = 0 To 5
                    RcvdByte = CByte(RcCommPort.ReadByte())
                    RigContCommPortInputByteArr(Idx) = RcvdByte
                    RigContNumBytesRcvdFromRadio += 1

                    '   Query for the mode response should be:  USB<CR> (13 decimal end-of-string).
                    If RcvdByte = 13 Then   '   'Return' (13 decimal).
                        IcomModeRsltOk = True
                        Exit For
                    End If
                Next
            End If

            If RigContNumBytesRcvdFromRadio > 0 And IcomModeRsltOk = True Then
                RigContCheckDataForMode()
            End If

        Catch ex As Exception
            Dim ExMessage As String = ex.Message.ToString

            If tm = "rig-interface" Then
                DisableRigInterface()
            Else
                MessageBoxText = "FormMm  ..  Timer-One-Second-Tick" & vbCrLf & vbCrLf _
                    & ExMessage
                CommonErrorAbortRoutine()
            End If

        End Try

    End Sub

End Class
