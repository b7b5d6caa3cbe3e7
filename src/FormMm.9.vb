Option Compare Text

Partial Public Class FormMm
    Inherits System.Windows.Forms.Form

    '
    '
    '    SUBROUTINES AND FUNCTIONS
    '
    '      +---------------------------------------+
    '      ! GET-HAMS-REC-FROM-QRZ-CB-DB Sub-Routine !
    '      +---------------------------------------+
    Private Sub GetHamsRecFromQrzWebsite(ByVal TheCall As String)
        '    Uses and updates: RecInQrzDbYn, QrzErrorMessage, DataFromQrzWebSite.
        '      Returns a record from the QRZ Call Book database website in DataFromQrzWebSite
        '          and its field values in QrzDbFieldArray.
        '          Checks for error messages returned by the QRZ website.
        '          If found, leaves 'N' in RecInQrzDbYn and sets up an error message to display.
        Try
            ' Reset first so that every early Exit Sub leaves "not found", no message and no data
            ' from an earlier call.
            RecInQrzDbYn = "N"
            DataFromQrzWebSite = ""
            QrzErrorMessage = ""
            '
            Dim i As Integer
            Dim delim As Integer
            Dim TempField As String
            '
            Dim GotClass As String
            '
            TempField = ""
            GotClass = "" 'QRZ class field is not the actual license class; it contains a space-delimited list of license descriptors-- EG:  US, CAN, UK, ..
            '
            For delim = 0 To 49
                ' Slots 0 to 49 are blanked although only 1 to 41 are filled below. The array
                ' therefore needs at least 50 elements, and slots 0 and 42 to 49 stay empty.
                QrzDbFieldArray(delim) = ""
            Next
            '
            If QrzUsername.Length < 1 Or QrzPassword.Length < 1 Or
            QrzWebSessionKey.Length < 1 Or TheCall.Length < 3 Then Exit Sub
            '
            QrzErrorMessage = "Unable to connect to the internet for QRZ"
            '
            My.Computer.Network.Ping(My.Settings.PingHost) ' This is to check if the internet is reachable
            ' The session key is trimmed, but TheCall goes into the query string exactly as
            ' passed.
            QrzUrl = My.Settings.QrzXmlHttpsUrl + "?s="
            QrzUrl += QrzWebSessionKey.Trim
            QrzUrl += ";callsign="
            QrzUrl += TheCall
            '
            QrzErrorMessage = "Unable to connect to QRZ"
            ' Open the QRZ web site and the data stream
            Dim WebReq As System.Net.WebRequest = System.Net.WebRequest.Create(QrzUrl)
            ' GetResponse throws on connection or HTTP failure, so the message set just above is
            ' the one shown.
            Using WebResp As System.Net.WebResponse = WebReq.GetResponse()
                QrzErrorMessage = "Unable to access the QRZ database"
                Using DataStream As System.IO.Stream = WebResp.GetResponseStream()
                    QrzErrorMessage = "Unable to process the data returned from QRZ"
                    Using QrzDataStream As New System.IO.StreamReader(DataStream)
                        '   READ THE ENTIRE QRZ CALL BOOK RECORD AND SAVE IT IN "DataFromQrzWebSite"
                        DataFromQrzWebSite = QrzDataStream.ReadToEnd()
                    End Using
                End Using
            End Using
            '
            DataFromQrzWebSite = DataFromQrzWebSite.Replace("'"c, "`"c).Trim
            ' Every apostrophe and double quote in the whole response, tags and attributes
            ' included, becomes a backtick, so no extracted field holds either character; "O'Neil"
            ' comes back as "O`Neil".
            DataFromQrzWebSite = DataFromQrzWebSite.Replace(""""c, "`"c).Trim
            QrzErrorMessage = "Unable to process the data returned from QRZ"
            ' A response under 5 characters counts as unreadable. Because the message is set, it
            ' disables QRZ like any other QRZ failure.
            If DataFromQrzWebSite.Length < 5 Then Throw New System.Exception
            ' CHECK FOR ERRORS
            '
            '   QRZ problems .. these will end the interaction with QRZ.
            '       1) Not found, Invalid session key, Session Timeout, and Username/Password error
            '       2) Extract other error returned from QRZ and display those to the user,
            '          often these are because of web site problems such as web site processing errors,
            '          account not active, account CPU processing power limits reached, etc.
            '       3) Not a valid US call.
            '   NOTE:   QRZ assumes that the data in its database for a station is the same as the data in the FCC database.
            '
            '   "Not found" ..   the call sign wasn't found by QRZ.  However, they return a bunch of other fields in the record,
            '                   so we have to check for each of the errors individually.
            '                    NOTE:  This is a pain in the butt - I spent hours trying to fix a problem where QRZ just changed
            '                             the name of the error code returned, and I didn't know it.
            '   <Error>Not found: (call sign)</Error>   This is what has been returned since April 2023.  Previously it was <Error>Not found</Error>.
            i = DataFromQrzWebSite.IndexOf("<Error>", StringComparison.CurrentCultureIgnoreCase)
            ' Any <Error> element ends the lookup here, so the "Not found", session-key and
            ' timeout tests below only see responses without one.
            If i < 0 Then
            Else
                delim = DataFromQrzWebSite.IndexOf("</Error>", StringComparison.CurrentCultureIgnoreCase)
                ' "<Error>" is 7 characters, so the text starts at i + 7, and requiring delim >= i
                ' + 8 demands at least one character. For "<Error>X</Error>" at position 0, delim
                ' is 8 and the message is "X". An empty element, or a closing tag found before the
                ' opening one, throws with the processing message.
                If delim < i + 8 Then Throw New Exception
                QrzErrorMessage = DataFromQrzWebSite.Substring(i + 7, delim - i - 7)
                ' Texts over 40 characters are cut to 39 and prefixed, giving at most 52
                ' characters in all; a text of exactly 40 is kept without the prefix.
                If QrzErrorMessage.Length > 40 Then QrzErrorMessage = "QRZ error .. " + QrzErrorMessage.Substring(0, 39)
                Throw New System.Exception
            End If
            '
            i = DataFromQrzWebSite.IndexOf("Not found", StringComparison.CurrentCultureIgnoreCase)
            ' These searches run over the whole record, so the phrase appearing inside any field
            ' value also stops the lookup.
            If i > 0 Then
                QrzErrorMessage = "QRZ data Not found"
                Throw New System.Exception
            End If
            ' <Error>Invalid session key</Error>
            i = DataFromQrzWebSite.IndexOf("Invalid session key", StringComparison.CurrentCultureIgnoreCase)
            If i > 0 Then
                QrzErrorMessage = "Invalid QRZ session key"
                Throw New System.Exception
            End If
            ' < Error > Session Timeout, if the login time has expired</ Error >
            i = DataFromQrzWebSite.IndexOf("Session Timeout", StringComparison.CurrentCultureIgnoreCase)
            If i > 0 Then
                QrzErrorMessage = "Your QRZ website session has timed out - you may need to disable/re-enable QRZ"
                Throw New System.Exception
            End If
            '
            '  CHECK FOR PROPER EXTRACTION OF THE CALL SIGN
            '
            QrzErrorMessage = " Unable to process the data returned from QRZ"
            ' "<Callsign>" is 10 characters, and the closing tag must start at least 11 past i, so
            ' the element needs one or more characters between the tags. Only its presence is
            ' checked here; the value itself is read through ExtractQrzField("call").
            i = DataFromQrzWebSite.IndexOf("<Callsign>", StringComparison.CurrentCultureIgnoreCase)
            If i < 0 Then Throw New Exception
            '
            delim = DataFromQrzWebSite.IndexOf("</Callsign>", StringComparison.CurrentCultureIgnoreCase)
            If delim < i + 11 Then Throw New Exception
            '
            QrzErrorMessage = ""
            '
            '      PROCESS THE 42 POSSIBLE FIELDS
            '
            '      Call
            ExtractQrzField("call", TempField)
            ' Option Compare Text makes this comparison ignore case, so "ab1cd" matches "AB1CD". A
            ' mismatch, or a call under 3 characters, returns with RecInQrzDbYn = "N", no message,
            ' and the field array already blanked.
            If TempField.Length < 3 Or TempField <> TheCall Then Exit Sub
            '
            '   at this point .. have a valid call sign.
            '
            QrzDbFieldArray(1) = TempField '              Call
            '
            '      AKAs (aliases) .. This is a comma separated list of other calls.
            '   NOTE:   NOT all of the ROSTER fields are populated with AKA calls!!
            ExtractQrzField("aliases", TempField)
            QrzDbFieldArray(2) = TempField.ToUpper '      AKAs
            '
            '      DXCC Prefix.
            ExtractQrzField("dxcc", TempField)
            QrzDbFieldArray(3) = TempField
            '
            '      First Name (all strings, convert to Mixed Case).
            ExtractQrzField("fname", TempField)
            ' Names and addresses are cut to their width before JgCap, so each limit applies to
            ' the raw text.
            If TempField.Length > 35 Then TempField = TempField.Substring(0, 35)
            TempField = JgCap(TempField)
            QrzDbFieldArray(4) = TempField
            '
            '      Last Name (all strings, convert to Mixed Case).
            ExtractQrzField("name", TempField)
            If TempField.Length > 50 Then TempField = TempField.Substring(0, 50)
            TempField = JgCap(TempField)
            QrzDbFieldArray(5) = TempField
            '
            '      Street (all strings, convert to Mixed Case).
            ExtractQrzField("addr1", TempField)
            If TempField.Length > 50 Then TempField = TempField.Substring(0, 50)
            TempField = JgCap(TempField)
            QrzDbFieldArray(6) = TempField
            '
            '      City (all strings, convert to Mixed Case).
            ExtractQrzField("addr2", TempField)
            If TempField.Length > 30 Then TempField = TempField.Substring(0, 30)
            TempField = JgCap(TempField)
            QrzDbFieldArray(7) = TempField
            '
            '      State.
            ExtractQrzField("state", TempField)
            TempField = TempField.ToUpper
            QrzDbFieldArray(8) = TempField
            '
            '      Zip Code.
            ExtractQrzField("zip", TempField)
            If TempField.Length > 10 Then TempField = TempField.Substring(0, 10)
            TempField = TempField.ToUpper
            QrzDbFieldArray(9) = TempField
            '
            '        Country.
            ExtractQrzField("country", TempField)
            QrzDbFieldArray(10) = TempField
            '
            '      Country Code.
            ExtractQrzField("ccode", TempField)
            QrzDbFieldArray(11) = TempField
            '
            '      Latitude
            ExtractQrzField("lat", TempField)
            QrzDbFieldArray(12) = TempField
            '
            '      Longitude
            ExtractQrzField("lon", TempField)
            QrzDbFieldArray(13) = TempField
            '
            '      Grid
            ExtractQrzField("grid", TempField)
            TempField = TempField.ToUpper
            QrzDbFieldArray(14) = TempField
            '
            '      County (US counties only).
            ExtractQrzField("county", TempField)
            If TempField.Length > 20 Then TempField = TempField.Substring(0, 20)
            QrzDbFieldArray(15) = TempField
            '
            '      Fips code
            ExtractQrzField("fips", TempField)
            QrzDbFieldArray(16) = TempField
            '
            '      Land
            '      This is the most useless one.  It is supposed to be the full name of the country.
            '      Maybe that is true for other nations.  For the United States, it is the original
            '      name of the Caribbean Island upon which the call area is based (such as Montserrat
            '      for VP2M), but has not been changed since the island broke loose and became free.
            '      So I can't use this field.
            ExtractQrzField("land", TempField)
            QrzDbFieldArray(17) = TempField
            '
            '      Effective Date (this is the date the call sign was first issued).
            ExtractQrzField("efdate", TempField)
            QrzDbFieldArray(18) = TempField
            '
            '
            '      Expiration Date (this is the date the license expires).
            ExtractQrzField("expdate", TempField)
            QrzDbFieldArray(19) = TempField
            '
            '      Previous Call Sign.
            ExtractQrzField("p_call", TempField)
            TempField = TempField.ToUpper
            If TempField.Length > 8 Then TempField = TempField.Substring(0, 8)
            QrzDbFieldArray(20) = TempField
            '
            '      Class
            ExtractQrzField("class", TempField)
            TempField = TempField.ToUpper
            QrzDbFieldArray(21) = TempField
            '
            '       Codes
            ExtractQrzField("codes", TempField)
            TempField = TempField.ToUpper
            QrzDbFieldArray(22) = TempField
            '
            '      QSL Manager
            ExtractQrzField("qslmgr", TempField)
            TempField = TempField.ToUpper
            If TempField.Length > 6 Then TempField = TempField.Substring(0, 6)
            QrzDbFieldArray(23) = TempField
            '
            '      Email
            ExtractQrzField("email", TempField)
            If TempField.Length > 30 Then TempField = TempField.Substring(0, 30)
            QrzDbFieldArray(24) = TempField
            '
            '     Web Site
            ExtractQrzField("url", TempField)
            If TempField.Length > 30 Then TempField = TempField.Substring(0, 30)
            QrzDbFieldArray(25) = TempField
            '
            '      Web site views
            ExtractQrzField("u_views", TempField)
            QrzDbFieldArray(26) = TempField
            '
            '      Personal Bio
            ExtractQrzField("bio", TempField)
            QrzDbFieldArray(27) = TempField
            '
            '     ? Image ?
            ExtractQrzField("image", TempField)
            QrzDbFieldArray(28) = TempField
            '
            '      QRZ Serial Number
            ExtractQrzField("serial", TempField)
            QrzDbFieldArray(29) = TempField
            '
            '      QRZ Modification Date
            ExtractQrzField("moddate", TempField)
            QrzDbFieldArray(30) = TempField
            '
            '      Metropolitan Statistical Area. Not used
            ExtractQrzField("MSA", TempField)
            QrzDbFieldArray(31) = TempField
            '
            '       Area Code. Not used. Telephone area code. (Not used by us)
            ExtractQrzField("AreaCode", TempField)
            QrzDbFieldArray(32) = TempField
            '
            '     Time Zone . Not used .. see Microlog program ..
            ExtractQrzField("TimeZone", TempField)
            QrzDbFieldArray(33) = TempField
            '
            '       GMT Offset .. see Microlog program .. this field is actually the hour in which text changes from PM to AM.  Not used by Microlog
            ExtractQrzField("GMTOffset", TempField)
            If TempField.Length > 6 Then TempField = TempField.Substring(0, 6)
            QrzDbFieldArray(34) = TempField
            '
            '      Daylight saving time. Another field that is not useful to us.
            ExtractQrzField("DST", TempField)
            QrzDbFieldArray(35) = TempField
            '
            '      eQSL
            ExtractQrzField("eqsl", TempField)
            QrzDbFieldArray(36) = TempField
            '
            '      Is there a paper QSL manager for the home location (old fashioned paper cards) <MQSL>
            ExtractQrzField("mqsl", TempField)
            QrzDbFieldArray(37) = TempField
            '
            '       CQ zone
            ExtractQrzField("cqzone", TempField)
            QrzDbFieldArray(38) = TempField
            '
            '       ITU zone
            ExtractQrzField("ituzone", TempField)
            QrzDbFieldArray(39) = TempField
            '
            '       Geoloc ?
            ExtractQrzField("geoloc", TempField)
            QrzDbFieldArray(40) = TempField
            '
            '     Date of Birth (this field is in the database, but with the user agreement I sent to QRZ for my API key, I agreed not to display it).
            ExtractQrzField("born", TempField)
            QrzDbFieldArray(41) = TempField
            '
            '   The fields not processed:
            '      -- Whether or not the operator has <LOTW> Logbook of the World digital signatures
            '      -- Whether or not the operator has <U_LOTW> deleted his Logbook of the World digital signatures
            '      -- Standard number of confirmed QSOs made while using this call
            '      --  Operators eQSL nickname
            '      TIS QSL code
            '
            RecInQrzDbYn = "Y"
            '
        Catch Excp As Exception
            ' Which branch runs depends on QrzErrorMessage. Each step above sets it before
            ' anything that can throw, so a failure there disables QRZ and shows that text. Once
            ' the message is cleared, a failure goes to the common abort routine instead.
            If QrzErrorMessage = "" Then
            Else
                '  two choices .. Microlog is set of default to use the online QRZ database, or it is asked to use
                '      the online QRZ database -- either way .. remove the QRZ parameters so that it won't be used again
                '      during this Microlog session.
                QrzUsername = ""
                QrzPassword = ""
                QrzWebSessionKey = ""
                PathToRacDb = ""
                PathToBmaDb = ""
                PathToQrzDb = ""
                RacQrzBmaIsPrimary = ""
                UpdateTheProgramDefaultsTable("PathsToCommDbs")
                ' Ends here without the abort routine: the message goes into the notes box and
                ' focus moves to the report field.
                TbNotes.Text = QrzErrorMessage
                TbNotes.Refresh()
                TbTheirReptToMe.Select()
                Exit Sub
            End If
            MessageBoxText = "FormMm  ..  Get-Hams-Rec-From-Qrz-Cb-Db" + vbCrLf + vbCrLf + Excp.Message
            CommonErrorAbortRoutine()
        End Try
    End Sub
    '      +---------------------------------------+
    '      ! GET-HAMS-REC-FROM-RAC-CB-DB Sub-Routine !
    '      +---------------------------------------+
    Private Sub GetHamsRecFromRacCbDb(ByVal TheCall As String)
        '      Gets the call book record from the RAC Call Book database and returns its fields in RacDbFieldArray.
        Dim ThisChar As Char
        Dim DbConnectionPath As String
        Dim Dummy As String
        Dim ErrCode As Integer
        Dim FormatCode As Integer
        Dim FileVersionNumber As Integer
        Dim RqbRecBufferLength As Integer
        Dim RqbRecLength As Integer
        Dim RqbCallBuffer As String
        Dim RqbRec As String
        Dim RqbDbField As Integer
        Dim RqbDbFieldIx As Integer
        Dim DbFieldMaxIx As Integer
        Dim RqbRecString As String
        '
        Try
            ErrCode = 99
            RqbRecString = ""
            RecInRacDbYn = "N"
            ' Calls under 3 characters return with RecInRacDbYn = "N" and RacDbFieldArray left as
            ' it was.
            If TheCall.Length < 3 Then Exit Sub
            '
            RqbRecBufferLength = 500
            ' sGetCallInfo is handed a 500-space buffer, and whatever RqbRec holds afterwards is
            ' trimmed before parsing.
            RqbRec = "".PadRight(RqbRecBufferLength, " "c)
            RqbCallBuffer = TheCall
            sGetVersionNr(FileVersionNumber)
            DbConnectionPath = PathToRacDb
            sCheckDatabaseFormat(DbConnectionPath, FileVersionNumber, FormatCode)
            ' A format code of 3 triggers exactly one retry using only the first three characters
            ' of the path, e.g. "D:\Data\Rac" becomes "D:\".
            If FormatCode = 3 Then
                DbConnectionPath = DbConnectionPath.Substring(0, 3)
                sCheckDatabaseFormat(DbConnectionPath, FileVersionNumber, FormatCode)
            End If
            '
            If FileVersionNumber <> 0 Or FormatCode <> 0 Then
                ErrCode = FormatCode
                Exit Sub
            End If
            sGetCallInfo(DbConnectionPath, RqbCallBuffer, RqbRec, FormatCode)
            ErrCode = FormatCode
            If ErrCode <> 0 Then Exit Sub
            RqbRecString = RqbRec.Trim ' The record buffer is 500 bytes long.
            '
            '   PROCESS THE RQB RECORD AND ITS 27 FIELDS
            '
            For DbFieldMaxIx = 0 To 26
                RacDbFieldArray(DbFieldMaxIx) = ""
            Next
            Dummy = RqbRecString.Trim
            ' Apostrophes and double quotes become backticks before the record is split, as in the
            ' QRZ record.
            Dummy = Dummy.Replace("'"c, "`"c).Trim
            Dummy = Dummy.Replace(""""c, "`"c).Trim
            RqbRecString = Dummy
            RqbRecLength = RqbRecString.Length ' Find the string length.
            '
            '      PROCESS EACH CHARACTER IN THIS RECORD.  PUT IT INTO THE CORRECT FIELD IN THE RacDbFieldArray.
            For RqbDbFieldIx = 0 To RqbRecLength - 1
                ThisChar = RqbRecString.Substring(RqbDbFieldIx, 1)
                If Asc(ThisChar) < 32 Then
                    RqbDbField = Asc(ThisChar)
                    ' A marker of 0 or above 26 abandons the whole record, leaving RecInRacDbYn =
                    ' "N" with some slots partly filled. The exception is a marker in the last
                    ' position, which is ignored.
                    If RqbDbFieldIx + 1 < RqbRecLength And RqbDbField < 1 Then Exit Sub
                    If RqbDbFieldIx + 1 < RqbRecLength And RqbDbField > 26 Then Exit Sub
                Else
                    RacDbFieldArray(RqbDbField) += ThisChar
                End If
            Next
            '
            '       REMOVE ANY DOUBLE QUOTE MARKS AND ANY APOSTROPHES.
            '
            For DbFieldMaxIx = 1 To 26
                If RacDbFieldArray(DbFieldMaxIx) <> "" Then
                    Dummy = RacDbFieldArray(DbFieldMaxIx).Trim
                    RemoveBadCharsFromRqbRec(Dummy)
                    RacDbFieldArray(DbFieldMaxIx) = Dummy.Trim
                End If
            Next
            '
            '     BUILD THE FIRST NAME .. LOOK FOR THE COMMA DELIMITER BETWEEN LAST NAME AND FIRST NAME
            '
            Dim FirstNamePart As String
            Dim FirstNameDelim As Integer

            FirstNamePart = ""
            Dummy = RacDbFieldArray(1).ToUpper.Trim ' Call sign
            RacDbFieldArray(1) = Dummy
            Dummy = RacDbFieldArray(7).ToUpper.Trim ' Home loc state code
            RacDbFieldArray(7) = Dummy
            Dummy = RacDbFieldArray(18).ToUpper.Trim ' Previous call sign
            RacDbFieldArray(18) = Dummy
            Dummy = RacDbFieldArray(24).Trim ' Email address
            If Dummy.Length > 30 Then Dummy = Dummy.Substring(0, 30)
            RacDbFieldArray(24) = Dummy
            Dummy = RacDbFieldArray(16).Trim ' Country
            If Dummy.Length > 45 Then Dummy = Dummy.Substring(0, 45)
            RacDbFieldArray(16) = Dummy
            ' Slot 22 comes from the country text, compared without regard to case. "United
            ' States" gives "US"; anything else, blank included, gives "DX" and selects the
            ' name-string branch below.
            RacDbFieldArray(22) = "US"
            If RacDbFieldArray(16).ToUpper <> "UNITED STATES" Then RacDbFieldArray(22) = "DX"
            If RacDbFieldArray(22) <> "US" Then
                Dummy = JgCap(RacDbFieldArray(2)).Trim
                ' Each comma gets a following space, so "Aaa,Bbb" becomes "Aaa, Bbb"; a comma that
                ' is already followed by a space ends up with two.
                Dummy = Dummy.Replace(",", ", ")
                ' The portable suffix is added before the first name is taken. A name with no
                ' comma therefore carries " .. (portable)" into FirstName, cut to 29 characters.
                If OperatingPortable Then
                    Dummy += " .. (portable)"
                    If CountryXmtrLoc.Trim <> "" Then Dummy += " " + CountryXmtrLoc
                End If
                RacDbFieldArray(2) = Dummy
                RacRecNameAddrField = Dummy
                FirstNamePart = RacDbFieldArray(2)
                ' FirstName and slot 25 take the text before the first comma, so "Aaa, Bbb" gives
                ' "Aaa". A comma at position 0 matches neither test below, leaving FirstName and
                ' slot 25 unchanged.
                FirstNameDelim = FirstNamePart.IndexOf(",")
                If FirstNameDelim < 0 And FirstNamePart <> "" Then
                    If FirstNamePart.Length > 29 Then FirstNamePart = FirstNamePart.Substring(0, 29)
                    FirstName = FirstNamePart '                       NO COMMA WAS FOUND .. ASSUME THAT IT IS ONLY A FIRST NAME
                    RacDbFieldArray(25) = FirstName
                    GoTo Dummy0001
                End If
                If FirstNameDelim > 0 And FirstNamePart.Length > 1 Then
                    FirstNamePart = FirstNamePart.Substring(0, FirstNameDelim) '     COMMA WAS FOUND.
                    ' Only parts over 30 characters are cut, and then to 29; a part of exactly 30
                    ' characters is kept whole.
                    If FirstNamePart.Length > 30 Then FirstNamePart = FirstNamePart.Substring(0, 29)
                    FirstName = FirstNamePart
                    RacDbFieldArray(25) = FirstName
                    GoTo Dummy0001
                End If
                GoTo Dummy0001
            Else
                ' The US branch tidies the separate address slots instead and leaves slot 2 as
                ' read.
                Dummy = JgCap(RacDbFieldArray(3)).Trim
                If Dummy.Length > 50 Then Dummy = Dummy.Substring(0, 50)
                RacDbFieldArray(3) = Dummy
                Dummy = JgCap(RacDbFieldArray(4)).Trim
                If Dummy.Length > 30 Then Dummy = Dummy.Substring(0, 30)
                RacDbFieldArray(4) = Dummy
                Dummy = RacDbFieldArray(5).ToUpper.Trim
                If Dummy.Length > 10 Then Dummy = Dummy.Substring(0, 10)
                RacDbFieldArray(5) = Dummy
                Dummy = RacDbFieldArray(6).ToUpper.Trim
                RacDbFieldArray(6) = Dummy
                Dummy = RacDbFieldArray(8).ToUpper.Trim
                RacDbFieldArray(8) = Dummy
                Dummy = RacDbFieldArray(9).ToUpper.Trim
                RacDbFieldArray(9) = Dummy
                Dummy = RacDbFieldArray(10).ToUpper.Trim
                RacDbFieldArray(10) = Dummy
                Dummy = RacDbFieldArray(11).ToUpper.Trim
                RacDbFieldArray(11) = Dummy
                Dummy = JgCap(RacDbFieldArray(13)).Trim
                If Dummy.Length > 20 Then Dummy = Dummy.Substring(0, 20)
                RacDbFieldArray(13) = Dummy
                Dummy = RacDbFieldArray(14).ToUpper.Trim
                RacDbFieldArray(14) = Dummy
                Dummy = RacDbFieldArray(15).ToUpper.Trim
                RacDbFieldArray(15) = Dummy
                Dummy = RacDbFieldArray(19).ToUpper.Trim
                If Dummy.Length > 8 Then Dummy = Dummy.Substring(0, 8)
                RacDbFieldArray(19) = Dummy
                Dummy = RacDbFieldArray(21).ToUpper.Trim
                RacDbFieldArray(21) = Dummy
                Dummy = JgCap(RacDbFieldArray(25)).Trim
                If Dummy.Length > 35 Then Dummy = Dummy.Substring(0, 35)
                RacDbFieldArray(25) = Dummy
            End If
' Both branches reach this label, so a parsed record is always marked as found.
Dummy0001:
            RecInRacDbYn = "Y"
        Catch Excp As Exception
            Dim ErrMsg As String
            ErrMsg = Excp.Message.ToString
            MessageBoxText = "FormMm  ..  Get-Hams-Rec-From-Rac-Cb-Db" + vbCrLf + vbCrLf + ErrMsg
            CommonErrorAbortRoutine()
        End Try
    End Sub
    '      +---------------------------------------+
    '      ! GET-HAMS-REC-FROM-US-CAN-CB-DB Sub-Routine !
    '      +---------------------------------------+
    Private Sub GetHamsRecFromUsCanCbDb()
        '
        '          If the selected call was found in the SQL call book and no unformatted name and address string
        '            field was returned (there is no equivalent string field as is found in the ARRL and RAC databases)
        '          EG:   FirstName, LastName  ,    Street ,   City, State   .....
        '          Only the individual fields.
        '
        '      This sub will traverse the call book and populate program variables with the individual field values.
        '
        Try
            ' Doubling each apostrophe keeps the call inside the SQL string literal: "AB'C"
            ' becomes 'AB''C'.
            SqlString = "SELECT * FROM CallBookTable WHERE Call = '" + Replace(HisCall, "'", "''") + "' "
            Dim TempFld As String
            Dim Temp2 As Long
            Dim LatLong As String
            Dim TempDate As String
            '
            CreateConnectionToDb(FullNameOfDocDirUsVeDb, SqlString, "read", "N")
            ' No match returns without touching any of the variables below, so values from an
            ' earlier lookup remain.
            If FoundDbRecords = False Then
                DbConnection.Close()
                DbConnection.Dispose()
                Exit Sub
            End If
            '
            Temp2 = 0
            '
            Do While DbDataReader.Read()
                ' Only the first row is used; reading a second row ends the loop.
                Temp2 += 1
                If Temp2 <> 1 Then Exit Do
                ''
                '       FIRST NAME .. Field is NOT NULL so all records have a value.
                TempFld = DbDataReader("FirstName").ToString
                FirstName = JgCap(TempFld)
                ' Apostrophes become backticks in the name and address values.
                FirstName = FirstName.Replace("'", "`")
                ''
                '       LAST NAME
                TempFld = DbDataReader("LastName").ToString
                LastName = JgCap(TempFld)
                LastName = LastName.Replace("'", "`")
                ''
                '       STREET NAME AND NUMBER
                TempFld = DbDataReader("Street").ToString
                StreetHomeLoc = JgCap(TempFld)
                StreetHomeLoc = StreetHomeLoc.Replace("'", "`")
                ''
                '       CITY
                TempFld = DbDataReader("City").ToString
                CityHomeLoc = JgCap(TempFld)
                CityHomeLoc = CityHomeLoc.Replace("'", "`")
                ' When operating portable, the transmitter-location city, state, county, country,
                ' DXCC prefix and grid keep their existing values. Otherwise they mirror the home
                ' values.
                If OperatingPortable = False Then
                    CityXmtrLoc = CityHomeLoc
                End If
                ''
                '       STATE CODE
                StateCodeHomeLoc = DbDataReader("State").ToString.ToUpper
                If OperatingPortable = False Then
                    StateCodeXmtrLoc = StateCodeHomeLoc
                End If
                ''
                '       COUNTY .. only for US locations.  Not used for RAC/VE locations.
                TempFld = DbDataReader("County").ToString
                CountyHomeLoc = JgCap(TempFld)
                If OperatingPortable = False Then
                    CountyXmtrLoc = CountyHomeLoc
                End If
                ''
                '       ZIP
                ZipHomeLoc = DbDataReader("Zip").ToString.ToUpper
                ''
                '       COUNTRY .. in the database, it is always shown as United States for US locations.  Used for RAC/VE database.
                '   May be populated or NULL for ARRL database, with foreign addresses.
                TempFld = DbDataReader("Country").ToString
                CountryHomeLoc = JgCap(TempFld)
                ' Replace makes a single pass: three spaces become two, and four become two.
                CountryHomeLoc = CountryHomeLoc.Replace("  ", " ")
                ''
                If OperatingPortable = False Then
                    CountryXmtrLoc = CountryHomeLoc
                End If
                ''
                '           DXCC PREFIX (FOR RAC/VE STATIONS)
                If DxccPrefixHomeLoc = "" Then
                    DxccPrefixHomeLoc = DbDataReader("DxccPrefix").ToString.ToUpper
                    If OperatingPortable = False Then DxccPrefixXmtrLoc = DxccPrefixHomeLoc
                End If
                If OperatingPortable = False Then
                    ' Any prefix outside this list, including a blank one, is marked Oceania. The
                    ' list is matched against the home prefix, although the result is the
                    ' transmitter continent.
                    ContinentXmtrLoc = "Oceania"
                    If DxccPrefixHomeLoc = "K" Or
                    DxccPrefixHomeLoc = "KG4" Or
                    DxccPrefixHomeLoc = "KL" Or
                    DxccPrefixHomeLoc = "KP1" Or
                    DxccPrefixHomeLoc = "KP2" Or
                    DxccPrefixHomeLoc = "KP3" Or
                    DxccPrefixHomeLoc = "KP5" Or
                    DxccPrefixHomeLoc = "VE" Then
                        ContinentXmtrLoc = "North America"
                    End If
                End If
                ''
                ' LATITUDE .. CONVERTED FROM H.MMSS (RAC/VE) OR DD.DDDD (ARRL) TO N/S/+/- BB.B FORMAT
                LatLong = DbDataReader("Latitude").ToString.Trim
                ' Latitude and longitude go to the transmitter-location variables whether or not
                ' operating portable.
                ConvertLatLongTo4p1Format("Lat", LatLong, 999, LatitudeXmtrLoc)
                ''
                '           LONGITUDE ... CONVERTED FROM H.MMSS (RAC/VE) OR DD.DDDD (ARRL) TO E/W/+/- BBB.B FORMAT
                LatLong = DbDataReader("Longitude").ToString.Trim
                ConvertLatLongTo4p1Format("Long", LatLong, 999, LongitudeXmtrLoc)
                ''
                '       GRID SQUARE .. only updated and filled in for ARRL db, not for RAC/VE db.
                If OperatingPortable = False Then
                    GridXmtrLoc = DbDataReader("Grid").ToString.ToUpper
                End If
                ''
                '          DATE LICENSED
                TempDate = DbDataReader("DateLicensedYmd").ToString
                ' A date must be exactly 10 characters and pass ValidDate for yyyy-mm-dd;
                ' otherwise it is stored blank.
                If TempDate.Length <> 10 Then TempDate = ""
                If Not ValidDate(TempDate, "yyyy-mm-dd") Then TempDate = ""
                DateLicensed = TempDate
                ''
                '           DATE LICENSE EXPIRES
                TempDate = DbDataReader("DateLicExpiresYmd").ToString
                If TempDate.Length <> 10 Then TempDate = ""
                If Not ValidDate(TempDate, "yyyy-mm-dd") Then TempDate = ""
                DateLicExpires = TempDate
                ''
                '       LICENSE CLASS
                HisClass = DbDataReader("Class").ToString.Trim
                ''
                '           PREVIOUS CALL SIGN
                PrevCall = DbDataReader("PrevCall").ToString.ToUpper
                ''
                '           STATION TYPE .. P for personal, C for a club/organization station.
                TypeStation = DbDataReader("TypeStation").ToString.Trim
                ''
                '        CLUB TRUSTEE YN .. populated for RAC/VE database, "" for ARRL database
                ClubTrustee = DbDataReader("ClubTrustee").ToString.ToUpper
                ''
                '           VANITY CALL SIGN
                VanityCallYn = DbDataReader("VanityCallYn").ToString.ToUpper
                ''
            Loop
            If DbDataReader.IsClosed = False Then DbDataReader.Close()
            DbConnection.Close()
            DbConnection.Dispose()
            '
        Catch Excp As Exception
            Dim ErrMsg As String
            ErrMsg = Excp.Message.ToString
            MessageBoxText = "FormMm  ..  Get-Hams-Rec-From-Us-Can-Cb-Db" + vbCrLf + vbCrLf + ErrMsg
            CommonErrorAbortRoutine()
        End Try
    End Sub
    '
    Private Sub InsertDatesAndTimes()
        Try
            ' Called before any of the Now values below are read.
            GetDateTime()
            TbUtcDate.Text = FormatDateForUser(NowUtcDateYmd)
            ' Refresh repaints each box at once instead of waiting for the next paint message.
            TbUtcDate.Refresh()
            UtcQsoDateYmd = NowUtcDateYmd.Trim
            ' The Prev values hold the box text as formatted by FormatDateForUser, not the Ymd
            ' values kept in the QSO fields.
            PrevDisplayedUtcDate = TbUtcDate.Text.Trim
            TbUtcTime.Text = NowUtcTimeHm
            TbUtcTime.Refresh()
            UtcQsoTimeHm = NowUtcTimeHm
            PrevDisplayedUtcTime = TbUtcTime.Text.Trim
            TbLocDate.Text = FormatDateForUser(NowLocalDateYmd)
            TbLocDate.Refresh()
            LocalQsoDateYmd = NowLocalDateYmd.Trim
            PrevDisplayedLocDate = TbLocDate.Text.Trim
            TbLocTime.Text = NowLocalTimeHm
            TbLocTime.Refresh()
            LocalQsoTimeHm = NowLocalTimeHm
            PrevDisplayedLocTime = TbLocTime.Text.Trim
        Catch Excp As Exception
            Dim ErrMsg As String
            ErrMsg = Excp.Message.ToString
            MessageBoxText = "FormMm  ..  Insert-Dates-And-Times" + vbCrLf + vbCrLf + ErrMsg
            CommonErrorAbortRoutine()
        End Try
    End Sub
End Class
