' Exports the log rows selected in ListViewLog to an ADIF text file named LogFile.adi, in a folder
' the user picks. CreateAnAdiFile asks for the folder, confirms any overwrite, and writes a fixed
' header ending in <EOH>. It then opens one OLE DB connection to the current log database and, for
' each selected row, queries HamLogTable by the key shown in that row's first column. Each
' matching database row becomes one line of <TAG:length>value fields closed by <eor>, built from
' many columns with per-field filters and conversions. The task combo and buttons are disabled
' during the loop and re-enabled afterwards, and control then passes to ButtonExit_Click with
' ReturnCode set. Option Compare Text makes every = and <> string test in this file ignore case,
' which several of the field checks below rely on.
Option Compare Text

Imports System.IO
Imports System.Data.OleDb

Partial Public Class FormPrtQ
    Inherits System.Windows.Forms.Form

#Region "  PUB-SUBS"

    Private Sub CreateAnAdiFile()

        ' Declared outside the Try so the Catch block can dispose of the writer and the connection
        ' if a later step fails; both stay Nothing until they are created.
        Dim OutPut As System.IO.StreamWriter = Nothing
        Dim Connection As OleDbConnection = Nothing
        Try
            ' Counts database rows written as records, not selected list items. It drives the
            ' progress label every hundred records and decides whether "finished" is shown at the
            ' end.
            Dim LogRecsExportedCount As Long = 0

            ' Hidden until the export loop starts, so an earlier run's count or "finished" text
            ' does not show while the dialogs are open.
            LabDone.Visible = False

            '-----------------
            Dim ArrlSectionCode As String
            Dim StateCode As String
            Dim ArrlDxccCountryCode As Integer
            Dim CallerTitle As String
            Dim nLen As Integer

            '-------------------------------------
            Dim ItemTime As String
            Dim ItemsCount As Integer
            Dim Item As ListViewItem

            ' Holds the trimmed key text from the list row, used both as the query parameter and
            ' to check each returned row.
            Dim LogRecKeyYmdHmNnnn As String

            Dim StrTemp As String
            Dim StrTmp1 As String

            Dim TxNow As String

            Dim QsoLogRecordString As String
            Dim StrLogRecord As String
            Dim StreetHomeLoc As String
            Dim CityHomeLoc As String
            Dim StateCodeHomeLoc As String
            Dim ZipHomeLoc As String
            Dim CityStateAndZip As String

            '=============================================

            Dim ItemIx As Integer

            Dim SelectedListViewItemCollection As ListView.SelectedListViewItemCollection
            ' The selection is captured once here, and the loop walks this collection. The order
            ' of the selected rows is therefore the order of the records in the file.
            SelectedListViewItemCollection = ListViewLog.SelectedItems
            ItemsCount = SelectedListViewItemCollection.Count
            ' With nothing selected no file is created; control jumps to dDa9, which re-enables
            ' the controls and still hands off to ButtonExit_Click.
            If ItemsCount < 1 Then
                GoTo dDa9
            End If

            'If the folder does not exist, create it.
            If My.Computer.FileSystem.DirectoryExists(PathOfDocTxtFilesDir) = False Then
                ' Creating the default folder first lets the folder dialog open with it
                ' preselected.
                My.Computer.FileSystem.CreateDirectory(PathOfDocTxtFilesDir)
            End If

            '---------------------------

            Dim DialogBoxDescription As String
            Dim DialogBoxInitialDirectory As String
            DialogBoxDescription = "  Select the folder where you want to save the (adi) file"
            DialogBoxInitialDirectory = PathOfDocTxtFilesDir

            With FolderBrowserDialog1
                .Description = DialogBoxDescription
                ' With Desktop as RootFolder the user browses from the desktop downward, and
                ' SelectedPath preselects the default folder.
                .RootFolder = Environment.SpecialFolder.Desktop
                .SelectedPath = DialogBoxInitialDirectory
            End With
            ' On cancel the task combo returns to its first entry and focus moves to PanelNoFoc.
            ' This path exits directly, without the dDa9 reset and without calling
            ' ButtonExit_Click.
            If Not FolderBrowserDialog1.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                Me.Refresh()
                ComboTask.SelectedIndex = 0
                PanelNoFoc.Select()
                Exit Sub
            End If
            Me.Refresh()
            ListViewLog.Refresh()
            ' The file name is always LogFile.adi, so repeated exports to the same folder target
            ' the same file and trigger the overwrite prompt below.
            FullNameOfAdiFile = FolderBrowserDialog1.SelectedPath & IO.Path.DirectorySeparatorChar & "LogFile.adi"

            ' When no file of that name exists, the overwrite prompt is skipped.
            If Not File.Exists(FullNameOfAdiFile) Then GoTo dDa1

            Dim msg1 As String
            Dim msg2 As String
            msg1 = FullNameOfAdiFile & vbCrLf & vbCrLf & _
                   "already exists." & vbCrLf & vbCrLf & _
                   "Do you want to over-write the existing file ?"

            msg2 = "   Do you want to replace the existing file ?"
            ' The dialog routine takes its text from the shared MessageBoxText and
            ' MessageBoxTitleBar fields and returns the user's choice in MessageBoxResponse, so
            ' both fields are set before the call.
            MessageBoxText = msg1
            MessageBoxTitleBar = msg2
            DispWarningOrNoteDialogBox("h", "N", "W", MessageBoxTitleBar, True, False, "no")
            ' Only a "yes" reply continues, matched without regard to case. Any other reply leaves
            ' the existing file untouched and goes to dDa9.
            If MessageBoxResponse <> "yes" Then GoTo dDa9 '=========== >>>
            ListViewLog.Refresh()

' Reached both after the prompt and directly when no file exists; the old file is removed before
' the writer creates a fresh one.
dDa1:       If File.Exists(FullNameOfAdiFile) Then
                My.Computer.FileSystem.DeleteFile(FullNameOfAdiFile)
            End If

            ' From here on the writer is open. It is closed after the loop, or disposed in the
            ' Catch block on error.
            OutPut = New System.IO.StreamWriter(FullNameOfAdiFile)     '(modvbv 3.3.03) hdr ln1

            GetDateTime()

            Dim LongName As String
            Dim Ymdhm As String
            LongName = "MicroLog-By-TORREREX"
            ' Local date and time in yyyy-MM-dd and HH:mm form, used only in the free-text
            ' preamble.
            Ymdhm = Format(Now, "yyyy-MM-dd") & " at " & Format(Now, "HH:mm")

            Dim TXT As String
            ' Text before the first tag is free-form header text. Because TXT contains vbCrLf,
            ' this one WriteLine produces three lines.
            TXT = "Log records exported from the logging program .. " & LongName & vbCrLf
            TXT = TXT & "This file is in standard ADI (version 3.1.0) format." & vbCrLf
            TXT = TXT & "Created .. " & Ymdhm

            OutPut.WriteLine(TXT)                               'line 1
            OutPut.WriteLine("")
            ' The tags from here to <EOH> form the header proper: the ADIF version, the program id
            ' and the user-defined field declarations.
            OutPut.WriteLine("<ADIF_VER:5>3.1.0")               'line 3
            OutPut.WriteLine("<PROGRAMID:16>MicroLog-By-TORREREX") 'line 4
            ' Each USERDEF line declares a field name with its character count and type S
            ' (string). Here LOCAL_DATE has 10 characters, and the records below use these three
            ' names as their own tags.
            OutPut.WriteLine("<USERDEF1:10:S>LOCAL_DATE")
            OutPut.WriteLine("<USERDEF2:10:S>LOCAL_TIME")
            OutPut.WriteLine("<USERDEF6:8:S>LOG_NAME")          'line 7
            ' <EOH> ends the header; every line after it holds a record.
            OutPut.WriteLine("<EOH>")                           'line 8  (end of file-header)
            OutPut.WriteLine("")

            Dim ConnectionString As String
            ' The Jet 4.0 OLE DB provider opens the database file named by
            ' FullNameOfCurrentLogOpen. This one connection serves every per-key query in the
            ' loop.
            ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;" & "Data Source=" & FullNameOfCurrentLogOpen

            '------------
            Connection = New OleDbConnection(ConnectionString)
            ' An open failure, such as a missing file, throws into the Catch block, which disposes
            ' of the writer that was already created.
            Connection.Open()

            '------------------------- "Cp" counts records currently displayed

            LogRecsExportedCount = 0
            StrTemp = ""
            ' Disabling the task combo and buttons stops the user from starting another task or
            ' leaving the form while records are being written; dDa9 re-enables them.
            ComboTask.Enabled = False       '(modvb4 v4.2.178)
            ButtonSelAll.Enabled = False
            ButtonQm.Enabled = False
            ButtonExit.Enabled = False
            ' From here LabDone acts as a progress counter, updated every hundred records.
            LabDone.Visible = True

            For Each Item In SelectedListViewItemCollection

                ' The first column of each selected row holds the record key. It is trimmed here
                ' and compared with the LogRecKeyYmdHmNnnn column.
                ItemTime = Item.SubItems(0).Text        '(mlm v4.2.178) Ymd&Hm
                ItemTime = ItemTime.Trim
                LogRecKeyYmdHmNnnn = ItemTime

                '==============================================================      FetchOneRecordFromTable(LogRecKeyYmdHmNnnn)

                Dim DbCommand As OleDbCommand
                Dim DataReader As OleDbDataReader
                '-----------
                SqlString = "SELECT * FROM HamLogTable" & _
                            " WHERE LogRecKeyYmdHmNnnn = ? "

                ' create a command object
                DbCommand = New OleDbCommand(SqlString, Connection)
                ' OLE DB binds ? placeholders by position, not by name, so this single parameter
                ' fills the one placeholder and its name serves only as a label.
                DbCommand.Parameters.AddWithValue("@LogRecKeyYmdHmNnnn", LogRecKeyYmdHmNnnn)
                ' create a DataReader
                DataReader = DbCommand.ExecuteReader()

                ' A key with no matching row is skipped via Ax1, which also bypasses the
                ' progress-label update.
                If Not DataReader.HasRows Then
                    DataReader.Close()
                    GoTo Ax1
                End If

                ' Every row returned for the key is written as its own record, unless one of the
                ' two checks below ends the loop early.
                While DataReader.Read()

                    StrTmp1 = DataReader.Item("LogRecKeyYmdHmNnnn").ToString
                    StrTmp1 = StrTmp1.Trim
                    ' Reading stops at the first row whose trimmed key differs from the selected
                    ' key; that row and any later rows for this key are not written.
                    If StrTmp1 <> LogRecKeyYmdHmNnnn Then Exit While    '=========== >>>

                    StrTmp1 = DataReader.Item("CountryXmtrLoc").ToString
                    StrTmp1 = StrTmp1.Trim
                    ' A row whose country is "Unknown" ends reading for this key. That row and any
                    ' later rows for the same key produce no record and are not counted.
                    If StrTmp1 = "Unknown" Then Exit While     '======== >>>
                    '==================================================================================================================================

                    '-----------------------------------------------------------

                    Dim adiCallSignKey As String
                    Dim adiHisAddressLong As String
                    Dim adiHisAgeNum As String
                    Dim adiCountyFullName As String
                    Dim adiContinentAbbr As String
                    Dim adiDxccCountryName As String
                    Dim adiCqZoneNumber As String
                    Dim adiDxccCountryNumber As String
                    Dim adiHisEmail As String
                    Dim adiHisGridLong As String
                    Dim adiNewBandName As String
                    Dim adiNewFreqNum As String
                    Dim adiIotaCodeLong As String
                    Dim adiItuZoneNumber As String
                    Dim adiXmtrLocLatLong As String
                    Dim adiLogNameShortForm As String
                    Dim adiMyLocLonLong As String
                    Dim adiLocalQsoDateYmd As String
                    Dim adiLocalQsoTimeHm As String
                    Dim adiStrQsoMode As String
                    Dim adiHisFullName As String
                    Dim adiNotes As String
                    Dim adiWpxPrefixLong As String
                    Dim adiQslRcvdYn As String
                    Dim adiQslSentYn As String
                    Dim adiUtcQsoDateYmd As String
                    Dim adiHisCity As String
                    Dim adiReptHis2me As String
                    Dim adiReptMe2him As String
                    Dim adiSatelliteNameLong As String
                    Dim adiSotaCodeRef As String   '=reference
                    Dim adiMyCall As String
                    Dim adiUtcQsoTimeHm As String
                    Dim adiMyTxPower As String
                    Dim adiWebsiteUrl As String     'ADIF DOES HAVE a WEBSITE-URL FIELD
                    '-----------------------------------------------------

                    QsoLogRecordString = ""
                    StrLogRecord = ""

                    '-------------------------                LogRecKeyYmdHmNnnn      .. ext(0)

                    '--------------------------   <CALL:n>       CsKey                  .. ext(1)

                    CallerTitle = DataReader.Item("HisCall").ToString
                    CallerTitle = CallerTitle.Trim
                    If CallerTitle.Length > 0 Then
                        nLen = CallerTitle.Length
                        adiCallSignKey = nLen.ToString.Trim
                        QsoLogRecordString = "<CALL:" & adiCallSignKey & ">" & CallerTitle.ToUpper
                        StrLogRecord = StrLogRecord & QsoLogRecordString

                    End If


                    '---------------------------   <ADDRESS:n>

                    StreetHomeLoc = DataReader.Item("StreetHomeLoc").ToString
                    ' Each address part is trimmed on its own, so a part holding only spaces
                    ' counts as empty in the test below.
                    StreetHomeLoc = StreetHomeLoc.Trim
                    CityHomeLoc = DataReader.Item("CityHomeLoc").ToString
                    CityHomeLoc = CityHomeLoc.Trim
                    StateCodeHomeLoc = DataReader.Item("StateCodeHomeLoc").ToString
                    StateCodeHomeLoc = StateCodeHomeLoc.Trim
                    ZipHomeLoc = DataReader.Item("ZipHomeLoc").ToString
                    ZipHomeLoc = ZipHomeLoc.Trim

                    ' The address is written only when street, city, state code and zip are all
                    ' non-empty. It is joined as street, city, state, zip with comma-space
                    ' separators, and its length is taken after joining.
                    If StreetHomeLoc <> "" And CityHomeLoc <> "" And
                       StateCodeHomeLoc <> "" And ZipHomeLoc <> "" Then

                        CityStateAndZip = CityHomeLoc & ", " & StateCodeHomeLoc & ", " & ZipHomeLoc

                        adiHisAddressLong = StreetHomeLoc & ", " & CityStateAndZip
                        adiHisAddressLong = adiHisAddressLong.Trim
                        nLen = adiHisAddressLong.Length
                        adiCallSignKey = nLen.ToString.Trim
                        QsoLogRecordString = "<ADDRESS:" & adiCallSignKey & ">" &
                                             adiHisAddressLong
                        StrLogRecord = StrLogRecord & QsoLogRecordString

                    End If


                    '--------------------------   <AGE:n>  (where-n<no.-of-chars>)

                    adiHisAgeNum = DataReader.Item("Age").ToString
                    adiHisAgeNum = adiHisAgeNum.Trim
                    ' Age is copied as text; any non-empty value is written, whether or not it is
                    ' numeric.
                    If adiHisAgeNum <> "" Then
                        nLen = adiHisAgeNum.Length
                        adiCallSignKey = nLen.ToString.Trim
                        QsoLogRecordString = "<AGE:" & adiCallSignKey & ">" &
                                             adiHisAgeNum
                        StrLogRecord = StrLogRecord & QsoLogRecordString

                    End If


                    '-------------------------- <ARRL_SECT:n>                           .. ext(7)     ((contest log))

                    ArrlSectionCode = DataReader.Item("ArrlSectCodeXmtrLoc").ToString
                    ArrlSectionCode = ArrlSectionCode.Trim
                    nLen = ArrlSectionCode.Length
                    ' A section code shorter than two characters is dropped; longer codes are
                    ' upper-cased.
                    If nLen > 1 Then
                        adiCallSignKey = nLen.ToString.Trim
                        QsoLogRecordString = "<ARRL_SECT:" & adiCallSignKey & ">" & ArrlSectionCode.ToUpper
                        StrLogRecord = StrLogRecord & QsoLogRecordString
                    End If


                    '-------------------------- <BAND:n>   (e.g., 20M or 144MHz) (where-n<no.-of-chars>)

                    adiNewBandName = DataReader.Item("QsoBand").ToString
                    adiNewBandName = adiNewBandName.Trim
                    ' The length is tested before inner spaces are removed, and n is counted
                    ' after. For example, "20 M" becomes <BAND:3>20M.
                    If adiNewBandName.Length > 1 Then
                        adiNewBandName = adiNewBandName.Replace(" ", "")
                        nLen = adiNewBandName.Length
                        adiCallSignKey = nLen.ToString.Trim
                        QsoLogRecordString = "<BAND:" & adiCallSignKey & ">" &
                                             adiNewBandName
                        StrLogRecord = StrLogRecord & QsoLogRecordString

                    End If


                    '--------------------------   <CNTY:n>  (where-n<no.-of-chars>)                       .. ext(13)

                    StateCode = DataReader.Item("StateCodeXmtrLoc").ToString
                    StateCode = StateCode.Trim
                    ' A county is exported only for a two-letter state code that appears in
                    ' WasStates as the upper-cased code followed by "~", and only when the county
                    ' name has at least two characters.
                    If StateCode.Length = 2 Then

                        StrTemp = StateCode & "~"
                        StrTemp = StrTemp.ToUpper
                        If StrTemp = "~" Then StrTemp = "**~"
                        ItemIx = WasStates.IndexOf(StrTemp)
                        ' An unlisted state code skips past the county block. STATE is still
                        ' written later from the same column.
                        If ItemIx < 0 Then GoTo Cx1


                        adiCountyFullName = DataReader.Item("CountyXmtrLoc").ToString
                        adiCountyFullName = adiCountyFullName.Trim
                        If adiCountyFullName.Length > 1 Then
                            ' adiNewBandName is reused here to hold "state,county". For example,
                            ' "OH" with county "Summit" gives <CNTY:9>OH,Summit.
                            adiNewBandName = StateCode & "," & adiCountyFullName
                            nLen = adiNewBandName.Length
                            adiCallSignKey = nLen.ToString.Trim
                            QsoLogRecordString = "<CNTY:" & adiCallSignKey & ">" & adiNewBandName
                            StrLogRecord = StrLogRecord & QsoLogRecordString

                        End If

                    End If
Cx1:

                    '--------------------------   <CONT:n>

                    adiContinentAbbr = DataReader.Item("ContinentXmtrLoc").ToString
                    adiContinentAbbr = adiContinentAbbr.Trim
                    If adiContinentAbbr.Length > 1 Then
                        ' Only the seven full continent names below map to two-letter codes,
                        ' matched without regard to case. Any other text, including a code already
                        ' abbreviated such as "NA", leaves TxNow empty, and no CONT tag is
                        ' written.
                        TxNow = ""
                        If adiContinentAbbr = "North America" Then
                            TxNow = "NA"
                        End If
                        If adiContinentAbbr = "South America" Then
                            TxNow = "SA"
                        End If
                        If adiContinentAbbr = "Europe" Then
                            TxNow = "EU"
                        End If
                        If adiContinentAbbr = "Africa" Then
                            TxNow = "AF"
                        End If
                        If adiContinentAbbr = "Oceania" Then
                            TxNow = "OC"
                        End If
                        If adiContinentAbbr = "Asia" Then
                            TxNow = "AS"
                        End If
                        If adiContinentAbbr = "Antarctica" Then
                            TxNow = "AN"
                        End If

                        If TxNow.Length = 2 Then
                            ' n is fixed at 2 because every mapped code has two letters.
                            nLen = 2
                            StrTemp = nLen.ToString.Trim
                            QsoLogRecordString = "<CONT:" & StrTemp & ">" & TxNow
                            StrLogRecord = StrLogRecord & QsoLogRecordString
                        End If

                    End If


                    '--------------------------   <COUNTRY:n>  (where-n<no.-of-chars>)

                    adiDxccCountryName = DataReader.Item("CountryXmtrLoc").ToString
                    adiDxccCountryName = adiDxccCountryName.Trim
                    ' Arr_Svct_Country and Arr_Svct_LotwCountryName are parallel arrays: the name
                    ' found at one index is replaced by the entry at the same index of the second
                    ' array. Array.IndexOf compares exactly, so case and spelling must match. A
                    ' match at index 0, like no match, writes no COUNTRY tag.
                    ItemIx = Array.IndexOf(Arr_Svct_Country, adiDxccCountryName)
                    If ItemIx > 0 Then
                        adiDxccCountryName = Arr_Svct_LotwCountryName(ItemIx)
                        nLen = adiDxccCountryName.Length
                        adiCallSignKey = nLen.ToString.Trim
                        QsoLogRecordString = "<COUNTRY:" & adiCallSignKey & ">" &
                                             adiDxccCountryName
                        StrLogRecord = StrLogRecord & QsoLogRecordString

                    End If

                    '-------------------------- <CQZ:n>

                    adiCqZoneNumber = DataReader.Item("CqWazZoneXmtrLoc").ToString
                    adiCqZoneNumber = adiCqZoneNumber.Trim
                    ' The CQ zone is written as stored whenever it is non-empty.
                    If adiCqZoneNumber <> "" Then
                        nLen = adiCqZoneNumber.Length
                        adiCallSignKey = nLen.ToString.Trim
                        QsoLogRecordString = "<CQZ:" & adiCallSignKey & ">" &
                                             adiCqZoneNumber
                        StrLogRecord = StrLogRecord & QsoLogRecordString

                    End If

                    '--------------------------  <DXCC:n>   (where-n<no.-of-chars)

                    adiDxccCountryNumber = DataReader.Item("DxccPrefixXmtrLoc").ToString
                    ' The prefix is upper-cased and trimmed, then looked up in
                    ' Arr_Svct_DxccPrefix. The entry at the same index of
                    ' Arr_Svct_ArrlCountryNumber is written; as with COUNTRY, index 0 produces no
                    ' tag.
                    adiDxccCountryNumber = adiDxccCountryNumber.ToUpper
                    adiDxccCountryNumber = adiDxccCountryNumber.Trim
                    ItemIx = Array.IndexOf(Arr_Svct_DxccPrefix, adiDxccCountryNumber)
                    If ItemIx > 0 Then
                        ' CInt followed by ToString normalises the number, so a stored "007" is
                        ' written as <DXCC:1>7. A non-numeric entry throws and ends the export
                        ' through the Catch block.
                        ArrlDxccCountryCode = CInt(Arr_Svct_ArrlCountryNumber(ItemIx))
                        StrTmp1 = ArrlDxccCountryCode.ToString.Trim
                        nLen = StrTmp1.Length
                        adiCallSignKey = nLen.ToString.Trim
                        QsoLogRecordString = "<DXCC:" & adiCallSignKey & ">" & StrTmp1
                        StrLogRecord = StrLogRecord & QsoLogRecordString

                    End If

                    '-------------------------- <EMAIL:n>

                    adiHisEmail = DataReader.Item("EmailHomeLoc").ToString
                    adiHisEmail = adiHisEmail.Trim
                    ' Values of two characters or fewer are treated as empty.
                    If adiHisEmail.Length > 2 Then
                        nLen = adiHisEmail.Length
                        adiCallSignKey = nLen.ToString.Trim
                        QsoLogRecordString = "<EMAIL:" & adiCallSignKey & ">" & adiHisEmail
                        StrLogRecord = StrLogRecord & QsoLogRecordString

                    End If

                    '-------------------------- <FREQ:n>          .. (where-n<no.-of-chars)

                    adiNewBandName = ""
                    adiNewFreqNum = ""
                    adiNewBandName = DataReader.Item("QsoBand").ToString
                    adiNewBandName = adiNewBandName.Trim
                    If adiNewBandName.Length > 1 Then
                        adiNewBandName = adiNewBandName.Replace(" ", "")
                    End If
                    StrTmp1 = DataReader.Item("QsoFreq").ToString
                    StrTmp1 = StrTmp1.Trim
                    If adiNewBandName.Length > 1 And
                       StrTmp1.Length > 1 Then
                        ' The result is read back from adiNewFreqNum. A FREQ tag is written only
                        ' when band and frequency each have at least two characters and the result
                        ' is non-empty.
                        ConvertFreqToAdifFormat(adiNewBandName, StrTmp1, adiNewFreqNum)
                        If adiNewFreqNum <> "" Then
                            nLen = adiNewFreqNum.Length
                            adiCallSignKey = nLen.ToString.Trim
                            QsoLogRecordString = "<FREQ:" & adiCallSignKey & ">" & adiNewFreqNum
                            StrLogRecord = StrLogRecord & QsoLogRecordString

                        End If

                    End If
                    '--------------------------   <GRIDSQUARE:n>   .. ext(1)   (where-n<no.-of-chars>)

                    adiHisGridLong = DataReader.Item("GridXmtrLoc").ToString
                    adiHisGridLong = adiHisGridLong.Trim
                    ' Grid squares need at least four characters and are upper-cased.
                    If adiHisGridLong.Length > 3 Then
                        nLen = adiHisGridLong.Length
                        adiCallSignKey = nLen.ToString.Trim
                        QsoLogRecordString = "<GRIDSQUARE:" & adiCallSignKey & ">" & adiHisGridLong.ToUpper
                        StrLogRecord = StrLogRecord & QsoLogRecordString

                    End If

                    '-------------------------- <IOTA:n>          .. ext(12)

                    adiIotaCodeLong = DataReader.Item("IotaCodeXmtrLoc").ToString
                    adiIotaCodeLong = adiIotaCodeLong.Trim
                    ' Only an IOTA reference of exactly six characters is written, upper-cased;
                    ' any other length is dropped.
                    If adiIotaCodeLong.Length = 6 Then
                        nLen = adiIotaCodeLong.Length
                        adiCallSignKey = nLen.ToString.Trim
                        QsoLogRecordString = "<IOTA:" & adiCallSignKey & ">" & adiIotaCodeLong.ToUpper
                        StrLogRecord = StrLogRecord & QsoLogRecordString

                    End If

                    '-------------------------- <ITUZ:n>          .. ext(1)

                    adiItuZoneNumber = DataReader.Item("ItuZoneXmtrLoc").ToString
                    adiItuZoneNumber = adiItuZoneNumber.Trim
                    ' The ITU zone, like the CQ zone, is written as stored whenever it is
                    ' non-empty.
                    If adiItuZoneNumber <> "" Then
                        nLen = adiItuZoneNumber.Length
                        adiCallSignKey = nLen.ToString.Trim
                        QsoLogRecordString = "<ITUZ:" & adiCallSignKey & ">" & adiItuZoneNumber
                        StrLogRecord = StrLogRecord & QsoLogRecordString

                    End If

                    '-------------------------- <LAT:n>   .. (e.g., <LAT:11>N42 38.280)

                    adiXmtrLocLatLong = DataReader.Item("LatitudeXmtrLoc").ToString
                    adiXmtrLocLatLong = adiXmtrLocLatLong.Trim
                    ' Latitude text is copied unchanged; no conversion between formats happens
                    ' here. The same holds for longitude below.
                    If adiXmtrLocLatLong <> "" Then
                        nLen = adiXmtrLocLatLong.Length
                        adiCallSignKey = nLen.ToString.Trim
                        QsoLogRecordString = "<LAT:" & adiCallSignKey & ">" & adiXmtrLocLatLong
                        StrLogRecord = StrLogRecord & QsoLogRecordString

                    End If

                    '-------------------------- <LOG_NAME:n>    "LOG_NAME" is not an adif data field-name,
                    '   but it is here to force microlog-v3 to open the correct
                    '   log when .adi file is being imported.

                    adiLogNameShortForm = DataReader.Item("LogNameShortForm").ToString
                    adiLogNameShortForm = adiLogNameShortForm.Trim
                    ' Unlike most fields, LOG_NAME is always written. An empty name becomes "My
                    ' Log", giving <LOG_NAME:6>My Log.
                    If adiLogNameShortForm.Length < 1 Then adiLogNameShortForm = "My Log"
                    nLen = adiLogNameShortForm.Length
                    adiCallSignKey = nLen.ToString.Trim
                    QsoLogRecordString = "<LOG_NAME:" & adiCallSignKey & ">" & adiLogNameShortForm
                    StrLogRecord = StrLogRecord & QsoLogRecordString

                    '-------------------------- <LON:n>   .. (e.g., <LON:12>W091 42.844)

                    adiMyLocLonLong = DataReader.Item("LongitudeXmtrLoc").ToString
                    adiMyLocLonLong = adiMyLocLonLong.Trim
                    If adiMyLocLonLong <> "" Then
                        nLen = adiMyLocLonLong.Length
                        adiCallSignKey = nLen.ToString.Trim
                        QsoLogRecordString = "<LON:" & adiCallSignKey & ">" & adiMyLocLonLong
                        StrLogRecord = StrLogRecord & QsoLogRecordString

                    End If

                    '-------------------------- <LOCAL_DATE:n>  (where-n = no.-of-characters = ten)
                    adiLocalQsoDateYmd = DataReader.Item("LocalQsoDateYmd").ToString
                    adiLocalQsoDateYmd = adiLocalQsoDateYmd.Trim
                    ' Only a ten-character yyyy-MM-dd value is accepted. Removing the two hyphens
                    ' leaves eight digits, so the tag reads <LOCAL_DATE:8> followed by yyyyMMdd;
                    ' other lengths are dropped.
                    If adiLocalQsoDateYmd.Length = 10 Then
                        adiLocalQsoDateYmd = adiLocalQsoDateYmd.Replace("-", "")
                        nLen = adiLocalQsoDateYmd.Length
                        adiCallSignKey = nLen.ToString.Trim
                        QsoLogRecordString = "<LOCAL_DATE:" & adiCallSignKey & ">" & adiLocalQsoDateYmd
                        StrLogRecord = StrLogRecord & QsoLogRecordString

                    End If

                    '-------------------------- <LOCAL_TIME:n>  (where-n = no.-of-chars = five)
                    adiLocalQsoTimeHm = DataReader.Item("LocalQsoTimeHm").ToString
                    adiLocalQsoTimeHm = adiLocalQsoTimeHm.Trim
                    ' A five-character hh:mm value loses its colon and is written as four digits,
                    ' <LOCAL_TIME:4>hhmm; other lengths are dropped.
                    If adiLocalQsoTimeHm.Length = 5 Then
                        adiLocalQsoTimeHm = adiLocalQsoTimeHm.Replace(":", "")
                        nLen = adiLocalQsoTimeHm.Length
                        adiCallSignKey = nLen.ToString.Trim
                        QsoLogRecordString = "<LOCAL_TIME:" & adiCallSignKey & ">" & adiLocalQsoTimeHm
                        StrLogRecord = StrLogRecord & QsoLogRecordString

                    End If

                    '-------------------------- <MODE:n>   "CW, SSB, PHONE, LSB, USB, ETC      .. ext(1)

                    adiStrQsoMode = DataReader.Item("QsoMode").ToString
                    adiStrQsoMode = adiStrQsoMode.Trim
                    If adiStrQsoMode.Length > 1 Then

                        'NOTE: "PHONE" HAS BEEN CHANGED TO "SSB" .. WHICH IS DEFAULT MODE NOW.

                        If adiStrQsoMode.ToUpper = "PHONE" Then adiStrQsoMode = "SSB"
                        ' FT4 is written as MODE MFSK with SUBMODE FT4, and the lengths 4 and 3
                        ' are fixed to match those two literals. Every other mode is upper-cased
                        ' and written with its own length.
                        If adiStrQsoMode.ToUpper = "FT4" Then
                            QsoLogRecordString = "<MODE:" & 4 & ">" & "MFSK" & "<SUBMODE:" & 3 & ">" & "FT4"
                        Else
                            nLen = adiStrQsoMode.Length
                            adiCallSignKey = nLen.ToString.Trim
                            QsoLogRecordString = "<MODE:" & adiCallSignKey & ">" & adiStrQsoMode.ToUpper
                        End If
                        StrLogRecord = StrLogRecord & QsoLogRecordString

                    End If

                    '-------------------------- <NAME:n>      "NAME" = FIRST-NAME & LAST-NAME  (where n = no.-of-chars)

                    adiHisFullName = DataReader.Item("FirstName").ToString.Trim
                    adiHisFullName = adiHisFullName & " "
                    adiHisFullName = adiHisFullName & DataReader.Item("LastName").ToString.Trim
                    adiHisFullName = adiHisFullName.Trim
                    If adiHisFullName.Length > 1 Then
                        nLen = adiHisFullName.Length
                        adiCallSignKey = nLen.ToString.Trim
                        QsoLogRecordString = "<NAME:" & adiCallSignKey & ">" & adiHisFullName
                        StrLogRecord = StrLogRecord & QsoLogRecordString

                    End If

                    '-------------------------- <NOTES:n>  (where-n = no.-of-chars)

                    adiNotes = DataReader.Item("Notes").ToString
                    adiNotes = adiNotes.Trim
                    ' Notes are written whenever non-empty, with n counting every character,
                    ' including any line breaks inside the text.
                    If adiNotes.Length > 0 Then
                        nLen = adiNotes.Length
                        adiCallSignKey = nLen.ToString.Trim
                        QsoLogRecordString = "<NOTES:" & adiCallSignKey & ">" & adiNotes
                        StrLogRecord = StrLogRecord & QsoLogRecordString

                    End If

                    '-------------------------- <PFX:n>                        .. ext(7)

                    adiWpxPrefixLong = DataReader.Item("WpxPrefixXmtrLoc").ToString
                    adiWpxPrefixLong = adiWpxPrefixLong.Trim
                    ' A non-empty prefix is written upper-cased.
                    If adiWpxPrefixLong.Length > 0 Then
                        nLen = adiWpxPrefixLong.Length
                        adiCallSignKey = nLen.ToString.Trim
                        QsoLogRecordString = "<PFX:" & adiCallSignKey & ">" & adiWpxPrefixLong.ToUpper
                        StrLogRecord = StrLogRecord & QsoLogRecordString

                    End If

                    '-------------------------- <QSL_RCVD:n>

                    adiQslRcvdYn = DataReader.Item("QslRcvdYn").ToString
                    adiQslRcvdYn = adiQslRcvdYn.ToUpper
                    adiQslRcvdYn = adiQslRcvdYn.Trim
                    ' Any value other than Y, including an empty one, becomes N. The value is
                    ' therefore always one character, so n is fixed at "1", with CallerTitle
                    ' reused to hold it; QSL_RCVD is always written.
                    If adiQslRcvdYn <> "Y" Then adiQslRcvdYn = "N"
                    CallerTitle = "1"
                    QsoLogRecordString = "<QSL_RCVD:" & CallerTitle & ">" & adiQslRcvdYn
                    StrLogRecord = StrLogRecord & QsoLogRecordString

                    '-------------------------- <QSL_SENT:n>

                    adiQslSentYn = DataReader.Item("QslSentYn").ToString
                    adiQslSentYn = adiQslSentYn.ToUpper
                    adiQslSentYn = adiQslSentYn.Trim
                    ' Same rule as QSL_RCVD: QSL_SENT is always written, as Y or N.
                    If adiQslSentYn <> "Y" Then adiQslSentYn = "N"
                    CallerTitle = "1"
                    QsoLogRecordString = "<QSL_SENT:" & CallerTitle & ">" & adiQslSentYn
                    StrLogRecord = StrLogRecord & QsoLogRecordString

                    '-------------------------- <QSO_DATE:n>   (where-n = no.-of-chars = ten)
                    adiUtcQsoDateYmd = DataReader.Item("UtcQsoDateYmd").ToString
                    adiUtcQsoDateYmd = adiUtcQsoDateYmd.Trim
                    ' QSO_DATE follows the same yyyy-MM-dd to yyyyMMdd rule as LOCAL_DATE, using
                    ' the UTC date column.
                    If adiUtcQsoDateYmd.Length = 10 Then
                        adiUtcQsoDateYmd = adiUtcQsoDateYmd.Replace("-", "")
                        nLen = adiUtcQsoDateYmd.Length
                        adiCallSignKey = nLen.ToString.Trim
                        QsoLogRecordString = "<QSO_DATE:" & adiCallSignKey & ">" & adiUtcQsoDateYmd
                        StrLogRecord = StrLogRecord & QsoLogRecordString

                    End If


                    '-------------------------- <QTH:n>    where n = no.-of-chars     (his QTH if known)
                    '     formatting = <QTH:6>Akron, OH

                    adiHisCity = DataReader.Item("CityXmtrLoc").ToString
                    adiHisCity = adiHisCity.Trim
                    ' QTH needs more than three characters and is copied as stored.
                    If adiHisCity.Length > 3 Then
                        nLen = adiHisCity.Length
                        adiCallSignKey = nLen.ToString.Trim
                        QsoLogRecordString = "<QTH:" & adiCallSignKey & ">" & adiHisCity
                        StrLogRecord = StrLogRecord & QsoLogRecordString

                    End If

                    '-------------------------- <RST_RCVD:nn>  etc

                    adiReptHis2me = DataReader.Item("ReptHis2me").ToString
                    adiReptHis2me = adiReptHis2me.Trim
                    ' Signal reports are copied as entered; any non-empty value is written. The
                    ' same holds for RST_SENT below.
                    If adiReptHis2me.Length > 0 Then
                        nLen = adiReptHis2me.Length
                        adiCallSignKey = nLen.ToString.Trim
                        QsoLogRecordString = "<RST_RCVD:" & adiCallSignKey & ">" & adiReptHis2me
                        StrLogRecord = StrLogRecord & QsoLogRecordString

                    End If

                    '-------------------------- <RST_SENT:nn>  etc

                    adiReptMe2him = DataReader.Item("ReptMe2him").ToString
                    adiReptMe2him = adiReptMe2him.Trim
                    If adiReptMe2him.Length > 0 Then
                        nLen = adiReptMe2him.Length
                        adiCallSignKey = nLen.ToString.Trim
                        QsoLogRecordString = "<RST_SENT:" & adiCallSignKey & ">" & adiReptMe2him
                        StrLogRecord = StrLogRecord & QsoLogRecordString

                    End If

                    '--------------------------   <PROP_MODE:3>SAT<SAT_NAME:n>CAS-5B           .. ext(2)

                    adiSatelliteNameLong = DataReader.Item("SatelliteName").ToString
                    adiSatelliteNameLong = adiSatelliteNameLong.Trim
                    ' A non-empty satellite name adds two tags: a fixed <PROP_MODE:3>SAT, then
                    ' SAT_NAME with its own length.
                    If adiSatelliteNameLong.Length > 0 Then
                        QsoLogRecordString = "<PROP_MODE:3>SAT"
                        StrLogRecord = StrLogRecord & QsoLogRecordString

                        nLen = adiSatelliteNameLong.Length
                        adiCallSignKey = nLen.ToString.Trim
                        QsoLogRecordString = "<SAT_NAME:" & adiCallSignKey & ">" & adiSatelliteNameLong
                        StrLogRecord = StrLogRecord & QsoLogRecordString

                    End If

                    '--------------------------   <SOTA_REF:n>      .. ext(1)

                    adiSotaCodeRef = DataReader.Item("SotaCodeXmtrLoc").ToString
                    adiSotaCodeRef = adiSotaCodeRef.Trim
                    ' A non-empty summit reference is written upper-cased.
                    If adiSotaCodeRef <> "" Then
                        nLen = adiSotaCodeRef.Length
                        adiCallSignKey = nLen.ToString.Trim
                        QsoLogRecordString = "<SOTA_REF:" & adiCallSignKey & ">" & adiSotaCodeRef.ToUpper
                        StrLogRecord = StrLogRecord & QsoLogRecordString

                    End If

                    '-------------------------- <STATE:2>WV

                    adiReptMe2him = DataReader.Item("StateCodeXmtrLoc").ToString
                    adiReptMe2him = adiReptMe2him.Trim
                    If adiReptMe2him.Length = 2 Then
                        nLen = adiReptMe2him.Length
                        adiCallSignKey = nLen.ToString.Trim
                        QsoLogRecordString = "<STATE:" & adiCallSignKey & ">" & adiReptMe2him.ToUpper
                        StrLogRecord = StrLogRecord & QsoLogRecordString
                        StateCode = adiReptMe2him

                    End If


                    '-------------------------- <STATION_CALLSIGN:n>

                    adiMyCall = MyCall.Trim
                    If adiMyCall.Length > 2 Then
                        nLen = adiMyCall.Length
                        adiCallSignKey = nLen.ToString.Trim
                        QsoLogRecordString = "<STATION_CALLSIGN:" & adiCallSignKey & ">" &
                                              adiMyCall.ToUpper
                        StrLogRecord = StrLogRecord & QsoLogRecordString

                    End If

                    '--------------------------   <TIME_ON:4>1514             .. "TIME_ON=UtcQsoTimeHm"
                    '-------------------------- <TIME_ON:n>    where n = no.-of-chars = four
                    adiUtcQsoTimeHm = DataReader.Item("UtcQsoTimeHm").ToString
                    adiUtcQsoTimeHm = adiUtcQsoTimeHm.Trim
                    ' TIME_ON uses the UTC time: a five-character hh:mm value becomes
                    ' <TIME_ON:4>hhmm, and other lengths are dropped.
                    If adiUtcQsoTimeHm.Length = 5 Then
                        adiUtcQsoTimeHm = adiUtcQsoTimeHm.Replace(":", "")
                        nLen = adiUtcQsoTimeHm.Length
                        adiCallSignKey = nLen.ToString.Trim
                        QsoLogRecordString = "<TIME_ON:" & adiCallSignKey & ">" & adiUtcQsoTimeHm
                        StrLogRecord = StrLogRecord & QsoLogRecordString

                    End If

                    '--------------------------   TX_PWR:           .. expected STORAGE-UNITY = watts(W)

                    adiMyTxPower = DataReader.Item("MyXmtrPower").ToString
                    adiMyTxPower = adiMyTxPower.Trim
                    ' Power is copied as text, without unit conversion.
                    If adiMyTxPower.Length > 0 Then
                        nLen = adiMyTxPower.Length
                        adiCallSignKey = nLen.ToString.Trim
                        QsoLogRecordString = "<TX_PWR:" & adiCallSignKey & ">" & adiMyTxPower
                        StrLogRecord = StrLogRecord & QsoLogRecordString

                    End If

                    '--------------------------   <WEB:n>

                    adiWebsiteUrl = DataReader.Item("Website").ToString
                    adiWebsiteUrl = adiWebsiteUrl.Trim
                    ' A non-empty website value is copied as stored.
                    If adiWebsiteUrl.Length > 0 Then
                        nLen = adiWebsiteUrl.Length
                        adiCallSignKey = nLen.ToString.Trim
                        QsoLogRecordString = "<WEB:" & adiCallSignKey & ">" & adiWebsiteUrl
                        StrLogRecord = StrLogRecord & QsoLogRecordString
                        '---------------------------------------------------------------------------------------------------------------------------------

                    End If

                    '--------------------------   <EOR>

                    StrLogRecord = StrLogRecord & "<eor>"

                    '-----------------------------------------------------

                    OutPut.WriteLine(StrLogRecord)
                    OutPut.WriteLine("")

                    ' Counted once for each row actually written, after its line is out.
                    LogRecsExportedCount += 1
                    StrLogRecord = ""

                End While

                ' The reader is closed before the next key because the connection is shared, and
                ' OLE DB allows only one open reader per connection.
                If DataReader.IsClosed = False Then
                    DataReader.Close()
                End If

                ' Runs after each key that returned rows. When the running total is a multiple of
                ' 100, such as 100 or 200, LabDone shows it. A key whose rows were all skipped
                ' leaves the total unchanged, so the same number can be shown again, and a total
                ' of 0 shows "0".
                If LogRecsExportedCount Mod 100 = 0 Then
                    LabDone.Text = LogRecsExportedCount.ToString     '(modsubs)
                    LabDone.Refresh()
                End If

Ax1:
                '===================================================================================================================        FetchOneRecordFromTable(..)

            Next        '(item)

            ' Closing the writer flushes any buffered text to LogFile.adi. The connection is
            ' closed and disposed once, after all keys.
            OutPut.Close()
            Connection.Close()
            Connection.Dispose()

' Reached after a normal export and from the early exits for no selection or a declined overwrite.
' It re-enables the controls disabled before the loop and resets the task combo.
dDa9:       ComboTask.Enabled = True
            ComboTask.SelectedIndex = 0
            ButtonSelAll.Enabled = True
            ButtonQm.Enabled = True
            ButtonExit.Enabled = True

            ' "finished" appears only when at least one record was written; otherwise LabDone
            ' keeps its current state.
            If LogRecsExportedCount > 0 Then
                LabDone.Text = "finished"     '(modsubs)
                LabDone.Visible = True
            End If

            ' ReturnCode tells ButtonExit_Click which task is returning; that handler is then
            ' called directly with no sender or event arguments.
            ReturnCode = "Other-Export-Adi"   'return call .. to #1326_Handles_ButtonExit
            ButtonExit_Click(Nothing, Nothing)

        Catch ex As Exception
            ' On failure the writer and connection are disposed, and the exception text is placed
            ' in MessageBoxText before CommonErrorAbortRoutine is called.
            If OutPut IsNot Nothing Then OutPut.Dispose()
            If Connection IsNot Nothing Then Connection.Dispose()
            Dim TextMessage As String = ex.Message.ToString
            MessageBoxText = "FormPrtQ  ..  Create-An-Adi-File" & vbCrLf & vbCrLf &
                              TextMessage
            CommonErrorAbortRoutine()
        End Try

    End Sub

#End Region

End Class
