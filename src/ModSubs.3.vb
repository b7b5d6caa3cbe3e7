Option Compare Text
Option Strict On
Option Explicit On
Imports Microsoft.VisualBasic.ControlChars

Partial Module ModSubs




    ''' <summary>
    ''' Returns the bearing as degrees plus a compass point, e.g. "45 NE", and the distance in whole
    ''' statute miles. Both are also stored in BearingXmtrLoc and DistanceXmtrLoc; on an early exit
    ''' those two fields keep their previous values.
    ''' </summary>
    Public Sub CalcBearingAndDist(ByVal HisLat As String, ByVal HisLong As String, ByRef StrBear As String, ByRef StrDist As String)
        ' negative values of long are west of prime meridiam
        ' leaves StrBear and StrDist blank if cannot compare locations for some reason
        Try
            Dim LatDist As Double
            Dim LatDiff As Double
            Dim LongDist As Double
            Dim Pi As Double
            Dim DistInNmAsDbl As Double
            Dim LatPt1InRadians As Double
            Dim LatPt2InRadians As Double
            Dim LongPt2InRadians As Double
            Dim SineLatPt1 As Double
            Dim SineLatPt2 As Double
            Dim SineLongYz As Double
            Dim CoLat As Double
            Dim ArcosOfCos As Double
            Dim DistInRadians As Double
            Dim BearAsDbl As Double
            Dim DistInNmAsInt As Integer
            Dim BearX As Integer
            Dim StrBearX As String
            Dim StrBearY As String

            StrBearX = ""
            StrBearY = ""
            StrBear = ""
            StrDist = ""

try0010:
            ' A value that is blank after ValidateLatLong ends the sub here with blank outputs.
            ValidateLatLong("Lat", MyLatitude)
            If MyLatitude = "" Then Exit Sub
try0015:
            ValidateLatLong("Long", MyLongitude)
            If MyLongitude = "" Then Exit Sub
try0020:
            ValidateLatLong("Lat", HisLat)
            If HisLat = "" Then Exit Sub
try0025:
            ValidateLatLong("Long", HisLong)
            If HisLong = "" Then Exit Sub

            LatDiff = Math.Abs(CDbl(HisLat) - CDbl(MyLatitude))
            LongDist = Math.Abs(CDbl(HisLong) - CDbl(MyLongitude))
            ' Stations within 0.1 degree in both latitude and longitude are treated as the same
            ' place, and both outputs stay blank.
            If LatDiff < 0.1 And LongDist < 0.1 Then Exit Sub ' both locations are the same

try0030:
            Pi = 3.141592653589793
            LatPt1InRadians = Pi * CDbl(MyLatitude) / 180.0 ' this station
            LatPt2InRadians = Pi * CDbl(HisLat) / 180.0
            LongPt2InRadians = Pi * (CDbl(HisLong) - CDbl(MyLongitude)) / 180.0

try0035:
            SineLatPt1 = Math.Sin(LatPt1InRadians)
            SineLatPt2 = Math.Sin(LatPt2InRadians)
            SineLongYz = Math.Sin(LongPt2InRadians)
try0040:
            CoLat = (SineLatPt1 * SineLatPt2) + _
                    (Math.Cos(LatPt1InRadians) * Math.Cos(LatPt2InRadians) * Math.Cos(LongPt2InRadians))
            ArcosOfCos = (-1.0 * CoLat)
            ' This is arccos(CoLat) written with Atan: Atan(-c / Sqrt(1 - c*c)) + Pi/2 equals
            ' Acos(c), the central angle between the stations in radians.
            DistInRadians = Math.Atan(ArcosOfCos / Math.Sqrt(ArcosOfCos * CoLat + 1)) + (Pi / 2.0)
            ' One arc minute of a great circle is one nautical mile, so degrees times 60 gives
            ' nautical miles; 1 degree of arc gives 60.
            LatDist = 60.0 * (180.0 / Pi) * DistInRadians
            ' Multiplying by 1.150779 turns nautical miles into statute miles. Adding 0.5 before
            ' truncating rounds to the nearest whole mile: 60 nautical miles gives 69.05, stored
            ' as 69.
            DistInNmAsDbl = Math.Truncate((LatDist * 1.150779) + 0.5)
            DistInNmAsInt = CInt(DistInNmAsDbl)
            ' Within a degree of either pole, longitude no longer gives a direction, so the
            ' bearing is fixed. From near the north pole every station is south; toward it every
            ' station is north.
            If CDbl(MyLatitude) > 89.0 Then
                BearX = 180
                GoTo try0080
            End If
            If CDbl(MyLatitude) < -89.0 Then
                BearX = 0
                GoTo try0080
            End If
            If CDbl(HisLat) > 89.0 Then
                BearX = 0
                GoTo try0080
            End If
            If CDbl(HisLat) < -89.0 Then
                BearX = 180
                GoTo try0080
            End If
try0040A:
            LongDist = Math.Abs(CDbl(HisLong) - CDbl(MyLongitude))

            ' On practically the same meridian the bearing is straight north or south, chosen by
            ' which latitude is larger, and the spherical formula below is skipped.
            If LongDist < 0.1 Then
                If CDbl(MyLatitude) <= CDbl(HisLat) Then
                    BearX = 0
                Else
                    BearX = 180
                End If
                GoTo try0080
            End If

            LatPt1InRadians = Pi * CDbl(MyLatitude) / 180.0
            LatPt2InRadians = Pi * CDbl(HisLat) / 180.0
            ' LatDist / 60 turns the distance back into degrees of arc, so this variable now holds
            ' the central angle, not a longitude difference.
            LongPt2InRadians = Pi * (LatDist / 60) / 180.0
            SineLatPt1 = (Math.Sin(LatPt2InRadians) - (Math.Sin(LatPt1InRadians) * Math.Cos(LongPt2InRadians)))
            CoLat = (Math.Sin(LongPt2InRadians) * Math.Cos(LatPt1InRadians))
            SineLatPt2 = SineLatPt1 / CoLat
            ArcosOfCos = (-1.0 * SineLatPt2)
            ' Same Acos identity as above, applied to the cosine of the initial bearing from the
            ' previous lines; the result is 0 to 180 degrees, with east or west not yet known.
            BearAsDbl = Math.Atan(ArcosOfCos / Math.Sqrt(ArcosOfCos * SineLatPt2 + 1)) + (Pi / 2.0)
            BearAsDbl = BearAsDbl * (180.0 / Pi)
            LongPt2InRadians = Pi * (CDbl(HisLong) - CDbl(MyLongitude)) / 180.0
            SineLongYz = Math.Sin(LongPt2InRadians)
try0040B:
            ' Acos cannot tell east from west. A negative sine of the longitude difference means
            ' the other station is to the west, so the bearing is mirrored: 90 becomes 270.
            If SineLongYz < 0 Then
                BearAsDbl = (360 - BearAsDbl)
            End If
            ' Rounds half up to whole degrees; 359.6 becomes 360, which the compass table below
            ' still labels N.
            BearX = CInt(Math.Truncate(BearAsDbl + 0.5))

try0080:
            StrBearX = CStr(BearX).Trim
            StrBearY = ""
            ' Eight 45-degree sectors are centred on the compass points. N wraps around zero, so
            ' 338 through 360 and 0 through 22 are N, and 23 is NE.
            If (BearX > 337) Or (BearX < 23) Then StrBearY = " N"
            If (BearX > 22) And (BearX < 68) Then StrBearY = " NE"
            If (BearX > 67) And (BearX < 113) Then StrBearY = " E"
            If (BearX > 112) And (BearX < 158) Then StrBearY = " SE"
            If (BearX > 157) And (BearX < 203) Then StrBearY = " S"
            If (BearX > 202) And (BearX < 248) Then StrBearY = " SW"
            If (BearX > 247) And (BearX < 293) Then StrBearY = " W"
            If (BearX > 292) And (BearX < 338) Then StrBearY = " NW"

            BearingXmtrLoc = StrBearX & StrBearY
            StrBear = StrBearX & StrBearY

            DistanceXmtrLoc = CStr(DistInNmAsInt).Trim
            StrDist = DistanceXmtrLoc
            ' A distance that rounds to zero miles is returned blank, while the bearing is still
            ' filled in.
            If DistanceXmtrLoc = "0" Then
                DistanceXmtrLoc = ""
                StrDist = ""
            End If

        Catch ex As Exception
            MessageBoxText = "ModSubs  ..  Calc-Bearing-And-Dist" & vbCrLf & vbCrLf & _
             ex.Message.ToString()
            Call CommonErrorAbortRoutine()
        End Try
    End Sub

    ''' <summary>
    ''' Result is the other station's offset minus this station's, in signed hours: him +2 and me -5
    ''' give "+7", him -5 and me +2 give "-7", and equal offsets give "0". It is blank if either
    ''' input is blank, not numeric, or outside -13 to +13 hours.
    ''' </summary>
    Public Sub CalcTimeDiffHimToMe(ByVal TdHimToUtc As String, ByVal TdMeToUtc As String, ByRef TdHimToMe As String)
        Try
            Dim TimeDiffMeToUtc As Double
            Dim TimeDiffHimToUtc As Double
            Dim TimeDiffHimToMe As Double
            Dim StrOutX As String

            StrOutX = ""
            TdHimToMe = ""
            If TdHimToUtc = "" Then Exit Sub
            If TdMeToUtc = "" Then Exit Sub

            TdHimToUtc = TdHimToUtc.Replace("+", "") ' remove plus signs
            TdMeToUtc = TdMeToUtc.Replace("+", "")

            If StrIsNumber(TdHimToUtc, "Y", "Y") = False Then Exit Sub
            If StrIsNumber(TdMeToUtc, "Y", "Y") = False Then Exit Sub

            TimeDiffHimToUtc = CDbl(TdHimToUtc)
            If TimeDiffHimToUtc < -13 Then Exit Sub
            If TimeDiffHimToUtc > 13 Then Exit Sub
            TimeDiffMeToUtc = CDbl(TdMeToUtc)
            If TimeDiffMeToUtc < -13 Then Exit Sub
            If TimeDiffMeToUtc > 13 Then Exit Sub
            TimeDiffHimToMe = Math.Abs(TimeDiffMeToUtc - TimeDiffHimToUtc)
            ' The sign is literal text in the format, applied to the absolute difference; up to
            ' two decimals are kept, so 5.5 gives "+5.5".
            If TimeDiffHimToUtc > TimeDiffMeToUtc Then StrOutX = Format(TimeDiffHimToMe, "+#0.##")
            If TimeDiffHimToUtc < TimeDiffMeToUtc Then StrOutX = Format(TimeDiffHimToMe, "-#0.##")
            If TimeDiffHimToUtc = TimeDiffMeToUtc Then StrOutX = "0"
            TdHimToMe = StrOutX.Trim

        Catch ex As Exception
            MessageBoxText = "ModSubs  ..  Calc-Time-Diff-Him-To-Me" & vbCrLf & vbCrLf & _
            ex.Message.ToString()
            Call CommonErrorAbortRoutine()
        End Try
    End Sub


    ''' <summary>
    ''' Fills the shared message-box fields, shows FormMesB modally, then End stops the whole
    ''' program. Once the dialog has been shown, a caller's code after this call never runs.
    ''' MessageBoxText must already hold the routine name and error text.
    ''' </summary>
    Public Sub CommonErrorAbortRoutine()
        Dim frm As FormMesB = New FormMesB()

        Try
            MessageBoxText = "Error in  ..  " & MessageBoxText ' 7 Jan 2013
            MessageBoxSize = "h"
            MessageBoxScrollBarYn = "N"
            MessageBoxNoteWarnOrErr = "E"
            DispYesButtonInMesBox = False
            DispNoButtonInMesBox = False
            MessageBoxCancelButtonText = "ok"
            MessageBoxResponse = ""
            frm.ShowDialog()
            frm.Hide()
            frm.Dispose()
            End

        Catch ex As Exception
            ' An exception raised here is discarded and control returns to the caller.
            Dim ExMessage As String
            ExMessage = ex.Message.ToString()
        End Try
    End Sub

    ''' <summary>
    ''' Opens a web address in the browser. Mono's Process.Start(address) does not hand it on to
    ''' xdg-open (it fails with "Cannot find the specified file"), so on Unix xdg-open is started
    ''' by name.
    ''' </summary>
    Public Sub OpenWebAddress(ByVal Url As String)
        If Environment.OSVersion.Platform = PlatformID.Unix Then
            Process.Start("xdg-open", Quote & Url & Quote)
        Else
            Process.Start(Url)
        End If
    End Sub

    Public Sub ConvertAscStrToHexStr(ByVal AsciiString As String, ByRef HexString As String)
        ' converts ascii string of text to string of hex numbers
        Try
            AsciiString = AsciiString.Trim
            HexString = ""
            ' Blank input is converted as a single NUL character, giving "0 ".
            If AsciiString = "" Then
                AsciiString = NUL
            End If
            Dim AscNum As Integer
            Dim j As Integer
            Dim CharX As String
            Dim OtherCharX As String

            For j = 0 To (AsciiString.Length - 1)
                CharX = AsciiString.Substring(j, 1)
                AscNum = Asc(CharX)               ' got the decimal number of original char
                ' Hex$ adds no leading zero, so a line feed (10) becomes "A"; "AB" gives "41 42 "
                ' with a trailing space.
                OtherCharX = Hex$(AscNum)         ' converted the decimal number to a HEX number
                HexString = HexString & OtherCharX ' add the hex number to the output string
                ' Character 253 ends a line instead of taking a space, so the output breaks after
                ' each 253.
                If AscNum = 253 Then
                    HexString = HexString & CrLf0D0A
                Else
                    HexString = HexString & " " ' add a blank space between the hex numbers for easier reading
                End If
            Next j
            Exit Sub

        Catch ex As Exception
            MessageBoxText = "ModSubs  ..  Convert-Asc-Str-To-Hex-Str" & vbCrLf & vbCrLf & _
            ex.Message.ToString()
            Call CommonErrorAbortRoutine()
        End Try

    End Sub

    Public Sub ConvertBandIndexToBand(ByVal TypeConv As String, ByRef Band As String, ByRef BandIndex As Integer, _
                                      ByRef BcMap As String, ByVal Freq As ULong)

        ' TypeConv 
        '   "BtoBi" convert band string to band-index integer # -band must exist or sub-will throw an exception
        '   "BtoBc" convert band string to the BandChart string
        '   "FtoB"  convert a Frequency in Hertz to Band-index # and Band String and BcMap String
        Try

            Dim J As Integer

            ' Option Compare Text makes these string comparisons case-insensitive, so "btobi" also
            ' matches.
            If TypeConv = "BtoBi" Then ' convert band to band index
                Dim LclBand As String
                LclBand = Band.Trim
                Call IndexOfRowXinArrayX(ArrBands, LclBand, J)
                If J < 0 Then GoTo try9010
                ' Only the first NumberOfBands entries count as bands; a match beyond them is
                ' treated as not found.
                If J >= NumberOfBands Then GoTo try9010
                BandIndex = J
                Exit Sub
            End If

            If TypeConv = "BtoBc" Then ' convert band-string to map-string (categorically)
                Dim LocalBand As String
                LocalBand = Band.Trim
                Call IndexOfRowXinArrayX(ArrBands, LocalBand, J)
                If J < 0 Then GoTo try9010
                If J >= NumberOfBands Then GoTo try9010
                BcMap = ArrBandCharts(J).Trim
                Exit Sub
            End If

            If TypeConv = "FtoB" Then ' convert Frequency in Hertz to Band-index # and Band String and BcMap String
                ' 18 is the index used when the frequency is in none of the ranges below, so
                ' ArrBands and ArrBandCharts need at least 19 entries. The ranges are inclusive
                ' and do not overlap, so their order does not matter; 14074000 Hz gives 7.
                J = 18
                If (Freq >= 135700 And Freq <= 137800) Then J = 0
                If (Freq >= 472000 And Freq <= 479000) Then J = 1
                If (Freq >= 1800000 And Freq <= 2000000) Then J = 2
                If (Freq >= 3500000 And Freq <= 4000000) Then J = 3
                If (Freq >= 5330000 And Freq <= 5405000) Then J = 4
                If (Freq >= 7000000 And Freq <= 7300000) Then J = 5
                If (Freq >= 10100000 And Freq <= 10150000) Then J = 6
                If (Freq >= 14000000 And Freq <= 14350000) Then J = 7
                If (Freq >= 18068000 And Freq <= 18168000) Then J = 8
                If (Freq >= 21000000 And Freq <= 21450000) Then J = 9
                If (Freq >= 24890000 And Freq <= 24990000) Then J = 10
                If (Freq >= 28000000 And Freq <= 29700000) Then J = 11
                If (Freq >= 50000000 And Freq <= 54000000) Then J = 12
                If (Freq >= 144000000 And Freq <= 148000000) Then J = 13
                If (Freq >= 222000000 And Freq <= 225000000) Then J = 14
                If (Freq >= 420000000 And Freq <= 450000000) Then J = 15
                If (Freq >= 902000000 And Freq <= 928000000) Then J = 16
                If (Freq >= 1240000000 And Freq <= 1300000000) Then J = 17
                BandIndex = J
                Band = ArrBands(J).Trim
                BcMap = ArrBandCharts(J).Trim
                Exit Sub
            End If

try9010:
            ' The message is empty, so the box shows only the routine name. Every unmatched
            ' TypeConv or unknown band ends here, and the program closes.
            Throw New System.Exception("") 'ended up here if programming or insufficient data problems
        Catch ex As Exception
            MessageBoxText = "ModSubs  ..  Convert-Band-Index-To-Band" & vbCrLf & vbCrLf & _
            ex.Message.ToString()
            Call CommonErrorAbortRoutine()
        End Try
    End Sub

    Public Sub ConvertDateTimeLocalToUtc(ByVal LocDate As String, ByVal LocTime As String, _
                                ByRef UtcDate As String, ByRef UtcTime As String)
        ' input must be YYYY-MM-DD and HH:MM
        Try
            Dim MinutesMeToUtc As Integer
            Dim MinutesToAdd As Double
            Dim LocYear As Integer
            Dim LocMonth As Integer
            Dim LocDay As Integer
            Dim LocHour As Integer
            Dim LocMinutes As Integer
            Dim DateTimeLocal As System.DateTime
            Dim DateTimeUtc As Date
            ' Only length and separators are checked here. Non-digit fields make CInt throw and
            ' impossible dates make the Date constructor throw, both ending in the error box.
            ' AddMinutes carries the change across day, month and year ends.
            If LocDate.Length <> 10 Then GoTo try9010
            If LocDate.Substring(4, 1) <> "-" Then GoTo try9010
            If LocDate.Substring(7, 1) <> "-" Then GoTo try9010
            If LocTime.Length <> 5 Then GoTo try9010
            If LocTime.Substring(2, 1) <> ":" Then GoTo try9010
            ConvertTimeDiffToMinutes(DefMyTimeDiffMeToUtc, MinutesMeToUtc)
            ' Local time is UTC plus this station's offset, so the offset is subtracted. With -300
            ' minutes, local 19:30 becomes 00:30 UTC on the next day.
            MinutesToAdd = (-1 * MinutesMeToUtc)
            ' Offsets beyond 5040 minutes either way end in the error box.
            If Math.Abs(MinutesToAdd) > 5040 Then GoTo try9010

            LocYear = CInt(LocDate.Substring(0, 4))
            LocMonth = CInt(LocDate.Substring(5, 2))
            LocDay = CInt(LocDate.Substring(8, 2))
            LocHour = CInt(LocTime.Substring(0, 2))
            LocMinutes = CInt(LocTime.Substring(3, 2))

            DateTimeLocal = New Date(LocYear, LocMonth, LocDay, LocHour, LocMinutes, 0)
            DateTimeUtc = DateTimeLocal.AddMinutes(MinutesToAdd)
            UtcDate = Format(DateTimeUtc, "yyyy-MM-dd")
            UtcTime = Format(DateTimeUtc, "HH:mm")

            Exit Sub
try9010:
            Throw New System.Exception("") 'ended up here if programming or insufficient data problems

        Catch ex As Exception
            MessageBoxText = "ModSubs  ..  Convert-DateTime-Local-To-Utc" & vbCrLf & vbCrLf & _
            ex.Message.ToString()
            Call CommonErrorAbortRoutine()
        End Try

    End Sub

    Public Sub ConvertDateTimeUtcToLocal(ByVal UtcDate As String, ByVal UtcTime As String, _
                                             ByRef LocDate As String, ByRef LocTime As String)
        ' input must be YYYY-MM-DD and HH:MM
        Try

            Dim MinutesMeToUtc As Integer
            Dim MinutesToAdd As Double
            Dim UtcYear As Integer
            Dim UtcMonth As Integer
            Dim UtcDay As Integer
            Dim UtcHour As Integer
            Dim UtcMinutes As Integer
            Dim DateTimeUtc As Date
            Dim DateTimeLocal As Date

            If UtcDate.Length <> 10 Then GoTo try9010
            If UtcDate.Substring(4, 1) <> "-" Then GoTo try9010
            If UtcDate.Substring(7, 1) <> "-" Then GoTo try9010
            If UtcTime.Length <> 5 Then GoTo try9010
            If UtcTime.Substring(2, 1) <> ":" Then GoTo try9010
            ConvertTimeDiffToMinutes(DefMyTimeDiffMeToUtc, MinutesMeToUtc)
            ' Adds the offset, the reverse of ConvertDateTimeLocalToUtc: 00:30 UTC with -300
            ' minutes becomes 19:30 local on the previous day.
            MinutesToAdd = (1 * MinutesMeToUtc)
            If Math.Abs(MinutesToAdd) > 5040 Then GoTo try9010

            UtcYear = CInt(UtcDate.Substring(0, 4))
            UtcMonth = CInt(UtcDate.Substring(5, 2))
            UtcDay = CInt(UtcDate.Substring(8, 2))
            UtcHour = CInt(UtcTime.Substring(0, 2))
            UtcMinutes = CInt(UtcTime.Substring(3, 2))

            DateTimeUtc = New Date(UtcYear, UtcMonth, UtcDay, UtcHour, UtcMinutes, 0)
            DateTimeLocal = DateTimeUtc.AddMinutes(MinutesToAdd)
            LocDate = Format(DateTimeLocal, "yyyy-MM-dd")
            LocTime = Format(DateTimeLocal, "HH:mm")
            Exit Sub
try9010:
            Throw New System.Exception("") 'ended up here if programming or insufficient data problems

        Catch ex As Exception
            MessageBoxText = "ModSubs  ..  Convert-DateTime-Utc-To-Local" & vbCrLf & vbCrLf & _
            ex.Message.ToString()
            Call CommonErrorAbortRoutine()
        End Try

    End Sub

    Public Sub ConvertFreqToAdifFormat(ByVal QsoBand As String, ByVal FrIn As String, _
                                        ByRef FrOut As String)
        ' For ADIF 2.1.0 a general rule has been established for frequency values. 
        ' Whenever possible, frequency values shall be represented with the decimal 
        ' place located between the MHz and kHz values. In other words, any ADIF value 
        ' shall always have three decimal places to represent kHz.None of the several 
        ' special cases where frequencies were represented differently in previous ADIF releases 
        ' exists in ADIF 2.1.0; all must now comply with the single rule.  Bandwidths are always 
        ' specified in Hz.For example: '14.074000 MHz' would be represented as 14.074; 
        ' '146.535 MHz' would be represented as 146.535; '18,100 kHz' would be represented as 
        ' 18.100; '500 kHz' would be represented as 0.500700 MHz.
        ' if the input cannot be converted FrOut is left blank
        FrOut = ""

        Dim InFr As String
        Dim PnFr As String
        Dim CmFr As String

        ' Dots and commas are dropped and the decimal point is reinserted after a fixed number of
        ' digits per band, so the input must be kHz digits with the MHz digits first. "14,074"
        ' becomes "14.074", "146.520" stays "146.520", and "137.5" on 2200m becomes "0.1375".
        InFr = FrIn.Trim
        PnFr = InFr.Replace(".", "") ' period not-allowed. need integer value of freq in khz
        CmFr = PnFr.Replace(",", "") ' comma not-allowed. need integer value of freq in khz

        ' Band names compare case-insensitively under Option Compare Text, and a band not listed
        ' here leaves FrOut blank. The QsoBand parameter hides the module field of the same name.
        If QsoBand = "2200m" Then
            ' Each length check leaves at least one digit after the inserted point; shorter input
            ' returns blank.
            If CmFr.Length < 2 Then Exit Sub
            FrOut = CmFr.Insert(0, "0.")
            Exit Sub
        End If
        If QsoBand = "630m" Then
            If CmFr.Length < 2 Then Exit Sub
            FrOut = CmFr.Insert(0, "0.")
            Exit Sub
        End If
        If QsoBand = "160m" Then
            If CmFr.Length < 2 Then Exit Sub
            FrOut = CmFr.Insert(1, ".")
            Exit Sub
        End If
        If QsoBand = "80m" Then
            If CmFr.Length < 2 Then Exit Sub
            FrOut = CmFr.Insert(1, ".")
            Exit Sub
        End If
        If QsoBand = "60m" Then
            If CmFr.Length < 2 Then Exit Sub
            FrOut = CmFr.Insert(1, ".")
            Exit Sub
        End If
        If QsoBand = "40m" Then
            If CmFr.Length < 2 Then Exit Sub
            FrOut = CmFr.Insert(1, ".")
            Exit Sub
        End If
        If QsoBand = "30m" Then
            If CmFr.Length < 3 Then Exit Sub
            FrOut = CmFr.Insert(2, ".")
            Exit Sub
        End If
        If QsoBand = "20m" Then
            If CmFr.Length < 3 Then Exit Sub
            FrOut = CmFr.Insert(2, ".")
            Exit Sub
        End If
        If QsoBand = "17m" Then
            If CmFr.Length < 3 Then Exit Sub
            FrOut = CmFr.Insert(2, ".")
            Exit Sub
        End If
        If QsoBand = "15m" Then
            If CmFr.Length < 3 Then Exit Sub
            FrOut = CmFr.Insert(2, ".")
            Exit Sub
        End If
        If QsoBand = "12m" Then
            If CmFr.Length < 3 Then Exit Sub
            FrOut = CmFr.Insert(2, ".")
            Exit Sub
        End If
        If QsoBand = "10m" Then
            If CmFr.Length < 3 Then Exit Sub
            FrOut = CmFr.Insert(2, ".")
            Exit Sub
        End If
        If QsoBand = "6m" Then
            If CmFr.Length < 3 Then Exit Sub
            FrOut = CmFr.Insert(2, ".")
            Exit Sub
        End If
        If QsoBand = "2m" Then
            If CmFr.Length < 4 Then Exit Sub
            FrOut = CmFr.Insert(3, ".")
            Exit Sub
        End If
        If QsoBand = "1.25m" Then
            If CmFr.Length < 4 Then Exit Sub
            FrOut = CmFr.Insert(3, ".")
            Exit Sub
        End If
        If QsoBand = "70cm" Then
            If CmFr.Length < 4 Then Exit Sub
            FrOut = CmFr.Insert(3, ".")
            Exit Sub
        End If
        If QsoBand = "33cm" Then
            If CmFr.Length < 4 Then Exit Sub
            FrOut = CmFr.Insert(3, ".")
            Exit Sub
        End If
        If QsoBand = "23cm" Then
            If CmFr.Length < 5 Then Exit Sub
            FrOut = CmFr.Insert(4, ".")
            Exit Sub
        End If
    End Sub

    Public Sub ConvertHexStrToAscStr(ByVal HexString As String, ByRef AscString As String)
        ' converts a hex number to the ascii character

        ' Converts a single Hex number to the decimal value (Hex number expressed as a String).
        ' Input is 1 byte, two characters (Hex string length 2), "0" through "FF" (includes chars aAbBcCdDeEfF)
        ' Output is 1 byte, one character, all control chars and chars 32 thru 255 (for serial text transmission)
        ' AscString is left blank if the input is not usable
        Try
            ' input parameter for this program.. MnuHex = "FF" etc (expressed as string of hex numbers)
            HexString = HexString.Trim

            AscString = ""

            ' Exactly two or three hex digits are accepted, so "0A" works while "A" returns blank.
            ' Convert.ToInt32 throws on any non-hex character, which ends in the error box.
            If HexString = "" Then Exit Sub
            If HexString.Length < 2 Then Exit Sub
            If HexString.Length > 3 Then Exit Sub

            Dim HexNumber As Int32 = Convert.ToInt32(HexString, 16)

            ' answer is the ascii character that the hex number represents

            AscString = Chr(HexNumber)
            Exit Sub

        Catch ex As Exception
            MessageBoxText = "ModSubs  ..  Convert-Hex-Str-To-Asc-Str" & vbCrLf & vbCrLf & _
            ex.Message.ToString()
            Call CommonErrorAbortRoutine()
        End Try

    End Sub

    Public Sub ConvertLatLongTo4p1Format(ByVal LatOrLong As String, ByVal InStrVal As String, _
                                          ByVal InRealVal As Single, ByRef StrOutVal As String)
        ' InStrVal and InRealVal are exactly the same value.
        ' values in the database should be in the form "00.1" for latitude and "000.1" for longitude
        ' values the user enters are usually in 4p1 or in a N/S (E/W) format
        ' function converts to the 4p1 format for InStrVal input and for InRealVal input as below:
        '   a Latitude value from -89.5 thru +89.5 (must be less than -0.5 if south of equator)
        '   a Longitude value form -179.5 thru +179.5 (must be less than 0.5 if west of prime meridian)
        '   where the ranges above may be followed by a space and then an "N", "S", "E", or "W"
        '   the ranges above may be abbreviated if only integer values, and omit the blank between the #'s and the letters.
        ' if input value is not acceptable return a blank
        ' else we will return a valid 4p1 out-value

        Try
            StrOutVal = ""
            ' "999" means InRealVal is used instead of the string. IsNumeric("999") is always
            ' true, so this branch never jumps to try9020.
            If InStrVal = "999" Then
                If IsNumeric(InStrVal) = False Then GoTo try9020
                StrOutVal = CStr(InRealVal).Trim
            Else
                InStrVal = InStrVal.Trim
                ' Blank and zero inputs return blank through try9010 without the range check
                ' below.
                If InStrVal = "" Or InStrVal = "0" Or InStrVal = "0.0" Then
                    StrOutVal = ""
                    GoTo try9010
                End If
                Dim NumOfChars As Integer
                Dim LastLetter As String
                Dim HasInt As String
                ' "lat" and "long" also match "Lat" and "Long" under Option Compare Text, which
                ' the range checks below rely on; any other value returns blank.
                If LatOrLong = "lat" Then GoTo try1000
                If LatOrLong = "long" Then GoTo try2000
                GoTo try9010
try1000:
                ' input is a latitude ..(meaning it should only have a N or S (or n or s ) at the end 
                '                        or it is totally numeric
                '                        and if it is N or S then reject the #-portion if it is not numeric
                If (InStrVal.IndexOf("N", System.StringComparison.OrdinalIgnoreCase) < 0 And (InStrVal.IndexOf("S", System.StringComparison.OrdinalIgnoreCase) < 0)) Then
                    If IsNumeric(InStrVal) = False Then GoTo try9020
                    ' since the string value is a totallly numeric then let the number go thru
                    StrOutVal = InStrVal
                    GoTo try3000
                End If

                ' we have an N or S in the input string .. we might have a valid input lat
                NumOfChars = InStrVal.Length
                LastLetter = InStrVal.Substring(NumOfChars - 1, 1)
                If LastLetter <> "N" And LastLetter <> "S" Then GoTo try9020
                HasInt = InStrVal.Substring(0, (NumOfChars - 1))
                If IsNumeric(HasInt) = False Then GoTo try9020

                ' value of HasInt is numeric so we may have a usuable Lat value
                If LastLetter = "S" Then HasInt = "-" & HasInt ' indicates a negative Lat (south of Equator)
                StrOutVal = HasInt
                GoTo try3000

try2000:
                'input is a Longitude ..
                If (InStrVal.IndexOf("E", System.StringComparison.OrdinalIgnoreCase) < 0 And (InStrVal.IndexOf("W", System.StringComparison.OrdinalIgnoreCase) < 0)) Then
                    If IsNumeric(InStrVal) = False Then GoTo try9020
                    ' since the string value is a totalLy numeric then let the number go thru
                    StrOutVal = InStrVal
                    GoTo try3000
                End If

                ' we have an E or W in the input string .. we must test further
                NumOfChars = InStrVal.Length
                LastLetter = InStrVal.Substring(NumOfChars - 1, 1)
                If LastLetter <> "E" And LastLetter <> "W" Then GoTo try9020
                HasInt = InStrVal.Substring(0, (NumOfChars - 1))
                If IsNumeric(HasInt) = False Then GoTo try9020

                ' value of HasInt is numeric so we may have a usuable Long value
                If LastLetter = "W" Then HasInt = "-" & HasInt ' indicates a negative lon (west of prime meridian)
                StrOutVal = HasInt
try3000:
            End If

            ' value of N or S has been removed and any negative sign added back in
            ' when we arrive here we are looking at StrOutVal = format of xx.x

            If Math.Abs(CSng(StrOutVal)) <= 0.5 Then GoTo try9020
            If LatOrLong = "Lat" And (Math.Abs(CSng(StrOutVal)) > 89.5) Then GoTo try9020
            If LatOrLong = "Long" And (Math.Abs(CSng(StrOutVal)) > 179.5) Then GoTo try9020

            Exit Sub
try9010:    ' got to the end for a zero-input value return
            Exit Sub
try9020:    ' input is bad, value is not valid
            StrOutVal = ""
            Exit Sub
        Catch ex As Exception
            MessageBoxText = "ModSubs  ..  Convert-Lat-Long-To-4p1-Format" & vbCrLf & vbCrLf & _
            ex.Message.ToString()
            Call CommonErrorAbortRoutine()
        End Try
    End Sub

End Module
