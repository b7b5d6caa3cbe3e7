Option Compare Text

Imports System.Data.OleDb
Imports System.IO.File
Imports System.Runtime.InteropServices.Marshal
Imports System.Runtime.InteropServices
Imports Microsoft.VisualBasic.DateAndTime

Partial Public Class FormMm
    Inherits System.Windows.Forms.Form


    Private Sub TbUtcDate_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TbUtcDate.GotFocus

        Dim DateExample As String = ""
        Dim DateFormatEntry As String = ""
        HintForEnteringTheDate(DateFormatEntry, DateExample)

        ' display a hint on the title bar to tell the user the default expected date format
        Me.Text = "     UTC  date  ..  (" +
                    DateFormatEntry +
                    ")              for  (January 2, 2003)  ..  enter  " +
                    DateExample

        ' Saved so that a blank, "0" or invalid entry can be put back on LostFocus.
        PrevDisplayedUtcDate = TbUtcDate.Text.Trim

    End Sub

    Private Sub TbUtcDate_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TbUtcDate.LostFocus

        Try

            ' check the date entry, add stuff if needed, reformat, update local date and time fields on the form

            Dim LocDate As String
            Dim LocTime As String


            Dim UsrDateEntry As String = TbUtcDate.Text.Trim

            Select Case UsrDateEntry

                ' A blank or "0" entry puts back the date shown when the field gained focus.
                Case "", "0"                    ' dates and time fields cannot just be left blank on this form
                    TbUtcDate.Text = PrevDisplayedUtcDate

                Case Else

                    Dim UsrDateFormat As String = LogDefDateFmt

                    AddSlashesToEnteredDate(UsrDateEntry, UsrDateFormat)

                    ' validate the date entered, and restore the previous date if not valid
                    If (Not ValidDate(UsrDateEntry, UsrDateFormat)) Then
                        TbUtcDate.Text = PrevDisplayedUtcDate
                    Else

                        ' convert date to Y M D format
                        Dim UtcDateYmd As String = FormatDateToYmd(UsrDateEntry).Trim

                        ' date entered was valid  ..  convert the UTC date-time to a local date-time

                        Dim UtcTimeHm As String = TbUtcTime.Text.Trim

                        ' Starting from empty strings means the Trim calls below never run on
                        ' Nothing, even if the conversion leaves an output unset.
                        LocDate = ""
                        LocTime = ""

                        ConvertDateTimeUtcToLocal(UtcDateYmd, UtcTimeHm, LocDate, LocTime)

                        ' display the date on the Mm screen in the user style, and also save it in the Y M D format

                        TbUtcDate.Text = UsrDateEntry

                        UtcQsoDateYmd = UtcDateYmd

                        ' display local date on Mm screen

                        TbLocDate.Text = FormatDateForUser(LocDate)

                        ' save local date on Mm screen in the Y M D format

                        LocalQsoDateYmd = LocDate.Trim


                        ' display local time on Mm screen

                        TbLocTime.Text = LocTime.Trim

                        ' save local time on Mm screen

                        LocalQsoTimeHm = LocTime.Trim

                    End If

            End Select

            ' just finishing up on LostFocus  ..  fix the titlebar captions

            Me.Text = TitleBarCaption

        Catch ex As Exception
            ' Any unexpected error here goes to the common abort routine with the handler named in
            ' the message.
            MessageBoxText = "FormMm  ..  Tb-Utc-Date-Lost-Focus" + vbCrLf + vbCrLf + ex.Message.ToString
            CommonErrorAbortRoutine()
        End Try

    End Sub

    Private Sub TbUtcTime_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TbUtcTime.GotFocus

        ' display a hint on the title bar to tell the user the default expected time format
        Me.Text = "     UTC  time  ..  (HhMm)            for  (1:30 am)  ..  enter  (0130)  or  (01:30)            for  (1:30 pm)  ..  enter  (1330)  or  (13:30)"

        ' Saved so that an invalid entry can be put back on LostFocus.
        PrevDisplayedUtcTime = TbUtcTime.Text.Trim

    End Sub

    Private Sub TbUtcTime_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TbUtcTime.LostFocus

        Try

            ' check the time entry, add stuff if needed, reformat, update local date and time fields on the form

            Dim LocDate As String                   ' local date
            Dim LocTime As String                   ' local time

            Dim UsrTimeEntry As String = TbUtcTime.Text.Trim
            Dim UtcTime As String = UsrTimeEntry

            AddColonToEnteredTime(UtcTime)

            If (Not ValidTime(UtcTime)) Then

                ' not a valid time, restore the previously displayed time

                TbUtcTime.Text = PrevDisplayedUtcTime

            Else

                ' time is OK, convert to local date-time on the form

                Dim UtcDate As String = UtcQsoDateYmd
                LocDate = ""
                LocTime = ""

                ConvertDateTimeUtcToLocal(UtcDate, UtcTime, LocDate, LocTime)

                ' display the UTC time on screen in the user style, save the UTC time var in HhMm format 

                TbUtcTime.Text = UtcTime
                UtcQsoTimeHm = UtcTime

                ' display local date on the Mm screen

                TbLocDate.Text = FormatDateForUser(LocDate)

                ' save local date on Mm screen in the Y M D format

                LocalQsoDateYmd = LocDate.Trim

                ' display local time on Mm screen

                TbLocTime.Text = LocTime.Trim

                ' save local time on Mm screen

                LocalQsoTimeHm = LocTime.Trim

            End If

            ' just finishing up on LostFocus  ..  fix the titlebar captions

            Me.Text = TitleBarCaption

        Catch ex As Exception
            MessageBoxText = "FormMm  ..  Tb-Utc-Time-Lost-Focus" + vbCrLf + vbCrLf + ex.Message.ToString
            CommonErrorAbortRoutine()
        End Try

    End Sub

    ''' <summary>
    ''' A blank or "0" entry puts back PrevDisplayedLocDate, and an invalid date does the same.
    ''' </summary>
    Private Sub TbLocDate_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TbLocDate.LostFocus

        Try

            ' check the date entry, add stuff if needed, reformat, update UTC date and time fields on the form

            Dim UtcDate As String
            Dim UtcTime As String


            Dim UsrDateEntry As String = TbLocDate.Text.Trim

            Select Case UsrDateEntry

                Case "", "0"                    ' dates and time fields cannot just be left blank on this form
                    TbLocDate.Text = PrevDisplayedLocDate

                Case Else

                    Dim UsrDateFormat As String = LogDefDateFmt

                    AddSlashesToEnteredDate(UsrDateEntry, UsrDateFormat)

                    ' validate the date entered, and restore the previous date if not valid
                    If (Not ValidDate(UsrDateEntry, UsrDateFormat)) Then
                        TbLocDate.Text = PrevDisplayedLocDate
                    Else

                        ' above code updated UsrDateEntry if needed to make it a valid date

                        ' convert date to Y M D format
                        Dim LocDateYmd As String = FormatDateToYmd(UsrDateEntry).Trim


                        ' date entered was valid  ..  convert the local date-time to a UTC  date-time

                        Dim LocTimeHm As String = TbLocTime.Text.Trim
                        ' Starting from empty strings means the Trim calls below never run on
                        ' Nothing, even if the conversion leaves an output unset.
                        UtcDate = ""
                        UtcTime = ""


                        ConvertDateTimeLocalToUtc(LocDateYmd, LocTimeHm, UtcDate, UtcTime)


                        ' display the UTC date on Mm screen in the user style, and also save the UTC date var in the Y M D format

                        TbUtcDate.Text = FormatDateForUser(UtcDate)
                        UtcQsoDateYmd = UtcDate.Trim

                        ' display the UTC time on Mm screen in the user style, and also save the UTC time var in HhMm format

                        TbUtcTime.Text = UtcTime.Trim
                        UtcQsoTimeHm = UtcTime.Trim

                        ' display date on Mm screen
                        TbLocDate.Text = UsrDateEntry

                        ' update the local date var with the new date in Y M D format so it is readable by other routines
                        LocalQsoDateYmd = LocDateYmd

                    End If

            End Select

            ' just finishing up on LostFocus  ..  fix the titlebar captions

            Me.Text = TitleBarCaption

        Catch ex As Exception
            MessageBoxText = "FormMm  ..  Tb-Local-Date-Lost-Focus" + vbCrLf + vbCrLf + ex.Message.ToString
            CommonErrorAbortRoutine()
        End Try

    End Sub

    Private Sub TbLocTime_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TbLocTime.GotFocus

        ' display a hint on the title bar to tell the user the default expected time format
        Me.Text = "     Local time  ..  (HhMm)            for  (1:30 am)  ..  enter  (0130)  or  (01:30)            for  (1:30 pm)  ..  enter  (1330)  or  (13:30)"

        ' Saved so that an invalid entry can be put back on LostFocus.
        PrevDisplayedLocTime = TbLocTime.Text.Trim

    End Sub

    Private Sub TbLocTime_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TbLocTime.LostFocus

        Try

            ' check the time entry, add stuff if needed, reformat, update UTC date and time fields on the form

            Dim UtcDate As String           ' UTC date
            Dim UtcTime As String           ' UTC time

            Dim LocTime As String = TbLocTime.Text.Trim
            Dim LocTimeHm As String = LocTime
            AddColonToEnteredTime(LocTimeHm)


            If (Not ValidTime(LocTimeHm)) Then

                ' not a valid time, restore the previously displayed time

                TbLocTime.Text = PrevDisplayedLocTime

            Else

                ' LocTimeHm now has a good time

                Dim LocDateYmd As String = LocalQsoDateYmd

                UtcDate = ""
                UtcTime = ""

                ' update UTC date-time display on Mm screen
                ConvertDateTimeLocalToUtc(LocDateYmd, LocTimeHm, UtcDate, UtcTime)
                TbUtcDate.Text = FormatDateForUser(UtcDate)
                UtcQsoDateYmd = UtcDate.Trim

                TbUtcTime.Text = UtcTime.Trim
                UtcQsoTimeHm = UtcTime.Trim

                ' save local time on Mm screen

                TbLocTime.Text = LocTimeHm
                LocalQsoTimeHm = LocTimeHm

            End If

            ' just finishing up on LostFocus  ..  fix the titlebar captions

            Me.Text = TitleBarCaption

        Catch ex As Exception
            MessageBoxText = "FormMm  ..  Tb-Local-Time-Lost-Focus" + vbCrLf + vbCrLf + ex.Message.ToString
            CommonErrorAbortRoutine()
        End Try

    End Sub

    Private Sub TbMyReptToThem_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TbMyReptToThem.LostFocus

        ' save my report to the other side

        Dim ReptEntry As String = TbMyReptToThem.Text.Trim
        ' The trimmed text is both stored and written back, so the box and the stored value always
        ' match.
        ReptMe2him = ReptEntry
        TbMyReptToThem.Text = ReptMe2him.Trim

    End Sub

    Private Sub TbNotes_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TbNotes.GotFocus

        ' The hint is shown only once a call has been entered. With an empty call, the title bar
        ' keeps its current text.
        If TbCall.Text.Trim = "" Then

            ' do not display this hint if the call field is blank

        Else

            ' display a hint on the title bar to tell the user what to do next
            Me.Text = "     To log this record,  click the (add) button.       To view or modify the record,  click the (details) button."

        End If

    End Sub

    Private Sub TbNotes_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TbNotes.LostFocus

        ' save notes

        Dim NotesEntry As String = TbNotes.Text.Trim
        ' The trimmed text is both stored and written back, so the box and the stored value always
        ' match.
        Notes = NotesEntry
        TbNotes.Text = Notes.Trim

    End Sub

    Private Sub TbTheirReptToMe_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TbTheirReptToMe.LostFocus

        ' save other side's report to me

        Dim ReptEntry As String = TbTheirReptToMe.Text.Trim
        ' The trimmed text is both stored and written back, so the box and the stored value always
        ' match.
        ReptHis2me = ReptEntry
        TbTheirReptToMe.Text = ReptHis2me.Trim

    End Sub

    Private Sub TimerOneSec_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerOneSec.Tick

        Dim ReadByte As Byte
        Dim NumBytesRcvd1 As Integer                            ' working byte ptr
        ' It starts empty, so an error before the first section tag goes to the abort routine and
        ' not to the rig handler.
        Dim ActivityMm1 As String = ""

        Try

            ' close this form if this is an add, the call field is blank, and the quit button shows "cancel"
            ' so we will not have to wait for FormMm to close for this form to be re-displayed
            If TbCall.Text.Trim = "" And ButtonQuit.Text.IndexOf("cancel") >= 0 And AddingRecordYn = "Y" Then
                ButtonQuit_Click(Nothing, Nothing)
            End If

            ShutDownButton()

            Dim TimeNow As String = ""

            ' activity group  "time"

            ActivityMm1 = "time"

            ' The offsets 0, 3 and 6 rely on the fixed two-digit "HH:mm:ss" layout. For example,
            ' "09:07:45" gives "09", "07" and "45".
            TimeNow = Format(Now, "HH:mm:ss")
            Dim TimeNowHhNow As String = TimeNow.Substring(0, 2)
            Dim TimeNowMmNow As String = TimeNow.Substring(3, 2)
            Dim TimeNowSsNow As String = TimeNow.Substring(6, 2)


            ' if the time has changed, update the time on the screen, and save the time now
            If TimeNowMmNow <> MmDisplayedTimeMm Then
                LabTime.Text = TimeNowHhNow + ":" + TimeNowMmNow
                MmDisplayedTimeMm = TimeNowMmNow
                ' Times are filled in only while the call field is empty, so times already set for
                ' a contact being entered are left alone.
                If TbCall.Text = "" Then
                    InsertDatesAndTimes()
                End If
            End If

            ' display the dx-spots - on the left and or right of the screen
            ActivityMm1 = "Dx-Spots"
            ' Spots are fetched on seconds 00, 15, 30 and 45, and only when one of the two panels
            ' is set to show them.
            If LogDefMmLeftBlowupImage <> "Spots" And LogDefMmRightBlowupImage <> "Spots" Then
                ' next if statement makes it get the dx-spots on the 0, 15, 30, 45 seconds of each minute
            ElseIf TimeNowSsNow = "00" Or TimeNowSsNow = "15" Or TimeNowSsNow = "45" Or TimeNowSsNow = "30" Then

                If LogDefMmLeftBlowupImage = "Spots" Then DispDxSpots("L")
                If LogDefMmRightBlowupImage = "Spots" Then DispDxSpots("R")

            End If


            ' display the greyline - on the left and or right of the screen
            ' only build the GL map stuff every 15 mins
            ActivityMm1 = "greyline"
            If LogDefMmLeftBlowupImage <> "GrLine" And LogDefMmRightBlowupImage <> "GrLine" Then
                ' do nothing
            ElseIf TimeNowMmNow = "00" Or TimeNowMmNow = "15" Or TimeNowMmNow = "30" Or TimeNowMmNow = "45" Then

                ' every 15 minutes, redraw all the GL map array, draw all the GL map, display the GL map pixel stuff if the add button is on
                BuildGreyLinePixelArrays()
                DrawGreyLineMap()
                ' The greyline map pixel overlay is updated only while the add button is enabled.
                If ButtonAdd.Enabled Then ModifyGLMapPicBoxes("Ce")

            End If

            ' display the solar map - on the left and or right of the screen - once every 15 mins
            ActivityMm1 = "Solar"
            If LogDefMmLeftBlowupImage <> "Solar" And LogDefMmRightBlowupImage <> "Solar" Then

            ElseIf TimeNowMmNow = "00" Or TimeNowMmNow = "15" Or TimeNowMmNow = "30" Or TimeNowMmNow = "45" Then

                If LogDefMmLeftBlowupImage = "Solar" Then DispSolarMapOnForm("L")
                If LogDefMmRightBlowupImage = "Solar" Then DispSolarMapOnForm("R")

            End If


            ' get the frequency and mode from the rig every second
            ActivityMm1 = "rig-interface"

            ' Exit Try leaves the handler without raising an error, so nothing else in the rig
            ' section runs while rig control is off.
            If RigContEnabledYn <> "Y" Then
                Exit Try
            ElseIf RcCommPort.IsOpen Then

            Else

                ' open the com port if needed
                ' if it cannot be opened, disable the rig interface and exit this routine
                ' this problem may be caused by some other program using the com port

                RigContCreateSerialPort()               ' open the ser port if needed
                ' If the port cannot be created, the rig interface is turned off and the rest of
                ' this tick is skipped. Later ticks then leave at the RigContEnabledYn test.
                If RigContCommPortCreatedOk Then
                    ' do nothing
                Else
                    ' if the comm port was not opened properly, disable the rig interface stuff
                    DisableRigInterface()

                    Exit Try
                End If

            End If

            ' send the freq request to the radio, read the response into the input byte array,
            ' and check it once the end of the response has been found

            RcCommPort.DiscardOutBuffer()       ' clear any characters from the output buffer

            ' get freq
            If RigContRigType = "Icom" Then
                ' Each rig type sends a different number of bytes from the request array.
                ' Stream.Write throws if the array is shorter than the count, and that exception
                ' lands in the rig branch of the Catch.
                RcCommPort.Write(RigContGetFreqByteArr, 0, 6)
            End If
            If RigContRigType = "Kenwood" Then
                RcCommPort.Write(RigContGetFreqByteArr, 0, 5)
            End If
            If RigContRigType = "TenTec Orion" Then
                RcCommPort.Write(RigContGetFreqByteArr, 0, 4)
            End If
            If RigContRigType = "Yaesu  FT-897-D" Then
                RcCommPort.Write(RigContGetFreqByteArr, 0, 5)
            End If
            If RigContRigType = "Yaesu  FT-1000-MP" Then
                RcCommPort.Write(RigContGetFreqByteArr, 0, 5)
            End If
            If RigContRigType = "Yaesu  FTdx-101" Then
                RcCommPort.Write(RigContGetFreqByteArr, 0, 5)
            End If
            If RigContRigType = "Yaesu  FTdx-5000" Then
                RcCommPort.Write(RigContGetFreqByteArr, 0, 5)
            End If

            ' read CP response to freq command

            ' bytes = "FE FE A4 E0 25 59 01 04 00 FD"         ..  frequency is backwards in bytes, so frequency is in "01 04 00" = 104001 hz = 104.001 khz

            RigContInitializeInputCpBuffer()        ' clear the input buffer

            Dim FoundEndOfStringYN As Boolean = False

            If RigContRigType = "Icom" Then

                ' up to 17 bytes  ..  C-I-V header + command 03 + data, with possible extra FE bytes at the start
                RigContNumBytesRcvdFromRadio = 0
                ' The read is capped at 17 bytes, so a reply with extra leading FE bytes still
                ' fits. If no frequency FD frame turns up within the cap, FoundEndOfStringYN stays
                ' False and the reply is not checked.
                For CpByteCount = 0 To 16

                    ' read one byte from the CP port
                    ReadByte = CType(RcCommPort.ReadByte, Byte)
                    RigContCommPortInputByteArr(CpByteCount) = ReadByte
                    ' keep track of the total num bytes we have read from the input
                    RigContNumBytesRcvdFromRadio += 1

                    ' check for the end of string byte FD  -  at least 11 bytes must have been read
                    If ReadByte = &HFD AndAlso RigContNumBytesRcvdFromRadio >= 11 Then

                        ' check the command byte of the response
                        NumBytesRcvd1 = RigContNumBytesRcvdFromRadio - (1 + 6)

                        Select Case RigContCommPortInputByteArr(NumBytesRcvd1)

                            Case &H3        ' command frequency response sent by radio

                                ' this is a freq response from the radio
                                FoundEndOfStringYN = True
                                Exit For

                            Case Else

                                ' this is not a freq response from the radio

                        End Select
                    End If
                Next        ' next input byte character
            End If

            If RigContRigType = "Kenwood" Then

                ' up to 14 bytes, ending with ;
                ' bytes = "      218156;"

                RigContNumBytesRcvdFromRadio = 0
                ' The read stops at the first ';' (&H3B). If 14 bytes arrive without one, the
                ' reply is dropped.
                For CpByteCount = 0 To 13

                    ' read one byte from the CP port
                    ReadByte = CType(RcCommPort.ReadByte, Byte)
                    RigContCommPortInputByteArr(CpByteCount) = ReadByte
                    ' keep track of the total num bytes we have read from the input
                    RigContNumBytesRcvdFromRadio += 1

                    ' check for the end of string char
                    If ReadByte = &H3B Then

                        ' this is a freq response from the radio
                        FoundEndOfStringYN = True
                        Exit For
                    End If
                Next        ' next input byte character
            End If

            If RigContRigType = "TenTec Orion" Then

                ' up to 12 bytes, ending with a carriage return
                ' bytes = "0218156;"

                RigContNumBytesRcvdFromRadio = 0
                ' The read stops at a carriage return (&HD), not at ';'. If 12 bytes arrive
                ' without one, the reply is dropped.
                For CpByteCount = 0 To 11

                    ' read one byte from the CP port
                    ReadByte = CType(RcCommPort.ReadByte, Byte)
                    RigContCommPortInputByteArr(CpByteCount) = ReadByte
                    ' keep track of the total num bytes we have read from the input
                    RigContNumBytesRcvdFromRadio += 1

                    ' check for the end of string char
                    If ReadByte = &HD Then

                        ' this is a freq response from the radio
                        FoundEndOfStringYN = True
                        Exit For
                    End If
                Next        ' next input byte character
            End If

            If RigContRigType = "Yaesu  FT-897-D" Then

                ' 5 bytes
                ' bytes = 0209405500

                RigContNumBytesRcvdFromRadio = 0
                ' This reply has no terminator, so it is taken as complete after a fixed 5 bytes.
                For CpByteCount = 0 To 4          ' there are 5 bytes in the Yaesu CP response to the freq command
                    ' read one byte from the CP port
                    ReadByte = CType(RcCommPort.ReadByte, Byte)
                    RigContCommPortInputByteArr(CpByteCount) = ReadByte
                    ' keep track of the total num bytes we have read from the input
                    RigContNumBytesRcvdFromRadio += 1
                    If CpByteCount = 4 Then         ' last byte has been read, exit the for loop
                        ' this is a freq response from the radio
                        FoundEndOfStringYN = True
                        Exit For
                    End If
                Next        ' next input byte character
            End If

            If RigContRigType = "Yaesu  FT-1000-MP" Then

                ' bytes = "  81403553"

                RigContNumBytesRcvdFromRadio = 0
                ' The loop bound is never reached: the read always stops after exactly 17 bytes,
                ' when CpByteCount reaches 16. The input array must hold at least 17 bytes.
                For CpByteCount = 0 To 1999

                    ' read one byte from the CP port
                    ReadByte = CType(RcCommPort.ReadByte, Byte)
                    RigContCommPortInputByteArr(CpByteCount) = ReadByte
                    ' keep track of the total num bytes we have read from the input
                    RigContNumBytesRcvdFromRadio += 1

                    ' stop once 17 bytes have been read
                    If CpByteCount >= 16 Then

                        ' this is a freq response from the radio
                        FoundEndOfStringYN = True
                        Exit For
                    End If
                Next        ' next input byte character
            End If


            If RigContRigType = "Yaesu  FTdx-101" Then

                ' bytes = "FA00001412452340;"

                RigContNumBytesRcvdFromRadio = 0
                For CpByteCount = 0 To 28

                    ' read one byte from the CP port
                    ReadByte = CType(RcCommPort.ReadByte, Byte)
                    RigContCommPortInputByteArr(CpByteCount) = ReadByte
                    ' keep track of the total num bytes we have read from the input
                    RigContNumBytesRcvdFromRadio += 1

                    ' check for the end of string char
                    If ReadByte = &H3B Then

                        ' this is a freq response from the radio
                        FoundEndOfStringYN = True
                        Exit For
                    End If
                Next        ' next input byte character
            End If

            If RigContRigType = "Yaesu  FTdx-5000" Then

                ' bytes = "FA00001412452340;"

                RigContNumBytesRcvdFromRadio = 0
                ' The read stops at ';' within 28 bytes. A reply that is longer or has no
                ' terminator is not checked.
                For CpByteCount = 0 To 27       ' there are 28 bytes in the FTdx-5000 CP response to the freq command

                    ' read one byte from the CP port
                    ReadByte = CType(RcCommPort.ReadByte, Byte)
                    RigContCommPortInputByteArr(CpByteCount) = ReadByte
                    ' keep track of the total num bytes we have read from the input
                    RigContNumBytesRcvdFromRadio += 1

                    ' check for the end of string char
                    If ReadByte = &H3B Then

                        ' this is a freq response from the radio
                        FoundEndOfStringYN = True
                        Exit For
                    End If
                Next        ' next input byte character

            End If

            ' received byte count might be zero if no rig is connected

            ' check the string of hex chars sent by the CP port
            If RigContNumBytesRcvdFromRadio > 0 And FoundEndOfStringYN Then

                ' check for a response to the last freq request to the radio
                RigContCheckResponseForFreq()

            End If

            ' get the dial mode from the radio as follows
            '
            '   Kenwood  ..  mode=$<rig_frequency>;
            '   Kenwood  ..  mode=00018156;\

            If RigContRigType = "Yaesu  FT-897-D" Or
                    RigContRigType = "Yaesu  FT-1000-MP" Or
                    RigContRigType = "Yaesu  FTdx-101" Or
                    RigContRigType = "Yaesu  FTdx-5000" Then
                Exit Try      ' the mode is not requested separately from these radios
            End If

            ' Stale output from the frequency request is discarded so it cannot go out ahead of
            ' the mode request.
            RcCommPort.DiscardOutBuffer()       ' clear any characters from the output buffer

            If RigContRigType = "Icom" Then
                RcCommPort.Write(RigContGetModeByteArr, 0, 6)
            End If
            If RigContRigType = "Kenwood" Then
                RcCommPort.Write(RigContGetModeByteArr, 0, 5)
            End If
            If RigContRigType = "TenTec Orion" Then
                ' This rig's mode request is 5 bytes, while its frequency request was 4.
                RcCommPort.Write(RigContGetModeByteArr, 0, 5)
            End If

            ' read CP response to mode request

            RigContInitializeInputCpBuffer()        ' clear the input buffer

            FoundEndOfStringYN = False

            ' command mode response


            If RigContRigType = "Icom" Then

                ' up to 14 bytes  ..  C-I-V header + command 04 + data, with possible extra FE bytes at the start
                RigContNumBytesRcvdFromRadio = 0
                For CpByteCount = 0 To 13

                    ' read one byte from the CP port
                    ReadByte = CType(RcCommPort.ReadByte, Byte)
                    RigContCommPortInputByteArr(CpByteCount) = ReadByte
                    ' keep track of the total num bytes we have read from the input
                    RigContNumBytesRcvdFromRadio += 1

                    ' check for the end of string byte FD  -  at least 8 bytes must have been read
                    If ReadByte = &HFD AndAlso RigContNumBytesRcvdFromRadio >= 8 Then

                        ' check the command byte of the response
                        NumBytesRcvd1 = RigContNumBytesRcvdFromRadio - (1 + 3)

                        Select Case RigContCommPortInputByteArr(NumBytesRcvd1)

                            Case &H4        ' command mode response sent by radio

                                ' this is a mode response from the radio
                                FoundEndOfStringYN = True
                                Exit For

                            Case Else

                                ' this is not a mode response from the radio

                        End Select
                    End If
                Next        ' next input byte character
            End If

            If RigContRigType = "Kenwood" Then

                ' bytes = "  2"

                RigContNumBytesRcvdFromRadio = 0
                ' The read stops at ';' within 4 bytes.
                For CpByteCount = 0 To 3          ' there are 4 bytes in the Kenwood CP response to the mode command

                    ' read one byte from the CP port
                    ReadByte = CType(RcCommPort.ReadByte, Byte)
                    RigContCommPortInputByteArr(CpByteCount) = ReadByte
                    ' keep track of the total num bytes we have read from the input
                    RigContNumBytesRcvdFromRadio += 1

                    ' check for the end of string char
                    If ReadByte = &H3B Then

                        ' this is a mode response from the radio
                        FoundEndOfStringYN = True
                        Exit For
                    End If
                Next        ' next input byte character
            End If

            If RigContRigType = "TenTec Orion" Then

                ' bytes = "  2;"

                RigContNumBytesRcvdFromRadio = 0
                ' The mode reply ends with a carriage return; ';' does not end the read.
                For CpByteCount = 0 To 5          ' up to 6 bytes in the TenTec CP response to the mode command

                    ' read one byte from the CP port
                    ReadByte = CType(RcCommPort.ReadByte, Byte)
                    RigContCommPortInputByteArr(CpByteCount) = ReadByte
                    ' keep track of the total num bytes we have read from the input
                    RigContNumBytesRcvdFromRadio += 1

                    ' check for the end of string char
                    If ReadByte = &HD Then

                        ' this is a mode response from the radio
                        FoundEndOfStringYN = True
                        Exit For
                    End If
                Next        ' next input byte character
            End If

            ' received byte count might be zero if no rig is connected

            ' check the string of hex chars sent by the CP port
            If RigContNumBytesRcvdFromRadio > 0 And FoundEndOfStringYN Then

                ' check the response to the last mode request to the radio
                RigContCheckResponseForMode()
            End If


        Catch ex As Exception
            ' Any exception raised after ActivityMm1 became "rig-interface", including a failed or
            ' timed-out serial read or write, turns the rig interface off instead of aborting.
            ' ActivityMm1 must therefore be set before each section, and the rig section must stay
            ' last.
            If ActivityMm1 = "rig-interface" Then
                DisableRigInterface()
            Else
                MessageBoxText = "FormMm  ..  Timer-One-Second-Tick" + vbCrLf + vbCrLf + ex.Message.ToString
                CommonErrorAbortRoutine()
            End If
        End Try


    End Sub

End Class
