' Rebuilds the program's US/Canadian callbook database from downloaded licence files: the
' fixed-width Canadian amateur.txt and the pipe-delimited FCC EN, AM and HD files.
' ButtonStart_Click drives the run. It copies the installed callbook into the download folder and
' deletes the rows for the part being rebuilt. For Canada it converts amateur.txt to CR LF text
' and loads it; for the US it builds the HD and non-active temp databases, then the AM database,
' then walks EN.DAT and joins each entry to all three and to a zip table. Each builder reports
' through shared labels and counters and returns success through a ByRef flag; Option Compare Text
' makes every = and <> string test here case-insensitive.
Option Compare Text
Imports System.IO

Public Class FormNuCb

    Dim BuildUsAndCanadianCallbooks As Boolean
    Dim Counter As Integer
    ''' <summary>
    ''' Shared line counter: each builder resets it to 0 and increments it per line read (per line
    ''' ending in the converter), so the status labels and pause checks always refer to the step
    ''' running now.
    ''' </summary>
    Dim NumRecsRead As Long
    ''' <summary>
    ''' Incremented at HdNextRec for every HD line that reaches that label, whether active,
    ''' non-active or skipped, so it ends equal to NumRecsRead for that step.
    ''' </summary>
    Dim NumNonAct As Long
    Dim NumAmRecs As Long
    Dim NumHdRecs As Long
    ''' <summary>
    ''' Per-country insert counts, each reset only at the start of its own builder;
    ''' ButtonStart_Click adds them for the final dialog and the total labels.
    ''' </summary>
    Dim NumNewUsCalls As Long
    Dim NumNewVeCalls As Long
    Dim NumNewTotCalls As Long
    Dim NumDocUsVeCbRecs As Long
    Dim NumProgUsVeCbRecs As Long

    ''' <summary>
    ''' Folder picked in the open-file dialog, kept with its trailing separator, because every other
    ''' path here is made by appending a bare file name such as AmDb or UsVeCbDb to it.
    ''' </summary>
    Dim FullNameOfUsVeDownloadDir As String
    Dim FullNameOfAmateurTxt As String
    ''' <summary>
    ''' Set only after ConvertVeFileFromLinToWin renames its output; AddVeRecsToNewUsVeCbDb reads
    ''' this path, so the conversion must run first.
    ''' </summary>
    Dim FullNameOfAmateurWinTxt As String
    Dim FullNameOfAmDb As String
    Dim FullNameOfAmDatFile As String
    Dim FullNameOfEnDatFile As String
    Dim FullNameOfHdDb As String
    Dim FullNameOfHdDatFile As String
    Dim FullNameOfSkelAmDb As String
    Dim FullNameOfSkelHdDb As String
    Dim FullNameOfSkelNonActCalls As String
    Dim FullNameOfSkelUsVeDb As String
    Dim FullNameOfOldUsVeDb As String
    ''' <summary>
    ''' Set in BuildTempNaCallsAndHdDbs; in a Canada-only run it stays unset, and FinishStep4b's
    ''' File.Exists check then returns False, so no delete is tried.
    ''' </summary>
    Dim FullNameOfTempNaCallsDb As String

    '-----
    Dim Testing As Boolean

    ''' <summary>
    ''' These constants feed the Replace calls that turn quotes into backquotes before values are
    ''' spliced between single quotes in INSERT text, and underscores into dashes.
    ''' </summary>
    Dim Ch34 As Char = Convert.ToChar(34)       ' double quote
    Dim Ch39 As Char = Convert.ToChar(39)       ' single quote
    Dim Ch95 As Char = Convert.ToChar(95)       ' underline
    Dim Ch96 As Char = Convert.ToChar(96)       ' reverse single quote
    Dim Ch45 As Char = Convert.ToChar(45)       ' dash

    ''' <summary>
    ''' Status channel between the AddEnAmHd helpers and their caller: each helper overwrites it on
    ''' entry ("ok" or "not-in-db"), so it must be read right after the call it belongs to.
    ''' </summary>
    Dim AddEnAmHdSubResults As String

    Dim CtOk As String
    Dim CtErr As String

    Dim DcUs As String
    Dim DcVe As String

    ''' <summary>
    ''' Used only by PauseForFewSeconds as the current time and the deadline of its wait loop.
    ''' </summary>
    Dim DtNow As DateTime
    Dim DtNp16s As DateTime
    Dim TodayYmd As String

    Dim UsVeOrUsVe As String
    ''' <summary>
    ''' Set by ButtonStart_Click to "both", "fcc" (US only) or "can" (Canada only); the builders and
    ''' DelRecordsFromOldUsVeDb test it to skip the part not being rebuilt.
    ''' </summary>
    Dim WhichCbDbToReBuild As String
    Dim ReturnCode As String

    ''' <summary>
    ''' Rebuilt for each INSERT; its values must follow UsVeCbFields position by position, since the
    ''' SQL pairs columns and values by order only.
    ''' </summary>
    Dim UsVeCbValues As String
    ''' <summary>
    ''' The 20 CallbookTable columns every INSERT in this form names, in this order; a value list
    ''' with a different count makes the INSERT fail.
    ''' </summary>
    Dim UsVeCbFields As String = "(Call, LastName, FirstName, Street, City, State, County, Zip, Country, DxccPrefix, Latitude, Longitude, Grid, DateLicensedYmd, DateLicExpiresYmd, Class, PrevCall, TypeStation, ClubTrustee, VanityCallYn) "

    '-----------------------------------------------------------------------------------------------------------------------
    Private Sub AddDateDbCreatedRecs()
        ' Adds one marker row per rebuilt part, call AA00US for the US and AA00VE for Canada, to
        ' the database at FullNameOfDocDirUsVeDb. ButtonStart_Click calls it after FinishStep4, so
        ' the rows land in the newly installed database. Each part opens, uses and disposes its
        ' own connection.
        Try
            '   add a record, 1 for US and another for Canada
            Dim Dt As String = Format(DateTime.Now, "yyyy-MM-dd")
            Dim Xcall As String
            Dim Lname As String
            Dim Fname As String
            Dim Street As String
            Dim City As String
            Dim State As String
            Dim County As String
            Dim Zip As String
            Dim Country As String
            Dim DxccPref As String
            Dim Grid As String
            Dim LatX As String
            Dim LongX As String
            Dim DtLic As String
            Dim DtLicExp As String
            Dim TypeStation As String
            Dim Trustee As String
            Dim Vanity As String

            ' A Canada-only rebuild skips the US marker; "both" falls through and writes both
            ' rows.
            If WhichCbDbToReBuild = "can" Then GoTo NextPart

            Dim CnCreateNewDateDbCreatedUs As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + FullNameOfDocDirUsVeDb
            Dim ConnectCreateNewDateDbCreatedUs As New OleDb.OleDbConnection(CnCreateNewDateDbCreatedUs)
            ConnectCreateNewDateDbCreatedUs.Open()

            Xcall = "AA00US"
            Lname = "x"
            Fname = "x"
            Street = "x"
            City = "x"
            State = "MO"
            County = "x"
            Zip = "65807"
            Country = "United States"
            DxccPref = "K"
            LatX = ""
            LongX = ""
            Grid = ""
            TypeStation = "Extra"
            Trustee = "x"
            Vanity = "individual"
            DtLic = ""
            DtLicExp = ""
            ' Dt fills both date positions of the value list, so the marker row carries today's
            ' date.
            UsVeCbValues = "Values ('" + Xcall + "', '" + Lname + "', '" + Fname + "', '" + Street + "', '" + City + "', '" + State + "', '" + County + "', '" + Zip + "', '" + Country + "', '" + DxccPref + "', '" + LatX + "', '" + LongX + "', '" + Grid + "', '" + Dt + "', '" + Dt + "', '" + TypeStation + "', '" + Trustee + "', '" + Vanity + "', '" + DtLic + "', '" + DtLicExp + "' )"

            Dim CmdCreateNewDateDbCreatedUs As String = "INSERT INTO CallbookTable " + UsVeCbFields + UsVeCbValues
            Dim CommandAddDateDbCreatedUs As OleDb.OleDbCommand = New OleDb.OleDbCommand(CmdCreateNewDateDbCreatedUs, ConnectCreateNewDateDbCreatedUs)
            CommandAddDateDbCreatedUs.ExecuteNonQuery()
            '
            ConnectCreateNewDateDbCreatedUs.Close()
            ConnectCreateNewDateDbCreatedUs.Dispose()

            ' DateUsCbCreated is shared outside this form; it is set only after the insert ran,
            ' since an exception jumps past it to the Catch.
            DateUsCbCreated = Dt

NextPart:   '-----
            ' A US-only rebuild stops here, so no Canadian marker is written.
            If WhichCbDbToReBuild = "fcc" Then GoTo ProcEnd

            Dim CnCreateNewDateDbCreatedVe As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + FullNameOfDocDirUsVeDb
            Dim ConnectCreateNewDateDbCreatedVe As New OleDb.OleDbConnection(CnCreateNewDateDbCreatedVe)
            ConnectCreateNewDateDbCreatedVe.Open()

            Xcall = "AA00VE"
            Lname = "x"
            Fname = "x"
            Street = "x"
            City = "x"
            State = "BC"
            County = "x"
            Zip = "V9G 1G6"
            Country = "Canada"
            DxccPref = "VE"
            LatX = ""
            LongX = ""
            Grid = ""
            TypeStation = "VE advanced"
            Trustee = "x"
            Vanity = "individual"
            DtLic = ""
            DtLicExp = ""
            UsVeCbValues = "Values ('" + Xcall + "', '" + Lname + "', '" + Fname + "', '" + Street + "', '" + City + "', '" + State + "', '" + County + "', '" + Zip + "', '" + Country + "', '" + DxccPref + "', '" + LatX + "', '" + LongX + "', '" + Grid + "', '" + Dt + "', '" + Dt + "', '" + TypeStation + "', '" + Trustee + "', '" + Vanity + "', '" + DtLic + "', '" + DtLicExp + "' )"

            Dim CmdCreateNewDateDbCreatedVe As String = "INSERT INTO CallbookTable " + UsVeCbFields + UsVeCbValues
            Dim CommandAddDateDbCreatedVe As OleDb.OleDbCommand = New OleDb.OleDbCommand(CmdCreateNewDateDbCreatedVe, ConnectCreateNewDateDbCreatedVe)
            CommandAddDateDbCreatedVe.ExecuteNonQuery()
            '
            ConnectCreateNewDateDbCreatedVe.Close()
            ConnectCreateNewDateDbCreatedVe.Dispose()

            ' Set after the Canadian insert, mirroring DateUsCbCreated.
            DateVeCbCreated = Dt

ProcEnd:    '-----
        Catch Exc As Exception
            Dim ExcMsg As String = Exc.Message.ToString()
            MessageBoxText = "FormMm  ..  Add-Date-Db-Created-Recs" + vbCrLf + vbCrLf + ExcMsg
            CommonErrorAbortRoutine()
        End Try
    End Sub
    ''' <summary>
    ''' Looks up the AM row with the same call and unique system id in the temporary AM database and
    ''' hands back its class, previous call and club trustee through the ByRef arguments. The
    ''' connection belongs to AddEnAmHdToNewUsVeCbDb, which keeps it open across all EN lines.
    ''' </summary>
    Private Sub AddEnAmHdClassPrevCall(ByVal ConToAmDb As OleDb.OleDbConnection, ByVal HisCall As String, ByVal SysId As String, ByRef HisClass As String, ByRef PrevCall As String, ByRef Trustee As String)
        '   Add the class, the previous call (if any) and the club trustee (if any) to the new UsVeCbDb
        Try
            AddEnAmHdSubResults = "ok"

            ' Matching on both Call and UniqueSysId ties the AM row to the same licence record as
            ' the EN line being processed.
            Dim AmQuery As String = "SELECT * FROM AmTable WHERE Call = '" + HisCall + "' AND UniqueSysId = '" + SysId + "' "
            Dim AmCommand As OleDb.OleDbCommand = New OleDb.OleDbCommand(AmQuery, ConToAmDb)
            Dim AmReader As OleDb.OleDbDataReader = AmCommand.ExecuteReader()

            ' No match leaves the three outputs as the caller preset them (blank) and reports
            ' "not-ok"; the caller inserts the row anyway.
            If Not AmReader.HasRows Then
                AddEnAmHdSubResults = "not-ok"
                GoTo ProcExit
            End If

            ' Only the first matching row is read; any further matches are ignored.
            AmReader.Read()
            HisClass = AmReader("Class").ToString.Trim()
            PrevCall = AmReader("PrevCall").ToString.Trim()
            Trustee = AmReader("ClubTrustee").ToString.Trim()

ProcExit:
            ' Only the reader is closed; the caller owns the connection and reuses it for the next
            ' EN line.
            If Not AmReader.IsClosed Then AmReader.Close()
        Catch Exc As Exception
            Dim ExcMsg As String = Exc.Message.ToString()
            MessageBoxText = "FormMm  ..  AddEnAmHd-Class-PrevCall" + vbCrLf + vbCrLf + ExcMsg
            CommonErrorAbortRoutine()
        End Try
    End Sub
    ''' <summary>
    ''' Same pattern as AddEnAmHdClassPrevCall against the temporary HD database: returns the
    ''' licensed and expiry dates, already yyyy-mm-dd or blank, and the vanity flag, "Y" or blank,
    ''' exactly as BuildTempNaCallsAndHdDbs stored them.
    ''' </summary>
    Private Sub AddEnAmHdDateLicVanity(ByVal ConToHdDb As OleDb.OleDbConnection, ByVal HisCall As String, ByVal SysId As String, ByRef DtLic As String, ByRef DtLicExp As String, ByRef Vanity As String)
        '   Add the date licensed, the license expiration date and the vanity indictor to the new UsVeCbDb
        Try
            AddEnAmHdSubResults = "ok"

            Dim HdQuery As String = "SELECT * FROM HdTable WHERE Call = '" + HisCall + "' AND UniqueSysId = '" + SysId + "' "
            Dim HdCommand As OleDb.OleDbCommand = New OleDb.OleDbCommand(HdQuery, ConToHdDb)
            Dim HdReader As OleDb.OleDbDataReader = HdCommand.ExecuteReader()

            ' No HD row, for example for an HD line dropped because its service code was not HA or
            ' HV, leaves the caller's blanks in place.
            If Not HdReader.HasRows Then
                AddEnAmHdSubResults = "not-ok"
                GoTo ProcExit
            End If

            HdReader.Read()
            DtLic = HdReader("DateLicensedYmd").ToString.Trim()
            DtLicExp = HdReader("DateLicExpiresYmd").ToString.Trim()
            Vanity = HdReader("VanityCallYn").ToString.Trim()

ProcExit:
            If Not HdReader.IsClosed Then HdReader.Close()
        Catch Exc As Exception
            Dim ExcMsg As String = Exc.Message.ToString()
            MessageBoxText = "FormMm  ..  AddEnAmHd-DateLic-Vanity" + vbCrLf + vbCrLf + ExcMsg
            CommonErrorAbortRoutine()
        End Try
    End Sub
    ''' <summary>
    ''' Tells whether the call and system id are listed in the temporary non-active table that
    ''' BuildTempNaCallsAndHdDbs filled from HD lines whose status was not "A"; the answer comes
    ''' back through AddEnAmHdSubResults only.
    ''' </summary>
    Private Sub AddEnAmHdInTempDbYn(ByVal ConToNaDb As OleDb.OleDbConnection, ByVal HisCall As String, ByVal SysId As String)
        '   determine if the record is in the db
        'AddEnAmHdSubResults can be 'in-db' or 'not-in-db'
        Try
            AddEnAmHdSubResults = "not-in-db"
            '
            Dim NaQuery As String = "SELECT * FROM TempExpFccCallsTable WHERE Call = '" + HisCall + "' AND UniqueSysId = '" + SysId + "' "
            Dim NaCommand As OleDb.OleDbCommand = New OleDb.OleDbCommand(NaQuery, ConToNaDb)
            Dim NaReader As OleDb.OleDbDataReader = NaCommand.ExecuteReader()

            ' Any matching row, even several, counts as listed; the caller then drops the EN line.
            If NaReader.HasRows Then
                AddEnAmHdSubResults = "in-db"
                GoTo ProcExit
            End If
            '
ProcExit:   '-----
            If Not NaReader.IsClosed Then NaReader.Close()
        Catch Exc As Exception
            Dim ExcMsg As String = Exc.Message.ToString()
            MessageBoxText = "FormMm  ..  AddEnAmHd-In-Temp-Db-Yn" + vbCrLf + vbCrLf + ExcMsg
            CommonErrorAbortRoutine()
        End Try
    End Sub
    ''' <summary>
    ''' Looks up the zip in UsZipCodeTable and, when the table's zip and state agree with the EN
    ''' values, returns county, latitude, longitude and a six-character grid square through the
    ''' ByRef arguments.
    ''' </summary>
    Private Sub AddEnAmHdLatLongGrid(ByVal ConToUsZcDb As OleDb.OleDbConnection, ByRef St As String, ByVal Zip As String, ByRef County As String, ByRef LatX As String, ByRef LongX As String, ByRef Grid As String)
        Try
            AddEnAmHdSubResults = "ok"

            '   insure the lat and long are consistent (for the new UsVeCbDb)
            Dim flat As Single
            Dim flong As Single
            ' Zip has already been cut to at most five characters by the caller, so it must match
            ' ZipCode exactly.
            Dim QueUsZc As String = "SELECT * FROM UsZipCodeTable WHERE ZipCode = '" + Zip + "' "

            Dim CommandUsZc As OleDb.OleDbCommand = New OleDb.OleDbCommand(QueUsZc, ConToUsZcDb)
            Dim ReaderUsZc As OleDb.OleDbDataReader = CommandUsZc.ExecuteReader()

            ' Unknown zip: "not-ok", and county, latitude, longitude and grid keep the blanks the
            ' caller set.
            If Not ReaderUsZc.HasRows Then
                AddEnAmHdSubResults = "not-ok"
                GoTo ProcFinis
            End If
            '
            ReaderUsZc.Read()
            '
            Dim UsZcZipCode As String = ReaderUsZc("ZipCode").ToString.Trim().ToUpper()
            ' Under Option Compare Text this test ignores case; a mismatch leaves the outputs
            ' blank while the result stays "ok".
            If UsZcZipCode <> Zip Then GoTo ProcFinis
            '
            Dim UsZcState As String = ReaderUsZc("StateCode").ToString.Trim().ToUpper()
            ' The zip row must belong to the same state as the EN address; if an EN line pairs a
            ' zip with another state, no county or coordinates are taken from the table.
            If UsZcState <> St Then GoTo ProcFinis
            '
            County = ReaderUsZc("County").ToString.Trim()
            ' County is set before the coordinate checks, so a row with out-of-range coordinates
            ' still yields a county.
            County = JgCap(County)
            '
            Dim UsZcLat As String = ReaderUsZc("Latitude").ToString.Trim()
            ' CSng throws on a blank or non-numeric value, which sends control to the Catch and
            ' its abort routine rather than to ProcFinis.
            flat = CSng(UsZcLat)
            ' Latitude must lie strictly between -90 and 90 and longitude strictly between -180
            ' and 180; for example a longitude of -95.3 is kept but 190 is blanked.
            If Math.Abs(flat) >= 90 Then UsZcLat = ""
            '
            Dim UsZcLong As String = ReaderUsZc("Longitude").ToString.Trim()
            flong = CSng(UsZcLong)
            If Math.Abs(flong) >= 180 Then UsZcLong = ""
            '
            If UsZcLat = "" Then UsZcLong = ""
            If UsZcLong = "" Then UsZcLat = ""
            LatX = UsZcLat
            LongX = UsZcLong
            '
            If LatX = "" Or LongX = "" Then GoTo ProcFinis
            ' ConvertLatLongToGrid fills Grid; anything other than six characters is discarded,
            ' leaving the column blank.
            ConvertLatLongToGrid(LatX, LongX, Grid)
            If Grid.Length <> 6 Then
                Grid = ""
            End If

ProcFinis:  '----
            If Not ReaderUsZc.IsClosed Then ReaderUsZc.Close()
        Catch Exc As Exception
            Dim ExcMsg As String = Exc.Message.ToString()
            MessageBoxText = "FormMm  ..  AddEnAmHd-Lat-Long-Grid" + vbCrLf + vbCrLf + ExcMsg
            CommonErrorAbortRoutine()
        End Try
    End Sub
    ''' <summary>
    ''' Builds the US rows: reads EN.DAT line by line, keeps entries that pass the checks below and
    ''' are not listed as non-active, joins each with the zip table, the AM database and the HD
    ''' database, and inserts one CallbookTable row into the new database. BuildTempNaCallsAndHdDbs
    ''' and CreateAnAmDb must have run first.
    ''' </summary>
    Private Sub AddEnAmHdToNewUsVeCbDb(ByRef Ok As Boolean)
        Try
            Dim NumElements As Integer
            ' This local hides the class field of the same name, so the total shown at the end
            ' updates only the label; ButtonStart_Click recomputes the field from the two
            ' per-country counters.
            Dim NumNewTotCalls As Long
            Dim Xtest As String
            Dim RecordAsString As String
            ' Split replaces this array on every line, so the declared size does not limit how
            ' many fields a line may have.
            Dim Parts(30) As String

            ' Ok turns True only on the last line of the Try; an exception leaves it False, which
            ' ButtonStart_Click treats as an abort.
            Ok = False

            Dim HisCall As String
            Dim SysId As String
            Dim LastName As String
            Dim FirstName As String
            Dim Street As String
            Dim City As String
            Dim State As String
            Dim County As String
            Dim Zip As String
            Dim Country As String
            Dim DxccPrefix As String
            Dim LatX As String
            Dim LongX As String
            Dim Grid As String
            Dim DtLic As String
            Dim DtLicExp As String
            Dim ThisClass As String
            Dim PrevCall As String
            Dim TypeStation As String
            Dim Trustee As String
            Dim Vanity As String

            '   add the applicable EN/AM/HD records to the new UsVeCbDb
            Dim EnTfp As New FileIO.TextFieldParser(FullNameOfEnDatFile)
            '
            Dim CnAddEnUs As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + FullNameOfNewUsVeDb
            ' The new database, the copy of the installed callbook in the download folder from
            ' which DelRecordsFromOldUsVeDb already removed the US rows.
            Dim ConnectAddEnUs As New OleDb.OleDbConnection(CnAddEnUs)
            ConnectAddEnUs.Open()
            '
            Dim ConnectTempNaCalls As OleDb.OleDbConnection
            ' The non-active list; it and the AM, HD and zip connections below stay open for the
            ' whole loop and are passed to the helper lookups, one query each per EN line.
            Dim CnTempNaCalls As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + FullNameOfTempNaCallsDb
            ConnectTempNaCalls = New OleDb.OleDbConnection(CnTempNaCalls)
            ConnectTempNaCalls.Open()
            '
            Dim ConnectAddEnAm As OleDb.OleDbConnection
            Dim CnAddEnAm As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + FullNameOfAmDb
            ConnectAddEnAm = New OleDb.OleDbConnection(CnAddEnAm)
            ConnectAddEnAm.Open()
            '
            Dim ConnectAddEnHd As OleDb.OleDbConnection
            Dim CnAddEnHd As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + FullNameOfHdDb
            ConnectAddEnHd = New OleDb.OleDbConnection(CnAddEnHd)
            ConnectAddEnHd.Open()
            '
            Dim ConToUsZcDb As OleDb.OleDbConnection
            ' Zip lookups go to the database at FullNameOfDocDirOthS, which AddEnAmHdLatLongGrid
            ' queries through UsZipCodeTable.
            Dim CnUsZcDb As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + FullNameOfDocDirOthS
            ConToUsZcDb = New OleDb.OleDbConnection(CnUsZcDb)
            ConToUsZcDb.Open()

            ' NumNewUsCalls restarts at 0 here, so it counts only rows inserted by this run.
            NumRecsRead = 0
            NumNewUsCalls = 0
            Parts.Initialize()

            While Not EnTfp.EndOfData
                ' ReadLine returns the whole raw line; the parser's own field handling is not
                ' used, and the split on the pipe happens below.
                RecordAsString = EnTfp.ReadLine()
                ' Quotes become backquotes so no field can close a quoted literal in the INSERT
                ' text built later; underscores become dashes.
                RecordAsString = RecordAsString.Replace(Ch34, Ch96)
                RecordAsString = RecordAsString.Replace(Ch39, Ch96)
                RecordAsString = RecordAsString.Replace(Ch95, Ch45)
                '
                NumRecsRead += 1
                Parts = RecordAsString.Split("|"c)
                ' Lines with fewer than 25 pipe-separated fields are skipped, which also makes
                ' every index read below, up to 23, exist.
                NumElements = Parts.GetLength(0)
                '
                If NumElements < 25 Then GoTo NextRec
                '
                '   parts(0) = record type
                '   parts(1) = unique system identifier
                '   parts(4) = callsign
                '   parts(5) = entity type
                '   parts(7) = entity name
                '   parts(8) = his first name
                '   parts(10) = his lastname
                '   parts(15) = street address
                '   parts(16) = his city
                '   parts(17) = state
                '   parts(18) = zip
                '   parts(19) = po box
                '   parts(23) = entity class
                '
                '   (1) valid rec
                If Parts(0).ToUpper().Trim() <> "EN" Then GoTo NextRec
                '
                '   unique system identifier
                SysId = Parts(1).ToUpper().Trim()
                ' The system id must be 5 to 9 characters after trimming; the AM and HD rows are
                ' later found by this same id.
                If SysId.Length < 5 Then GoTo NextRec
                If SysId.Length > 9 Then GoTo NextRec

                '   callsign
                HisCall = Parts(4).ToUpper().Trim()
                ' Only 3 to 6 character calls starting with A, K, N or W are kept; the AM and HD
                ' builders apply the same rule, so the joins see the same set of calls.
                If HisCall.Length < 3 Then GoTo NextRec
                If HisCall.Length > 6 Then GoTo NextRec
                Xtest = HisCall.Substring(0, 1)
                'valid first char for a US call
                If Xtest <> "A" And Xtest <> "K" And Xtest <> "N" And Xtest <> "W" Then GoTo NextRec

                ' entity type
                Xtest = Parts(5).ToUpper().Trim()
                ' Only entity type "L" lines are kept; other entity types are skipped.
                If Xtest <> "L" Then GoTo NextRec

                'Xtest should be an individual, a club, races or military
                Xtest = Parts(23).ToUpper().Trim()
                ' The code in field 23 must be B, I, R or M; any other code, including blank,
                ' drops the line, so TypeStation is never stored blank.
                TypeStation = ""
                If Xtest = "B" Then TypeStation = "club"
                If Xtest = "I" Then TypeStation = "individual"
                If Xtest = "R" Then TypeStation = "RACES"
                If Xtest = "M" Then TypeStation = "military"
                If TypeStation = "" Then GoTo NextRec

                'State   .. could be blank
                State = Parts(17).ToUpper().Trim()
                ' A blank state drops the line before any list check.
                If State = "" Then GoTo NextRec
                'i --- to be accepted, the state must be a valid US state, or
                'ii -- it may be any one of AA, AE, AP, AS, FM, GU, MH, MP, PR, PW, UM or VI
                If State = "AA" Or State = "AE" Then GoTo DoTe
                If State = "AP" Or State = "AS" Then GoTo DoTe
                If State = "FM" Or State = "GU" Then GoTo DoTe
                If State = "MH" Or State = "MP" Then GoTo DoTe
                If State = "PR" Or State = "PW" Then GoTo DoTe
                If State = "UM" Or State = "VI" Then GoTo DoTe
                '
                'iii - the state(s) must be valid to US
                Xtest = State + "~"
                If Xtest = "~" Then Xtest = "**~"
                ' WasStates holds codes each followed by "~"; appending "~" to the state, as in
                ' "MO~", makes IndexOf look for the code followed by its separator.
                If WasStates.IndexOf(Xtest) < 0 Then GoTo NextRec
                '
DoTe:           'skip the record if the call is in the temp db of non-active calls
                ' Non-active entries are matched by call and system id together, so an entry whose
                ' system id is not listed passes even if the same call is listed under another id.
                AddEnAmHdInTempDbYn(ConnectTempNaCalls, HisCall, SysId)
                If AddEnAmHdSubResults = "in-db" Then GoTo NextRec
                '
                'LastName
                LastName = Parts(10).Trim()
                ' Names go through JgCap and are cut to 50 and 35 characters, the widths used for
                ' LastName and FirstName throughout this method.
                LastName = JgCap(LastName)
                If LastName.Length > 50 Then LastName = LastName.Substring(0, 50)
                'FirstName
                FirstName = Parts(8).Trim()
                FirstName = JgCap(FirstName)
                If FirstName.Length > 35 Then FirstName = FirstName.Substring(0, 35)
                ' if he has no first name and no last name, use the entity name
                If FirstName = "" And LastName = "" Then
                    ' An entity with no personal names, such as a club, gets its entity name as
                    ' LastName, cut to 50 characters but not passed through JgCap.
                    LastName = Parts(7).Trim()
                    If LastName.Length > 50 Then LastName = LastName.Substring(0, 50)
                End If
                'Street
                Street = Parts(15).Trim()
                Street = JgCap(Street)
                If Street.Length > 50 Then Street = Street.Substring(0, 50)
                ' Field 19 is used only when field 15 is blank, so Street holds one or the other,
                ' never both.
                If Street = "" Then
                    Street = Parts(19).Trim()
                    If Street.Length > 50 Then Street = Street.Substring(0, 50)
                End If
                'City
                City = Parts(16).Trim()
                City = JgCap(City)
                If City.Length > 30 Then City = City.Substring(0, 30)
                'County
                County = ""
                'Zip
                Zip = Parts(18).Trim()
                ' Dashes are removed and only the first five characters kept: "12345-6789" becomes
                ' "123456789" and then "12345".
                Zip = Zip.Replace("-", "")
                If Zip.Length > 5 Then Zip = Zip.Substring(0, 5)
                'Country
                Country = "United States"
                'DxccPrefix
                DxccPrefix = "K"
                ' Country and DxccPrefix start as the mainland values and are overridden for the
                ' listed state codes; any code not listed, including bypass codes such as AA or
                ' PW, keeps "United States" and "K".
                If State = "AK" Then Country = "Alaska"
                If State = "AK" Then DxccPrefix = "KL"
                If State = "AS" Then Country = "American Samoa (island)"
                If State = "AS" Then DxccPrefix = "KH8 (AS)"
                If State = "GU" Then Country = "Guam (island)"
                If State = "GU" Then DxccPrefix = "KH2"
                If State = "HI" Then Country = "Hawaii (islands)"
                If State = "HI" Then DxccPrefix = "KH6"
                If State = "MP" Then Country = "Mariana Islands"
                If State = "MP" Then DxccPrefix = "KH0"
                If State = "PR" Then Country = "Puerto Rico (island)"
                If State = "PR" Then DxccPrefix = "KP3"
                If State = "VI" Then Country = "Virgin Islands"
                If State = "VI" Then DxccPrefix = "KP2"
                'LatX
                LatX = ""
                'LongX
                LongX = ""
                'Grid
                Grid = ""
                'DtLic
                DtLic = ""
                'DtLicExp
                DtLicExp = ""
                'Class
                ThisClass = ""
                'PrevCall
                PrevCall = ""
                'Trustee
                Trustee = ""
                'Vanity
                Vanity = ""
                '-----
                AddEnAmHdLatLongGrid(ConToUsZcDb, State, Zip, County, LatX, LongX, Grid)
                ' Grid is recomputed here from whatever LatX and LongX now hold and again
                ' discarded unless it is six characters long.
                If AddEnAmHdSubResults = "ok" Then
                    ConvertLatLongToGrid(LatX, LongX, Grid)
                    If Grid.Length <> 6 Then
                        Grid = ""
                    End If
                End If
                ' The AM and HD lookups' result flags are not tested: a missing row simply leaves
                ' those columns as the blanks preset above.
                AddEnAmHdClassPrevCall(ConnectAddEnAm, HisCall, SysId, ThisClass, PrevCall, Trustee)
                'AddEnAm returns
                '   ThisClass   = (for SysId) Class from the Am db
                '   PrevCall    = (for SysId) PrevCall from the Am db
                '   Trustee     = (for SysId) ClubTrustee from the Am db
                AddEnAmHdDateLicVanity(ConnectAddEnHd, HisCall, SysId, DtLic, DtLicExp, Vanity)
                'AddEnHd returns
                '   DtLic       = (for SysId) DateLicensedYmd from the Hd db
                '   DtLicExp    = (for SysId) DateLicExpiresYmd from the Hd db
                '   Vanity      = (for SysId) VanityCallYn from the Hd db
                'add a new record to the new UsVeCbDb
                UsVeCbValues = "Values ('" + HisCall + "', '" + LastName + "', '" + FirstName + "', '" + Street + "', '" + City + "', '" + State + "', '" + County + "', '" + Zip + "', '" + Country + "', '" + DxccPrefix + "', '" + LatX + "', '" + LongX + "', '" + Grid + "', '" + DtLic + "', '" + DtLicExp + "', '" + ThisClass + "', '" + PrevCall + "', '" + TypeStation + "', '" + Trustee + "', '" + Vanity + "' )"
                ' One INSERT per accepted line over the connection opened before the loop; the 20
                ' values follow UsVeCbFields in order.
                Dim CmdAddEnUs As String = "INSERT INTO CallbookTable " + UsVeCbFields + UsVeCbValues
                Dim CommandAddEnUs As OleDb.OleDbCommand = New OleDb.OleDbCommand(CmdAddEnUs, ConnectAddEnUs)
                CommandAddEnUs.ExecuteNonQuery()
                NumNewUsCalls += 1

NextRec:        '-----
                'give user a status report every 1000 entries
                If NumRecsRead = 1 Or NumRecsRead Mod 1000 = 0 Then
                    ' Status text refreshes on the first line and every 1,000th; Refresh repaints
                    ' the label at once, since the loop does not otherwise let the form process
                    ' messages.
                    Xtest = NumRecsRead.ToString("###,###,##0") + " "
                    LabEnV.Text = Xtest
                    LabEnV.Refresh()
                    ' Every 10,000 lines the loop pauses 4 seconds; PauseForFewSeconds calls
                    ' DoEvents before and after its wait.
                    If NumRecsRead Mod 10000 = 0 Then PauseForFewSeconds(4)
                End If
            End While
            ' give user the final status report
            LabEnV.Text = NumRecsRead.ToString("###,###,##0") + " "
            LabEnV.Refresh()
            ' GetDateTime sets NowLocalTimeHm, which is appended to the step's end-time label.
            GetDateTime()
            LabEnEt.Text += NowLocalTimeHm
            LabEnEt.Refresh()
            LabTotUv.Text = NumNewUsCalls.ToString("###,###,##0") + " "
            LabTotUv.Refresh()
            ' In a "both" run NumNewVeCalls already holds the Canadian count, so this label shows
            ' the combined total.
            NumNewTotCalls = NumNewVeCalls + NumNewUsCalls
            LabTotV.Text = NumNewTotCalls.ToString("###,###,##0") + " "
            LabTotV.Refresh()
            '
            ConnectAddEnAm.Close()
            ConnectAddEnAm.Dispose()
            ConnectAddEnHd.Close()
            ConnectAddEnHd.Dispose()
            ConnectTempNaCalls.Close()
            ConnectTempNaCalls.Dispose()
            ConnectAddEnUs.Close()
            ConnectAddEnUs.Dispose()
            ConToUsZcDb.Close()
            ConToUsZcDb.Dispose()
            EnTfp.Close()
            PauseForFewSeconds(2)
            Ok = True
        Catch Exc As Exception
            Dim ExcMsg As String = Exc.Message.ToString()
            MessageBoxText = "FormNuCb  ..  Add-En-Am-Hd-To-New-Cb-Db" + vbCrLf + vbCrLf + ExcMsg
            CommonErrorAbortRoutine()
        End Try
    End Sub
    ''' <summary>
    ''' Builds the Canadian rows from amateur-win.txt, a fixed-width file. Each line starting with V
    ''' is read by character position, stored as a club when its club name and address are usable
    ''' and as an individual otherwise, given a class from its qualification letters and, when its
    ''' postal code is in VeZipCodeTable, coordinates and a grid.
    ''' </summary>
    Private Sub AddVeRecsToNewUsVeCbDb(ByRef Ok As Boolean)
        Try
            ' A US-only run returns here with Ok untouched; ButtonStart_Click does not call this
            ' method in that case.
            If WhichCbDbToReBuild = "fcc" Then Exit Sub
            Ok = False
            Dim DtaNumElements As Integer
            Dim VeLatitude As Single
            Dim VeLongitude As Single
            Dim Temp As String
            Dim RecordAsString As String
            Dim UsZcLat As String
            Dim UsZcLong As String
            Dim VeSysId As String
            Dim LastName As String
            Dim FirstName As String
            Dim Street As String
            Dim City As String
            Dim County As String
            Dim State As String
            Dim Zip As String
            Dim Country As String
            Dim DxccPrefix As String
            Dim PrevCall As String
            Dim DtLic As String
            Dim DtLicExp As String
            Dim ThisClass As String
            Dim TypeStation As String
            Dim Vanity As String
            Dim Trustee As String
            Dim Latitude As String
            Dim Longitude As String
            Dim Grid As String
            Dim ClubName As String
            Dim ClubStreet As String
            Dim ClubCity As String
            Dim ClubProv As String
            Dim ClubZip As String

            ' Reads the converted copy written by ConvertVeFileFromLinToWin, not the downloaded
            ' amateur.txt.
            Dim VeTextFpAm As New FileIO.TextFieldParser(FullNameOfAmateurWinTxt)

            ' Same new database as the US builder; in a "both" run this method runs first, after
            ' the old rows were deleted.
            Dim CnAddVeUs As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + FullNameOfNewUsVeDb
            Dim ConnectAddVeUs As New OleDb.OleDbConnection(CnAddVeUs)
            ConnectAddVeUs.Open()

            Dim ConToUsZcDb As OleDb.OleDbConnection
            Dim CnUsZcDb As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + FullNameOfDocDirOthS
            ConToUsZcDb = New OleDb.OleDbConnection(CnUsZcDb)
            ConToUsZcDb.Open()

            'start at the beginning of the text file
            NumRecsRead = 0
            ' Counter reset here, so it counts only Canadian rows inserted by this run.
            NumNewVeCalls = 0

            While Not VeTextFpAm.EndOfData
                ' Each line is read whole and sliced by fixed positions; it is never split on a
                ' separator.
                RecordAsString = VeTextFpAm.ReadLine()
                NumRecsRead += 1
                '   if it doesn't start with an "V", skip it
                If Not RecordAsString.StartsWith("V", StringComparison.CurrentCultureIgnoreCase) Then GoTo NextVeRecord

                'call
                VeSysId = RecordAsString.Substring(0, 6)
                ' The first six characters are the call sign; trimmed, they become the Call
                ' column.
                VeSysId = VeSysId.Trim()

                '   if the number of record bytes is outside of a possible range, skip it
                DtaNumElements = RecordAsString.Length
                ' Lines shorter than 196 or longer than 499 characters are skipped.
                If DtaNumElements < 196 Then GoTo NextVeRecord
                ' Shorter lines are padded with spaces to 470 characters, enough to cover the
                ' farthest slice read, the club postal code at 462 to 468, so no Substring below
                ' can run past the end.
                If DtaNumElements > 499 Then GoTo NextVeRecord
                ' pad the record until it is >= 470 bytes
                ' there may not be suitable data at the end of the record
                If DtaNumElements < 470 Then RecordAsString = RecordAsString.PadRight(470, " "c)
                ' recalibrate the number of bytes in the record
                DtaNumElements = RecordAsString.Length

                '   the club name (if any)
                ClubName = RecordAsString.Substring(210, 50).Trim()
                ClubName = ClubName.Replace(Ch34, Ch96)
                ClubName = ClubName.Replace(Ch39, Ch96)
                ' A blank club name sends the line straight to the individual branch.
                If ClubName = "" Then GoTo VeIsAnIndividual
                ClubName = JgCap(ClubName)

                ClubStreet = RecordAsString.Substring(352, 50).Trim()
                ' Placeholder values such as dashes, asterisks or ADDRESS UNKNOWN count as no
                ' street; under Option Compare Text the text test ignores case.
                If ClubStreet = "-" Then ClubStreet = ""
                If ClubStreet = "*" Then ClubStreet = ""
                If ClubStreet = "--" Then ClubStreet = ""
                If ClubStreet = "**" Then ClubStreet = ""
                If ClubStreet = "%%" Then ClubStreet = ""
                If ClubStreet = "***" Then ClubStreet = ""
                If ClubStreet = "ADDRESS UNKNOWN" Then ClubStreet = ""
                ClubStreet = JgCap(ClubStreet)

                ClubCity = RecordAsString.Substring(423, 30).Trim()
                If ClubCity = "" Then ClubCity = ""
                If ClubCity = "-" Then ClubCity = ""
                If ClubCity = "*" Then ClubCity = ""
                If ClubCity = "--" Then ClubCity = ""
                If ClubCity = "**" Then ClubCity = ""
                If ClubCity = "%%" Then ClubCity = ""
                If ClubCity = "***" Then ClubCity = ""
                ' City placeholders are blanked the same way as the street ones, again ignoring
                ' case.
                If ClubCity = "CITY UNKNOWN" Then ClubCity = ""
                ClubCity = JgCap(ClubCity)

                ' The club province must be two characters and contain no ZZ; otherwise it is
                ' blank.
                ClubProv = RecordAsString.Substring(459, 2).ToUpper().Trim()
                If ClubProv.Length <> 2 Then ClubProv = ""
                If ClubProv.IndexOf("ZZ") >= 0 Then ClubProv = ""
                ClubZip = RecordAsString.Substring(462, 7).Trim()
                ' A club postal code under five characters is blanked. In the test that follows,
                ' And binds tighter than Or, so the individual branch is taken when the street is
                ' blank, when both city and province are blank, or when the postal code is blank.
                If ClubZip.Length < 5 Then ClubZip = ""
                '   if the club address is incomplete, use the individual's data
                If ClubStreet = "" Or ClubCity = "" And ClubProv = "" Or ClubZip = "" Then GoTo VeIsAnIndividual

                '   put the call into the new VeDb as a club
                LastName = ClubName
                FirstName = ""
                Street = ClubStreet
                City = ClubCity
                State = ClubProv
                ' The club province must also be in VeStates, codes ending in "~"; an unknown one
                ' falls back to the individual's own address.
                Temp = State + "~"
                If VeStates.IndexOf(Temp) < 0 Then GoTo VeIsAnIndividual
                Zip = ClubZip
                ' A six-character postal code gets a space after its third character, giving the
                ' seven-character form; for example "A1A1A1" becomes "A1A 1A1".
                If Zip.Length = 6 Then
                    Temp = Zip.Substring(0, 3) + " " + Zip.Substring(3, 3)
                    Zip = Temp
                End If
                ' Unlike the province check, a club postal code that is not seven characters after
                ' this step drops the whole line instead of falling back to the individual branch.
                If Zip.Length <> 7 Then GoTo NextVeRecord
                'TypeStation
                TypeStation = "club"
                GoTo VeAddressDone

VeIsAnIndividual:   '-----
                ' Individual fields by position: first name 7-41, last name 43-77, street 79-128,
                ' city 150-179, province 186-187, postal code 189-198.
                FirstName = RecordAsString.Substring(7, 35).Trim()
                FirstName = JgCap(FirstName)
                LastName = RecordAsString.Substring(43, 35).Trim()
                LastName = JgCap(LastName)

                Street = RecordAsString.Substring(79, 50).Trim()
                ' Street placeholders are blanked but the line is kept.
                If Street = "-" Then Street = ""
                If Street = "*" Then Street = ""
                If Street = "--" Then Street = ""
                If Street = "**" Then Street = ""
                If Street = "%%" Then Street = ""
                If Street = "***" Then Street = ""
                If Street = "ADDRESS UNKNOWN" Then Street = ""
                Street = JgCap(Street)

                City = RecordAsString.Substring(150, 30).Trim()
                ' A blank or placeholder city drops the line, while a blank street is allowed.
                If City = "" Then GoTo NextVeRecord
                If City = "-" Then GoTo NextVeRecord
                If City = "*" Then GoTo NextVeRecord
                If City = "--" Then GoTo NextVeRecord
                If City = "**" Then GoTo NextVeRecord
                If City = "%%" Then GoTo NextVeRecord
                If City = "***" Then GoTo NextVeRecord
                If City = "CITY UNKNOWN" Then GoTo NextVeRecord
                City = JgCap(City)

                State = RecordAsString.Substring(186, 2).ToUpper().Trim()
                ' The province must be two characters, free of ZZ and listed in VeStates;
                ' otherwise the line is dropped.
                If State.Length <> 2 Then GoTo NextVeRecord
                If State.IndexOf("ZZ") >= 0 Then GoTo NextVeRecord
                Temp = State + "~"
                If VeStates.IndexOf(Temp) < 0 Then GoTo NextVeRecord

                ' Same postal-code rule as for clubs: six characters gain a space, and anything
                ' other than seven characters drops the line.
                Zip = RecordAsString.Substring(189, 10).ToUpper().Trim()
                If Zip.Length = 6 Then
                    Temp = Zip.Substring(0, 3) + " " + Zip.Substring(3, 3)
                    Zip = Temp
                End If
                If Zip.Length <> 7 Then GoTo NextVeRecord
                'TypeStation
                TypeStation = "individual"

VeAddressDone:  '-----
                '   Class
                ThisClass = ""
                ' Characters 200-208 hold qualification letters; the first match in the order E,
                ' D, C, B, A sets the class, so "ABC" yields "VE 12 wpm". No letter leaves Class
                ' blank.
                Temp = RecordAsString.Substring(200, 9).ToUpper().Trim()
                If Temp.IndexOf("E") >= 0 Then ThisClass = "VE basic-honors"
                If Temp.IndexOf("D") >= 0 And ThisClass = "" Then ThisClass = "VE advanced"
                If Temp.IndexOf("C") >= 0 And ThisClass = "" Then ThisClass = "VE 12 wpm"
                If Temp.IndexOf("B") >= 0 And ThisClass = "" Then ThisClass = "VE 5 wpm"
                If Temp.IndexOf("A") >= 0 And ThisClass = "" Then ThisClass = "VE basic"
                '-----
                County = ""
                ' Location fields are reset for every line so a failed lookup cannot carry over
                ' the previous line's values; County is never filled for Canadian rows.
                Latitude = ""
                Longitude = ""
                Grid = ""
                ' A new command and reader are made for each line on the shared zip connection;
                ' the reader is closed at ProcFinis before the next query.
                Dim CnToUsZcDb As String = "SELECT * FROM VeZipCodeTable WHERE ZipCode = '" + Zip + "' "
                Dim commandUsZcDb As OleDb.OleDbCommand = New OleDb.OleDbCommand(CnToUsZcDb, ConToUsZcDb)
                Dim ReaderUsZcDb As OleDb.OleDbDataReader = commandUsZcDb.ExecuteReader()
                ' An unknown postal code skips only the coordinates; the row is still inserted
                ' with blank latitude, longitude and grid.
                If Not ReaderUsZcDb.HasRows Then GoTo ProcFinis
                '
                ReaderUsZcDb.Read()
                '
                Temp = ReaderUsZcDb("ZipCode").ToString.Trim().ToUpper()
                If Temp <> Zip Then GoTo ProcFinis
                '
                UsZcLat = ReaderUsZcDb("Latitude").ToString.Trim()
                ' Same coordinate rules as AddEnAmHdLatLongGrid: CSng throws on non-numeric text,
                ' values at or beyond 90 and 180 in size are blanked, and a blanked half blanks
                ' the other.
                VeLatitude = CSng(UsZcLat)
                If Math.Abs(VeLatitude) >= 90 Then UsZcLat = ""
                '
                UsZcLong = ReaderUsZcDb("Longitude").ToString.Trim()
                VeLongitude = CSng(UsZcLong)
                If Math.Abs(VeLongitude) >= 180 Then UsZcLong = ""
                '
                If UsZcLat = "" Then UsZcLong = ""
                If UsZcLong = "" Then UsZcLat = ""
                '
                Latitude = UsZcLat
                Longitude = UsZcLong
                '
                If Latitude = "" Or Longitude = "" Then GoTo ProcFinis
                ' Grid is kept only when ConvertLatLongToGrid returns six characters.
                ConvertLatLongToGrid(Latitude, Longitude, Grid)
                If Grid.Length <> 6 Then
                    Grid = ""
                End If
                '
ProcFinis:      '-----
                ' ProcFinis lies inside the loop, so the jumps above land here and still reach the
                ' insert; it is not an exit from the method.
                If Not ReaderUsZcDb.IsClosed Then ReaderUsZcDb.Close()
                '
                Country = "Canada"
                DxccPrefix = "VE"
                DtLic = ""
                DtLicExp = ""
                PrevCall = ""
                Trustee = ""
                Vanity = ""
                ' Dates, previous call, trustee and vanity are always blank for Canadian rows; the
                ' call sign from the first six characters fills Call.
                UsVeCbValues = "Values ('" + VeSysId + "', '" + LastName + "', '" + FirstName + "', '" + Street + "', '" + City + "', '" + State + "', '" + County + "', '" + Zip + "', '" + Country + "', '" + DxccPrefix + "', '" + Latitude + "', '" + Longitude + "', '" + Grid + "', '" + DtLic + "', '" + DtLicExp + "', '" + ThisClass + "', '" + PrevCall + "', '" + TypeStation + "', '" + Trustee + "', '" + Vanity + "' )"

                Dim CmdAddVeUs As String = "INSERT INTO CallbookTable " + UsVeCbFields + UsVeCbValues
                Dim CommandAddVeUs As OleDb.OleDbCommand = New OleDb.OleDbCommand(CmdAddVeUs, ConnectAddVeUs)
                CommandAddVeUs.ExecuteNonQuery()
                NumNewVeCalls += 1

NextVeRecord:   '-----
                'give user a status report every 1000 entries
                If NumRecsRead = 1 Or NumRecsRead Mod 1000 = 0 Then
                    ' Same status rule as the EN loop: first line and every 1,000th.
                    Temp = NumRecsRead.ToString("###,###,##0") + " "
                    LabRpt2V.Text = Temp
                    LabRpt2V.Refresh()
                    ' The pause comes every 20,000 lines here, against 10,000 in the EN loop.
                    If NumRecsRead Mod 20000 = 0 Then PauseForFewSeconds(4)
                End If

            End While
            ' this is always the final step
            LabRpt2V.Text = NumRecsRead.ToString("###,###,##0") + " "
            LabRpt2V.Refresh()
            GetDateTime()
            LabRpt2Et.Text += NowLocalTimeHm
            LabRpt2Et.Refresh()
            LabTotCv.Text = NumNewVeCalls.ToString("###,###,##0") + " "
            LabTotCv.Refresh()
            '
            VeTextFpAm.Close()
            ' The parser and both connections are released before Ok is set.
            ConToUsZcDb.Close()
            ConToUsZcDb.Dispose()
            ConnectAddVeUs.Close()
            ConnectAddVeUs.Dispose()

            PauseForFewSeconds(2)
            ' Ok becomes True only after the whole file was read and every insert ran without an
            ' exception.
            Ok = True
        Catch Exc As Exception
            Dim ExcMsg As String = Exc.Message.ToString()
            MessageBoxText = "FormNuCb  ..  Add-Ve-Recs-To-New-UsVeCbDb" + vbCrLf + vbCrLf + ExcMsg
            CommonErrorAbortRoutine()
        End Try
    End Sub
    ''' <summary>
    ''' Reads HD.DAT once and splits its licence-header lines in two: status "A" goes to a fresh
    ''' HdTable database with dates and a vanity flag, every other status to a fresh temporary
    ''' non-active table. AddEnAmHdToNewUsVeCbDb later uses both, so this must run before it.
    ''' </summary>
    Private Sub BuildTempNaCallsAndHdDbs(ByRef Ok As Boolean)
        Try
            Dim NumElements As Integer
            Dim RecordAsString As String
            Dim Xsql As String
            Dim Temp As String
            Dim Parts(55) As String
            Dim HdDateLic As String
            Dim HdDateLicExp As String
            Dim HdLicenceInProcess As String
            Dim HdVanity As String
            Dim Xcall As String
            Dim HdSysId As String
            ' HdTable columns in insert order.
            Dim HdFields As String = "(Call, UniqueSysId, DateLicensedYmd, DateLicExpiresYmd, VanityCallYn) "

            Ok = False

            '   delete the file if it already exists
            FullNameOfTempNaCallsDb = FullNameOfUsVeDownloadDir + "TempNaCalls"
            ' CopyFile below does not overwrite, so an earlier TempNaCalls has to be deleted
            ' before the skeleton is copied in.
            If File.Exists(FullNameOfTempNaCallsDb) Then
                My.Computer.FileSystem.DeleteFile(FullNameOfTempNaCallsDb)
            End If
            '   create a temporary NA call db
            '   Skel call db is a copy of the db with a table layout and no data rows
            Dim NaField As String = "(Call, UniqueSysId, LicStatus) "
            ' The skeleton databases live in the program folder and hold only the table layout;
            ' copying one gives an empty table to fill.
            FullNameOfSkelNonActCalls = PathOfProgramDir + IO.Path.DirectorySeparatorChar + "SkelNaCalls"
            My.Computer.FileSystem.CopyFile(FullNameOfSkelNonActCalls, FullNameOfTempNaCallsDb)
            Dim NaCn As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + FullNameOfTempNaCallsDb
            Dim NaConnect As OleDb.OleDbConnection = New OleDb.OleDbConnection(NaCn)
            NaConnect.Open()
            '
            '   delete the file if it already exists
            FullNameOfHdDb = FullNameOfUsVeDownloadDir + "HdDb"
            ' Same delete-then-copy rule for the HD database.
            If File.Exists(FullNameOfHdDb) Then
                My.Computer.FileSystem.DeleteFile(FullNameOfHdDb)
            End If
            '   recreate the Hd db for every run because the "Skel-Hd" file may be updated.  Build the db from the "Skel-Hd" file.
            FullNameOfSkelHdDb = PathOfProgramDir + IO.Path.DirectorySeparatorChar + "SkelHd"
            My.Computer.FileSystem.CopyFile(FullNameOfSkelHdDb, FullNameOfHdDb)
            Dim CnHd As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + FullNameOfHdDb
            Dim HdConnect As OleDb.OleDbConnection = New OleDb.OleDbConnection(CnHd)
            HdConnect.Open()

            ' HD.DAT was located by ButtonStart_Click with the folder's own spelling of the name.
            Dim TfpHd As New FileIO.TextFieldParser(FullNameOfHdDatFile)
            '
            NumRecsRead = 0
            NumNonAct = 0
            Parts.Initialize()

            While Not TfpHd.EndOfData
                RecordAsString = TfpHd.ReadLine()
                ' Same quote and underscore replacement as the EN and AM builders, applied before
                ' splitting.
                RecordAsString = RecordAsString.Replace(Ch34, Ch96)
                RecordAsString = RecordAsString.Replace(Ch39, Ch96)
                RecordAsString = RecordAsString.Replace(Ch95, Ch45)

                NumRecsRead += 1
                Parts = RecordAsString.Split("|"c)
                NumElements = Parts.GetLength(0)

                ' HD lines with fewer than 48 fields are skipped; the indexes read below go only
                ' up to 8.
                If NumElements < 48 Then GoTo HdNextRec
                '
                '   parts(0) = record type
                '   parts(1) = unique system identifier
                '   parts(4) = callsign
                '   parts(5) = license status
                '   parts(6) = radio service code
                '   parts(7) = date licensed mm/dd/yyyy
                '   parts(8) = license expiration date mm/dd/yyyy
                '
                'i    -- It MUST BE an HD row,
                If Parts(0).ToUpper().Trim() <> "HD" Then GoTo HdNextRec

                'ii    -- the unique system identifier must not be blank
                HdSysId = Parts(1).ToUpper().Trim()
                ' The system id must be 5 to 9 characters, the same rule the AM and EN builders
                ' apply.
                If HdSysId.Length < 5 Then GoTo HdNextRec
                If HdSysId.Length > 9 Then GoTo HdNextRec

                'iii   -- accept only "HA" and "HV"
                Xcall = Parts(6).ToUpper().Trim()
                ' Only radio service codes HA and HV are kept, for both outputs; lines with other
                ' codes are in neither table, so EN lines for them pass the non-active test but
                ' find no HD row.
                If Xcall <> "HA" And Xcall <> "HV" Then GoTo HdNextRec

                'iv
                'Callsign ... We want a US call so it MUST BEGIN WITH "A, W, K  or N"
                Xsql = Parts(4).ToUpper().Trim()
                ' Same call-length and first-letter rule as the other FCC builders.
                If Xsql.Length < 3 Then GoTo HdNextRec
                If Xsql.Length > 6 Then GoTo HdNextRec
                Temp = Xsql.Substring(0, 1)
                If Temp <> "A" And Temp <> "K" And Temp <> "N" And Temp <> "W" Then GoTo HdNextRec
                'v
                HdLicenceInProcess = Parts(5).ToUpper().Trim()
                '   an active license goes into the Hd db, any other status goes into the temp Na db
                If HdLicenceInProcess = "A" Then GoTo HdActive
                '
                'vi    insert a temp Na record
                Dim NaQue As String = "Values ('" + Xsql + "', '" + HdSysId + "', '" + HdLicenceInProcess + "' )"
                ' A non-active entry stores call, system id and the raw status letter; the EN
                ' builder only tests whether the call and id pair is present.
                Dim NaCmd As String = "INSERT INTO TempExpFccCallsTable " + NaField + NaQue
                Dim NaCommand As OleDb.OleDbCommand = New OleDb.OleDbCommand(NaCmd, NaConnect)
                NaCommand.ExecuteNonQuery()
                ' Non-active lines never reach the HdTable insert.
                GoTo HdNextRec

HdActive:       '-----
                'date licensed
                HdDateLic = ""
                Temp = Parts(7).ToUpper().Trim()
                ' A date is used only when it is exactly 10 characters; mm/dd/yyyy is rearranged
                ' by taking characters 6-9, 0-1 and 3-4 joined with dashes, giving yyyy-mm-dd. Any
                ' other length stores blank.
                If Temp.Length = 10 Then
                    HdDateLic = Temp.Substring(6, 4) + "-" + Temp.Substring(0, 2) + "-" + Temp.Substring(3, 2)
                End If
                'HdDateLicExp
                HdDateLicExp = ""
                Temp = Parts(8).ToUpper().Trim()
                If Temp.Length = 10 Then
                    HdDateLicExp = Temp.Substring(6, 4) + "-" + Temp.Substring(0, 2) + "-" + Temp.Substring(3, 2)
                End If
                'HdVanity
                HdVanity = ""
                Temp = Parts(6).ToUpper().Trim()
                ' HV marks a vanity call with "Y"; HA leaves the flag blank rather than "N".
                If Temp = "HV" Then HdVanity = "Y"
                '
                Dim HdQue As String = "Values ('" + Xsql + "', '" + HdSysId + "', '" + HdDateLic + "', '" + HdDateLicExp + "', '" + HdVanity + "' )"
                Dim HdCmd As String = "INSERT INTO HdTable " + HdFields + HdQue
                Dim HdCommand As OleDb.OleDbCommand = New OleDb.OleDbCommand(HdCmd, HdConnect)
                ' One INSERT per active line over the connection opened before the loop.
                HdCommand.ExecuteNonQuery()

HdNextRec:      '-----
                NumNonAct += 1
                'give user a status report every 1000 entries
                If NumRecsRead = 1 Or NumRecsRead Mod 1000 = 0 Then
                    Temp = NumRecsRead.ToString("###,###,##0") + " "
                    LabHdV.Text = Temp
                    LabHdV.Refresh()
                    ' Pauses come every 50,000 lines in this step.
                    If NumRecsRead Mod 50000 = 0 Then PauseForFewSeconds(4)
                End If

            End While
            ' give a final status report
            LabHdV.Text = NumRecsRead.ToString("###,###,##0") + " "
            LabHdV.Refresh()
            GetDateTime()
            LabHdEt.Text += NowLocalTimeHm
            LabHdEt.Refresh()
            '
            TfpHd.Close()
            NaConnect.Close()
            NaConnect.Dispose()
            HdConnect.Close()
            HdConnect.Dispose()
            '
            PauseForFewSeconds(2)
            ' Ok becomes True only after the whole file was read and both databases were closed.
            Ok = True

        Catch Exc As Exception
            Dim ExcMsg As String = Exc.Message.ToString()
            MessageBoxText = "FormNuCb  ..  Build-Temp-Na-Calls-And-Hd-Dbs" + vbCrLf + vbCrLf + ExcMsg
            CommonErrorAbortRoutine()
        End Try
    End Sub
    ''' <summary>
    ''' Rewrites amateur.txt byte by byte into VeTfOut.txt: every LF becomes exactly one CR LF,
    ''' quotes become backquotes, selected byte values become plain letters and any remaining value
    ''' above 126 becomes a space. The result is checked, renamed to amateur-win.txt and its path
    ''' stored for AddVeRecsToNewUsVeCbDb.
    ''' </summary>
    Private Sub ConvertVeFileFromLinToWin(ByRef Ok As Boolean)
        Try
            ' A US-only run returns here with Ok untouched; ButtonStart_Click does not call this
            ' method then.
            If WhichCbDbToReBuild = "fcc" Then Exit Sub
            Ok = False

            Dim VeBytesIn() As Byte
            Dim VeByte As Byte
            Dim VeBytesInTotal As Integer
            Dim VeBytesInNow As Integer
            Dim VeBytesOutTotal As Integer
            Dim VeBytesOutNow As Integer
            Dim VeCharByte As String
            Dim VeTest As String
            Dim VeTf1 As String
            Dim VeTf2 As String
            Dim TestNumBytesInEach As Integer
            Dim TestModulusForStatus As Integer

            '   amateur.txt is a Linux file ... (change quotes and other sloppy symbols, and end every line with Cr Lf)
            VeTf1 = FullNameOfUsVeDownloadDir + "VeTfIn.txt"
            VeTf2 = FullNameOfUsVeDownloadDir + "VeTfOut.txt"
            '
            '   always copy the original amateur.txt file as VeTf1
            My.Computer.FileSystem.CopyFile(FullNameOfAmateurTxt, VeTf1, True)
            ' The whole copy is read into memory at once, and the size limits below bound that
            ' array.
            VeBytesIn = My.Computer.FileSystem.ReadAllBytes(VeTf1)
            VeBytesInTotal = VeBytesIn.GetLength(0)
            ' Files under 1,000 bytes or over 50,000,000 bytes leave Ok False and jump to the exit
            ' label; ButtonStart_Click then reports the file as missing or corrupted.
            If VeBytesInTotal < 1000 Then GoTo ConvertVeFileFromLinToWinExit
            If VeBytesInTotal > 50000000 Then GoTo ConvertVeFileFromLinToWinExit
            '
            'the number of bytes out can not be more than 2% (.02) greater than the number of bytes in
            VeBytesOutTotal = CInt(VeBytesInTotal * 1.02)
            ' Each lone LF grows the output by one byte, so the buffer is 2% larger than the
            ' input; with VB's inclusive upper bound a 1,000,000-byte input gets indexes 0 to
            ' 1,020,000. Lines of 196 characters or more add at most about 0.5%.
            Dim VeBytesOut(VeBytesOutTotal) As Byte
            VeBytesOutNow = 0
            NumRecsRead = 0

            '   read every byte and convert invalid characters
            TestNumBytesInEach = 3999999
            TestModulusForStatus = 4000000
            ' Testing only lowers the pause step; the conversion itself is the same.
            If Testing = True Then TestModulusForStatus = 35000

            For VeBytesInNow = 0 To VeBytesInTotal - 1
                VeByte = VeBytesIn(VeBytesInNow)
                '   convert byte (to string) for test, convert, then copy to output byte array
                VeCharByte = VeByte.ToString()
                ' Each byte is compared as its decimal text, so "10" means LF; any other byte goes
                ' straight to the mapping table.
                If VeCharByte <> "10" Then GoTo CopyTheOtherChar
                ' An LF as the very first output byte is written as CR LF without looking back,
                ' which also avoids reading index -1 below.
                If VeBytesOutNow = 0 Then GoTo CopyTheCr
                '
                NumRecsRead += 1
                '   if the previous character was a Cr, copy this Lf as it is
                VeByte = VeBytesIn(VeBytesInNow - 1)
                VeTest = VeByte.ToString()
                ' An LF already preceded by CR is copied as is, because that CR was copied just
                ' before it; a lone LF becomes CR LF. Either way each line ends in one CR LF.
                If VeTest = "13" Then GoTo CopyTheOtherChar
                '
CopyTheCr:      '-----
                ' The string literals "13" and "10" are converted to Byte by VB's implicit
                ' conversion.
                VeBytesOut(VeBytesOutNow) = "13"
                VeBytesOutNow += 1
                VeBytesOut(VeBytesOutNow) = "10"
                VeBytesOutNow += 1
                GoTo NextVeByte

CopyTheOtherChar:   '-----
                ' Quotes become backquotes and underscores dashes, the same replacements the FCC
                ' builders make per line; the tests that follow replace selected byte values with
                ' plain letters.
                If VeCharByte = "34" Then VeCharByte = "96"
                If VeCharByte = "39" Then VeCharByte = "96"
                If VeCharByte = "95" Then VeCharByte = "45"
                If VeCharByte = "131" Then VeCharByte = "97"
                If VeCharByte = "132" Then VeCharByte = "97"
                If VeCharByte = "133" Then VeCharByte = "97"
                If VeCharByte = "134" Then VeCharByte = "97"
                If VeCharByte = "142" Then VeCharByte = "65"
                If VeCharByte = "143" Then VeCharByte = "65"
                If VeCharByte = "160" Then VeCharByte = "97"
                If VeCharByte = "166" Then VeCharByte = "97"
                '-----
                If VeCharByte = "128" Then VeCharByte = "67"
                If VeCharByte = "135" Then VeCharByte = "99"
                '-----
                If VeCharByte = "130" Then VeCharByte = "101"
                If VeCharByte = "136" Then VeCharByte = "101"
                If VeCharByte = "137" Then VeCharByte = "101"
                If VeCharByte = "138" Then VeCharByte = "101"
                If VeCharByte = "144" Then VeCharByte = "69"
                '-----
                If VeCharByte = "139" Then VeCharByte = "105"
                If VeCharByte = "140" Then VeCharByte = "105"
                If VeCharByte = "141" Then VeCharByte = "105"
                If VeCharByte = "161" Then VeCharByte = "105"
                '-----
                If VeCharByte = "164" Then VeCharByte = "110"
                If VeCharByte = "165" Then VeCharByte = "78"
                '-----
                If VeCharByte = "147" Then VeCharByte = "111"
                If VeCharByte = "148" Then VeCharByte = "111"
                If VeCharByte = "149" Then VeCharByte = "111"
                If VeCharByte = "153" Then VeCharByte = "79"
                If VeCharByte = "162" Then VeCharByte = "111"
                If VeCharByte = "167" Then VeCharByte = "111"
                '-----
                If VeCharByte = "129" Then VeCharByte = "117"
                If VeCharByte = "150" Then VeCharByte = "117"
                If VeCharByte = "151" Then VeCharByte = "117"
                If VeCharByte = "154" Then VeCharByte = "85"
                If VeCharByte = "163" Then VeCharByte = "117"
                '-----
                If VeCharByte = "152" Then VeCharByte = "121"
                '-----
                If VeCharByte = "146" Then VeCharByte = "96"

                If VeCharByte = "191" Then VeCharByte = "105"
                '-----
                If VeCharByte = "192" Then VeCharByte = "65"
                If VeCharByte = "194" Then VeCharByte = "65"
                If VeCharByte = "195" Then VeCharByte = "65"
                '-----
                If VeCharByte = "199" Then VeCharByte = "67"
                '-----
                If VeCharByte = "200" Then VeCharByte = "69"
                If VeCharByte = "201" Then VeCharByte = "69"
                If VeCharByte = "202" Then VeCharByte = "69"
                If VeCharByte = "203" Then VeCharByte = "69"
                '-----
                If VeCharByte = "206" Then VeCharByte = "73"
                '-----
                If VeCharByte = "212" Then VeCharByte = "79"
                '-----
                If VeCharByte = "216" Then VeCharByte = "48"
                '-----
                If VeCharByte = "219" Then VeCharByte = "85"
                If VeCharByte = "220" Then VeCharByte = "85"
                '-----
                If VeCharByte = "224" Then VeCharByte = "97"
                If VeCharByte = "228" Then VeCharByte = "97"
                If VeCharByte = "229" Then VeCharByte = "97"
                '-----
                If VeCharByte = "231" Then VeCharByte = "99"
                '-----
                If VeCharByte = "232" Then VeCharByte = "101"
                If VeCharByte = "233" Then VeCharByte = "101"
                If VeCharByte = "234" Then VeCharByte = "101"
                If VeCharByte = "235" Then VeCharByte = "101"

                If VeCharByte = "238" Then VeCharByte = "105"
                If VeCharByte = "239" Then VeCharByte = "105"
                '-----
                If VeCharByte = "241" Then VeCharByte = "110"
                '-----
                If VeCharByte = "244" Then VeCharByte = "111"
                If VeCharByte = "246" Then VeCharByte = "111"
                '-----
                If VeCharByte = "250" Then VeCharByte = "117"
                If VeCharByte = "252" Then VeCharByte = "117"

                ' Whatever is still above 126 after the table becomes 32, a space, so the output
                ' holds only values 0 to 126.
                If CInt(VeCharByte) > 126 Then VeCharByte = "32"
                '-----
                VeBytesOut(VeBytesOutNow) = CByte(VeCharByte)
                ' The output index advances only for bytes actually written; CR LF writes above
                ' advance it twice.
                VeBytesOutNow += 1
NextVeByte:     '-----
                'give user a status report every 1000 entries
                If NumRecsRead = 1 Or NumRecsRead Mod 1000 = 0 Then
                    ' This check runs for every byte, so the label is rewritten on every byte
                    ' while the line count is 1 or a multiple of 1,000; the pause also needs the
                    ' byte index to be a multiple of TestModulusForStatus.
                    VeTest = NumRecsRead.ToString("###,##0") + " "
                    LabRpt1V.Text = VeTest
                    LabRpt1V.Refresh()
                    If VeBytesInNow Mod TestModulusForStatus = 0 Then PauseForFewSeconds(4)
                End If
            Next

            ' The buffer is trimmed to the bytes actually written before saving, so no unused zero
            ' bytes reach the file.
            Array.Resize(VeBytesOut, VeBytesOutNow)
            My.Computer.FileSystem.WriteAllBytes(VeTf2, VeBytesOut, False)
            ' The output is read back as text and must contain at least one CR LF; if not, both
            ' temp files are deleted and Ok stays False.
            VeTest = My.Computer.FileSystem.ReadAllText(VeTf2)
            VeBytesInNow = VeTest.IndexOf(vbCrLf)
            If VeBytesInNow < 0 Then
                My.Computer.FileSystem.DeleteFile(VeTf1)
                My.Computer.FileSystem.DeleteFile(VeTf2)
                GoTo ConvertVeFileFromLinToWinExit
            End If

            ' looks to be a valid Ve file ... rename it
            If File.Exists(VeTf1) Then My.Computer.FileSystem.DeleteFile(VeTf1)
            ' RenameFile takes only the new name and keeps the folder;
            ' DeleteOldFilesFromDownloadDir already removed any earlier amateur-win.txt that would
            ' block the rename.
            My.Computer.FileSystem.RenameFile(VeTf2, "amateur-win.txt")
            ' The Canadian builder reads this path, so it is set only after the rename ran.
            FullNameOfAmateurWinTxt = FullNameOfUsVeDownloadDir + "amateur-win.txt"
            LabRpt1V.Text = "ok "
            LabRpt1V.Refresh()
            GetDateTime()
            LabRpt1Et.Text += NowLocalTimeHm
            LabRpt1Et.Refresh()
            Ok = True
            PauseForFewSeconds(2)

' Early exits jump here, still inside the Try, so they end the method with Ok False and without
' reaching the Catch.
ConvertVeFileFromLinToWinExit:
        Catch Exc As Exception
            Dim ExcMsg As String = Exc.Message.ToString()
            MessageBoxText = "FormNuCb  ..  Convert-Ve-File-From-Lin-To-Win" + vbCrLf + vbCrLf + ExcMsg
            CommonErrorAbortRoutine()
        End Try
    End Sub
    ''' <summary>
    ''' Reads AM.DAT into a fresh AmTable database copied from the SkelAm skeleton, one row per
    ''' accepted line with call, system id, class name, previous call and club trustee;
    ''' AddEnAmHdClassPrevCall reads it back by call and system id.
    ''' </summary>
    Private Sub CreateAnAmDb(ByRef Ok As Boolean)
        Try
            Dim NumElements As Integer
            Dim RecordAsString As String
            Dim Parts(20) As String
            Dim Xtest As String
            Dim AmClass As String
            Dim ThisClass As String
            Dim Code As String
            Dim AmPrevCall As String
            Dim AmSysId As String
            Dim AmClub As String
            ' AmTable columns in insert order.
            Dim AmFields As String = "(Call, UniqueSysId, Class, PrevCall, ClubTrustee) "

            Ok = False

            ' The parser reads AM.DAT, a text file, not the database that is replaced below.
            Dim AmTfp As New FileIO.TextFieldParser(FullNameOfAmDatFile)

            FullNameOfAmDb = FullNameOfUsVeDownloadDir + "AmDb"
            ' CopyFile does not overwrite, so an earlier AmDb is deleted first.
            If File.Exists(FullNameOfAmDb) Then
                My.Computer.FileSystem.DeleteFile(FullNameOfAmDb)
            End If

            '     Skel call db is a copy of the db with a table layout and no data rows
            '     recreate the AmDb file for every run because the "Skel-Am" file may be updated.  Build the db from the "Skel-Am" file.
            FullNameOfSkelAmDb = PathOfProgramDir + IO.Path.DirectorySeparatorChar + "SkelAm"
            My.Computer.FileSystem.CopyFile(FullNameOfSkelAmDb, FullNameOfAmDb)
            Dim CnAmUs As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + FullNameOfAmDb
            Dim ConnectAmUs As OleDb.OleDbConnection = New OleDb.OleDbConnection(CnAmUs)
            ConnectAmUs.Open()

            NumRecsRead = 0
            NumAmRecs = 0
            Parts.Initialize()

            While Not AmTfp.EndOfData
                RecordAsString = AmTfp.ReadLine()
                RecordAsString = RecordAsString.Replace(Ch34, Ch96)
                RecordAsString = RecordAsString.Replace(Ch39, Ch96)
                RecordAsString = RecordAsString.Replace(Ch95, Ch45)

                NumRecsRead += 1
                Parts = RecordAsString.Split("|"c)
                NumElements = Parts.GetLength(0)

                ' AM lines with fewer than 16 fields are skipped; field 15, the previous call, is
                ' the highest index read.
                If NumElements < 16 Then GoTo AmNextRec
                'parts(0) = record type
                'parts(1) = unique system identifier
                'parts(4) = callsign
                'parts(5) = operator class
                'parts(8) = club trustee callsign
                'parts(15)= previous callsign

                'i    -- It MUST BE an AM row,
                If Parts(0).ToUpper().Trim() <> "AM" Then GoTo AmNextRec
                ' ii    -- the unique system identifier must not be blank
                Xtest = Parts(1).ToUpper().Trim()
                ' The system id must be 5 to 9 characters, as in the EN and HD builders.
                If Xtest.Length < 5 Then GoTo AmNextRec
                If Xtest.Length > 9 Then GoTo AmNextRec
                AmSysId = Xtest
                'iii   --  callsign
                Xtest = Parts(4).ToUpper().Trim()
                If Xtest.Length < 3 Then GoTo AmNextRec
                If Xtest.Length > 6 Then GoTo AmNextRec
                Code = Xtest.Substring(0, 1)
                'it MUST BEGIN WITH "A, W, K  or N" ..valid first char for a US call
                If Code <> "A" And Code <> "K" And Code <> "N" And Code <> "W" Then GoTo AmNextRec
                ' iV   -- operator class
                Code = Parts(5).ToUpper().Trim()
                ' Class codes N, T, P, G, A and E map to names; any other code stores a blank
                ' class, but the row is still inserted.
                AmClass = ""
                If Code = "N" Then AmClass = "Novice"
                If Code = "T" Then AmClass = "Tech"
                If Code = "P" Then AmClass = "Tech Plus"
                If Code = "G" Then AmClass = "General"
                If Code = "A" Then AmClass = "Advanced"
                If Code = "E" Then AmClass = "Extra"
                'AmClass
                ThisClass = AmClass
                'PrevCall
                AmPrevCall = Parts(15).ToUpper().Trim()
                ' Previous call and trustee are cut to 6 characters, the longest call the builders
                ' accept.
                If AmPrevCall.Length > 6 Then AmPrevCall = AmPrevCall.Substring(0, 6)
                'Trustee
                AmClub = Parts(8).ToUpper().Trim()
                If AmClub.Length > 6 Then AmClub = AmClub.Substring(0, 6)
                ' Xtest holds the call at this point, while AmSysId keeps the system id checked
                ' earlier.
                Dim AmQue As String = "Values ('" + Xtest + "', '" + AmSysId + "', '" + ThisClass + "', '" + AmPrevCall + "', '" + AmClub + "' )"
                Dim AmCmd As String = "INSERT INTO AmTable " + AmFields + AmQue
                Dim AmCommand As OleDb.OleDbCommand = New OleDb.OleDbCommand(AmCmd, ConnectAmUs)
                AmCommand.ExecuteNonQuery()
                NumAmRecs += 1

AmNextRec:      '-----
                'give user a status report every 1000 entries
                If NumRecsRead = 1 Or NumRecsRead Mod 1000 = 0 Then
                    Code = NumRecsRead.ToString("###,###,##0") + " "
                    LabAmV.Text = Code
                    LabAmV.Refresh()
                    ' Pauses come every 100,000 lines in this step.
                    If NumRecsRead Mod 100000 = 0 Then PauseForFewSeconds(4)
                End If

            End While
            ' give user the final status report
            LabAmV.Text = NumRecsRead.ToString("###,###,##0") + " "
            LabAmV.Refresh()
            GetDateTime()
            LabAmEt.Text += NowLocalTimeHm
            LabAmEt.Refresh()

            AmTfp.Close()
            ConnectAmUs.Close()
            ConnectAmUs.Dispose()

            PauseForFewSeconds(2)
            Ok = True
        Catch Exc As Exception
            Dim ExcMsg As String = Exc.Message.ToString()
            MessageBoxText = "FormNuCb  ..  Create-The-Am-Db" + vbCrLf + vbCrLf + ExcMsg
            CommonErrorAbortRoutine()
        End Try
    End Sub
    ''' <summary>
    ''' Removes the temporary files an earlier run may have left in the download folder, including
    ''' UsVeCbDb; ButtonStart_Click calls it before copying the installed callbook to UsVeCbDb,
    ''' since that copy and the later renames do not overwrite.
    ''' </summary>
    Private Sub DeleteOldFilesFromDownloadDir()
        Try
            Dim TempName As String
            Dim N1 As String = FullNameOfUsVeDownloadDir

            'delete the amateur-win.txt file
            TempName = N1 + "amateur-win.txt"
            If File.Exists(TempName) Then
                My.Computer.FileSystem.DeleteFile(TempName)
            End If

            'delete the AmDb
            TempName = N1 + "AmDb"
            If File.Exists(TempName) Then
                My.Computer.FileSystem.DeleteFile(TempName)
            End If

            'delete the HdDb
            TempName = N1 + "HdDb"
            If File.Exists(TempName) Then
                My.Computer.FileSystem.DeleteFile(TempName)
            End If

            'delete the TempNaCalls
            TempName = N1 + "TempNaCalls"
            If File.Exists(TempName) Then
                My.Computer.FileSystem.DeleteFile(TempName)
            End If

            'delete the VeTfIn.txt
            TempName = N1 + "VeTfIn.txt"
            If File.Exists(TempName) Then
                My.Computer.FileSystem.DeleteFile(TempName)
            End If

            'delete the VeTfOut.txt
            TempName = N1 + "VeTfOut.txt"
            If File.Exists(TempName) Then
                My.Computer.FileSystem.DeleteFile(TempName)
            End If

            'delete the UsVeCbDb
            TempName = N1 + "UsVeCbDb"
            If File.Exists(TempName) Then
                My.Computer.FileSystem.DeleteFile(TempName)
            End If

        Catch Exc As Exception
            Dim ExcMsg As String = Exc.Message.ToString()
            MessageBoxText = "FormNuCb  ..  Delete-Old-Files-From-Download-Dir" + vbCrLf + vbCrLf + ExcMsg
            CommonErrorAbortRoutine()
        End Try
    End Sub
    ''' <summary>
    ''' Clears the rows about to be rebuilt from the working copy at FullNameOfNewUsVeDb, not from
    ''' the installed database, so the part not being rebuilt carries over unchanged.
    ''' </summary>
    Private Sub DelRecordsFromOldUsVeDb(ByRef Ok As Boolean)
        Try
            Dim SqlStat As String = ""

            Ok = False

            Dim CnCtDffDb As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + FullNameOfNewUsVeDb
            Dim ConToUsVeDb As New OleDb.OleDbConnection(CnCtDffDb)
            ConToUsVeDb.Open()

            ' Canadian rows are recognised only by Country = 'Canada'; US rows, including Alaska,
            ' Hawaii and the island entries, carry another Country and are removed by the US
            ' delete.
            If WhichCbDbToReBuild = "fcc" Then SqlStat = "DELETE FROM CallBookTable WHERE Country <> 'Canada' "
            If WhichCbDbToReBuild = "can" Then SqlStat = "DELETE FROM CallBookTable WHERE Country = 'Canada' "
            If WhichCbDbToReBuild = "both" Then SqlStat = "DELETE FROM CallBookTable"
            ' With no choice set, Ok stays False and the caller aborts.
            If SqlStat = "" Then GoTo ProcExit

            Dim CmDeleOldalls As OleDb.OleDbCommand = New OleDb.OleDbCommand(SqlStat, ConToUsVeDb)
            CmDeleOldalls.ExecuteNonQuery()

            ConToUsVeDb.Close()
            ConToUsVeDb.Dispose()
            Ok = True
ProcExit:   '-----
        Catch Exc As Exception
            Dim ExcMsg As String = Exc.Message.ToString()
            MessageBoxText = "FormNuCb  ..  Del-Fcc-Recs-From-Old-UsVeCb" + vbCrLf + vbCrLf + ExcMsg
            CommonErrorAbortRoutine()
        End Try
    End Sub
    ''' <summary>
    ''' Shows a fixed warning that the run cannot continue and that the previous callbook remains
    ''' usable, then returns to the main form through ButtonExit_Click.
    ''' </summary>
    Private Sub DisplayAbortingMessage()
        Dim Temp As String
        Temp = "The program is unable to go any further." + vbCrLf + vbCrLf + "You should be able to continue using your previous callbook database."
        MessageBoxText = Temp
        MessageBoxTitleBar = "  Unable to go any further."
        DispWarningOrNoteDialogBox("h", "N", "W", MessageBoxTitleBar, False, False, "ok")
        ButtonExit_Click(Nothing, Nothing)
    End Sub
    ''' <summary>
    ''' First finishing step: removes a UsVeCb-Old left by an earlier run, so FinishStep3 can rename
    ''' the installed database to that name.
    ''' </summary>
    Private Sub FinishStep2()
        '   remove the "Old" db if it exists from a previous run
        Try
            FullNameOfOldUsVeDb = PathOfDocFilesDir + IO.Path.DirectorySeparatorChar + "UsVeCb-Old"
            If File.Exists(FullNameOfOldUsVeDb) Then
                My.Computer.FileSystem.DeleteFile(FullNameOfOldUsVeDb)
            End If
            '-----
            LabFinalX.Text = "step 2"
            LabFinalX.Refresh()

        Catch Exc As Exception
            Dim ExcMsg As String = Exc.Message.ToString()
            MessageBoxText = "FormNuCb  ..  Finish-Step-2" + vbCrLf + vbCrLf + ExcMsg
            CommonErrorAbortRoutine()
        End Try
    End Sub
    ''' <summary>
    ''' Renames the installed callbook to UsVeCb-Old in its own folder; FinishStep4 copies without
    ''' overwriting, so the original name has to be freed first. If no installed database exists,
    ''' nothing is renamed.
    ''' </summary>
    Private Sub FinishStep3()
        '   rename the original callbook db in the Docs files dir to UsVeCb-Old
        Try
            If File.Exists(FullNameOfDocDirUsVeDb) Then
                My.Computer.FileSystem.RenameFile(FullNameOfDocDirUsVeDb, "UsVeCb-Old")
            End If
            '-----
            LabFinalX.Text = "step 3"
            LabFinalX.Refresh()
        Catch Exc As Exception
            Dim ExcMsg As String = Exc.Message.ToString()
            MessageBoxText = "FormNuCb  ..  Finish-Step-3" + vbCrLf + vbCrLf + ExcMsg
            CommonErrorAbortRoutine()
        End Try
    End Sub
    ''' <summary>
    ''' Copies the working database into the installed callbook's path; the copy fails if
    ''' FinishStep3 did not free that name.
    ''' </summary>
    Private Sub FinishStep4()
        '   copy the newly created db from UsVeDownloadDir to the docs files dir
        Try
            My.Computer.FileSystem.CopyFile(FullNameOfNewUsVeDb, FullNameOfDocDirUsVeDb)
            PauseForFewSeconds(2)
            '------
            LabFinalX.Text = "step 4"
            LabFinalX.Refresh()
        Catch Exc As Exception
            Dim ExcMsg As String = Exc.Message.ToString()
            MessageBoxText = "FormNuCb  ..  Finish-Step-4" + vbCrLf + vbCrLf + ExcMsg
            CommonErrorAbortRoutine()
        End Try
    End Sub
    ''' <summary>
    ''' Runs after FinishStep4, so deleting the new database here removes only the working copy in
    ''' the download folder.
    ''' </summary>
    Private Sub FinishStep4b()
        'delete temp files from the download dir
        'delete amateur-win.txt          ... VE file created in the download dir
        'delete TempNaCalls              ... download dir
        'delete AmDb                     ... download dir
        'delete HdDb                     ... download dir
        'delete UsVeCbDb                 ... the new db, already copied to the docs dir
        Try
            ' File.Exists returns False for an unset path, so names never assigned in this run,
            ' such as the US temp files in a Canada-only run, are skipped.
            If File.Exists(FullNameOfAmateurWinTxt) Then
                My.Computer.FileSystem.DeleteFile(FullNameOfAmateurWinTxt)
            End If

            If File.Exists(FullNameOfTempNaCallsDb) Then
                My.Computer.FileSystem.DeleteFile(FullNameOfTempNaCallsDb)
            End If

            If File.Exists(FullNameOfAmDb) Then
                My.Computer.FileSystem.DeleteFile(FullNameOfAmDb)
            End If

            If File.Exists(FullNameOfHdDb) Then
                My.Computer.FileSystem.DeleteFile(FullNameOfHdDb)
            End If

            If File.Exists(FullNameOfNewUsVeDb) Then
                My.Computer.FileSystem.DeleteFile(FullNameOfNewUsVeDb)
            End If
        Catch Exc As Exception
            Dim ExcMsg As String = Exc.Message.ToString()
            MessageBoxText = "FormNuCb  ..  Finish-Step-4b" + vbCrLf + vbCrLf + ExcMsg
            CommonErrorAbortRoutine()
        End Try
    End Sub
    ''' <summary>
    ''' Holds the UI thread for ns seconds by polling the clock; an ns outside 2 to 16 becomes 5, so
    ''' PauseForFewSeconds(20) waits 5 seconds.
    ''' </summary>
    Private Sub PauseForFewSeconds(ByVal ns As Integer)
        Try
            ' number of seconds to pause
            If ns < 2 Or ns > 16 Then
                ns = 5
            End If
            ' DoEvents before and after lets pending paints and input run; during the wait itself
            ' the form does not respond.
            Application.DoEvents()
            DtNow = Now
            DtNp16s = Now.AddSeconds(ns)
            ' Busy loop: it rereads Now until the deadline set above has passed.
            While DtNow < DtNp16s
                DtNow = Now
            End While
            Application.DoEvents()
        Catch Exc As Exception
            Dim ExcMsg As String = Exc.Message.ToString()
            MessageBoxText = "FormNuCb  ..  Pause-For-Few-Seconds" + vbCrLf + vbCrLf + ExcMsg
            CommonErrorAbortRoutine()
        End Try
    End Sub
    ''' <summary>
    ''' Places every control from the screen ratios and form sizes held elsewhere, using one font
    ''' and one row height for all labels and buttons.
    ''' </summary>
    Private Sub ReSizeTheForm()
        Try
            ' align form to top left of usable screen
            Me.Top = FormTop
            Me.Left = FormLeft
            Me.Width = FormWidth
            Me.Height = FormHeight
            '-----
            Dim FontSize As Single = 12.0F
            ' Font size steps up with the screen ratios: both above 1.16 give 14 points, both
            ' above 1.33 give 16, otherwise 12; ratios of 1.25 and 1.20 give 14.
            If ScrWidRatio > 1.16 And ScrHtRatio > 1.16 Then FontSize = 14.0F
            If ScrWidRatio > 1.33 And ScrHtRatio > 1.33 Then FontSize = 16.0F
            Dim FontSt1 As Font = New Font(TbDummy.Font.Name, FontSize, TbDummy.Font.Style, TbDummy.Font.Unit)
            ' The right-edge margin scales with the screen width ratio: 16 pixels at a ratio of 1,
            ' 20 at 1.25.
            Dim RtEdgeWid As Integer = CInt(16.0F * ScrWidRatio)
            Dim Mm As Integer
            Dim Nn As Integer
            Dim Oo As Integer
            Dim Pp As Integer
            Dim Rt As Integer
            '-----
            LabRtEdge.BorderStyle = BorderStyle.None
            LabRtEdge.Width = CInt(16.0F * ScrWidRatio)
            LabRtEdge.Dock = DockStyle.Right
            LabRtEdge.Visible = False
            ' Docked right, LabRtEdge's Left becomes the right margin Rt that the right-aligned
            ' controls measure from.
            Rt = LabRtEdge.Left
            '-----
            TbDummy.Font = FontSt1
            ' TbDummy takes the new font first, so its height Ht becomes the row height for every
            ' control sized below.
            Dim Ht As Integer = TbDummy.Height
            '-----
            LabExpDt.Left = RtEdgeWid
            LabExpDt.Font = FontSt1
            LabExpDt.Width = CInt(LabExpDt.Width * ScrWidRatio)
            LabExpDt.Height = Ht
            ' Mm is the right edge of LabExpDt, used to right-align LabStartTi and LabTotUv under
            ' it.
            Mm = LabExpDt.Left + LabExpDt.Width
            '-----
            LabRunDt.BorderStyle = BorderStyle.None
            LabRunDt.Top = CInt(20.0F * ScrHtRatio)
            LabRunDt.Left = LabExpDt.Left
            LabRunDt.Font = FontSt1
            LabRunDt.Width = CInt(LabRunDt.Width * ScrWidRatio)
            LabRunDt.Height = Ht
            '-----
            LabStartTi.Font = FontSt1
            LabStartTi.Top = LabRunDt.Top
            LabStartTi.Width = CInt(LabStartTi.Width * ScrWidRatio)
            LabStartTi.Left = Mm - LabStartTi.Width
            LabStartTi.Height = Ht
            '-----
            LabEndTi.Font = FontSt1
            LabEndTi.Top = LabRunDt.Top
            LabEndTi.Width = CInt(LabEndTi.Width * ScrWidRatio)
            LabEndTi.Left = Rt - LabEndTi.Width
            LabEndTi.Height = Ht
            '-----
            ButtonQm.Top = LabStartTi.Top
            ButtonQm.Width = CInt(ButtonQm.Width * ScrWidRatio)
            Nn = LabStartTi.Left + LabStartTi.Width
            Oo = LabEndTi.Left - Nn
            ' ButtonQm is centred in the gap between LabStartTi and LabEndTi: with Nn 300, Oo 200
            ' and a 60-wide button, Pp is 70 and the button starts at 370.
            Pp = CInt((Oo - ButtonQm.Width) / 2)
            ButtonQm.Left = Nn + Pp
            ButtonQm.Font = FontSt1
            ButtonQm.Height = Ht
            '-----
            LabExpDt.Top = LabRunDt.Top + LabRunDt.Height + (6 * FormRowSpace)
            ' Groups of rows are separated by 6 * FormRowSpace and rows inside a group by 2 *
            ' FormRowSpace; the value and end-time columns reuse the left and width of the
            ' LabExpDt row.
            LabExpDtV.Top = LabExpDt.Top
            LabExpDtV.Left = LabExpDt.Left + LabExpDt.Width + (2 * FormRowSpace)
            LabExpDtV.Font = FontSt1
            LabExpDtV.Width = CInt(LabExpDtV.Width * ScrWidRatio)
            LabExpDtV.Height = Ht
            LabExpDtEt.Top = LabExpDt.Top
            LabExpDtEt.Left = LabEndTi.Left
            LabExpDtEt.Font = FontSt1
            LabExpDtEt.Width = LabEndTi.Width
            LabExpDtEt.Height = Ht
            '-----
            LabRpt1.Top = LabExpDt.Top + LabExpDt.Height + (6 * FormRowSpace)
            LabRpt1.Left = LabRunDt.Left
            LabRpt1.Font = FontSt1
            LabRpt1.Width = LabExpDt.Width
            LabRpt1.Height = Ht
            LabRpt1V.Top = LabRpt1.Top
            LabRpt1V.Left = LabExpDtV.Left
            LabRpt1V.Font = FontSt1
            LabRpt1V.Width = LabExpDtV.Width
            LabRpt1V.Height = Ht
            LabRpt1Et.Top = LabRpt1.Top
            LabRpt1Et.Left = LabExpDtEt.Left
            LabRpt1Et.Font = FontSt1
            LabRpt1Et.Width = LabExpDtEt.Width
            LabRpt1Et.Height = Ht
            '-----
            LabRpt2.Top = LabRpt1.Top + LabRpt1.Height + (2 * FormRowSpace)
            LabRpt2.Left = LabRunDt.Left
            LabRpt2.Font = FontSt1
            LabRpt2.Width = LabRpt1.Width
            LabRpt2.Height = Ht
            LabRpt2V.Top = LabRpt2.Top
            LabRpt2V.Left = LabRpt1V.Left
            LabRpt2V.Font = FontSt1
            LabRpt2V.Width = LabRpt1V.Width
            LabRpt2V.Height = Ht
            LabRpt2Et.Top = LabRpt2.Top
            LabRpt2Et.Left = LabRpt1Et.Left
            LabRpt2Et.Font = FontSt1
            LabRpt2Et.Width = LabRpt1Et.Width
            LabRpt2Et.Height = Ht
            '-----
            LabHd.Top = LabRpt2.Top + LabRpt2.Height + (6 * FormRowSpace)
            LabHd.Left = LabRunDt.Left
            LabHd.Font = FontSt1
            LabHd.Width = LabRpt1.Width
            LabHd.Height = Ht
            LabHdV.Top = LabHd.Top
            LabHdV.Left = LabRpt1V.Left
            LabHdV.Font = FontSt1
            LabHdV.Width = LabRpt1V.Width
            LabHdV.Height = Ht
            LabHdEt.Top = LabHd.Top
            LabHdEt.Left = LabRpt1Et.Left
            LabHdEt.Font = FontSt1
            LabHdEt.Width = LabRpt1Et.Width
            LabHdEt.Height = Ht
            '-----
            LabAm.Top = LabHd.Top + LabHd.Height + (2 * FormRowSpace)
            LabAm.Left = LabRunDt.Left
            LabAm.Font = FontSt1
            LabAm.Width = LabRpt1.Width
            LabAm.Height = Ht
            LabAmV.Top = LabAm.Top
            LabAmV.Left = LabRpt1V.Left
            LabAmV.Font = FontSt1
            LabAmV.Width = LabRpt1V.Width
            LabAmV.Height = Ht
            LabAmEt.Top = LabAm.Top
            LabAmEt.Left = LabRpt1Et.Left
            LabAmEt.Font = FontSt1
            LabAmEt.Width = LabRpt1Et.Width
            LabAmEt.Height = Ht
            '-----
            LabEn.Top = LabAm.Top + LabAm.Height + (2 * FormRowSpace)
            LabEn.Left = LabRunDt.Left
            LabEn.Font = FontSt1
            LabEn.Width = LabRpt1.Width
            LabEn.Height = Ht
            LabEnV.Top = LabEn.Top
            LabEnV.Left = LabRpt1V.Left
            LabEnV.Font = FontSt1
            LabEnV.Width = LabRpt1V.Width
            LabEnV.Height = Ht
            LabEnEt.Top = LabEn.Top
            LabEnEt.Left = LabRpt1Et.Left
            LabEnEt.Font = FontSt1
            LabEnEt.Width = LabRpt1Et.Width
            LabEnEt.Height = Ht
            '-----
            LabFinal.Top = LabEn.Top + LabEn.Height + (6 * FormRowSpace)
            LabFinal.Left = LabRunDt.Left
            LabFinal.Font = FontSt1
            LabFinal.Width = LabRpt1.Width
            LabFinal.Height = Ht
            LabFinalX.Top = LabFinal.Top
            LabFinalX.Left = LabRpt1V.Left
            LabFinalX.Font = FontSt1
            LabFinalX.Width = LabRpt1V.Width
            LabFinalX.Height = Ht
            LabFinalEt.Top = LabFinal.Top
            LabFinalEt.Left = LabRpt1Et.Left
            LabFinalEt.Font = FontSt1
            LabFinalEt.Width = LabRpt1Et.Width
            LabFinalEt.Height = Ht
            '-----
            LabBot.BorderStyle = BorderStyle.None
            LabBot.Height = CInt(12.0F * ScrHtRatio)
            LabBot.Dock = DockStyle.Bottom
            ' LabBot ends with height Ht docked to the bottom, so its Top is the line the start
            ' button row sits above.
            LabBot.Height = Ht
            LabBot.Visible = False
            '-----
            ButtonStart.Top = LabBot.Top - Ht
            ' The start button, hidden TbDummy and hidden PanelNoFoc share one row, placed left to
            ' right with FormColSpace between them.
            ButtonStart.Left = LabRunDt.Left
            ButtonStart.Font = FontSt1
            ButtonStart.Width = CInt(ButtonStart.Width * ScrWidRatio)
            ButtonStart.Height = Ht
            '-----
            TbDummy.Top = ButtonStart.Top
            TbDummy.Left = (ButtonStart.Left + ButtonStart.Width) + FormColSpace
            TbDummy.Visible = False
            '-----
            PanelNoFoc.Top = ButtonStart.Top
            PanelNoFoc.Left = (TbDummy.Left + TbDummy.Width) + FormColSpace
            PanelNoFoc.BorderStyle = BorderStyle.None
            PanelNoFoc.Visible = False
            '-----
            LabTotC.Height = Ht
            ' The totals row sits 4 * FormRowSpace above the button row.
            LabTotC.Top = ButtonStart.Top - (4 * FormRowSpace) - LabTotC.Height
            LabTotC.Left = LabRpt1.Left
            LabTotC.Font = FontSt1
            LabTotC.Width = CInt(LabTotC.Width * ScrWidRatio)
            '-----
            LabTotCv.Top = LabTotC.Top
            LabTotCv.Left = LabTotC.Left + LabTotC.Width + FormColSpace
            LabTotCv.Font = FontSt1
            LabTotCv.Width = CInt(LabTotCv.Width * ScrWidRatio)
            LabTotCv.Height = Ht
            '-----
            LabTotUv.Font = FontSt1
            LabTotUv.Top = LabTotC.Top
            LabTotUv.Width = CInt(LabTotUv.Width * ScrWidRatio)
            LabTotUv.Left = Mm - LabTotUv.Width
            LabTotUv.Height = Ht
            '-----
            LabTotU.Font = FontSt1
            LabTotU.Top = LabTotC.Top
            LabTotU.Width = CInt(LabTotU.Width * ScrWidRatio)
            LabTotU.Left = LabTotUv.Left - FormColSpace - LabTotU.Width
            LabTotU.Height = Ht
            '-----
            LabTotV.Font = FontSt1
            LabTotV.Top = LabTotC.Top
            LabTotV.Width = CInt(LabTotV.Width * ScrWidRatio)
            ' The overall total is right-aligned to Rt, like LabEndTi and ButtonExit.
            LabTotV.Left = Rt - LabTotV.Width
            LabTotV.Height = Ht
            '-----
            LabTot.Font = FontSt1
            LabTot.Top = LabTotC.Top
            LabTot.Width = CInt(LabTot.Width * ScrWidRatio)
            LabTot.Left = LabTotV.Left - FormColSpace - LabTot.Width
            LabTot.Height = Ht
            '-----
            LabDone.Top = ButtonStart.Top
            ' LabDone shares LabTotU's column and stays hidden until a run starts.
            LabDone.Left = LabTotU.Left
            LabDone.BorderStyle = BorderStyle.None
            LabDone.Font = FontSt1
            LabDone.Width = LabTotU.Width
            LabDone.Height = Ht
            LabDone.Visible = False
            '-----
            ButtonExit.Font = FontSt1
            ButtonExit.Top = ButtonStart.Top
            ButtonExit.Width = CInt(ButtonExit.Width * ScrWidRatio)
            ButtonExit.Left = Rt - ButtonExit.Width
            ButtonExit.Height = Ht
            '-----

        Catch Exc As Exception
            Dim ExcMsg As String = Exc.Message.ToString()
            MessageBoxText = "FormNuCb  ..  ReSize-The-Form" + vbCrLf + vbCrLf + ExcMsg
            CommonErrorAbortRoutine()
        End Try
    End Sub

    ''' <summary>
    ''' Shows the help and requirements note; any answer other than yes returns to the main form.
    ''' FormNuCb_Load calls it directly, so it appears as soon as the form opens.
    ''' </summary>
    Private Sub ButtonQm_Click(sender As Object, e As EventArgs) Handles ButtonQm.Click
        '-----
        Dim Temp As String
        Dim What1 As String

        '   display help and requirement screen
        What1 = "   How to Rebuild the (US/Canadian) callbook database."
        Temp = "Note .. rebuilding a database that contains over 900,000 records requires a moderately powerful computer.  If your computer doesn't have enough ram, it will run for awhile and then stop." + vbCrLf + vbCrLf + "On my desktop computer, it takes an hour to rebuild the (US/Canadian) callbooks." + vbCrLf + vbCrLf + "Prior to continuing, you may want to go back to the main screen and click the (help) button and print the topic .. Updating the built-in (US/Canadian) callbook.       Do you want to contrinue ?"
        MessageBoxText = Temp
        MessageBoxTitleBar = What1
        DispWarningOrNoteDialogBox("h", "N", "N", MessageBoxTitleBar, True, False, "cancel")

        If MessageBoxResponse <> "yes" Then
            ButtonExit_Click(Nothing, Nothing)
        End If
    End Sub
    ''' <summary>
    ''' Returns to the main form: the marker tells FormMm which form it is coming back from, and
    ''' this form is hidden rather than closed.
    ''' </summary>
    Private Sub ButtonExit_Click(sender As Object, e As EventArgs) Handles ButtonExit.Click
        Try
            ' return to the main screen
            ReturningToFormMmFrom = "Other-Rebuild-UsVeCb"
            FormMm.Show()
            Me.Hide()
            FormMm.ReturningFromAnotherForm()

        Catch Exc As Exception
            Dim ExcMsg As String = Exc.Message.ToString()
            MessageBoxText = "FormNuCb  ..  Button-Exit-Click" + vbCrLf + vbCrLf + ExcMsg
            CommonErrorAbortRoutine()
        End Try
    End Sub
    ''' <summary>
    ''' Runs the whole rebuild: picks the part, finds and checks the input files, counts the
    ''' installed rows, makes a working copy, runs the builders in dependency order, and after
    ''' confirmation installs the new database. Every failure before confirmation shows a message
    ''' and returns to the main form with the installed database unchanged.
    ''' </summary>
    Private Sub ButtonStart_Click(sender As Object, e As EventArgs) Handles ButtonStart.Click
        Dim CurrCalls As Long
        Dim OldUsVeCalls As Long
        Try
            Dim FormPck1 As New FormPck1
            Dim What1 As String
            Dim What2 As String
            Dim NumChars As Integer
            Dim Temp As String
            Dim Ok1 As Boolean
            Dim DlgKind As String
            Dim DlgOpt As String
            Dim AbortText As String
            Dim AbortTitle As String

            ' Help is disabled once a run is being set up.
            ButtonQm.Enabled = False
            DispPickMesBoxTitleBar = "  Select which part of the (US/Canadian) callbook database you want to rebuild."
            ' The pick dialog reads its text and button count from these shared values and returns
            ' 1, 2 or 3 in MessageBoxResponse, which is cleared first so an earlier answer cannot
            ' be taken.
            What1 = "  Click 1 for both US and Canadian calls." + vbCrLf + vbCrLf + "  Click 2 for US calls only." + vbCrLf + vbCrLf + "  Click 3 for Canadian calls only." + vbCrLf
            MessageBoxText = What1
            DispPickMesBoxNumButtons = 3
            MessageBoxResponse = ""

            '   display a dialog box to decide if us, ve or both callbooks should be rebuilt
            FormPck1.ShowDialog()
            Application.DoEvents()
            FormPck1.Hide()
            Application.DoEvents()
            FormPck1.Dispose()

            ' Any answer other than 1, 2 or 3 leaves the choice empty and ends the click without
            ' doing anything.
            WhichCbDbToReBuild = ""
            If MessageBoxResponse = "1" Then
                WhichCbDbToReBuild = "both"
                UsVeOrUsVe = "(Us/Canadian)"
            End If
            If MessageBoxResponse = "2" Then
                WhichCbDbToReBuild = "fcc"
                UsVeOrUsVe = "(Us)"
            End If
            If MessageBoxResponse = "3" Then
                WhichCbDbToReBuild = "can"
                UsVeOrUsVe = "(Canadian)"
            End If
            If WhichCbDbToReBuild = "" Then GoTo ProcFinis
            '-----
            What1 = "(amateur.txt)"
            ' Only the dialog title changes; the chosen file itself is used only to find its
            ' folder.
            If WhichCbDbToReBuild = "fcc" Then What1 = "(am.dat)"

            What2 = "  Locate (and Open) the downloaded text file  " + What1

            ' show the file structure to the person
            ' the process will extract the drive and path from the file the person selects and tack on "amateur.txt" "am.dat"
            FullNameOfUsVeDownloadDir = "C:\"
            ' The dialog starts at C:\ and accepts .txt or .dat files.
            With OpenFileDialog1
                .FileName = ""
                .Filter = " data files |*.txt;*.dat"
                .InitialDirectory = FullNameOfUsVeDownloadDir
                .Title = What2
                .RestoreDirectory = True
            End With

            If OpenFileDialog1.ShowDialog <> DialogResult.OK Then
                ' user clicked on Cancel or Exit for the file dialog box
                Me.Refresh()
                ButtonExit_Click(Nothing, Nothing)
                GoTo ProcFinis
            End If
            '-----
            Me.Refresh()
            Application.DoEvents()

            ' user clicked on Open for the file dialog box ... resume processing
            Dim TestSafeFilename As String = OpenFileDialog1.SafeFileName.Trim()
            Dim TestFileNameWithPath As String = OpenFileDialog1.FileName.Trim()
            ' The folder is the full name minus the bare name: for C:\Data\amateur.txt, 19 minus
            ' 11 leaves 8 characters, "C:\Data\" with its trailing backslash. Fewer than two
            ' characters throws, which lands in the Catch.
            NumChars = TestFileNameWithPath.Length - TestSafeFilename.Length
            If NumChars < 2 Then
                Throw New Exception("")
            End If
            '   extract the path and everything to the left
            '   should be something like "C:\Users\Owner\Downloads\amateur.txt"
            '   and come up with "C:\Users\Owner\Downloads\"
            FullNameOfUsVeDownloadDir = TestFileNameWithPath.Substring(0, NumChars)
            '-----
            FullNameOfAmateurTxt = FullNameOfUsVeDownloadDir + "amateur.txt"
            FullNameOfEnDatFile = FullNameOfUsVeDownloadDir + "EN.DAT"
            FullNameOfAmDatFile = FullNameOfUsVeDownloadDir + "AM.DAT"
            FullNameOfHdDatFile = FullNameOfUsVeDownloadDir + "HD.DAT"
            ' The folder's own spelling of each name, as Linux names differ by case (e.g. EN.dat).
            For Each Found As String In Directory.GetFiles(FullNameOfUsVeDownloadDir)
                ' Under Option Compare Text these = tests ignore case, so a file named en.dat
                ' matches "EN.DAT" and its actual name replaces the default.
                If Path.GetFileName(Found) = "amateur.txt" Then FullNameOfAmateurTxt = Found
                If Path.GetFileName(Found) = "EN.DAT" Then FullNameOfEnDatFile = Found
                If Path.GetFileName(Found) = "AM.DAT" Then FullNameOfAmDatFile = Found
                If Path.GetFileName(Found) = "HD.DAT" Then FullNameOfHdDatFile = Found
            Next
            '-----
            Ok1 = True
            'if both or Canada is being rebuilt, amateur.txt must exist
            If WhichCbDbToReBuild = "both" Or WhichCbDbToReBuild = "can" Then
                ' Each part requires only its own files: amateur.txt for Canada, EN, AM and HD for
                ' the US, all four for both.
                If Not File.Exists(FullNameOfAmateurTxt) Then Ok1 = False
            End If
            'if both or fcc is being rebuilt, the following must exist
            If WhichCbDbToReBuild = "both" Or WhichCbDbToReBuild = "fcc" Then
                If Not File.Exists(FullNameOfEnDatFile) Then Ok1 = False
                If Not File.Exists(FullNameOfAmDatFile) Then Ok1 = False
                If Not File.Exists(FullNameOfHdDatFile) Then Ok1 = False
            End If

            If Ok1 = False Then
                ' The trailing separator is removed for display: "C:\Data\" is shown as "C:\Data".
                NumChars = FullNameOfUsVeDownloadDir.Length - 1
                What1 = FullNameOfUsVeDownloadDir.Remove(NumChars, 1)
                What2 = "The callbook can not be rebuilt because folder" + vbCrLf + vbCrLf + "     " + What1 + vbCrLf + vbCrLf + "does not contain one of the following files" + vbCrLf + vbCrLf
                Temp = ""
                If WhichCbDbToReBuild = "both" Then Temp = "     amateur.txt,    am.dat,    en.dat,    or  hd.dat" + vbCrLf
                If WhichCbDbToReBuild = "fcc" Then Temp = "     am.dat,    en.dat,    or  hd.dat" + vbCrLf
                If WhichCbDbToReBuild = "can" Then Temp = "     amateur.txt" + vbCrLf
                AbortText = What2 + Temp
                AbortTitle = "   One or more text files are missing."
                DlgKind = "f"
                DlgOpt = "N"
                GoTo ProcAbort
            End If
            '-----
            ButtonStart.Enabled = False
            ' Start and Exit stay disabled while the run is being prepared.
            ButtonExit.Enabled = False

            GetDateTime()
            What1 = NowLocalDateYmd
            ' TodayYmd keeps the run date; the label shows it in the user's date format.
            TodayYmd = What1
            What2 = FormatDateForUser(What1)
            LabRunDt.Text += What2
            LabRunDt.Refresh()
            LabStartTi.Text += NowLocalTimeHm
            LabStartTi.Refresh()
            '-----
            If WhichCbDbToReBuild = "fcc" Then
                '   get the number of US records in the current callbook db
                SqlString = "SELECT count(*) FROM CallBookTable Where Country <> 'Canada' "
                ' CreateConnectionToDb runs the count on the installed database; CurrCalls keeps
                ' it for the final comparison dialog.
                CreateConnectionToDb(FullNameOfDocDirUsVeDb, SqlString, "count", "N")
                CurrCalls = NumDbRecordsFound
                DbConnection.Close()
                DbConnection.Dispose()
                What2 = "The old (US/Canadian) callbook database contains " + CStr(CurrCalls) + " (US) calls. "
            End If
            If WhichCbDbToReBuild = "can" Then
                '   get the number of Canadian records in the current callbook db
                SqlString = "SELECT count(*) FROM CallBookTable Where Country = 'Canada' "
                CreateConnectionToDb(FullNameOfDocDirUsVeDb, SqlString, "count", "N")
                CurrCalls = NumDbRecordsFound
                DbConnection.Close()
                DbConnection.Dispose()
                What2 = "The old (US/Canadian) callbook database contains " + CStr(CurrCalls) + " (Canadian) calls. "
            End If
            If WhichCbDbToReBuild = "both" Then
                '   get the total number of records in the current callbook db
                SqlString = "SELECT count(*) FROM CallBookTable "
                CreateConnectionToDb(FullNameOfDocDirUsVeDb, SqlString, "count", "N")
                CurrCalls = NumDbRecordsFound
                DbConnection.Close()
                DbConnection.Dispose()
                What2 = "The old (US/Canadian) callbook database contains " + CStr(CurrCalls) + " calls. "
            End If

            What1 = vbCrLf + vbCrLf + "Once the rebuilding process starts, the process can not be stopped." + vbCrLf + vbCrLf + "Do you want to continue ?"
            MessageBoxText = What1
            MessageBoxTitleBar = "  Do you want to continue ?"
            ' Declining here returns to the main form before any file is touched.
            DispWarningOrNoteDialogBox("h", "N", "W", MessageBoxTitleBar, True, False, "no")

            If MessageBoxResponse <> "yes" Then
                ButtonExit_Click(Nothing, Nothing)
                GoTo ProcFinis
            End If

            '-----
            LabDone.BorderStyle = BorderStyle.FixedSingle
            LabDone.Text = "working"
            LabDone.Visible = True
            Me.Refresh()
            ' Old temp files go first, so the non-overwriting copy below and the later copies and
            ' renames do not collide with leftovers.
            DeleteOldFilesFromDownloadDir()
            FullNameOfNewUsVeDb = FullNameOfUsVeDownloadDir + "UsVeCbDb"
            ' copy the current UsVeCbDb to the new UsVeCbDb
            My.Computer.FileSystem.CopyFile(FullNameOfDocDirUsVeDb, FullNameOfNewUsVeDb)
            ' From here all work is done on the working copy; the installed database is only read
            ' until the user confirms the replacement, so an abort leaves it untouched.
            Ok1 = False
            If WhichCbDbToReBuild = "fcc" Then
                LabHdV.Text = "working     "
                LabHdV.Refresh()
            End If
            ' The delete must come before any builder, or rebuilt rows would sit beside the old
            ' ones for the same part.
            DelRecordsFromOldUsVeDb(Ok1)
            If Ok1 = False Then
                AbortText = "A new callbook database could not be created because old records could not be deleted."
                AbortTitle = "   Process aborted."
                DlgKind = "h"
                DlgOpt = "N"
                GoTo ProcAbort
            End If
            'DelRecordsFromOldUsVeDb deleted US and/or Can records, depending on which was to be rebuilt
            If WhichCbDbToReBuild = "fcc" Then GoTo DoFccSteps
            ' Canadian steps: conversion must precede loading, because the loader reads the
            ' converted file's path.
            Ok1 = False
            'Convert Ve file from Linux to Win Ve file
            'ok will be set when there are no issues
            ConvertVeFileFromLinToWin(Ok1)

            If Ok1 = False Then
                AbortText = "A new callbook database could not be created." + vbCrLf + vbCrLf + "The (amateur.txt) file is either missing or corrupted."
                AbortTitle = "   Process aborted."
                DlgKind = "h"
                DlgOpt = "N"
                GoTo ProcAbort
            End If

            Ok1 = False
            'From Win VeTxt add clubs and individuals to the newUsVeCbDb
            'ok will be set when there are no issues
            AddVeRecsToNewUsVeCbDb(Ok1)

            ' A failed load aborts before the FCC steps in a "both" run.
            If Ok1 = False Then
                AbortText = "A new callbook database could not be created." + vbCrLf + vbCrLf + "The (amateur.txt) file does not contain valid records."
                DlgKind = "h"
                DlgOpt = "N"
                AbortTitle = "   Process aborted."
                GoTo ProcAbort
            End If

            ' A Canada-only run skips all FCC steps and the "step 1" label.
            If WhichCbDbToReBuild = "can" Then GoTo AskToReplace

DoFccSteps:
            ' US steps in dependency order: the HD and non-active databases, then AM, then EN,
            ' which queries all three.
            Ok1 = False
            'Build temporary Hd and Na dbs
            'ok will be set when there are no issues
            BuildTempNaCallsAndHdDbs(Ok1)

            If Ok1 = False Then
                AbortText = "A new callbook database could not be created." + vbCrLf + vbCrLf + "The (HD.DAT) file does not contain valid records."
                DlgKind = "h"
                DlgOpt = "N"
                AbortTitle = "   Process aborted."
                GoTo ProcAbort
            End If

            Ok1 = False
            '   Build the new temp Am Db
            'ok will be set when there are no issues
            CreateAnAmDb(Ok1)

            If Ok1 = False Then
                AbortText = "A new callbook database could not be created." + vbCrLf + vbCrLf + "The (AM.DAT) file does not contain valid records."
                DlgKind = "h"
                DlgOpt = "N"
                AbortTitle = "   Process aborted."
                GoTo ProcAbort
            End If

            Ok1 = False
            '   From En, add Am and Hd to the new UsVeCbDb
            'ok will be set when there are no issues
            AddEnAmHdToNewUsVeCbDb(Ok1)

            If Ok1 = False Then
                AbortText = "A new callbook database could not be created." + vbCrLf + vbCrLf + "The (EN.DAT) file does not contain valid records."
                DlgKind = "h"
                DlgOpt = "N"
                AbortTitle = "   Process aborted."
                GoTo ProcAbort
            End If

            '-----
            ' step 1 is done
            LabFinalX.Text = "step 1"
            ' The "step 1" label is shown only on runs that included the US steps.
            LabFinalX.Refresh()
            PauseForFewSeconds(2)
            '-----
AskToReplace:
            ' The total counts only rows inserted by this run; for a one-part run CurrCalls also
            ' counts only that part, so the dialog compares like with like.
            NumNewTotCalls = NumNewUsCalls + NumNewVeCalls
            What1 = "Your old (US/Canadian) callbook database contains .. " + CurrCalls.ToString() + " .. calls." + vbCrLf + vbCrLf + "The new callbook database contains .. " + NumNewTotCalls.ToString() + " .. calls." + vbCrLf + vbCrLf + "Do you want to replace your old database with the new database ?" + vbCrLf
            MessageBoxText = What1
            MessageBoxTitleBar = "  Almost done."
            DispWarningOrNoteDialogBox("h", "N", "W", MessageBoxTitleBar, True, False, "no")
            '-----
            If MessageBoxResponse <> "yes" Then
                ' Declining leaves the installed database in place and the working files in the
                ' download folder.
                ButtonExit_Click(Nothing, Nothing)
                GoTo ProcFinis
            End If
            '   finish the last steps here
            '   these are (2) delete the old db if one exists, (3) rename the orig (docs) db, (4) copy the new db to the docs dir, (4b) delete the temp files
            FinishStep2()
            '-----
            PauseForFewSeconds(2)
            ' Steps 2 to 4b must stay in this order: free UsVeCb-Old, rename the installed
            ' database to it, copy the new one in, then delete the temp files including the
            ' working copy.
            FinishStep3()
            '-----
            PauseForFewSeconds(2)
            FinishStep4()
            '-----
            PauseForFewSeconds(2)
            FinishStep4b()
            '-----
            PauseForFewSeconds(2)

            '-----
            NumRecsInDocDirUsVeDb = OldUsVeCalls
            '-----
            LabTotUv.Text = NumNewUsCalls.ToString("###,###,##0") + " "
            ' The labels are rewritten with the final counts after the replacement.
            LabTotUv.Refresh()
            LabTotCv.Text = NumNewVeCalls.ToString("###,###,##0") + " "
            LabTotCv.Refresh()
            NumNewTotCalls = NumNewUsCalls + NumNewVeCalls
            LabTotV.Text = NumNewTotCalls.ToString("###,###,##0") + " "
            LabTotV.Refresh()
            ' The dated marker rows are added after the replacement, so they go into the installed
            ' database rather than into the deleted working copy.
            Me.Refresh()

            ' add date USDb and/or VeDb created records
            AddDateDbCreatedRecs()
            GetDateTime()
            LabFinalEt.Text += NowLocalTimeHm
            LabFinalEt.Refresh()
            LabEndTi.Text += NowLocalTimeHm
            LabEndTi.Refresh()
            LabDone.Text = "finished"
            LabDone.BorderStyle = BorderStyle.FixedSingle
            LabDone.Visible = True
            Me.Refresh()
            ' RebuildUsVeDoneYn changes from "-" to "yes" only on this path.
            RebuildUsVeDoneYn = "yes"
            GoTo ProcFinis

ProcAbort:  '-----
            ' Every abort path sets AbortText, AbortTitle, DlgKind and DlgOpt before jumping here.
            MessageBoxText = AbortText
            MessageBoxTitleBar = AbortTitle
            DispWarningOrNoteDialogBox(DlgKind, DlgOpt, "W", MessageBoxTitleBar, False, False, "ok")
            ' ButtonExit is re-enabled before returning, since it was disabled when the run began.
            ButtonExit.Enabled = True
            ButtonExit_Click(Nothing, Nothing)
            GoTo ProcFinis

ProcFinis:  '-----
            ButtonExit.Enabled = True
        Catch Exc As Exception
            ' CtErr, when not empty, replaces the exception's message in the error text.
            If CtErr = "" Then
                MessageBoxText = "FormNuCb  ..  Button-Start-Click" + vbCrLf + vbCrLf + Exc.Message.ToString()
            End If

            If CtErr <> "" Then
                MessageBoxText = "FormNuCb  ..  Button-Start-Click" + vbCrLf + vbCrLf + CtErr
            End If

            CommonErrorAbortRoutine()
        End Try
    End Sub
    ''' <summary>
    ''' Enter moves focus to the next control instead of activating the focused one; the form sees
    ''' keys aimed at its child controls only when KeyPreview is on.
    ''' </summary>
    Private Sub FormNuCb_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Try
            '   set return key to perform as a tab key
            If e.KeyCode = Keys.Enter Then
                Me.SelectNextControl(Me.ActiveControl, True, True, True, True)
                e.SuppressKeyPress = True
            End If
        Catch Exc As Exception
            Dim ExcMsg As String = Exc.Message.ToString()
            MessageBoxText = "FormNuCb  ..  Form-KeyDown" + vbCrLf + vbCrLf + ExcMsg
            CommonErrorAbortRoutine()
        End Try
    End Sub
    ''' <summary>
    ''' Closes and disposes FormOthr, lays out the controls, resets the done flag and return marker,
    ''' and opens the help note at once.
    ''' </summary>
    Private Sub FormNuCb_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try
            FormOthr.Close()
            FormOthr.Dispose()
            ReSizeTheForm()
            Me.Text = "Rebuild the (US/Canadian) callbook database."
            ' RebuildUsVeDoneYn stays "-" unless a run completes and sets it to "yes".
            RebuildUsVeDoneYn = "-"
            ReturningToFormMmFrom = "Other-Rebuild-UsVeCb"
            ' CancelButton makes the Esc key click ButtonExit.
            CancelButton = ButtonExit
            ButtonStart.Enabled = True
            PanelNoFoc.Select()
            ' The help note is shown on load; any answer other than yes sends the user straight
            ' back to the main form.
            ButtonQm_Click(Nothing, Nothing)
        Catch Exc As Exception
            Dim ExcMsg As String = Exc.Message.ToString()
            MessageBoxText = "FormNuCb  ..  Form-Load" + vbCrLf + vbCrLf + ExcMsg
            CommonErrorAbortRoutine()
        End Try
    End Sub
End Class
