Option Compare Text

Imports System.IO
Imports System.Data.OleDb
Partial Module ModSubs
    ''' <summary>
    ''' Builds a six-character Maidenhead-style locator: a longitude then latitude letter for the 20
    ''' by 10 degree field, a longitude then latitude digit for the 2 by 1 degree square, then
    ''' longitude and latitude letters for the 24-way subsquare. Example: Lat 41.7, Long -72.7 gives
    ''' fields F (5.365 truncates to 5) and N (13.17 to 13), digits 3 and 1, and subsquares P (0.65
    ''' x 24 = 15.6, so 15) and Q (0.70 x 24 = 16.8, so 16), so OutGrid becomes "FN31PQ".
    ''' </summary>
    Public Sub ConvertLatLongToGrid(ByVal InLat As String, ByVal InLong As String, ByRef OutGrid As String)
        'This routine calculates a grid square grom a latitude and longitude expressed in decimal degrees.
        'Longitude is treated as positive in the eastern hemisphere, but negative in the western hemisphere.
        'Latitude is treated as positive in the northern hemisphere, but negative in the southern hemisphere.
        'Will return blank if Latitude or Longitude is invalid
        Try
            ' OutGrid is cleared first so every early exit and every failure below leaves it blank
            ' rather than holding an earlier caller's grid.
            OutGrid = ""
            If InLat = "" Or InLong = "" Then GoTo ExitSub

            'validate the lats and longs
            ValidateLatLong("Lat", InLat)
            ' A blanked value after validation is the only failure signal checked here; the
            ' validator itself returns nothing else.
            If InLat = "" Then GoTo ExitSub
            ValidateLatLong("Long", InLong)
            If InLong = "" Then GoTo ExitSub

            Dim Lat, [Long], LonD, LonM, LonS, Lad, Lam As Double
            Dim Llonf, Llatf, Llatd, Llatm, Llond, Llonm As Double
            Dim Iltr, Iodg, Icn, Ils, Illtr, Ilotr As Integer
            Dim Loctype As String
            ' CDbl only sees values that passed validation, but a string it still cannot convert
            ' throws into the handler below.
            Lat = CDbl(InLat)
            [Long] = CDbl(InLong)

            'get rid of round off errors
            Dim Deps As Double = 0.000001
            ' Adding Deps (a millionth of a degree) lifts a value sitting on a cell edge, such as
            ' 40.0 stored as 39.99999999, back into the cell it names before truncation.
            LonD = [Long]
            ' Minutes and seconds are fixed at zero, so the degrees-minutes-seconds formula on the
            ' next lines reduces to decimal degrees plus Deps.
            LonM = 0.0
            LonS = 0.0
            LonD += (LonM / 60.0) + (LonS / 3600.0) + Deps
            ' The check runs after the nudge, so -180 is accepted (it becomes -179.999999) while
            ' +180 is rejected; latitude at 41 behaves the same with -90 and +90.
            If (LonD < -180.0) Or (LonD >= 180.0) Then GoTo ExitSub
            Lad = Lat
            Lam = 0.0
            Dim Lats As Double
            Lats = 0.0
            Lad += (Lam / 60.0) + (Lats / 3600.0) + Deps
            If (Lad < -90.0) Or (Lad >= 90.0) Then GoTo ExitSub
            ' Shifting by 9 fields (180/20 and 90/10) makes both values non-negative, so Truncate
            ' acts as a floor and field indices run 0 to 17, letters A to R.
            LonD = (LonD / 20.0) + 9.0
            Lad = (Lad / 10.0) + 9.0
            Llonf = Math.Truncate(LonD)
            Iltr = CInt(Llonf)
            Llatf = Math.Truncate(Lad)
            Illtr = CInt(Llatf)
            Loctype = Chr(Iltr + 65) & Chr(Illtr + 65)
            ' The fractional part of the field times 10 gives the square digit, 0 to 9.
            LonD = (LonD - Llonf) * 10.0
            Lad = (Lad - Llatf) * 10.0
            Llond = Math.Truncate(LonD)
            Icn = CInt(Llond)
            Llatd = Math.Truncate(Lad)
            Ilotr = CInt(Llatd)
            ' The fraction left inside the square times 24 gives the subsquare index, 0 to 23,
            ' letters A to X.
            Llonm = Math.Truncate((LonD - Llond) * 24.0)
            Ils = CInt(Llonm)
            Llatm = Math.Truncate((Lad - Llatd) * 24.0)
            Iodg = CInt(Llatm)
            ' 48 and 65 are the character codes of "0" and "A"; the order is longitude digit,
            ' latitude digit, longitude subsquare, latitude subsquare.
            Loctype = Loctype & Chr(Icn + 48) & Chr(Ilotr + 48) & Chr(Ils + 65) & Chr(Iodg + 65)
            If Loctype.Length = 6 Then OutGrid = Loctype

' Early GoTo exits land here with OutGrid still blank.
ExitSub:
        Catch ex As Exception
            ' Failures are reported by putting the routine heading and exception text into the
            ' shared MessageBoxText and calling CommonErrorAbortRoutine, so the exception does not
            ' reach the caller; the other routines here use the same pattern.
            Dim ErrMsg As String = ex.Message.ToString
            MessageBoxText = "ModSubs  ..  Convert-Lat-Long-To-Grid" & vbCrLf & vbCrLf & ErrMsg
            Call CommonErrorAbortRoutine()
        End Try
    End Sub
    ''' <summary>
    ''' Converts hours and tenths to whole minutes, e.g. "1.5" gives 90 and "-7.5" gives -450; CInt
    ''' rounds to the nearest integer, so "0.01" (0.6 minutes) gives 1.
    ''' </summary>
    Public Sub ConvertTimeDiffToMinutes(ByVal StrTimeDiff As String, ByRef IntTimeDiffMins As Integer)
        'this routine converts time diff in hrs & tenths to minutes
        Try
            IntTimeDiffMins = 0
            ' A string StrIsNumber rejects leaves the result at 0, the same value a real zero
            ' difference produces.
            If StrIsNumber(StrTimeDiff, "Y", "Y") = False Then GoTo ExitSub
            Dim TempHrsTds As Double = CDbl(StrTimeDiff)
            TempHrsTds *= 60.0
            IntTimeDiffMins = CInt(TempHrsTds)

ExitSub:
        Catch ex As Exception
            Dim ErrMsg As String = ex.Message.ToString
            MessageBoxText = "ModSubs  ..  Convert-Time-Diff-To-Minutes" & vbCrLf & vbCrLf & ErrMsg
            Call CommonErrorAbortRoutine()
        End Try
    End Sub
    ''' <summary>
    ''' Prepares shared values for an INSERT without running anything: HamLogTable gets a positional
    ''' parameter array plus a matching placeholder list, LogDefaultsTable gets a literal VALUES
    ''' string, and any other name throws into the handler. Under Option Compare Text the table
    ''' names match regardless of case.
    ''' </summary>
    Public Sub CreateAddRecValStrForSqlStmt(ByVal TabName As String)
        Try

            ' "N" flags become blank before being captured below; this changes the shared fields
            ' themselves, and the change persists after the call.
            If SatelliteYn = "N" Then SatelliteYn = ""
            If FdSat = "N" Then FdSat = ""
            If FdDefSat = "N" Then FdDefSat = ""
            If FdNatPow = "N" Then FdNatPow = ""

            If TabName = "HamLogTable" Then
                ' OleDb binds "?" placeholders by position, not by name, so the element order here
                ' is the column order and must stay in step with the statement's column list.
                SqlStmtLogFieldParams = {LogRecKeyYmdHmNnnn, UtcQsoDateYmd, UtcQsoTimeHm, LocalQsoDateYmd, LocalQsoTimeHm, HisCall, VanityCallYn, SpecEventStYn, DxPedYn, LastName, FirstName, Age, DateLicensed, DateLicExpires, StreetHomeLoc, CityHomeLoc, StateCodeHomeLoc, ZipHomeLoc, CountyHomeLoc, CountryHomeLoc, PhoneHomeLoc, EmailHomeLoc, WebSite, CityXmtrLoc, StateCodeXmtrLoc, CountyXmtrLoc, ArrlSectCodeXmtrLoc, CountryXmtrLoc, ThirdPartyYn, CapitalXmtrLoc, NumberOfHamsXmtrLoc, DxccPrefixXmtrLoc, ContinentXmtrLoc, ItuZoneXmtrLoc, CqWazZoneXmtrLoc, GridXmtrLoc, TimeDiffHimToUtcXmtrLoc, TimeDiffHimToMeXmtrLoc, LatitudeXmtrLoc, LongitudeXmtrLoc, IotaCodeXmtrLoc, SotaCodeXmtrLoc, BearingXmtrLoc, DistanceXmtrLoc, WpxPrefixXmtrLoc, TenTenNumber, FistNumber, QcwaNumber, HisClass, PrevCall, TypeStation, ClubTrustee, QslManager, QrpYn, YlYn, MobileYn, EchoLinkYn, IrlpYn, SatelliteYn, SatelliteName, HowContact, AcRecValBand, AcRecValFreq, AcRecValMode, ReptHis2me, ReptMe2him, QslSentYn, DateQslSentYmd, QslRcvdYn, QsoConfRequestedYn, QslViaBurYn, QslViaDirYn, QslViaLotwYn, QslViaEqslYn, QsoConfirmedYn, AcRecValMyLocation, AcRecValMyLatitude, AcRecValMyLongitude, AcRecValMyTimeDiffMeToUtc, AcRecValMyRig, AcRecValMyXmtrPower, AcRecValMyXmtrQrpYn, AcRecValMyAntenna, AcRecValLogNameShortForm, ContestField, FdHisClass, FdHisSect, FdMyClass, FdMySect, FdMyReptToHim, FdGotaOp, FdSat, FdNatPow, FdBand, FdFreq, FdMode, Notes}
                ' One "?" per array element, e.g. three elements give "Values (?, ?, ? )", so the
                ' placeholder count always follows the array length.
                SqlStmtLogFieldValues = "Values (" & String.Join(", ", Enumerable.Repeat("?", SqlStmtLogFieldParams.Length)) & " )"
            ElseIf TabName = "LogDefaultsTable" Then
                ' Values are embedded as single-quoted literals in a fixed order that must match
                ' the LogDefaultsTable column order.
                SqlStmtLogDefFieldValues = "Values ('" & LogVerNum & "', '" & MyCall & "', '" & DefBand & "', '" & DefMode & "', '" & DefMyTimeDiffMeToUtc & "', '" & DefMyLocation & "', '" & DefMyLatitude & "', '" & DefMyLongitude & "', '" & DefMyRig & "', '" & DefMyAntenna & "', '" & DefMyXmtrPower & "', '" & DefMyXmtrQrpYn & "', '" & FdDefMyClass & "', '" & FdDefMySect & "', '" & FdDefMyReptToHim & "', '" & FdDefGotaOp & "', '" & FdDefSat & "', '" & FdDefNatPow & "', '" & FdDefBand & "', '" & FdDefMode & "', '" & LogDefMmListBoxColNames & "', '" & LogDefMmListBoxColMaxWids & "', '" & LogDefMmListBoxDbFlds & "', '" & LogDefDateFmt & "', '" & LogDefMmLeftBlowupImage & "', '" & LogDefMmRightBlowupImage & "', '" & LogDefMmTotsByBand & "', '" & LogDefMmTotsByWorC & "', '" & LogDefMmSpotFilter & "', '" & LogDefQslCardFields & "', '" & LogDefContestFields & "', '" & LogDefRigContFields & "' )"
            Else
                ' The empty message means the abort box shows only the routine heading.
                Throw New Exception("")
            End If
ExitSub:
        Catch ex As Exception
            Dim ErrMsg As String = ex.Message.ToString
            MessageBoxText = "ModSubs  ..  Create-Values-String-For-Sql-Stmt" & vbCrLf & vbCrLf & ErrMsg
            Call CommonErrorAbortRoutine()
        End Try
    End Sub
    ''' <summary>
    ''' Opens the Jet OLE DB file and runs SqlString in the mode given by ReadOrCount: "read" leaves
    ''' an open DbDataReader, "table" fills DbDataTable, and "count" and "MaxVal" store a scalar.
    ''' Results travel only through shared fields, and DbConnection is left open; the caller reads,
    ''' then closes the reader and connection, as CreateDocumentFolders does. An unrecognised mode
    ''' only opens the connection.
    ''' </summary>
    Public Sub CreateConnectionToDb(ByVal DbToOpen As String, ByVal SqlString As String, ByVal ReadOrCount As String, ByRef IgnoreError As String)
        Dim ErrMsg As String = ""
        Try
            ' Resetting the outputs first means a failed or ignored call cannot leave results from
            ' a previous query behind.
            FoundDbRecords = False
            NumDbRecordsFound = 0
            MaxDbFieldValue = ""

            '       First create connection.

            ErrMsg = "Could not create connection to  ..  " & vbCrLf & DbToOpen
            Dim BuildConnectionString As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & DbToOpen
            ' This text replaces the previous one before anything can throw, so it is what the
            ' handler reports for any later failure, including a failing query.
            ErrMsg = "Could not locate file  ..  " & vbCrLf & DbToOpen
            DbConnection = New OleDbConnection(BuildConnectionString)
            DbConnection.Open()
            Dim DbCommand As OleDbCommand = New OleDbCommand(SqlString, DbConnection)

            If ReadOrCount = "read" Then
                DbDataReader = DbCommand.ExecuteReader()
                ' HasRows only says rows exist; the reader is still before the first row, so the
                ' caller must call Read.
                If DbDataReader.HasRows Then
                    FoundDbRecords = True
                End If
            ElseIf ReadOrCount = "table" Then
                ' This mode builds its own adapter from SqlString; the command created above is
                ' not executed.
                DbDataAdapter = New OleDbDataAdapter(SqlString, DbConnection)
                DbDataTable = New DataTable
                DbDataAdapter.Fill(DbDataTable)
            ElseIf ReadOrCount = "count" Then
                ' Only the first column of the first row is used, so SqlString should return a
                ' single number, e.g. a SELECT COUNT(*).
                NumDbRecordsFound = CLng(DbCommand.ExecuteScalar)
            ElseIf ReadOrCount = "MaxVal" Then
                MaxDbFieldValue = CStr(DbCommand.ExecuteScalar)
            End If

        Catch ex As Exception
            Dim CatchErrMsg As String = ex.Message.ToString
            ' With IgnoreError "Y" any failure, including a missing file, is swallowed, and the
            ' ByRef argument is overwritten with "Table doesn't exist" whatever the cause; the
            ' caller detects the failure that way.
            If IgnoreError = "Y" Then
                IgnoreError = "Table doesn't exist"
            Else
                If ErrMsg = "" Then
                    MessageBoxText = "ModSubs .. Create-Connection-To-Db." & vbCrLf & vbCrLf & CatchErrMsg
                Else
                    MessageBoxText = "ModSubs .. Create-Connection-To-Db." & vbCrLf & vbCrLf & ErrMsg
                End If
                Call CommonErrorAbortRoutine()
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Sets up the document area: creates missing folders, copies the callbook databases, the OthS
    ''' file, images and a skeleton log from the program folder, then reads list-box defaults from
    ''' the new log and records it as the current log. Progress is shown in FormMm.TbNotes.
    ''' </summary>
    Public Sub CreateDocumentFolders()
        Try
            'create the 5 document dirs if they don't alredy exist
            If My.Computer.FileSystem.DirectoryExists(PathOfDocDir) = False Then
                My.Computer.FileSystem.CreateDirectory(PathOfDocDir)
                ' Each flag is set only when the folder is created here and is left unchanged if
                ' the folder already existed; AllDocFoldersExist is set once all five checks have
                ' passed.
                DocumentFolderExists = "Y"
            End If
            If My.Computer.FileSystem.DirectoryExists(PathOfDocFilesDir) = False Then
                My.Computer.FileSystem.CreateDirectory(PathOfDocFilesDir)
                DocDirForFilesExist = "Y"
            End If
            If My.Computer.FileSystem.DirectoryExists(PathOfDocImagesDir) = False Then
                My.Computer.FileSystem.CreateDirectory(PathOfDocImagesDir)
                DocDirForImagesExist = "Y"
            End If
            If My.Computer.FileSystem.DirectoryExists(PathOfDocLogsDir) = False Then
                My.Computer.FileSystem.CreateDirectory(PathOfDocLogsDir)
                DocDirForLogsExist = "Y"
            End If
            If My.Computer.FileSystem.DirectoryExists(PathOfDocTxtFilesDir) = False Then
                My.Computer.FileSystem.CreateDirectory(PathOfDocTxtFilesDir)
                DocDirForTextFilesExist = "Y"
            End If
            AllDocFoldersExist = "Y"

            Dim TbTemp As String = "Installing callbooks .. please wait."
            If DispRestartMessage = "Y" Then TbTemp = "Some files could not be found .. the program will start with a new log."
            FormMm.TbNotes.Text = TbTemp
            FormMm.TbNotes.ForeColor = Color.Red
            FormMm.TbNotes.TextAlign = HorizontalAlignment.Center
            ' Refresh repaints at once, because the copies below run without giving the form a
            ' chance to redraw.
            FormMm.TbNotes.Refresh()

            'the english USVE database
            My.Computer.FileSystem.CopyFile(FullNameOfProgDirUsVeDb, FullNameOfDocDirUsVeDb)
            ' CopyFile without an overwrite argument throws if the target already exists, which
            ' ends in the abort handler, so this step expects a fresh document folder. The program
            ' copies' dates are then recorded as the document copies' dates.
            DateDocDirUsVeDbCreated = DateProgDirUsVeDbCreated
            DateDocDirUsDbCreated = DateProgDirUsDbCreated
            DateDocDirVeDbCreated = DateProgDirVeDbCreated
            DocDirContainsUsVeDb = "Y"
            'the DX database
            My.Computer.FileSystem.CopyFile(FullNameOfProgDirDxDb, FullNameOfDocDirDxDb)
            DateDocDirDxDbCreated = DateProgDirDxDbCreated
            DocDirContainsDxDb = "Y"
            'the OthS file
            My.Computer.FileSystem.CopyFile(FullNameOfProgDirOthS, FullNameOfDocDirOthS)
            DocDirContainsOthS = "Y"

            'the blowup jpg files
            For Each sFile As String In Directory.GetFiles(PathOfProgramDir, "*.jpg", SearchOption.TopDirectoryOnly)
                If File.Exists(sFile) Then
                    ' Images are copied with overwrite set, so existing images are replaced rather
                    ' than causing an abort.
                    File.Copy(sFile, Path.Combine(PathOfDocImagesDir, Path.GetFileName(sFile)), True)
                End If
            Next

            FormMm.TbNotes.Text = ""
            ' Restores normal appearance, using ListView1's text colour as the normal colour.
            FormMm.TbNotes.ForeColor = FormMm.ListView1.ForeColor
            FormMm.TbNotes.TextAlign = HorizontalAlignment.Left
            FormMm.TbNotes.Refresh()

            'copy in a skeleton log to doc dir
            FullNameOfNew4p1Log = PathOfDocLogsDir & IO.Path.DirectorySeparatorChar & "MyLog-My Log"
            ' The new log is named "MyLog-My Log" with no extension, and this copy also throws if
            ' that file already exists.
            My.Computer.FileSystem.CopyFile(FullNameOfProgDirSkelLog, FullNameOfNew4p1Log)
            FullNameOfCurrentLogOpen = FullNameOfNew4p1Log
            Last4p1LogOpenedExists = "Y"

            'db connection to get some needed field values from this new log's defaults table
            SqlString = "SELECT * FROM LogDefaultsTable "
            ' IgnoreError "N" makes a failure abort; "read" leaves the reader and connection open
            ' for the lines below.
            CreateConnectionToDb(FullNameOfNew4p1Log, SqlString, "read", "N")
            ' A skeleton log with an empty defaults table aborts with the generic exception
            ' message.
            If FoundDbRecords = False Then Throw New Exception()
            ' Only the first row of LogDefaultsTable is read.
            DbDataReader.Read()
            LogDefMmListBoxColNames = DbDataReader.Item("LogDefMmListBoxColNames").ToString.Trim
            LogDefMmListBoxColMaxWids = DbDataReader.Item("LogDefMmListBoxColMaxWids").ToString.Trim
            LogDefMmListBoxDbFlds = DbDataReader.Item("LogDefMmListBoxDbFlds").ToString.Trim
            ' The reader is closed before its connection, and disposing the connection releases
            ' the file for later connections.
            If DbDataReader.IsClosed = False Then DbDataReader.Close()
            DbConnection.Close()
            DbConnection.Dispose()

            'set the new log's name in program defaults
            FullNameOfLog = FullNameOfNew4p1Log
            ' Stores the new log's path through UpdateTheProgramDefaultsTable.
            Call UpdateTheProgramDefaultsTable("FullNameOfLog")

        Catch ex As Exception
            Dim ErrMsg As String = ex.Message.ToString
            MessageBoxText = "ModSubs  ..  Create-Document-Folders" & vbCrLf & vbCrLf & ErrMsg
            Call CommonErrorAbortRoutine()
        End Try
    End Sub
    ''' <summary>
    ''' Prepares the SET clause and its parameter array for an UPDATE of LogDefaultsTable; any other
    ''' table name throws into the handler.
    ''' </summary>
    Public Sub CreateUpdRecSetStrForSqlStmt(ByVal TabName As String)
        Try
            If TabName = "LogDefaultsTable" Then
            Else
                Throw New Exception("")
            End If
            ' Element i binds to the i-th "?" in the SET string, so both lists must be edited
            ' together; they currently name the same fields in the same order.
            SqlStmtLogDefSetParams = {LogVerNum, MyCall, DefBand, DefMode, DefMyTimeDiffMeToUtc, DefMyLocation, DefMyLatitude, DefMyLongitude, DefMyRig, DefMyAntenna, DefMyXmtrPower, DefMyXmtrQrpYn, FdDefMyClass, FdDefMySect, FdDefMyReptToHim, FdDefGotaOp, FdDefSat, FdDefNatPow, FdDefBand, FdDefMode, LogDefMmListBoxColNames, LogDefMmListBoxColMaxWids, LogDefMmListBoxDbFlds, LogDefDateFmt, LogDefMmLeftBlowupImage, LogDefMmRightBlowupImage, LogDefMmTotsByBand, LogDefMmTotsByWorC, LogDefMmSpotFilter, LogDefQslCardFields, LogDefContestFields, LogDefRigContFields}
            SqlStmtLogDefSetString = "SET LogVerNum = ?, MyCall = ?, DefBand = ?, DefMode = ?, DefMyTimeDiffMeToUtc = ?, DefMyLocation = ?, DefMyLatitude = ?, DefMyLongitude = ?, DefMyRig = ?, DefMyAntenna = ?, DefMyXmtrPower = ?, DefMyXmtrQrpYn = ?, FdDefMyClass = ?, FdDefMySect = ?, FdDefMyReptToHim = ?, FdDefGotaOp = ?, FdDefSat = ?, FdDefNatPow = ?, FdDefBand = ?, FdDefMode = ?, " & _
                         "LogDefMmListBoxColNames = ?, LogDefMmListBoxColMaxWids = ?, LogDefMmListBoxDbFlds = ?, LogDefDateFmt = ?, LogDefMmLeftBlowupImage = ?, LogDefMmRightBlowupImage = ?, LogDefMmTotsByBand = ?, LogDefMmTotsByWorC = ?, "
            ' The trailing space lets further clause text be appended directly.
            SqlStmtLogDefSetString &= "LogDefMmSpotFilter = ?, LogDefQslCardFields = ?, LogDefContestFields = ?, LogDefRigContFields = ? "

ExitSub:
        Catch ex As Exception
            Dim ErrMsg As String = ex.Message.ToString
            MessageBoxText = "ModSubs  ..  Create-Set-String-For-Sql-Stmt" & vbCrLf & vbCrLf & ErrMsg
            Call CommonErrorAbortRoutine()
        End Try
    End Sub
    ''' <summary>
    ''' Finds the last digit at index 1 or later, keeps everything before it and appends Dig,
    ''' dropping the rest. Example: CaIn "WA0H", Dig "7": index 3 "H" fails, index 2 "0" matches, so
    ''' CaOut = "WA" &amp; "7" = "WA7". If there is no such digit, including empty input, CaOut
    ''' stays blank.
    ''' </summary>
    Public Sub CreateWA7fromWA0Hslash7(ByRef CaIn As String, ByRef Dig As String, ByRef CaOut As String)
        Try
            CaOut = ""
            Dim NvcnF As Boolean
            Dim Lenc, Pos As Integer

            Lenc = CaIn.Length
            ' The loop stops at index 1, so a leading digit is never replaced, e.g. "4X" gives a
            ' blank CaOut.
            For Pos = Lenc - 1 To 1 Step -1
                Dim StrTemp As String = CaIn.Substring(Pos, 1)
                ' [0-9] matches exactly one character in that range.
                NvcnF = StrTemp Like "[0-9]"
                If NvcnF = True Then
                    CaOut = CaIn.Substring(0, Pos) & Dig
                    Exit For
                End If
            Next

ExitSub:
        Catch ex As Exception
            Dim ErrMsg As String = ex.Message.ToString
            MessageBoxText = "ModSubs  ..  Create-WA7-from-WA0H/7" & vbCrLf & vbCrLf & ErrMsg
            Call CommonErrorAbortRoutine()
        End Try
    End Sub
    ''' <summary>
    ''' CorN picks the direction: "Code" fills Cname from a one-character Ccode, "Index" fills Cname
    ''' from Cind 1 to 11, and any other value fills Cind from Cname. Unknown inputs give "" or 0,
    ''' and only the chosen direction's output is written.
    ''' </summary>
    Public Sub DecodeHisClass(ByVal CorN As String, ByRef Cname As String, ByRef Ccode As String, ByRef Cind As Integer)
        Try
            If CorN = "Code" Then
                Dim IpStr As String = Ccode.Trim.ToUpper
                Cname = ""
                If IpStr = "N" Then Cname = "Novice"
                If IpStr = "T" Then Cname = "Tech"
                If IpStr = "P" Then Cname = "Tech Plus"
                If IpStr = "G" Then Cname = "General"
                If IpStr = "A" Then Cname = "Advanced"
                If IpStr = "E" Then Cname = "Extra"
                If IpStr = "1" Then Cname = "VE basic"
                If IpStr = "2" Then Cname = "VE 5 wpm"
                If IpStr = "3" Then Cname = "VE 12 wpm"
                If IpStr = "4" Then Cname = "VE advanced"
                If IpStr = "5" Then Cname = "VE basic-honors"
            ElseIf CorN = "Index" Then
                Cname = ""
                ' The index order matches the name-to-index list, so name to index to name
                ' round-trips, except that "Technician" comes back as "Tech".
                Select Case Cind
                    Case 1 : Cname = "Novice"
                    Case 2 : Cname = "Tech"
                    Case 3 : Cname = "Tech Plus"
                    Case 4 : Cname = "General"
                    Case 5 : Cname = "Advanced"
                    Case 6 : Cname = "Extra"
                    Case 7 : Cname = "VE basic"
                    Case 8 : Cname = "VE 5 wpm"
                    Case 9 : Cname = "VE 12 wpm"
                    Case 10 : Cname = "VE advanced"
                    Case 11 : Cname = "VE basic-honors"
                End Select
            Else
                ' Trim and ToUpper normalise the name; a Nothing Cname throws into the handler.
                Dim IpStr As String = Cname.Trim.ToUpper
                Cind = 0
                If IpStr = "NOVICE" Then Cind = 1
                If IpStr = "TECH" Or IpStr = "TECHNICIAN" Then Cind = 2
                If IpStr = "TECH PLUS" Then Cind = 3
                If IpStr = "GENERAL" Then Cind = 4
                If IpStr = "ADVANCED" Then Cind = 5
                If IpStr = "EXTRA" Then Cind = 6
                If IpStr = "VE BASIC" Then Cind = 7
                If IpStr = "VE 5 WPM" Then Cind = 8
                If IpStr = "VE 12 WPM" Then Cind = 9
                If IpStr = "VE ADVANCED" Then Cind = 10
                If IpStr = "VE BASIC-HONORS" Then Cind = 11
            End If

ExitSub:
        Catch ex As Exception
            Dim ErrMsg As String = ex.Message.ToString
            MessageBoxText = "ModSubs  ..  Decode-Class-Code" & vbCrLf & vbCrLf & ErrMsg
            Call CommonErrorAbortRoutine()
        End Try
    End Sub
    ''' <summary>
    ''' Works like DecodeHisClass, but name-to-index needs CorN "Name" explicitly, and any other
    ''' unknown CorN leaves all outputs unchanged.
    ''' </summary>
    Public Sub DecodeTypeStation(ByVal CorN As String, ByRef TsName As String, ByRef TsCode As String, ByRef TsInd As Integer)
        Try
            If CorN <> "Name" And CorN <> "Code" And CorN <> "Index" Then
            Else
                If CorN = "Name" Then
                    Dim IpStr As String = TsName.Trim.ToUpper
                    TsInd = 0
                    If IpStr = "CLUB" Then TsInd = 1
                    If IpStr = "INDIVIDUAL" Then TsInd = 2
                    If IpStr = "MILITARY" Then TsInd = 3
                    If IpStr = "RACES" Then TsInd = 4
                    If IpStr = "SPECIAL EVENT" Then TsInd = 5
                ElseIf CorN = "Code" Then
                    Dim IpStr As String = TsCode.Trim.ToUpper
                    TsName = ""
                    ' Both B and C map to Club, so a name cannot be turned back into a single
                    ' code.
                    If IpStr = "B" Or IpStr = "C" Then TsName = "Club"
                    If IpStr = "I" Then TsName = "Individual"
                    If IpStr = "M" Then TsName = "Military"
                    If IpStr = "R" Then TsName = "RACES"
                    If IpStr = "S" Then TsName = "Special Event"
                ElseIf CorN = "Index" Then
                    TsName = ""
                    Select Case TsInd
                        Case 1 : TsName = "Club"
                        Case 2 : TsName = "Individual"
                        Case 3 : TsName = "Military"
                        Case 4 : TsName = "RACES"
                        Case 5 : TsName = "Special Event"
                    End Select
                End If
            End If

ExitSub:
        Catch ex As Exception
            Dim ErrMsg As String = ex.Message.ToString
            MessageBoxText = "ModSubs  ..  Decode-Type-Station" & vbCrLf & vbCrLf & ErrMsg
            Call CommonErrorAbortRoutine()
        End Try
    End Sub
End Module
