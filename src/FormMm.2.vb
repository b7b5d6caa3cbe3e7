Option Compare Text

Imports System.Data.OleDb
Imports System.Math
Imports System.Security.Cryptography
Imports Microsoft.VisualBasic.ApplicationServices
Imports MicroLog.ModSubs
Imports MicroLog.ModAdifSubs

Partial Public Class FormMm
    Inherits Form

#Region "Project Anote Procedure ..  A ..  Anote"

    Private Sub Anote()

        '  Purpose is to add a note to, or a highlight to, a very project-related item.
        '   Mainly, in case I need to pick the project back up after some months (or more).

        '      (name used to be Project-Anotes or PAs)
        '      (name currently is DxMain-Anotes or DXMAs)

        '   Must be manually "backed up" every time the Utils program is Saved.

    End Sub

#End Region '  Project Anote Procedure ..  A ..  Anote

#Region "Form Procedure ..  B ..  Build GreyLine Pixel Arrays"

    Private Sub BuildGreyLinePixelArrays()

        Try
            Dim BitMapWork As New Bitmap(ModSubs.PathOfDocImagesDir & IO.Path.DirectorySeparatorChar & "MmGreyLineMap.jpg")

            '   First, calculate where the sub-solar location (longitude and latitude) is at NOW

            Call ModSubs.GetDateTime() '  Generates "NowUtcDateYmd" and "NowUtcTimeHm"
            Dim KmFour, KmFive, KmSix, KmSeven, KmEight,
                CurrPtLongiTrig, CurrPtLatiTrig, FootLatiTrig,
                 LongiDiff, LatiDiffTrig, LongiDiffTrig As Double

            ' NowUtcDateYmd is read as yyyy?mm?dd and NowUtcTimeHm as hh?mm, with one separator
            ' character between the fields.
            Dim WorkMon As Integer = CInt(ModSubs.NowUtcDateYmd.Substring(5, 2))
            Dim WorkDay As Integer = CInt(ModSubs.NowUtcDateYmd.Substring(8, 2))
            Dim WorkHr As Integer = CInt(ModSubs.NowUtcTimeHm.Substring(0, 2))
            Dim WorkMi As Integer = CInt(ModSubs.NowUtcTimeHm.Substring(3, 2))

            Dim JulianDayNow = ArrJulDayTable(WorkMon - 1) + WorkDay - 1

            ' Anything outside 1 to 365 exits without touching the map data.
            If JulianDayNow < 1 Or JulianDayNow > 365 Then Exit Sub

            ' This turns the table's sun altitude into a latitude. For example, an altitude of
            ' 66.6 gives a sub-solar latitude of 23.4, and the check below then exits because it
            ' is above 23.
            Dim FootLati = 90 - Abs(ArrSunsAltTable(JulianDayNow - 1))

            If FootLati > 23 Then Exit Sub  '  only covers 23.4 degrees, so clear is NOT possible

            If ArrSunsAltTable(JulianDayNow - 1) < 0 Then
                FootLati = -1 * FootLati  '  if we're past the Spring Equinox
            End If

            Dim SunDotLat As Integer

            If FootLati >= 0 Then
                ' Both branches come to 90 minus FootLati, measured down from the north pole. For
                ' example, FootLati 10 gives 80 and -10 gives 100. The 67 to 113 limits keep it
                ' within 23 degrees of the equator.
                SunDotLat = 90 - FootLati  '  so SunDotLat ("Latitude of the Sun dot in the corner of the map") runs 90 (North) to -90 (South)
            End If

            If FootLati < 0 Then
                SunDotLat = 90 + Abs(FootLati)
            End If

            '   I need to make sure SunDotLat is out where the GreyLine might exist

            If SunDotLat < 67 Then Exit Sub  '  is too far north of the Greyline area
            If SunDotLat > 113 Then Exit Sub  '  is too far south of the Greyline area

            '   I am calculating the Sub-Solar location with:
            '       UTC Date-Time-Now for the Longitude
            '       Day of Year Declination for the Latitude
            '   This is what determines the "corner dot" displayed on the Greyline background chart.

            Dim MinutesSinceMidnight As Integer
            Dim WorkTt As String = ArrSunsTransitTable(JulianDayNow - 1)

            ' The transit time must be exactly "HH:MM", or the whole build is skipped without any
            ' message.
            If WorkTt.Length <> 5 Then Exit Sub
            If WorkTt.Substring(2, 1) <> ":" Then Exit Sub

            Dim WorkTth As Integer = CInt(WorkTt.Substring(0, 2))
            Dim WorkTtm As Integer = CInt(WorkTt.Substring(3))
            Dim MinutesSinceTransitTime = WorkTth * 60 + WorkTtm
            MinutesSinceMidnight = WorkHr * 60 + WorkMi

            Dim SunDotLongi, DiffInMinutes As Integer

            '   48 minutes equate to 12 degrees of longitude, which is ........ 48 x 0.25 = 12
            '   96 minutes equate to 24 degrees of longitude, which is ........ 96 x 0.25 = 24
            '   180 minutes equate to 45 degrees of longitude, which is ....... 180 x 0.25 = 45

            '   .................     ..  ....   But one DOES have to account for ZERO crossings, though. 

            If MinutesSinceMidnight = MinutesSinceTransitTime Then SunDotLongi = 0

            ' The sun moves 0.25 degree of longitude per minute. For example, now 14:00 with
            ' transit 12:00 is 120 minutes, which gives -30, or 30 degrees west. CInt rounds half
            ' to even.
            If MinutesSinceMidnight > MinutesSinceTransitTime Then
                DiffInMinutes = MinutesSinceMidnight - MinutesSinceTransitTime
                SunDotLongi = (-1 * CInt(0.25 * DiffInMinutes))  '  negative to the west of Greenwich. 
                ' This wraps past the date line. For example, -200 becomes 160.
                If SunDotLongi < -179 Then SunDotLongi = SunDotLongi + 360
            End If

            If MinutesSinceMidnight < MinutesSinceTransitTime Then
                DiffInMinutes = MinutesSinceTransitTime - MinutesSinceMidnight
                SunDotLongi = CInt(0.25 * DiffInMinutes)  '   positive to the east of Greenwich. 
                If SunDotLongi > 179 Then SunDotLongi = SunDotLongi - 360
            End If

            '   I need to press the Sun dot to the western edge of the Greyline chart, to make it work.

            Dim SunDotLongi360 As Integer
            ' All three branches come to 180 + SunDotLongi, so longitude -30 maps to 150 on a 0 to
            ' 360 scale with 0 at the left edge.
            If SunDotLongi = 0 Then SunDotLongi360 = 180  '   It is already at 180, so no need to adjust

            If SunDotLongi < 0 Then
                SunDotLongi360 = 180 - Abs(SunDotLongi)
            End If

            If SunDotLongi > 0 Then
                SunDotLongi360 = 180 + SunDotLongi
            End If

            If SunDotLongi360 < 0 Then Exit Sub
            If SunDotLongi360 > 360 Then Exit Sub

            '   Now calculate a pixel location (SunDotTop, SunDotLeft) from SunDotLat and SunDotLongi360

            Dim ImageHeight As Integer = BitMapWork.Height
            Dim ImageWidth As Integer = BitMapWork.Width

            '   First, calculate the "Sun Dot Pixel" by simple triangulation (algebra)

            Dim SunDotLongiX = SunDotLongi360
            Dim SunDotLatiX = SunDotLat

            ' For example, on a 5632 x 2816 map, SunDotLat 80 gives 80/180 x 2816, which is 1252
            ' (rounded). SunDotLongi360 150 gives 150/360 x 5632, which is 2347.
            Dim FractionOfLatiMap As Double = SunDotLatiX / 180
            Dim SunDotTopX As Double = FractionOfLatiMap * ImageHeight
            SunDotTop = CInt(SunDotTopX)

            Dim FractionOfLongiMap As Double = SunDotLongiX / 360
            Dim SunDotLeftX As Double = FractionOfLongiMap * ImageWidth
            SunDotLeft = CInt(SunDotLeftX)

            ' NumGLmapPts is reset only here, after every early Exit Sub check. So any of those
            ' exits leaves the previous arrays and count in place. Entries are filled from index 1
            ' upward, and index 0 is never written.
            NumGLmapPts = 0

            For CurrPixelY As Integer = 0 To ImageHeight - 1

                For CurrPixelX As Integer = 1 To ImageWidth - 1

                    '   Correct for the 5632 x 2816 sized map image (pixels are .35 miles on a side)

                    Dim CurrPixelLongi As Double = CurrPixelX / (1.0 * ImageWidth) * 360
                    If CurrPixelLongi < 0 Or CurrPixelLongi > 360 Then Exit Sub
                    CurrPixelLongi = (CurrPixelLongi - 180)

                    ' 3.14159 approximates pi for degrees-to-radians conversion, here and below.
                    CurrPtLongiTrig = CurrPixelLongi * (3.14159 / 180)

                    Dim CurrPixelLati = CurrPixelY / (1.0 * ImageHeight) * 180
                    If CurrPixelLati < 0 Or CurrPixelLati > 180 Then Exit Sub
                    CurrPixelLati = 90 - (CurrPixelLati)

                    CurrPtLatiTrig = CurrPixelLati * (3.14159 / 180)

                    FootLatiTrig = FootLati * (3.14159 / 180)

                    LongiDiff = SunDotLongi * (3.14159 / 180)

                    LatiDiffTrig = CurrPtLatiTrig - FootLatiTrig
                    LongiDiffTrig = CurrPtLongiTrig - LongiDiff

                    ' This is the spherical law of cosines with the sub-solar point (FootLati,
                    ' SunDotLongi) as one corner and the pixel as the other.
                    KmFour = (Sin(FootLatiTrig) * Sin(CurrPtLatiTrig))
                    KmFive = (Cos(FootLatiTrig) * Cos(CurrPtLatiTrig) * Cos(LongiDiffTrig))
                    KmSix = KmFour + KmFive
                    KmSeven = Acos(KmSix)
                    ' Acos gives the central angle in radians between this pixel and the sub-solar
                    ' point. 3959 is the Earth's mean radius in miles, so KmEight is a distance in
                    ' miles despite its name. For example, a point 90 degrees of arc from the sun
                    ' gives 3959 x 1.5708, about 6219 miles.
                    KmEight = KmSeven * 3959

                    '   The above equations are from https://www.mathsisfun.com/algebra/trig-solving-sss-triangles.html

                    If KmEight < 6220 Then Continue For  '   This will paint a LOT of dots. :)

                    ' Only pixels at least 6220 miles from the sub-solar point get here, which is
                    ' roughly a quarter of the way round the globe. So the arrays take every pixel
                    ' on the half of the map facing away from the sun, not just a narrow band.
                    NumGLmapPts += 1

                    ArrGLmapPixelX(NumGLmapPts) = CurrPixelX
                    ArrGLmapPixelY(NumGLmapPts) = CurrPixelY

                    '   Note that BitMapWork, "MmGreyLineMap.jpg", is 5632 x 2816 pixels, or 1R-13C, whereas the Screen image is 1686 x 846. 


                Next

            Next

        Catch ex As Exception
            Dim ErrString As String = ex.Message.ToString
            MessageBoxText = "FormMm  ..  Build-GreyLine-Pixel-Arrays" & vbCrLf & vbCrLf & ErrString
            Call ModSubs.CommonErrorAbortRoutine() : Exit Sub
        End Try

    End Sub

#End Region '  Form Procedure ..  B ..  Build GreyLine Pixel Arrays

#Region "Form Procedure ..  A ..  CalculateDtKeyForLogRec"

    Private Sub CalculateDtKeyForLogRec()

        Try
            '      LogRecKeyYmdHmNnnn - See the companion ModSubs program for a description.
            '            Not in sync with date and time, will differ for DXpeditions, Sked replay
            '            So need to test whether YmdHmNnnn is in the DB already to avoid "duplicates"
            '            LogRecKeyYmdHmNnnn is the Table Primary key, so must be unique.
            '            'NowUtcDateYmd' and 'NowUtcTimeHm'come from "GetDateTime()".

            Dim CheckOrBumpNnnn As Integer
            ' This needs UtcQsoDateYmd and UtcQsoTimeHm set first, at least 10 and 5 characters
            ' long, or Substring throws. ClearQsoRelatedVars blanks both. The key is yyyymmddhhmm
            ' followed by a 4-digit counter, 16 characters in all.
            Dim TestYmdHm As String = UtcQsoDateYmd.Substring(0, 4) & UtcQsoDateYmd.Substring(5, 2) & UtcQsoDateYmd.Substring(8, 2) &
                                  UtcQsoTimeHm.Substring(0, 2) & UtcQsoTimeHm.Substring(3, 2)
            Dim TestNnnn As String = "0000"
            Dim TestAllDt As String = TestYmdHm & TestNnnn

            ' The loop runs until a free key is stored here, so it must start empty.
            LogRecKeyYmdHmNnnn = ""

            Do Until LogRecKeyYmdHmNnnn <> ""

                SqlString = "SELECT * FROM HamLogTable WHERE LogRecKeyYmdHmNnnn = '" & TestAllDt.Replace("'", "''") & "' "
                ' Each pass opens a new connection and reader. Both ways out of the loop body
                ' close them before the next query or exit, and that must stay in step with this
                ' call.
                Call ModSubs.CreateConnectionToDb(FullNameOfCurrentLogOpen, SqlString, "read", "N")

                ' FoundDbRecords is read after CreateConnectionToDb returns, so it reflects only
                ' the key just queried.
                If FoundDbRecords = False Then
                    LogRecKeyYmdHmNnnn = TestAllDt
                    If DbDataReader.IsClosed = False Then DbDataReader.Close()
                    DbConnection.Close() : DbConnection.Dispose()
                    Exit Do
                End If

                '   If the record exists in the LogDB already, bump the Nnnn by 1 and try again

                CheckOrBumpNnnn = CInt(TestNnnn)
                ' The counter is capped at 9999 keys per minute. The thrown exception has an empty
                ' message, so the error box shows only the heading, and LogRecKeyYmdHmNnnn stays
                ' "".
                If CheckOrBumpNnnn < 0 Or CheckOrBumpNnnn > 9998 Then Throw New System.Exception("")
                CheckOrBumpNnnn = CheckOrBumpNnnn + 1
                ' This left-pads to 4 digits, so 7 becomes "0007" and the key length stays fixed.
                TestNnnn = CStr(CheckOrBumpNnnn)
                Do Until TestNnnn.Length = 4
                    TestNnnn = "0" & TestNnnn
                Loop

                TestAllDt = TestYmdHm & TestNnnn

                If DbDataReader.IsClosed = False Then DbDataReader.Close()
                DbConnection.Close() : DbConnection.Dispose()

            Loop

        Catch ex As Exception
            Dim ErrString As String = ex.Message.ToString
            MessageBoxText = "FormMm  ..  Calculate-Dt-Key-For-Log-Rec" & vbCrLf & vbCrLf & ErrString
            Call ModSubs.CommonErrorAbortRoutine() : Exit Sub
        End Try

    End Sub

#End Region '  Form Procedure ..  A ..  CalculateDtKeyForLogRec

#Region "Form Procedure ..  C ..  Clear-Qso-Related-Form-Boxes"

    Private Sub ClearQsoRelatedFormBoxes()

        Try
            Text = TitleBarCaption
            Call DispLogNameAtTop()

            ' The second list is hidden and emptied so only ListView1 shows for the next contact.
            ListView2.Enabled = False : ListView2.Visible = False
            ListView2.Items.Clear()

            ListView1.Enabled = True : ListView1.Visible = True

            ' The call, notes and report boxes are emptied. The date and time boxes are only
            ' re-enabled, and their text is left as it is.
            TbCall.Enabled = True : TbCall.Text = ""
            TbUtcDate.Enabled = True

            TbUtcTime.Enabled = True

            TbLocDate.Enabled = True

            TbLocTime.Enabled = True

            ButtonResetTime.Enabled = True

            ButtonQ1.Enabled = True : ButtonQ2.Enabled = True
            LabNaAdr.Text = ""

            TbNotes.Enabled = True
            TbNotes.Text = ""

            TbTheirReptToMe.Enabled = True
            TbTheirReptToMe.Text = ""

            TbMyReptToThem.Enabled = True
            TbMyReptToThem.Text = ""

            Call EnableDisableCommandButtons(False, False, False, False, True, True, True, True, "Q")

            Call ReCalcWasDxccTotals()

            LabDup.Text = ""
            LabDup.Visible = False

            LabBearX.Text = ""

        Catch ex As Exception
            Dim ErrString As String = ex.Message.ToString
            MessageBoxText = "FormMm  ..  Clear-Qso-Related-Form-Boxes" & vbCrLf & vbCrLf & ErrString
            Call ModSubs.CommonErrorAbortRoutine() : Exit Sub
        End Try

    End Sub

#End Region '  Form Procedure ..  C ..  Clear-Qso-Related-Form-Boxes

#Region "Form Procedure ..  C ..  Clear-Qso-Related-Form-Vars"

    Private Sub ClearQsoRelatedVars()

        Try
            LogRecKeyYmdHmNnnn = ""
            UtcQsoDateYmd = ""
            UtcQsoTimeHm = ""
            LocalQsoDateYmd = ""
            LocalQsoTimeHm = ""

            HisCall = ""
            VanityCallYn = ""
            SpecEventStYn = ""
            DxPedYn = ""

            LastName = ""
            FirstName = ""
            Age = ""
            DateLicensed = ""
            DateLicExpires = ""

            StreetHomeLoc = ""
            CityHomeLoc = ""
            StateCodeHomeLoc = ""
            StateNameHomeLoc = ""
            ZipHomeLoc = ""
            CountyHomeLoc = ""
            CountryHomeLoc = ""
            DxccPrefixHomeLoc = ""
            PhoneHomeLoc = ""
            EmailHomeLoc = ""
            WebSite = ""

            CityXmtrLoc = ""
            StateCodeXmtrLoc = ""
            StateNameXmtrLoc = ""
            CountyXmtrLoc = ""
            ArrlSectCodeXmtrLoc = ""
            ArrlSectNameXmtrLoc = ""
            CountryXmtrLoc = ""
            ThirdPartyYn = ""

            CapitalXmtrLoc = ""
            NumberOfHamsXmtrLoc = ""
            DxccPrefixXmtrLoc = ""
            ContinentXmtrLoc = ""
            ItuZoneXmtrLoc = ""
            CqWazZoneXmtrLoc = ""
            GridXmtrLoc = ""

            TimeDiffHimToUtcXmtrLoc = ""
            TimeDiffHimToMeXmtrLoc = ""

            LatitudeXmtrLoc = ""
            LongitudeXmtrLoc = ""

            IotaCodeXmtrLoc = "" : IotaNameXmtrLoc = ""
            SotaCodeXmtrLoc = ""

            BearingXmtrLoc = "" : DistanceXmtrLoc = ""
            WpxPrefixXmtrLoc = ""

            TenTenNumber = ""
            FistNumber = ""
            QcwaNumber = ""
            HisClass = ""
            PrevCall = ""
            TypeStation = ""
            ClubTrustee = ""
            QslManager = ""

            QrpYn = ""
            YlYn = ""
            MobileYn = ""
            EchoLinkYn = ""
            IrlpYn = ""
            SatelliteYn = ""
            SatelliteName = ""
            HowContact = ""

            QsoBand = ""
            ' Index variables are reset to -1, not 0, so that no stored band or mode index is left
            ' selected.
            QsoBandIndex = -1
            QsoFreq = ""
            QsoMode = ""
            QsoModeIndex = -1

            ReptHis2me = ""
            ReptMe2him = ""
            QslSentYn = ""
            DateQslSentYmd = ""
            QslRcvdYn = ""
            QsoConfRequestedYn = ""

            QslViaBurYn = ""
            QslViaDirYn = ""
            QslViaLotwYn = ""
            QslViaEqslYn = ""
            QsoConfirmedYn = ""

            Notes = ""

            TempQsoBand = ""
            TempQsoBandIndex = -1
            TempQsoFreq = ""
            TempQsoMode = ""
            TempQsoModeIndex = -1

            CallEntered = ""
            ' CloseFormSelF is reset to "N", not "".
            CloseFormSelF = "N"
            DupOrNeed = ""
            FormDetAddOrChg = ""

            MapToDispOnMapScreen = ""

            NameCityStateCntry = ""
            OperatingPortable = False
            RealMapXoffset = 0.0
            RealMapYoffset = 0.0
            RecInBmaDbYn = ""
            RecInRacDbYn = ""

            RacRecFcNameAddr = ""
            SilentKeyYn = ""

            TbCallPrevValue = ""

        Catch ex As Exception
            Dim ErrString As String = ex.Message.ToString
            MessageBoxText = "FormMm  ..  Clear-Qso-Related-Vars" & vbCrLf & vbCrLf & ErrString
            Call ModSubs.CommonErrorAbortRoutine() : Exit Sub
        End Try

    End Sub

#End Region '  Form Procedure ..  C ..  Clear-Qso-Related-Form-Vars

End Class
