' Converts a version 3.2 Jet (.mdb) ham log into the 4.1 layout, and finds which version a log
' file carries. Convert3p2LogTo4p1Log first copies the old LogDefaultsTable row into shared
' default variables and writes them to the new file. It then walks HamLogTable record by record,
' normalising values, looking up the country in a second database and splitting the old contest
' text with DecodeAdiField, before Add3p2logRecTo4p1LogDb inserts each record.
' FindVerNumOfLogToOpen returns "old-log" when a log has no usable LogDefaultsTable or no
' LogVerNum column, and otherwise returns the stored LogVerNum. Results travel through
' project-wide variables such as OkYn, LogsVerNo, NumRecsConverted and FormMmLogToLoad rather than
' return values, and each catch block hands its message to CommonErrorAbortRoutine through
' MessageBoxText.
Option Compare Text

Imports System.IO
Imports System.Data.OleDb
Imports System.Data

''' <summary>
''' Under Option Compare Text, the VB =, &lt;&gt; and Select Case tests below ignore case, so
''' "PHONE-SSB" matches "phone-ssb". The .NET calls IndexOf, StartsWith and Replace are not affected
''' by this setting.
''' </summary>
Module ModConv

    '=================================================================================
    Private Sub Add3p2logRecTo4p1LogDb(ByVal NewLogName As String)
        'copy the current "HamLogTable" record in the openned 3.2 log, to the openned 4.1 "NewLogName" log
        Dim SqlStmt As String
        ' A fresh connection to the new log is opened and closed for every record inserted, so a
        ' 5000-record log opens the target file 5000 times.
        Dim LogFileConnectionString As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & NewLogName
        Dim LogConnection As OleDbConnection = New OleDbConnection(LogFileConnectionString)
        LogConnection.Open()

        ' This must run before the INSERT is built, because the statement text and its parameter
        ' values come from SqlStmtLogFields, SqlStmtLogFieldValues and SqlStmtLogFieldParams after
        ' this call.
        Call CreateAddRecValStrForSqlStmt("HamLogTable")

        ' The column list and the placeholder list are joined straight after the table name, so
        ' the two strings must already carry their own parentheses and the VALUES keyword.
        SqlStmt = "INSERT INTO HamLogTable " & SqlStmtLogFields & SqlStmtLogFieldValues
        Dim LogFileCmd As OleDbCommand = New OleDbCommand(SqlStmt, LogConnection)
        ' OleDb binds "?" parameters by position, not by name, so the order of
        ' SqlStmtLogFieldParams must match the order of the placeholders. A Nothing entry is sent
        ' as an empty string rather than as DBNull.
        For Each V As String In SqlStmtLogFieldParams : LogFileCmd.Parameters.AddWithValue("?", If(V, "")) : Next
        LogFileCmd.ExecuteNonQuery()
        ' The counter is reset by Convert3p2LogTo4p1Log before its loop, and it drives the
        ' progress messages shown every 1000 records.
        NumRecsConverted += 1

        ' The command and connection are released here on success. If ExecuteNonQuery throws, the
        ' exception passes to the caller's catch block.
        LogFileCmd.Dispose()
        LogConnection.Close()
        LogConnection.Dispose()
    End Sub

    '==========================================================================================
    Public Sub Convert3p2LogTo4p1Log(ByVal LogToConvert As String, ByVal NewLogName As String)
        '  "LogToConvert" has a full name and path ... "G:\ham-radio-2000\hamlog\log-3p2b.mdb"
        '  "NewLogName" has a full name and path ... "G:\ham-radio-2000\hamlog\log-4p1b.mdb"

        Try

            ' DefDataXX is replaced by the array from Split further down, so its declared size of
            ' 11 does not limit how many parts are read. LatYY is reused throughout as a scratch
            ' string for raw values.
            Dim DefDataXX(10), DefDataYY(10) As String
            Dim LatXX, LonXX, LatYY, LonYY As String
            Dim MyStrng1 As String = ""
            Dim MyStrng2 As String = ""
            Dim Loc1 As Integer
            Dim LogFileCountStr As String

            ' OkYn stays "no" unless the whole conversion reaches the end of the Try block, so
            ' callers can test it after an abort.
            OkYn = "no"
            Dim LogFileConnectionString As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & LogToConvert
            Dim LogConnection As OleDbConnection = New OleDbConnection(LogFileConnectionString)
            LogConnection.Open()

            '---------------------------------------------------------------
            ' GET ALL THE VALUES FROM THE OLD LOG FILE'S "LogDefaultsTable"
            '---------------------------------------------------------------

            SqlString = "SELECT * FROM LogDefaultsTable"
            Dim LogFileCmd As OleDbCommand = New OleDbCommand(SqlString, LogConnection)
            Dim LogFileRdr As OleDbDataReader = LogFileCmd.ExecuteReader()

            ' An empty defaults table is treated as a failure: the throw jumps to the catch block,
            ' which leaves OkYn at "no" and writes nothing to the new log.
            FoundDbRecords = False
            If LogFileRdr.HasRows Then FoundDbRecords = True
            If Not FoundDbRecords Then
                Throw New Exception("")
            End If

            ' Every defaults row read overwrites the same shared variables, so if the old table
            ' held several rows, only the last row's values reach the new log.
            While LogFileRdr.Read()

                ' The version is stamped with the current program version, so
                ' FindVerNumOfLogToOpen will report the converted file as the new version rather
                ' than as 3.2.
                LogVerNum = LatestVersionOfTheProgram
                MyCall = LogFileRdr("MyCall").ToString.Trim
                DefBand = LogFileRdr("DefBand").ToString.Trim
                DefMode = LogFileRdr("DefMode").ToString.Trim
                ' The comparison ignores case here, so any capitalisation of "phone-ssb" becomes
                ' "phone".
                If DefMode = "phone-ssb" Then DefMode = "phone"

                LatYY = LogFileRdr("MyTimeDiffMeToUtc").ToString.Trim
                DefMyTimeDiffMeToUtc = CStr(LatYY) ' one or two numbers eg "-7"

                DefMyLocation = LogFileRdr("MyLocation").ToString.Trim
                LatYY = LogFileRdr("MyLatitude").ToString.Trim
                ' The station coordinates get the same conversion, with the same "Lat"/"Long"
                ' selector and 999 argument, as the per-record coordinates further down, so all
                ' stored positions end up in one format.
                Call ModSubs.ConvertLatLongTo4p1Format("Lat", LatYY, 999, DefMyLatitude)
                LatYY = LogFileRdr("MyLongitude").ToString.Trim
                Call ModSubs.ConvertLatLongTo4p1Format("Long", LatYY, 999, DefMyLongitude)
                DefMyRig = LogFileRdr("MyRig").ToString.Trim
                DefMyAntenna = LogFileRdr("MyAntenna").ToString.Trim
                DefMyXmtrPower = LogFileRdr("MyXmtrPower").ToString.Trim
                DefMyXmtrQrpYn = LogFileRdr("MyXmtrQrpYn").ToString.Trim
                LatYY = LogFileRdr("LogDefContestFields").ToString.Trim
                MyStrng1 = ""

                If LatYY = "" Then
                    ' no contest defaults exist yet
                Else
                    ' break up the old format default contest values
                    LatYY = LatYY.Substring(1)
                    ' The first character is dropped before splitting on "~", so the leading "~"
                    ' in the old value does not produce an empty first part.
                    DefDataXX = LatYY.Split(CChar("~"))
                    ' Only a value that splits into exactly seven parts, with "FieldDay" as the
                    ' first part, is read; anything else jumps to L1 and the field-day defaults
                    ' are left as they were.
                    If DefDataXX.Length <> 7 Then GoTo L1
                    If DefDataXX(0) <> "FieldDay" Then GoTo L1

                    '  ~FieldDay~4A~Sep~Night-Owls~CM87du~Pistachio
                    ' 0----------1---2--3------------4-----5
                    '==================================================================
                    If DefDataXX(1).Length > 1 Then FdDefMyClass = DefDataXX(1)
                    ' A part of zero or one character leaves the existing FdDefMyClass or
                    ' FdDefMySect value unchanged instead of blanking it.
                    If DefDataXX(2).Length > 1 Then FdDefMySect = DefDataXX(2)
                    ' The report is class, a space, then section; for example, class "4A" and
                    ' section "Sep" give "4A Sep".
                    FdDefMyReptToHim = FdDefMyClass & " " & FdDefMySect
                    FdDefGotaOp = DefDataXX(3)
                    FdDefSat = "N"
                    FdDefNatPow = "N"

                    LatYY = DefBand
                    ' The bands listed here, and "other", are replaced by "20 m"; any other band
                    ' text, such as "40 m", passes through unchanged.
                    If LatYY = "2200 m" Or LatYY = "630 m" Or LatYY = "60 m" Or
                        LatYY = "30 m" Or LatYY = "17 m" Or LatYY = "12 m" Or LatYY = "other" Then LatYY = "20 m"
                    FdDefBand = LatYY

                    LatYY = DefMode
                    If LatYY = "phone-ssb" Then LatYY = "phone"
                    ' A mode that is not phone, cw or digital becomes "phone"; for example, "rtty"
                    ' becomes "phone", while "CW" passes because the test ignores case.
                    If LatYY <> "phone" And LatYY <> "cw" And LatYY <> "digital" Then LatYY = "phone"
                    FdDefMode = LatYY

                End If
' Malformed contest defaults land here, so the list and display defaults below are still set for
' every row.
L1:

                ' force the same strings into the new defaults database (to be updated a few lines down!)
                LogDefContestFields = ""  ' remove filed-day and send nothing else for other contests
                ' Column names, column widths and database fields are three "~"-led lists with ten
                ' entries each, in matching order: the first entry of each list is the record key,
                ' with width 0. Keep the three lists in step when adding or removing a column.
                LogDefMmListBoxColNames = "~key~call~date-utc~time-utc~Fname~city-xmtr~st-xmtr~country-xmtr~band~mode"
                LogDefMmListBoxColMaxWids = "~0~180~130~140~160~185~140~175~90~100"
                LogDefMmListBoxDbFlds = "~LogRecKeyYmdHmNnnn~HisCall~UtcQsoDateYmd~UtcQsoTimeHm~FirstName~CityXmtrLoc~StateCodeXmtrLoc~CountryXmtrLoc~QsoBand~QsoMode"

                ' leave the logs original date format unchanged
                LogDefDateFmt = LogFileRdr("LogDefDateFmt").ToString.Trim

                '================================================================================
                ' ===> set the left and right blow-up-pictures to 'Clear' !!!
                LogDefMmLeftBlowupImage = "Clear"
                LogDefMmRightBlowupImage = "Clear"
                '================================================================================

                LogDefMmTotsByBand = LogFileRdr("LogDefMmTotsByBand").ToString.Trim
                LogDefMmTotsByWorC = LogFileRdr("LogDefMmTotsByWorC").ToString.Trim
                ' The spot filter is forced to "A" for every converted log, whatever the old value
                ' was.
                LogDefMmSpotFilter = "A"
                MyStrng1 = LogFileRdr("LogDefQslCardFields").ToString.Trim
                ' Values longer than 248 characters are cut to 248 and then trimmed, so the stored
                ' result can be shorter than 248 if the cut leaves trailing spaces.
                If MyStrng1.Length > 248 Then MyStrng1 = MyStrng1.Substring(0, 248).Trim
                LogDefQslCardFields = MyStrng1
                MyStrng1 = LogFileRdr("LogDefRigContFields").ToString.Trim
                If MyStrng1.Length > 248 Then MyStrng1 = MyStrng1.Substring(0, 248).Trim
                LogDefRigContFields = MyStrng1

            End While

            ' The old log is closed before the defaults are written, so only the new file is open
            ' during the update.
            If Not LogFileRdr.IsClosed Then LogFileRdr.Close()
            LogConnection.Close()
            LogConnection.Dispose()

            '================================================================================
            ' NOW UPDATE THE DEFAULTS DATABASE
            Call CreateUpdRecSetStrForSqlStmt("LogDefaultsTable")
            ' The SET text must be built first, because UpdateTheLogDefaultsTable writes the
            ' shared default variables assigned above into NewLogName.
            Call UpdateTheLogDefaultsTable(NewLogName)
            '================================================================================

            '------------------------------------------------------------------------------------------
            ' OPEN ARRL MGR DB FILE TO RETRIEVE ARRL RECORDS ... ARRRRRL! ... ie "ARRL pirate alert"
            '------------------------------------------------------------------------------------------

            Dim ArrlMgrConnectionString As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & FullNameOfDocDirOthS
            ' This lookup database stays open for the whole record loop, where it is reused for
            ' each DXCC prefix query, and it is closed only at L9.
            Dim ArrlMgrConnection As OleDbConnection = New OleDbConnection(ArrlMgrConnectionString)
            ArrlMgrConnection.Open()

            '------------------------------------------------------------------------
            ' OPEN THE 3.2 LOG FILE PATH AND NAME AGAIN
            '------------------------------------------------------------------------
            Dim LogFileConnectionString1 As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & LogToConvert
            Dim LogConnection1 As OleDbConnection = New OleDbConnection(LogFileConnectionString1)
            LogConnection1.Open()

            '---------------------------------------------------------------------------------
            ' COUNT THE NUMBER OF LOG RECS READ BY THIS SQL "SELECT *" ON "HamLogTable"
            '---------------------------------------------------------------------------------

            Dim MyCmd As OleDbCommand = New OleDbCommand("SELECT count(*) FROM HamLogTable", LogConnection1)
            ' The count sets NumRecsToConvert, which decides below whether progress messages
            ' appear at all (only above 1000 records).
            LogFileCountStr = Convert.ToString(MyCmd.ExecuteScalar())
            NumRecsToConvert = CInt(LogFileCountStr)


            '-----------------------------------------------------------------------------------
            ' NOW LOOP THROUGH THE 3.2 "HamLogTable" AND CONVERT RECORDS TO THE 4.1 LOG FORMAT
            '-----------------------------------------------------------------------------------

            SqlString = "SELECT * FROM HamLogTable"
            Dim LogFileCmd1 As OleDbCommand = New OleDbCommand(SqlString, LogConnection1)
            Dim LogFileRdr1 As OleDbDataReader = LogFileCmd1.ExecuteReader()

            FoundDbRecords = False
            If LogFileRdr1.HasRows Then FoundDbRecords = True
            If Not FoundDbRecords Then
                ' With no log records, the jump to L9 skips the loop and also skips the UI reset
                ' and the FormMmLogToLoad assignment, but OkYn still becomes "yes".
                GoTo L9
            End If

            ' The counter is reset before the loop, and Add3p2logRecTo4p1LogDb adds one for each
            ' record it inserts.
            NumRecsConverted = 0

            While LogFileRdr1.Read()

                LogRecKeyYmdHmNnnn = LogFileRdr1("LogRecKeyYmdHmNnnn").ToString.Trim
                ' A record whose key is not exactly 16 characters is skipped entirely: it is
                ' neither written nor counted, so NumRecsConverted can end below NumRecsToConvert.
                If LogRecKeyYmdHmNnnn.Length <> 16 Then GoTo L3
                '=========================================================================
                UtcQsoDateYmd = LogFileRdr1("UtcQsoDateYmd").ToString.Trim
                UtcQsoTimeHm = LogFileRdr1("UtcQsoTimeHm").ToString.Trim
                LocalQsoDateYmd = LogFileRdr1("LocalQsoDateYmd").ToString.Trim
                LocalQsoTimeHm = LogFileRdr1("LocalQsoTimeHm").ToString.Trim
                HisCall = LogFileRdr1("HisCall").ToString.Trim
                VanityCallYn = LogFileRdr1("VanityCallYn").ToString.Trim
                SpecEventStYn = LogFileRdr1("SpecEventStYn").ToString.Trim
                DxPedYn = LogFileRdr1("DxPedYn").ToString.Trim
                LastName = LogFileRdr1("LastName").ToString.Trim
                FirstName = LogFileRdr1("FirstName").ToString.Trim
                Age = LogFileRdr1("Age").ToString.Trim
                DateLicensed = LogFileRdr1("DateLicensed").ToString.Trim
                DateLicExpires = LogFileRdr1("DateLicExpires").ToString.Trim
                StreetHomeLoc = LogFileRdr1("StreetHomeLoc").ToString.Trim
                CityHomeLoc = LogFileRdr1("CityHomeLoc").ToString.Trim
                StateCodeHomeLoc = LogFileRdr1("StateCodeHomeLoc").ToString.Trim
                ZipHomeLoc = LogFileRdr1("ZipHomeLoc").ToString.Trim
                CountyHomeLoc = LogFileRdr1("CountyHomeLoc").ToString.Trim
                CountryHomeLoc = LogFileRdr1("CountryHomeLoc").ToString.Trim
                ' Replace makes a single pass, so "New  Zealand" becomes "New Zealand", but a run
                ' of four spaces only shrinks to two.
                CountryHomeLoc = CountryHomeLoc.Replace("  ", " ")
                PhoneHomeLoc = LogFileRdr1("PhoneHomeLoc").ToString.Trim
                EmailHomeLoc = LogFileRdr1("EmailHomeLoc").ToString.Trim
                WebSite = LogFileRdr1("WebSite").ToString.Trim
                CityXmtrLoc = LogFileRdr1("CityXmtrLoc").ToString.Trim
                StateCodeXmtrLoc = LogFileRdr1("StateCodeXmtrLoc").ToString.Trim
                CountyXmtrLoc = LogFileRdr1("CountyXmtrLoc").ToString.Trim
                ArrlSectCodeXmtrLoc = LogFileRdr1("ArrlSectCodeXmtrLoc").ToString.Trim

                ' For these state codes, the stored section value is overridden, and a section of
                ' "NWT" is always rewritten to "NT". The checks ignore case.
                If StateCodeXmtrLoc = "NB" Then ArrlSectCodeXmtrLoc = "MAR"
                If StateCodeXmtrLoc = "NS" Then ArrlSectCodeXmtrLoc = "MAR"
                If StateCodeXmtrLoc = "YT" Then ArrlSectCodeXmtrLoc = "NT"
                If StateCodeXmtrLoc = "NT" Then ArrlSectCodeXmtrLoc = "NT"
                If StateCodeXmtrLoc = "NU" Then ArrlSectCodeXmtrLoc = "NT"
                If ArrlSectCodeXmtrLoc = "NWT" Then ArrlSectCodeXmtrLoc = "NT"

                '================================================================================
                DxccPrefixXmtrLoc = LogFileRdr1("DxccPrefixXmtrLoc").ToString.Trim
                ' The country is not copied from the old record; it is looked up by the record's
                ' DXCC prefix with a positional parameter, and only the first matching row is
                ' used.
                SqlString = "SELECT * FROM StuffVsCountryTable WHERE DxccPrefix= ? "
                Dim MyCmd25 As OleDbCommand = New OleDbCommand(SqlString, ArrlMgrConnection)
                MyCmd25.Parameters.AddWithValue("?", DxccPrefixXmtrLoc)
                Dim ArrlMgrRdr2 As OleDbDataReader = MyCmd25.ExecuteReader()

                ' A prefix with no match, including an empty prefix, yields the literal country
                ' "Unknown".
                If Not ArrlMgrRdr2.HasRows Then CountryXmtrLoc = "Unknown"

                If ArrlMgrRdr2.HasRows Then
                    ArrlMgrRdr2.Read()
                    CountryXmtrLoc = ArrlMgrRdr2("Country").ToString.Trim
                    CountryXmtrLoc = CountryXmtrLoc.Replace("  ", " ")
                End If
                ' The reader is closed on each pass so the shared ArrlMgrConnection can run the
                ' next record's lookup.
                If Not ArrlMgrRdr2.IsClosed Then ArrlMgrRdr2.Close()
                '================================================================================

                ThirdPartyYn = LogFileRdr1("ThirdPartyYn").ToString.Trim
                '================================================================================
                CapitalXmtrLoc = LogFileRdr1("CapitalXmtrLoc").ToString.Trim
                NumberOfHamsXmtrLoc = LogFileRdr1("NumberOfHamsXmtrLoc").ToString
                ContinentXmtrLoc = LogFileRdr1("ContinentXmtrLoc").ToString.Trim
                ItuZoneXmtrLoc = LogFileRdr1("ItuZoneXmtrLoc").ToString.Trim
                CqWazZoneXmtrLoc = LogFileRdr1("CqWazZoneXmtrLoc").ToString.Trim
                GridXmtrLoc = LogFileRdr1("GridXmtrLoc").ToString.Trim
                TimeDiffHimToUtcXmtrLoc = LogFileRdr1("TimeDiffHimToUtcXmtrLoc").ToString.Trim
                TimeDiffHimToMeXmtrLoc = LogFileRdr1("TimeDiffHimToMeXmtrLoc").ToString.Trim
                LatYY = LogFileRdr1("LatitudeXmtrLoc").ToString.Trim
                Call ModSubs.ConvertLatLongTo4p1Format("Lat", LatYY, 999, LatitudeXmtrLoc)
                LatYY = LogFileRdr1("LongitudeXmtrLoc").ToString.Trim
                Call ModSubs.ConvertLatLongTo4p1Format("Long", LatYY, 999, LongitudeXmtrLoc)
                IotaCodeXmtrLoc = LogFileRdr1("IotaCodeXmtrLoc").ToString.Trim
                ' No value is carried over for this field; every converted record gets it blank.
                SotaCodeXmtrLoc = ""
                BearingXmtrLoc = LogFileRdr1("BearingXmtrLoc").ToString.Trim
                DistanceXmtrLoc = LogFileRdr1("DistanceXmtrLoc").ToString.Trim
                '================================================================================
                WpxPrefixXmtrLoc = LogFileRdr1("WpxPrefixXmtrLoc").ToString.Trim
                '================================================================================
                TenTenNumber = LogFileRdr1("TenTenNumber").ToString.Trim
                FistNumber = LogFileRdr1("FistNumber").ToString.Trim
                QcwaNumber = LogFileRdr1("QcwaNumber").ToString.Trim
                HisClass = LogFileRdr1("HisClass").ToString.Trim
                PrevCall = LogFileRdr1("PrevCall").ToString.Trim
                TypeStation = LogFileRdr1("TypeStation").ToString.Trim
                ClubTrustee = LogFileRdr1("ClubTrustee").ToString.Trim
                QslManager = LogFileRdr1("QslManager").ToString.Trim
                QrpYn = LogFileRdr1("QrpYn").ToString.Trim
                YlYn = LogFileRdr1("YlYn").ToString.Trim
                ' The old table's column is read by the name "mobleYn" and stored in MobileYn.
                MobileYn = LogFileRdr1("mobleYn").ToString.Trim
                EchoLinkYn = LogFileRdr1("EchoLinkYn").ToString.Trim
                IrlpYn = LogFileRdr1("IrlpYn").ToString.Trim
                SatelliteYn = LogFileRdr1("SatelliteYn").ToString.Trim
                SatelliteName = LogFileRdr1("SatelliteName").ToString.Trim
                HowContact = LogFileRdr1("HowContact").ToString.Trim
                QsoBand = LogFileRdr1("QsoBand").ToString.Trim
                QsoFreq = LogFileRdr1("QsoFreq").ToString.Trim
                QsoMode = LogFileRdr1("QsoMode").ToString.Trim
                ' The mode is rewritten here the same way as the default mode, so "phone-ssb"
                ' records become "phone".
                If QsoMode = "phone-ssb" Then QsoMode = "phone"
                ReptHis2me = LogFileRdr1("ReptHis2me").ToString.Trim
                ReptMe2him = LogFileRdr1("ReptMe2him").ToString.Trim
                QslSentYn = LogFileRdr1("QslSentYn").ToString.Trim
                DateQslSentYmd = LogFileRdr1("DateQslSentYmd").ToString.Trim
                QslRcvdYn = LogFileRdr1("QslRcvdYn").ToString.Trim
                QsoConfRequestedYn = LogFileRdr1("QsoConfRequestedYn").ToString.Trim
                QslViaBurYn = LogFileRdr1("QslViaBurYn").ToString.Trim
                QslViaLotwYn = LogFileRdr1("QslViaLotwYn").ToString.Trim
                QslViaEqslYn = LogFileRdr1("QslViaEqslYn").ToString.Trim
                QsoConfirmedYn = LogFileRdr1("QsoConfirmedYn").ToString.Trim
                MyLocation = LogFileRdr1("MyLocation").ToString.Trim
                LatYY = LogFileRdr1("MyLatitude").ToString.Trim
                Call ModSubs.ConvertLatLongTo4p1Format("Lat", LatYY, 999, MyLatitude)
                LatYY = LogFileRdr1("MyLongitude").ToString.Trim
                Call ModSubs.ConvertLatLongTo4p1Format("Long", LatYY, 999, MyLongitude)
                MyTimeDiffMeToUtc = LogFileRdr1("MyTimeDiffMeToUtc").ToString.Trim
                MyRig = LogFileRdr1("MyRig").ToString.Trim
                MyXmtrPower = LogFileRdr1("MyXmtrPower").ToString.Trim
                MyXmtrQrpYn = LogFileRdr1("MyXmtrQrpYn").ToString.Trim
                MyAntenna = LogFileRdr1("MyAntenna").ToString.Trim
                LogNameShortForm = LogFileRdr1("LogNameShortForm").ToString.Trim
                ' StartsWith is case-sensitive, and Replace removes every occurrence rather than
                ' only the prefix; for example, "Log-Home" becomes "Home".
                If LogNameShortForm.StartsWith("Log-") Then
                    LogNameShortForm = LogNameShortForm.Replace("Log-", "")
                End If
                MyStrng1 = LogFileRdr1("ContestField").ToString.Trim
                MyStrng2 = ""

                MyStrng2 = ""
                ' The Fd values are shared variables, so they are cleared here; otherwise a record
                ' without contest data would inherit the previous record's field-day values.
                If MyStrng1 = "" Then
                    ' no contest records in this log (since no contest fields), so no field-day
                    ' values are left over from the record before
                    FdHisClass = "" : FdHisSect = "" : FdMyClass = "" : FdMySect = "" : FdMyReptToHim = ""
                    FdGotaOp = "" : FdSat = "" : FdNatPow = "" : FdBand = "" : FdFreq = "" : FdMode = ""
                Else
                    ' break up the old format contest values and recreate to ADIF 3.2 format !!!
                    '---------------------------------------------------------------------------------------

                    Call DecodeAdiField(MyStrng1, "<FdClass>", MyStrng2)
                    ' DecodeAdiField returns "?" when a tag is missing or its value is out of
                    ' range, and that is stored as an empty string.
                    If MyStrng2 = "?" Then MyStrng2 = ""
                    FdHisClass = MyStrng2
                    Call DecodeAdiField(MyStrng1, "<FdSect>", MyStrng2)
                    If MyStrng2 = "?" Then MyStrng2 = ""
                    FdHisSect = MyStrng2
                    Call DecodeAdiField(MyStrng1, "<FdMyClass>", MyStrng2)
                    If MyStrng2 = "?" Then MyStrng2 = ""
                    FdMyClass = MyStrng2
                    Call DecodeAdiField(MyStrng1, "<FdMySect>", MyStrng2)
                    If MyStrng2 = "?" Then MyStrng2 = ""
                    FdMySect = MyStrng2
                    ' The report to him is built the same way as the default, for example "4A" and
                    ' "Sep" give "4A Sep", or just " " when both are empty.
                    FdMyReptToHim = FdMyClass & " " & FdMySect
                    Call DecodeAdiField(MyStrng1, "<FdGotaOp>", MyStrng2)
                    If MyStrng2 = "?" Then MyStrng2 = ""
                    FdGotaOp = MyStrng2
                    ' Only the presence of the tag counts, not any value after it; the search is
                    ' case-sensitive because IndexOf is a .NET call.
                    Loc1 = MyStrng1.IndexOf("<FdSat>")
                    If Loc1 < 0 Then
                        FdSat = "N"
                    Else
                        FdSat = "Y"
                    End If
                    Loc1 = MyStrng1.IndexOf("<FdNatPow>")
                    If Loc1 < 0 Then
                        FdNatPow = "N"
                    Else
                        FdNatPow = "Y"
                    End If
                    ' The band and mode mapping repeats the one used for the defaults, so contest
                    ' records use the same restricted band and mode sets.
                    LatYY = QsoBand
                    If LatYY = "2200 m" Or LatYY = "630 m" Or LatYY = "60 m" Or
                        LatYY = "30 m" Or LatYY = "17 m" Or LatYY = "12 m" Or LatYY = "other" Then LatYY = "20 m"
                    FdBand = LatYY
                    ' The frequency for field day is always left blank, even though QsoFreq is
                    ' still carried in AcRecValFreq.
                    FdFreq = ""
                    LatYY = QsoMode
                    If LatYY = "phone-ssb" Then LatYY = "phone"
                    If LatYY <> "phone" And LatYY <> "cw" And LatYY <> "digital" Then LatYY = "phone"
                    FdMode = LatYY
                End If

                ' The old-format contest string is not copied into the new record; its content now
                ' travels only in the separate Fd values.
                ContestField = ""

                Notes = LogFileRdr1("Notes").ToString.Trim

                '=======================================================================================
                ' NOW CREATE THE 4.1 staging area, the ADIF record ..  an
                ' interim ADIF record, and then send it to the database
                '=======================================================================================
                AcRecValBand = QsoBand
                ' The AcRecVal values are copied from the just-read record so the insert uses this
                ' record's band, mode and station data. QslViaDirYn is always set to "N".
                AcRecValFreq = QsoFreq
                AcRecValMode = QsoMode
                QslViaDirYn = "N"
                AcRecValMyLocation = MyLocation
                AcRecValMyLatitude = MyLatitude
                AcRecValMyLongitude = MyLongitude
                AcRecValMyTimeDiffMeToUtc = MyTimeDiffMeToUtc
                AcRecValMyRig = MyRig
                AcRecValMyXmtrPower = MyXmtrPower
                AcRecValMyXmtrQrpYn = MyXmtrQrpYn
                AcRecValMyAntenna = MyAntenna
                AcRecValLogNameShortForm = LogNameShortForm

                ' send the record to the 4.1 database
                Add3p2logRecTo4p1LogDb(NewLogName)

                '------------------------------------------------------------------------
                ' ONLY DISPLAY STATUS EVERY 'NTH' RECORD (so as not to slow down things)
                '------------------------------------------------------------------------
                If NumRecsToConvert > 1000 And WhatCalledConvert3p2To4p1 = "Loading" Then
                    ' this converter was called from 'Form-MM' module ... when "new-log name" was parsed
                    '-------------------------------------------------------------------------------
                    If NumRecsConverted = 1 Or (NumRecsConverted Mod 1000) = 0 Then
                        ' Progress shows only for logs with more than 1000 records, on the first
                        ' record and on each multiple of 1000; for 2500 records that is at 1, 1000
                        ' and 2000. Refresh repaints at once, because the loop keeps the UI thread
                        ' busy.
                        MyStrng1 = "Converting your old log to the new format .. Records converted .. " & NumRecsConverted
                        FormMm.TbNotes.ForeColor = Color.Red
                        FormMm.TbNotes.TextAlign = HorizontalAlignment.Center
                        FormMm.TbNotes.Text = MyStrng1
                        FormMm.TbNotes.Refresh()
                    End If
                End If

                ' This is the same progress rule, but it is shown on FormOthr's label when the
                ' caller set WhatCalledConvert3p2To4p1 to "Diff-Log".
                If NumRecsToConvert > 1000 And WhatCalledConvert3p2To4p1 = "Diff-Log" Then
                    ' this converter was called from 'Form-Othr' module ... when "Open-Log" button was clicked
                    '----------------------------------------------------------------------------------------
                    If NumRecsConverted = 1 Or (NumRecsConverted Mod 1000) = 0 Then
                        MyStrng1 = "Converting your old log to the new format .. Records converted .. " & NumRecsConverted
                        FormOthr.LabConvLog.Visible = True
                        FormOthr.LabConvLog.Text = MyStrng1
                        FormOthr.LabConvLog.Refresh()
                    End If
                End If
' Records with a bad key jump here and go straight to the next read.
L3:
            End While

            '-------------------------------------------------------------
            ' NOW THAT WE HAVE CONVERTED THE 3.2 LOG, RESTORE A FEW THINGS
            '-------------------------------------------------------------
            FormMm.TbNotes.ForeColor = Color.Black
            ' The note box colour and alignment, and the label on the other form, are reset
            ' whichever caller started the conversion.
            FormMm.TbNotes.TextAlign = HorizontalAlignment.Left
            FormOthr.LabConvLog.Visible = False
            ' The caller picks up the converted file through this shared name; it is only set when
            ' at least one log record existed.
            FormMmLogToLoad = NewLogName

' L9 is reached both after the loop and when HamLogTable is empty, so the readers and both
' connections are closed on either path.
L9:
            If Not LogFileRdr1.IsClosed Then LogFileRdr1.Close()
            LogConnection1.Close()
            LogConnection1.Dispose()
            ArrlMgrConnection.Close()
            ArrlMgrConnection.Dispose()
            ' OkYn becomes "yes" only when no exception was raised; the catch path leaves it at
            ' "no".
            OkYn = "yes"

        Catch ex As Exception
            ' Any exception from the steps above, including the deliberate throw for an empty
            ' defaults table and errors from the insert helper, ends the conversion here.
            Dim ExceptionType As String = ex.Message.ToString()
            MessageBoxText = "ModConv  ..  Convert-3p2-Log-To-4p1-Log-Format" & vbCrLf & vbCrLf & ExceptionType
            Call CommonErrorAbortRoutine()
        End Try

    End Sub

    ''' <summary>
    ''' This reads one tag's value from an old contest string into AdiValue; for example, in
    ''' "&lt;FdClass&gt;:4A&lt;FdSect&gt;:Sep", the tag "&lt;FdClass&gt;" gives "4A". Any rejected
    ''' case leaves AdiValue at "?".
    ''' </summary>
    Private Sub DecodeAdiField(ByVal AdiStr As String, ByVal AdiFld As String, ByRef AdiValue As String)
        ' should find for example ... <MyNumber:5>12345

        Dim LocName1, LocValueLen, LocCloseAngleBrkt, LocValue1 As Integer

        Try
            ' "?" is the not-found marker that callers test for, so every early exit must leave it
            ' in place.
            AdiValue = "?"

            ' An empty tag name matches the first case and returns "?" without searching.
            Select Case AdiFld ' AdiFld variable, not in quotes)

                Case "" ' do nothing

                Case Else

                    ' The tag must be 3 to 14 characters, including its angle brackets;
                    ' "<FdMySect>" is 10.
                    If AdiFld.Length < 3 Or AdiFld.Length > 14 Then GoTo L1 ' do nothing
                    If AdiFld.StartsWith("<") = False Then GoTo L1 ' do nothing
                    If AdiFld.EndsWith(">") = False Then GoTo L1 ' do nothing

                    LocName1 = AdiStr.IndexOf(AdiFld)
                    If LocName1 < 0 Then GoTo L1

                    ' The value starts after the first colon found at or after the tag's start.
                    LocValue1 = AdiStr.IndexOf(":", LocName1) ' colon preceeds value length
                    ' AdiStr is passed ByVal, so adding "<" changes only the local copy. It gives
                    ' a last "<FdMySect>" value a terminator; other tags at the end of the string
                    ' find no "<" and return "?".
                    If AdiFld = "<FdMySect>" Then
                        ' in case this is the last field .. add a closing angle bracket
                        AdiStr &= "<"
                    End If
                    LocCloseAngleBrkt = AdiStr.IndexOf("<", LocValue1) ' not part of Name value
                    ' In the example above, the colon is at 9 and the next "<" is at 12, so the
                    ' length is 12 - 9 - 1 = 2 and the value is "4A".
                    LocValueLen = LocCloseAngleBrkt - LocValue1 - 1
                    ' An empty value, a value longer than 12 characters, or a missing terminator
                    ' (which gives a negative length) is rejected as "?".
                    If LocValueLen < 1 Or LocValueLen > 12 Then GoTo L1
                    AdiValue = AdiStr.Substring(LocValue1 + 1, LocValueLen)

            End Select
' All early exits land here with AdiValue still "?".
L1:
        Catch ex As Exception
            Dim ExceptionType As String = ex.Message.ToString()
            MessageBoxText = "ModConv  ..  Decode-Adi-Field" & vbCrLf & vbCrLf & ExceptionType
            Call CommonErrorAbortRoutine()
        End Try

    End Sub
    '==============================================================================================
    ' LOOK AT LOG NAME SELECTED .. FIND ITS VERSION NUMBER (OR "old-log" IF IT IS TOO OLD)
    '==============================================================================================
    Public Sub FindVerNumOfLogToOpen(ByVal LogToCheck As String)
    ' see if the "LogDefaultsTable" exists (if not then this is a very old log)

        Try
            ' LogsVerNo is cleared first, so it stays empty if an error aborts before any of the
            ' results below is set.
            LogsVerNo = ""
            Dim Defsexist As String = "no"
            Dim LogFileConnectionString As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & LogToCheck
            Dim LogFileConnection As OleDbConnection = New OleDbConnection(LogFileConnectionString)
            LogFileConnection.Open()

            ' The restriction array is catalog, schema, table name and table type, so only a table
            ' named LogDefaultsTable is listed, and zero rows means it does not exist.
            Dim LogDefaultsTable As DataTable = LogFileConnection.GetOleDbSchemaTable(OleDbSchemaGuid.Tables,
                    New Object() {Nothing, Nothing, "LogDefaultsTable", "table"})
            Dim NumOfDtRows As Integer = LogDefaultsTable.Rows.Count
            If NumOfDtRows < 1 Then
                ' this log file does not have a 'LogDefaultsTable' ... so must be an ancient pre-1.0 version!
                '------------------------------------------------------------------------------------------
                LogsVerNo = "old-log"
                LogFileConnection.Close()
                LogFileConnection.Dispose()
                Exit Sub
            End If

            LogFileConnection.Close()
            LogFileConnection.Dispose()

            '--------------------------------------------------------------------------------------
            ' IF WE GET HERE, WE MUST CHECK IF A 'LogDefaultsTable' IS EMPTY (no records present)
            '--------------------------------------------------------------------------------------

            Dim MyConnectionString As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & LogToCheck
            ' A second connection is opened to test whether the table has any rows; an empty table
            ' also counts as "old-log".
            Dim MyDbConnection As OleDbConnection = New OleDbConnection(MyConnectionString)
            MyDbConnection.Open()

            SqlString = "SELECT * FROM LogDefaultsTable"
            Dim LogFileCmd As OleDbCommand = New OleDbCommand(SqlString, MyDbConnection)
            Dim LogFileRdr As OleDbDataReader = LogFileCmd.ExecuteReader()

            FoundDbRecords = False
            If LogFileRdr.HasRows Then FoundDbRecords = True
            If Not FoundDbRecords Then
                LogsVerNo = "old-log"
                MyDbConnection.Close()
                MyDbConnection.Dispose()
                Exit Sub
            End If

            '----------------------------------------------------------------------------
            ' NOTE: A VERY OLD (v1.?) "LogDefaultsTable" does not include the field
            ' "LogVerNum", so if an older version .. it will not be found!
            '-----------------------------------------------------------------------------

            LogDefaultsTable = LogFileRdr.GetSchemaTable()

            ' GetSchemaTable returns one row per result column. Every cell of every row is
            ' compared, so "LogVerNum" found in any schema attribute sets Defsexist, and the
            ' comparison ignores case.
            For Each LogFileCol1 As DataRow In LogDefaultsTable.Rows
                For Each LogFileCol2 As DataColumn In LogDefaultsTable.Columns
                    If LogFileCol1(LogFileCol2).ToString.Trim = "LogVerNum" Then Defsexist = "yes"
                Next
            Next

            ' A defaults table without a LogVerNum column is also reported as "old-log".
            If Defsexist <> "yes" Then
                ' this is really the ancient pre 1.0 version .. no defaults exist
                If Not LogFileRdr.IsClosed Then LogFileRdr.Close()
                LogsVerNo = "old-log"
                MyDbConnection.Close()
                MyDbConnection.Dispose()
                Exit Sub
            End If

            If Not LogFileRdr.IsClosed Then LogFileRdr.Close()
            MyDbConnection.Close()
            MyDbConnection.Dispose()

            LogsVerNo = ""
            Dim LogFileConnectionString1 As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & LogToCheck
            Dim LogFileConnection1 As OleDbConnection = New OleDbConnection(LogFileConnectionString1)
            LogFileConnection1.Open()
            ' SqlString still holds the defaults query set above, and this third read fetches the
            ' stored version.
            Dim LogFileCmd1 As OleDbCommand = New OleDbCommand(SqlString, LogFileConnection1)
            Dim LogFileRdr1 As OleDbDataReader = LogFileCmd1.ExecuteReader()
            ' If the table holds several rows, the last row's LogVerNum wins; a NULL value gives
            ' an empty LogsVerNo.
            While LogFileRdr1.Read()
                LogsVerNo = LogFileRdr1("LogVerNum").ToString.Trim
            End While
            If Not LogFileRdr1.IsClosed Then LogFileRdr1.Close()
            LogFileConnection1.Close()
            LogFileConnection1.Dispose()

        Catch ex As Exception
            Dim ExceptionType As String = ex.Message.ToString()
            ' On error, the message is passed through MessageBoxText and LogsVerNo keeps whatever
            ' it held when the error occurred.
            MessageBoxText = "Conversion module  ..  Find-Ver-Num-Of-Log-To-Opened" & vbCrLf & vbCrLf & ExceptionType
            Call CommonErrorAbortRoutine()
        End Try

    End Sub

End Module
