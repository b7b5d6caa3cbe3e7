' Works out at startup what kind of run this is by probing the 4p1 and 3p2 document trees and the
' callbook databases in the program folder. The result goes into TypeOfRun and into many shared
' Y/N flags, paths and date strings. DetermineTypeOfRun loops until the 4p1 tree is usable. To get
' there it renames a partial tree aside and rebuilds it with CreateDocumentFolders, or copies or
' converts the last 3p2 log into a new tree. Callbook creation dates come from marker records and
' are compared as yyyy-mm-dd strings to decide whether callbooks are reinstalled.
' DispWarningOrNoteDialogBox hands its options to FormMesB through shared fields,
' ExtractLogNameFromFullName splits a log path into long and short names, and all three report
' failures through CommonErrorAbortRoutine.
Option Compare Text

Imports System.IO
Imports System.Data.OleDb

Partial Module ModSubs
    ''' <summary>
    ''' Probe results shared by DetermineTypeOfRun: the ...Exist and ...Contains... flags hold "Y"
    ''' or "N", and each Date... field holds a 10-character yyyy-mm-dd string from a callbook marker
    ''' record, or "" when it was not read.
    ''' </summary>
    Public DateDocDirDxDbCreated, DateDocDirUsVeDbCreated, DateDocDirUsDbCreated, DateDocDirVeDbCreated, DateDxCbCreated,
    DateProgDirDxDbCreated, DateProgDirUsVeDbCreated, DateProgDirUsDbCreated, DateProgDirVeDbCreated, DateUsCbCreated, DateVeCbCreated,
    DispRestartMessage, DocDirContainsOthS, DocDirFor3p2ContainsOthS, DocDirContainsUsVeDb, DocDirContainsDxDb,
    DocDirForFilesExist, DocDirFor3p2FilesExist, DocDirForImagesExist, DocDirForLogsExist, DocDirFor3p2LogsExist, DocDirForTextFilesExist,
    DocumentFolderExists, DocumentsFolder3p2Exists As String
    ''' <summary>
    ''' Paths built once at the start of DetermineTypeOfRun, plus the dialog settings that
    ''' DispWarningOrNoteDialogBox fills before it shows FormMesB.
    ''' </summary>
    Public FullNameOf3p2DocDirOthS,
        FullNameOfLog, FullNameOfCurrentLogOpen, FullNameOfDocDirDxDb, FullNameOfDocDirOthS, FullNameOfDocDirUsVeDb,
        FullNameOfLast3p2LogOpened, FullNameOfProgDirUsVeDb, FullNameOfProgDirDxDb, FullNameOfProgDirOthS, FullNameOfProgDirSkelLog,
        Last3p2LogOpenedExists, Last4p1LogOpenedExists, LatestVersionOfTheProgram,
        LogNameLongForm, LogNameShortForm,
        MessageBoxCancelButtonText, MessageBoxNoteWarnOrErr, MessageBoxResponse, MessageBoxScrollBarYn, MessageBoxSize,
        OkYn, OpenLogLongName, OpenLogShortName,
        PathOf3p2DocDir, PathOf3p2DocFilesDir, PathOf3p2DocLogsDir, PathOfDocDir, PathOfDocFilesDir,
        PathOfDocImagesDir, PathOfDocLogsDir, PathOfDocTxtFilesDir, PathOfProgramDir,
        SqlString, TypeOfRun, WhatCalledConvert3p2To4p1 As String
    ''' <summary>
    ''' Ends with TypeOfRun set to "New-User", "Upgrade-From-Old-Program", "New-4p1-Data" or
    ''' "Rerun". Any missing or malformed callbook marker aborts the program instead of returning.
    ''' </summary>
    Sub DetermineTypeOfRun()
        Dim DbDate As String
        Dim StrVal As String
        Dim TextVal As String
        Dim FullNameOfNewLog As String
        TextVal = ""
        Try
            TitleBarCaption = "     MicroLog  ..  Free Logging Program from N0CALL  ..  Version 4.1  ..  July 9, 2025"
            LatestVersionOfTheProgram = "4.1"
            ' Every program-folder name below hangs off the process working directory, so starting
            ' the program from another directory changes which files are probed.
            PathOfProgramDir = My.Computer.FileSystem.CurrentDirectory

            ' SkelLog is the empty log copied into the Logs folder before a 3.2 log is converted
            ' into it.
            FullNameOfProgDirUsVeDb = PathOfProgramDir & IO.Path.DirectorySeparatorChar & "UsVeCb"
            FullNameOfProgDirDxDb = PathOfProgramDir & IO.Path.DirectorySeparatorChar & "DxCb"
            FullNameOfProgDirOthS = PathOfProgramDir & IO.Path.DirectorySeparatorChar & "OthS"
            FullNameOfProgDirSkelLog = PathOfProgramDir & IO.Path.DirectorySeparatorChar & "SkelLog"

            ' The 4.1 and 3.2 document trees sit at fixed paths on drive C (on Linux, folders of these names in the program folder).
            PathOfDocDir = "C:\MicroLog Files (4p1)"
            PathOfDocFilesDir = PathOfDocDir & IO.Path.DirectorySeparatorChar & "Files"
            PathOfDocImagesDir = PathOfDocDir & IO.Path.DirectorySeparatorChar & "Images"
            PathOfDocLogsDir = PathOfDocDir & IO.Path.DirectorySeparatorChar & "Logs"
            PathOfDocTxtFilesDir = PathOfDocDir & IO.Path.DirectorySeparatorChar & "TextFiles"
            ' The two callbooks and OthS live in the Files subfolder, not in the tree's root.
            FullNameOfDocDirUsVeDb = PathOfDocFilesDir & IO.Path.DirectorySeparatorChar & "UsVeCb"
            FullNameOfDocDirDxDb = PathOfDocFilesDir & IO.Path.DirectorySeparatorChar & "DxCb"
            FullNameOfDocDirOthS = PathOfDocFilesDir & IO.Path.DirectorySeparatorChar & "OthS"

            ' The 3p2 tree is checked only for its root, Files and Logs folders and its OthS file.
            PathOf3p2DocDir = "C:\MicroLog-Files"
            PathOf3p2DocFilesDir = PathOf3p2DocDir & IO.Path.DirectorySeparatorChar & "Files"
            PathOf3p2DocLogsDir = PathOf3p2DocDir & IO.Path.DirectorySeparatorChar & "Logs"
            FullNameOf3p2DocDirOthS = PathOf3p2DocFilesDir & IO.Path.DirectorySeparatorChar & "OthS"
            ' Each pass resets every flag and probes again. The loop is left only by Exit Do once
            ' TypeOfRun is set, so a renamed and rebuilt tree is always re-examined before it is
            ' trusted.
            Do
                ' "?" marks a classification not yet made on this pass.
                AmtOf4p1DocFileSystem = "?"
                A3p2ConvertableLogExists = "?"

                DocumentFolderExists = "N"
                DocDirForFilesExist = "N"
                DocDirForImagesExist = "N"
                DocDirForLogsExist = "N"
                DocDirForTextFilesExist = "N"
                AllDocFoldersExist = "N"
                DocDirContainsUsVeDb = "N"
                DocDirContainsDxDb = "N"
                DocDirContainsOthS = "N"
                DateDocDirUsVeDbCreated = ""
                DateDocDirUsDbCreated = ""
                DateDocDirVeDbCreated = ""
                DateDocDirDxDbCreated = ""
                FullNameOfCurrentLogOpen = ""
                Last4p1LogOpenedExists = "N"

                DateProgDirUsVeDbCreated = ""
                DateProgDirUsDbCreated = ""
                DateProgDirVeDbCreated = ""
                DateProgDirDxDbCreated = ""
                DispRestartMessage = "N"

                ' The checks run in order, and the first missing folder jumps past the rest,
                ' leaving later flags "N". A missing root therefore gives "none" below, while any
                ' later gap gives "some".
                If My.Computer.FileSystem.DirectoryExists(PathOfDocDir) = True Then DocumentFolderExists = "Y" Else GoTo Done_With_4p1
                If My.Computer.FileSystem.DirectoryExists(PathOfDocFilesDir) = True Then DocDirForFilesExist = "Y" Else GoTo Done_With_4p1
                If My.Computer.FileSystem.DirectoryExists(PathOfDocImagesDir) = True Then DocDirForImagesExist = "Y" Else GoTo Done_With_4p1
                If My.Computer.FileSystem.DirectoryExists(PathOfDocLogsDir) = True Then DocDirForLogsExist = "Y" Else GoTo Done_With_4p1
                If My.Computer.FileSystem.DirectoryExists(PathOfDocTxtFilesDir) = True Then DocDirForTextFilesExist = "Y" Else GoTo Done_With_4p1
                If DocumentFolderExists = "Y" And
                        DocDirForFilesExist = "Y" And
                        DocDirForImagesExist = "Y" And
                        DocDirForLogsExist = "Y" And
                        DocDirForTextFilesExist = "Y" Then AllDocFoldersExist = "Y"

                If DocDirForFilesExist = "Y" Then
                    ' Same short-circuit for the three database files: the first one missing skips
                    ' the rest and the OthS read.
                    If File.Exists(FullNameOfDocDirUsVeDb) = True Then DocDirContainsUsVeDb = "Y" Else GoTo Done_With_4p1
                    If File.Exists(FullNameOfDocDirDxDb) = True Then DocDirContainsDxDb = "Y" Else GoTo Done_With_4p1
                    If File.Exists(FullNameOfDocDirOthS) = True Then DocDirContainsOthS = "Y" Else GoTo Done_With_4p1
                End If

                If DocumentFolderExists = "Y" And
                    DocDirForFilesExist = "Y" And
                    DocDirContainsOthS = "Y" Then
                    ' Only the first ProgramDefaultsTable row is read. An empty table leaves
                    ' FullNameOfCurrentLogOpen as "", which later keeps the tree from counting as
                    ' "all".
                    SqlString = "SELECT * FROM ProgramDefaultsTable "
                    CreateConnectionToDb(FullNameOfDocDirOthS, SqlString, "read", "N")
                    If FoundDbRecords = False Then
                        If DbDataReader.IsClosed = False Then DbDataReader.Close()
                        DbConnection.Close()
                        DbConnection.Dispose()
                    Else
                        DbDataReader.Read()
                        FullNameOfCurrentLogOpen = DbDataReader.Item("PathToLogDb").ToString.Trim
                        If DbDataReader.IsClosed = False Then DbDataReader.Close()
                        DbConnection.Close()
                        DbConnection.Dispose()
                        If File.Exists(FullNameOfCurrentLogOpen) = True Then Last4p1LogOpenedExists = "Y"
                    End If
                End If

' The program-folder callbook dates are read on every pass, whatever state the 4p1 tree is in. A
' marker record that is missing, not 10 characters long, or fails ValidDate jumps to
' NoRecordsFound and aborts the run.
Done_With_4p1:
                StrVal = "AA00US"
                ' TextVal is set before the queries so that any failure until it is cleared
                ' reports this message instead of the exception text.
                TextVal = "The (US), (Canadian), or (Dx) database in the (program-install) folder does not contain a valid creation date"
                SqlString = "SELECT * FROM CallBookTable " &
                        "WHERE Call = '" & StrVal & "' "
                CreateConnectionToDb(FullNameOfProgDirUsVeDb, SqlString, "read", "N")
                If FoundDbRecords = False Then GoTo NoRecordsFound
                ' When several marker rows match, each is validated and the last one read wins.
                Do While DbDataReader.Read
                    DbDate = DbDataReader.Item("DateLicensedYmd").ToString
                    If DbDate.Length <> 10 Then GoTo NoRecordsFound
                    If ValidDate(DbDate, "yyyy-mm-dd") = False Then GoTo NoRecordsFound
                    DateProgDirUsDbCreated = DbDate
                Loop
                If DbDataReader.IsClosed = False Then DbDataReader.Close()
                DbConnection.Close()
                DbConnection.Dispose()
                StrVal = "AA00VE"
                SqlString = "SELECT * FROM CallBookTable " &
                        "WHERE Call = '" & StrVal & "' "
                CreateConnectionToDb(FullNameOfProgDirUsVeDb, SqlString, "read", "N")
                If FoundDbRecords = False Then GoTo NoRecordsFound
                Do While DbDataReader.Read
                    DbDate = DbDataReader.Item("DateLicensedYmd").ToString
                    If DbDate.Length <> 10 Then GoTo NoRecordsFound
                    If ValidDate(DbDate, "yyyy-mm-dd") = False Then GoTo NoRecordsFound
                    DateProgDirVeDbCreated = DbDate
                Loop
                If DbDataReader.IsClosed = False Then DbDataReader.Close()
                DbConnection.Close()
                DbConnection.Dispose()

                ' The Dx callbook keeps its creation date in the DxCity column of the 00INFO
                ' record in ForeignCallsTable.
                StrVal = "00INFO"
                SqlString = "SELECT * FROM ForeignCallsTable " &
                        "WHERE DxCall = '" & StrVal & "' "
                CreateConnectionToDb(FullNameOfProgDirDxDb, SqlString, "read", "N")
                If FoundDbRecords = False Then GoTo NoRecordsFound
                Do While DbDataReader.Read
                    DbDate = DbDataReader.Item("DxCity").ToString
                    If DbDate.Length <> 10 Then GoTo NoRecordsFound
                    If ValidDate(DbDate, "yyyy-mm-dd") = False Then GoTo NoRecordsFound
                    DateProgDirDxDbCreated = DbDate
                Loop
                If DbDataReader.IsClosed = False Then DbDataReader.Close()
                DbConnection.Close()
                DbConnection.Dispose()
                ' Cleared so that later exceptions report their own text.
                TextVal = ""

                ' Documents-folder dates are read only when the root, Files and both callbooks
                ' exist. Otherwise they stay "", which keeps the tree from being classed "all".
                If DocumentFolderExists <> "Y" Or
                        DocDirForFilesExist <> "Y" Or
                        DocDirContainsUsVeDb <> "Y" Or
                        DocDirContainsDxDb <> "Y" Then
                Else
                    StrVal = "AA00US"
                    TextVal = "The (US), (Canadian), or (Dx) database in the (documents) folder does not contain a valid creation date"
                    SqlString = "SELECT * FROM CallBookTable " &
                            "WHERE Call = '" & StrVal & "' "
                    CreateConnectionToDb(FullNameOfDocDirUsVeDb, SqlString, "read", "N")
                    If FoundDbRecords = False Then GoTo NoRecordsFound
                    Do While DbDataReader.Read
                        DbDate = DbDataReader.Item("DateLicensedYmd").ToString
                        If DbDate.Length <> 10 Then GoTo NoRecordsFound
                        If ValidDate(DbDate, "yyyy-mm-dd") = False Then GoTo NoRecordsFound
                        DateDocDirUsDbCreated = DbDate
                    Loop
                    If DbDataReader.IsClosed = False Then DbDataReader.Close()
                    DbConnection.Close()
                    DbConnection.Dispose()
                    StrVal = "AA00VE"
                    SqlString = "SELECT * FROM CallBookTable " &
                            "WHERE Call = '" & StrVal & "' "
                    CreateConnectionToDb(FullNameOfDocDirUsVeDb, SqlString, "read", "N")
                    If FoundDbRecords = False Then GoTo NoRecordsFound
                    Do While DbDataReader.Read
                        DbDate = DbDataReader.Item("DateLicensedYmd").ToString
                        If DbDate.Length <> 10 Then GoTo NoRecordsFound
                        If ValidDate(DbDate, "yyyy-mm-dd") = False Then GoTo NoRecordsFound
                        DateDocDirVeDbCreated = DbDate
                    Loop
                    If DbDataReader.IsClosed = False Then DbDataReader.Close()
                    DbConnection.Close()
                    DbConnection.Dispose()

                    StrVal = "00INFO"
                    SqlString = "SELECT * FROM ForeignCallsTable " &
                            "WHERE DxCall = '" & StrVal & "' "
                    CreateConnectionToDb(FullNameOfDocDirDxDb, SqlString, "read", "N")
                    If FoundDbRecords = False Then GoTo NoRecordsFound
                    Do While DbDataReader.Read
                        DbDate = DbDataReader.Item("DxCity").ToString
                        If DbDate.Length <> 10 Then GoTo NoRecordsFound
                        If ValidDate(DbDate, "yyyy-mm-dd") = False Then GoTo NoRecordsFound
                        DateDocDirDxDbCreated = DbDate
                    Loop
                    If DbDataReader.IsClosed = False Then DbDataReader.Close()
                    DbConnection.Close()
                    DbConnection.Dispose()
                    TextVal = ""
                End If
                TextVal = ""

                ' "none" means no root folder, and "all" needs every folder, file, readable last
                ' log and all three dates. Anything in between is "some".
                If DocumentFolderExists = "N" Then
                    AmtOf4p1DocFileSystem = "none"
                ElseIf DocumentFolderExists = "Y" And DocDirForFilesExist = "Y" And DocDirForImagesExist = "Y" And
                    DocDirForLogsExist = "Y" And DocDirForTextFilesExist = "Y" And AllDocFoldersExist = "Y" And
                    DocDirContainsUsVeDb = "Y" And DocDirContainsDxDb = "Y" And DocDirContainsOthS = "Y" And
                    FullNameOfCurrentLogOpen <> "" And Last4p1LogOpenedExists = "Y" And
                    DateDocDirUsDbCreated <> "" And DateDocDirVeDbCreated <> "" And
                    DateDocDirDxDbCreated <> "" Then
                    AmtOf4p1DocFileSystem = "all"
                Else
                    AmtOf4p1DocFileSystem = "some"
                    ' A partial tree is kept, not deleted, by renaming it with a
                    ' "-yyyyMMdd-HHmmss" suffix taken from the current time. A fresh tree is then
                    ' created and Continue Do probes it again, with DispRestartMessage raised.
                    StrVal = PathOfDocDir & "-" & Format(Now, "yyyyMMdd-") & Format(Now, "HHmmss")
                    My.Computer.FileSystem.MoveDirectory(PathOfDocDir, StrVal)
                    DispRestartMessage = "Y"
                    CreateDocumentFolders()
                    Continue Do
                End If

                ' The 3p2 flags are reset here, after the 4p1 classification, so a pass that loops
                ' back never reuses them.
                DocumentsFolder3p2Exists = "N"
                DocDirFor3p2FilesExist = "N"
                DocDirFor3p2LogsExist = "N"
                All3p2DocFoldersExist = "N"
                DocDirFor3p2ContainsOthS = "N"
                FullNameOfLast3p2LogOpened = ""
                Last3p2LogOpenedExists = "N"

                ' Same short-circuit pattern as the 4p1 probe: the first missing folder or file
                ' jumps to Done_With_3p2.
                If My.Computer.FileSystem.DirectoryExists(PathOf3p2DocDir) = True Then DocumentsFolder3p2Exists = "Y" Else GoTo Done_With_3p2
                If My.Computer.FileSystem.DirectoryExists(PathOf3p2DocFilesDir) = True Then DocDirFor3p2FilesExist = "Y" Else GoTo Done_With_3p2
                If My.Computer.FileSystem.DirectoryExists(PathOf3p2DocLogsDir) = True Then DocDirFor3p2LogsExist = "Y" Else GoTo Done_With_3p2
                If DocumentsFolder3p2Exists = "Y" And
                    DocDirFor3p2FilesExist = "Y" And
                    DocDirFor3p2LogsExist = "Y" Then All3p2DocFoldersExist = "Y"

                If DocDirFor3p2FilesExist = "Y" Then
                    If File.Exists(FullNameOf3p2DocDirOthS) = True Then DocDirFor3p2ContainsOthS = "Y" Else GoTo Done_With_3p2
                End If

                If DocumentsFolder3p2Exists = "Y" And
                        DocDirFor3p2FilesExist = "Y" And
                        DocDirFor3p2ContainsOthS = "Y" Then
                    SqlString = "SELECT * FROM ProgramDefaultsTable "
                    CreateConnectionToDb(FullNameOf3p2DocDirOthS, SqlString, "read", "N")
                    If FoundDbRecords = False Then
                        If DbDataReader.IsClosed = False Then DbDataReader.Close()
                        DbConnection.Close()
                        DbConnection.Dispose()
                        GoTo Done_With_3p2
                    End If
                    DbDataReader.Read()
                    ' PathToLogDb in the 3p2 OthS names the last log that version had open.
                    FullNameOfLast3p2LogOpened = DbDataReader.Item("PathToLogDb").ToString.Trim
                    If DbDataReader.IsClosed = False Then DbDataReader.Close()
                    DbConnection.Close()
                    DbConnection.Dispose()
                    If File.Exists(FullNameOfLast3p2LogOpened) = True Then Last3p2LogOpenedExists = "Y" Else GoTo Done_With_3p2
                End If

                ' FindVerNumOfLogToOpen leaves its answer in LogsVerNo. Only logs reporting "3.2"
                ' or "4.1" count, and LogVerNum keeps that value for the copy-or-convert choice
                ' below.
                If Last3p2LogOpenedExists = "Y" Then
                    FindVerNumOfLogToOpen(FullNameOfLast3p2LogOpened)
                    LogVerNum = LogsVerNo
                    If LogVerNum <> "3.2" And LogVerNum <> "4.1" Then
                        FullNameOfLast3p2LogOpened = ""
                        Last3p2LogOpenedExists = "N"
                    End If
                End If
Done_With_3p2:
                ' Set to "Y" only when the whole 3p2 tree exists and its last log is present with
                ' an accepted version.
                A3p2ConvertableLogExists = "N"
                If DocumentsFolder3p2Exists = "Y" And
                    DocDirFor3p2FilesExist = "Y" And
                    DocDirFor3p2LogsExist = "Y" And
                    All3p2DocFoldersExist = "Y" And
                    DocDirFor3p2ContainsOthS = "Y" And
                    FullNameOfLast3p2LogOpened <> "" And Last3p2LogOpenedExists = "Y" Then
                    A3p2ConvertableLogExists = "Y"
                End If

' Decision table. "none" with no usable 3p2 log gives New-User, and "none" with one gives an
' upgrade. "all" with any newer program callbook reinstalls the callbooks, and "all" otherwise is
' a Rerun.
Check4p1Conversion:
                ' A first run with nothing to import just creates the empty 4p1 tree.
                If AmtOf4p1DocFileSystem = "none" Then
                    If A3p2ConvertableLogExists = "N" Then
                        DispRestartMessage = "N"
                        CreateDocumentFolders()
                        TypeOfRun = "New-User"
                        Exit Do
                    End If
                End If

                If AmtOf4p1DocFileSystem = "none" And A3p2ConvertableLogExists <> "N" Then
                    DispRestartMessage = "N"
                    CreateDocumentFolders()
                    ' The new log goes in the Logs folder as "MyLog-" plus the short name. For
                    ' example, "...\Logs\Log-Field Day" becomes "<PathOfDocLogsDir>\MyLog-Field
                    ' Day". A name with neither prefix gives a short form of "", so the target is
                    ' just "MyLog-".
                    ExtractLogNameFromFullName(FullNameOfLast3p2LogOpened, OpenLogLongName, OpenLogShortName)
                    FullNameOfNewLog = PathOfDocLogsDir & IO.Path.DirectorySeparatorChar & "MyLog-" & OpenLogShortName
                    ' CopyFile without overwrite fails when the target exists, so an existing
                    ' target is removed first, but only when the long name is "Log-My Log". Under
                    ' Option Compare Text this match ignores case.
                    If OpenLogLongName = "Log-My Log" And My.Computer.FileSystem.FileExists(FullNameOfNewLog) Then My.Computer.FileSystem.DeleteFile(FullNameOfNewLog)
                    ' A log that already reports 4.1 is copied unchanged and recorded as the
                    ' current log.
                    If LogVerNum = "4.1" Then
                        My.Computer.FileSystem.CopyFile(FullNameOfLast3p2LogOpened, FullNameOfNewLog)
                        FullNameOfLog = FullNameOfNewLog
                        UpdateTheProgramDefaultsTable("FullNameOfLog")
                        TypeOfRun = "Upgrade-From-Old-Program"
                        Exit Do
                    End If
                    ' A 3.2 log is converted into a copy of the skeleton log, and
                    ' Convert3p2LogTo4p1Log reports success through OkYn = "yes".
                    My.Computer.FileSystem.CopyFile(FullNameOfProgDirSkelLog, FullNameOfNewLog)
                    WhatCalledConvert3p2To4p1 = "Loading"
                    ModConv.Convert3p2LogTo4p1Log(FullNameOfLast3p2LogOpened, FullNameOfNewLog)
                    If OkYn = "yes" Then
                        FullNameOfLog = FullNameOfNewLog
                        UpdateTheProgramDefaultsTable("FullNameOfLog")
                        TypeOfRun = "Upgrade-From-Old-Program"
                        Exit Do
                    End If
                    ' When conversion fails, the half-built tree is deleted and the 3p2 log is
                    ' marked unusable. The jump back then lands in the "none" branch, which
                    ' rebuilds an empty tree and ends as New-User.
                    My.Computer.FileSystem.DeleteDirectory(PathOfDocDir, FileIO.DeleteDirectoryOption.DeleteAllContents)
                    A3p2ConvertableLogExists = "N"
                    GoTo Check4p1Conversion
                End If

                If AmtOf4p1DocFileSystem = "all" Then
                    ' Each date is a validated 10-character yyyy-mm-dd string, so comparing the
                    ' strings orders them by date. A program-folder callbook newer than its
                    ' documents copy triggers reinstallation.
                    If DateProgDirUsDbCreated > DateDocDirUsDbCreated Or
                            DateProgDirVeDbCreated > DateDocDirVeDbCreated Or
                            DateProgDirDxDbCreated > DateDocDirDxDbCreated Then
                        ' The notice is painted red and centred, and Refresh forces it on screen
                        ' before the long update blocks the UI thread. The colour and alignment
                        ' are then restored.
                        FormMm.TbNotes.Text = "Installing callbooks .. please wait."
                        FormMm.TbNotes.ForeColor = Color.Red
                        FormMm.TbNotes.TextAlign = HorizontalAlignment.Center
                        FormMm.TbNotes.Refresh()
                        UpdateTheUsOrDxCallbooks()
                        FormMm.TbNotes.Text = ""
                        FormMm.TbNotes.ForeColor = FormMm.ListView1.ForeColor
                        FormMm.TbNotes.TextAlign = HorizontalAlignment.Left
                        FormMm.TbNotes.Refresh()
                        TypeOfRun = "New-4p1-Data"
                        Exit Do
                    End If
                End If

                ' This is the exact complement of the test above, so an "all" tree always leaves
                ' the loop through one of these two branches.
                If AmtOf4p1DocFileSystem = "all" Then
                    If DateProgDirUsDbCreated <= DateDocDirUsDbCreated And
                            DateProgDirVeDbCreated <= DateDocDirVeDbCreated And
                            DateProgDirDxDbCreated <= DateDocDirDxDbCreated Then
                        TypeOfRun = "Rerun"
                        Exit Do
                    End If
                End If
                StrVal = PathOfDocDir & "-" & Format(Now, "yyyyMMdd-") & Format(Now, "HHmmss")
                My.Computer.FileSystem.MoveDirectory(PathOfDocDir, StrVal)
                DispRestartMessage = "Y"
                CreateDocumentFolders()
            Loop

            ' This runs for every TypeOfRun, so the tree the loop leaves in place must hold all
            ' three marker records, or the run aborts with the documents-folder message. These are
            ' the dates kept in the ...CbCreated fields.
            StrVal = "AA00US"
            TextVal = "The (US), (Canadian), or (Dx) database in the (documents) folder does not contain a valid creation date"
            SqlString = "SELECT * FROM CallBookTable " &
                    "WHERE Call = '" & StrVal & "' "
            CreateConnectionToDb(FullNameOfDocDirUsVeDb, SqlString, "read", "N")
            If FoundDbRecords = False Then GoTo NoRecordsFound
            Do While DbDataReader.Read
                DbDate = DbDataReader.Item("DateLicensedYmd").ToString
                If DbDate.Length <> 10 Then GoTo NoRecordsFound
                If ValidDate(DbDate, "yyyy-mm-dd") = False Then GoTo NoRecordsFound
                DateUsCbCreated = DbDate
            Loop
            If DbDataReader.IsClosed = False Then DbDataReader.Close()
            DbConnection.Close()
            DbConnection.Dispose()
            StrVal = "AA00VE"
            SqlString = "SELECT * FROM CallBookTable " &
                    "WHERE Call = '" & StrVal & "' "
            CreateConnectionToDb(FullNameOfDocDirUsVeDb, SqlString, "read", "N")
            If FoundDbRecords = False Then GoTo NoRecordsFound
            Do While DbDataReader.Read
                DbDate = DbDataReader.Item("DateLicensedYmd").ToString
                If DbDate.Length <> 10 Then GoTo NoRecordsFound
                If ValidDate(DbDate, "yyyy-mm-dd") = False Then GoTo NoRecordsFound
                DateVeCbCreated = DbDate
            Loop
            If DbDataReader.IsClosed = False Then DbDataReader.Close()
            DbConnection.Close()
            DbConnection.Dispose()

            StrVal = "00INFO"
            SqlString = "SELECT * FROM ForeignCallsTable " &
                    "WHERE DxCall = '" & StrVal & "' "
            CreateConnectionToDb(FullNameOfDocDirDxDb, SqlString, "read", "N")
            If FoundDbRecords = False Then GoTo NoRecordsFound
            Do While DbDataReader.Read
                DbDate = DbDataReader.Item("DxCity").ToString
                If DbDate.Length <> 10 Then GoTo NoRecordsFound
                If ValidDate(DbDate, "yyyy-mm-dd") = False Then GoTo NoRecordsFound
                DateDxCbCreated = DbDate
            Loop
            If DbDataReader.IsClosed = False Then DbDataReader.Close()
            DbConnection.Close()
            DbConnection.Dispose()

            TextVal = ""
            ' Skips the NoRecordsFound throw on success.
            Exit Try

' Reached only by GoTo. The empty message lets the Catch block show the TextVal text instead.
NoRecordsFound:
            Throw New System.Exception("")
        Catch ex As Exception
            StrVal = ex.Message.ToString
            ' A non-empty TextVal names which folder's callbooks failed and replaces the raw
            ' exception text.
            If TextVal <> "" Then StrVal = TextVal
            MessageBoxText = "ModSubs  ..  Determine-Type-Of-Run" & vbCrLf & vbCrLf &
                    StrVal
            Call CommonErrorAbortRoutine()
            Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' The options are copied into shared fields rather than passed to FormMesB. MessageBoxResponse
    ''' is cleared before the modal show so that an answer left from an earlier dialog is not read
    ''' as this one's.
    ''' </summary>
    Sub DispWarningOrNoteDialogBox(MesBoxSize As String, MesBoxScrollBarYn As String, WorE As String,
                                       TitleBar As String, YesButton As Boolean, NoButton As Boolean,
                                       CancelButtonText As String)
        Dim MessageBoxForm As FormMesB, TextVal, TitleBarText As String
        Try
            MessageBoxForm = New FormMesB
            MessageBoxSize = MesBoxSize
            MessageBoxScrollBarYn = MesBoxScrollBarYn
            ' Only the type argument is trimmed; size, scroll-bar and button text go through as
            ' given.
            MessageBoxNoteWarnOrErr = WorE.Trim
            DispYesButtonInMesBox = YesButton
            DispNoButtonInMesBox = NoButton
            MessageBoxCancelButtonText = CancelButtonText
            TitleBarText = TitleBar
            MessageBoxResponse = ""
            ' ShowDialog blocks until the form closes. A form shown modally is not disposed when
            ' it closes, so Dispose releases it here.
            MessageBoxForm.ShowDialog()
            MessageBoxForm.Close()
            MessageBoxForm.Dispose()
        Catch ex As Exception
            TextVal = ex.Message.ToString
            MessageBoxText = "ModSubs  ..  Disp-Warning-Or-Note-DialogBox" & vbCrLf & vbCrLf & TextVal
            Call CommonErrorAbortRoutine()
            Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' The long form is the file name after the last path separator. The short form removes a leading
    ''' "Log-" or "MyLog-", matched case-insensitively. Without either prefix the short form stays
    ''' "". For example, "C:\Logs\Log-Field Day" gives "Log-Field Day" and "Field Day".
    ''' </summary>
    Sub ExtractLogNameFromFullName(FullNameOfLog As String, ByRef LogNameLongForm As String, ByRef LogNameShortForm As String)
        Dim Ptr As Integer = -1
        Dim LogLongForm As String
        Try
            LogNameLongForm = ""
            LogNameShortForm = ""
            ' Inputs that are too short, have no separator past the drive, or have fewer than five
            ' characters after the last separator return both forms as "".
            If FullNameOfLog.Length < 7 Then Exit Try
            ' With no separator, LastIndexOf returns -1, which the next test rejects.
            Ptr = FullNameOfLog.LastIndexOf(IO.Path.DirectorySeparatorChar)
            If Ptr < 2 Then Exit Try
            ' Characters after the separator number Length - 1 - Ptr, so this keeps at least five.
            ' For example, "C:\Logs\Log-X" has length 13 and Ptr 7, which passes with long form
            ' "Log-X".
            If Ptr > FullNameOfLog.Length - 6 Then Exit Try

            LogNameLongForm = FullNameOfLog.Substring(Ptr + 1)
            ' The prefix tests use an upper-cased, trimmed copy, but the substring is cut from the
            ' untouched long form, so the short form keeps its original case.
            LogLongForm = LogNameLongForm.ToUpper.Trim
            ' A name starting "MYLOG-" never starts "LOG-", so at most one of these assignments
            ' happens. For example, "MyLog-Contest" gives "Contest".
            If LogLongForm.StartsWith("LOG-") Then LogNameShortForm = LogNameLongForm.Substring(4)
            If LogLongForm.StartsWith("MYLOG-") Then LogNameShortForm = LogNameLongForm.Substring(6)
        Catch ex As Exception
            MessageBoxText = "ModSubs  ..  Extract-Log-Name-From-Full-Name" & vbCrLf & vbCrLf & ex.Message.ToString
            Call CommonErrorAbortRoutine()
            Exit Sub
        End Try
    End Sub

End Module
