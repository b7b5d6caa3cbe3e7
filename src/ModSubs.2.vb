' Holds state that the rest of the program shares through this module's Public fields: lookup and
' tally arrays, map sizes, field-day sheets, the rig-control serial port and the column lists for
' the log and log-default tables, plus three helpers. AddColonToEnteredTime and
' AddSlashesToEnteredDate take user-typed strings ByRef and rewrite them in place, setting them to
' the literal "Error" when the shape does not fit, so callers read the same variable back and test
' it. BuildSunsAltAndTransitTables fills ArrJulDayTable, ArrSunsAltTable and ArrSunsTransitTable
' from embedded strings, so those arrays hold nothing useful until it has run. Each helper reports
' an unexpected exception by setting MessageBoxText and then calling CommonErrorAbortRoutine.
' Option Compare Text makes every = string comparison in this file case-insensitive, which matters
' for the format names tested against Df.
Option Compare Text

Imports System.Data.OleDb
Imports System.Drawing.Drawing2D
Imports System.Drawing.Text
Imports System.IO
Imports System.IO.File
Imports System.IO.Path
Imports System.IO.Ports
Imports System.Runtime.InteropServices
Partial Module ModSubs

    '   Defs that control freq on External Rig

    Public RigContCommPortInputByteArr(2000) As Byte
    ''' <summary>
    ''' Declared with upper bound 7, so each of these two byte arrays holds 8 bytes, indices 0
    ''' through 7; the incoming-byte buffer above likewise holds 2001.
    ''' </summary>
    Public RigContGetFreqByteArr(7) As Byte
    Public RigContGetModeByteArr(7) As Byte

    '-----------------------------------------------------------------------------------------------
    '   ..  Public Declarations, and intialization

    Public AbortDueToCritErr As Boolean = False
    ''' <summary>
    ''' VB array declarations give the upper bound, not the count: each array below holds one more
    ''' slot than the number shown. Arrays declared with the same bound, such as this code/name
    ''' pair, can be walked with a single index.
    ''' </summary>
    Public Arr_Arrl_Sec_Code(100) As String
    Public Arr_Arrl_Sec_Name(100) As String
    Public Arr_Ast_StateCode(700) As String
    Public Arr_Ast_County(700) As String
    Public Arr_Ast_ArrlSectionCode(700) As String
    Public Arr_Ast_ArrlSectionName(700) As String
    Public Arr_dpt_CallPrefix(1200) As String
    Public Arr_dpt_DxccPrefix(1200) As String
    Public Arr_It_IotaCode(1300) As String
    Public Arr_It_IotaIslandName(1300) As String
    Public Arr_Md4dm_WorldMapDxccPrefix(500) As String
    Public Arr_Md4dm_WorldCountryMapName(500) As String
    Public Arr_Md4dm_WorldMapRedDotCode(500) As String
    Public Arr_Md4dm_WorldMapRdYPix(500) As String
    Public Arr_Md4dm_WorldMapRdXPix(500) As String
    Public Arr_Md4dm_WorldMapPaintCode(500) As String
    Public Arr_Md4dm_CntryMapRedDotCode(500) As String
    Public Arr_Md4dm_CntryMapRdYPix(500) As String
    Public Arr_Md4dm_CntryMapRdXPix(500) As String
    Public Arr_Md4dm_CntryMapPaintCode(500) As String
    Public Arr_Md4dm_FdWorldMapPaintCode(500) As String
    Public Arr_Md4dm_FdWorldMapRdYPix(500) As String
    Public Arr_Md4dm_FdWorldMapRdXPix(500) As String
    Public Arr_Md4fduvm_ArrlSectionCode(100) As String
    Public Arr_Md4fduvm_ArrlSectionName(100) As String
    Public Arr_Md4fduvm_UsVeMapRdYPix(100) As String
    Public Arr_Md4fduvm_UsVeMapRdXPix(100) As String
    Public Arr_Md4sm_UsMapStateCode(51) As String
    Public Arr_Md4sm_UsMapStateName(51) As String
    Public Arr_Md4sm_UsMapRdYpix(51) As String
    Public Arr_Md4sm_UsMapRdXpix(51) As String
    Public Arr_Md4sm_StateMapName(51) As String
    Public Arr_Md4sm_StateMapLatAtTop(51) As String
    Public Arr_Md4sm_StateMapLatAtBot(51) As String
    Public Arr_Md4sm_StateMapLongAtLeft(51) As String
    Public Arr_Md4sm_StateMapLongAtRight(51) As String
    Public Arr_Md4sm_StateMapYpixAtTop(51) As String
    Public Arr_Md4sm_StateMapYpixAtBot(51) As String
    Public Arr_Md4sm_StateMapXpixAtLeft(51) As String
    Public Arr_Md4sm_StateMapXpixAtRight(51) As String
    Public Arr_Md4vesm_VeMapStateCode(15) As String
    Public Arr_Md4vesm_VeMapStateName(15) As String
    Public Arr_Md4vesm_VeMapRdYpix(15) As String
    Public Arr_Md4vesm_VeMapRdXpix(15) As String
    Public Arr_Md4vesm_StateMapName(15) As String
    Public Arr_Md4vesm_StateMapLatAtTop(15) As String
    Public Arr_Md4vesm_StateMapLatAtBot(15) As String
    Public Arr_Md4vesm_StateMapLongAtLeft(15) As String
    Public Arr_Md4vesm_StateMapLongAtRight(15) As String
    Public Arr_Md4vesm_StateMapYpixAtTop(15) As String
    Public Arr_Md4vesm_StateMapYpixAtBot(15) As String
    Public Arr_Md4vesm_StateMapXpixAtLeft(15) As String
    Public Arr_Md4vesm_StateMapXpixAtRight(15) As String
    Public Arr_Svct_DxccPrefix(500) As String
    Public Arr_Svct_Country(500) As String
    Public Arr_Svct_Continent(500) As String
    Public Arr_Svct_ArrlCountryNumber(500) As String
    Public Arr_Svct_LotwCountryName(500) As String
    Public Arr_Svct_ItuZone(500) As String
    Public Arr_Svct_CqWazZone(500) As String
    Public Arr_Svct_TimeDiffItToGmt(500) As String
    Public Arr_Svct_Latitude(500) As String
    Public Arr_Svct_Longitude(500) As String
    Public Arr_Svct_ThirdPartyYn(500) As String
    Public Arr_Svct_NumHams(500) As String
    Public Arr_Svct_GovernedBy(500) As String
    Public Arr_Svct_Capital(500) As String
    Public Arr_Svst_StateCode(100) As String
    Public Arr_Svst_StateName(100) As String
    Public Arr_Svst_Capital(100) As String
    Public Arr_Svst_Country(100) As String
    Public Arr_Svst_Continent(100) As String
    Public Arr_Svst_DxccPrefix(100) As String
    Public Arr_Svst_ItuZone(100) As String
    Public Arr_Svst_CqWazZone(100) As String
    Public Arr_Svst_TimeDiffItToGmt(100) As String
    Public Arr_Svst_Latitude(100) As String
    Public Arr_Svst_Longitude(100) As String
    Public Arr_Svst_NumHams(100) As String
    ''' <summary>
    ''' These ZIP-keyed arrays are large: 45001 slots each here, and 1,000,000 each for the four
    ''' declared just below. All are allocated when the module is first touched, so even while empty
    ''' they reserve one reference-sized slot per element, about 8 MB per million-slot array in a
    ''' 64-bit process.
    ''' </summary>
    Public Arr_Uzct_ZipCode(45000) As String
    Public Arr_Uzct_County(45000) As String
    Public Arr_Uzct_StateCode(45000) As String
    Public Arr_Uzct_Latitude(45000) As String
    Public Arr_Uzct_Longitude(45000) As String
    Public Arr_Vzct_ZipCode(999999) As String
    Public Arr_Vzct_StateCode(999999) As String
    Public Arr_Vzct_Latitude(999999) As String
    Public Arr_Vzct_Longitude(999999) As String
    Public ArrArrlSectionsWorked(100) As String ' 00 = don't use
    Public ArrBands(20) As String
    Public ArrBandsLong(20) As String
    Public ArrBandCharts(20) As String
    Public ArrContinentsWorked(500) As String
    Public ArrCountiesWorked(3500) As String
    Public ArrCountriesWorked(500) As String
    ''' <summary>
    ''' Integer tallies, unlike most of the neighbouring String arrays, so unset slots read as 0
    ''' rather than Nothing.
    ''' </summary>
    Public ArrCqWazZonesWorked(120) As Integer
    Public ArrGridsWorked(1000) As String
    Public ArrIslandsWorked(500) As String
    Public ArrItuZonesWorked(120) As Integer
    ''' <summary>
    ''' BuildSunsAltAndTransitTables sets indices 0 to 11 only; index 12 is never written there and
    ''' stays 0.
    ''' </summary>
    Public ArrJulDayTable(12) As Integer
    Public ArrMmListBoxColNames(22) As String ' seq file is 1 thru 22
    Public ArrMmListBoxColMaxWids(22) As String ' seq file is 1 thru 22
    Public ArrMmListBoxDbFlds(22) As String ' seq file is 1 thru 22
    Public ArrMmUsMapSt(51) As String ' State
    Public ArrMmUsMapXpix(51) As Integer ' xpix coordinate
    Public ArrMmUsMapYpix(51) As Integer ' ypix coordinate
    Public ArrMmDxMapLongLeft(500) As String
    Public ArrMmDxMapLongRight(500) As String
    Public ArrMmDxMapLatCenter(500) As Single
    Public ArrMmDxMapLongCenter(500) As Single
    Public ArrMsContMapDxccCentPtY(500) As Single
    Public ArrMsContMapDxccCentPtX(500) As Single
    Public ArrMsWorldMapXpix(500) As Single
    Public ArrMsWorldMapYpix(500) As Single
    Public ArrModes(40) As String
    Public ArrPrefixesWorked(2500) As String
    Public ArrQslCardsToPrint(1000) As String
    Public ArrQslCardLines(11) As String
    Public ArrRigContValues(9) As String
    ''' <summary>
    ''' BuildSunsAltAndTransitTables fills indices 0 to 364 of both sun tables. Slot 365 is never
    ''' written there, so it reads 0 here and Nothing in the transit table below.
    ''' </summary>
    Public ArrSunsAltTable(365) As Integer
    Public ArrSunsTransitTable(365) As String
    Public ArrStatesWorked(60) As String
    Public ArrVeProvsWorked(15) As String
    Public DispNoButtonInMesBox As Boolean = False
    Public DispYesButtonInMesBox As Boolean = False
    Public FdArrOfFdBands(15) As String
    Public FdArrOfFdBandsLong(15) As String
    Public FdArrOfFdBandCharts(15) As String
    Public FdArrOfFdModes(5) As String
    Public FdArrUsWorkedSections(120) As String ' 0 = don't use
    Public FdArrVeWorkedSections(50) As String ' 0 = don't use
    Public FdArrDxWorkedPrefixes(500) As String
    ''' <summary>
    ''' Two-dimensional: 501 rows by 5 columns. The dup-sheet array below is 20001 rows by 4
    ''' columns, roughly 80,000 string slots.
    ''' </summary>
    Public FdPsArrGotaOps(500, 4) As String
    Public FdPsArrDupSheetCalls(20000, 3) As String ' CALL|DFySfy
    Public FdPsArrNatPowQsos(5, 3) As String ' 0 thru 5 where 1 thru 5 are reserved
    Public FdPsArrQsosByBandMode(15, 4) As String ' 0 thru 15 where 1 thru 15 are reserved
    Public FdPsArrSatQsos(3) As String
    Public FirstTimeFormFdLoaded As Boolean = True
    Public FirstTimeFormFdPsLoaded As Boolean = True
    Public MessageBoxText As String = ""
    Public MmUsMapOriginalHeight As Integer = 126
    Public MmUsMapOriginalWidth As Integer = 226
    Public FdVeMapOriginalHeight As Integer = 126
    Public FdVeMapOriginalWidth As Integer = 204
    Public MmWorldMapOriginalHeight As Integer = 126
    Public MmWorldMapOriginalWidth As Integer = 215
    Public MsWorldMapOriginalHeight As Integer = 440
    Public MsWorldMapOriginalWidth As Integer = 631
    Public NumMmListBoxCols As Integer = 0
    Public PathToBmaDb As String = ""
    Public PathToQrzDb As String = ""
    Public PathToRacDb As String = ""
    Public QsoFreq As String = ""
    Public RacQrzBmaIsPrimary As String = ""
    ''' <summary>
    ''' The SerialPort is constructed at module initialization but not opened here. Its PortName and
    ''' line settings start at the .NET defaults until some caller changes them, and PortName cannot
    ''' be changed while the port is open.
    ''' </summary>
    Public RcCommPort As SerialPort = New SerialPort
    Public RigOffReEnableBandMode As Boolean = False
    Public TitleBarCaption As String = ""
    Public TorrerexCall As String = "TORREREX"
    Public LogVerNum As String = ""
    Public BmaDbFieldArray(30) As String
    Public QrzDbFieldArray(50) As String
    Public RacDbFieldArray(30) As String

    '-----------------------------------------------------------------------------------------------
    '   ..  Variables that will be intialized in Sub-Load-Defaults-From-LogDef

    '-----------------------------------------------------------------------------------------------
    '   ..  Public SQL statements

    Public SqlStmtLogFields As String =
       "(LogRecKeyYmdHmNnnn, UtcQsoDateYmd, UtcQsoTimeHm, LocalQsoDateYmd, " &
       "LocalQsoTimeHm, HisCall, VanityCallYn, SpecEventStYn, DxPedYn, " &
       "LastName, FirstName, Age, DateLicensed, DateLicExpires, " &
       "StreetHomeLoc, CityHomeLoc, StateCodeHomeLoc, ZipHomeLoc, " &
       "CountyHomeLoc, CountryHomeLoc, " &
       "PhoneHomeLoc, EmailHomeLoc, Website, " &
       "CityXmtrLoc, StateCodeXmtrLoc, CountyXmtrLoc, ArrlSectCodeXmtrLoc, " &
       "CountryXmtrLoc, ThirdPartyYn, CapitalXmtrLoc, NumberOfHamsXmtrLoc, " &
       "DxccPrefixXmtrLoc, ContinentXmtrLoc, ItuZoneXmtrLoc, CqWazZoneXmtrLoc, " &
       "GridXmtrLoc, TimeDiffHimToUtcXmtrLoc, TimeDiffHimToMeXmtrLoc, " &
       "LatitudeXmtrLoc, LongitudeXmtrLoc, " &
       "IotaCodeXmtrLoc, SotaCodeXmtrLoc, " &
       "BearingXmtrLoc, DistanceXmtrLoc, WpxPrefixXmtrLoc, " &
       "TenTenNumber, FistNumber, QcwaNumber, HisClass, " &
       "PrevCall, TypeStation, ClubTrustee, QslManager, " &
       "QrpYn, YlYn, mobileYn, " &
       "EchoLinkYn, IrlpYn, " &
       "SatelliteYn, SatelliteName, " &
       "HowContact, QsoBand, QsoFreq, QsoMode, " &
       "ReptHis2me, ReptMe2him, QslSentYn, DateQslSentYmd, " &
       "QslRcvdYn, QsoConfRequestedYn, QslViaBurYn, QslViaDirYn, " &
       "QslViaLotwYn, QslViaEqslYn, QsoConfirmedYn, " &
       "MyLocation, MyLatitude, MyLongitude, MyTimeDiffMeToUtc, " &
       "MyRig, MyXmtrPower, MyXmtrQrpYn, MyAntenna, " &
       "LogNameShortForm, ContestField, " &
       "FdHisClass, FdHisSect, " &
       "FdMyClass, FdMySect, FdMyReptToHim, FdGotaOp, " &
       "FdSat, FdNatPow, FdBand, FdFreq, FdMode, Notes) "

    ''' <summary>
    ''' Column list of 32 names in parentheses with a trailing space. Any VALUES list or parameter
    ''' set paired with it has to supply 32 items in this exact order, so adding a column here means
    ''' matching it there too. The log-record list above follows the same pattern.
    ''' </summary>
    Public SqlStmtLogDefFields As String =
       "(LogVerNum, MyCall, " &
       "DefBand, DefMode, DefMyTimeDiffMeToUtc, " &
       "DefMyLocation, DefMyLatitude, DefMyLongitude, " &
       "DefMyRig, DefMyAntenna, DefMyXmtrPower, DefMyXmtrQrpYn, " &
       "FdDefMyClass, FdDefMySect, FdDefMyReptToHim, " &
       "FdDefGotaOp, FdDefSat, FdDefNatPow, FdDefBand, FdDefMode, " &
       "LogDefMmListBoxColNames, LogDefMmListBoxColMaxWids, " &
       "LogDefMmListBoxDbFlds, LogDefDateFmt, LogDefMmLeftBlowupImage, " &
       "LogDefMmRightBlowupImage, LogDefMmTotsByBand, LogDefMmTotsByWorC, " &
       "LogDefMmSpotFilter, LogDefQslCardFields, LogDefContestFields, " &
       "LogDefRigContFields) "

    '-----------------------------------------------------------------------------------------------
    '   ..  Public variables used by multiple modules - Accumulated from DB fields and referenced
    '       Many are ComboBox or TextBox fields in LogPrompts or MasterMenu

    Public Sub AaNotes()

    End Sub


    '-----------------------------------------------------------------------------------------------
    '   ..  Minor, useful subroutines - intensely tested and documented 
    '-----------------------------------------------------------------------------------------------
    '   ..  Add colon to User-Entered Time

    Public Sub AddColonToEnteredTime(ByRef Ti As String)

        ' Ti is rewritten in place. A 4-character entry without a colon gets one inserted after
        ' the second character. A 5-character entry with a colon at index 2 is left alone.
        ' Anything else becomes the literal "Error", which callers must test for.
        Try

            '   ..  Receive time as hhmm (2357) or hh:mm (23:57)
            '       Return time as hh:mm
            '       Return "Error" if error

            Dim Lngth As Integer
            Dim OutpStr As String = ""

            '   ..  Format to "hh:mm", which is 5 long -- e.g., 23:57
            Lngth = Ti.Length
            ' Empty branch on purpose: an already formatted value such as "23:57" passes through
            ' unchanged. Only the length and colon position are tested, so digits and hour or
            ' minute ranges are not checked here.
            If Lngth = 5 AndAlso Ti.Substring(2, 1) = ":" Then
            ElseIf Lngth = 4 And Ti.IndexOf(":") < 0 Then ' 4 long and no colon(s)
                ' Example: "2357" becomes "23" & ":" & "57" = "23:57". A 4-character value such as
                ' "2:57" contains a colon and so falls to the Error branch instead.
                OutpStr = Ti.Substring(0, 2) & ":" & Ti.Substring(2, 2)
                Ti = OutpStr
            Else
                ' Covers empty input, 3 or 6+ characters, and 5 characters with the colon
                ' elsewhere, e.g. "235:7".
                Ti = "Error"
            End If

        Catch ex As Exception
            ' A Nothing argument ends up here, because Ti.Length throws before any branch runs.
            ' The message naming this routine is placed in the shared MessageBoxText before
            ' CommonErrorAbortRoutine is called.
            Dim ErrMsg As String = ex.Message.ToString
            MessageBoxText = "ModSubs  ..  Add-Colon-To-Entered-Time" & vbCrLf & vbCrLf &
            ErrMsg
            CommonErrorAbortRoutine()
            Exit Sub
        End Try

    End Sub

    '-----------------------------------------------------------------------------------------------
    '   ..  Add slashes to User-Entered Date

    Public Sub AddSlashesToEnteredDate(ByRef Dt As String, Df As String)

        ' Df must match one of six format strings exactly, ignoring case under Option Compare
        ' Text, or the result is "Error". For each format, a fully separated entry of the right
        ' length is accepted as typed, and a digits-only entry of the compact length gets
        ' separators inserted. Every other length becomes "Error".
        Try

            '   ..  Receive Date-String, return date as 11-13-2010 / 11-13-10 / 11/13/2010 / 11/13/10
            '       Return "Error" if error

            Dim OutpStr As String = ""

            '   ..  Format to yyyy-mm-dd
            If Df = "yyyy-mm-dd" Then
                ' On a full-length entry only the separator positions are tested; the characters
                ' between them are not, so "2010-1x-13" is kept as typed.
                If Dt.Length = 10 Then
                    If Dt.Substring(4, 1) = "-" _
                    And Dt.Substring(7, 1) = "-" Then
                        '   .. This is ok, leave it as entered
                        Exit Sub
                    Else
                        GoTo LaelError
                    End If
                ElseIf Dt.Length = 8 Then
                    ' Example: "20101113" becomes "2010-11-13". Digits are split at fixed offsets
                    ' 4 and 6 without any reordering.
                    OutpStr = Dt.Substring(0, 4) & "-" & Dt.Substring(4, 2) _
                              & "-" & Dt.Substring(6, 2)
                Else
                    GoTo LaelError
                End If
                Dt = OutpStr

                '   ..  Format to yy-mm-dd
            ElseIf Df = "yy-mm-dd" Then
                ' Two-digit-year variant: 8 characters with dashes at indices 2 and 5 pass
                ' unchanged. 6 characters are split 2-2-2, so "101113" gives "10-11-13".
                If Dt.Length = 8 Then
                    If Dt.Substring(2, 1) = "-" _
                    And Dt.Substring(5, 1) = "-" Then
                        '   .. this is ok, leave it as entered
                        Exit Sub
                    Else
                        GoTo LaelError
                    End If
                ElseIf Dt.Length = 6 Then
                    OutpStr = Dt.Substring(0, 2) & "-" & Dt.Substring(2, 2) _
                              & "-" & Dt.Substring(4, 2)
                Else
                    GoTo LaelError
                End If
                Dt = OutpStr

                '   ..  Format to mm/dd/yyyy
            ElseIf Df = "mm/dd/yyyy" Then
                ' The mm/dd/yyyy and dd/mm/yyyy branches apply identical position tests. Which
                ' part is month and which is day depends only on how the user typed it, since
                ' nothing is swapped or range-checked.
                If Dt.Length = 10 Then
                    If Dt.Substring(2, 1) = "/" _
                    And Dt.Substring(5, 1) = "/" Then
                        '   .. This is ok, leave it as entered
                        Exit Sub
                    Else
                        GoTo LaelError
                    End If
                ElseIf Dt.Length = 8 Then
                    ' Example: "11132010" becomes "11/13/2010"; the last four characters are taken
                    ' as the year.
                    OutpStr = Dt.Substring(0, 2) & "/" & Dt.Substring(2, 2) _
                              & "/" & Dt.Substring(4, 4)
                Else
                    GoTo LaelError
                End If
                Dt = OutpStr

                '   ..  Format to mm/dd/yy
            ElseIf Df = "mm/dd/yy" Then
                If Dt.Length = 8 Then
                    If Dt.Substring(2, 1) = "/" _
                    And Dt.Substring(5, 1) = "/" Then
                        '   .. this is ok, leave it as entered
                        Exit Sub
                    Else
                        GoTo LaelError
                    End If
                ElseIf Dt.Length = 6 Then
                    ' Example: "111310" becomes "11/13/10".
                    OutpStr = Dt.Substring(0, 2) & "/" & Dt.Substring(2, 2) _
                              & "/" & Dt.Substring(4, 2)
                Else
                    GoTo LaelError
                End If
                Dt = OutpStr

                '   ..  Format to dd/mm/yyyy
            ElseIf Df = "dd/mm/yyyy" Then
                If Dt.Length = 10 Then
                    If Dt.Substring(2, 1) = "/" _
                    And Dt.Substring(5, 1) = "/" Then
                        '   .. This is ok, leave it as entered
                        Exit Sub
                    Else
                        GoTo LaelError
                    End If
                ElseIf Dt.Length = 8 Then
                    ' Same split as mm/dd/yyyy: "13112010" gives "13/11/2010".
                    OutpStr = Dt.Substring(0, 2) & "/" & Dt.Substring(2, 2) _
                              & "/" & Dt.Substring(4, 4)
                Else
                    GoTo LaelError
                End If
                Dt = OutpStr

                '   ..  Format to dd/mm/yy
            ElseIf Df = "dd/mm/yy" Then
                If Dt.Length = 8 Then
                    If Dt.Substring(2, 1) = "/" _
                    And Dt.Substring(5, 1) = "/" Then
                        '   .. this is ok, leave it as entered
                        Exit Sub
                    Else
                        GoTo LaelError
                    End If
                ElseIf Dt.Length = 6 Then
                    OutpStr = Dt.Substring(0, 2) & "/" & Dt.Substring(2, 2) _
                              & "/" & Dt.Substring(4, 2)
                Else
                    GoTo LaelError
                End If
                Dt = OutpStr
            Else
                ' Any other Df value gives "Error" whatever Dt holds, and Dt's length is never
                ' examined.
                GoTo LaelError
            End If
            Exit Sub ' saves another Goto if Ok - Next statement is a Goto - Must be there

LaelError:
            ' Reached only by GoTo from the branches above. An accepted or converted entry leaves
            ' by Exit Sub before this point.
            Dt = "Error"

        Catch ex As Exception
            ' A Nothing Dt throws at its first Length test and lands here. The exception is when
            ' Df matches no format: then Dt is simply set to "Error".
            Dim ErrMsg As String = ex.Message.ToString
            MessageBoxText = "ModSubs  ..  Add-Slashes-To-Entered-Date" & vbCrLf & vbCrLf &
            ErrMsg
            CommonErrorAbortRoutine()
            Exit Sub
        End Try

    End Sub


    '-----------------------------------------------------------------------------------------------
    '   ..  Build Suns-Alt-And-Transit-Tables - This called only once at startup

    Public Sub BuildSunsAltAndTransitTables()

        ' Fills three tables from constants embedded in the code: month-start day numbers, then
        ' 365 signed altitude values, then 365 "hh:mm" transit times, each indexed by days since
        ' January 1st (0 = Jan 1). Every entry is checked before it is stored. The first bad entry
        ' jumps to LaelExitLoop, which sits after both loops, so a bad altitude entry leaves the
        ' whole transit table unfilled and no message is shown.
        Try

            '   ..  Each day, the declination of the Sun changes.
            '       The Sun's altitude, at a given time, exists for 365 days.
            '       And the Sun's transit (overhead), at a given time, exists for 365 days.

            '   ..  Establish the Julian-Day-Numbers by the 1st of each month
            '       Allow JulDayTable( 0 ) to be pegged to Jan 1st
            ArrJulDayTable( 0 ) = 1
            ' Values are day-of-year numbers for the first of each month in a 365-day year: Feb 1
            ' is 31 + 1 = 32 and Mar 1 is 31 + 28 + 1 = 60. None of these tables has a slot for a
            ' leap day.
            ArrJulDayTable( 1 ) = 32 + 0
            ArrJulDayTable( 2 ) = 60 + 0
            ArrJulDayTable( 3 ) = 91
            ArrJulDayTable( 4 ) = 121
            ArrJulDayTable( 5 ) = 152
            ArrJulDayTable( 6 ) = 182
            ArrJulDayTable( 7 ) = 213
            ArrJulDayTable( 8 ) = 244
            ArrJulDayTable( 9 ) = 274
            ArrJulDayTable( 10 ) = 305
            ArrJulDayTable( 11 ) = 335

            '   ..  Build the ArrSunsAltTable, which shows the altitude of the SUN
            '       for each Days-Since-Jan-1st
            '       The table holds the Sun's altitude at noon (Earth time).

            '   ..  Define-And-Initialize StrVar, which holds the table, as a String
            '       of signed 2 digit values, each 3 characters long
            Dim I0 As Integer
            Dim DayIx As Integer
            Dim WrkInt As Integer
            Dim LatOrTimeStr As String
            Dim MinInt As Integer

            ' Each entry is exactly three characters, a sign followed by two digits, so day N
            ' starts at character 3 * N. Inserting or dropping a single character shifts every
            ' later day.
            Dim WrkStrVar1 As String = "-67-67-67-67-67-67-68-68-68-68-68-68-69-69-69-69-69-69-70-70-70-70-71-71-71-71-72-72-72-72-73"
            WrkStrVar1 &= "-73-73-73-74-74-74-75-75-75-76-76-76-77-77-77-78-78-78-79-79-79-80-80-81-81-81-82-82"
            WrkStrVar1 &= "-82-83-83-84-84-84-85-85-85-86-86-87-87-87-88-88-89-89-89-90+90+89+89+89+88+88+87+87+87+86+86"
            WrkStrVar1 &= "+85+85+85+84+84+84+83+83+82+82+82+81+81+81+80+80+80+79+79+79+78+78+78+77+77+77+76+76+76+75"
            WrkStrVar1 &= "+75+75+74+74+74+73+73+73+73+72+72+72+72+71+71+71+71+70+70+70+70+70+69+69+69+69+69+69+68+68+68"
            WrkStrVar1 &= "+68+68+68+68+67+67+67+67+67+67+67+67+67+67+67+67+67+67+67+67+67+67+67+67+67+67+67+67+67+67"
            WrkStrVar1 &= "+67+67+67+67+67+67+67+68+68+68+68+68+68+68+68+69+69+69+69+69+70+70+70+70+70+71+71+71+71+71+72"
            WrkStrVar1 &= "+72+72+72+73+73+73+74+74+74+74+75+75+75+76+76+76+77+77+77+78+78+78+79+79+79+80+80+80+81+81+81"
            WrkStrVar1 &= "+82+82+82+83+83+84+84+84+85+85+85+86+86+87+87+87+88+88+88+89+89+90-90-90-89-89-88-88-88-87"
            WrkStrVar1 &= "-87-86-86-86-85-85-85-84-84-83-83-83-82-82-82-81-81-80-80-80-79-79-79-78-78-78-77-77-77-76-76"
            WrkStrVar1 &= "-76-75-75-75-74-74-74-73-73-73-73-72-72-72-72-71-71-71-71-70-70-70-70-69-69-69-69-69-69-68"
            WrkStrVar1 &= "-68-68-68-68-68-68-67-67-67-67-67-67-67-67-67-67-67-67-67-67-67-67-67-67-67-67-67-67-67-67-67"

            Dim WrkStrVar2 As String
            ' Worked example: DayIx 2 gives I0 = 6. The substring at 6 is "-67", CInt turns it
            ' into -67, and that is stored for January 3rd.
            For DayIx = 0 To 364 Step 1
                '   ..  Build the Program Suns-Alt-Table (Ixed by Days-Since-Jan-1st)
                '       Get the 3-digit value of the Suns-Altitude - validate it - move it
                I0 = 3 * DayIx
                ' A leading character other than + or - means the string and the index are out of
                ' step. Filling stops here, and later days stay 0.
                If WrkStrVar1.Substring( I0 , 1 ) = "+" _
               Or WrkStrVar1.Substring(I0, 1) = "-" Then
                    If I0 + 2 <= WrkStrVar1.Length Then
                        WrkStrVar2 = WrkStrVar1.Substring( I0 , 3 )
                        WrkInt = CInt( WrkStrVar2 )
                        ' Only magnitudes 67 through 90 are accepted. The sign is stored as part
                        ' of the value, so +90 and -90 are distinct entries.
                        If Math.Abs( WrkInt ) >= 67 _
                       And Math.Abs(WrkInt) <= 90 Then
                            ArrSunsAltTable(DayIx) = WrkInt
                        Else
                            GoTo LaelExitLoop ' subscript out of range
                        End If
                    Else
                        GoTo LaelExitLoop ' subscript out of range
                    End If
                Else
                    GoTo LaelExitLoop ' error: found something other than "+" or "-"
                End If
            Next
            '-------------------------------------------------------------------------------------

            '   ..  Build the ArrSunsTransitTable - This array shows when the sun is directly
            '       overheard, Earth time, for each day of the year.

            '   ..  Define-And-Initialize StrVar, which holds the table, as a String
            Dim WrkStrVar4 As String = "~12:03~12:04~12:04~12:05~12:05~12:06~12:06~12:07~12:07~12:07~12:08~12:08~12:09~12:09~12:09~12:10~12:10~12:10~12:11~12:11~12:11~12:12~12:12~12:12~12:12~12:12~12:13~12:13~12:13~12:13~12:13"
            ' Transit entries are six characters each, a ~ marker followed by hh:mm, so day N
            ' starts at character 6 * N.
            WrkStrVar4 &= "~12:14~12:14~12:14~12:14~12:14~12:14~12:14~12:14~12:14~12:14~12:14~12:14~12:14~12:14~12:14~12:14~12:14~12:14~12:14~12:14~12:14~12:14~12:13~12:13~12:13~12:13~12:13~12:13"
            WrkStrVar4 &= "~12:12~12:12~12:12~12:12~12:12~12:11~12:11~12:11~12:11~12:10~12:10~12:10~12:10~12:09~12:09~12:09~12:08~12:08~12:08~12:08~12:07~12:07~12:07~12:06~12:06~12:06~12:05~12:05~12:05~12:05~12:04"
            WrkStrVar4 &= "~12:04~12:04~12:03~12:03~12:03~12:03~12:02~12:02~12:02~12:01~12:01~12:01~12:01~12:00~12:00~12:00~12:00~11:59~11:59~11:59~11:59~11:59~11:58~11:58~11:58~11:58~11:58~11:58~11:57~11:57"
            WrkStrVar4 &= "~11:57~11:57~11:57~11:57~11:57~11:57~11:57~11:57~11:56~11:56~11:56~11:56~11:56~11:56~11:56~11:56~11:56~11:56~11:56~11:57~11:57~11:57~11:57~11:57~11:57~11:57~11:57~11:57~11:57~11:57~11:58"
            WrkStrVar4 &= "~11:58~11:58~11:58~11:58~11:58~11:59~11:59~11:59~11:59~11:59~12:00~12:00~12:00~12:00~12:00~12:01~12:01~12:01~12:01~12:01~12:02~12:02~12:02~12:02~12:03~12:03~12:03~12:03~12:03~12:04"
            WrkStrVar4 &= "~12:04~12:04~12:04~12:04~12:05~12:05~12:05~12:05~12:05~12:05~12:05~12:06~12:06~12:06~12:06~12:06~12:06~12:06~12:06~12:06~12:06~12:06~12:06~12:07~12:07~12:07~12:07~12:07~12:06~12:06~12:06"
            WrkStrVar4 &= "~12:06~12:06~12:06~12:06~12:06~12:06~12:06~12:06~12:06~12:05~12:05~12:05~12:05~12:05~12:05~12:04~12:04~12:04~12:04~12:03~12:03~12:03~12:03~12:02~12:02~12:02~12:02~12:01~12:01~12:01~12:00"
            WrkStrVar4 &= "~12:00~12:00~11:59~11:59~11:59~11:58~11:58~11:58~11:57~11:57~11:57~11:56~11:56~11:56~11:55~11:55~11:55~11:54~11:54~11:54~11:53~11:53~11:52~11:52~11:52~11:51~11:51~11:51~11:50~11:50"
            WrkStrVar4 &= "~11:50~11:49~11:49~11:49~11:49~11:48~11:48~11:48~11:47~11:47~11:47~11:47~11:46~11:46~11:46~11:46~11:45~11:45~11:45~11:45~11:45~11:45~11:44~11:44~11:44~11:44~11:44~11:44~11:44~11:44~11:44"
            WrkStrVar4 &= "~11:44~11:44~11:44~11:44~11:44~11:44~11:44~11:44~11:44~11:44~11:44~11:44~11:44~11:44~11:45~11:45~11:45~11:45~11:45~11:46~11:46~11:46~11:46~11:47~11:47~11:47~11:48~11:48~11:48~11:49"
            WrkStrVar4 &= "~11:49~11:49~11:50~11:50~11:50~11:51~11:51~11:52~11:52~11:53~11:53~11:54~11:54~11:55~11:55~11:55~11:56~11:56~11:57~11:57~11:58~11:58~11:59~11:59~12:00~12:00~12:01~12:01~12:02~12:02~12:03"

            '       Get 5-digit char string and move it to Tran-Table
            For DayIx = 0 To 364 Step 1
                ' Example: DayIx 1 gives I0 = 6. The slice is "~12:04", and "12:04" is stored for
                ' January 2nd.
                I0 = 6 * DayIx
                If I0 + 5 <= WrkStrVar4.Length Then
                    ' The ~ at the start and the colon three characters later both have to line
                    ' up. Either mismatch ends the loop, leaving this day and all later days as
                    ' Nothing.
                    If WrkStrVar4.Substring( I0 , 1 ) = "~" Then
                        ' do nothing
                    Else
                        GoTo LaelExitLoop ' subscript out of range
                    End If
                    If WrkStrVar4.Substring(I0 + 3, 1) = ":" Then
                        ' do nothing
                    Else
                        GoTo LaelExitLoop
                    End If
                    LatOrTimeStr = WrkStrVar4.Substring( I0 + 1 , 5 )
                    ' Option Compare Text does not change Like's # wildcard, so "##:##" still
                    ' demands digit, digit, colon, digit, digit.
                    If LatOrTimeStr Like "##:##" Then ' do nothing
                    Else
                        GoTo LaelExitLoop ' subscript out of range
                    End If
                    ' Hours outside 11 to 12 also stop the loop, as do minutes outside 0 to 59
                    ' below. The stored value is the original five-character slice, not a rebuilt
                    ' string.
                    WrkInt = CInt(LatOrTimeStr.Substring( 0 , 2 ))
                    If WrkInt >= 11 And WrkInt <= 12 Then ' do nothing
                    Else
                        GoTo LaelExitLoop
                    End If
                    MinInt = CInt(LatOrTimeStr.Substring(3))
                    If MinInt >= 0 And MinInt <= 59 Then ' do nothing
                    Else
                        GoTo LaelExitLoop
                    End If
                    ArrSunsTransitTable(DayIx) = LatOrTimeStr
                Else
                    GoTo LaelExitLoop ' subscript out of range
                End If
            Next

' Common exit for both loops: days already stored keep their values, and the rest keep their
' defaults, with no message or flag set.
LaelExitLoop:


        Catch ex As Exception
            ' CInt or Substring exceptions land here. MessageBoxText names this routine before
            ' CommonErrorAbortRoutine runs.
            Dim ErrMsg As String = ex.Message.ToString
            MessageBoxText = "ModSubs  ..  Build-Suns-Alt-And-Transit-Tables" & vbCrLf & vbCrLf &
      ErrMsg
            CommonErrorAbortRoutine()
            Exit Sub
        End Try

    End Sub

End Module
