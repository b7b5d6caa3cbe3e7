Option Compare Text

Imports System.Data.OleDb
Imports System.IO.Ports

Partial Module ModSubs

    ''' <summary>
    ''' Fills RcFreq as a dotted display string, plus RcBand and RcBandIndex, for the rig named in
    ''' RigContRigType. Every failed check exits quietly. An exception sets MessageBoxText and calls
    ''' CommonErrorAbortRoutine, and outputs set before it stay set.
    ''' </summary>
    Public Sub RigContExtractFreqFromCpData(ByRef RcFreq As String, ByRef RcMode As String, ByRef RcBand As String, ByRef RcBandIndex As Integer)

        'Data from the RC com port is used to extract the current frequency and band and mode
        '  The RigContPollingTimer triggers the sending of character strings to get the frequency from the RC com port input buffer
        '    which is being fed continuously by a background thread
        '  The data obtained from the com port input byte array is checked in this routine; if existent and feasible, the frequency is extracted

        Try

            Dim NumStr(5) As String
            ' Bounds are inclusive: TempCharArr has 14 slots and CpDataByteArr 29. These cap how
            ' many received bytes the TenTec and FTdx branches can copy.
            Dim TempCharArr(13) As String
            Dim CpDataByteArr(28) As String
            Dim CpDataByte As Byte
            Dim CpDataStategee As String = ""
            Dim CpDataStategeeHex As String = ""
            Dim BytesStr As String = ""
            Dim BytesHexStr As String = ""
            Dim FreqStr As String = ""
            Dim FtoBstr As String = ""
            Dim Rs232FirstIndex As Integer = 0
            Dim Rs232SecIndex As Integer = 0
            Dim Rs232StraightIndex As Integer = 0
            Dim NumIndex As Integer = 0
            Dim Upper4bits As Integer
            Dim II As Integer
            Dim JJ As Double
            Dim Freq As ULong
            Dim Rs232Str As String
            Dim CpBytesStr As String

            'Initialize
            CpDataStategee = ""
            CpDataStategeeHex = ""
            BytesHexStr = ""
            BytesStr = ""
            FtoBstr = ""
            ' RcFreq and RcMode are cleared, but RcBand and RcBandIndex are not, so any early exit
            ' leaves them as the caller passed them. Only the Yaesu branches set RcMode; the
            ' others leave it empty.
            RcFreq = ""
            RcMode = ""
            Rs232FirstIndex = 0
            Rs232SecIndex = 0
            Rs232StraightIndex = 0
            NumIndex = 0
            CpBytesStr = ""

            For II = 0 To 4
                NumStr(II) = ""
            Next II

            'Branch to the individual rig that is calling this General rig sub
            Select Case RigContRigType
                Case "Icom"

                    '-----------------------------------------------------------------------
                    '  Extract Icom Frequency and Mode from the Com Port input byte array
                    '-----------------------------------------------------------------------

                    'Extract the string for BCD-5 (5 bytes = 10 digits)
                    '  Selected data from the RC input byte array, starting from the back
                    '  Example of received data (bytes on a line, read from right to left):
                    '  94    43    10    73    56    00    FE    FE
                    If RigContNumBytesRcvdFromRadio < 2 + 5 + 4 Then Exit Sub

                    ' The five frequency bytes sit at count-6 through count-2, and the last
                    ' received byte is not read. With 11 bytes received that is indices 5 to 9,
                    ' and the guard above keeps the start index at 5 or more.
                    Rs232StraightIndex = RigContNumBytesRcvdFromRadio - 6
                    Rs232FirstIndex = Rs232StraightIndex + 4

                    NumIndex = 0

                    For II = Rs232StraightIndex To Rs232FirstIndex

                        ' Obtain the next byte from the Com port input array
                        CpDataByte = RigContCommPortInputByteArr(II)

                        ' Add the number for the next 2 digits
                        CpDataStategee = CpDataByte.ToString

                        If CpDataStategee.Length < 2 Then CpDataStategee = "0" & CpDataStategee
                        If CpDataStategee.Length < 2 Then CpDataStategee = "0" & CpDataStategee
                        CpBytesStr = CpBytesStr & CpDataStategee & " "

                        ' Hex of a BCD byte shows its two decimal digits unchanged, e.g. &H35
                        ' gives "35". A nibble above 9 gives a letter and fails the number test
                        ' below, and so does the 255 fill left by RigContInitializeInputCpBuffer.
                        CpDataStategeeHex = Hex(CpDataByte).ToString
                        If CpDataStategeeHex.Length < 2 Then CpDataStategeeHex = "0" & CpDataStategeeHex

                        If CpDataStategeeHex.Length <> 2 Then
                            Exit Sub
                        End If

                        If Not StrIsNumber(CpDataStategeeHex, "N", "N") Then Exit Sub

                        NumStr(NumIndex) = CpDataStategeeHex
                        NumIndex = NumIndex + 1

                    Next II

                    BytesStr = NumStr(0) + NumStr(1) + NumStr(2) + NumStr(3) + NumStr(4)

                    If BytesStr.Length <> 10 Then Exit Sub

                    ' Icom sends BCD with the lowest digits in the first byte, so the pairs are
                    ' put back together from the end and the middle byte is split by nibble.
                    ' Example: bytes 00 50 03 14 00 give BytesStr "0050031400" and FreqStr
                    ' "0014.035.000".
                    FreqStr = BytesStr.Substring(8, 2) + BytesStr.Substring(6, 2) + "." + BytesStr.Substring(4, 2) + BytesStr.Substring(2, 1) + "." + BytesStr.Substring(3, 1) + BytesStr.Substring(0, 2)

                    'Remove leading zeroes
                    RcFreq = ""

                    For II = 0 To FreqStr.Length - 1

                        CpDataStategeeHex = FreqStr.Substring(II, 1)
                        ' Leading zeros among the first three characters become spaces and are
                        ' trimmed below, so "0014.035.000" shows as "14.035.000" and "0104.035.000"
                        ' as "104.035.000". The fourth digit is always kept, so "0000.500.000"
                        ' shows as "0.500.000".
                        If II < 3 And CpDataStategeeHex = "0" And RcFreq.Trim = "" Then CpDataStategeeHex = " "

                        RcFreq = RcFreq & CpDataStategeeHex

                    Next II

                    RcFreq = RcFreq.Trim

                    'Additionally create freq string without the decimal point
                    BytesStr = ""

                    For II = 0 To RcFreq.Length - 1

                        Rs232Str = RcFreq.Substring(II, 1)

                        ' The dots are dropped so that Freq receives digits only: "14.035.000"
                        ' becomes 14035000.
                        If Rs232Str = "." Then Rs232Str = ""

                        BytesStr = BytesStr & Rs232Str

                    Next II

                    Freq = BytesStr

                    ConvertBandIndexToBand("FtoB", RcBand, RcBandIndex, CpDataStategee, Freq)

                Case "Kenwood"

                    '------------------------------------------------------------------------------------------
                    '  Extract Kenwood Frequency from the Com Port input byte array
                    '  The data from the rig that is obtained from the com port is stored in the byte array
                    '    that was filled by the receiving thread
                    '------------------------------------------------------------------------------------------

                    'Extract the frequency
                    '  The first character is 'F', the second character is 'A' (VFO A)
                    '  Characters 3 to 12 hold the frequency value, e.g. 0003500000 ==>  3,500,000
                    If RigContNumBytesRcvdFromRadio < 14 Then Exit Sub

                    ' Bounds are inclusive, so this array holds indices 0 to 14 and the copy below
                    ' can take at most 15 received bytes.
                    Dim KenwoodCharArr(14) As String

                    For II = 0 To RigContNumBytesRcvdFromRadio - 1
                        CpDataByte = RigContCommPortInputByteArr(II)
                        KenwoodCharArr(II) = Convert.ToChar(CpDataByte)
                    Next II

                    '  Is this an 'F', the 'rig frequency'?
                    If KenwoodCharArr(0) <> "F" Then Exit Sub

                    '  Is the next character an 'A'?
                    If KenwoodCharArr(1) <> "A" Then Exit Sub

                    CpBytesStr = ""

                    For II = 3 To 12
                        CpBytesStr = CpBytesStr & KenwoodCharArr(II)
                    Next II

                    '  Extract the frequency; exit sub if not feasible
                    If Not StrIsNumber(CpBytesStr, "N", "N") Then Exit Sub

                    Freq = CpBytesStr

                    ' Accepts 500 kHz to 3 GHz, with the ten digits read as Hz.
                    If Freq < 500000 Then Exit Sub
                    If Freq > 3000000000UL Then Exit Sub

                    ' Convert the freq (e.g. 0003500000) to a string in the form ####.###.###
                    FreqStr = CpBytesStr.Substring(0, 4) & "." & CpBytesStr.Substring(4, 3) & "." & CpBytesStr.Substring(7, 3)
                    FtoBstr = FreqStr

                    NumIndex = 0

                    'Remove leading zero's
                    If FreqStr.Substring(0, 1) = "0" Then NumIndex = 1
                    ' Each longer run of zeros overrides the shorter one, so these tests must stay
                    ' in this order. Four zeros give 5, which skips the dot as well:
                    ' "0000.500.000" becomes "500.000" and "0003.500.000" becomes "3.500.000".
                    If FreqStr.Substring(0, 2) = "00" Then NumIndex = 2
                    If FreqStr.Substring(0, 3) = "000" Then NumIndex = 3
                    If FreqStr.Substring(0, 4) = "0000" Then NumIndex = 5

                    RcFreq = FreqStr.Substring(NumIndex)

                    ' FtoBstr keeps the zero-padded form, while RcFreq holds the stripped display
                    ' form.
                    ConvertBandIndexToBand("FtoB", RcBand, RcBandIndex, FtoBstr, Freq)

                Case "TenTec Orion"

                    '---------------------------------------------------------------------------------------------------------------
                    '  Extract TenTec frequency from the Com port input byte array (should have been filled by now) 
                    '  The frequency is in the format ##.###.###
                    '---------------------------------------------------------------------------------------------------------------

                    'The received data (bytes on a line):
                    '  40    41    46    30    30    33    35    30    30    30    30               ========>  @AF00350000 
                    '   @     A    F    0    0    0    3    5    0    0    0    0    

                    If RigContNumBytesRcvdFromRadio < 12 Then Exit Sub

                    ' Extract the received bytes
                    For II = 0 To RigContNumBytesRcvdFromRadio - 1
                        CpDataByte = RigContCommPortInputByteArr(II)
                        TempCharArr(II) = Convert.ToChar(CpDataByte)
                    Next II

                    If TempCharArr(0) <> "@" Then Exit Sub
                    If TempCharArr(1) <> "A" Then Exit Sub
                    If TempCharArr(2) <> "F" Then Exit Sub

                    FreqStr = ""
                    ' Indices 3 to 10 give eight digits in Hz; "14035000" becomes "14.035.000".
                    For II = 3 To 10
                        FreqStr = FreqStr & TempCharArr(II)
                    Next II

                    'The string should be numeric
                    If Not StrIsNumber(FreqStr, "N", "N") Then Exit Sub

                    Freq = FreqStr

                    'Check if the freq has feasible values, and reformat to ##.###.###
                    If Freq < 1000000 Then Exit Sub
                    ' Inside 1 to 30 MHz there is at most one leading zero, so "01800000" shows as
                    ' "1.800.000".
                    If Freq > 30000000 Then Exit Sub

                    FtoBstr = FreqStr.Substring(0, 2) & "." & FreqStr.Substring(2, 3) & "." & FreqStr.Substring(5, 3)
                    FreqStr = FtoBstr

                    NumIndex = 0

                    'Remove leading zero(es)
                    If FtoBstr.Substring(0, 1) = "0" Then NumIndex = 1
                    If FtoBstr.Substring(0, 2) = "00" Then NumIndex = 2
                    If FtoBstr.Substring(0, 3) = "000" Then NumIndex = 3
                    If FtoBstr.Substring(0, 4) = "0000" Then NumIndex = 5

                    'NumIndex will be zero if no leading zeroes exist
                    RcFreq = FtoBstr.Substring(NumIndex)

                    'Find the band index and mhz range
                    ConvertBandIndexToBand("FtoB", RcBand, RcBandIndex, FtoBstr, Freq)

                ' RigContRigType must match these names exactly, including the double space after
                ' "Yaesu"; only case is ignored.
                Case "Yaesu  FT-897-D"

                    '-----------------------------------------------------------------------
                    '  Extract Yaesu 897-D Frequency and Mode from the Com Port input byte array
                    '-----------------------------------------------------------------------
                    '    The received data (bytes on a line) should be something like this to compare to the original values on the rig:
                    '        14 ===> 14 /1.6 MHz = 8.75 GHz
                    '        04     40     16 == 0100 MHz
                    '        01     40     80   10.368 MHz
                    '        02     41     90 == 7030 kHz
                    '        02     24     06 == As #114  144909 kHz

                    '    or less likely in Hex form:
                    '        40
                    '        5C    29    04   == 21015603
                    '        63    99    06   == freq 7177341

                    BytesStr = ""
                    Rs232Str = ""
                    CpDataStategeeHex = ""
                    CpBytesStr = ""
                    RcMode = ""

                    For II = 0 To 3

                        CpDataByte = RigContCommPortInputByteArr(II)
                        ' This branch reads indices 0 to 4 whatever count was received. After a
                        ' buffer reset those slots hold 255, and its "FF" fails the number test
                        ' below.
                        Rs232Str = Hex(CpDataByte.ToString)
                        If Rs232Str.Length = 1 Then Rs232Str = "0" & Rs232Str
                        BytesStr = BytesStr & Rs232Str

                    Next II

                    'Don't bother with the last digit, is usually 0
                    BytesStr = BytesStr & "0"

                    If Not StrIsNumber(BytesStr, "N", "N") Then Exit Sub

                    ' The appended 0 multiplies the eight BCD digits by ten. Bytes 01 40 35 00
                    ' give "014035000", read as 14,035,000.
                    JJ = BytesStr

                    If JJ < 1800000 Or JJ > 1300000000 Then Exit Sub
                    RcFreq = Format(JJ, "####,###,###")

                    BytesStr = RcFreq.Replace(",", "")
                    Freq = BytesStr

                    'Find the band index and mhz range
                    ConvertBandIndexToBand("FtoB", RcBand, RcBandIndex, BytesStr, Freq)

                    'Extract the Mode from the read data
                    '  Ex. of data: received data (in bytes from the rig): 05 04 00 40 [00 10 00 80] 01 40 04 MD0
                    '     Same data expressed in hex:                      05 04 00 40 [00 10 00 80] 01 40 04

                    'The mode in this case is the fifth data byte (the USB/LSB/CW etc information)
                    CpDataByte = RigContCommPortInputByteArr(4)
                    CpDataStategee = Hex(CpDataByte.ToString)

                    ' Only the low hex digit decides the mode: &H82 becomes "2" and maps to cw.
                    If CpDataStategee.Length = 2 Then
                        'Remove the leading digit
                        CpDataStategee = CpDataStategee.Substring(1, 1)
                    End If

                    If CpDataStategee = "0" Or CpDataStategee = "1" Then RcMode = "phone"
                    If CpDataStategee = "2" Or CpDataStategee = "3" Then RcMode = "cw"
                    If CpDataStategee = "4" Then RcMode = "am"
                    If CpDataStategee = "8" Or CpDataStategee = "88" Then RcMode = "fm"
                    If CpDataStategee = "A" Then RcMode = "digital"
                    If CpDataStategee = "C" Then RcMode = "packet"    '(pkt-fm)

                Case "Yaesu  FT-1000-MP"

                    '-----------------------------------------------------------------------
                    '  Extract Yaesu 1000-MP Frequency and Mode from the Com Port input byte array
                    '-----------------------------------------------------------------------

                    BytesStr = ""
                    BytesHexStr = ""
                    Rs232Str = ""
                    CpDataStategeeHex = ""
                    CpBytesStr = ""
                    RcMode = ""

                    For II = 1 To 4

                        CpDataByte = RigContCommPortInputByteArr(II)
                        BytesHexStr = BytesHexStr & CpDataByte.ToString & " "

                        CpDataStategeeHex = Hex(CpDataByte)
                        If CpDataStategeeHex.Length < 2 Then CpDataStategeeHex = "0" & CpDataStategeeHex
                        CpBytesStr = CpBytesStr & CpDataStategeeHex & " "

                    Next II

                    CpBytesStr = CpBytesStr.Replace(" ", "")
                    Rs232Str = Convert.ToInt64(CpBytesStr, 16)

                    'Exit sub if not feasible
                    If Not StrIsNumber(Rs232Str, "N", "N") Then Exit Sub

                    ' The raw count is divided by 16 and then multiplied by 10. A count of
                    ' 22,456,000 gives 1,403,500 and then 14,035,000.
                    JJ = Rs232Str
                    'Because the resolution is 160, it is not possible to find the exact freq displayed on the rig
                    JJ = JJ / 16
                    JJ = JJ * 10

                    'Exit sub if not feasible
                    If JJ < 1800000 Or JJ > 1300000000 Then Exit Sub
                    RcFreq = Format(JJ, "####,###,###")

                    BytesStr = RcFreq.Replace(",", "")
                    Freq = BytesStr

                    'Find the band index and mhz range
                    ConvertBandIndexToBand("FtoB", RcBand, RcBandIndex, BytesStr, Freq)

                    'The mode in this case is the eighth data byte
                    CpDataByte = RigContCommPortInputByteArr(7)
                    ' Only bits 0 to 2 are kept, so the value is 0 to 7, and 7 exits with RcMode
                    ' empty. RcFreq, RcBand and RcBandIndex are already set by this point and keep
                    ' their values.
                    Upper4bits = CpDataByte And &H7    '  0000 0111
                    If Upper4bits < 0 Or Upper4bits > 6 Then Exit Sub

                    If Upper4bits = 0 Or Upper4bits = 1 Then RcMode = "phone"
                    If Upper4bits = 2 Then RcMode = "cw"
                    If Upper4bits = 3 Then RcMode = "am"
                    If Upper4bits = 4 Then RcMode = "fm"
                    If Upper4bits = 5 Then RcMode = "rtty"
                    If Upper4bits = 6 Then RcMode = "packet"

                Case "Yaesu  FTdx-101"

                    '-----------------------------------------------------------------------------------
                    '  Extract Yaesu FTdx-101 Frequency and Mode from the Com Port input byte array
                    '-----------------------------------------------------------------------------------
                    '  Example of the data received from the rig:
                    '          000111000; IF 00014629900000   +000003000000091;
                    '  Represented in rs-232 format:
                    '          49     46     20     30     30     30     31      3B     34     32     30     30     31     37
                    '           I      F                                                      4      2                    1   ;

                    CpBytesStr = ""

                    If RigContNumBytesRcvdFromRadio < 28 Then Exit Sub

                    'Convert the received bytes to characters
                    For II = 0 To RigContNumBytesRcvdFromRadio - 1

                        CpDataByte = RigContCommPortInputByteArr(II)
                        CpDataByteArr(II) = Convert.ToChar(CpDataByte)

                    Next II

                    If CpDataByteArr(0) <> "I" Then Exit Sub
                    If CpDataByteArr(1) <> "F" Then Exit Sub

                    CpBytesStr = ""
                    Rs232StraightIndex = 5

                    For II = Rs232StraightIndex To 5 + 8
                        CpBytesStr = CpBytesStr & CpDataByteArr(II)
                    Next II

                    If Not StrIsNumber(CpBytesStr, "N", "N") Then Exit Sub

                    If CpBytesStr.Length <> 9 Then Exit Sub

                    Freq = CpBytesStr

                    'Check if the freq has feasible values, and reformat to ##.###.###
                    If Freq < 1000000 Then Exit Sub
                    If Freq > 99000000 Then Exit Sub

                    ' Within the 1 to 99 MHz window the first of the nine digits is always 0, so
                    ' it is dropped: "014629900" becomes "14.629.900".
                    FtoBstr = CpBytesStr.Substring(1, 2) & "." & CpBytesStr.Substring(3, 3) & "." & CpBytesStr.Substring(6, 3)
                    FreqStr = FtoBstr

                    NumIndex = 0

                    'Remove leading zero(es)
                    If FtoBstr.Substring(0, 1) = "0" Then NumIndex = 1
                    If FtoBstr.Substring(0, 2) = "00" Then NumIndex = 2
                    If FtoBstr.Substring(0, 3) = "000" Then NumIndex = 3
                    If FtoBstr.Substring(0, 4) = "0000" Then NumIndex = 5

                    'NumIndex will be zero if no leading zeroes exist
                    RcFreq = FtoBstr.Substring(NumIndex)

                    'Find the band index and mhz range
                    ConvertBandIndexToBand("FtoB", RcBand, RcBandIndex, FtoBstr, Freq)

                    'Extract the Mode from the read data

                    'The mode for type FTdx-101 is the byte at index 21
                    CpDataByte = RigContCommPortInputByteArr(21)
                    CpDataStategee = Convert.ToChar(CpDataByte)

                    '            1 ....... LSB            Lower Side Band  SSB
                    '            2 ....... USB            Upper Side Band  SSB
                    '            3 ....... CW-U           Normal CW
                    '            4 ....... FM             FM
                    '            5 ....... AM             AM
                    '            6 ....... RTTY-L
                    '            7 ....... CW-L           Reverse CW
                    '            8 ....... DATA-L
                    '            9 ....... RTTY-U
                    '            A ....... DATA-FM
                    '            B ....... FM-N
                    '            C ....... DATA-U
                    '            D ....... AM-N
                    '            E ....... PSK
                    '            F ....... DATA-FM-N

                    If CpDataStategee = "1" Then RcMode = "phone"
                    If CpDataStategee = "2" Then RcMode = "phone"
                    If CpDataStategee = "3" Then RcMode = "cw"
                    If CpDataStategee = "4" Then RcMode = "fm"
                    If CpDataStategee = "5" Then RcMode = "am"
                    If CpDataStategee = "6" Then RcMode = "rtty"
                    If CpDataStategee = "7" Then RcMode = "cw"
                    If CpDataStategee = "8" Then RcMode = "packet"          'Data-L is now pkt
                    If CpDataStategee = "9" Then RcMode = "rtty"
                    If CpDataStategee = "A" Then RcMode = "packet"          'Data-FM is now pkt  (pkt-fm)
                    If CpDataStategee = "B" Then RcMode = "fm"
                    If CpDataStategee = "C" Then RcMode = "packet"          'Data-U is now pkt
                    If CpDataStategee = "D" Then RcMode = "am"
                    If CpDataStategee = "E" Then RcMode = "packet"
                    If CpDataStategee = "F" Then RcMode = "packet"

                Case "Yaesu  FTdx-5000"

                    '-----------------------------------------------------------------------------------
                    '  Extract Yaesu FTdx-5000 Frequency and Mode from the Com Port input byte array
                    '-----------------------------------------------------------------------------------
                    '          000111000; IF 00014629900000   +000003000000091;
                    '  Represented in rs-232 format:
                    '          49     46     20     30     30     30     31      3B     34     32     30     30     31     37
                    '           I      F                                                      4      2                    1   ;

                    CpBytesStr = ""

                    If RigContNumBytesRcvdFromRadio < 27 Then Exit Sub

                    'Convert the received bytes to characters
                    For II = 0 To RigContNumBytesRcvdFromRadio - 1

                        CpDataByte = RigContCommPortInputByteArr(II)
                        CpDataByteArr(II) = Convert.ToChar(CpDataByte)

                    Next II

                    If CpDataByteArr(0) <> "I" Then Exit Sub
                    If CpDataByteArr(1) <> "F" Then Exit Sub

                    CpBytesStr = ""
                    Rs232StraightIndex = 5

                    ' The FTdx-5000 reply is read as eight characters at 5 to 12 with no digit
                    ' dropped, so "14629900" becomes "14.629.900".
                    For II = Rs232StraightIndex To 5 + 7
                        CpBytesStr = CpBytesStr & CpDataByteArr(II)
                    Next II

                    If Not StrIsNumber(CpBytesStr, "N", "N") Then Exit Sub

                    Freq = CpBytesStr

                    'Check if the freq has feasible values, and reformat to ##.###.###
                    If Freq < 1000000 Then Exit Sub
                    If Freq > 99000000 Then Exit Sub

                    FtoBstr = CpBytesStr.Substring(0, 2) & "." & CpBytesStr.Substring(2, 3) & "." & CpBytesStr.Substring(5, 3)
                    FreqStr = FtoBstr

                    NumIndex = 0

                    'Remove leading zero(es)
                    If FtoBstr.Substring(0, 1) = "0" Then NumIndex = 1
                    If FtoBstr.Substring(0, 2) = "00" Then NumIndex = 2
                    If FtoBstr.Substring(0, 3) = "000" Then NumIndex = 3
                    If FtoBstr.Substring(0, 4) = "0000" Then NumIndex = 5

                    'NumIndex will be zero if no leading zeroes exist
                    RcFreq = FtoBstr.Substring(NumIndex)

                    'Find the band index and mhz range
                    ConvertBandIndexToBand("FtoB", RcBand, RcBandIndex, FtoBstr, Freq)

                    'Extract the Mode from the read data
                    'The mode for type FTdx-5000 is the byte at index 20
                    CpDataByte = RigContCommPortInputByteArr(20)
                    CpDataStategee = Convert.ToChar(CpDataByte)

                    '            1 ....... LSB            Lower Side Band  SSB
                    '            2 ....... USB            Upper Side Band  SSB
                    '            3 ....... CW-U           Normal CW
                    '            4 ....... FM             FM
                    '            5 ....... AM             AM
                    '            6 ....... RTTY-L
                    '            7 ....... CW-L           Reverse CW
                    '            8 ....... DATA-L
                    '            9 ....... RTTY-U
                    '            A ....... DATA-FM
                    '            B ....... FM-N
                    '            C ....... DATA-U

                    If CpDataStategee = "1" Then RcMode = "phone"
                    If CpDataStategee = "2" Then RcMode = "phone"
                    If CpDataStategee = "3" Then RcMode = "cw"
                    If CpDataStategee = "4" Then RcMode = "fm"
                    If CpDataStategee = "5" Then RcMode = "am"
                    If CpDataStategee = "6" Then RcMode = "rtty"
                    If CpDataStategee = "7" Then RcMode = "cw"
                    If CpDataStategee = "8" Then RcMode = "packet"          'Data-L is now pkt
                    If CpDataStategee = "9" Then RcMode = "rtty"
                    If CpDataStategee = "A" Then RcMode = "packet"          'Data-FM is now pkt  (pkt-fm)
                    If CpDataStategee = "B" Then RcMode = "fm"
                    If CpDataStategee = "C" Then RcMode = "packet"          'Data-U is now pkt
            End Select

        Catch ex As Exception
            Dim TextMessage As String = ex.Message().ToString
            ' The routine name in the message identifies where the error came from. By the time
            ' the exception is caught, RcFreq and RcBand may already hold new values.
            MessageBoxText = "ModSubs  ..  Rig-Cont-Extract-Freq-From-Cp-Data" & vbNewLine & vbNewLine & TextMessage
            CommonErrorAbortRoutine()
        End Try

    End Sub

    Public Sub RigContExtractModeFromCpData(ByRef RcMode As String, ByRef RcModeIndex As Integer)

        'Data from the RC com port is used to extract the current mode
        '  The RigContPollingTimer triggers the sending of character strings to get the mode from the RC com port input buffer
        '    which is being fed continuously by a background thread
        '  The data obtained from the com port input byte array is checked in this routine; if existent and feasible, the mode is extracted

        Try

            Dim CpDataByte As Byte
            Dim CpModeIntValue As Integer
            Dim CpDataStategee As String = ""
            Dim CpStategeeHexStr As String = ""
            Dim BytesStr As String = ""
            Dim BytesHexStr As String = ""
            Dim FtoBstr As String = ""
            Dim MDlength As Integer = 0
            Dim Rs232FirstIndex As Integer = 0
            Dim Rs232SecIndex As Integer = 0
            Dim Rs232StraightIndex As Integer = 0
            Dim NumIndex As Integer = 0
            Dim II As Integer

            Dim CpDataByteArr(5) As String
            Dim TempCharArr(13) As String

            'Initialize
            CpDataStategee = ""
            CpStategeeHexStr = ""
            BytesHexStr = ""
            BytesStr = ""
            FtoBstr = ""
            RcMode = ""
            Rs232FirstIndex = 0
            Rs232SecIndex = 0
            Rs232StraightIndex = 0
            NumIndex = 0

            'Branch to the individual rig that is calling this General rig sub
            Select Case RigContRigType
                Case "Icom"

                    '-------------------------------------------------------------------------------------------
                    '  ICom IC-735 / Ex.:  Mode lsb     : raw CP data  == 05 02 00 FE FE ..
                    '                       Mode usb     : raw CP data  == 05 01 00 FE FE ..
                    '                       Mode cw      : raw CP data  == 05 03 00 FE FE ..
                    '                       Mode am      : raw CP data  == 05 02 00 FE FE ..
                    '                       Mode fm      : raw CP data  == 05 05 00 FE FE ..
                    '-------------------------------------------------------------------------------------------
                    If RigContNumBytesRcvdFromRadio < 8 Then
                        Exit Sub
                    End If

                    ' The mode byte is the third from last. With 8 bytes received it is index 5,
                    ' and NumIndex is count-2.
                    MDlength = RigContNumBytesRcvdFromRadio - 3
                    NumIndex = MDlength + 1

                    For II = MDlength - 1 To NumIndex + 1
                        CpDataByte = RigContCommPortInputByteArr(II)
                        CpStategeeHexStr = CpDataByte.ToString
                        If CpStategeeHexStr.Length < 2 Then CpStategeeHexStr = "0" & CpStategeeHexStr
                        If CpStategeeHexStr.Length < 2 Then CpStategeeHexStr = "0" & CpStategeeHexStr
                        BytesHexStr = BytesHexStr & CpStategeeHexStr & " "
                    Next II

                    ' Obtain the third last byte from the Com port input array
                    CpDataByte = RigContCommPortInputByteArr(MDlength)

                    ' Mode 6 and anything above 8 leave RcMode empty, and the index lookup below
                    ' still runs with that empty mode.
                    If CpDataByte < 0 Or CpDataByte > 8 Then
                        RcMode = ""
                    End If

                    If CpDataByte = 0 Then RcMode = "phone"
                    If CpDataByte = 1 Then RcMode = "phone"
                    If CpDataByte = 2 Then RcMode = "am"
                    If CpDataByte = 3 Then RcMode = "cw"
                    If CpDataByte = 4 Then RcMode = "rtty"
                    If CpDataByte = 5 Then RcMode = "fm"
                    If CpDataByte = 7 Then RcMode = "cw"
                    If CpDataByte = 8 Then RcMode = "rtty"

                    'Find the index number of the mode in the mode array
                    IndexOfRowXinArrayX(ArrModes, RcMode, RcModeIndex)

                Case "Kenwood"

                    '-----------------------------------------------------------------------
                    '  Kenwood models:  Ex.:  Mode lsb      : raw mode data  == M D 1 ;
                    '                         Mode usb      : raw mode data  == M D 2 ;
                    '                         Mode cw       : raw mode data  == M D 3 ;
                    '                         Mode fm       : raw mode data  == M D 4 ;
                    '                         Mode am       : raw mode data  == M D 5 ;
                    '                         Mode rtty     : raw mode data  == M D 6 ;
                    '  RS-232 format of 'MD'
                    '          4D     44     31     3B
                    '           M      D      1      ;

                    If RigContNumBytesRcvdFromRadio < 4 Then Exit Sub

                    ' Extract the received bytes
                    For II = 0 To RigContNumBytesRcvdFromRadio - 1
                        CpDataByte = RigContCommPortInputByteArr(II)
                        CpDataByteArr(II) = Convert.ToChar(CpDataByte)
                    Next II

                    ' The reply must be exactly "MD", one digit and ";". CpDataByteArr has six
                    ' slots, so at most 6 received bytes can be copied. Digit 8 is not mapped and
                    ' leaves RcMode empty.
                    If CpDataByteArr(0) <> "M" Then Exit Sub
                    If CpDataByteArr(1) <> "D" Then Exit Sub
                    If CpDataByteArr(3) <> ";" Then Exit Sub

                    CpDataStategee = CpDataByteArr(2)

                    If CpDataStategee = "1" Then RcMode = "phone"
                    If CpDataStategee = "2" Then RcMode = "phone"
                    If CpDataStategee = "3" Then RcMode = "cw"
                    If CpDataStategee = "4" Then RcMode = "fm"
                    If CpDataStategee = "5" Then RcMode = "am"
                    If CpDataStategee = "6" Then RcMode = "rtty"
                    If CpDataStategee = "7" Then RcMode = "cw"
                    If CpDataStategee = "9" Then RcMode = "rtty"

                    'Find the index number of the mode in the mode array
                    IndexOfRowXinArrayX(ArrModes, RcMode, RcModeIndex)

                Case "TenTec Orion"

                    '------------------------------------------------------------------------------------------------
                    '  TenTec Orion:  Ex.:   @RMM0lsb (tt computer)   mode lsb  1000 Hz filter  ==>
                    '  raw CP data                     == 40 52 4D 4D 30 31 30 30 30 32 0D 0A

                    If RigContNumBytesRcvdFromRadio < 6 Then Exit Sub

                    ' Extract the received bytes
                    For II = 0 To (RigContNumBytesRcvdFromRadio - 1)
                        CpDataByte = RigContCommPortInputByteArr(II)
                        TempCharArr(II) = Convert.ToChar(CpDataByte)
                    Next II

                    If TempCharArr(0) <> "@" Then Exit Sub
                    If TempCharArr(1) <> "R" Then Exit Sub
                    If TempCharArr(2) <> "M" Then Exit Sub
                    If TempCharArr(3) <> "M" Then Exit Sub

                    CpDataStategee = TempCharArr(4)

                    'The string should be numeric
                    If Not StrIsNumber(CpDataStategee, "N", "N") Then Exit Sub

                    'The number should be between 0 and 6
                    CpModeIntValue = CpDataStategee
                    ' Digits 7 to 9 exit before the lookup, so RcModeIndex keeps its previous
                    ' value here, unlike in the Icom branch.
                    If CpModeIntValue < 0 Or CpModeIntValue > 6 Then Exit Sub

                    If CpModeIntValue = 0 Then RcMode = "phone"
                    If CpModeIntValue = 1 Then RcMode = "phone"
                    If CpModeIntValue = 2 Then RcMode = "cw"
                    If CpModeIntValue = 3 Then RcMode = "cw"
                    If CpModeIntValue = 4 Then RcMode = "am"
                    If CpModeIntValue = 5 Then RcMode = "fm"
                    If CpModeIntValue = 6 Then RcMode = "rtty"

                    'Find the index number of the mode in the mode array
                    IndexOfRowXinArrayX(ArrModes, RcMode, RcModeIndex)

                ' Rig types not listed, including the Yaesu ones, leave RcMode empty and
                ' RcModeIndex unchanged. The Yaesu mode is read by RigContExtractFreqFromCpData.
                Case Else

            End Select


        Catch ex As Exception
            Dim TextMessage As String = ex.Message().ToString
            MessageBoxText = "ModSubs  ..  Rig-Cont-Extract-Mode-From-Cp-Data" & vbNewLine & vbNewLine & TextMessage
            CommonErrorAbortRoutine()
        End Try

    End Sub

    Public Sub RigContInitializeInputCpBuffer()

        'Discard the contents of the com port input buffer. Its contents are no longer needed

        Try

            RcCommPort.DiscardInBuffer()

            ' RigContCommPortInputByteArr must hold at least 2000 bytes. The 255 fill shows as
            ' "FF" or a non-letter character, so it fails every prefix and number test above.
            For II As Integer = 0 To 1999
                RigContCommPortInputByteArr(II) = 255
            Next II

            ' A zero count makes every branch guarded by a byte count exit until new data arrives.
            RigContNumBytesRcvdFromRadio = 0

        Catch ex As Exception
            Dim TextMessage As String = ex.Message().ToString
            MessageBoxText = "ModSubs  ..  Rig-Cont-Initialize-Input-Cp-Buffer" & vbNewLine & vbNewLine & TextMessage
            CommonErrorAbortRoutine()
        End Try

    End Sub


    ''' <summary>
    ''' The flags are compared with "Y", ignoring case, and any other value forbids that character.
    ''' A minus sign counts only at index 0. Points are accepted at any position and any count, so
    ''' "1.2.3" passes when DpOk is "Y". A Nothing StrIn throws on Length, reaches the Catch and
    ''' returns False.
    ''' </summary>
    Public Function StrIsNumber(ByVal StrIn As String, ByVal MsOk As String, ByVal DpOk As String) As Boolean

        ' Test if the string (first parameter passed) is free of any non-numeric chars
        'Result: True or False
        '  MsOK - specifies if a minus sign is allowed - is usually 'N'
        '  DpOK - specifies if a decimal point is allowed - is usually 'N'

        Try
            Dim II As Integer
            Dim NextChar As Char
            Dim NumLength As Integer

            NumLength = StrIn.Length

            StrIsNumber = False

            ' An empty string is not a number
            If StrIn.Length < 1 Then
                Exit Function
            End If

            ' A lone minus sign is not a number
            If StrIn.Length = 1 And StrIn = "-" Then Exit Function

            ' A lone decimal point is not a number
            If StrIn.Length = 1 And StrIn = "." Then Exit Function

            For II = 0 To NumLength - 1

                NextChar = CChar(StrIn.Substring(II, 1))

                ' Have a minus sign first?
                If MsOk = "Y" And II = 0 And Asc(NextChar) = Asc("-") Then Continue For
                ' Have a decimal point?
                If DpOk = "Y" And Asc(NextChar) = Asc(".") Then Continue For
                ' Is the char between 0 and 9?
                If Asc(NextChar) < 48 Then Exit Function
                ' Asc 48 to 57 are the characters "0" to "9".
                If Asc(NextChar) > 57 Then Exit Function
            Next II

            StrIsNumber = True

        Catch ex As Exception
            Dim TextMessage As String = ex.Message().ToString
            MessageBoxText = "ModSubs  ..  Str-Is-Number" & vbNewLine & vbNewLine & TextMessage
            CommonErrorAbortRoutine()
            StrIsNumber = False
        End Try

    End Function

    Public Function StrXisAdate(ByVal s As String) As Boolean

        Try
            ' True is set first, so any exception from parsing, including an empty or Nothing
            ' string, turns the result False. Parsing follows the current culture's date formats.
            StrXisAdate = True
            Dim d As Date = Date.Parse(s)

        Catch ex As Exception
            StrXisAdate = False
        End Try

    End Function

    Public Sub UpdateTheLogDefaultsTable(ByVal LogToUpdate As String)

        ' Update the defaults table with the new defaults

        Try

            ' Set the connection string
            Dim ConString As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & LogToUpdate
            ' Define the connection using the connection string
            Dim Con As New OleDbConnection(ConString)
            ' LogToUpdate is the database file path. The Jet 4.0 OLE DB provider exists only as
            ' 32-bit, so this call needs a 32-bit process.
            Con.Open()

            CreateUpdRecSetStrForSqlStmt("LogDefaultsTable")

            ' SqlStmtLogDefSetString is read right after CreateUpdRecSetStrForSqlStmt, so that
            ' call must stay before this line.
            Dim SqlStmt As String = "UPDATE LogDefaultsTable " & SqlStmtLogDefSetString
            Dim Cmd As New OleDbCommand(SqlStmt, Con)
            For Each V As String In SqlStmtLogDefSetParams : Cmd.Parameters.AddWithValue("?", If(V, "")) : Next

            Cmd.ExecuteNonQuery()

            Con.Close()
            Con.Dispose()

        Catch ex As Exception
            Dim TextMessage As String = ex.Message().ToString
            MessageBoxText = "ModSubs  ..  Update-The-Log-Defaults-Table" & vbNewLine & vbNewLine & TextMessage
            CommonErrorAbortRoutine()
        End Try

    End Sub

End Module
