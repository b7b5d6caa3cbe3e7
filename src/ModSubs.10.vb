Option Compare Text

Imports System.IO

Partial Module ModSubs

    ''' <summary>
    ''' Writes the current log path, or the RAC, BMA and QRZ paths and the primary choice, into
    ''' ProgramDefaultsTable in the database named by FullNameOfDocDirOthS. Any exception is passed
    ''' to CommonErrorAbortRoutine.
    ''' </summary>
    Public Sub UpdateTheProgramDefaultsTable(ByVal TypeOfUpdate As String)

        ' It is used to update the ProgramDefaultsTable in
        '    current log and also in OtherStuff.mdb
        ' The analogous update log sub is CreateNewAdifFieldMappingsTable,
        '    which is much more complex.
        ' All we need to do here is update the file name.

        Try

            Dim OleDbConnEllUpdateDft As New OleDb.OleDbConnection
            Dim Cs As String
            Dim Sc As String
            Dim OleDbCommUpdateDft As New OleDb.OleDbCommand

            Select Case TypeOfUpdate

                ' Update the name of the current log database. This update
                '     is made in just one database, OtherStuff.mdb .
                Case "FullNameOfLog"

                    ' Refresh the log database name in the database of parameters.
                    Cs = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & FullNameOfDocDirOthS
                    OleDbConnEllUpdateDft = New OleDb.OleDbConnection(Cs)
                    OleDbConnEllUpdateDft.Open()
                    ' With no WHERE clause, every row of ProgramDefaultsTable receives this path.
                    Sc = "UPDATE ProgramDefaultsTable " &
                         "SET PathToLogDb = ? "
                    OleDbCommUpdateDft = New OleDb.OleDbCommand(Sc, OleDbConnEllUpdateDft)
                    OleDbCommUpdateDft.Parameters.AddWithValue("PathToLogDb", If(FullNameOfLog, ""))
                    OleDbCommUpdateDft.ExecuteNonQuery()
                    OleDbConnEllUpdateDft.Close()
                    OleDbConnEllUpdateDft.Dispose()

                Case "PathsToCommDbs"

                    ' Refresh the file paths in OtherStuff.mdb
                    '    (FileSelectEntered may have added one or more
                    '    databases  to the portable set 
                    '    RAC/BMA/QRZ/Other).Paths means RAC-BMA-QRZ,
                    '    not other.

                    Cs = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & FullNameOfDocDirOthS
                    OleDbConnEllUpdateDft = New OleDb.OleDbConnection(Cs)
                    OleDbConnEllUpdateDft.Open()
                    Sc = "UPDATE ProgramDefaultsTable " &
                         "SET PathToRacDb = ?, " &
                         "PathToBmaDb = ?, " &
                         "PathToQrzDb = ?, " &
                         "RacQrzBmaPrimary = ? "
                    ' Jet OLE DB binds each ? by position, not by name. The AddWithValue calls
                    ' below must stay in the same order as the columns in Sc.
                    OleDbCommUpdateDft = New OleDb.OleDbCommand(Sc, OleDbConnEllUpdateDft)
                    ' If(..., "") writes an empty string instead of Nothing when a path was never
                    ' set.
                    OleDbCommUpdateDft.Parameters.AddWithValue("PathToRacDb", If(PathToRacDb, ""))
                    OleDbCommUpdateDft.Parameters.AddWithValue("PathToBmaDb", If(PathToBmaDb, ""))
                    OleDbCommUpdateDft.Parameters.AddWithValue("PathToQrzDb", If(PathToQrzDb, ""))
                    OleDbCommUpdateDft.Parameters.AddWithValue("RacQrzBmaPrimary", If(RacQrzBmaIsPrimary, ""))
                    OleDbCommUpdateDft.ExecuteNonQuery()
                    OleDbConnEllUpdateDft.Close()
                    OleDbConnEllUpdateDft.Dispose()

                ' Any other TypeOfUpdate does nothing and raises no error.
                Case Else ' coding error determined by programming
            End Select

        Catch ex As Exception
            Dim exs As String = ex.Message.ToString
            MessageBoxText = "ModSubs  ..  Update-The-Program-Defaults-Table" & vbCrLf & vbCrLf & exs
            CommonErrorAbortRoutine()
        End Try
    End Sub

    ''' <summary>
    ''' Creation dates decide the direction of copying: a callbook is copied from the program folder
    ''' to Documents only when the program-folder date is later. The Documents copy is never copied
    ''' back.
    ''' </summary>
    Public Sub UpdateTheUsOrDxCallbooks()

        ' This is called only from Main. 
        ' The callbooks, and only the callbooks, may come in two flavors, an Early Version
        '     and an Updated Version. If the program is upgraded but the user's 
        '     ME1IOC.mdf is not replaced, no such database will be found and the Early
        '    Version is here transformed into the Upgraded Version.
        ' Based on the created dates, the USorSWorDX databases are copied to the Documents
        '     folder. Once they are in the Documents folder, they stay in the 
        '     Documents folder. If the program is upgraded, the files are
        '     replaced in the Documents folder. However, since users may have
        '     spent hours adding records a program upgrade will preserve them.
        ' At program upgrade time, the code is structured to transform any ME1IOC.mdf
        '     to an Upgraded ME1IOC.mdf file and, when we do so, any records that
        '     that user may have added will be lost, but all copies found would 
        '     be replaced by the upgraded version. The program does not offer
        '     a one-click function to transform any database. 
        ' Make certain that (1) the Preset file locations in Main are set correctly, 
        '     (2) when ME1IOC.mdf is updated its created date is carefully set, (3)
        '     all of the exceptional condition message boxes are shown if running
        '     across this code demands it.

        Try

            ' Replace any existing earlier versions of US-VE callbooks in the ProgramDir\DbsAndMdfs folder
            '    with the latest version from the ProgramDir\SupportFiles folder. If in ProgramDir no later
            '    version, or copy, of this mdf exists than in Documents, then the one in the Documents folder
            '    is the later version and is the version we continue to use.

            If DateProgDirUsDbCreated > DateDocDirUsDbCreated _
                    Or DateProgDirVeDbCreated > DateDocDirVeDbCreated Then
                If System.IO.File.Exists(Path:=FullNameOfDocDirUsVeDb) Then
                    My.Computer.FileSystem.DeleteFile(FullNameOfDocDirUsVeDb)
                End If
                ' The delete above is needed because CopyFile without an overwrite argument throws
                ' when the destination already exists. The US and VE callbooks share this one
                ' file, so a newer US date or a newer VE date replaces the whole file, and records
                ' the user added to the Documents copy are lost.
                My.Computer.FileSystem.CopyFile(SourceFileName:=FullNameOfProgDirUsVeDb, DestinationFileName:=FullNameOfDocDirUsVeDb)
                ' All three Documents dates take the program-folder values, so any later
                ' comparison in this run treats the copied file as current.
                DateDocDirUsVeDbCreated = DateProgDirUsVeDbCreated
                DateDocDirUsDbCreated = DateProgDirUsDbCreated
                DateDocDirVeDbCreated = DateProgDirVeDbCreated
            End If

            If DateProgDirDxDbCreated > DateDocDirDxDbCreated Then
                ' Replace any existing earlier version of ME1Callbook.mdb in the ProgramDir\DbsAndMdfs folder
                '    with the latest version from the ProgramDir\SupportFiles folder.
                If System.IO.File.Exists(Path:=FullNameOfDocDirDxDb) Then
                    My.Computer.FileSystem.DeleteFile(FullNameOfDocDirDxDb)
                End If
                ' The delete above is needed because CopyFile throws if the destination exists. If
                ' the copy fails after the delete, the Documents copy is already gone when the
                ' error routine runs.
                My.Computer.FileSystem.CopyFile(SourceFileName:=FullNameOfProgDirDxDb, DestinationFileName:=FullNameOfDocDirDxDb)
                DateDocDirDxDbCreated = DateProgDirDxDbCreated
            End If
        Catch ex As Exception
            Dim exs As String = ex.Message.ToString
            MessageBoxText = "ModSubs  ..  Update-The-Dx-Or-Us-Callbooks" & vbCrLf & vbCrLf & exs
            CommonErrorAbortRoutine()
        End Try

    End Sub

    ''' <summary>
    ''' LatLong must be "Lat" or "Long". Any other value leaves LaLoVal unchanged. An empty LaLoVal
    ''' is accepted as it stands.
    ''' </summary>
    Public Sub ValidateLatLong(LatLong As String, ByRef LaLoVal As String)

        Try
            ' Input LatLong = "Lat" is value is latitude, "Long" if longitude
            ' Input LaLoVal = Contact.Latitude or Contact.Longitude (not changed in this sub)
            ' Output LaLoVal = Contact.Latitude or Contact.Longitude (set to "" if value is unintelligible)
            ' Latitude is 2 digits (50) Longitude 3 digits (110) 
            ' I don't want to set Contact.Latitude = "" in every module that might use this formula,
            '      so it only sets Contact.Latitude = "" when it finds the input is unintelligible.
            If LaLoVal = "" Then Exit Sub ' It is legitimate to be ""
            If LatLong = "Lat" Then
                If Not IsNumeric(LaLoVal) Then GoTo badlatlong
                ' Latitudes from -89.99 to 89.99 pass. Values such as 90 or -90.5 are cleared.
                If Math.Abs(CSng(LaLoVal)) > 89.99 Then GoTo badlatlong
                '  We do not want more than 2 decimal places, but will be
                '      rounded when converted to singles.
                LaLoVal = LaLoVal.ToUpper()
            ElseIf LatLong = "Long" Then
                If IsNumeric(LaLoVal) Then
                    ' Longitudes from -179.99 to 179.99 pass. A value such as 180 is cleared.
                    If Math.Abs(CSng(LaLoVal)) > 179.99 Then GoTo badlatlong
                    '   We do not want more than 2 decimal places, but will be
                    '      rounded when converted to singles.
                    LaLoVal = LaLoVal.ToUpper()
                Else
                    GoTo badlatlong
                End If
            End If
        Catch ex As Exception
            Dim exs As String = ex.Message.ToString
            MessageBoxText = "FormMm  ..  Validate-Lat-Long" & vbCrLf & vbCrLf & exs
            CommonErrorAbortRoutine()
        End Try

        ' This exit stops accepted values from falling into badlatlong, which clears them.
        Exit Sub

badlatlong:
        LaLoVal = ""
    End Sub

    ''' <summary>
    ''' Under Option Compare Text, Df is matched without regard to case, so "YYYY-MM-DD" selects the
    ''' same branch. An unrecognised Df returns False.
    ''' </summary>
    Public Function ValidDate(DateEntered As String, Df As String) As Boolean

        '  Verifies that it is a valid date in the chosen date format. Does
        '     not verify that leap years are accurately set. 
        '     1. All dates are verified to be in the era 1901-2050 
        '            (allows 2-character years 00-50 to be 2000-2050)
        '     2. Date8 must be 8 numeric characters (19171105, etc.) One MicroLog date format
        '     3. Date10 may be any of the following: (1) YYYY-MM-DD, (2) MM/DD/YYYY 
        '            (3) DD/MM/YYYY; hyphens replacing the slashes are allowed; other date
        '            formats are no longer available.
        '            The DateFormat radiobuttons are the USA data format and UK date format;
        '            these generate the nested-folder blank-log database names
        '            Network(MM.DD.YYYY-N).mdb
        '            Network(DD.MM.YYYY-N).mdb
        '     4. Supports both 4-digit and 2-digit years (1911-03-01  or '11-03-01)
        '     5. If the date is invalid, returns False.
        '     6. Allows checking a different data format by calling it from a non-user-format source.

        Dim i As Integer
        Dim Dte As String
        Dim mm As Integer
        Dim dd As Integer
        Dim yyyy As Integer

        Try
            ' The result starts as True. Every failed check jumps to bad, and the Exit Try below
            ' keeps a passing date from reaching it.
            ValidDate = True
            Dte = DateEntered.Trim

            ' This only rejects very short input early. Each format then enforces its own exact
            ' length of 8 or 10.
            If Dte.Length < 6 Then GoTo bad ' Must accommodate 2-digit years

            Select Case Df

                Case "yyyy-mm-dd"
                    If Dte.Length <> 10 Then GoTo bad
                    If StrIsNumber(Dte.Substring(0, 4), "N", "N") = False Then GoTo bad
                    If Dte.Substring(4, 1) <> "-" Then GoTo bad
                    If StrIsNumber(Dte.Substring(5, 2), "N", "N") = False Then GoTo bad
                    If Dte.Substring(7, 1) <> "-" Then GoTo bad
                    If StrIsNumber(Dte.Substring(8, 2), "N", "N") = False Then GoTo bad
                    mm = CInt(Dte.Substring(5, 2))
                    dd = CInt(Dte.Substring(8, 2))
                    yyyy = CInt(Dte.Substring(0, 4))

                Case "yyyymmdd"
                    If Dte.Length <> 8 Then GoTo bad
                    If StrIsNumber(Dte.Substring(0, 8), "N", "N") = False Then GoTo bad
                    mm = CInt(Dte.Substring(4, 2))
                    dd = CInt(Dte.Substring(6, 2))
                    yyyy = CInt(Dte.Substring(0, 4))

                Case "yy-mm-dd"
                    If Dte.Length <> 8 Then GoTo bad
                    If StrIsNumber(Dte.Substring(0, 2), "N", "N") = False Then GoTo bad
                    If Dte.Substring(2, 1) <> "-" Then GoTo bad
                    If StrIsNumber(Dte.Substring(3, 2), "N", "N") = False Then GoTo bad
                    If Dte.Substring(5, 1) <> "-" Then GoTo bad
                    If StrIsNumber(Dte.Substring(6, 2), "N", "N") = False Then GoTo bad
                    mm = CInt(Dte.Substring(3, 2))
                    dd = CInt(Dte.Substring(6, 2))
                    i = CInt(Dte.Substring(0, 2))
                    ' Two-digit years pivot at 50. For example, "49" becomes 2049 and "75" becomes
                    ' 1975.
                    If i >= 0 And i <= 50 Then yyyy = 2000 + i
                    If i >= 51 And i <= 99 Then yyyy = 1900 + i

                Case "mm/dd/yyyy"
                    If Dte.Length <> 10 Then GoTo bad
                    If StrIsNumber(Dte.Substring(0, 2), "N", "N") = False Then GoTo bad
                    If Dte.Substring(2, 1) <> "/" Then GoTo bad
                    If StrIsNumber(Dte.Substring(3, 2), "N", "N") = False Then GoTo bad
                    If Dte.Substring(5, 1) <> "/" Then GoTo bad
                    If StrIsNumber(Dte.Substring(6, 4), "N", "N") = False Then GoTo bad
                    mm = CInt(Dte.Substring(0, 2))
                    dd = CInt(Dte.Substring(3, 2))
                    yyyy = CInt(Dte.Substring(6, 4))

                Case "mm/dd/yy"
                    If Dte.Length <> 8 Then GoTo bad
                    If StrIsNumber(Dte.Substring(0, 2), "N", "N") = False Then GoTo bad
                    If Dte.Substring(2, 1) <> "/" Then GoTo bad
                    If StrIsNumber(Dte.Substring(3, 2), "N", "N") = False Then GoTo bad
                    If Dte.Substring(5, 1) <> "/" Then GoTo bad
                    If StrIsNumber(Dte.Substring(6, 2), "N", "N") = False Then GoTo bad
                    mm = CInt(Dte.Substring(0, 2))
                    dd = CInt(Dte.Substring(3, 2))
                    i = CInt(Dte.Substring(6, 2))
                    If i >= 0 And i <= 50 Then yyyy = 2000 + i
                    If i >= 51 And i <= 99 Then yyyy = 1900 + i

                Case "dd/mm/yyyy"
                    If Dte.Length <> 10 Then GoTo bad
                    If StrIsNumber(Dte.Substring(0, 2), "N", "N") = False Then GoTo bad
                    If Dte.Substring(2, 1) <> "/" Then GoTo bad
                    If StrIsNumber(Dte.Substring(3, 2), "N", "N") = False Then GoTo bad
                    If Dte.Substring(5, 1) <> "/" Then GoTo bad
                    If StrIsNumber(Dte.Substring(6, 4), "N", "N") = False Then GoTo bad
                    mm = CInt(Dte.Substring(3, 2))
                    dd = CInt(Dte.Substring(0, 2))
                    yyyy = CInt(Dte.Substring(6, 4))

                Case "dd/mm/yy"
                    If Dte.Length <> 8 Then GoTo bad
                    If StrIsNumber(Dte.Substring(0, 2), "N", "N") = False Then GoTo bad
                    If Dte.Substring(2, 1) <> "/" Then GoTo bad
                    If StrIsNumber(Dte.Substring(3, 2), "N", "N") = False Then GoTo bad
                    If Dte.Substring(5, 1) <> "/" Then GoTo bad
                    If StrIsNumber(Dte.Substring(6, 2), "N", "N") = False Then GoTo bad
                    mm = CInt(Dte.Substring(3, 2))
                    dd = CInt(Dte.Substring(0, 2))
                    i = CInt(Dte.Substring(6, 2))
                    If i >= 0 And i <= 50 Then yyyy = 2000 + i
                    If i >= 51 And i <= 99 Then yyyy = 1900 + i

                Case Else
                    GoTo bad

            End Select

            If mm < 1 Or mm > 12 Then GoTo bad
            ' A four-digit year outside 1901 to 2050 also fails, so "2051-01-01" is rejected.
            If yyyy < 1901 Or yyyy > 2050 Then GoTo bad

            i = 31
            If mm = 4 Or mm = 6 Then i = 30
            If mm = 9 Or mm = 11 Then i = 30
            If mm = 2 Then
                i = 28
                ' Within 1901 to 2050, "divisible by 4" gives the correct leap years, because 2000
                ' is a leap year and 1900 lies outside the range.
                If yyyy Mod 4 = 0 Then i = 29
            End If
            If dd < 1 Or dd > i Then GoTo bad

            Exit Try

bad:
            ValidDate = False

        Catch ex As Exception
            Dim exs As String = ex.Message.ToString
            MessageBoxText = "ModSubs  ..  Valid-Date" & vbCrLf & vbCrLf & exs
            CommonErrorAbortRoutine()
            ValidDate = False
        End Try

    End Function

    ''' <summary>
    ''' Accepts only yyyymmddhhmm with no separators. For example, "199001011205" is 1 January 1990
    ''' at 12:05.
    ''' </summary>
    Public Function ValidDateTime(DateTimeEntered As String) As Boolean

        Try
            '    Verifies that it is a valid date-time in this chosen format
            '     yyyymmddhhmm  (as in "199001011205" : to accommodate EQSL)
            ValidDateTime = True
            Dim DateTime12 As String
            Dim DtTm As String

            Dim yyyy As String
            Dim mm As String
            Dim dd As String
            Dim hh As String
            Dim min As String

            Dim mmi As Integer
            Dim ddi As Integer
            Dim yyyyi As Integer
            Dim hhi As Integer
            Dim mini As Integer

            '  Dates are always checked to be in this format, never for the
            '     other formats.

            DtTm = DateTimeEntered.Trim
            ' After trimming, exactly 12 characters are required. Anything longer or shorter
            ' returns False.
            If DtTm.Length = 12 Then DateTime12 = DtTm Else GoTo baddate

            ' Separate the date and time into individual elements.
            yyyy = DtTm.Substring(0, 4)
            If StrIsNumber(yyyy, "N", "N") = False Then GoTo baddate
            mm = DtTm.Substring(4, 2)
            If StrIsNumber(mm, "N", "N") = False Then GoTo baddate
            dd = DtTm.Substring(6, 2)
            If StrIsNumber(dd, "N", "N") = False Then GoTo baddate
            hh = DtTm.Substring(8, 2)
            If StrIsNumber(hh, "N", "N") = False Then GoTo baddate
            min = DtTm.Substring(10, 2)
            If StrIsNumber(min, "N", "N") = False Then GoTo baddate

            ' The date elements look like numbers. Convert them to ints and 
            '     check their reasonability as numbers.
            yyyyi = CInt(DtTm.Substring(0, 4))
            mmi = CInt(DtTm.Substring(4, 2))
            ddi = CInt(DtTm.Substring(6, 2))
            hhi = CInt(DtTm.Substring(8, 2))
            mini = CInt(DtTm.Substring(10, 2))

            ' Check to see whether the date elements make sense as real elements.
            '     dates before 1901 or after 2099 will not be accepted. No
            '     EQSLs have 2-digit years back then.
            If mmi < 1 Or mmi > 12 Then GoTo baddate
            ' The upper limit here is 2099, not the 2050 used by ValidDate. The divisible-by-4
            ' leap rule is still exact across 1901 to 2099.
            If yyyyi < 1901 Or yyyyi > 2099 Then GoTo baddate

            Dim i As Integer
            i = 31
            If mmi = 4 Or mmi = 6 Then i = 30
            If mmi = 9 Or mmi = 11 Then i = 30
            If mmi = 2 Then
                i = 28
                If yyyyi Mod 4 = 0 Then i = 29
            End If

            If ddi < 1 Or ddi > i Then GoTo baddate
            If hhi < 0 Or hhi > 23 Then GoTo baddate
            If mini < 0 Or mini > 59 Then GoTo baddate

            Exit Try

baddate:

            ValidDateTime = False

        Catch ex As Exception
            Dim exs As String = ex.Message.ToString
            MessageBoxText = "ModSubs  ..  Valid-Date-Time" & vbCrLf & vbCrLf & exs
            CommonErrorAbortRoutine()
            ValidDateTime = False
        End Try
    End Function

    ''' <summary>
    ''' GrX is passed ByRef. It is trimmed on success and set to "" on failure, so the caller's
    ''' value changes either way.
    ''' </summary>
    Public Function ValidGrid(ByRef GrX As String) As Boolean
        ' Valid grid may be 4 or 6 characters. Must be AA99AA

        Try
            ValidGrid = True

            GrX = GrX.Trim

            Dim grl As Integer
            grl = GrX.Length
            If grl <> 4 And grl <> 6 Then GoTo badgr

            Dim gr As String

            gr = GrX.Substring(0, 2)
            ' Under Option Compare Text this comparison ignores case, so a lowercase locator such
            ' as "fn31" is accepted and left in lowercase.
            If Not (gr Like "[A-R][A-R]") Then GoTo badgr
            gr = GrX.Substring(2, 2)
            If StrIsNumber(gr, "N", "N") = False Then GoTo badgr
            Dim i As Integer
            i = CInt(gr)
            If i < 0 Or i > 99 Then GoTo badgr
            If grl > 4 Then
                gr = GrX.Substring(4, 2)
                If Not (gr Like "[A-X][A-X]") Then GoTo badgr
            End If
            Exit Try

badgr:
            GrX = ""
            ValidGrid = False

        Catch ex As Exception
            Dim exs As String = ex.Message.ToString
            MessageBoxText = "ModSubs  ..  Valid-Grid" & vbCrLf & vbCrLf & exs
            CommonErrorAbortRoutine()
            ValidGrid = False
        End Try
    End Function

    ''' <summary>
    ''' Hn is passed ByRef and is uppercased and trimmed even when it is rejected. Only 2 or 3 hex
    ''' characters pass. For example, "1f" becomes "1F" and returns True, while "A" and "1234"
    ''' return False.
    ''' </summary>
    Public Function ValidHexNumber(ByRef Hn As String) As Boolean

        Try
            ValidHexNumber = False
            Hn = Hn.ToUpper.Trim
            If Hn = "" Then Exit Function
            If Hn.Length < 2 Then Exit Function
            If Hn.Length > 3 Then Exit Function
            Dim s As String
            Dim i As Integer
            For i = 0 To Hn.Length - 1
                s = Hn.Substring(i, 1)
                If s Like "[A-F0-9]" = False Then Exit Function
            Next i
            ValidHexNumber = True
        Catch ex As Exception
            Dim exs As String = ex.Message.ToString
            MessageBoxText = "ModSubs  ..  Valid-Hex-Number" & vbCrLf & vbCrLf & exs
            CommonErrorAbortRoutine()
            ValidHexNumber = False
        End Try
    End Function

    Public Function ValidTime(TimeEntered As String) As Boolean

        Try
            '    Verifies that it is a valid time in this chosen format
            '     hh:mm
            ValidTime = True
            Dim hh As Integer
            Dim min As Integer

            ' The input is not trimmed, so " 9:05" and "9:05" fail the length or colon check. A
            ' non-numeric hour or minute such as "ab:cd" goes to badtime.
            If TimeEntered.Length <> 5 Then GoTo badtime
            If TimeEntered.Substring(2, 1) <> ":" Then GoTo badtime
            If StrIsNumber(TimeEntered.Substring(0, 2), "N", "N") = False Then GoTo badtime
            If StrIsNumber(TimeEntered.Substring(3, 2), "N", "N") = False Then GoTo badtime

            hh = CInt(TimeEntered.Substring(0, 2))
            min = CInt(TimeEntered.Substring(3, 2))
            If hh < 0 Or hh > 23 Then GoTo badtime
            If min < 0 Or min > 59 Then GoTo badtime
            Exit Try

badtime:
            ValidTime = False
        Catch ex As Exception
            Dim exs As String = ex.Message.ToString
            MessageBoxText = "ModSubs  ..  Valid-Time" & vbCrLf & vbCrLf & exs
            CommonErrorAbortRoutine()
            ValidTime = False
        End Try
    End Function

End Module
