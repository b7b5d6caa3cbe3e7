' Fills in a station's blank detail fields for one call sign from one of three lookup records,
' chosen by BQorR as "Qrz", "Bma" or "Rac", whose field array the caller must already have loaded
' and flagged as found. A field is filled only while it is still blank, so values that are already
' set are kept. Many source values must pass a check first: state code, grid, dates, time offset,
' zones, lat/long and numbers. When the station is not portable, home-location values are also
' copied into the matching transmitter-location fields. Each branch ends with a state lookup in
' WasStates that can set the country and continent, and any exception is passed to
' CommonErrorAbortRoutine. Option Compare Text makes the = and <> string tests below
' case-insensitive, but not the library calls such as Array.IndexOf or StartsWith.
Option Compare Text

Imports System.Data.Common
Imports System.Data.OleDb
Partial Public Class FormMm
    Inherits Form

#Region "CopyBmaQrzRacDataToHamsData"
    ''' <summary>
    ''' BQorR picks at most one branch, since each branch ends by jumping to L_100. Because of
    ''' Option Compare Text, "qrz" also matches "Qrz". Any other value, or a record whose call field
    ''' differs from TheCall, leaves every field unchanged.
    ''' </summary>
    Private Sub CopyBmaQrzOrRacDataToHamsData(ByVal BQorR As String, ByVal TheCall As String)
        Try
            Dim Answer As String = ""
            Dim WorkString As String = ""
            Dim WorkString1 As String = ""
            Dim WorkString2 As String = ""
            Dim SubStrings As String = ""
            ' X is reused as a scratch integer: an array index, an out value from DecodeHisClass,
            ' a zone number and a WasStates position. XX holds absolute time offsets, and X9 holds
            ' the 10-10 and FISTS numbers.
            Dim X As Integer
            Dim Worked As Boolean
            Dim XX As Single
            Dim X9 As Long
            Dim ValidateDate1 As DateTime

            ' The Qrz branch runs only when a Qrz database path is set and RecInQrzDbYn says the
            ' current Qrz record was found.
            If BQorR = "Qrz" Then
                If PathToQrzDb = "" Then GoTo L_100
                If RecInQrzDbYn <> "Y" Then GoTo L_100
                WorkString = QrzDbFieldArray(1)
                ' Element 1 of the record holds the call sign. It must equal TheCall, ignoring
                ' case, or nothing is copied and control falls through to the Bma and Rac tests,
                ' which do not match "Qrz".
                If WorkString = TheCall Then
                    If FirstName.Trim = "" Then
                        WorkString = QrzDbFieldArray(4)
                        FirstName = WorkString
                    End If
                    If LastName.Trim = "" Then
                        WorkString = QrzDbFieldArray(5)
                        LastName = WorkString
                    End If
                    If StreetHomeLoc.Trim = "" Then
                        WorkString = QrzDbFieldArray(6)
                        StreetHomeLoc = WorkString
                    End If
                    If CityHomeLoc.Trim = "" Then
                        WorkString = QrzDbFieldArray(7)
                        CityHomeLoc = WorkString
                        ' A portable station's transmitter city differs from its home city, so the
                        ' mirror copy is made only when OperatingPortable is False. The same rule
                        ' applies to state, country, county and the location fields below.
                        If OperatingPortable = False Then CityXmtrLoc = CityHomeLoc
                    End If
                    If StateCodeHomeLoc.Trim = "" Then
                        WorkString = QrzDbFieldArray(8)
                        'Validate the value in WorkString
                        If WorkString.Length <> 2 Then GoTo L_0
                        X = Array.IndexOf(Arr_Svst_StateCode, WorkString)
                        If X < 0 Then GoTo L_0
                        StateCodeHomeLoc = WorkString
                        If OperatingPortable = False Then StateCodeXmtrLoc = StateCodeHomeLoc
                    End If
L_0:
                    If ZipHomeLoc.Trim = "" Then
                        WorkString = QrzDbFieldArray(9)
                        ZipHomeLoc = WorkString
                    End If
                    If CountryHomeLoc.Trim = "" Then
                        WorkString = QrzDbFieldArray(10)
                        CountryHomeLoc = WorkString
                        If OperatingPortable = False Then CountryXmtrLoc = CountryHomeLoc
                    End If
                    ' Latitude and longitude are taken only for a fixed station.
                    ' ConvertLatLongTo4p1Format writes its result into LatitudeXmtrLoc, and
                    ' ValidateLatLong then checks that result in place.
                    If OperatingPortable = False And LatitudeXmtrLoc.Trim = "" Then
                        WorkString = QrzDbFieldArray(12).Trim
                        'returns numeric string with leading .+- or Text "Error"
                        ConvertLatLongTo4p1Format("Lat", WorkString, 999, LatitudeXmtrLoc)
                        ValidateLatLong("Lat", LatitudeXmtrLoc)
                    End If
                    If OperatingPortable = False And LongitudeXmtrLoc.Trim = "" Then
                        WorkString = QrzDbFieldArray(13).Trim
                        ConvertLatLongTo4p1Format("Long", WorkString, 999, LongitudeXmtrLoc)
                        ValidateLatLong("Long", LongitudeXmtrLoc)
                    End If
                    ' Latitude and longitude are kept as a pair. For example, if latitude came
                    ' back as "41.5" and longitude as "", then latitude is cleared too, so a half
                    ' position is never stored.
                    If LatitudeXmtrLoc = "" Then LongitudeXmtrLoc = ""
                    If LongitudeXmtrLoc = "" Then LatitudeXmtrLoc = ""
                    If OperatingPortable = False And GridXmtrLoc.Trim = "" Then
                        WorkString = QrzDbFieldArray(14)
                        ' The grid square is stored only when ValidGrid accepts it. Otherwise
                        ' GridXmtrLoc stays blank.
                        Worked = ValidGrid(WorkString)
                        If Worked = True Then GridXmtrLoc = WorkString
                    End If
                    If CountyHomeLoc.Trim = "" Then
                        WorkString = QrzDbFieldArray(15)
                        CountyHomeLoc = WorkString
                        If OperatingPortable = False Then CountyXmtrLoc = CountyHomeLoc
                    End If
                    If DateLicensed.Trim = "" Then
                        ' The Qrz dates are already in yyyy-mm-dd form, so a date that passes
                        ' ValidDate is copied unchanged. A date that fails leaves the field blank.
                        Worked = ValidDate(QrzDbFieldArray(18), "yyyy-mm-dd")
                        If Worked = True Then DateLicensed = QrzDbFieldArray(18)
                    End If
                    If DateLicExpires.Trim = "" Then
                        Worked = ValidDate(QrzDbFieldArray(19), "yyyy-mm-dd")
                        If Worked = True Then DateLicExpires = QrzDbFieldArray(19)
                    End If
                    If PrevCall.Trim = "" Then
                        WorkString = QrzDbFieldArray(20)
                        PrevCall = WorkString
                    End If
                    If HisClass.Trim = "" Then
                        WorkString = QrzDbFieldArray(21)
                        If WorkString <> "" Then
                            ' The raw license-class code from the record goes through
                            ' DecodeHisClass in "Code" mode, and the decoded text returned in
                            ' WorkString1 is what gets stored.
                            DecodeHisClass("Code", WorkString1, WorkString, X)
                            HisClass = WorkString1
                        End If
                    End If
                    If TypeStation.Trim = "" Then
                        WorkString = QrzDbFieldArray(22)
                        ' The type code must have exactly three characters, starting with "HA" or
                        ' "HV", or control skips to L_1. "HV" marks a vanity call. The third
                        ' letter picks the station type. For example, "HVC" gives VanityCallYn "Y"
                        ' and TypeStation "Club". "HAQ" sets only SilentKeyYn and leaves
                        ' TypeStation blank.
                        If WorkString.Length <> 3 Then GoTo L_1
                        WorkString1 = WorkString.Substring(0, 2)
                        If WorkString1 <> "HA" And WorkString1 <> "HV" Then GoTo L_1
                        If WorkString1 = "HV" Then VanityCallYn = "Y"
                        WorkString2 = WorkString.Substring(2, 1)
                        If WorkString2 = "I" Then TypeStation = "Individual"
                        If WorkString2 = "C" Then TypeStation = "Club"
                        If WorkString2 = "M" Then TypeStation = "Military"
                        If WorkString2 = "R" Then TypeStation = "RACES"
                        If WorkString2 = "S" Then TypeStation = "Special Event"
                        If WorkString2 = "Q" Then SilentKeyYn = "Y"
                        If WorkString2 = "V" Then VanityCallYn = "Y"
                    End If
L_1:
                    If QslManager = "" Then
                        WorkString = QrzDbFieldArray(23)
                        ' The source uses "NONE" (any case) to mean there is no QSL manager, so it
                        ' is stored as blank.
                        If WorkString = "NONE" Then WorkString = ""
                        QslManager = WorkString
                    End If
                    If EmailHomeLoc = "" Then
                        WorkString = QrzDbFieldArray(24)
                        EmailHomeLoc = WorkString
                    End If
                    If WebSite = "" Then
                        WorkString = QrzDbFieldArray(25)
                        WebSite = WorkString
                    End If
                    If OperatingPortable = False And TimeDiffHimToUtcXmtrLoc = "" Then
                        WorkString = QrzDbFieldArray(34)
                        ' The UTC offset must be numeric, with an absolute value from 0.5 to
                        ' 13.99. For example, "-5" gives 5 and is kept. If it fails, control jumps
                        ' to L_2, which also skips the him-to-me calculation below.
                        If IsNumeric(WorkString) = False Then GoTo L_2
                        XX = Math.Abs(CSng(WorkString))
                        If XX < 0.5 Or XX > 13.99 Then GoTo L_2
                        TimeDiffHimToUtcXmtrLoc = WorkString
                    End If
                    ' This runs whenever an offset is present, whether it was stored just now or
                    ' earlier, and the user's default offset is also set. The difference from
                    ' CalcTimeDiffHimToMe is kept only if its absolute value is 0.5 to 23.99. A
                    ' zero difference, meaning the same zone, is never stored.
                    If TimeDiffHimToUtcXmtrLoc <> "" And DefMyTimeDiffMeToUtc <> "" Then
                        CalcTimeDiffHimToMe(TimeDiffHimToUtcXmtrLoc, DefMyTimeDiffMeToUtc, Answer)
                        XX = Math.Abs(CSng(Answer))
                        If XX >= 0.5 And XX <= 23.99 Then TimeDiffHimToMeXmtrLoc = Answer
                    End If
L_2:
                    If OperatingPortable = False And CqWazZoneXmtrLoc = "" Then
                        WorkString = QrzDbFieldArray(38)
                        ' The CQ zone must be at most two characters, numeric, and from 1 to 49.
                        ' Otherwise it is skipped through L_3.
                        If WorkString.Length > 2 Then GoTo L_3
                        If IsNumeric(WorkString) = False Then GoTo L_3
                        X = CInt(WorkString)
                        If X < 1 Or X > 49 Then GoTo L_3
                        CqWazZoneXmtrLoc = WorkString
                    End If
L_3:
                    If OperatingPortable = False And ItuZoneXmtrLoc = "" Then
                        WorkString = QrzDbFieldArray(39)
                        ' The ITU zone follows the same rule with a range of 1 to 99. A failure
                        ' skips to L_4.
                        If WorkString.Length > 2 Then GoTo L_4
                        If IsNumeric(WorkString) = False Then GoTo L_4
                        X = CInt(WorkString)
                        If X < 1 Or X > 99 Then GoTo L_4
                        ItuZoneXmtrLoc = WorkString
                    End If
L_4:
                    '                   Continent is not in the Qrz database so we will have to get it elsewhere if missing here
                    'ok plugging it here for two digit home county country state

                    WorkString = StateCodeHomeLoc
                    ' DC is looked up as MD. The key is the state code followed by "~". An empty
                    ' code becomes "**~" so that a lone "~" cannot match the separator of any
                    ' entry. On a hit, CountryHomeLoc is overwritten with "United States" even if
                    ' it already held a value.
                    If WorkString = "DC" Then WorkString = "MD"
                    SubStrings = WorkString & "~"
                    If SubStrings = "~" Then SubStrings = "**~"
                    X = WasStates.IndexOf(SubStrings) '**** modded 5/29/2018
                    If X < 0 Then GoTo L_100
                    CountryHomeLoc = "United States"
                    If OperatingPortable = False Then CountryXmtrLoc = CountryHomeLoc
                    ' The continent is set only here, from the state match, and only for a fixed
                    ' station.
                    If OperatingPortable = False Then ContinentXmtrLoc = "North America"

                    GoTo L_100
                End If
            End If

            ' The Bma branch runs under the same guards as the Qrz branch: a database path is set,
            ' RecInBmaDbYn is "Y", and element 1 matches TheCall.
            If BQorR = "Bma" Then
                If PathToBmaDb = "" Then GoTo L_100
                If RecInBmaDbYn <> "Y" Then GoTo L_100
                WorkString = BmaDbFieldArray(1)
                If WorkString = TheCall Then
                    UsOrCan = False
                    ' UsOrCan is a shared field and is recomputed here from the home country at
                    ' this point. It controls whether the class code and state code from this
                    ' record are accepted.
                    If CountryHomeLoc = "United States" = True Or CountryHomeLoc = "Canada" = True Then UsOrCan = True
                    If HisClass = "" Then
                        WorkString = BmaDbFieldArray(2)
                        If UsOrCan = True And WorkString <> "" Then
                            DecodeHisClass("Code", WorkString1, WorkString, X)
                            HisClass = WorkString1
                        End If
                    End If
                    If TypeStation = "" Then
                        WorkString = BmaDbFieldArray(3)
                        ' Only the first character of the type field is used, in upper case. Both
                        ' "B" and "C" map to "Club". "Q" and "V" set only the silent-key or vanity
                        ' flag.
                        If WorkString.Length > 0 Then WorkString = WorkString.Substring(0, 1).ToUpper
                        If WorkString = "I" Then TypeStation = "Individual"
                        If WorkString = "B" Then TypeStation = "Club"
                        If WorkString = "C" Then TypeStation = "Club"
                        If WorkString = "M" Then TypeStation = "Military"
                        If WorkString = "R" Then TypeStation = "RACES"
                        If WorkString = "S" Then TypeStation = "Special Event"
                        If WorkString = "Q" Then SilentKeyYn = "Y"
                        If WorkString = "V" Then VanityCallYn = "Y"
                    End If
                    If FirstName = "" Then
                        WorkString = BmaDbFieldArray(4)
                        FirstName = WorkString
                    End If
                    If LastName = "" Then
                        WorkString = BmaDbFieldArray(6)
                        LastName = WorkString
                    End If
                    ' If the last name begins with the first name, the first name is cleared. For
                    ' example, first "John" with last "John Smith" leaves FirstName blank. The
                    ' check is skipped when either name is empty.
                    If FirstName = "" Then GoTo L_5
                    If LastName = "" Then GoTo L_5
                    If LastName.StartsWith(FirstName) Then FirstName = ""
L_5:
                    If StreetHomeLoc = "" Then
                        WorkString = BmaDbFieldArray(8)
                        StreetHomeLoc = WorkString
                    End If
                    If CityHomeLoc = "" Then
                        WorkString = BmaDbFieldArray(9)
                        CityHomeLoc = WorkString
                        If OperatingPortable = False Then CityXmtrLoc = CityHomeLoc
                    End If
                    If StateCodeHomeLoc = "" Then
                        WorkString = BmaDbFieldArray(10)
                        ' A state code is accepted only for US or Canadian records. It also has to
                        ' pass the same two-character lookup in Arr_Svst_StateCode.
                        If UsOrCan = False Then GoTo L_6
                        If WorkString.Length <> 2 Then GoTo L_6
                        X = Array.IndexOf(Arr_Svst_StateCode, WorkString)
                        If X < 0 Then GoTo L_6
                        StateCodeHomeLoc = WorkString
                        If OperatingPortable = False Then StateCodeXmtrLoc = StateCodeHomeLoc
                    End If
L_6:
                    If ZipHomeLoc = "" Then
                        WorkString = BmaDbFieldArray(11)
                        ZipHomeLoc = WorkString
                    End If
                    If DateLicensed = "" Then
                        WorkString = BmaDbFieldArray(13)
                        ' Bma dates are in yyyymmdd form. A valid date is passed to
                        ' AddSlashesToEnteredDate with the yyyy-mm-dd layout, and the resulting
                        ' WorkString is what gets stored.
                        Worked = ValidDate(WorkString, "yyyymmdd")
                        If Worked = True Then
                            AddSlashesToEnteredDate(WorkString, "yyyy-mm-dd")
                            DateLicensed = WorkString
                        End If
                    End If
                    If DateLicExpires = "" Then
                        WorkString = BmaDbFieldArray(14)
                        Worked = ValidDate(WorkString, "yyyymmdd")
                        If Worked = True Then
                            AddSlashesToEnteredDate(WorkString, "yyyy-mm-dd")
                            DateLicExpires = WorkString
                        End If
                    End If
                    ' This uses the same latitude and longitude handling as the Qrz branch,
                    ' reading record elements 15 and 16, followed by the same pair-clearing rule.
                    If OperatingPortable = False And LatitudeXmtrLoc.Trim = "" Then
                        WorkString = BmaDbFieldArray(15).Trim
                        'returns numeric string with leading .+- or Text "Error"
                        ConvertLatLongTo4p1Format("Lat", WorkString, 999, LatitudeXmtrLoc)
                        ValidateLatLong("Lat", LatitudeXmtrLoc)
                    End If
                    If OperatingPortable = False And LongitudeXmtrLoc.Trim = "" Then
                        WorkString = BmaDbFieldArray(16).Trim
                        ConvertLatLongTo4p1Format("Long", WorkString, 999, LongitudeXmtrLoc)
                        ValidateLatLong("Long", LongitudeXmtrLoc)
                    End If
                    If LatitudeXmtrLoc = "" Then LongitudeXmtrLoc = ""
                    If LongitudeXmtrLoc = "" Then LatitudeXmtrLoc = ""
                    If OperatingPortable = False And GridXmtrLoc = "" Then
                        WorkString = BmaDbFieldArray(17)
                        Worked = ValidGrid(WorkString)
                        If Worked = True Then GridXmtrLoc = WorkString
                    End If
                    If PrevCall.Trim = "" Then
                        WorkString = BmaDbFieldArray(18)
                        PrevCall = WorkString
                    End If
                    If EmailHomeLoc.Trim = "" Then
                        WorkString = BmaDbFieldArray(19)
                        EmailHomeLoc = WorkString
                    End If
                    If QslManager.Trim = "" Then
                        WorkString = BmaDbFieldArray(20)
                        QslManager = WorkString
                    End If
                    If WebSite.Trim = "" Then
                        WorkString = BmaDbFieldArray(22)
                        WebSite = WorkString
                    End If
                    If PhoneHomeLoc.Trim = "" Then
                        WorkString = BmaDbFieldArray(23)
                        PhoneHomeLoc = WorkString
                    End If
                    If TenTenNumber.Trim = "" Then
                        WorkString = BmaDbFieldArray(24)
                        ' The 10-10 and FISTS numbers must pass StrIsNumber and fall from 1 to
                        ' 99998. Passing the value through CLng and CStr normalises it, so "007"
                        ' is stored as "7".
                        If StrIsNumber(WorkString, "N", "N") = True Then
                            X9 = CLng(WorkString)
                            If X9 >= 1 And X9 < 99999 Then TenTenNumber = CStr(X9)
                        End If
                    End If
                    If FistNumber.Trim = "" Then
                        WorkString = BmaDbFieldArray(26)
                        If StrIsNumber(WorkString, "N", "N") = True Then
                            X9 = CLng(WorkString)
                            If X9 >= 1 And X9 < 99999 Then FistNumber = CStr(X9)
                        End If
                    End If
                    'country,continent, cqwazzone,ituzone are deleted from BM (but cqwaz and ituzone might be there)

                    '                   Continent is not in the Bma database so we will have to get it elsewhere if missing here
                    'ok plugging it here for two digit home county country state

                    WorkString = StateCodeHomeLoc
                    ' This is the same WasStates lookup as in the Qrz branch, using the state code
                    ' as it stands after the Bma fields were applied.
                    If WorkString = "DC" Then WorkString = "MD"
                    SubStrings = WorkString & "~"
                    If SubStrings = "~" Then SubStrings = "**~"
                    X = WasStates.IndexOf(SubStrings) '**** modded 5/29/2018
                    If X < 0 Then GoTo L_100
                    CountryHomeLoc = "United States"
                    If OperatingPortable = False Then CountryXmtrLoc = CountryHomeLoc
                    If OperatingPortable = False Then ContinentXmtrLoc = "North America"

                    GoTo L_100
                End If
            End If

L_8:
            ' The Rac branch returns straight to L_100 when the call does not match. SubStrings is
            ' reused here as a flag: "dx" when element 22 says DX, otherwise "us". Most fields
            ' below are taken only for "us" records.
            If BQorR = "Rac" Then
                If PathToRacDb = "" Then GoTo L_100
                If RecInRacDbYn <> "Y" Then GoTo L_100
                WorkString = RacDbFieldArray(1)
                If WorkString <> TheCall Then GoTo L_100
                SubStrings = "us"
                If RacDbFieldArray(22).ToUpper = "DX" Then SubStrings = "dx"

                If LastName.Trim = "" And SubStrings = "us" Then
                    WorkString = RacDbFieldArray(3)
                    LastName = WorkString
                End If
                If CityHomeLoc.Trim = "" And SubStrings = "us" Then
                    WorkString = RacDbFieldArray(4)
                    CityHomeLoc = WorkString
                    If OperatingPortable = False Then CityXmtrLoc = CityHomeLoc
                End If
                If ZipHomeLoc.Trim = "" And SubStrings = "us" Then
                    WorkString = RacDbFieldArray(5)
                    ZipHomeLoc = WorkString
                End If
                If StateCodeHomeLoc.Trim = "" And SubStrings = "us" Then
                    WorkString = RacDbFieldArray(6)
                    'Validate the value in WorkString
                    If WorkString.Length <> 2 Then GoTo L_7
                    X = Array.IndexOf(Arr_Svst_StateCode, WorkString)
                    If X < 0 Then GoTo L_7
                    StateCodeHomeLoc = WorkString
                    If OperatingPortable = False Then StateCodeXmtrLoc = StateCodeHomeLoc
                End If
L_7:

                ' The license class is decoded for both "us" and "dx" records, whenever the source
                ' value is not empty.
                If HisClass.Trim = "" Then
                    WorkString = RacDbFieldArray(7)
                    If WorkString <> "" Then
                        DecodeHisClass("Code", WorkString1, WorkString, X)
                        HisClass = WorkString1
                    End If
                End If
                If DateLicensed.Trim = "" And SubStrings = "us" Then
                    WorkString = RacDbFieldArray(8)
                    ' This date can be in any layout that DateTime.TryParse accepts for the
                    ' current culture. It is rewritten with the .NET pattern "yyyy-MM-dd", where
                    ' MM is the month and mm would be minutes, and then checked with ValidDate in
                    ' its own "yyyy-mm-dd" layout before being stored.
                    Worked = DateTime.TryParse(WorkString, ValidateDate1)
                    If Worked = True Then
                        WorkString1 = Format(ValidateDate1, "yyyy-MM-dd")
                        Worked = ValidDate(WorkString1, "yyyy-mm-dd")
                        If Worked = True Then DateLicensed = WorkString1
                    End If
                End If
                If DateLicExpires.Trim = "" And SubStrings = "us" Then
                    WorkString = RacDbFieldArray(9)
                    Worked = DateTime.TryParse(WorkString, ValidateDate1)
                    If Worked = True Then
                        WorkString1 = Format(ValidateDate1, "yyyy-MM-dd")
                        Worked = ValidDate(WorkString1, "yyyy-mm-dd")
                        If Worked = True Then DateLicExpires = WorkString1
                    End If
                End If
                ' The empty Then part makes a portable station skip this block. A fixed station
                ' gets a position only when element 16 names the United States, Alaska or Hawaii.
                If OperatingPortable = True Then
                ElseIf LatitudeXmtrLoc.Trim = "" Then
                    If RacDbFieldArray(16) = "United States" Or RacDbFieldArray(16) = "Alaska" Or RacDbFieldArray(16) = "Hawaii" Then
                        WorkString = RacDbFieldArray(11).Trim
                        'returns numeric string with leading .+- or Text "Error"
                        ConvertLatLongTo4p1Format("Lat", WorkString, 999, LatitudeXmtrLoc)
                        ValidateLatLong("Lat", LatitudeXmtrLoc)
                        ' A minus sign is put in front of the longitude from element 10, so that
                        ' field is treated as an unsigned value west of Greenwich. For example,
                        ' "87.6" becomes "-87.6" before conversion.
                        WorkString = "-" & RacDbFieldArray(10).Trim
                        ConvertLatLongTo4p1Format("Long", WorkString, 999, LongitudeXmtrLoc)
                        ValidateLatLong("Long", LongitudeXmtrLoc)
                        ' The pair-clearing rule sits inside the country test here, so it applies
                        ' only when a position was actually read.
                        If LatitudeXmtrLoc = "" Then LongitudeXmtrLoc = ""
                        If LongitudeXmtrLoc = "" Then LatitudeXmtrLoc = ""
                    End If
                End If
                If CountyHomeLoc.Trim = "" And SubStrings = "us" Then
                    WorkString = RacDbFieldArray(13)
                    CountyHomeLoc = WorkString
                    If OperatingPortable = False Then CountyXmtrLoc = CountyHomeLoc
                End If
                If PrevCall = "" And SubStrings = "us" Then
                    WorkString = RacDbFieldArray(19)
                    PrevCall = WorkString
                End If
                ' Only the value "T" is stored as the vanity flag. Anything else stores a blank,
                ' and the flag is left alone if it was already set.
                If VanityCallYn = "" And SubStrings = "us" Then
                    WorkString = RacDbFieldArray(21)
                    If WorkString <> "T" Then WorkString = ""
                    VanityCallYn = WorkString
                End If
                ' The email and first name are taken for both "us" and "dx" records. The first
                ' name comes from element 25.
                If EmailHomeLoc = "" Then
                    WorkString = RacDbFieldArray(24)
                    EmailHomeLoc = WorkString
                End If
                'racftp has no name in it (usually it is in qrz and bm or cl)
                'but rac has it following "FOXTROT" (prob moved out during the summer)
                If FirstName = "" Then
                    WorkString = RacDbFieldArray(25)
                    FirstName = WorkString
                End If

                '          Continent is not in the Rac database so we will have to get it elsewhere if missing here
                '           ok plugging it here for two digit home county country state

                WorkString = StateCodeHomeLoc
                If WorkString = "DC" Then WorkString = "MD"
                SubStrings = WorkString & "~"
                If SubStrings = "~" Then SubStrings = "**~"
                X = WasStates.IndexOf(SubStrings) '**** modded 5/29/2018
                If X < 0 Then GoTo L_100
                CountryHomeLoc = "United States"
                If OperatingPortable = False Then CountryXmtrLoc = CountryHomeLoc
                If OperatingPortable = False Then ContinentXmtrLoc = "North America"

            End If
L_100:

        Catch ex As Exception
            ' Any exception in the three branches ends here. MessageBoxText is filled with this
            ' routine's name and the exception message before CommonErrorAbortRoutine is called.
            ' Fields that were filled before the failure keep their new values.
            Dim EM As String = ex.Message.ToString
            MessageBoxText = "FormMm  ..  Copy-BmaQrzOrRac-Data-To-Hams-Data" & vbCrLf & vbCrLf & EM
            CommonErrorAbortRoutine()
        End Try
    End Sub
#End Region

End Class
