' Loads the single LogDefaults row from the log database into module-wide settings at startup,
' then turns the stored rig-control settings into an open serial port and ready-made query byte
' sequences for the radio. ReadTheLogDefaultsRecord unpacks several tilde-delimited strings into
' shared arrays and fills the RigCont* values that RigContCreateSerialPort later checks.
' RigContCreateSerialPort calls the two RigContBuildStringTo routines only after the port has
' opened. Each routine's outer Catch reports an unexpected exception by setting MessageBoxText and
' calling CommonErrorAbortRoutine, while bad rig settings or a port that will not open show only
' as RigContCommPortCreatedOk staying False. Option Compare Text makes every string comparison and
' Select Case match here case-insensitive.
Option Compare Text
Option Explicit On
Option Infer Off
Imports System.Data.OleDb
Imports System.IO.Ports

Partial Module ModSubs

#Region "Db Subs"

    ''' <summary>
    ''' Every validation failure jumps to MoveErr, which throws a bare Exception so that the Catch
    ''' at the end reports it through CommonErrorAbortRoutine; the reader and connection are closed
    ''' at MoveExit.
    ''' </summary>
    Public Sub ReadTheLogDefaultsRecord(ByVal LogToRead As String)
        ' Reads LogDefaults record when program is being initialized
        Dim BandIndex As Integer
        Dim TempStr As String

        Dim ListOfFields As String
        Dim NumOfNames As Integer

        Dim SplitName As String
        Dim ListOfWids As String
        Dim NumOfWids As Integer
        Dim SplitWid As String
        Dim ListOfDbFlds As String
        Dim NumOfDbFlds As Integer
        Dim SplitDbFld As String
        Dim SplitQslField As String
        Dim ListOfRigContFields As String

        Dim Index As Integer

        Try

            SqlString = "SELECT * FROM LogDefaultsTable"

            ' The lines after this call read FoundDbRecords, DbDataReader and DbConnection, so
            ' this call is expected to set them; an empty LogDefaultsTable aborts through MoveErr.
            CreateConnectionToDb(LogToRead, SqlString, "read", "N")
            If Not FoundDbRecords Then GoTo MoveErr
            DbDataReader.Read()
            LogVerNum = DbDataReader.Item("LogVerNum").ToString.Trim
            ' A log whose LogVerNum differs from LatestVersionOfTheProgram is rejected outright;
            ' no conversion path exists here.
            If LogVerNum <> LatestVersionOfTheProgram Then GoTo MoveErr

            MyCall = DbDataReader.Item("MyCall").ToString().Trim()
            ' A call sign shorter than three characters is stored as a single space rather than as
            ' an empty string.
            If Trim(MyCall).Length < 3 Then MyCall = " "

            DefBand = DbDataReader.Item("DefBand").ToString().Trim()
            If DefBand.Length < 3 Then DefBand = "other"
            ' IndexOfRowXinArrayX reports the position through BandIndex, and a negative result is
            ' treated as not found, so the code retries with "other" and aborts only if "other" is
            ' missing too. Example: a stored "2m" is shorter than three characters, so it becomes
            ' "other" before any lookup.
            IndexOfRowXinArrayX(ArrBands, DefBand, BandIndex)
            If BandIndex < 0 Then
                DefBand = "other"
                IndexOfRowXinArrayX(ArrBands, DefBand, BandIndex)
                If BandIndex < 0 Then GoTo MoveErr
            End If
            DefBandIndex = BandIndex

            DefMode = DbDataReader.Item("DefMode").ToString().Trim()
            ' phone-ssb or phone (in this context) = phone
            If DefMode = "phone-ssb" Then DefMode = "phone"
            ' BandIndex is reused for the mode lookup. Because "phone-ssb" is folded into "phone"
            ' first, both spellings land on the same ArrModes row.
            If DefMode.Length < 2 Then DefMode = "other"
            IndexOfRowXinArrayX(ArrModes, DefMode, BandIndex)
            If BandIndex < 0 Then
                DefMode = "other"
                IndexOfRowXinArrayX(ArrModes, DefMode, BandIndex)
                If BandIndex < 0 Then GoTo MoveErr
            End If
            DefModeIndex = BandIndex

            DefMyTimeDiffMeToUtc = DbDataReader.Item("DefMyTimeDiffMeToUtc").ToString().Trim()
            DefMyLocation = DbDataReader.Item("DefMyLocation").ToString().Trim()
            TempStr = DbDataReader.Item("DefMyLatitude").ToString().Trim()
            ' TempStr is passed to ValidateLatLong, and whatever TempStr holds afterward is what
            ' gets stored in DefMyLatitude (and DefMyLongitude below).
            ValidateLatLong("Lat", TempStr)
            DefMyLatitude = TempStr

            TempStr = DbDataReader.Item("DefMyLongitude").ToString().Trim()
            ValidateLatLong("Long", TempStr)
            DefMyLongitude = TempStr
            DefMyRig = DbDataReader.Item("DefMyRig").ToString().Trim()
            DefMyAntenna = DbDataReader.Item("DefMyAntenna").ToString().Trim()
            DefMyXmtrPower = DbDataReader.Item("DefMyXmtrPower").ToString().Trim()
            DefMyXmtrQrpYn = DbDataReader.Item("DefMyXmtrQrpYn").ToString().Trim()

            FdDefMyClass = DbDataReader.Item("FdDefMyClass").ToString().Trim()
            FdDefMySect = DbDataReader.Item("FdDefMySect").ToString().Trim()
            FdDefMyReptToHim = DbDataReader.Item("FdDefMyReptToHim").ToString().Trim()
            FdDefGotaOp = DbDataReader.Item("FdDefGotaOp").ToString().Trim()
            FdDefSat = DbDataReader.Item("FdDefSat").ToString().Trim()
            FdDefNatPow = DbDataReader.Item("FdDefNatPow").ToString().Trim()

            FdDefBand = DbDataReader.Item("FdDefBand").ToString().Trim()
            ' Unlike DefBand and DefMode, the field-day band and mode get no "other" fallback.
            ' FdDefBandIndex and FdDefModeIndex keep whatever the lookup returns, including a
            ' negative value.
            IndexOfRowXinArrayX(FdArrOfFdBands, FdDefBand, BandIndex)
            FdDefBandIndex = BandIndex
            FdDefMode = DbDataReader.Item("fdDefMode").ToString().Trim()
            If FdDefMode = "phone-ssb" Then FdDefMode = "phone"
            IndexOfRowXinArrayX(FdArrOfFdModes, FdDefMode, BandIndex)
            FdDefModeIndex = BandIndex

            ' Unpack the Main Menu list box column names from LogDefaults record
            NumMmListBoxCols = 1
            ListOfFields = DbDataReader.Item("LogDefMmListBoxColNames").ToString.Trim()
            ' Main-menu column names are stored as "~name~name..." and must be at least six
            ' characters long and begin with the delimiter.
            If ListOfFields.Length < 6 Then GoTo MoveErr
            If ListOfFields.Substring(0, 1) <> "~" Then GoTo MoveErr
            ' The widths and database-field arrays are cleared here as well, because the next two
            ' parsers only append to them. Slot 0 of all three arrays stays empty, since values
            ' start at slot 1.
            For Index = 0 To 21
                ArrMmListBoxColNames(Index) = ""
                ArrMmListBoxColMaxWids(Index) = ""
                ArrMmListBoxDbFlds(Index) = ""
            Next
            ' The appended "~" makes the last name end at a delimiter too, and the loop starts at
            ' 1 to skip the leading one. Example: "~Call~Date" becomes "~Call~Date~", which gives
            ' names(1)="Call", names(2)="Date" and ends with NumOfNames=3, so NumMmListBoxCols is
            ' 2.
            TempStr = ListOfFields & "~"
            NumOfNames = 1
            For Index = 1 To TempStr.Length - 1
                SplitName = TempStr.Substring(Index, 1)
                If SplitName <> "~" Then
                    ArrMmListBoxColNames(NumOfNames) = ArrMmListBoxColNames(NumOfNames) & SplitName
                Else
                    NumOfNames = NumOfNames + 1
                    ' The array only reaches index 21, so a counter passing 22 (more than 21
                    ' names) aborts. Adjacent tildes yield an empty name instead of an error.
                    If NumOfNames > 22 Then GoTo MoveErr
                End If
            Next

            NumMmListBoxCols = NumOfNames - 1
            LogDefMmListBoxColNames = ListOfFields

            ' Unpack the Main Menu Column Widths from LogDefaults record
            ListOfWids = DbDataReader.Item("LogDefMmListBoxColMaxWids").ToString.Trim()
            ' The widths must match the column count exactly: too many aborts inside the loop, and
            ' too few aborts after it. With the two-column example, "~20~12" ends with
            ' NumOfWids=3, which equals NumMmListBoxCols+1.
            If ListOfWids.Length < 4 Then GoTo MoveErr
            If ListOfWids.Substring(0, 1) <> "~" Then GoTo MoveErr
            TempStr = ListOfWids & "~"
            NumOfWids = 1
            For Index = 1 To TempStr.Length - 1
                SplitWid = TempStr.Substring(Index, 1)
                If SplitWid <> "~" Then
                    ArrMmListBoxColMaxWids(NumOfWids) = ArrMmListBoxColMaxWids(NumOfWids) & SplitWid
                Else
                    NumOfWids = NumOfWids + 1
                    If NumOfWids > NumMmListBoxCols + 1 Then GoTo MoveErr
                End If
            Next
            If Not NumOfWids = NumMmListBoxCols + 1 Then GoTo MoveErr
            LogDefMmListBoxColMaxWids = ListOfWids

            ' Unpack the Main Menu Database Fields from LogDefaults record
            ListOfDbFlds = DbDataReader.Item("LogDefMmListBoxDbFlds").ToString.Trim()
            ' Database field names follow the same scheme and must also number exactly one per
            ' column.
            If ListOfDbFlds.Length < 3 Then GoTo MoveErr
            If ListOfDbFlds.Substring(0, 1) <> "~" Then GoTo MoveErr
            TempStr = ListOfDbFlds & "~"
            NumOfDbFlds = 1
            For Index = 1 To TempStr.Length - 1
                SplitDbFld = TempStr.Substring(Index, 1)
                If SplitDbFld <> "~" Then
                    ArrMmListBoxDbFlds(NumOfDbFlds) = ArrMmListBoxDbFlds(NumOfDbFlds) & SplitDbFld
                Else
                    NumOfDbFlds = NumOfDbFlds + 1
                    If NumOfDbFlds > NumMmListBoxCols + 1 Then GoTo MoveErr
                End If
            Next
            If Not NumOfDbFlds = NumMmListBoxCols + 1 Then GoTo MoveErr
            LogDefMmListBoxDbFlds = ListOfDbFlds

            LogDefDateFmt = DbDataReader.Item("LogDefDateFmt").ToString.Trim()
            LogDefMmLeftBlowupImage = DbDataReader.Item("LogDefMmLeftBlowupImage").ToString.Trim()
            LogDefMmRightBlowupImage = DbDataReader.Item("LogDefMmRightBlowupImage").ToString.Trim()
            LogDefMmTotsByBand = DbDataReader.Item("LogDefMmTotsByBand").ToString.Trim()
            LogDefMmTotsByWorC = DbDataReader.Item("LogDefMmTotsByWorC").ToString.Trim()
            LogDefMmSpotFilter = DbDataReader.Item("LogDefMmSpotFilter").ToString.Trim()

            ' QSL card lines use the same delimiter, and the second-character check stops the
            ' first line from being empty.
            ListOfFields = DbDataReader.Item("LogDefQslCardFields").ToString().Trim()
            ' minimum length
            If ListOfFields.Length < 10 Then GoTo MoveErr
            ' must start with delimiter
            If Not ListOfFields.Substring(0, 1) = "~" Then GoTo MoveErr
            ' must not be two delimiters in a row
            If ListOfFields.Substring(1, 1) = "~" Then GoTo MoveErr

            ' Lines are written to slots 1 onward. The abort once the counter passes 11 limits the
            ' field to ten lines, in slots 1 through 10.
            For Index = 0 To 11
                ArrQslCardLines(Index) = ""
            Next
            TempStr = ListOfFields & "~"  'add a delimeter at the end
            NumOfNames = 1
            For IndexMax As Integer = 1 To TempStr.Length - 1
                ' Pick off 1 character at a time
                SplitQslField = TempStr.Substring(IndexMax, 1)
                If Not SplitQslField = "~" Then
                    ' Found a character other than a delimeter
                    ArrQslCardLines(NumOfNames) = ArrQslCardLines(NumOfNames) & SplitQslField
                Else
                    ' Found a delimeter
                    NumOfNames = NumOfNames + 1
                    If NumOfNames > 11 Then GoTo MoveErr
                End If
            Next

            LogDefQslCardFields = ListOfFields

            ' Clear the ArrRigContValues array
            For Index = 0 To 9
                ArrRigContValues(Index) = ""
            Next
            ' The rig-control field is optional. An empty value jumps straight to MoveExit, so
            ' this routine then assigns none of the RigCont* settings, RigContEnabledYn included.
            ListOfRigContFields = DbDataReader.Item("LogDefRigContFields").ToString.ToString.Trim()

            If ListOfRigContFields = "" Then GoTo MoveExit

            ' minimum length
            If ListOfRigContFields.Length < 8 Then GoTo MoveErr
            ' must start with delimiter
            If Not ListOfRigContFields.Substring(0, 1) = "~" Then GoTo MoveErr

            TempStr = ListOfRigContFields & "~"  'add a delimeter at the end
            ' Unpack the rig control values from LogDefaults record
            Index = 0
            For IndexMax As Integer = 1 To TempStr.Length - 1
                ' Pick off 1 character at a time
                SplitQslField = TempStr.Substring(IndexMax, 1)
                If Not SplitQslField = "~" Then
                    ' Found a character other than a delimeter
                    ArrRigContValues(Index) = ArrRigContValues(Index) & SplitQslField
                Else
                    ' Found a delimeter
                    Index = Index + 1
                    If Index > 8 Then GoTo MoveErr
                End If
            Next

            LogDefRigContFields = ListOfRigContFields

            ' The positions are fixed: type, port, baud, parity, data bits, stop bits, then the
            ' Icom address. An eighth value, if present, is parsed but not assigned to any
            ' setting.
            RigContRigType = ArrRigContValues(0)
            RigContCommPort = ArrRigContValues(1)
            RigContBaudRate = ArrRigContValues(2)
            RigContParity = ArrRigContValues(3)
            RigContDataBits = ArrRigContValues(4)
            RigContStopBits = ArrRigContValues(5)
            RigContRigAddr = ArrRigContValues(6)
            ' Rig control is always loaded as disabled, whatever the stored values are.
            RigContEnabledYn = "N"

MoveExit:
            ' Both the normal path and the empty rig-control case arrive here.
            If Not DbDataReader.IsClosed Then DbDataReader.Close()
            DbConnection.Close()
            DbConnection.Dispose()
            Exit Sub

MoveErr:
            ' The bare Exception carries only its default message, which becomes the text shown
            ' through MessageBoxText.
            Throw New System.Exception

        Catch ex As Exception
            TempStr = ex.Message.ToString
            MessageBoxText = "ModSubs  ..  Read-Log-Defaults-Record" & vbCrLf & vbCrLf & TempStr
            CommonErrorAbortRoutine()
            Exit Sub
        End Try

    End Sub

    ''' <summary>
    ''' Fills RigContGetFreqByteArr with the frequency query for the selected radio. The byte count
    ''' differs by rig: six for Icom, four for TenTec Orion and five for the others. Elements past
    ''' that count are not rewritten and keep their earlier contents.
    ''' </summary>
    Public Sub RigContBuildStringToGetFreq()
        Dim RigType As String
        Dim IcomRigAddr As Integer
        Try
            RigType = ""
            RigType = RigContRigType
            ' The Yaesu case labels contain two spaces after "Yaesu", and the stored type must
            ' match that exactly (case is ignored). An unrecognised type leaves the array
            ' unchanged.
            Select Case RigType
                Case "Icom"
                    ' sents: FE FE aa FE FE E0 03 FD
                    ' recvs: FE FE E0 aa 03 <Hertz Byte1><Hundreds Byte2><Decimal 3> FD
                    RigContGetFreqByteArr(0) = &HFE
                    RigContGetFreqByteArr(1) = &HFE
                    ' The address is parsed as hexadecimal, so "5E" gives 94. A non-hex string
                    ' throws here, and a value over 255 makes the Byte conversion throw; both end
                    ' in the Catch. RigContCreateSerialPort rejects such addresses before calling
                    ' this.
                    IcomRigAddr = Convert.ToInt32(RigContRigAddr, 16)
                    RigContGetFreqByteArr(2) = CType(IcomRigAddr, Byte)
                    RigContGetFreqByteArr(3) = &HE0
                    RigContGetFreqByteArr(4) = &H3
                    RigContGetFreqByteArr(5) = &HFD

                Case "Kenwood"
                    ' FA;		Get frequency of VFO-A
                    ' FB;		Get frequency of VFO-B
                    RigContGetFreqByteArr(0) = &H46       ' F
                    RigContGetFreqByteArr(1) = &H41       ' A
                    RigContGetFreqByteArr(2) = &H3B       ' ;
                    RigContGetFreqByteArr(3) = &HD        ' <cr>
                    RigContGetFreqByteArr(4) = &HA        ' <lf>

                Case "TenTec Orion"
                    ' sents: ?AF<cr>
                    ' recvs: .0000000e+00<cr>
                    RigContGetFreqByteArr(0) = &H3F       ' ?
                    RigContGetFreqByteArr(1) = &H41       ' A
                    RigContGetFreqByteArr(2) = &H46       ' F
                    RigContGetFreqByteArr(3) = &HD        ' <cr>

                Case "Yaesu  FT-897-D"
                    ' sents: [00 00 00 00 03]
                    ' recvs: f1 f2 f3 f4   f1=10 MHz  f2=1 MHz  f3=100 KHz   f4=10 KHz
                    RigContGetFreqByteArr(0) = 0
                    RigContGetFreqByteArr(1) = 0
                    RigContGetFreqByteArr(2) = 0
                    RigContGetFreqByteArr(3) = 0
                    RigContGetFreqByteArr(4) = &H3

                Case "Yaesu  FT-1000-MP"
                    ' sents: [00 00 00 03 10]
                    ' recvs: f1 f2 f3 f4   f1=10 MHz  f2=1 MHz  f3=100 KHz   f4=10 KHz
                    RigContGetFreqByteArr(0) = 0
                    RigContGetFreqByteArr(1) = 0
                    RigContGetFreqByteArr(2) = 0
                    RigContGetFreqByteArr(3) = &H3
                    RigContGetFreqByteArr(4) = &H10

                Case "Yaesu  FTdx-101"
                    ' sents: IF;<cr><lf>
                    RigContGetFreqByteArr(0) = &H49    ' I
                    RigContGetFreqByteArr(1) = &H46    ' F
                    RigContGetFreqByteArr(2) = &H3B    ' ;
                    RigContGetFreqByteArr(3) = &HD     ' <cr>
                    RigContGetFreqByteArr(4) = &HA     ' <lf>

                Case "Yaesu  FTdx-5000"
                    ' sents: IF;<cr><lf>
                    RigContGetFreqByteArr(0) = &H49    ' I
                    RigContGetFreqByteArr(1) = &H46    ' F
                    RigContGetFreqByteArr(2) = &H3B    ' ;
                    RigContGetFreqByteArr(3) = &HD     ' <cr>
                    RigContGetFreqByteArr(4) = &HA     ' <lf>

            End Select

        Catch ex As Exception
            Dim TempStr As String
            TempStr = ex.Message.ToString
            MessageBoxText = "ModSubs  ..  Rig-Cont-Build-String-To-Get-Freq" & vbCrLf & vbCrLf & TempStr
            CommonErrorAbortRoutine()
        End Try

    End Sub

    ''' <summary>
    ''' Only Icom, Kenwood and TenTec Orion get a mode query. Any Yaesu type, or an unknown type,
    ''' leaves RigContGetModeByteArr as it was.
    ''' </summary>
    Public Sub RigContBuildStringToGetMode()
        Dim IcomRigAddr As Integer
        Try
            Select Case RigContRigType
                Case "Icom"
                    ' sents: FE FE aa FE FE E0 04 FD
                    ' recvs: FE FE E0 aa 04 <LSB,USB,CW.....> FD
                    '          00=LSB, 01=USB, 03=CW, 04=FM
                    RigContGetModeByteArr(0) = &HFE
                    RigContGetModeByteArr(1) = &HFE
                    ' The same hexadecimal address parsing as the frequency query, with the same
                    ' failure cases.
                    IcomRigAddr = Convert.ToInt32(RigContRigAddr, 16)
                    RigContGetModeByteArr(2) = CType(IcomRigAddr, Byte)
                    RigContGetModeByteArr(3) = &HE0
                    RigContGetModeByteArr(4) = &H4
                    RigContGetModeByteArr(5) = &HFD

                Case "Kenwood"
                    ' MD;		Get mode of VFO-A
                    ' MD;		Get mode of VFO-B
                    RigContGetModeByteArr(0) = &H4D      ' M
                    RigContGetModeByteArr(1) = &H44      ' D
                    RigContGetModeByteArr(2) = &H3B      ' ;
                    RigContGetModeByteArr(3) = &HD       ' <cr>
                    RigContGetModeByteArr(4) = &HA       ' <lf>

                Case "TenTec Orion"
                    ' sents: ?RMM<cr>
                    ' recvs: usb<cr>
                    RigContGetModeByteArr(0) = &H3F       ' ?
                    RigContGetModeByteArr(1) = &H52       ' R
                    RigContGetModeByteArr(2) = &H4D       ' M
                    RigContGetModeByteArr(3) = &H4D       ' M
                    RigContGetModeByteArr(4) = &HD        ' <cr>

            End Select

        Catch ex As Exception
            Dim TempStr As String
            TempStr = ex.Message.ToString
            MessageBoxText = "ModSubs  ..  Rig-Cont-Build-String-To-Get-Mode" & vbCrLf & vbCrLf & TempStr
            CommonErrorAbortRoutine()
        End Try

    End Sub

    ''' <summary>
    ''' Clears RigContCommPortCreatedOk, checks every setting against a fixed list, and then opens
    ''' RcCommPort. It then builds both query arrays and resets the receive buffer, and sets the
    ''' flag True only after all of these succeed. A rejected setting or a port that fails to open
    ''' leaves without any message.
    ''' </summary>
    Public Sub RigContCreateSerialPort()

        Dim TempStr As String

        Try
            RigContCommPortCreatedOk = False

            ' Each Select works as an allow-list: the empty Case bodies accept a value, and Case
            ' Else leaves with the flag still False.
            Select Case RigContRigType
                Case "Icom"
                Case "Kenwood"
                Case "TenTec Orion"
                Case "Yaesu  FT-897-D"
                Case "Yaesu  FT-1000-MP"
                Case "Yaesu  FTdx-101"
                Case "Yaesu  FTdx-5000"
                Case "Icom"
                Case "Icom"
                Case Else : Exit Sub
            End Select

            Select Case RigContCommPort
                Case "COM1"
                Case "COM2"
                Case "COM3"
                Case "COM4"
                Case "COM5"
                Case "COM6"
                Case "COM7"
                Case "COM8"
                Case "COM9"
                Case Else : Exit Sub
            End Select

            ' Because baud, parity, data bits and stop bits are limited to these strings, the
            ' later CInt calls and the Parity and StopBits mappings always find a match.
            Select Case RigContBaudRate
                Case "1200"
                Case "2400"
                Case "4800"
                Case "9600"
                Case "19200"
                Case "38400"
                Case "57600"
                Case Else : Exit Sub
            End Select

            Select Case RigContParity
                Case "Odd"
                Case "Even"
                Case "None"
                Case Else : Exit Sub
            End Select

            Select Case RigContDataBits
                Case "7"
                Case "8"
                Case Else : Exit Sub
            End Select

            Select Case RigContStopBits
                Case "1"
                Case "2"
                Case Else : Exit Sub
            End Select

            ' Only Icom needs an address: two to four hex characters whose value fits in a byte.
            If RigContRigType = "Icom" Then
                TempStr = RigContRigAddr
                If TempStr.Length < 2 Then Exit Sub
                If TempStr.Length > 4 Then Exit Sub
                If Not ValidHexNumber(TempStr) Then Exit Sub
                If Convert.ToInt32(TempStr, 16) > 255 Then Exit Sub
                RigContRigAddr = TempStr
            End If

            ' This inner Try absorbs any exception from setting the port properties or from Open,
            ' for example a port that is missing or already in use. It exits with the flag False
            ' and, unlike the outer Catch, shows no message.
            Try

                ' Open up the comm port
                RcCommPort.PortName = RigContCommPort
                RcCommPort.BaudRate = CInt(RigContBaudRate)

                Select Case RigContParity
                    Case "None" : RcCommPort.Parity = Parity.None
                    Case "Odd" : RcCommPort.Parity = Parity.Odd
                    Case "Even" : RcCommPort.Parity = Parity.Even
                End Select

                RcCommPort.DataBits = CInt(RigContDataBits)

                Select Case RigContStopBits
                    Case "1" : RcCommPort.StopBits = StopBits.One
                    Case "2" : RcCommPort.StopBits = StopBits.Two
                End Select

                ' Wait 1/2 second for each receive and 1/4 second for each send
                RcCommPort.ReadTimeout = 500
                RcCommPort.WriteTimeout = 250

                ' Turn on the RTS and DTR lines which provides voltage to the comm port from
                ' the radio-to-computer interface card or cable.

                RcCommPort.DtrEnable = True
                RcCommPort.RtsEnable = True
                RcCommPort.Open()

            Catch ex As Exception
                TempStr = ex.Message.ToString
                Exit Sub
            End Try

            ' Build the command strings that ask the radio for its frequency and mode
            RigContBuildStringToGetFreq()
            RigContBuildStringToGetMode()

            ' Initialize the RX frame to 0xFF so that when reading back
            '  the freq and mode we are certain that the array is freshly loaded.
            '  Otherwise, when ingesting the data, we find data from previously
            '  read bytes which causes lengthy incorrect readings.
            For Index As Integer = 0 To 1999
                RigContCommPortInputByteArr(Index) = 255
            Next
            RigContNumBytesRcvdFromRadio = 0

            ' The flag is set only here, as the last step, so any earlier exit leaves it False.
            RigContCommPortCreatedOk = True

        Catch ex As Exception
            TempStr = ex.Message.ToString
            MessageBoxText = "ModSubs  ..  Rig-Cont-Create-Serial-Port" & vbCrLf & vbCrLf & TempStr
            CommonErrorAbortRoutine()
        End Try

    End Sub

#End Region

End Module
