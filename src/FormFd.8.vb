' Two reports are written as plain text files into the folder chosen in FolderBrowserDialog1, both
' from a full read of HamLogTable. The dupe sheet uses only rows without a GOTA operator. It
' groups their calls by band and mode into "~"-joined strings, then sorts each group and prints it
' as a titled block with per-mode totals. The GOTA list uses only rows that have a GOTA operator
' and tallies cw, digital and phone counts per operator name in parallel arrays. Both routines
' need CreateConnectionToDb to prepare FoundDbRecords, DbDataReader and DbConnection first, and
' both release them before opening the output file; Option Compare Text makes every = test on
' band, mode and flag values case-insensitive.
Option Compare Text

Imports System.IO
Imports System.Math
Partial Public Class FormFd
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Works in two passes. The read loop appends "~" plus HisCall to one of the band-and-mode
    ''' strings and bumps the matching mode total. The write loop then turns each non-blank string
    ''' into a sorted, titled section of DupeSheet.txt. Any exception from the database, the file or
    ''' the formatting lands in the Catch at the end.
    ''' </summary>
    Private Sub PrintDupeSheet()
        'create a dupe sheet using the log-data in hamlogtable
        'print in same mode as KP3
        Try
            ' The write loop picks a title with ValueA - 1, so these 36 entries must stay in the
            ' same order as the 36 If lines that choose NewLine. For example, ValueA = 10 writes
            ' "20 m ------ cw" above the CallStringFinal20Mcw calls. Entries 34 to 36 head the
            ' CallStringFinalOtherM strings, which only satellite contacts fill.
            Dim ArrayDupeTitle() As String = {"160 m ----- cw", "160 m ----- digital", "160 m ----- phone", "80 m ------ cw", "80 m ------ digital", "80 m ------ phone", "40 m ------ cw", "40 m ------ digital", "40 m ------ phone", "20 m ------ cw", "20 m ------ digital", "20 m ------ phone", "15 m ------ cw", "15 m ------ digital", "15 m ------ phone", "10 m ------ cw", "10 m ------ digital", "10 m ------ phone", "6 m ------- cw", "6 m ------- digital", "6 m ------- phone", "2 m ------- cw", "2 m ------- digital", "2 m ------- phone", "222 m ----- cw", "222 m ----- digital", "222 m ----- phone", "432 m ----- cw", "432 m ----- digital", "432 m ----- phone", "other ----- cw", "other ----- digital", "other ----- phone", "sat ------- cw", "sat ------- digital", "sat ------- phone"}
            Dim ArrayDupeCallssortedMode() As String
            Dim ArrayDupeCallsallMode(15) As String
            Dim ArrayDupeBlockA(15) As String
            Dim ArrayDupeBlockB(15) As String
            Dim ArrayDupeBlockC(15) As String
            Dim Buffer As String = ""
            Dim Buffer01 As String = ""   'block of dupes (16)
            Dim Buffer02 As String = ""   'block of dupes (16)
            Dim Buffer03 As String = ""   'block of dupes (16)
            Dim Buffer04 As String = ""   'block of dupes (16)
            Dim Buffer05 As String = ""   'block of dupes (16)
            Dim Buffer06 As String = ""   'block of dupes (16)
            Dim Buffer07 As String = ""   'block of dupes (16)
            Dim Buffer08 As String = ""   'block of dupes (16)
            Dim Buffer09 As String = ""   'block of dupes (16)
            Dim Buffer10 As String = ""   'block of dupes (16)
            Dim Buffer11 As String = ""   'block of dupes (16)
            Dim Buffer12 As String = ""   'block of dupes (16)
            Dim Buffer13 As String = ""   'block of dupes (16)
            Dim Buffer14 As String = ""   'block of dupes (16)
            Dim Buffer15 As String = ""   'block of dupes (16)
            Dim Buffer16 As String = ""   'block of dupes (16)
            Dim Buffer17 As String = ""   'block of dupes (16)
            Dim Buffer18 As String = ""   'block of dupes (16)
            Dim Buffer19 As String = ""   'block of dupes (16)
            Dim Buffer20 As String = ""   'block of dupes (16)
            Dim Buffer21 As String = ""   'block of dupes (16)
            Dim Buffer22 As String = ""   'block of dupes (16)
            Dim Buffer23 As String = ""   'block of dupes (16)
            Dim Buffer24 As String = ""   'block of dupes (16)
            Dim Buffer25 As String = ""   'block of dupes (16)
            Dim Buffer26 As String = ""   'block of dupes (16)
            Dim Buffer27 As String = ""   'block of dupes (16)
            Dim Buffer28 As String = ""   'block of dupes (16)
            Dim Buffer29 As String = ""   'block of dupes (16)
            Dim Buffer30 As String = ""   'block of dupes (16)
            Dim Buffer31 As String = ""   'block of dupes (16)
            Dim Buffer32 As String = ""   'block of dupes (16)
            Dim Buffer33 As String = ""   'block of dupes (16)
            Dim Buffer34 As String = ""   'block of dupes (16)
            Dim Buffer35 As String = ""   'block of dupes (16)
            Dim Buffer36 As String = ""   'block of dupes (16)
            Dim BufferCount As Integer = 0
            Dim BufferChunkSize As Integer = 0 'changed from 10 to 16 as of 20200509
            Dim Index2 As Integer
            Dim ValueA As Integer
            Dim ValueB As Integer
            Dim ValueC As Integer
            Dim FieldNumber As Integer = 0
            Dim MyPath As String
            Dim MyFile As String
            Dim FileStream01 As StreamWriter
            Dim Call1 As String = ""
            Dim GotaLogOp As String = ""
            Dim Band As String
            Dim SpaceCharacter As String
            Dim Mode As String = ""
            Dim TotalLine As String = ""
            Dim OldLogOp As String = ""
            Dim SpaceLeft As Integer
            Dim FieldEntry As String = ""
            Dim Column As Integer
            Dim RowCount As Integer
            Dim SatContact As String = ""
            Dim FieldEntryDate As String
            Dim NewLine As String
            Dim NewLineLength As Integer
            ' Each CallStringFinal string grows as "~CALL1~CALL2~..." with a leading "~". The
            ' write loop requires that leading "~" and strips it before splitting.
            Dim CallCountFinal160Mcw As Integer = 0
            Dim CallStringFinal160Mcw As String = ""
            Dim CallCountFinal160Mdigital As Integer = 0
            Dim CallStringFinal160Mdigital As String = ""
            Dim CallCountFinal160Mphone As Integer = 0
            Dim CallStringFinal160Mphone As String = ""
            Dim CallCountFinal80Mcw As Integer = 0
            Dim CallStringFinal80Mcw As String = ""
            Dim CallCountFinal80Mdigital As Integer = 0
            Dim CallStringFinal80Mdigital As String = ""
            Dim CallCountFinal80Mphone As Integer = 0
            Dim CallStringFinal80Mphone As String = ""
            Dim CallCountFinal40Mcw As Integer = 0
            Dim CallStringFinal40Mcw As String = ""
            Dim CallCountFinal40Mdigital As Integer = 0
            Dim CallStringFinal40Mdigital As String = ""
            Dim CallCountFinal40Mphone As Integer = 0
            Dim CallStringFinal40Mphone As String = ""
            Dim CallCountFinal20Mcw As Integer = 0
            Dim CallStringFinal20Mcw As String = ""
            Dim CallCountFinal20Mdigital As Integer = 0
            Dim CallStringFinal20Mdigital As String = ""
            Dim CallCountFinal20Mphone As Integer = 0
            Dim CallStringFinal20Mphone As String = ""
            Dim CallCountFinal15Mcw As Integer = 0
            Dim CallStringFinal15Mcw As String = ""
            Dim CallCountFinal15Mdigital As Integer = 0
            Dim CallStringFinal15Mdigital As String = ""
            Dim CallCountFinal15Mphone As Integer = 0
            Dim CallStringFinal15Mphone As String = ""
            Dim CallCountFinal10Mcw As Integer = 0
            Dim CallStringFinal10Mcw As String = ""
            Dim CallCountFinal10Mdigital As Integer = 0
            Dim CallStringFinal10Mdigital As String = ""
            Dim CallCountFinal10Mphone As Integer = 0
            Dim CallStringFinal10Mphone As String = ""
            Dim CallCountFinal6Mcw As Integer = 0
            Dim CallStringFinal6Mcw As String = ""
            Dim CallCountFinal6Mdigital As Integer = 0
            Dim CallStringFinal6Mdigital As String = ""
            Dim CallCountFinal6Mphone As Integer = 0
            Dim CallStringFinal6Mphone As String = ""
            Dim CallCountFinal2Mcw As Integer = 0
            Dim CallStringFinal2Mcw As String = ""
            Dim CallCountFinal2Mdigital As Integer = 0
            Dim CallStringFinal2Mdigital As String = ""
            Dim CallCountFinal2Mphone As Integer = 0
            Dim CallStringFinal2Mphone As String = ""
            Dim CallCountFinal1_25Mcw As Integer = 0
            Dim CallStringFinal1_25Mcw As String = ""
            Dim CallCountFinal1_25Mdigital As Integer = 0
            Dim CallStringFinal1_25Mdigital As String = ""
            Dim CallCountFinal1_25Mphone As Integer = 0
            Dim CallStringFinal1_25Mphone As String = ""
            Dim CallCountFinal70cmCw As Integer = 0
            Dim CallStringFinal70cmCw As String = ""
            Dim CallCountFinal70cmDigital As Integer = 0
            Dim CallStringFinal70cmDigital As String = ""
            Dim CallCountFinal70cmPhone As Integer = 0
            Dim CallStringFinal70cmPhone As String = ""
            Dim CallCountFinal33cmCw As Integer = 0
            Dim CallStringFinal33cmCw As String = ""
            Dim CallCountFinal33cmDigital As Integer = 0
            Dim CallStringFinal33cmDigital As String = ""
            Dim CallCountFinal33cmPhone As Integer = 0
            Dim CallStringFinal33cmPhone As String = ""
            Dim CallCountFinal23cmCw As Integer = 0
            Dim CallStringFinal23cmCw As String = ""
            Dim CallCountFinal23cmDigital As Integer = 0
            Dim CallStringFinal23cmDigital As String = ""
            Dim CallCountFinal23cmPhone As Integer = 0
            Dim CallStringFinal23cmPhone As String = ""
            Dim CallCountFinal10GHzCw As Integer = 0
            Dim CallStringFinal10GHzCw As String = ""
            Dim CallCountFinal10GHzDigital As Integer = 0
            Dim CallStringFinal10GHzDigital As String = ""
            Dim CallCountFinal10GHzPhone As Integer = 0
            Dim CallStringFinal10GHzPhone As String = ""
            Dim CallCountFinalOtherMcw As Integer = 0
            Dim CallStringFinalOtherMcw As String = ""
            Dim CallCountFinalOtherMdigital As Integer = 0
            Dim CallStringFinalOtherMdigital As String = ""
            Dim CallCountFinalOtherMphone As Integer = 0
            Dim CallStringFinalOtherMphone As String = ""
            ' These mode totals rise once per appended call, in the read loop. That includes calls
            ' in sections the write loop later declines to print, so the final totals can exceed
            ' the sum of the printed section totals.
            Dim TotalQsos As Integer = 0
            Dim TotalQsosCw As Integer = 0
            Dim TotalQsosDigital As Integer = 0
            Dim TotalQsosPhone As Integer = 0

            ValueA = 0  '160m count
            ValueB = 0  '80m count
            ValueC = 0  '40m count
            SqlString = "SELECT * FROM HamLogTable"   'order in file already
            ' The code after this call expects it to have set FoundDbRecords and opened
            ' DbDataReader on DbConnection.
            CreateConnectionToDb(FullNameOfCurrentLogOpen, SqlString, "read", "N")
            ' With no records the read loop is skipped and control goes straight to closing. The
            ' file is still written afterward, so an empty log gives a sheet with only its header
            ' lines and zero totals.
            If (FoundDbRecords = False) Then
                GoTo SkipToCloseDb
            End If
            ' The labels SkipToNextRow, just before End While, act as a continue: a jump there
            ' moves on to the next Read.
            While (DbDataReader.Read())
                'make sure this is not a gotaop
                GotaLogOp = DbDataReader("FdGotaOp").ToString.Trim  'gotaop
                ' Any non-blank FdGotaOp marks a GOTA row, which is counted only by
                ' PrintGotaOpList. No GOTA QSO reaches this sheet or its totals.
                If (GotaLogOp.Trim <> "") Then
                    GoTo SkipToNextRow
                End If
                SatContact = DbDataReader("FdSat").ToString.Trim 'satellite-contact?
                ' Turning "N" into "" leaves "Y" as the only satellite marker that the band blocks
                ' and Skip01 test for. Under Option Compare Text, "n" and "y" match too.
                If (SatContact = "N") Then

                    SatContact = ""
                End If
                Band = DbDataReader("FdBand").ToString.Trim  'band 222m
                ' A row with a blank band or mode is dropped before any counting, so it appears
                ' nowhere in the sheet.
                If (Band = "") Then
                    GoTo SkipToNextRow   'just in case
                End If
                Mode = DbDataReader("FdMode").ToString.Trim
                If (Mode = "") Then
                    GoTo SkipToNextRow   'just in case
                End If
                ' HisCall is not checked for blank. A blank call still appends a lone "~", which
                ' later splits into an empty entry that sorts to the top of its section and counts
                ' toward its total.
                Call1 = DbDataReader("HisCall").ToString.Trim

                ' Every band block follows this pattern. A satellite contact jumps to Skip01 so it
                ' lands in the satellite strings, not the band's. Otherwise the call is appended
                ' to the string for its mode and that mode's total goes up by one, and the block
                ' ends with GoTo SkipToNextRow. Example: band "40 m", mode "CW", call "CALL1", not
                ' satellite, adds "~CALL1" to CallStringFinal40Mcw and 1 to TotalQsosCw, since
                ' Option Compare Text lets "CW" equal "cw". A mode other than cw, digital or phone
                ' adds nothing.
                If (Band = "160 m") Then
                    If (SatContact = "Y") Then
                        GoTo Skip01
                    End If
                    If (Mode = "cw") Then
                        CallStringFinal160Mcw = CallStringFinal160Mcw & "~" & Call1
                        TotalQsosCw = TotalQsosCw + 1
                    End If
                    If (Mode = "digital") Then
                        CallStringFinal160Mdigital = CallStringFinal160Mdigital & "~" & Call1
                        TotalQsosDigital = TotalQsosDigital + 1
                    End If
                    If (Mode = "phone") Then
                        CallStringFinal160Mphone = CallStringFinal160Mphone & "~" & Call1
                        TotalQsosPhone = TotalQsosPhone + 1
                    End If
                    GoTo SkipToNextRow
                End If
                If (Band = "80 m") Then
                    If (SatContact = "Y") Then
                        GoTo Skip01
                    End If
                    If (Mode = "cw") Then
                        CallStringFinal80Mcw = CallStringFinal80Mcw & "~" & Call1
                        TotalQsosCw = TotalQsosCw + 1
                    End If
                    If (Mode = "digital") Then
                        CallStringFinal80Mdigital = CallStringFinal80Mdigital & "~" & Call1
                        TotalQsosDigital = TotalQsosDigital + 1
                    End If
                    If (Mode = "phone") Then
                        CallStringFinal80Mphone = CallStringFinal80Mphone & "~" & Call1
                        TotalQsosPhone = TotalQsosPhone + 1
                    End If
                    GoTo SkipToNextRow
                End If
                If (Band = "40 m") Then
                    If (SatContact = "Y") Then
                        GoTo Skip01
                    End If
                    If (Mode = "cw") Then
                        CallStringFinal40Mcw = CallStringFinal40Mcw & "~" & Call1
                        TotalQsosCw = TotalQsosCw + 1
                    End If
                    If (Mode = "digital") Then
                        CallStringFinal40Mdigital = CallStringFinal40Mdigital & "~" & Call1
                        TotalQsosDigital = TotalQsosDigital + 1
                    End If
                    If (Mode = "phone") Then
                        CallStringFinal40Mphone = CallStringFinal40Mphone & "~" & Call1
                        TotalQsosPhone = TotalQsosPhone + 1
                    End If
                    GoTo SkipToNextRow
                End If
                If (Band = "20 m") Then
                    If (SatContact = "Y") Then
                        GoTo Skip01
                    End If
                    If (Mode = "cw") Then
                        CallStringFinal20Mcw = CallStringFinal20Mcw & "~" & Call1
                        TotalQsosCw = TotalQsosCw + 1
                    End If
                    If (Mode = "digital") Then
                        CallStringFinal20Mdigital = CallStringFinal20Mdigital & "~" & Call1
                        TotalQsosDigital = TotalQsosDigital + 1
                    End If
                    If (Mode = "phone") Then
                        CallStringFinal20Mphone = CallStringFinal20Mphone & "~" & Call1
                        TotalQsosPhone = TotalQsosPhone + 1
                    End If
                    GoTo SkipToNextRow
                End If
                If (Band = "15 m") Then
                    If (SatContact = "Y") Then
                        GoTo Skip01
                    End If
                    If (Mode = "cw") Then
                        CallStringFinal15Mcw = CallStringFinal15Mcw & "~" & Call1
                        TotalQsosCw = TotalQsosCw + 1
                    End If
                    If (Mode = "digital") Then
                        CallStringFinal15Mdigital = CallStringFinal15Mdigital & "~" & Call1
                        TotalQsosDigital = TotalQsosDigital + 1
                    End If
                    If (Mode = "phone") Then
                        CallStringFinal15Mphone = CallStringFinal15Mphone & "~" & Call1
                        TotalQsosPhone = TotalQsosPhone + 1
                    End If
                    GoTo SkipToNextRow
                End If
                If (Band = "10 m") Then
                    If (SatContact = "Y") Then
                        GoTo Skip01
                    End If
                    If (Mode = "cw") Then
                        CallStringFinal10Mcw = CallStringFinal10Mcw & "~" & Call1
                        TotalQsosCw = TotalQsosCw + 1
                    End If
                    If (Mode = "digital") Then
                        CallStringFinal10Mdigital = CallStringFinal10Mdigital & "~" & Call1
                        TotalQsosDigital = TotalQsosDigital + 1
                    End If
                    If (Mode = "phone") Then
                        CallStringFinal10Mphone = CallStringFinal10Mphone & "~" & Call1
                        TotalQsosPhone = TotalQsosPhone + 1
                    End If
                    GoTo SkipToNextRow
                End If
                If (Band = "6 m") Then
                    If (SatContact = "Y") Then
                        GoTo Skip01
                    End If
                    If (Mode = "cw") Then
                        CallStringFinal6Mcw = CallStringFinal6Mcw & "~" & Call1
                        TotalQsosCw = TotalQsosCw + 1
                    End If
                    If (Mode = "digital") Then
                        CallStringFinal6Mdigital = CallStringFinal6Mdigital & "~" & Call1
                        TotalQsosDigital = TotalQsosDigital + 1
                    End If
                    If (Mode = "phone") Then
                        CallStringFinal6Mphone = CallStringFinal6Mphone & "~" & Call1
                        TotalQsosPhone = TotalQsosPhone + 1
                    End If
                    GoTo SkipToNextRow
                End If
                If (Band = "2 m") Then
                    If (SatContact = "Y") Then
                        GoTo Skip01
                    End If
                    If (Mode = "cw") Then
                        CallStringFinal2Mcw = CallStringFinal2Mcw & "~" & Call1
                        TotalQsosCw = TotalQsosCw + 1
                    End If
                    If (Mode = "digital") Then
                        CallStringFinal2Mdigital = CallStringFinal2Mdigital & "~" & Call1
                        TotalQsosDigital = TotalQsosDigital + 1
                    End If
                    If (Mode = "phone") Then
                        CallStringFinal2Mphone = CallStringFinal2Mphone & "~" & Call1
                        TotalQsosPhone = TotalQsosPhone + 1
                    End If
                    GoTo SkipToNextRow
                End If
                ' Calls on "1.25 m" fill the CallStringFinal1_25M strings, which are printed under
                ' titles 25 to 27 of ArrayDupeTitle.
                If (Band = "1.25 m") Then
                    If (SatContact = "Y") Then
                        GoTo Skip01
                    End If
                    If (Mode = "cw") Then
                        CallStringFinal1_25Mcw = CallStringFinal1_25Mcw & "~" & Call1
                        TotalQsosCw = TotalQsosCw + 1
                    End If
                    If (Mode = "digital") Then
                        CallStringFinal1_25Mdigital = CallStringFinal1_25Mdigital & "~" & Call1
                        TotalQsosDigital = TotalQsosDigital + 1
                    End If
                    If (Mode = "phone") Then
                        CallStringFinal1_25Mphone = CallStringFinal1_25Mphone & "~" & Call1
                        TotalQsosPhone = TotalQsosPhone + 1
                    End If
                    GoTo SkipToNextRow
                End If
                ' Calls on "70 cm" fill the CallStringFinal70cm strings, which are printed under
                ' titles 28 to 30 of ArrayDupeTitle.
                If (Band = "70 cm") Then
                    If (SatContact = "Y") Then
                        GoTo Skip01
                    End If
                    If (Mode = "cw") Then
                        CallStringFinal70cmCw = CallStringFinal70cmCw & "~" & Call1
                        TotalQsosCw = TotalQsosCw + 1
                    End If
                    If (Mode = "digital") Then
                        CallStringFinal70cmDigital = CallStringFinal70cmDigital & "~" & Call1
                        TotalQsosDigital = TotalQsosDigital + 1
                    End If
                    If (Mode = "phone") Then
                        CallStringFinal70cmPhone = CallStringFinal70cmPhone & "~" & Call1
                        TotalQsosPhone = TotalQsosPhone + 1
                    End If
                    GoTo SkipToNextRow
                End If
                ' Calls on "33 cm" fill the CallStringFinal33cm strings, which are printed under
                ' titles 31 to 33 of ArrayDupeTitle.
                If (Band = "33 cm") Then
                    If (SatContact = "Y") Then
                        GoTo Skip01
                    End If
                    If (Mode = "cw") Then
                        CallStringFinal33cmCw = CallStringFinal33cmCw & "~" & Call1
                        TotalQsosCw = TotalQsosCw + 1
                    End If
                    If (Mode = "digital") Then
                        CallStringFinal33cmDigital = CallStringFinal33cmDigital & "~" & Call1
                        TotalQsosDigital = TotalQsosDigital + 1
                    End If
                    If (Mode = "phone") Then
                        CallStringFinal33cmPhone = CallStringFinal33cmPhone & "~" & Call1
                        TotalQsosPhone = TotalQsosPhone + 1
                    End If
                    GoTo SkipToNextRow
                End If
                If (Band = "23 cm") Then
                    If (SatContact = "Y") Then
                        GoTo Skip01
                    End If
                    If (Mode = "cw") Then
                        CallStringFinal33cmCw = CallStringFinal33cmCw & "~" & Call1
                        TotalQsosCw = TotalQsosCw + 1
                    End If
                    If (Mode = "digital") Then
                        CallStringFinal33cmDigital = CallStringFinal33cmDigital & "~" & Call1
                        TotalQsosDigital = TotalQsosDigital + 1
                    End If
                    If (Mode = "phone") Then
                        CallStringFinal33cmPhone = CallStringFinal33cmPhone & "~" & Call1
                        TotalQsosPhone = TotalQsosPhone + 1
                    End If
                    GoTo SkipToNextRow
                End If
' Control reaches here in two ways: by the satellite jumps above, or by falling through when the
' band matched none of the blocks. Only rows with SatContact "Y" are recorded, whatever their
' band. A non-satellite row on any other band value is dropped without being counted.
Skip01:
                '===============================
                If (SatContact = "Y") Then
                    If (Mode = "cw") Then
                        CallStringFinalOtherMcw = CallStringFinalOtherMcw & "~" & Call1
                        TotalQsosCw = TotalQsosCw + 1
                    End If
                    If (Mode = "digital") Then
                        CallStringFinalOtherMdigital = CallStringFinalOtherMdigital & "~" & Call1
                        TotalQsosDigital = TotalQsosDigital + 1
                    End If
                    If (Mode = "phone") Then
                        CallStringFinalOtherMphone = CallStringFinalOtherMphone & "~" & Call1
                        TotalQsosPhone = TotalQsosPhone + 1
                    End If
                End If
SkipToNextRow:
            End While
SkipToCloseDb:
            ' Both the no-records jump and the normal end of the loop arrive here. The reader and
            ' the connection are released before the output file is opened, so the read pass and
            ' the write pass never overlap.
            If (DbDataReader.IsClosed = False) Then
                DbDataReader.Close()
            End If
            DbConnection.Close()
            DbConnection.Dispose()
            '===================================
            'have 36 strings  --- make the save file
            '============================================
            'dupesheet text file
            MyPath = FolderBrowserDialog1.SelectedPath
            ' The file goes into the folder picked in FolderBrowserDialog1. Any existing
            ' DupeSheet.txt there is deleted first, so each run replaces the previous sheet.
            MyFile = MyPath & IO.Path.DirectorySeparatorChar & "DupeSheet.txt"
            If (System.IO.File.Exists(MyFile) = True) Then
                My.Computer.FileSystem.DeleteFile(MyFile)
            End If
            FileStream01 = New System.IO.StreamWriter(MyFile)
            ' "hh" is the 12-hour clock and no AM/PM marker is included, so morning and evening
            ' times print alike. The "@" is not a format specifier and is copied as it stands.
            TotalLine = Format(Now, "MMMM dd, yyyy @ hh:mm")
            ' From here on MyPath only buffers output lines; the folder path it held is no longer
            ' needed once MyFile is built.
            MyPath = "(Dupe Sheet)  ..  " & TotalLine : FileStream01.WriteLine(MyPath)
            FileStream01.WriteLine(" ")
            MyPath = "Created by logging program .. MicroLog-By-N0CALL" : FileStream01.WriteLine(MyPath)
            FileStream01.WriteLine(" ")
            MyPath = "Field Day Call Used .. " & MyCall : FileStream01.WriteLine(MyPath)
            FileStream01.WriteLine(" ")
            MyPath = "Stations worked .. by Band and Mode" : FileStream01.WriteLine(MyPath)
            FileStream01.WriteLine(" ")
            ' ValueA now serves as the 1-based section number, both choosing NewLine below and
            ' indexing ArrayDupeTitle as ValueA - 1.
            For ValueA = 1 To 36
                NewLine = ""
                If (ValueA = 1) Then NewLine = CallStringFinal160Mcw.Trim   '160mcw
                If (ValueA = 2) Then NewLine = CallStringFinal160Mdigital.Trim   '160mdg
                If (ValueA = 3) Then NewLine = CallStringFinal160Mphone.Trim   '160mphone
                If (ValueA = 4) Then NewLine = CallStringFinal80Mcw.Trim   '80mcw
                If (ValueA = 5) Then NewLine = CallStringFinal80Mdigital.Trim   '80mdg
                If (ValueA = 6) Then NewLine = CallStringFinal80Mphone.Trim   '80mphone
                If (ValueA = 7) Then NewLine = CallStringFinal40Mcw.Trim   '40mcw
                If (ValueA = 8) Then NewLine = CallStringFinal40Mdigital.Trim   '40mdg
                If (ValueA = 9) Then NewLine = CallStringFinal40Mphone.Trim   '40mphone
                If (ValueA = 10) Then NewLine = CallStringFinal20Mcw.Trim   '20mcw
                If (ValueA = 11) Then NewLine = CallStringFinal20Mdigital.Trim   '20mdg
                If (ValueA = 12) Then NewLine = CallStringFinal20Mphone.Trim   '20mphone
                If (ValueA = 13) Then NewLine = CallStringFinal15Mcw.Trim   '15mcw
                If (ValueA = 14) Then NewLine = CallStringFinal15Mdigital.Trim   '15mdg
                If (ValueA = 15) Then NewLine = CallStringFinal15Mphone.Trim   '15mphone
                If (ValueA = 16) Then NewLine = CallStringFinal10Mcw.Trim   '10mcw
                If (ValueA = 17) Then NewLine = CallStringFinal10Mdigital.Trim   '10mdg
                If (ValueA = 18) Then NewLine = CallStringFinal10Mphone.Trim   '10mphone
                If (ValueA = 19) Then NewLine = CallStringFinal6Mcw.Trim   '6mcw
                If (ValueA = 20) Then NewLine = CallStringFinal6Mdigital.Trim   '6mdg
                If (ValueA = 21) Then NewLine = CallStringFinal6Mphone.Trim   '6mphone
                If (ValueA = 22) Then NewLine = CallStringFinal2Mcw.Trim   '2mcw
                If (ValueA = 23) Then NewLine = CallStringFinal2Mdigital.Trim   '2mdg
                If (ValueA = 24) Then NewLine = CallStringFinal2Mphone.Trim   '2mphone
                If (ValueA = 25) Then NewLine = CallStringFinal1_25Mcw.Trim   '1_25mcw
                If (ValueA = 26) Then NewLine = CallStringFinal1_25Mdigital.Trim   '1_25mdg
                If (ValueA = 27) Then NewLine = CallStringFinal1_25Mphone.Trim   '1_25mphone
                If (ValueA = 28) Then NewLine = CallStringFinal70cmCw.Trim   '70cmcw
                If (ValueA = 29) Then NewLine = CallStringFinal70cmDigital.Trim   '70cmdg
                If (ValueA = 30) Then NewLine = CallStringFinal70cmPhone.Trim   '70cmphone
                If (ValueA = 31) Then NewLine = CallStringFinal33cmCw.Trim   '33cmcw
                If (ValueA = 32) Then NewLine = CallStringFinal33cmDigital.Trim   '33cmdg
                If (ValueA = 33) Then NewLine = CallStringFinal33cmPhone.Trim   '33cmphone
                If (ValueA = 34) Then NewLine = CallStringFinalOtherMcw.Trim   'satcw
                If (ValueA = 35) Then NewLine = CallStringFinalOtherMdigital.Trim   'satdg
                If (ValueA = 36) Then NewLine = CallStringFinalOtherMphone.Trim   'satphone
                'NewLine is band--mode---calls separated by ~
                'create dupe sheet file
                'sorted and formatted buffer in arraydupecalls
                If (NewLine = "") Then
                    GoTo SkipToTheNextBand
                End If
                ' A section is skipped when its string is empty, shorter than 4 characters, or not
                ' starting with "~". Because of the length test, a section holding a single
                ' two-character call such as "AB" ("~AB", length 3) is not printed, though that
                ' call is still in its mode total.
                If (NewLine.Length < 4) Then
                    GoTo SkipToTheNextBand
                End If
                If (NewLine.Substring(0, 1) <> "~") Then
                    GoTo SkipToTheNextBand
                End If
                ' Dropping the leading "~" from "~A~B~C" leaves "A~B~C". Split then gives 3
                ' entries, and NewLineLength keeps that 3 as both the loop bound and the section
                ' total.
                NewLine = NewLine.Substring(1)
                NewLineLength = NewLine.Split("~"c).Length()
                ReDim ArrayDupeCallssortedMode(NewLineLength + 1)
                ' Split returns an array of exactly NewLineLength entries, which is what
                ' ArrayDupeCallssortedMode holds from here on.
                ArrayDupeCallssortedMode = NewLine.Split("~"c)
                If (ArrayDupeCallssortedMode.Length() < 1) Then
                    GoTo SkipToTheNextBand
                End If
                ' Array.Sort uses the default culture-aware string comparison, not Option Compare
                ' Text. Sorting places repeated calls next to each other, so duplicates in a
                ' band-and-mode section sit side by side on the printed sheet.
                Array.Sort(ArrayDupeCallssortedMode)
                FileStream01.WriteLine(ArrayDupeTitle(ValueA - 1)) '----20mcw
                NewLine = ""
                ValueB = 0
                ' Calls are written five to a line, each padded to a 12-character column by
                ' Space(12 - length), so the 5th, 10th, ... call ends a line. A call longer than
                ' 12 characters gives Space a negative count, which throws and sends control to
                ' the Catch before the sheet is finished.
                For ValueC = 0 To NewLineLength - 1
                    NewLine = NewLine & ArrayDupeCallssortedMode(ValueC)
                    FieldNumber = 12 - ArrayDupeCallssortedMode(ValueC).Length()   '12 spaces
                    NewLine = NewLine & Space(FieldNumber)
                    ValueB = ValueB + 1
                    If (ValueB Mod 5 = 0) Then
                        FileStream01.WriteLine(NewLine)
                        NewLine = ""
                        ValueB = 0
                    End If
                Next
                ' This writes the last partial line. With 7 calls, the loop writes a line of 5 and
                ' this writes the remaining 2. When the count is a multiple of 5, NewLine is
                ' already "" and nothing extra is written.
                If (NewLine <> "") Then
                    FileStream01.WriteLine(NewLine)
                    NewLine = ""
                End If
                ' The section total is the number of split entries, so repeated calls and blank
                ' entries each count once.
                NewLine = "Total       " & NewLineLength
                FileStream01.WriteLine(NewLine)
                FileStream01.WriteLine(" ")

SkipToTheNextBand:
            Next
            ' The closing totals come from the read loop, not from the printed sections. Their sum
            ' is the grand total of non-GOTA QSOs with a cw, digital or phone mode.
            FileStream01.WriteLine("------------------------------")
            MyPath = "Total cw                 " & TotalQsosCw : FileStream01.WriteLine(MyPath)
            MyPath = "Total digital            " & TotalQsosDigital : FileStream01.WriteLine(MyPath)
            MyPath = "Total phone              " & TotalQsosPhone : FileStream01.WriteLine(MyPath)
            FileStream01.WriteLine("------------------------------")
            MyPath = "Total (non-GOTA) QSOs =  " & TotalQsosCw + TotalQsosDigital + TotalQsosPhone : FileStream01.WriteLine(MyPath)
            FileStream01.WriteLine(" ")
            FileStream01.Close()

        Catch ex As Exception
            ' MessageBoxText must be filled in before CommonErrorAbortRoutine, which takes no
            ' arguments. The prefix names this report so the user can tell which output failed.
            Dim NewError As String = ex.Message.ToString
            MessageBoxText = "FormFd  ..  Print-Dupe-Sheet-Text-File" & vbCrLf & vbCrLf & NewError
            CommonErrorAbortRoutine()
        End Try

    End Sub
    ''' <summary>
    ''' Builds GotaBonus.txt with one table row per distinct GOTA operator name, in the order each
    ''' name first appears in the log, plus cw, digital and phone counts and column totals. The
    ''' three count arrays run parallel to ArrayGota and share one index per operator.
    ''' LastGotaOpIndex marks the last used slot, or -1 when none is used.
    ''' </summary>
    Private Sub PrintGotaOpList()
        Try
            'display list of gota ops and qso counts .. like KP3
            Dim ArrayGota(25) As String
            ' Slots 0 to 24 hold up to 25 operators; the cap is checked before a new name is
            ' added.
            Dim ArrayGotaCountCW(25) As Integer
            Dim ArrayGotaCountDigital(25) As Integer
            Dim ArrayGotaCountPhone(25) As Integer
            Dim ArrayGotaIndex As Integer
            Dim LastGotaOpIndex As Integer = -1
            ' Every name slot starts as "" and every count as 0 before the read pass begins.
            For ArrayGotaIndex = 0 To 24
                ArrayGota(ArrayGotaIndex) = ""
                ArrayGotaCountCW(ArrayGotaIndex) = 0
                ArrayGotaCountDigital(ArrayGotaIndex) = 0
                ArrayGotaCountPhone(ArrayGotaIndex) = 0
            Next
            Dim Space1 As Integer
            Dim Space2 As Integer
            Dim Space3 As Integer
            Dim CountCwTotal As Integer = 0
            Dim CountDigitalTotal As Integer = 0
            Dim CountPhoneTotal As Integer = 0
            Dim GotaLogOp As String
            Dim ModeQso As String
            'get the current log, count bonus qsos for this logop and update bonusarraycount   
            SqlString = "SELECT * FROM HamLogTable"   'order in file already

            ' Same connection pattern as the dupe sheet: on no records, the method jumps to the
            ' close step and still writes the file afterward.
            CreateConnectionToDb(FullNameOfCurrentLogOpen, SqlString, "read", "N")
            If (FoundDbRecords = False) Then
                GoTo SkipToCloseDb
            End If
            While (DbDataReader.Read())
                'make sure this is a gotaop
                GotaLogOp = DbDataReader("FdGotaOp").ToString.Trim  'gotaop
                ' Only rows with a non-blank FdGotaOp count here, which is the exact complement of
                ' the rows the dupe sheet keeps.
                If (GotaLogOp.Trim = "") Then
                    GoTo SkipToNextRow
                End If
                'this is a bonus qso log entry
                ModeQso = DbDataReader("FdMode").ToString.Trim  'cw, phone, digital
                'is this a new bonus qso log? if yes add to arraybonus list, if no update CTBM array
                IndexOfRowXinArrayX(ArrayGota, GotaLogOp, ArrayGotaIndex)
                ' ArrayGotaIndex is passed to IndexOfRowXinArrayX. The code treats a value of 0 or
                ' more afterwards as the slot of an operator already listed and jumps straight to
                ' counting; any other value means a new name.
                If (ArrayGotaIndex >= 0) Then
                    GoTo UpdateCtbmArrays
                End If
                'new bonus qso fd (program name)
                If (LastGotaOpIndex >= 24) Then      '24 25 gotaops added as of 20200312 (bigger list)
                    ' Once 25 operators are listed (LastGotaOpIndex = 24), rows for any further
                    ' new name are skipped entirely. Their QSOs appear in neither the table nor
                    ' the totals, while names already listed keep being counted.
                    GoTo SkipToNextRow
                End If
                ' Example: the first GOTA row, for "OP1", takes slot 0 as LastGotaOpIndex goes
                ' from -1 to 0. A later "OP2" takes slot 1, and each further "OP1" row is found at
                ' slot 0.
                LastGotaOpIndex = LastGotaOpIndex + 1
                ArrayGota(LastGotaOpIndex) = GotaLogOp
                ArrayGotaIndex = LastGotaOpIndex  ' point to the index [1] of last entries qso fd in arraybonus
UpdateCtbmArrays:
                ' The operator's slot and the column total rise together, so each column total
                ' equals the sum of that column. A mode other than cw, digital or phone adds
                ' nothing, though a new name still gets a row of zeros.
                If (ModeQso = "cw") Then
                    ArrayGotaCountCW(ArrayGotaIndex) += 1
                    CountCwTotal = CountCwTotal + 1
                End If
                If (ModeQso = "digital") Then
                    ArrayGotaCountDigital(ArrayGotaIndex) += 1
                    CountDigitalTotal = CountDigitalTotal + 1
                End If
                If (ModeQso = "phone") Then
                    ArrayGotaCountPhone(ArrayGotaIndex) += 1
                    CountPhoneTotal = CountPhoneTotal + 1
                End If

' A GoTo here skips counting and moves on to the next Read, as in the dupe sheet loop.
SkipToNextRow:
            End While

SkipToCloseDb:
            ' The reader and the connection are released here whether or not any rows were read,
            ' before GotaBonus.txt is opened.
            If (DbDataReader.IsClosed = False) Then
                DbDataReader.Close()
            End If
            DbConnection.Close()
            DbConnection.Dispose()

CreateGotaFd:
            'go create the file in the selected folder
            Dim MyPath As String = FolderBrowserDialog1.SelectedPath
            ' As with the dupe sheet, any existing GotaBonus.txt in the selected folder is
            ' deleted, so each run replaces it.
            Dim MyFile As String = MyPath & IO.Path.DirectorySeparatorChar & "GotaBonus.txt"
            Dim TotalLine As String
            If (System.IO.File.Exists(MyFile) = True) Then
                My.Computer.FileSystem.DeleteFile(MyFile)
            End If
            Dim FileStream01 As StreamWriter = New System.IO.StreamWriter(MyFile)
            'start with creation info
            TotalLine = Format(Now, "MMMM dd, yyyy @ hh:mm")
            ' MyPath is reused from here on as the buffer for each output line.
            MyPath = "(Gota-Bonus)  ..  " & TotalLine : FileStream01.WriteLine(MyPath)
            FileStream01.WriteLine(" ")
            MyPath = "Created by logging program .. MicroLog-By-N0CALL" : FileStream01.WriteLine(MyPath)
            FileStream01.WriteLine(" ")
            'add myfd name used
            MyPath = "Field Day Call Used .. " & MyCall : FileStream01.WriteLine(MyPath)
            FileStream01.WriteLine(" ")
            'break to data list format
            MyPath = "Name                  CW       Digital       Phone" : FileStream01.WriteLine(MyPath)
            MyPath = "--------------------------------------------------" : FileStream01.WriteLine(MyPath)
            ' With no operators, the table rows and both total lines are skipped. The file is left
            ' with just the header and the column titles.
            If (LastGotaOpIndex < 0) Then
                GoTo FinishOutputOfGotaNameInfo
            End If
            For ArrayGotaIndex = 0 To LastGotaOpIndex
                'create the lines of name qso counts
                MyPath = ArrayGota(ArrayGotaIndex)
                ' Padding places each value under its heading. The name fills 22 characters, so CW
                ' starts at column 22, Digital 9 columns later at 31, and Phone 14 later at 45.
                ' Example: "OP1" (3 characters) gets 19 spaces, a CW count of 12 gets 7, and a
                ' Digital count of 3 gets 13. A name over 22 characters gives Space a negative
                ' count, which throws into the Catch.
                Space1 = 22 - ArrayGota(ArrayGotaIndex).Length()  '22 is currently max length gotaop 
                MyPath = MyPath & Space(Space1) & ArrayGotaCountCW(ArrayGotaIndex)
                Space2 = 9 - ArrayGotaCountCW(ArrayGotaIndex).ToString.Length  '9 is arbitrary for spacing in output
                MyPath = MyPath & Space(Space2) & ArrayGotaCountDigital(ArrayGotaIndex)
                Space3 = 14 - ArrayGotaCountDigital(ArrayGotaIndex).ToString.Length '14 is arbitrary for spacing in output
                MyPath = MyPath & Space(Space3) & ArrayGotaCountPhone(ArrayGotaIndex)
                FileStream01.WriteLine(MyPath)
                MyPath = "--------------------------------------------------" : FileStream01.WriteLine(MyPath)
            Next
            'add total qso line for columns
            MyPath = "Total                 " & CountCwTotal
            ' The total line uses fixed gaps of 8 and 13 spaces instead of padding by width. Its
            ' values line up under the headings only when the CW and Digital totals are one digit
            ' each; wider totals shift the later numbers right.
            MyPath = MyPath & "        " & CountDigitalTotal
            MyPath = MyPath & "             " & CountPhoneTotal
            FileStream01.WriteLine(MyPath)
            MyPath = "--------------------------------------------------" : FileStream01.WriteLine(MyPath)
            FileStream01.WriteLine(" ")
            ' The grand total adds the three mode totals, so it leaves out rows with any other
            ' mode and rows dropped by the 25-operator cap.
            MyPath = "Total (GOTA) QSOs =   " & CountCwTotal + CountDigitalTotal + CountPhoneTotal : FileStream01.WriteLine(MyPath)
            FileStream01.WriteLine(" ")


FinishOutputOfGotaNameInfo:
            ' The close is reached both after the table and by the no-operator jump, so the file
            ' is always closed on the normal path.
            FileStream01.Close()

        Catch ex As Exception
            Dim NewError As String = ex.Message.ToString
            ' As in the dupe sheet routine, MessageBoxText is set before CommonErrorAbortRoutine
            ' is called, and the prefix names this report.
            MessageBoxText = "FormFd  ..  Print-Gota-Bonus-Text-File" & vbCrLf & vbCrLf & NewError
            CommonErrorAbortRoutine()
        End Try

    End Sub
End Class
