' Fills the empty fields of the contact record kept in form-level variables from one lookup record
' already loaded into QrzDbFieldArray, BmaDbFieldArray or RacDbFieldArray, with BQorR choosing
' which array. Each branch goes on only when that source's path is set, its found flag is "Y" and
' element 1 equals TheCall. It then copies field by field, and dates, grids, state codes, zones
' and numbers that fail validation are skipped. Home-location values are mirrored into the
' transmitter-location fields unless OperatingPortable is set. Option Compare Text makes every =
' and <> between strings in this file case-insensitive, so "k1abc" matches "K1ABC".
Option Compare Text

Partial Public Class FormFd
    Inherits Form

    '=====================================================================================================================================================
    Private Sub CopyBmaQrzOrRacDataToHamsData(ByVal BQorR As String,
                                              ByVal TheCall As String)
        '-----------------------------------------------------------------------------------------------------------------------------------------------------
        '   Move Bma-DB or Qrz-DB or Rac-DB data to Hams-DB data, to help fill needed fields in Hams-DB record.
        '   This routine fills only as many fields as are the same, and the fields can contain different data.
        '-----------------------------------------------------------------------------------------------------------------------------------------------------
        Try
            Dim RetStr As String = ""

            '   BQorR may be: Qrz (Quarterly db), Bma (BigMicroAmateurDb), or Rac (US RACES db).
            '   The MasterRawField Array can contain data.

            Dim Idx As Integer
            Dim TestStr As String
            ' Starts as "" so it holds a defined value when it is handed to CalcTimeDiffHimToMe,
            ' which supplies the him-to-me difference through it.
            Dim TestStr2 As String = ""
            ' Despite its name, this is used only as scratch space: it receives the decoded class
            ' from DecodeHisClass and the two-character prefix of the Qrz station type.
            Dim ThisCallOrPrev As String = ""
            Dim CharMode As String = ""
            Dim TestDate As Date
            Dim TestInt As Integer
            Dim TestLong As Long
            Dim TestSng As Single

            ' Any BQorR other than the three listed values, in any letter case, falls through and
            ' changes nothing.
            If BQorR = "Qrz" Then

                '   Copy data from QrzDb file (Quarterly MySql db) to Log record if field is presently empty.
                '   =========================================================================================

                '   System has selected what fields to display for this Log record.
                '   The fields may be blank, or contain data; the field contents may be different from the Hams-DB record contents.
                '   This routine fills the fields that are blank.

                If PathToQrzDb = "" Then Exit Sub
                ' The found flag must be exactly "Y" (or "y", because of Option Compare Text), or
                ' the branch returns and leaves every field untouched.
                If RecInQrzDbYn <> "Y" Then Exit Sub

                '   Fill Log record fields, in the order shown in the QrzDb file layout.

                TestStr = QrzDbFieldArray(1)
                ' The array must hold the record for this very call; a leftover record from an
                ' earlier lookup returns here and its data is not copied.
                If TestStr <> TheCall Then Exit Sub

                '   Call value matched.

                '       1    call
                '       2    Cond1
                '       3    Cond2
                '       4    FirstName
                '       5    LastName
                '       6    StreetHomeLoc
                '       7    CityHomeLoc
                '       8    StateCodeHomeLoc
                '       9    ZipHomeLoc
                '      10    CountryHomeLoc
                '      11    Dxcc
                '      12    LatitudeXmtrLoc
                '      13    LongitudeXmtrLoc
                '      14    GridXmtrLoc
                '      15    CountyHomeLoc
                '      16    StateFips
                '      17    CountyFips
                '      18    DateLicensed
                '      19    DateLicExpires
                '      20    PrevCall
                '      21    HisClass
                '      22    TypeStation
                '      23    QslManager
                '      24    EmailHomeLoc
                '      25    WebSite
                '      26    IsLotw
                '      27    AreaCode
                '      28    PhoneHomeLoc
                '      29    TenTen
                '      30    FistNum
                '      31    IaruRegion
                '      32    TimeZone
                '      33    DxccCont
                '      34    TimeDiffHimToUtcXmtrLoc
                '      35    TimeDiffHimToMeXmtrLoc
                '      36    TimeDiffMeToUtcXmtrLoc
                '      37    ContinentXmtrLoc
                '      38    CqWazZoneXmtrLoc
                '      39    ItuZoneXmtrLoc
                '      40    CountryXmtrLoc
                '      41    StateCodeXmtrLoc
                '      42    CityXmtrLoc
                '      43    GridSqXmtrLoc
                '      44    CountyXmtrLoc

                If FirstName.Trim = "" Then
                    ' The test trims first, so a field holding only spaces counts as empty and is
                    ' replaced, even by an empty source value.
                    TestStr = QrzDbFieldArray(4)                                    '   FirstName
                    FirstName = TestStr
                End If
                If LastName.Trim = "" Then
                    TestStr = QrzDbFieldArray(5)                                    '   LastName
                    LastName = TestStr
                End If
                If StreetHomeLoc.Trim = "" Then
                    TestStr = QrzDbFieldArray(6)                                    '   StreetHomeLoc
                    StreetHomeLoc = TestStr
                End If
                If CityHomeLoc.Trim = "" Then
                    TestStr = QrzDbFieldArray(7)                                    '   CityHomeLoc
                    CityHomeLoc = TestStr
                    ' When not portable, the transmitter is taken to be at the home address.
                    ' CityXmtrLoc is overwritten even if it already held a value.
                    If Not OperatingPortable Then CityXmtrLoc = CityHomeLoc
                End If
                If StateCodeHomeLoc.Trim = "" Then
                    TestStr = QrzDbFieldArray(8)                                    '   StateCodeHomeLoc
                    ' A state is accepted only if it is two characters long and Array.IndexOf
                    ' finds it in Arr_Svst_StateCode. That search is exact and case-sensitive
                    ' because Option Compare Text does not apply to it, so "tx" is rejected where
                    ' "TX" passes.
                    If TestStr.Length = 2 Then
                        Idx = Array.IndexOf(Arr_Svst_StateCode, TestStr)
                        If Idx >= 0 Then
                            StateCodeHomeLoc = TestStr
                            If Not OperatingPortable Then StateCodeXmtrLoc = StateCodeHomeLoc
                        End If
                    End If
                End If
                If ZipHomeLoc.Trim = "" Then
                    TestStr = QrzDbFieldArray(9)                                    '   ZipHomeLoc
                    ZipHomeLoc = TestStr
                End If
                If CountryHomeLoc.Trim = "" Then
                    TestStr = QrzDbFieldArray(10)                                   '   CountryHomeLoc
                    CountryHomeLoc = TestStr
                    If Not OperatingPortable Then CountryXmtrLoc = CountryHomeLoc
                End If
                ' Portable operation means the source's coordinates describe the home, not the
                ' transmitter, so latitude, longitude, grid, time offset and zones are left alone.
                If Not OperatingPortable And LatitudeXmtrLoc.Trim = "" Then
                    TestStr = QrzDbFieldArray(12).Trim                              '   LatitudeXmtrLoc can be empty when loc of mail addr is entered.
                    ' The raw text is normalised into LatitudeXmtrLoc and then checked by
                    ' ValidateLatLong. The two lines below treat an empty result from these steps
                    ' as "no coordinate".
                    Call ConvertLatLongTo4p1Format("Lat", TestStr, CSng(999), LatitudeXmtrLoc)
                    Call ValidateLatLong("Lat", LatitudeXmtrLoc)
                End If
                If Not OperatingPortable And LongitudeXmtrLoc.Trim = "" Then
                    TestStr = QrzDbFieldArray(13).Trim                              '   LongitudeXmtrLoc can be empty when loc of mail addr is entered.
                    Call ConvertLatLongTo4p1Format("Long", TestStr, CSng(999), LongitudeXmtrLoc)
                    Call ValidateLatLong("Long", LongitudeXmtrLoc)
                End If
                ' This keeps latitude and longitude as a pair. If either one ends up empty, both
                ' are cleared, so a record never has one without the other. Example: latitude
                ' "41.5" with an empty longitude leaves both empty.
                If LatitudeXmtrLoc = "" Then LongitudeXmtrLoc = ""
                If LongitudeXmtrLoc = "" Then LatitudeXmtrLoc = ""
                If Not OperatingPortable And GridXmtrLoc.Trim = "" Then
                    TestStr = QrzDbFieldArray(14)                                   '   GridXmtrLoc  (truncated to 4 or 6 chars when read from table).
                    ' A grid that fails ValidGrid is dropped rather than stored.
                    If ValidGrid(TestStr) Then GridXmtrLoc = TestStr
                End If
                If CountyHomeLoc.Trim = "" Then
                    TestStr = QrzDbFieldArray(15)                                   '   CountyHomeLoc
                    CountyHomeLoc = TestStr
                    If Not OperatingPortable Then CountyXmtrLoc = CountyHomeLoc
                End If
                If DateLicensed.Trim = "" Then
                    TestStr = QrzDbFieldArray(18)                                   '   DateLicensed (can be blank).
                    ' Dates are taken only when the source text already passes ValidDate in
                    ' "yyyy-mm-dd" form; a blank or malformed date leaves DateLicensed empty.
                    If ValidDate(TestStr, "yyyy-mm-dd") Then DateLicensed = TestStr
                End If
                If DateLicExpires.Trim = "" Then
                    TestStr = QrzDbFieldArray(19)                                   '   DateLicExpires (can be blank).
                    If ValidDate(TestStr, "yyyy-mm-dd") Then DateLicExpires = TestStr
                End If
                If PrevCall.Trim = "" Then
                    TestStr = QrzDbFieldArray(20)                                   '   PrevCall
                    PrevCall = TestStr
                End If
                If HisClass.Trim = "" Then
                    TestStr = QrzDbFieldArray(21)                                   '   HisClass
                    ' An empty class code is skipped. Otherwise HisClass takes whatever
                    ' DecodeHisClass leaves in ThisCallOrPrev, with Idx passed along as a further
                    ' argument.
                    If TestStr <> "" Then
                        Call DecodeHisClass("Code", ThisCallOrPrev, TestStr, Idx)
                        HisClass = ThisCallOrPrev
                    End If
                End If
                If TypeStation.Trim = "" Then
                    TestStr = QrzDbFieldArray(22)                                   '   TypeStation
                    ' The station type is used only when it is three characters and starts with
                    ' "HA" or "HV"; "HV" also marks a vanity call. The third character picks the
                    ' type. Example: "HVC" gives VanityCallYn "Y" and TypeStation "Club". "HAQ"
                    ' sets SilentKeyYn and leaves TypeStation empty.
                    If TestStr.Length = 3 Then
                        ThisCallOrPrev = TestStr.Substring(0, 2)
                        If ThisCallOrPrev = "HA" Or ThisCallOrPrev = "HV" Then
                            If ThisCallOrPrev = "HV" Then VanityCallYn = "Y"
                            CharMode = TestStr.Substring(2, 1)
                            If CharMode = "I" Then TypeStation = "Individual"
                            If CharMode = "C" Then TypeStation = "Club"
                            If CharMode = "M" Then TypeStation = "Military"
                            If CharMode = "R" Then TypeStation = "RACES"
                            If CharMode = "S" Then TypeStation = "Special Event"
                            If CharMode = "Q" Then SilentKeyYn = "Y"
                            If CharMode = "V" Then VanityCallYn = "Y"
                        End If
                    End If
                End If
                If QslManager = "" Then
                    TestStr = QrzDbFieldArray(23)                                       '   QslManager
                    ' "NONE" (any case) means there is no manager, so an empty string is stored
                    ' instead.
                    If TestStr = "NONE" Then TestStr = ""
                    QslManager = TestStr
                End If
                If EmailHomeLoc = "" Then
                    TestStr = QrzDbFieldArray(24)                                       '   EmailHomeLoc
                    EmailHomeLoc = TestStr
                End If
                If WebSite = "" Then
                    TestStr = QrzDbFieldArray(25)                                       '   WebSite
                    WebSite = TestStr
                End If
                ' The offset is kept only if its absolute value is between 0.5 and 23.99, and the
                ' signed text is what gets stored. Example: "-5" gives 5, which is in range, so
                ' "-5" is stored; "0" and "0.25" are rejected.
                If Not OperatingPortable And TimeDiffHimToUtcXmtrLoc = "" Then
                    TestStr = QrzDbFieldArray(34)                                       '   TimeDiffHimToUtcXmtrLoc
                    If IsNumeric(TestStr) Then
                        TestSng = Math.Abs(CSng(TestStr))
                        If TestSng >= 0.5 And TestSng <= 23.99 Then TimeDiffHimToUtcXmtrLoc = TestStr
                    End If
                End If
                ' This runs even when operating portable, using whatever offset
                ' TimeDiffHimToUtcXmtrLoc already holds. It overwrites TimeDiffHimToMeXmtrLoc
                ' whenever the computed value's magnitude lies in the same 0.5 to 23.99 range.
                If TimeDiffHimToUtcXmtrLoc <> "" And DefMyTimeDiffMeToUtc <> "" Then
                    Call CalcTimeDiffHimToMe(TimeDiffHimToUtcXmtrLoc, DefMyTimeDiffMeToUtc, TestStr2)           '   Fill TimeDiffHimToMeXmtrLoc.
                    TestSng = Math.Abs(CSng(TestStr2))
                    If TestSng >= 0.5 And TestSng <= 23.99 Then TimeDiffHimToMeXmtrLoc = TestStr2
                End If
                If Not OperatingPortable And CqWazZoneXmtrLoc = "" Then
                    TestStr = QrzDbFieldArray(38)                                       '   CqWazZoneXmtrLoc
                    ' A zone needs at most two characters, must be numeric and must fall in 1 to
                    ' 49. The original text is stored, so "05" stays "05". An empty value fails
                    ' IsNumeric and is skipped.
                    If TestStr.Length <= 2 Then
                        If IsNumeric(TestStr) Then
                            TestInt = CInt(TestStr)
                            If TestInt >= 1 And TestInt <= 49 Then CqWazZoneXmtrLoc = TestStr
                        End If
                    End If
                End If
                If Not OperatingPortable And ItuZoneXmtrLoc = "" Then
                    TestStr = QrzDbFieldArray(39)                                       '   ItuZoneXmtrLoc
                    ' Same test as the CQ zone, but with 1 to 99 as the allowed range.
                    If TestStr.Length <= 2 Then
                        If IsNumeric(TestStr) Then
                            TestInt = CInt(TestStr)
                            If TestInt >= 1 And TestInt <= 99 Then ItuZoneXmtrLoc = TestStr
                        End If
                    End If
                End If
                '   Fill CountryXmtrLoc and ContinentXmtrLoc when ThisStatecode is in a WasState.
                TestStr = StateCodeHomeLoc
                ' DC is looked up as "MD" so that it is treated like a state. Each entry is
                ' searched with a trailing "~", so "TX" becomes "TX~".
                If TestStr = "DC" Then TestStr = "MD"
                TestStr2 = TestStr & "~"
                ' An empty state becomes "**~", so a blank state code is not looked up as a bare
                ' "~".
                If TestStr2 = "~" Then TestStr2 = "**~"
                Idx = WasStates.IndexOf(TestStr2)
                ' If the state is not found, the routine ends here. If it is found, CountryHomeLoc
                ' is overwritten with "United States" even when it already held a value.
                If Idx < 0 Then Exit Sub
                CountryHomeLoc = "United States"
                If Not OperatingPortable Then CountryXmtrLoc = CountryHomeLoc
                If Not OperatingPortable Then ContinentXmtrLoc = "North America"

            ElseIf BQorR = "Bma" Then

                '   Copy data from BmaDb file (Quarterly MySql db) to Log record if field is presently empty.
                '   =========================================================================================

                '   System has selected what fields to display for this Log record.
                '   The fields may be blank, or contain data; the field contents may be different from the Hams-DB record contents.
                '   This routine fills the fields that are blank.

                If PathToBmaDb = "" Then Exit Sub
                ' Same gating as the Qrz branch: a path must be set, the found flag must be "Y"
                ' and element 1 must equal TheCall.
                If RecInBmaDbYn <> "Y" Then Exit Sub

                '   Fill Log record fields, in the order shown in the BmaDb file layout.

                TestStr = BmaDbFieldArray(1)
                If TestStr <> TheCall Then Exit Sub

                '   Call value matched.

                '       1    call
                '       2    class
                '       3    ctrystr
                '       4    firstnamestr
                '       5    middlestr
                '       6    laststr
                '       7    gradestr
                '       8    streetstr
                '       9    citystr
                '      10    statestr
                '      11    zipstr
                '      12    DUMMY
                '      13    lic_datestr
                '      14    expire_datestr
                '      15    latstr
                '      16    longstr
                '      17    gridstr
                '      18    prevcallstr
                '      19    emailstr
                '      20    qslmgrstr
                '      21    dxcc
                '      22    webaddrstr
                '      23    phone
                '      24    tentenstr
                '      25    NaQpCreation
                '      26    fistsstr
                '      27    NaQpActive

                If HisClass = "" Then
                    ' Several tests in this branch compare the field to "" without trimming, so a
                    ' value of only spaces counts as filled and is kept.
                    TestStr = BmaDbFieldArray(2)
                    If TestStr <> "" Then
                        Call DecodeHisClass("Code", ThisCallOrPrev, TestStr, Idx)
                        HisClass = ThisCallOrPrev
                    End If
                End If

                If TypeStation = "" Then
                    TestStr = BmaDbFieldArray(3)
                    ' Only the first character, upper-cased, decides the type. "B" and "C" both
                    ' give "Club"; "Q" sets SilentKeyYn and "V" sets VanityCallYn without setting
                    ' TypeStation. An empty field matches nothing.
                    If TestStr.Length > 0 Then TestStr = TestStr.Substring(0, 1).ToUpper
                    If TestStr = "I" Then TypeStation = "Individual"
                    If TestStr = "B" Then TypeStation = "Club"                  '   BMA uses 'B', while Qrz uses 'C' for club calls.
                    If TestStr = "C" Then TypeStation = "Club"
                    If TestStr = "M" Then TypeStation = "Military"
                    If TestStr = "R" Then TypeStation = "RACES"
                    If TestStr = "S" Then TypeStation = "Special Event"
                    If TestStr = "Q" Then SilentKeyYn = "Y"
                    If TestStr = "V" Then VanityCallYn = "Y"
                End If

                If FirstName = "" Then
                    TestStr = BmaDbFieldArray(4)
                    FirstName = TestStr
                End If
                If LastName = "" Then
                    ' The last name comes from element 6; element 5 is skipped here.
                    TestStr = BmaDbFieldArray(6)
                    LastName = TestStr
                End If
                If StreetHomeLoc = "" Then
                    TestStr = BmaDbFieldArray(8)
                    StreetHomeLoc = TestStr
                End If
                If CityHomeLoc = "" Then
                    TestStr = BmaDbFieldArray(9)
                    CityHomeLoc = TestStr
                    If Not OperatingPortable Then CityXmtrLoc = CityHomeLoc
                End If
                If StateCodeHomeLoc = "" Then
                    TestStr = BmaDbFieldArray(10)
                    If TestStr.Length = 2 Then
                        Idx = Array.IndexOf(Arr_Svst_StateCode, TestStr)
                        If Idx >= 0 Then
                            StateCodeHomeLoc = TestStr
                            If Not OperatingPortable Then StateCodeXmtrLoc = StateCodeHomeLoc
                        End If
                    End If
                End If
                If ZipHomeLoc = "" Then
                    TestStr = BmaDbFieldArray(11)
                    ZipHomeLoc = TestStr
                End If
                '   ( Array element 12, in file, is a dummy field. )
                If DateLicensed = "" Then
                    TestStr = BmaDbFieldArray(13)
                    ' This source stores dates as "yyyymmdd". Only a date that passes ValidDate is
                    ' passed to AddSlashesToEnteredDate, and TestStr as it stands after that call
                    ' is stored.
                    If ValidDate(TestStr, "yyyymmdd") Then
                        Call AddSlashesToEnteredDate(TestStr, "yyyy-mm-dd")
                        DateLicensed = TestStr
                    End If
                End If
                If DateLicExpires = "" Then
                    TestStr = BmaDbFieldArray(14)
                    If ValidDate(TestStr, "yyyymmdd") Then
                        Call AddSlashesToEnteredDate(TestStr, "yyyy-mm-dd")
                        DateLicExpires = TestStr
                    End If
                End If
                If Not OperatingPortable And LatitudeXmtrLoc.Trim = "" Then
                    TestStr = BmaDbFieldArray(15).Trim                         '   These fields may not contain numeric data; may be w/ "~" or "NA" or any non-numeric value.
                    ' These elements may hold non-numeric text, so the result depends on
                    ' ConvertLatLongTo4p1Format and ValidateLatLong. The pairing lines below then
                    ' clear both values if either one came out empty.
                    Call ConvertLatLongTo4p1Format("Lat", TestStr, CSng(999), LatitudeXmtrLoc)
                    Call ValidateLatLong("Lat", LatitudeXmtrLoc)
                End If
                If Not OperatingPortable And LongitudeXmtrLoc.Trim = "" Then
                    TestStr = BmaDbFieldArray(16).Trim
                    Call ConvertLatLongTo4p1Format("Long", TestStr, CSng(999), LongitudeXmtrLoc)
                    Call ValidateLatLong("Long", LongitudeXmtrLoc)
                End If
                If LatitudeXmtrLoc = "" Then LongitudeXmtrLoc = ""
                If LongitudeXmtrLoc = "" Then LatitudeXmtrLoc = ""
                If Not OperatingPortable And GridXmtrLoc = "" Then
                    TestStr = BmaDbFieldArray(17)
                    ' The grid is stored only when ValidGrid accepts it.
                    If ValidGrid(TestStr) Then GridXmtrLoc = TestStr
                End If
                If PrevCall.Trim = "" Then
                    TestStr = BmaDbFieldArray(18)
                    PrevCall = TestStr
                End If
                If EmailHomeLoc.Trim = "" Then
                    TestStr = BmaDbFieldArray(19)
                    EmailHomeLoc = TestStr
                End If
                If QslManager.Trim = "" Then
                    TestStr = BmaDbFieldArray(20)
                    QslManager = TestStr
                End If
                If WebSite.Trim = "" Then
                    ' Element 21 is not used; the web site comes from element 22 and the phone
                    ' from element 23.
                    TestStr = BmaDbFieldArray(22)
                    WebSite = TestStr
                End If
                If PhoneHomeLoc.Trim = "" Then
                    TestStr = BmaDbFieldArray(23)
                    PhoneHomeLoc = TestStr
                End If
                If TenTenNumber.Trim = "" Then
                    TestStr = BmaDbFieldArray(24)
                    ' The number must pass StrIsNumber and lie in 1 to 99998. It is stored after
                    ' going through CLng and CStr, which drops leading zeros: "00123" is stored as
                    ' "123".
                    If StrIsNumber(TestStr, "N", "N") Then
                        TestLong = CLng(TestStr)
                        If TestLong >= 1 And TestLong < 99999 Then TenTenNumber = CStr(TestLong)
                    End If
                End If
                If FistNumber.Trim = "" Then
                    ' The Fist number uses the same rule as the Ten-Ten number, read from element
                    ' 26.
                    TestStr = BmaDbFieldArray(26)
                    If StrIsNumber(TestStr, "N", "N") Then
                        TestLong = CLng(TestStr)
                        If TestLong >= 1 And TestLong < 99999 Then FistNumber = CStr(TestLong)
                    End If
                End If
                '   Fill CountryXmtrLoc and ContinentXmtrLoc when ThisStatecode is in a WasState.
                TestStr = StateCodeHomeLoc
                ' Same closing step as the Qrz branch: DC maps to MD, a blank state becomes "**~",
                ' and a match sets the country to United States and, when not portable, the
                ' continent to North America.
                If TestStr = "DC" Then TestStr = "MD"
                TestStr2 = TestStr & "~"
                If TestStr2 = "~" Then TestStr2 = "**~"
                Idx = WasStates.IndexOf(TestStr2)
                If Idx < 0 Then Exit Sub
                CountryHomeLoc = "United States"
                If Not OperatingPortable Then CountryXmtrLoc = CountryHomeLoc
                If Not OperatingPortable Then ContinentXmtrLoc = "North America"

            ElseIf BQorR = "Rac" Then

                '   Copy data from RacDb file (US RACES jsut current calls db) to Log record if field is presently empty.
                '   =========================================================================================

                '   System has selected what fields to display for this Log record.
                '   The fields may be blank, or contain data; the field contents may be different from the Hams-DB record contents.
                '   This routine fills the fields that are blank.

                If PathToRacDb = "" Then Exit Sub
                ' Same gating again, this time using the Rac path, the Rac found flag and element
                ' 1 of RacDbFieldArray.
                If RecInRacDbYn <> "Y" Then Exit Sub

                '   Fill Log record fields, in the order shown in the RacDb file layout.

                TestStr = RacDbFieldArray(1)
                If TestStr <> TheCall Then Exit Sub

                '   Call value matched.

                '       1    CALL_SIGN
                '       2    FIRST_NAME
                '       3    LAST_NAME
                '       4    CITY
                '       5    ZIP_CODE
                '       6    STATE_CODE
                '       7    RADIO_SERVICE_DESCR
                '       8    RACES_ACTIVE_DATE
                '       9    LICENSE_EXPIRE_DATE
                '      10    LONGITUDE
                '      11    LATITUDE
                '      12    COUNTY_CODE
                '      13    COUNTY_NAME
                '      14    RADIO_SERVICE_CODE
                '      15    ENTITY_TYPE_DESCRIPTION
                '      16    COUNTRY_CODE
                '      17    COUNTRY_NAME
                '      18    LOCATION_SEQ
                '      19    PREVIOUS_CALLSIGN
                '      20    NAME_TYPE
                '      21    NAME_SUFFIX
                '      22    VANITY_CALLSIGN_CHANGE
                '      23    VANITY_RELATIONSHIP
                '      24    EMAIL_ADDRESS
                '      25    FULL_NAME
                '      26    GRID_SQUARE

                If LastName.Trim = "" Then
                    ' This branch reads only some elements: 3 to 9, 11, 13, 16, 19, 22, 24, 25 and
                    ' 26. The first name comes from element 25.
                    TestStr = RacDbFieldArray(3)
                    LastName = TestStr
                End If
                If CityHomeLoc.Trim = "" Then
                    TestStr = RacDbFieldArray(4)
                    CityHomeLoc = TestStr
                    If Not OperatingPortable Then CityXmtrLoc = CityHomeLoc
                End If
                If ZipHomeLoc.Trim = "" Then
                    TestStr = RacDbFieldArray(5)
                    ZipHomeLoc = TestStr
                End If
                If StateCodeHomeLoc.Trim = "" Then
                    TestStr = RacDbFieldArray(6)
                    ' The state code goes through the same two-character check and exact
                    ' Arr_Svst_StateCode lookup as the other branches.
                    If TestStr.Length = 2 Then
                        Idx = Array.IndexOf(Arr_Svst_StateCode, TestStr)
                        If Idx >= 0 Then
                            StateCodeHomeLoc = TestStr
                            If Not OperatingPortable Then StateCodeXmtrLoc = StateCodeHomeLoc
                        End If
                    End If
                End If
                If HisClass.Trim = "" Then
                    ' The class code is decoded the same way as in the other branches.
                    TestStr = RacDbFieldArray(7)
                    If TestStr <> "" Then
                        Call DecodeHisClass("Code", ThisCallOrPrev, TestStr, Idx)
                        HisClass = ThisCallOrPrev
                    End If
                End If
                If DateLicensed.Trim = "" Then
                    TestStr = RacDbFieldArray(8)
                    ' The date text is parsed with Date.TryParse, so how it is read depends on the
                    ' current culture. It is then reformatted, where "MM" means the month.
                    ' Example: under a US culture, "03/15/2010" becomes "2010-03-15" before the
                    ' ValidDate check.
                    If Date.TryParse(TestStr, TestDate) Then
                        TestStr2 = Format(TestDate, "yyyy-MM-dd")
                        If ValidDate(TestStr2, "yyyy-mm-dd") Then DateLicensed = TestStr2
                    End If
                End If
                If DateLicExpires.Trim = "" Then
                    TestStr = RacDbFieldArray(9)
                    If Date.TryParse(TestStr, TestDate) Then
                        TestStr2 = Format(TestDate, "yyyy-MM-dd")
                        If ValidDate(TestStr2, "yyyy-mm-dd") Then DateLicExpires = TestStr2
                    End If
                End If
                If Not OperatingPortable And LatitudeXmtrLoc.Trim = "" Then
                    ' Coordinates are used only when element 16 names "United States", "Alaska" or
                    ' "Hawaii". Latitude and longitude are filled together here, and
                    ' LongitudeXmtrLoc is overwritten even if it already held a value.
                    If RacDbFieldArray(16) = "United States" Or
                                       RacDbFieldArray(16) = "Alaska" Or
                                       RacDbFieldArray(16) = "Hawaii" Then
                        TestStr = RacDbFieldArray(11).Trim
                        Call ConvertLatLongTo4p1Format("Lat", TestStr, CSng(999), LatitudeXmtrLoc)
                        Call ValidateLatLong("Lat", LatitudeXmtrLoc)
                        ' Example: a stored "87.65" becomes "-87.65" before conversion. This
                        ' assumes the source value carries no sign of its own.
                        TestStr = "-" & RacDbFieldArray(10).Trim            '   Longitude has to be put in negative.
                        Call ConvertLatLongTo4p1Format("Long", TestStr, CSng(999), LongitudeXmtrLoc)
                        Call ValidateLatLong("Long", LongitudeXmtrLoc)
                        ' The pairing rule also applies here, so a failed latitude or longitude
                        ' clears both.
                        If LatitudeXmtrLoc = "" Then LongitudeXmtrLoc = ""
                        If LongitudeXmtrLoc = "" Then LatitudeXmtrLoc = ""
                    End If
                End If
                If CountyHomeLoc.Trim = "" Then
                    TestStr = RacDbFieldArray(13)
                    CountyHomeLoc = TestStr
                    If Not OperatingPortable Then CountyXmtrLoc = CountyHomeLoc
                End If
                If PrevCall = "" Then
                    TestStr = RacDbFieldArray(19)
                    PrevCall = TestStr
                End If
                ' Only "T" (any case, as written in the source) is kept, and it is stored as is
                ' rather than changed to "Y"; any other value sets VanityCallYn to "".
                If VanityCallYn = "" Then
                    TestStr = RacDbFieldArray(22)
                    If TestStr <> "T" Then TestStr = ""
                    VanityCallYn = TestStr
                End If
                If EmailHomeLoc = "" Then
                    TestStr = RacDbFieldArray(24)
                    EmailHomeLoc = TestStr
                End If
                If FirstName = "" Then
                    TestStr = RacDbFieldArray(25)
                    FirstName = TestStr
                End If
                ' A grid square from element 26 replaces an empty grid only when ValidGrid accepts
                ' it.
                If Not OperatingPortable And GridXmtrLoc = "" Then
                    TestStr = RacDbFieldArray(26)
                    If ValidGrid(TestStr) Then GridXmtrLoc = TestStr
                End If

                '   Fill CountryXmtrLoc and ContinentXmtrLoc when ThisStatecode is in a WasState.
                TestStr = StateCodeHomeLoc
                ' The same closing step marks United States and North America for states found in
                ' WasStates.
                If TestStr = "DC" Then TestStr = "MD"
                TestStr2 = TestStr & "~"
                If TestStr2 = "~" Then TestStr2 = "**~"
                Idx = WasStates.IndexOf(TestStr2)
                If Idx < 0 Then Exit Sub
                CountryHomeLoc = "United States"
                If Not OperatingPortable Then CountryXmtrLoc = CountryHomeLoc
                If Not OperatingPortable Then ContinentXmtrLoc = "North America"

            End If

        Catch ex As Exception
            ' Any failure lands here, for example a CSng, CInt or CLng conversion or an index past
            ' the end of an array. Fields already assigned before the failure keep their new
            ' values.
            Dim ErMsg As String = ex.Message.ToString
            ' The message names the routine, so CommonErrorAbortRoutine can report where the
            ' failure happened along with the exception text.
            MessageBoxText = "FormFd  ..  Copy-BmaQrzOrRac-Data-To-Hams-Data" & vbCrLf & vbCrLf & ErMsg
            Call CommonErrorAbortRoutine()
        End Try
    End Sub

End Class
