Option Compare Text
Imports System.Data.OleDb

''' <summary>
''' These routines share state through the public fields below. ParseCallEntered and
''' GetProgramDefaultsFromOthDb return their results by setting them, and failures fill
''' MessageBoxText and call CommonErrorAbortRoutine.
''' </summary>
Partial Module ModSubs

    Public DbConnection As OleDbConnection
    Public DbDataReader As OleDbDataReader
    Public DefMyTimeDiffMeToUtc As String
    Public DtNow As Date
    Public DtNp1s As Date
    Public FoundDbRecords As Boolean
    Public LogDefDateFmt As String
    Public NowUtcDateYmd As String
    Public NowUtcTimeHm As String
    Public NowLocalDateYmd As String
    Public NowLocalTimeHm As String
    Public QrzPassword As String
    Public QrzUsername As String
    Public QrzWebSessionKey As String
    Public CallEntered As String
    Public ContinentXmtrLoc As String
    Public CountryHomeLoc As String
    Public CountryXmtrLoc As String
    Public DxccPrefixHomeLoc As String
    Public DxccPrefixXmtrLoc As String
    Public HisCall As String
    Public OperatingPortable As Boolean
    Public WpxPrefixXmtrLoc As String

    Public Function FormatDateForUser(ByVal StrDt As String) As String

        'can be called just after a logbook is read-opened

        'input example(s) .. "2003-12-31", or "12/31/03", etc.
        'output example(s) .. depending on the log default date format.

        Try

            FormatDateForUser = ""
            If StrDt = "" Then GoTo FftUexit
            ' CDate reads the string by the current culture's rules, so an ambiguous value such as
            ' "01/02/03" depends on machine settings. An unreadable value returns "" without
            ' calling the abort routine.
            Dim dt1 As Date = CDate(StrDt.Trim)

            ' For example, "2003-12-31" under dd/mm/yy gives "31/12/03". An unknown format falls
            ' back to yyyy-MM-dd.
            Select Case LogDefDateFmt
                Case Is = "yyyy-mm-dd"
                    FormatDateForUser = Format(dt1, "yyyy-MM-dd")
                Case Is = "yy-mm-dd"
                    FormatDateForUser = Format(dt1, "yy-MM-dd")
                Case Is = "mm/dd/yy"
                    ' In these patterns '/' is the current culture's date separator, which is not
                    ' always a slash.
                    FormatDateForUser = Format(dt1, "MM/dd/yy")
                Case Is = "mm/dd/yyyy"
                    FormatDateForUser = Format(dt1, "MM/dd/yyyy")
                Case Is = "dd/mm/yy"
                    FormatDateForUser = Format(dt1, "dd/MM/yy")
                Case Is = "dd/mm/yyyy"
                    FormatDateForUser = Format(dt1, "dd/MM/yyyy")
            End Select

            If FormatDateForUser = "" Then FormatDateForUser = Format(dt1, "yyyy-MM-dd")

FftUexit:

        Catch ex As Exception
            FormatDateForUser = ""
        End Try
    End Function

    Public Function FormatDateToYmd(ByVal StrDt As String) As String

        'converts various date string formats to yyyy-mm-dd

        Try
            Dim CurrYy2 As Integer = 0
            Dim CurrYear2 As String = ""
            Dim YmdDate As String = ""
            ' Only the length is checked, not separators or digits, and yyyy-mm-dd input passes
            ' through unchanged. A non-numeric year makes CInt throw into the error path, which
            ' returns "" after showing the message. Option Compare Text lets these format names
            ' match in any letter case.
            Select Case LogDefDateFmt
                Case Is = "yyyy-mm-dd"
                    If StrDt.Length <> 10 Then GoTo Format_Error
                    YmdDate = StrDt
                Case Is = "yy-mm-dd"
                    If StrDt.Length <> 8 Then GoTo Format_Error
                    CurrYear2 = StrDt.Substring(0, 2)
                    CurrYy2 = CInt(CurrYear2)
                    ' Two-digit years pivot at 50: 00-50 become 20xx and 51-99 become 19xx. So
                    ' "03-01-02" gives "2003-01-02", and "12/31/75" in mm/dd/yy gives
                    ' "1975-12-31".
                    If CurrYy2 >= 0 And CurrYy2 <= 50 Then YmdDate = "20" + CurrYear2
                    If CurrYy2 >= 51 And CurrYy2 <= 99 Then YmdDate = "19" + CurrYear2
                    YmdDate += StrDt.Substring(2, 6)

                Case "mm/dd/yyyy"
                    If StrDt.Length <> 10 Then GoTo Format_Error
                    YmdDate = StrDt.Substring(6, 4) + "-" + StrDt.Substring(0, 2) + "-" + StrDt.Substring(3, 2)

                Case "mm/dd/yy"
                    If StrDt.Length <> 8 Then GoTo Format_Error
                    CurrYear2 = StrDt.Substring(6, 2)
                    CurrYy2 = CInt(CurrYear2)
                    If CurrYy2 >= 0 And CurrYy2 <= 50 Then YmdDate = "20" + CurrYear2
                    If CurrYy2 >= 51 And CurrYy2 <= 99 Then YmdDate = "19" + CurrYear2
                    YmdDate += "-" + StrDt.Substring(0, 2) + "-" + StrDt.Substring(3, 2)

                Case "dd/mm/yyyy"
                    If StrDt.Length <> 10 Then GoTo Format_Error
                    YmdDate = StrDt.Substring(6, 4) + "-" + StrDt.Substring(3, 2) + "-" + StrDt.Substring(0, 2)

                Case "dd/mm/yy"
                    If StrDt.Length <> 8 Then GoTo Format_Error
                    CurrYear2 = StrDt.Substring(6, 2)
                    CurrYy2 = CInt(CurrYear2)
                    If CurrYy2 >= 0 And CurrYy2 <= 50 Then YmdDate = "20" + CurrYear2
                    If CurrYy2 >= 51 And CurrYy2 <= 99 Then YmdDate = "19" + CurrYear2
                    YmdDate += "-" + StrDt.Substring(3, 2) + "-" + StrDt.Substring(0, 2)

                Case Else
                    GoTo Format_Error
            End Select

            FormatDateToYmd = YmdDate
            Exit Function

Format_Error:
            Throw New System.Exception("")

        Catch ex As Exception
            Dim ExStr As String = ex.Message.ToString
            MessageBoxText = "ModSubs  ..  Format-Date-To-Ymd" + vbCrLf + vbCrLf + ExStr
            FormatDateToYmd = ""
            CommonErrorAbortRoutine()
        End Try
    End Function

    Public Sub GetDateTime()

        'gets the current date and time, local and UTC.  Local date and time
        '   are returned in local form (yyyy-mm-dd, and hh:mm [24 hour]),
        '   and the UTC versions are returned in UTC form (yyyy-mm-dd, and hh:mm [24 hour]) .

        Try
            'local
            NowLocalDateYmd = Format(Now, "yyyy-MM-dd")
            NowLocalTimeHm = Format(Now, "HH:mm")

            'UTC
            Dim NowDiffMinutes As Integer = 0
            ConvertTimeDiffToMinutes(DefMyTimeDiffMeToUtc, NowDiffMinutes)
            ' The offset comes from DefMyTimeDiffMeToUtc, not from the system time zone. Zero, or
            ' more than 1500 minutes (25 hours) either way, makes the UTC values equal the local
            ' ones.
            If NowDiffMinutes = 0 Or NowDiffMinutes < -1500 Or NowDiffMinutes > 1500 Then
                NowUtcDateYmd = NowLocalDateYmd
                NowUtcTimeHm = NowLocalTimeHm
                Exit Sub
            End If
            ' UTC is local time minus the difference. A difference of -300 minutes gives local
            ' time plus 5 hours, and the date rolls over with it.
            NowDiffMinutes = -1 * NowDiffMinutes
            Dim NowDiffUtc As Date = Now.AddMinutes(NowDiffMinutes)
            NowUtcDateYmd = Format(NowDiffUtc, "yyyy-MM-dd")
            NowUtcTimeHm = Format(NowDiffUtc, "HH:mm")

        Catch ex As Exception
            Dim ExStr As String = ex.Message.ToString()
            MessageBoxText = "ModSubs  ..  Get-DateTime" + vbCrLf + vbCrLf + ExStr
            CommonErrorAbortRoutine()
        End Try

    End Sub

    Public Sub GetProgramDefaultsFromOthDb()

        'reads the program defaults database and gets the pertinent data

        Try
            SqlString = "SELECT * FROM ProgramDefaultsTable "
            CreateConnectionToDb(FullNameOfDocDirOthS, SqlString, "read", "N")
            ' Only the first row of ProgramDefaultsTable is read. A table with no rows goes to the
            ' abort routine.
            If FoundDbRecords = False Then Throw New System.Exception()
            DbDataReader.Read()
            FullNameOfCurrentLogOpen = DbDataReader.Item("PathToLogDb").ToString.Trim
            PathToRacDb = DbDataReader.Item("PathToRacDb").ToString.Trim
            PathToQrzDb = DbDataReader.Item("PathToQrzDb").ToString.Trim
            PathToBmaDb = DbDataReader.Item("PathToBmaDb").ToString.Trim
            RacQrzBmaIsPrimary = DbDataReader.Item("RacQrzBmaPrimary").ToString.Trim

            ' Cleared first, so a missing or malformed entry leaves the credentials empty rather
            ' than keeping earlier values.
            QrzUsername = "" : QrzPassword = "" : QrzWebSessionKey = ""
            If PathToQrzDb = "" Then GoTo ExitPt
            Dim p1, p2, p3 As Integer
            ' PathToQrzDb holds username, password and session key, split at the first and the
            ' last '~'. For example, "ab~cd~ef" gives "ab", "cd" and "ef". With only one '~' all
            ' three stay empty, and a '~' inside the middle part stays in the password.
            p1 = PathToQrzDb.IndexOf("~", StringComparison.CurrentCultureIgnoreCase)
            If p1 < 0 Then GoTo ExitPt
            p2 = PathToQrzDb.LastIndexOf("~", StringComparison.CurrentCultureIgnoreCase)
            If p2 < p1 + 1 Then GoTo ExitPt
            QrzUsername = PathToQrzDb.Substring(0, p1)
            QrzPassword = PathToQrzDb.Substring(p1 + 1, p2 - p1 - 1)
            p3 = PathToQrzDb.Length
            QrzWebSessionKey = PathToQrzDb.Substring(p2 + 1, p3 - p2 - 1)

ExitPt:
            ' Reached both on the normal path and on the early credential exits.
            If DbDataReader.IsClosed = False Then DbDataReader.Close()
            DbConnection.Close()
            DbConnection.Dispose()

        Catch ex As Exception
            Dim ExStr As String = ex.Message.ToString
            MessageBoxText = "ModSubs  ..  Get-Program-Defaults-From-Other-Db" + vbCrLf + vbCrLf + ExStr
            CommonErrorAbortRoutine()
        End Try
    End Sub

    Public Sub HintForEnteringTheDate(ByRef DtFmt As String, ByRef DtEx As String)

        'based on LogDefDateFmt ('yyyy-mm-dd', etc.), this set of statements
        '   returns the text for a hint label in DtFmt ('YyyyMmDd'), with an example
        '   dash format in DtEx ('(20030102)  or  (2003-01-02)')

        Try
            ' Each example shows the same day in the chosen order. An unknown LogDefDateFmt goes
            ' to the abort routine.
            If LogDefDateFmt = "yyyy-mm-dd" Then
                DtFmt = "YyyyMmDd"
                DtEx = "(20030102)  or  (2003-01-02)"
            ElseIf LogDefDateFmt = "yy-mm-dd" Then
                DtFmt = "YyMmDd"
                DtEx = "(030102)  or  (03-01-02)"
            ElseIf LogDefDateFmt = "mm/dd/yyyy" Then
                DtFmt = "MmDdYyyy"
                DtEx = "(01022003)  or  (01/02/2003)"
            ElseIf LogDefDateFmt = "mm/dd/yy" Then
                DtFmt = "MmDdYy"
                DtEx = "(010203)  or  (01/02/03)"
            ElseIf LogDefDateFmt = "dd/mm/yyyy" Then
                DtFmt = "DdMmYyyy"
                DtEx = "(02012003)  or  (02/01/2003)"
            ElseIf LogDefDateFmt = "dd/mm/yy" Then
                DtFmt = "DdMmYy"
                DtEx = "(020103)  or  (02/01/03)"
            Else
                Throw New System.Exception("")
            End If

        Catch ex As Exception
            Dim ExStr As String = ex.Message.ToString
            MessageBoxText = "ModSubs  ..  Hint-For-Entering-The-Date" + vbCrLf + vbCrLf + ExStr
            CommonErrorAbortRoutine()
        End Try
    End Sub

    Public Sub IndexOfRowXinArrayX(ByVal ArrX() As String, ByVal s As String, ByRef i As Integer)

        'if 's' is found in 'ArrX()', then returns the row number 'i',
        '   otherwise returns -1 in 'i'

        i = -1
        Dim n As Integer = ArrX.GetLength(0) 'ArrX is assumed to have a lower bound of 0
        Dim j As Integer
        ' Comparison is on trimmed, upper-cased text, and the first match wins. A Nothing element
        ' equals an empty or blank s, because VB string comparison treats Nothing as "". There is
        ' no Try here, so a Nothing s or ArrX raises to the caller.
        Dim s1 As String = s.ToUpper.Trim
        Dim s2 As String
        For j = 0 To n - 1
            If ArrX(j) Is Nothing Then
                s2 = ArrX(j)
            Else
                s2 = ArrX(j).ToUpper.Trim
            End If
            If s2 = s1 Then
                i = j
                Exit For
            End If
        Next j
    End Sub

    ''' <summary>
    ''' StrIn is ByRef: for non-empty input, the caller's variable is left trimmed and upper-cased.
    ''' Empty or Nothing input is returned as given.
    ''' </summary>
    Public Function JgCap(ByRef StrIn As String) As String

        'parses an input string into words that are separated by dashes or spaces,
        '   capitalizes the first character of each word, and lower-cases the remaining
        '   characters in each word, if any.  For example, for the input 'your name' this
        '   subroutine would return 'Your Name', and for the input 'USA' the subroutine
        '   would return 'Usa'.

        JgCap = StrIn
        Try
            If StrIn = "" Then GoTo UexitJg
            StrIn = StrIn.Trim.ToUpper
            If StrIn = "" Then GoTo UexitJg
            Dim ch, chLo, ch1 As String
            Dim k3 As Integer
            Dim len3 As Integer = StrIn.Length
            JgCap = StrIn.Substring(0, 1)
            For k3 = 2 To len3
                ch = StrIn.Substring(k3 - 1, 1)
                chLo = ch.ToLower
                ch1 = StrIn.Substring(k3 - 2, 1)
                ' A letter is lower-cased only when the character before it is also a letter, so
                ' any non-letter starts a new word. "o'neil-smith" gives "O'Neil-Smith" and "4x4"
                ' gives "4X4".
                If ch Like "[A-Z]" And ch1 Like "[A-Z]" Then
                    JgCap += chLo
                Else
                    JgCap += ch
                End If
            Next k3

UexitJg:

        Catch ex As Exception
            Dim ExStr As String = ex.Message.ToString
            MessageBoxText = "ModSubs  ..  JgCap" + vbCrLf + vbCrLf + ExStr
            CommonErrorAbortRoutine()
        End Try
    End Function

    Public Sub ParseCallEntered(ByVal CallEnt As String, ByRef Results As String)

        ' 'CallEnt' is parsed for a callsign, a home DXCC prefix and its
        '   corresponding country, a transmitter DXCC prefix and its
        '   corresponding country, and its continent.  'Results' is
        '   returned as '?' if nothing can be figured out, 'error' if the
        '   entry is empty or too long, or 'ok' if everything worked OK.

        Try

            OperatingPortable = False
            HisCall = CallEnt

            Dim QSOringBy1Prefix As String = "?"
            Dim HisCallAnyPortion As String = "?"
            Dim k1, k3, LenA, SlashPos, ilo, NumbOfSlash, len1, len2, k3Save As Integer
            Dim ChAny, AnsAddOn As String
            Dim NumbFound As Boolean

            DxccPrefixHomeLoc = "?" : CountryHomeLoc = "?"
            DxccPrefixXmtrLoc = "?" : CountryXmtrLoc = "?"
            ContinentXmtrLoc = "?" : WpxPrefixXmtrLoc = "?"

            Dim QSOringInts90 As String = ""
            Dim QSOringInts91 As String = ""
            Dim TryPrefix As String = "?"
            Results = "?"
            k3Save = 0

            ' The length must be 1 to 15 characters both before and after cleaning. An entry of
            ' slashes only is also an 'error'.
            LenA = CallEnt.Length
            If LenA < 1 Then GoTo ExitPoint
            If LenA > 15 Then GoTo ExitPoint
            Dim cc1 As String

            Dim CallCharPattern As String = "[A-Z0-9/]"
            NumbOfSlash = 0
            SlashPos = -1

            For k1 = 0 To LenA - 1
                cc1 = CallEnt.Substring(k1, 1)
                ' Each rejected character becomes ':' rather than being dropped, so CallEnt keeps
                ' its length and k1 stays in range for the loop. The ':' marks are stripped after
                ' the loop, so a typed ':' goes too. Under Option Compare Text, this Like class
                ' also accepts lower-case letters.
                If cc1 Like CallCharPattern = False Then CallEnt = CallEnt.Replace(cc1, ":")
                If cc1 = "/" Then SlashPos = k1 : NumbOfSlash += 1
            Next k1

            CallEnt = CallEnt.Replace(":", "")
            CallEnt = CallEnt.Trim
            ' CallEntered keeps the cleaned entry, still including any "/QRP". An entry rejected
            ' by the first length checks leaves the previous value in place.
            CallEntered = CallEnt

            LenA = CallEnt.Length
            If LenA < 1 Then GoTo ExitPoint
            If LenA > 15 Then GoTo ExitPoint
            cc1 = CallEnt.Replace("/", " ")
            If cc1.Trim = "" Then GoTo ExitPoint

            'callsign string is assumed to be an invalid callsign (for now)

            If CallEnt.StartsWith("/") Then GoTo ExitPoint1
            If CallEnt.EndsWith("/") Then GoTo ExitPoint1
            If CallEnt.IndexOf("//") > 0 Then GoTo ExitPoint1

            'if the QRP designator is present, then get rid of it

            TryPrefix = ""
            ' EndsWith and IndexOf are given an ignore-case comparison, so "/QRP" is removed in
            ' any letter case. Removing it drops one slash, so the slash count is
            ' reduced and the edge-slash checks are repeated.
            If CallEnt.EndsWith("/QRP", StringComparison.OrdinalIgnoreCase) Then
                TryPrefix = CallEnt.Substring(0, CallEnt.Length - 4)
            ElseIf CallEnt.IndexOf("/QRP/", StringComparison.OrdinalIgnoreCase) > 0 Then
                TryPrefix = CallEnt.Remove(CallEnt.IndexOf("/QRP/", StringComparison.OrdinalIgnoreCase), 4)
            Else
                'continue next
            End If
            If TryPrefix <> "" Then
                CallEnt = TryPrefix.Trim
                NumbOfSlash -= 1 : LenA = CallEnt.Length
                If LenA < 1 Then GoTo ExitPoint
                If CallEnt.StartsWith("/") Then GoTo ExitPoint1
                If CallEnt.EndsWith("/") Then GoTo ExitPoint1
                If CallEnt.IndexOf("//") > 0 Then GoTo ExitPoint1
            End If
            ' More than one slash left after QRP removal gives '?'. Exactly one slash means a
            ' portable call.
            If NumbOfSlash > 1 Then GoTo ExitPoint1
            If NumbOfSlash > 0 Then GoTo Part2

            'if NumbOfSlash = 0 then no portable call,
            '   so call may be a maximum of 8 characters

            If LenA > 8 Then GoTo ExitPoint1

            'this exit from subroutine may or may not have a beginning
            '   DXCC prefix

            OperatingPortable = False
            HisCall = CallEnt
            QSOringBy1Prefix = CallEnt
            HisCallAnyPortion = CallEnt
            GoTo Part1

            'on portable call, break call into two sides

Part2:      OperatingPortable = True

            ' Located again because QRP removal may have moved the slash.
            SlashPos = CallEnt.IndexOf("/")
            QSOringInts90 = CallEnt.Substring(0, SlashPos)
            QSOringInts91 = CallEnt.Substring(SlashPos + 1)

            'break out each side and test the string lengths

            len1 = QSOringInts90.Length
            len2 = QSOringInts91.Length
            If len1 < 1 Or len1 > 8 Then GoTo ExitPoint1
            If len2 < 1 Or len2 > 8 Then GoTo ExitPoint1

            'the length of the whole string is probably less than 5
            '   or greater than 15 if an error has occurred

            If LenA < 5 Or LenA > 15 Then GoTo ExitPoint1
            ' With equal-length sides there is no way to tell the callsign from the location
            ' prefix, so the result is '?'.
            If len1 = len2 Then GoTo ExitPoint1

            'if either side is a number that's 1 digit, then use hisCall for the other side

            If len1 > 2 And len2 = 1 Then
                If StrIsNumber(QSOringInts91, "N", "N") = True Then
                    HisCall = QSOringInts90
                    CreateWA7fromWA0Hslash7(HisCall, QSOringInts91, QSOringBy1Prefix)
                    If QSOringBy1Prefix = "" Then GoTo ExitPoint1
                    HisCallAnyPortion = QSOringBy1Prefix
                    GoTo Part1
                End If
            End If
            If len2 > 2 And len1 = 1 Then
                If StrIsNumber(QSOringInts90, "N", "N") = True Then
                    HisCall = QSOringInts91
                    CreateWA7fromWA0Hslash7(HisCall, QSOringInts90, QSOringBy1Prefix)
                    If QSOringBy1Prefix = "" Then GoTo ExitPoint1
                    HisCallAnyPortion = QSOringBy1Prefix
                    GoTo Part1
                End If
            End If

            'move the longer part to HisCall and
            '   move the shorter part to the key prefix

            HisCall = QSOringInts90
            QSOringBy1Prefix = QSOringInts91
            If QSOringInts90.Length < QSOringInts91.Length Then
                HisCall = QSOringInts91
                QSOringBy1Prefix = QSOringInts90
            End If
            HisCallAnyPortion = QSOringBy1Prefix


            'extract the two-ltr, or the one or two-digit prefix,
            '   from the beginning of the callsign

Part1:      TryPrefix = ""
            ' Longest match first: the first 7 characters down to 1 are tried against
            ' Arr_dpt_CallPrefix, so a longer listed prefix beats a shorter one. Array.IndexOf
            ' compares case-sensitively, hence the upper-casing. The hit's index is read from
            ' Arr_dpt_DxccPrefix, so the two arrays must stay aligned.
            For ilo = 7 To 1 Step -1
                If HisCall.Length < ilo Then GoTo Part1a
                cc1 = HisCall.Substring(0, ilo).ToUpper
                k3Save = Array.IndexOf(Arr_dpt_CallPrefix, cc1)
                If k3Save >= 0 Then
                    TryPrefix = Arr_dpt_DxccPrefix(k3Save).Trim
                    Exit For
                End If
Part1a:     Next ilo
            If TryPrefix = "" Then GoTo ExitPoint1
            ' The match here is exact and case-sensitive, and the first hit wins. Its index is
            ' reused for Arr_Svct_Country and Arr_Svct_Continent, so those three arrays must stay
            ' aligned.
            k3Save = Array.IndexOf(Arr_Svct_DxccPrefix, TryPrefix) 'there may be more than one after a match
            If k3Save < 0 Then GoTo ExitPoint1
            DxccPrefixHomeLoc = TryPrefix.Trim
            CountryHomeLoc = Arr_Svct_Country(k3Save).Trim
            If OperatingPortable = False Then
                DxccPrefixXmtrLoc = DxccPrefixHomeLoc
                CountryXmtrLoc = CountryHomeLoc
                ContinentXmtrLoc = Arr_Svct_Continent(k3Save).Trim
            End If

            If OperatingPortable = False Then GoTo Part2a
            TryPrefix = ""
            ' Same lookup on the shorter portable side, which sets the transmitter location. The
            ' home location stays as taken from HisCall.
            For ilo = 7 To 1 Step -1
                If QSOringBy1Prefix.Length < ilo Then GoTo Part1aner
                cc1 = QSOringBy1Prefix.Substring(0, ilo).ToUpper
                k3Save = Array.IndexOf(Arr_dpt_CallPrefix, cc1)
                If k3Save >= 0 Then
                    TryPrefix = Arr_dpt_DxccPrefix(k3Save).Trim
                    Exit For
                End If
Part1aner:  Next ilo
            If TryPrefix = "" Then GoTo ExitPoint1
            k3Save = Array.IndexOf(Arr_Svct_DxccPrefix, TryPrefix) 'there may be more than one after a match
            If k3Save < 0 Then GoTo ExitPoint1
            DxccPrefixXmtrLoc = TryPrefix
            CountryXmtrLoc = Arr_Svct_Country(k3Save).Trim
            ContinentXmtrLoc = Arr_Svct_Continent(k3Save).Trim

            'isolate the WPX prefix

Part2a:     If HisCallAnyPortion.Length < 1 Then GoTo ExitPoint1
            Dim ch As String = "[A-Z]"

            For k3 = 0 To HisCallAnyPortion.Length - 1
                ChAny = HisCallAnyPortion.Substring(k3, 1)
                If ChAny Like ch = False Then GoTo Part4
            Next
            ' An all-letter portion takes its first two letters plus "0", so "VE" gives "VE0". A
            ' single letter "F" gives "F0".
            If HisCallAnyPortion.Length < 2 Then
                WpxPrefixXmtrLoc = HisCallAnyPortion + "0"
            Else
                WpxPrefixXmtrLoc = HisCallAnyPortion.Substring(0, 2) + "0"
            End If
            GoTo Part7

            'if the string is all numeric then error

Part4:      Dim nu As String = "[0-9]"

            For k3 = 0 To HisCallAnyPortion.Length - 1
                ChAny = HisCallAnyPortion.Substring(k3, 1)
                If Not ChAny Like nu Then GoTo Part5
            Next
            GoTo ExitPoint1
' Collects the characters up to the first letter, then up to the first digit after it, then the
' digits that follow until the next letter.
Part5:      AnsAddOn = ""
            ilo = 0
            NumbFound = False
            ' The '~' sentinel ends the scans below. len1 runs one past the new end, so every loop
            ' must stop at the '~' before Substring runs out of range. Examples: "W1AW" gives
            ' "W1", "KH6" gives "KH6", "4X4ABC" gives "4X4", and "1A" gives "1A0".
            HisCallAnyPortion += "~" : len1 = HisCallAnyPortion.Length + 1
            For k3 = 0 To len1 - 1
                ChAny = HisCallAnyPortion.Substring(k3, 1)
                If ChAny = "~" Then GoTo Part6
                AnsAddOn += ChAny
                If ChAny Like ch Then ilo = k3 + 1 : Exit For
            Next k3
            If ilo = 0 Then GoTo ExitPoint1
            For k3 = ilo To len1 - 1
                ChAny = HisCallAnyPortion.Substring(k3, 1)
                If ChAny = "~" Then GoTo Part6
                AnsAddOn += ChAny
                If ChAny Like nu Then ilo = k3 + 1 : Exit For
            Next k3
            If ilo = 0 Then GoTo ExitPoint1
            NumbFound = True
            For k3 = ilo To len1 - 1
                ChAny = HisCallAnyPortion.Substring(k3, 1)
                If ChAny = "~" Then Exit For
                If ChAny Like ch Then Exit For
                AnsAddOn += ChAny
            Next k3
            'if the prefix ends in a letter, append a zero
Part6:      ilo = AnsAddOn.Length - 1
            ChAny = AnsAddOn.Substring(ilo, 1)
            If ChAny Like ch Then AnsAddOn += "0"
            WpxPrefixXmtrLoc = AnsAddOn.Trim

' All eight values must be non-empty before 'ok' is returned.
Part7:      If HisCall.Length < 1 Then GoTo ExitPoint1
            If QSOringBy1Prefix.Length < 1 Then GoTo ExitPoint1
            If DxccPrefixHomeLoc.Length < 1 Then GoTo ExitPoint1
            If CountryHomeLoc.Length < 1 Then GoTo ExitPoint1
            If DxccPrefixXmtrLoc.Length < 1 Then GoTo ExitPoint1
            If CountryXmtrLoc.Length < 1 Then GoTo ExitPoint1
            If ContinentXmtrLoc.Length < 1 Then GoTo ExitPoint1
            If WpxPrefixXmtrLoc.Length < 1 Then GoTo ExitPoint1
            Results = "ok"
            GoTo ExitPoint2

            'error on string as entered, return a '?' response

ExitPoint1: HisCall = CallEnt
            QSOringBy1Prefix = ""
            OperatingPortable = False
            If NumbOfSlash > 0 Then OperatingPortable = True
            DxccPrefixHomeLoc = "Unknown"
            CountryHomeLoc = "Unknown"
            DxccPrefixXmtrLoc = "Unknown"
            CountryXmtrLoc = "Unknown"
            ContinentXmtrLoc = "Unknown"
            WpxPrefixXmtrLoc = ""
            Results = "?"
            GoTo ExitPoint2

ExitPoint:  HisCall = CallEnt
            QSOringBy1Prefix = ""
            DxccPrefixHomeLoc = ""
            CountryHomeLoc = ""
            DxccPrefixXmtrLoc = ""
            CountryXmtrLoc = ""
            ContinentXmtrLoc = ""
            WpxPrefixXmtrLoc = ""
            Results = "error"
ExitPoint2:

        Catch ex As Exception
            Dim ExStr As String = ex.Message.ToString
            MessageBoxText = "ModSubs  ..  Parse-Call-Entered" + vbCrLf + vbCrLf + ExStr
            CommonErrorAbortRoutine()
        End Try
    End Sub

    Public Sub PauseOneSec()

        'used in loops to add additional time for the
        '   occasional visibility of a button choice, etc.
        '   Example:  when a user clicks on a Yes or No button,
        '   the color of the button text briefly shows
        '   the user which choice was made.

        DtNow = Now : DtNp1s = Now.AddSeconds(1)
        ' Spins on the clock without sleeping or yielding, so the calling thread stays busy for
        ' the whole second.
        Do While DtNow < DtNp1s
            DtNow = Now
        Loop
    End Sub

End Module
