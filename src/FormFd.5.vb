' Looks up a station's details for a call sign and stores them in shared form fields. The sources
' are a lookup library called through LookupCallSign, the QRZ XML web service, a RAC lookup, and
' an OLE DB table of foreign calls. GetHamsRecFromCommCbs picks the order for the first three from
' RacQrzBmaIsPrimary. After each fetch it checks that source's "Y"/"N" flag (RecInBmaDbYn,
' RecInQrzDbYn, RecInRacDbYn) and only then passes the source name to
' CopyBmaQrzOrRacDataToHamsData. The BMA and QRZ fetchers first fill their own field arrays
' (BmaDbFieldArray, QrzDbFieldArray), while the foreign lookup writes the name and location fields
' directly. Unexpected exceptions put a message in MessageBoxText and call
' CommonErrorAbortRoutine. Option Compare Text makes every plain = and <> string comparison here
' case-insensitive.
Option Compare Text
Option Explicit On
Imports System.Data.OleDb
Imports System.Runtime.InteropServices
Imports System.IO
Imports System.Security.Cryptography
Imports Microsoft.Win32

Partial Public Class FormFd
    Inherits System.Windows.Forms.Form
    '
    Dim QrzUrl As String
    '
    Private Sub GetHamsRecFromBmaCbDb(ByVal TheCall As String)
        ' Fills BmaDbFieldArray(1..26) from one record for TheCall and sets RecInBmaDbYn to "Y"
        ' only when the whole parse finishes. The flag stays "N" for calls shorter than 3
        ' characters, for a lookup result below 5, or when an exception occurs.
        Try

            Dim CharCnt, StartPos, EndPos As Integer
            Dim Nbr, BufferLen As Integer
            Dim MajorItem, DataItem As String
            Dim DataStr, CallStr As String

            BufferLen = 0
            DataStr = "" : CallStr = "" : CharCnt = 0 : StartPos = 0 : EndPos = 0
            Nbr = 0 : BufferLen = 0
            MajorItem = "" : DataItem = ""
            CallStr = TheCall
            '
            RecInBmaDbYn = "N"
            '
            If TheCall.Length < 3 Then Exit Sub
            '
            '
            BmaBuffer = "".PadRight(1000, Chr(0))
            '
            Nbr = LookupCallSign(PathToBmaDb, CallStr, BmaBuffer.Length - 1, BmaBuffer)
            ' Nbr holds LookupCallSign's return value, and anything below 5 means no record. The
            ' array is cleared only after this test, so it still holds the previous call's values;
            ' callers go by RecInBmaDbYn = "N" and skip it.
            If Nbr < 5 Then Exit Sub
            '
            DataStr = BmaBuffer.Trim
            '
            '
            For Nbr = 0 To 29
                ' Every slot from 0 to 29 is emptied so that a field whose marker is missing from
                ' this record ends up blank instead of keeping the last call sign's text.
                BmaDbFieldArray(Nbr) = ""
            Next Nbr
            ' DB recs come in with field markers
            '
            DataStr = DataStr.Replace(Chr(34), "`").Trim  'see if there's a normal double-quote embedded here
            BufferLen = DataStr.Length
            ' Each pass pairs one marker character with the array slot of the same number, so pass
            ' 4 looks for Chr(184) and fills slot 4. The marker codes are not contiguous, so
            ' adding or moving a field means keeping this table and the normalising steps below in
            ' step.
            For Nbr = 1 To 27
                MajorItem = ""
                If Nbr = 1 Then MajorItem = Chr(181)
                If Nbr = 2 Then MajorItem = Chr(182)
                If Nbr = 3 Then MajorItem = Chr(183)
                If Nbr = 4 Then MajorItem = Chr(184)
                If Nbr = 5 Then MajorItem = Chr(185)
                If Nbr = 6 Then MajorItem = Chr(186)
                If Nbr = 7 Then MajorItem = Chr(187)
                If Nbr = 8 Then MajorItem = Chr(188)
                If Nbr = 9 Then MajorItem = Chr(191)
                If Nbr = 10 Then MajorItem = Chr(192)
                If Nbr = 11 Then MajorItem = Chr(193)
                If Nbr = 12 Then MajorItem = Chr(194)
                If Nbr = 13 Then MajorItem = Chr(195)
                If Nbr = 14 Then MajorItem = Chr(196)
                If Nbr = 15 Then MajorItem = Chr(200)
                If Nbr = 16 Then MajorItem = Chr(201)
                If Nbr = 17 Then MajorItem = Chr(202)
                If Nbr = 18 Then MajorItem = Chr(204)
                If Nbr = 19 Then MajorItem = Chr(207)
                If Nbr = 20 Then MajorItem = Chr(208)
                If Nbr = 21 Then MajorItem = Chr(209)
                If Nbr = 22 Then MajorItem = Chr(210)
                If Nbr = 23 Then MajorItem = Chr(214)
                If Nbr = 24 Then MajorItem = Chr(216)
                If Nbr = 25 Then MajorItem = Chr(218)
                If Nbr = 26 Then MajorItem = Chr(219)
                If Nbr = 27 Then MajorItem = Chr(220)
                DataItem = ""
                ' Only the first occurrence of the marker is used. A missing marker (-1) or a
                ' marker in the last position leaves DataItem empty, because the field must have
                ' at least one character after its marker.
                StartPos = DataStr.IndexOf(MajorItem)
                If StartPos >= 0 And StartPos <= BufferLen - 2 Then
                    For CharCnt = StartPos + 1 To BufferLen - 1    'skip the delimiter
                        Dim TempStr As String = DataStr.Substring(CharCnt, 1)
                        Dim TempNbr As Integer = Asc(TempStr)
                        ' A field ends at the first character outside 32..122. That covers the
                        ' next marker (every marker is above 122), the NUL padding and characters
                        ' such as { | } ~. For example, Chr(182) followed by "SMITH" and then
                        ' Chr(183) gives "SMITH".
                        If TempNbr < 32 Or TempNbr > 122 Then Exit For
                        DataItem += TempStr
                    Next CharCnt
                End If
                '
                RemoveBadCharsFromRqbRec(DataItem)
                '
                BmaDbFieldArray(Nbr) = DataItem.Trim
                '
            Next Nbr
            '
            DataStr = BmaDbFieldArray(1).ToUpper.Trim '    TheCall
            ' If the record has no call-sign text, the call as passed in is stored instead.
            If DataStr = "" Then DataStr = TheCall
            BmaDbFieldArray(1) = DataStr
            '
            DataStr = BmaDbFieldArray(2).ToUpper.Trim '    lastname
            BmaDbFieldArray(2) = DataStr
            '
            DataStr = BmaDbFieldArray(3).ToUpper.Trim '    firstname
            BmaDbFieldArray(3) = DataStr
            '
            DataStr = JgCap(BmaDbFieldArray(4)).Trim '    Address-1
            If DataStr.Length > 35 Then DataStr = DataStr.Substring(0, 35)
            BmaDbFieldArray(4) = DataStr
            '
            DataStr = JgCap(BmaDbFieldArray(5)).Trim '    Address-2
            If DataStr.Length > 35 Then DataStr = DataStr.Substring(0, 35)
            BmaDbFieldArray(5) = DataStr
            '
            DataStr = JgCap(BmaDbFieldArray(6)).Trim '    City
            If DataStr.Length > 50 Then DataStr = DataStr.Substring(0, 50)
            BmaDbFieldArray(6) = DataStr
            '
            DataStr = JgCap(BmaDbFieldArray(7)).Trim '    State
            If DataStr.Length > 15 Then DataStr = DataStr.Substring(0, 15)
            BmaDbFieldArray(7) = DataStr
            '
            DataStr = JgCap(BmaDbFieldArray(8)).Trim '    County
            If DataStr.Length > 50 Then DataStr = DataStr.Substring(0, 50)
            BmaDbFieldArray(8) = DataStr
            '
            DataStr = JgCap(BmaDbFieldArray(9)).Trim '    Zip+4
            If DataStr.Length > 30 Then DataStr = DataStr.Substring(0, 30)
            BmaDbFieldArray(9) = DataStr
            '
            DataStr = BmaDbFieldArray(10).ToUpper.Trim '   Country
            BmaDbFieldArray(10) = DataStr
            '
            DataStr = BmaDbFieldArray(11).ToUpper.Trim '   Phone-Area-Code
            If DataStr.Length > 10 Then DataStr = DataStr.Substring(0, 10)
            BmaDbFieldArray(11) = DataStr
            '
            DataStr = BmaDbFieldArray(12).ToUpper.Trim '    Phone-Remainder
            BmaDbFieldArray(12) = DataStr
            '
            DataStr = BmaDbFieldArray(13).ToUpper.Trim '   Grid-Square
            BmaDbFieldArray(13) = DataStr
            '
            DataStr = BmaDbFieldArray(14).ToUpper.Trim '   ARRL-Section
            BmaDbFieldArray(14) = DataStr
            '
            DataStr = BmaDbFieldArray(15).ToUpper.Trim '   Dx-Prefix
            BmaDbFieldArray(15) = DataStr
            '
            DataStr = BmaDbFieldArray(16).ToUpper.Trim '   CQ-Zone
            BmaDbFieldArray(16) = DataStr
            '
            DataStr = BmaDbFieldArray(17).ToUpper.Trim '   International-Zone
            BmaDbFieldArray(17) = DataStr
            '
            DataStr = BmaDbFieldArray(18).ToUpper.Trim '   ARRL-member-Y/N[single-character]
            ' This field is cut to at most 8 characters.
            If DataStr.Length > 8 Then DataStr = DataStr.Substring(0, 8)
            BmaDbFieldArray(18) = DataStr
            '
            DataStr = BmaDbFieldArray(19).Trim '   Last-Change-Date-YYYYMMDD
            If DataStr.Length > 30 Then DataStr = DataStr.Substring(0, 30)
            BmaDbFieldArray(19) = DataStr
            '
            DataStr = BmaDbFieldArray(20).ToUpper.Trim '   QSL-Manager's-call-sign
            ' The QSL manager's call is cut to 6 characters, the same limit applied to the QRZ
            ' qslmgr field.
            If DataStr.Length > 6 Then DataStr = DataStr.Substring(0, 6)
            BmaDbFieldArray(20) = DataStr
            '
            DataStr = JgCap(BmaDbFieldArray(21)).Trim '    Owner's-name[last-name first name]
            If DataStr.Length > 45 Then DataStr = DataStr.Substring(0, 45)
            BmaDbFieldArray(21) = DataStr
            '
            DataStr = BmaDbFieldArray(22).Trim '   Expiration-Date-YYYYMMDD
            If DataStr.Length > 30 Then DataStr = DataStr.Substring(0, 30)
            BmaDbFieldArray(22) = DataStr
            '
            DataStr = BmaDbFieldArray(23).ToUpper.Trim
            If DataStr.Length > 20 Then DataStr = DataStr.Substring(0, 20)
            BmaDbFieldArray(23) = DataStr
            '
            DataStr = BmaDbFieldArray(24).ToUpper.Trim '   Ham-Class
            BmaDbFieldArray(24) = DataStr
            '
            DataStr = BmaDbFieldArray(25).ToUpper.Trim '    ARRL-member-Dec-Yr.
            If DataStr.Length > 30 Then DataStr = DataStr.Substring(0, 30)
            BmaDbFieldArray(25) = DataStr
            '
            DataStr = BmaDbFieldArray(26).ToUpper.Trim '   Last-Chg-Date
            BmaDbFieldArray(26) = DataStr
            '
            RecInBmaDbYn = "Y"
            '
        Catch ex As Exception
            ' Because RecInBmaDbYn was set to "N" at the start, any exception leaves the flag "N"
            ' and shows the abort message.
            Dim ExceptionType As String = ex.Message.ToString
            MessageBoxText = "FormFd  ..  Get-Hams-Rec-From-Bma-Cb-Db" & vbCrLf & vbCrLf &
                ExceptionType
            CommonErrorAbortRoutine()

        End Try
    End Sub

    ''' <summary>
    ''' Queries the sources with the primary one first. QRZ primary is followed by RAC then BMA, BMA
    ''' primary by RAC then QRZ, and RAC primary by BMA then QRZ. A source is used only when its
    ''' path setting is non-empty, and CopyBmaQrzOrRacDataToHamsData runs once for each source whose
    ''' flag is "Y", in that same order.
    ''' </summary>
    Private Sub GetHamsRecFromCommCbs()
        Try

            ' An empty primary setting disables all three lookups, even when paths are configured.
            If RacQrzBmaIsPrimary = "" Then Exit Sub
            '
            If PathToBmaDb = "" And PathToQrzDb = "" And PathToRacDb = "" Then Exit Sub
            '
            If RacQrzBmaIsPrimary.ToUpper = "QRZ" And PathToQrzDb <> "" Then
                ' PathToQrzDb only acts as an on/off switch here. The QRZ fetch builds its address
                ' from My.Settings and does not use this path.
                GetHamsRecFromQrzWebsite(CallEntered)
                If RecInQrzDbYn = "Y" Then CopyBmaQrzOrRacDataToHamsData("Qrz", CallEntered)
                '
                If PathToRacDb <> "" Then
                    GetHamsRecFromRacCbDb(CallEntered)
                    If RecInRacDbYn = "Y" Then CopyBmaQrzOrRacDataToHamsData("Rac", CallEntered)
                End If
                '
                If PathToBmaDb <> "" Then
                    GetHamsRecFromBmaCbDb(CallEntered)
                    If RecInBmaDbYn = "Y" Then CopyBmaQrzOrRacDataToHamsData("Bma", CallEntered)
                End If
            End If
            '
            If RacQrzBmaIsPrimary.ToUpper = "BMA" And PathToBmaDb <> "" Then
                GetHamsRecFromBmaCbDb(CallEntered)
                If RecInBmaDbYn = "Y" Then CopyBmaQrzOrRacDataToHamsData("Bma", CallEntered)
                '
                If PathToRacDb <> "" Then
                    GetHamsRecFromRacCbDb(CallEntered)
                    If RecInRacDbYn = "Y" Then CopyBmaQrzOrRacDataToHamsData("Rac", CallEntered)
                End If
                '
                If PathToQrzDb <> "" Then
                    GetHamsRecFromQrzWebsite(CallEntered)
                    If RecInQrzDbYn = "Y" Then CopyBmaQrzOrRacDataToHamsData("Qrz", CallEntered)
                End If
            End If
            '
            If RacQrzBmaIsPrimary.ToUpper = "RAC" And PathToRacDb <> "" Then
                GetHamsRecFromRacCbDb(CallEntered)
                If RecInRacDbYn = "Y" Then CopyBmaQrzOrRacDataToHamsData("Rac", CallEntered)
                '
                If PathToBmaDb <> "" Then
                    GetHamsRecFromBmaCbDb(CallEntered)
                    If RecInBmaDbYn = "Y" Then CopyBmaQrzOrRacDataToHamsData("Bma", CallEntered)
                End If
                '
                If PathToQrzDb <> "" Then
                    GetHamsRecFromQrzWebsite(CallEntered)
                    If RecInQrzDbYn = "Y" Then CopyBmaQrzOrRacDataToHamsData("Qrz", CallEntered)
                End If
            End If
            '
        Catch ex As Exception
            Dim ExceptionType As String = ex.Message.ToString
            ' Any exception from the lookups or copies ends up here with this routine's label.
            MessageBoxText = "FormFd  ..  Get-Hams-Rec-From-Commercial-Cb-Dbs" & vbCrLf & vbCrLf &
                ExceptionType
            CommonErrorAbortRoutine()

        End Try

    End Sub

    ''' <summary>
    ''' Reads the first row in ForeignCallsTable whose DxCall matches CallEntered. It sets
    ''' FirstName, the home (and, when not portable, transmitter) city, country and DXCC prefix, and
    ''' the transmitter latitude and longitude. Unlike the other fetchers it sets no found flag.
    ''' </summary>
    Private Sub GetHamsRecFromForeignCbDb()

        Try
            Dim ForeignCbDbRecCnt As Long = 0
            ' Single quotes are doubled so the SQL literal stays closed, for example O'X becomes
            ' O''X.
            SqlString = "SELECT * FROM ForeignCallsTable WHERE DxCall = '" & CallEntered.Replace("'", "''") & "' "
            ' The lines below rely on this call to open DbConnection and DbDataReader against
            ' FullNameOfDocDirDxDb and to set FoundDbRecords.
            CreateConnectionToDb(FullNameOfDocDirDxDb, SqlString, "read", "N")
            ' With no matching rows only the connection is closed and disposed before returning.
            If Not FoundDbRecords Then
                DbConnection.Close() : DbConnection.Dispose()
                Exit Sub
            End If
            While DbDataReader.Read
                ForeignCbDbRecCnt += 1
                ' Only the first matching row is used; reading a second row makes the count 2 and
                ' ends the loop.
                If ForeignCbDbRecCnt <> 1 Then Exit While
                '
                '    'ForeignCallsTable has DxCall, DxName, DxCity, DxCountry, DxccPrefix, DxLat, DxLong
                '
                Dim StrVar As String = ""
                '
                StrVar = DbDataReader("DxName").ToString : FirstName = JgCap(StrVar) : FirstName = FirstName.Replace("'", "`")
                '
                StrVar = DbDataReader("DxCity").ToString : CityHomeLoc = JgCap(StrVar) : CityHomeLoc = CityHomeLoc.Replace("'", "`")
                ' When not operating portable, the transmitter location copies the home location.
                If OperatingPortable = False Then CityXmtrLoc = CityHomeLoc
                '
                StrVar = DbDataReader("DxCountry").ToString : CountryHomeLoc = JgCap(StrVar) : CountryHomeLoc = CountryHomeLoc.Replace("'", "`")
                ' Replace makes one left-to-right pass, so three spaces become two and runs of
                ' spaces are not fully collapsed.
                CountryHomeLoc = CountryHomeLoc.Replace("  ", " ")
                If OperatingPortable = False Then CountryXmtrLoc = CountryHomeLoc
                '
                If DxccPrefixHomeLoc = "" Then
                    DxccPrefixHomeLoc = DbDataReader("DxccPrefix").ToString.ToUpper
                    If OperatingPortable = False Then DxccPrefixXmtrLoc = DxccPrefixHomeLoc
                End If
                '
                LatitudeXmtrLoc = "" : LongitudeXmtrLoc = ""
                ' The transmitter coordinates were cleared just above, so a row with no usable
                ' value leaves them empty rather than keeping the previous station's position.
                StrVar = DbDataReader("DxLat").ToString.Trim : ValidateLatLong("Lat", StrVar)
                If StrVar <> "" Then LatitudeXmtrLoc = StrVar
                '
                StrVar = DbDataReader("DxLong").ToString.Trim : ValidateLatLong("Long", StrVar)
                If StrVar <> "" Then LongitudeXmtrLoc = StrVar
                '
                If LatitudeXmtrLoc = "" Then LongitudeXmtrLoc = ""
                If LongitudeXmtrLoc = "" Then LatitudeXmtrLoc = ""
                '
            End While
            '
            If Not DbDataReader.IsClosed Then DbDataReader.Close()
            DbConnection.Close() : DbConnection.Dispose()
            '
        Catch ex As Exception
            Dim ExceptionType As String = ex.Message.ToString
            MessageBoxText = "FormFd  ..  Get-Hams-Rec-From-Foreign-Cb-Db" & vbCrLf & vbCrLf &
                                ExceptionType
            CommonErrorAbortRoutine()
        End Try
    End Sub

    ''' <summary>
    ''' Sends a lookup for TheCall to the QRZ XML service using the stored session key and reads the
    ''' whole reply into DataFromQrzWebSite. It then copies tag values, obtained through
    ''' ExtractQrzField, into QrzDbFieldArray(1..41), trimming and re-casing some of them.
    ''' </summary>
    Private Sub GetHamsRecFromQrzWebsite(ByVal TheCall As String)
        '
        'sets RecInQrzDbYn = "Y"  or  "N", that'll be tested when the calling program returns
        '
        Try
            '
            RecInQrzDbYn = "N"
            ' Shared results are reset first, so a failed lookup never leaves the previous call's
            ' reply or message behind.
            DataFromQrzWebSite = ""
            QrzErrorMessage = ""
            Dim ErrorMsgStart, ErrorMsgEnd As Integer
            Dim FieldValue As String
            Dim TempCodes As String = ""
            FieldValue = ""
            '
            For ErrorMsgStart = 0 To 49
                QrzDbFieldArray(ErrorMsgStart) = ""
            Next ErrorMsgStart
            '
            '
            If QrzUsername.Length < 1 _
            Or QrzPassword.Length < 1 _
            Or QrzWebSessionKey.Length < 1 _
            Or TheCall.Length < 3 Then Exit Sub

            ' QrzErrorMessage is set before each step that can throw. If that step fails, the
            ' Catch sees a non-empty message and returns quietly with the message naming the
            ' failed stage, instead of showing the abort dialog.
            QrzErrorMessage = "Unable to connect to the internet"
            ' The Boolean result of Ping is not tested, so only an exception thrown by it stops
            ' the lookup at this stage.
            My.Computer.Network.Ping(My.Settings.PingHost)

            ' The address has the form base?s=KEY;callsign=CALL, for example
            ' ...?s=abc123;callsign=W1AW.
            QrzUrl = My.Settings.QrzXmlHttpUrl + "?s="
            QrzUrl += QrzWebSessionKey.Trim
            QrzUrl += ";callsign="
            QrzUrl += TheCall
            QrzErrorMessage = "Unable to connect to QRZ"
            Dim WReq As System.Net.WebRequest = System.Net.WebRequest.Create(QrzUrl)
            ' The nested Using blocks dispose the reader, stream and response in reverse order,
            ' even when reading throws.
            Using Wresp As System.Net.WebResponse = WReq.GetResponse()
                QrzErrorMessage = "Unable to access the QRZ database"
                Using WStream As System.IO.Stream = Wresp.GetResponseStream()
                    QrzErrorMessage = "Unable to process the data returned from QRZ"
                    Using WReader As New System.IO.StreamReader(WStream)
                        DataFromQrzWebSite = WReader.ReadToEnd()
                    End Using
                End Using
            End Using
            ' Double quotes become backquotes, as in the BMA parse, before any tag searching.
            DataFromQrzWebSite = DataFromQrzWebSite.Replace(Chr(34), "`").Trim
            '
            QrzErrorMessage = "Unable to process the data returned from QRZ"
            ' A reply under 5 characters counts as unusable and goes to the Catch with the
            ' processing message set.
            If DataFromQrzWebSite.Length < 5 Then Throw New System.Exception()
            '
            ErrorMsgStart = DataFromQrzWebSite.IndexOf("<Error>", StringComparison.CurrentCultureIgnoreCase)
            If ErrorMsgStart >= 0 Then
                ErrorMsgEnd = DataFromQrzWebSite.IndexOf("</Error>", StringComparison.CurrentCultureIgnoreCase)
                ' The end tag must come at least 8 characters after the start, which means the
                ' error text has at least one character.
                If ErrorMsgEnd < ErrorMsgStart + 8 Then Throw New System.Exception()
                QrzErrorMessage = DataFromQrzWebSite.Substring(ErrorMsgStart + 7, _
                (ErrorMsgEnd - ErrorMsgStart - 7))
                ' "Not found" returns with the flag "N" and the service's own text kept.
                ' Session-key and timeout errors get a user-facing message instead, and any other
                ' error text falls through to the callsign check.
                ErrorMsgStart = DataFromQrzWebSite.IndexOf("Not found", StringComparison.CurrentCultureIgnoreCase)
                If ErrorMsgStart > 0 Then Exit Sub
                ErrorMsgStart = DataFromQrzWebSite.IndexOf("Invalid session key", StringComparison.CurrentCultureIgnoreCase)
                If ErrorMsgStart > 0 Then QrzErrorMessage = "Your QRZ session key was invalid - you may need to logon to QRZ again" : Exit Sub
                ErrorMsgStart = DataFromQrzWebSite.IndexOf("Session Timeout", StringComparison.CurrentCultureIgnoreCase)
                If ErrorMsgStart > 0 Then QrzErrorMessage = "Your QRZ website session has timed out - you may need to logon to QRZ again" : Exit Sub
            End If
            ' This replaces any other error text set above. A failure before the callsign block is found
            ' reports this generic message.
            QrzErrorMessage = " Unable to process the data returned from QRZ"
            '
            ErrorMsgStart = DataFromQrzWebSite.IndexOf("<Callsign>", StringComparison.CurrentCultureIgnoreCase)
            ' Both Callsign tags are required. "<Callsign>" is 10 characters long, so requiring
            ' the end tag at offset 11 or later means the block is not empty.
            If ErrorMsgStart < 0 Then Throw New System.Exception()
            ErrorMsgEnd = DataFromQrzWebSite.IndexOf("</Callsign>", StringComparison.CurrentCultureIgnoreCase)
            If ErrorMsgEnd < ErrorMsgStart + 11 Then Throw New System.Exception()
            ' Clearing the message here means a later exception while extracting fields reaches
            ' the abort dialog instead of being silenced.
            QrzErrorMessage = ""
            '
            ExtractQrzField("call", FieldValue)   'CALL
            ' The returned call must be at least 3 characters and equal TheCall. Option Compare
            ' Text makes this ignore case, so "w1aw" matches "W1AW"; any mismatch returns with the
            ' flag "N".
            If FieldValue.Length < 3 Or FieldValue <> TheCall Then Exit Sub
            QrzDbFieldArray(1) = FieldValue
            ExtractQrzField("aliases", FieldValue)   'ALIASES
            QrzDbFieldArray(2) = FieldValue.ToUpper
            ExtractQrzField("dxcc", FieldValue)   'DXCC
            QrzDbFieldArray(3) = FieldValue
            ExtractQrzField("fname", FieldValue)   'FNAME
            ' Fields are cut before JgCap, so a 40-character first name keeps its first 35
            ' characters.
            If FieldValue.Length > 35 Then FieldValue = FieldValue.Substring(0, 35)
            FieldValue = JgCap(FieldValue)
            QrzDbFieldArray(4) = FieldValue
            ExtractQrzField("name", FieldValue)   'NAME
            If FieldValue.Length > 50 Then FieldValue = FieldValue.Substring(0, 50)
            FieldValue = JgCap(FieldValue)
            QrzDbFieldArray(5) = FieldValue
            ExtractQrzField("addr1", FieldValue)   'ADDR1
            If FieldValue.Length > 50 Then FieldValue = FieldValue.Substring(0, 50)
            FieldValue = JgCap(FieldValue)
            QrzDbFieldArray(6) = FieldValue
            ExtractQrzField("addr2", FieldValue)   'ADDR2
            If FieldValue.Length > 30 Then FieldValue = FieldValue.Substring(0, 30)
            FieldValue = JgCap(FieldValue)
            QrzDbFieldArray(7) = FieldValue
            ExtractQrzField("state", FieldValue)   'STATE
            FieldValue = FieldValue.ToUpper
            QrzDbFieldArray(8) = FieldValue
            ExtractQrzField("zip", FieldValue)   'ZIP
            If FieldValue.Length > 10 Then FieldValue = FieldValue.Substring(0, 10)
            FieldValue = FieldValue.ToUpper
            QrzDbFieldArray(9) = FieldValue
            ExtractQrzField("country", FieldValue)   'COUNTRY
            QrzDbFieldArray(10) = FieldValue
            ExtractQrzField("ccode", FieldValue)   'CCODE
            QrzDbFieldArray(11) = FieldValue
            ExtractQrzField("lat", FieldValue)   'LAT
            QrzDbFieldArray(12) = FieldValue
            ExtractQrzField("lon", FieldValue)   'LON
            QrzDbFieldArray(13) = FieldValue
            ExtractQrzField("grid", FieldValue)   'grid
            FieldValue = FieldValue.ToUpper
            QrzDbFieldArray(14) = FieldValue
            ExtractQrzField("county", FieldValue)   '"County"
            If FieldValue.Length > 20 Then FieldValue = FieldValue.Substring(0, 20)
            QrzDbFieldArray(15) = FieldValue
            ExtractQrzField("fips", FieldValue)   '"FIPS code"
            QrzDbFieldArray(16) = FieldValue
            ExtractQrzField("land", FieldValue)   '"Land"
            QrzDbFieldArray(17) = FieldValue
            ExtractQrzField("efdate", FieldValue)   '" License effective date"
            QrzDbFieldArray(18) = FieldValue
            ExtractQrzField("expdate", FieldValue)   '" License expiration date"
            QrzDbFieldArray(19) = FieldValue
            ExtractQrzField("p_call", FieldValue)   '"Prior call sign"
            FieldValue = FieldValue.ToUpper
            ' The prior call is upper-cased and then cut to 8 characters.
            If FieldValue.Length > 8 Then FieldValue = FieldValue.Substring(0, 8)
            QrzDbFieldArray(20) = FieldValue
            ExtractQrzField("class", FieldValue)   '"Class"
            FieldValue = FieldValue.ToUpper
            QrzDbFieldArray(21) = FieldValue
            ExtractQrzField("codes", FieldValue)  '"Codes"
            FieldValue = FieldValue.ToUpper
            QrzDbFieldArray(22) = FieldValue
            ExtractQrzField("qslmgr", FieldValue)   '"QSL Manager"
            FieldValue = FieldValue.ToUpper
            ' The QSL manager's call is cut to 6 characters, the same width used for the BMA
            ' field.
            If FieldValue.Length > 6 Then FieldValue = FieldValue.Substring(0, 6)
            QrzDbFieldArray(23) = FieldValue
            ExtractQrzField("email", FieldValue)   '"E-Mail"
            If FieldValue.Length > 30 Then FieldValue = FieldValue.Substring(0, 30)
            QrzDbFieldArray(24) = FieldValue
            ExtractQrzField("url", FieldValue)   '"URL"
            If FieldValue.Length > 30 Then FieldValue = FieldValue.Substring(0, 30)
            QrzDbFieldArray(25) = FieldValue
            ExtractQrzField("u_views", FieldValue)   '"Views [since]"
            QrzDbFieldArray(26) = FieldValue
            ExtractQrzField("bio", FieldValue)   '"Bio"
            QrzDbFieldArray(27) = FieldValue
            ExtractQrzField("image", FieldValue)   '"Image"
            QrzDbFieldArray(28) = FieldValue
            ExtractQrzField("serial", FieldValue)   '"Serial number [unique]"
            QrzDbFieldArray(29) = FieldValue
            ExtractQrzField("moddate", FieldValue)   '"For current record"
            QrzDbFieldArray(30) = FieldValue
            '
            ExtractQrzField("MSA", FieldValue)   'MSA
            QrzDbFieldArray(31) = FieldValue
            '
            ExtractQrzField("AreaCode", FieldValue)   'AreaCode
            QrzDbFieldArray(32) = FieldValue
            '
            ExtractQrzField("TimeZone", FieldValue)   'TimeZone
            QrzDbFieldArray(33) = FieldValue
            '
            ExtractQrzField("GMTOffset", FieldValue)   'GMTOffset
            ' The GMT offset is kept to at most 6 characters.
            If FieldValue.Length > 6 Then FieldValue = FieldValue.Substring(0, 6)
            QrzDbFieldArray(34) = FieldValue
            '
            ExtractQrzField("DST", FieldValue)   'DST
            QrzDbFieldArray(35) = FieldValue
            '
            ExtractQrzField("eqsl", FieldValue)   'eQSL
            QrzDbFieldArray(36) = FieldValue
            ExtractQrzField("mqsl", FieldValue)   'mQSL
            QrzDbFieldArray(37) = FieldValue
            ExtractQrzField("cqzone", FieldValue)   'CQZone
            QrzDbFieldArray(38) = FieldValue
            ExtractQrzField("ituzone", FieldValue)   'ItuZone
            QrzDbFieldArray(39) = FieldValue
            ExtractQrzField("geoloc", FieldValue)   'GeoLoc
            QrzDbFieldArray(40) = FieldValue
            ExtractQrzField("born", FieldValue)   '"Year of birth"
            QrzDbFieldArray(41) = FieldValue
            '
            RecInQrzDbYn = "Y"
            '
        Catch ex As Exception
            ' A non-empty message means the failure was one of the staged steps above, so the
            ' method returns with the flag "N" and the message for the caller.
            If QrzErrorMessage <> "" Then Exit Sub
            Dim ExceptionType As String = ex.Message.ToString
            MessageBoxText = "FormFd  ..  Get-Hams-Rec-From-Qrz-Cb-Db" & vbCrLf & vbCrLf &
                                    ExceptionType
            ' Only failures after the callsign block was confirmed reach the common abort routine.
            CommonErrorAbortRoutine()
            '
        End Try
    End Sub

End Class
