' Works on the log records selected in ListViewLog. It either writes QSL status fields back to
' HamLogTable, or turns each record's home address into label text and prints it through
' PrintDocumentX. Each routine looks up a selected key with a SELECT through CreateConnectionToDb,
' reads the shared DbDataReader, and closes it and DbConnection before moving to the next record.
' The label routines fill a form-level slot array starting at MLstartLabel and call Print whenever
' a sheet fills, then once more at the end. The PrintPage handler draws that array, clears it and
' resets the counters, and it reads WhatToPrint to choose between labels and the margin test page.
' Option Compare Text makes every = and <> string comparison here case-insensitive.
Option Compare Text

Imports System.Data.OleDb

Partial Public Class FormPrtQ
    Inherits System.Windows.Forms.Form

    '========================================================================================================================================

    Private Sub FlagRecordsAsQslSent()
        '-------------------------------

        Try

            ' LabDone is hidden until the input checks pass; it is then reused as the running
            ' progress counter.
            LabDone.Visible = False

            Dim Carr As String
            Dim NumRecsFlagged As Long
            Dim RecordKey As String
            Dim ReadKey As String
            Dim Lm1 As String
            Dim Lm2 As String
            Dim Lm3 As String
            Dim Lm4 As String
            Dim Lr1 As String
            Dim Lr2 As String
            Dim Lr3 As String
            Dim Lr4 As String

            Dim ListViewItemX As ListViewItem
            Dim SelectedItemsCollection As ListView.SelectedListViewItemCollection

            ' The list's first column holds the record key that is used to find and update each
            ' row.
            SelectedItemsCollection = ListViewLog.SelectedItems
            If SelectedItemsCollection.Count < 1 Then GoTo ExitFlagRecords

            ' NewQslValues must be one to four characters long. If it is empty or longer, the code
            ' skips straight to the exit, where a zero count gives the "Other-FormPrtQ" return
            ' code.
            If NewQslValues.Length < 1 Then GoTo ExitFlagRecords
            If NewQslValues.Length > 4 Then GoTo ExitFlagRecords

            ' Lm1..Lm4 start empty so that the "-" path, which never reads the database, has
            ' defined values.
            NumRecsFlagged = 0
            Lm1 = ""
            Lm2 = ""
            Lm3 = ""
            Lm4 = ""

            ' Navigation and selection buttons stay disabled during the loop. ButtonExit_Click at
            ' the end closes the form, so nothing here re-enables them.
            ComboTask.Enabled = False
            ButtonSelAll.Enabled = False
            ButtonQm.Enabled = False
            ButtonExit.Enabled = False
            LabDone.Visible = True

            For Each ListViewItemX In SelectedItemsCollection

                ' The key is trimmed to match the trimmed value read back from the database.
                RecordKey = ListViewItemX.SubItems.Item(0).Text.Trim

                ' A "-" request clears all four fields, so the current values are not needed and
                ' the SELECT is skipped.
                If NewQslValues = "-" Then GoTo GetNewValues

                ' Doubling single quotes keeps a quote inside a key from ending the SQL literal
                ' early.
                SqlString = "SELECT * FROM HamLogTable WHERE LogRecKeyYmdHmNnnn = '" & RecordKey.Replace("'", "''") & "' "
                CreateConnectionToDb(FullNameOfCurrentLogOpen, SqlString, "read", "N")

                ' A selected key that has no matching row aborts the whole run through the Catch
                ' block, not just this record.
                If FoundDbRecords = False Then Throw New System.Exception("")

                Do While DbDataReader.Read = True

                    ReadKey = DbDataReader.Item("LogRecKeyYmdHmNnnn").ToString.Trim
                    ' This is a consistency check that the reader returned the requested key; the
                    ' comparison ignores case because of Option Compare Text.
                    If ReadKey <> RecordKey Then Throw New System.Exception("")

                    ' The existing values are kept so that letters absent from NewQslValues leave
                    ' their fields unchanged.
                    Lm1 = DbDataReader.Item("QslSentYn").ToString.Trim
                    Lm2 = DbDataReader.Item("QslRcvdYn").ToString.Trim
                    Lm3 = DbDataReader.Item("QsoConfRequestedYn").ToString.Trim
                    Lm4 = DbDataReader.Item("QsoConfirmedYn").ToString.Trim

                Loop : If DbDataReader.IsClosed = False Then DbDataReader.Close()
                ' The read connection is closed before the separate update connection opens, so
                ' the two never hold the database file at the same time.
                DbConnection.Close() : DbConnection.Dispose()

' Both paths join here, with either freshly read Lm values or the empty defaults used by "-".
GetNewValues:

                ' The update opens its own Jet OLE DB connection to the same file. The Finally
                ' block closes it even if ExecuteNonQuery throws.
                Dim UpdateCmd As New OleDbCommand
                Dim ConnectionName As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & FullNameOfCurrentLogOpen
                Dim UpdateConnection As New OleDbConnection(ConnectionName)
                Try
                UpdateConnection.Open()

                ' "-" blanks all four status fields rather than setting them to "N".
                If NewQslValues = "-" Then
                    Lr1 = "" : Lr2 = "" : Lr3 = "" : Lr4 = ""
                Else

                    ' Each letter sets one field to "Y" and the other fields keep their stored
                    ' values. For example, "SR" sets QslSentYn and QslRcvdYn to "Y" and leaves
                    ' QsoConfRequestedYn and QsoConfirmedYn as they were. The letter test ignores
                    ' case.
                    Lr1 = Lm1 : If NewQslValues.IndexOf("S", StringComparison.CurrentCultureIgnoreCase) >= 0 Then Lr1 = "Y"
                    Lr2 = Lm2 : If NewQslValues.IndexOf("R", StringComparison.CurrentCultureIgnoreCase) >= 0 Then Lr2 = "Y"
                    Lr3 = Lm3 : If NewQslValues.IndexOf("Q", StringComparison.CurrentCultureIgnoreCase) >= 0 Then Lr3 = "Y"
                    Lr4 = Lm4 : If NewQslValues.IndexOf("C", StringComparison.CurrentCultureIgnoreCase) >= 0 Then Lr4 = "Y"

                End If

                ' This UPDATE uses positional ? placeholders instead of concatenating values, so
                ' the new field values need no quote escaping.
                Carr = "UPDATE HamLogTable " _
                     & "SET QslSentYn = ?, " _
                          & "QslRcvdYn = ?, " _
                          & "QsoConfRequestedYn = ?, " _
                          & "QsoConfirmedYn = ? " _
                     & "WHERE LogRecKeyYmdHmNnnn = ? "
                UpdateCmd = New OleDbCommand(Carr, UpdateConnection)
                ' The OLE DB provider binds ? parameters by position, not by name. These
                ' AddWithValue calls must stay in the same order as the placeholders, with the key
                ' last.
                UpdateCmd.Parameters.AddWithValue("QslSentYn", Lr1)
                UpdateCmd.Parameters.AddWithValue("QslRcvdYn", Lr2)
                UpdateCmd.Parameters.AddWithValue("QsoConfRequestedYn", Lr3)
                UpdateCmd.Parameters.AddWithValue("QsoConfirmedYn", Lr4)
                UpdateCmd.Parameters.AddWithValue("LogRecKeyYmdHmNnnn", RecordKey)
                UpdateCmd.ExecuteNonQuery()
                Finally
                UpdateConnection.Close() : UpdateConnection.Dispose()
                End Try

                ' The label is only repainted every tenth record. For example, after 25 records it
                ' still shows 20.
                NumRecsFlagged += 1
                If NumRecsFlagged Mod 10 = 0 Then
                    LabDone.Text = NumRecsFlagged.ToString
                    LabDone.Refresh()
                End If

            Next

' Both outcomes close the form through ButtonExit_Click. The ReturnCode tells the calling form
' whether any rows were actually flagged.
ExitFlagRecords:

            If NumRecsFlagged <= 0 Then
                ReturnCode = "Other-FormPrtQ"
                ButtonExit_Click(Nothing, Nothing)
            End If

            If NumRecsFlagged > 0 Then
                ReturnCode = "Other-Flag-Qsls"
                ButtonExit_Click(Nothing, Nothing)
            End If

            Return

        Catch ex As Exception
            Dim ExMsg As String = ex.Message.ToString
            MessageBoxText = "FormPrtQ  ..  Flag-Records-As-Qsl-Sent" & vbCrLf & vbCrLf & ExMsg
            CommonErrorAbortRoutine()
        End Try

    End Sub
    '========================================================================================================================================


    Private Sub Print5160MailingLabels()
        '--------------------------------

        Try
            ' Answering "no" leaves the buttons re-enabled so the user can choose the margin and
            ' test-sheet task. Cancel, or any answer other than yes or no, returns to FormMm
            ' instead.
            MessageBoxText = "If you are ready to print the mailing labels .. click the (yes) button." & vbCrLf & vbCrLf _
                & "If you want to set printer margins and print a test sheet .. click the (no) button and choose the task .. (set printer margins - print a test sheet)."
            MessageBoxTitleBar = "   Are you ready to print the labels ?"

            ' MessageBoxResponse is set by this dialog and read just below; the ListViewLog
            ' refresh repaints the area the dialog covered.
            DispWarningOrNoteDialogBox("h", "N", "W", MessageBoxTitleBar, True, True, "cancel")
            ListViewLog.Refresh()
            ' This is the cancel path. It hands control back to FormMm, hides this form and
            ' returns without touching the printer or the buttons.
            If MessageBoxResponse <> "yes" And MessageBoxResponse <> "no" Then
                ReturningToFormMmFrom = "Other-Print-Mail-Labs"
                FormMm.Show()
                Hide()
                FormMm.ReturningFromAnotherForm()
                Return
            End If
            If MessageBoxResponse <> "yes" Then GoTo ExitPrint5160

            LabHint.Text = "  Working" : LabDone.Visible = False : LabHint.Refresh()

            Dim ListViewItemX As ListViewItem
            Dim SelectedItemsCollection As ListView.SelectedListViewItemCollection

            Dim Value As String = ""
            Dim CallSign As String = ""
            Dim FirstName As String = ""
            Dim LastName As String = ""
            Dim NameAddress As String = ""
            Dim CallSignLength As Integer
            Dim NameAddressLength As Integer
            Dim RecordKey As String = ""

            Dim Address As String = ""
            Dim CityStateZip As String = ""
            Dim City As String = ""
            Dim State As String = ""
            Dim Zip As String = ""
            Dim Country As String = ""

            SelectedItemsCollection = ListViewLog.SelectedItems
            If SelectedItemsCollection.Count < 1 Then GoTo ExitPrint5160

            ' Every slot 0..30 and field 0..4 is blanked so that leftovers from an earlier run
            ' cannot print. Only slots 1..30 and fields 1..4 are filled and drawn.
            For A = 0 To 30 : For B = 0 To 4 : Arr5160PrtLabs(A, B) = "" : Next : Next

            NumLabsToPrt = 0
            Dim NumRecsSelected As Long = 0

            WhatToPrint = "MailingLabels"
            ' The index is incremented before each store, so the first label lands in slot
            ' MLstartLabel. For example, MLstartLabel = 4 gives an index of 3, and the first label
            ' goes to slot 4, the left column of the second row on the three-column layout. This
            ' lets a partly used sheet be reused.
            PrtLabIndex = MLstartLabel - 1
            ' Only start labels 1 through 30 are accepted; anything else aborts through the Catch
            ' block.
            If PrtLabIndex < 0 Or PrtLabIndex > 29 Then Throw New System.Exception("")

            For Each ListViewItemX In SelectedItemsCollection

                RecordKey = ListViewItemX.SubItems.Item(0).Text.Trim

                ' This is the same per-key lookup as in the flagging routine; each selected record
                ' is read on its own connection.
                SqlString = "SELECT * FROM HamLogTable WHERE LogRecKeyYmdHmNnnn = '" & RecordKey.Replace("'", "''") & "' "
                CreateConnectionToDb(FullNameOfCurrentLogOpen, SqlString, "read", "N")

                If FoundDbRecords = False Then Throw New System.Exception("")

                Do While DbDataReader.Read = True

                    Value = DbDataReader.Item("LogRecKeyYmdHmNnnn").ToString.Trim
                    ' If the returned key differs from the selected one, the run is aborted rather
                    ' than printing the wrong address.
                    If Value <> RecordKey Then Throw New System.Exception("")

                    Value = DbDataReader.Item("CountryXmtrLoc").ToString.Trim
                    ' A record with an "Unknown" transmitter country, a city shorter than 3
                    ' characters, or an "Unknown" home country makes no label. Exit Do skips it
                    ' without counting it or advancing the slot.
                    If Value = "Unknown" Then Exit Do

                    CallSign = DbDataReader.Item("HisCall").ToString.Trim
                    FirstName = DbDataReader.Item("FirstName").ToString.Trim
                    LastName = DbDataReader.Item("LastName").ToString.Trim
                    ' Trimming after joining removes the stray space when either the first or last
                    ' name is empty.
                    NameAddress = FirstName.Trim & " " & LastName.Trim : NameAddress = NameAddress.Trim
                    NameAddressLength = NameAddress.Length
                    CallSignLength = CallSign.Length

                    ' The call sign is appended only if the whole line still fits in 25
                    ' characters. For example, a 12-character name and a 6-character call give 12
                    ' + 6 + 3 = 21, which is under 25, so " - " and the call are added. A
                    ' 20-character name with the same call gives 29, so the call is left off.
                    If ((NameAddressLength + CallSignLength) + 3) < 25 Then NameAddress += " - " & CallSign

                    Address = DbDataReader.Item("StreetHomeLoc").ToString.Trim
                    City = DbDataReader.Item("CityHomeLoc").ToString.Trim : If City.Length < 3 Then Exit Do
                    State = DbDataReader.Item("StateCodeHomeLoc").ToString.Trim
                    Zip = DbDataReader.Item("ZipHomeLoc").ToString.Trim
                    ' A ten-character ZIP with its dash at position 5, such as "12345-6789", is
                    ' cut to "12345" to save width on this narrower label.
                    If Zip.Length = 10 And Zip.IndexOf("-") = 5 Then Zip = Zip.Substring(0, 5)
                    Country = DbDataReader.Item("CountryHomeLoc").ToString.Trim : If Country = "Unknown" Then Exit Do
                    CityStateZip = City & " " & State & " " & Zip

                    ' Every line is cut to 25 characters, the line length this three-column layout
                    ' allows.
                    If NameAddress.Length > 25 Then NameAddress = NameAddress.Substring(0, 25)
                    If Address.Length > 25 Then Address = Address.Substring(0, 25)
                    If CityStateZip.Length > 25 Then CityStateZip = CityStateZip.Substring(0, 25)
                    If Country.Length > 25 Then Country = Country.Substring(0, 25)

                    ' Slots run from 1 to 30. Slot 0 and field 0 are never drawn.
                    PrtLabIndex += 1

                    Arr5160PrtLabs(PrtLabIndex, 1) = NameAddress
                    Arr5160PrtLabs(PrtLabIndex, 2) = Address
                    Arr5160PrtLabs(PrtLabIndex, 3) = CityStateZip
                    Arr5160PrtLabs(PrtLabIndex, 4) = Country

                    NumLabsToPrt += 1
                    NumRecsSelected += 1

                    ' A full sheet prints at once. The PrintPage handler then clears the array and
                    ' resets PrtLabIndex to 0 and NumLabsToPrt to 0, so the next label starts at
                    ' slot 1 of a new sheet.
                    If PrtLabIndex >= 30 Then
                        PrintDocumentX.Print()
                        PauseOneSec()
                    End If

                Loop

                ' The reader and connection are closed after every record, whether or not it
                ' produced a label.
                If DbDataReader.IsClosed = False Then DbDataReader.Close()
                DbConnection.Close() : DbConnection.Dispose()

            Next

            ' This prints the last, partly filled sheet. NumLabsToPrt is zero here only if nothing
            ' was stored since the last full sheet was printed.
            If NumLabsToPrt >= 1 Then
                PrintDocumentX.Print()
                PauseOneSec()
            End If

' The "no" answer and an empty selection also arrive here, so the buttons are always re-enabled
' and the form stays open.
ExitPrint5160:

            EnableDisableButtons("on")

            If NumRecsSelected > 0 Then LabDone.Visible = True

            PanelNoFoc.Select()

            ' Unlike the flagging routine, this ends with the form still shown; only the return
            ' code is set.
            ReturnCode = "Other-Print-Mail-Labs"

        Catch ex As Exception
            Dim ExMsg As String = ex.Message.ToString
            MessageBoxText = "FormPrtQ  ..  Print-5160-Mailing-Labels" & vbCrLf & vbCrLf & ExMsg
            CommonErrorAbortRoutine()
        End Try

    End Sub
    '========================================================================================================================================

    Private Sub Print5161MailingLabels()
        '--------------------------------

        Try

            ' This mirrors Print5160MailingLabels, but for the two-column layout: 20 slots per
            ' sheet, 34-character lines, no ZIP shortening and two spaces between city, state and
            ' ZIP.
            MessageBoxText = "If you are ready to print the mailing labels .. click the (yes) button." & vbCrLf & vbCrLf _
                & "If you want to set printer margins and print a test sheet .. click the (no) button and choose the task .. (set printer margins - print a test sheet)."
            MessageBoxTitleBar = "   Are you ready to print the labels ?"

            DispWarningOrNoteDialogBox("h", "N", "W", MessageBoxTitleBar, True, True, "cancel")
            ListViewLog.Refresh()
            If MessageBoxResponse <> "yes" And MessageBoxResponse <> "no" Then
                ReturningToFormMmFrom = "Other-Print-Mail-Labs"
                FormMm.Show()
                Hide()
                FormMm.ReturningFromAnotherForm()
                Return
            End If
            If MessageBoxResponse <> "yes" Then GoTo ExitPrint5161

            LabHint.Text = "  Working" : LabDone.Visible = False : LabHint.Refresh()

            Dim ListViewItemX As ListViewItem
            Dim SelectedItemsCollection As ListView.SelectedListViewItemCollection

            Dim Value As String = ""
            Dim CallSign As String = ""
            Dim FirstName As String = ""
            Dim LastName As String = ""
            Dim NameAddress As String = ""
            Dim CallSignLength As Integer
            Dim NameAddressLength As Integer
            Dim RecordKey As String = ""

            Dim Address As String = ""
            Dim CityStateZip As String = ""
            Dim City As String = ""
            Dim State As String = ""
            Dim Zip As String = ""
            Dim Country As String = ""

            SelectedItemsCollection = ListViewLog.SelectedItems
            If SelectedItemsCollection.Count < 1 Then GoTo ExitPrint5161

            ' The array is blanked over slots 0..20; only slots 1..20 are filled and drawn.
            For A = 0 To 20 : For B = 0 To 4 : Arr5161PrtLabs(A, B) = "" : Next : Next

            NumLabsToPrt = 0

            Dim NumRecsSelected As Long = 0

            WhatToPrint = "MailingLabels"

            PrtLabIndex = MLstartLabel - 1

            ' Only start labels 1 through 20 are accepted. For example, MLstartLabel = 4 puts the
            ' first label in slot 4, the right column of the second row.
            If PrtLabIndex < 0 Or PrtLabIndex > 19 Then Throw New System.Exception("")

            For Each ListViewItemX In SelectedItemsCollection

                RecordKey = ListViewItemX.SubItems.Item(0).Text.Trim

                SqlString = "SELECT * FROM HamLogTable WHERE LogRecKeyYmdHmNnnn = '" & RecordKey.Replace("'", "''") & "' "
                CreateConnectionToDb(FullNameOfCurrentLogOpen, SqlString, "read", "N")

                If FoundDbRecords = False Then Throw New System.Exception("")

                Do While DbDataReader.Read = True

                    Value = DbDataReader.Item("LogRecKeyYmdHmNnnn").ToString.Trim
                    If Value <> RecordKey Then Throw New System.Exception("")

                    Value = DbDataReader.Item("CountryXmtrLoc").ToString.Trim
                    If Value = "Unknown" Then Exit Do

                    CallSign = DbDataReader.Item("HisCall").ToString.Trim
                    FirstName = DbDataReader.Item("FirstName").ToString.Trim
                    LastName = DbDataReader.Item("LastName").ToString.Trim
                    NameAddress = FirstName.Trim & " " & LastName.Trim : NameAddress = NameAddress.Trim
                    NameAddressLength = NameAddress.Length
                    CallSignLength = CallSign.Length

                    ' The wider 34-character limit lets longer names keep the call sign. For
                    ' example, a 25-character name and a 5-character call give 33 and still fit.
                    If ((NameAddressLength + CallSignLength) + 3) < 34 Then NameAddress += " - " & CallSign

                    Address = DbDataReader.Item("StreetHomeLoc").ToString.Trim
                    City = DbDataReader.Item("CityHomeLoc").ToString.Trim : If City.Length < 3 Then Exit Do
                    State = DbDataReader.Item("StateCodeHomeLoc").ToString.Trim
                    Zip = DbDataReader.Item("ZipHomeLoc").ToString.Trim
                    Country = DbDataReader.Item("CountryHomeLoc").ToString.Trim : If Country = "Unknown" Then Exit Do
                    ' The ZIP is used as stored, including any four-digit extension.
                    CityStateZip = City & "  " & State & "  " & Zip

                    ' Every line is cut to 34 characters, the limit for this layout.
                    If NameAddress.Length > 34 Then NameAddress = NameAddress.Substring(0, 34)
                    If Address.Length > 34 Then Address = Address.Substring(0, 34)
                    If CityStateZip.Length > 34 Then CityStateZip = CityStateZip.Substring(0, 34)
                    If Country.Length > 34 Then Country = Country.Substring(0, 34)

                    PrtLabIndex += 1

                    Arr5161PrtLabs(PrtLabIndex, 1) = NameAddress
                    Arr5161PrtLabs(PrtLabIndex, 2) = Address
                    Arr5161PrtLabs(PrtLabIndex, 3) = CityStateZip
                    Arr5161PrtLabs(PrtLabIndex, 4) = Country

                    NumLabsToPrt += 1
                    NumRecsSelected += 1

                    ' The sheet prints after slot 20 is filled, and the PrintPage handler resets
                    ' the slots for the next sheet.
                    If PrtLabIndex >= 20 Then
                        PrintDocumentX.Print()
                        PauseOneSec()
                    End If

                Loop

                If DbDataReader.IsClosed = False Then DbDataReader.Close()
                DbConnection.Close() : DbConnection.Dispose()

            Next

            ' This prints whatever remains after the last full sheet.
            If NumLabsToPrt >= 1 Then
                PrintDocumentX.Print()
                PauseOneSec()
            End If

ExitPrint5161:

            EnableDisableButtons("on")
            If NumRecsSelected > 0 Then LabDone.Visible = True
            PanelNoFoc.Select()

            ' The form stays open after printing, and the return code is the same one the 5160
            ' routine sets.
            ReturnCode = "Other-Print-Mail-Labs"


        Catch ex As Exception
            Dim ExMsg As String = ex.Message.ToString
            MessageBoxText = "FormPrtQ  ..  Print-5161-Mailing-Labels" & vbCrLf & vbCrLf & ExMsg
            CommonErrorAbortRoutine()
        End Try

    End Sub
    '========================================================================================================================================


    Private Sub PrintDocumentX_PrintPage(ByVal sender As Object, ByVal e As Printing.PrintPageEventArgs) Handles PrintDocumentX.PrintPage
        '-----------------------------------------------------------------------------------------------------------------------

        Try

            Dim MLfontX As Font
            Dim PointPic As PointF = New PointF(25, 50)
            Dim Lng As Integer
            Dim ZeroX As Integer
            Dim ZeroY As Integer
            Dim LeftColSameAddrX As Single
            Dim CenterColSameAddrX As Single
            Dim RightColSameAddrX As Single
            Dim ThisRowYpointer As Single
            Dim TopRowYsameAddr As Single

            Dim PrtStmt As String

            ' The font chosen in FontDialogX is used only when no installed font family name
            ' contains "Courier New".
            Dim Font97 As String = FontDialogX.Font.Name
            Dim Fontsz97 As Integer = CInt(FontDialogX.Font.Size)
            CourierFontExists = False

            Dim brush As System.Drawing.SolidBrush
            Dim fonty As FontFamily
            Dim ListOfFonts1 As FontFamily() = System.Drawing.FontFamily.Families

            ' A family counts as a match if its name merely contains "Courier New", ignoring case.
            For Each fonty In ListOfFonts1

                Dim FtName As String = fonty.Name

                If FtName.IndexOf("Courier New", StringComparison.CurrentCultureIgnoreCase) >= 0 Then
                    CourierFontExists = True
                End If

            Next

            ' With Courier New available, QSL labels and 5160 labels use 10 point. Other mailing
            ' labels use 12 point, so the two-column layout gets the larger text.
            If CourierFontExists = True Then

                If PrintingQslLabels = True Then
                    MLfontX = New Font("Courier New", 10)
                Else

                    MLfontX = New Font("Courier New", 12)

                    If Label5160or5161 = "5160" Then
                        MLfontX.Dispose()
                        MLfontX = New Font("Courier New", 10)
                    End If

                End If

            Else
                MLfontX = New Font(Font97, Fontsz97)
            End If

            ' Lines inside a label are spaced one unit more than the font height.
            Dim LineSpaceThisFont As Single = MLfontX.Height() + 1

            ' PaperSize dimensions are in hundredths of an inch; only the width is used, to place
            ' the right-hand column.
            ZeroX = PrintDocumentX.DefaultPageSettings.PaperSize.Width
            ZeroY = PrintDocumentX.DefaultPageSettings.PaperSize.Height

            brush = New SolidBrush(Color.Black)

            ' The test page prints placeholder text in the same grid as the real labels, so the
            ' margins can be checked on plain paper.
            If WhatToPrint = "MLtestPage" Then

                ' Any value other than "5160" gets the two-column grid.
                If Label5160or5161 <> "5160" Then

                    LeftColSameAddrX = 25
                    ' The right column starts 10 units past the middle of the paper. For example,
                    ' a paper width of 850 gives 850 / 2 + 10 = 435.
                    RightColSameAddrX = CSng(ZeroX / 2 + 10)
                    ' MLmarginDown times 100 sets the Y position of the first row. For example,
                    ' 0.5 starts the rows at 50.
                    ThisRowYpointer = CSng(MLmarginDown * 100)
                    TopRowYsameAddr = ThisRowYpointer
                    PointPic = New PointF(LeftColSameAddrX, ThisRowYpointer)

                    ' Ten rows of four lines are drawn. Each row starts 100 units below the top of
                    ' the one before, whatever the font height.
                    For Lng = 1 To 10

                        TopRowYsameAddr = ThisRowYpointer

                        PrtStmt = "Name - Left side of form" : e.Graphics.DrawString(PrtStmt, MLfontX, brush, PointPic)
                        PointPic = New PointF(RightColSameAddrX, ThisRowYpointer)
                        PrtStmt = "Name - Right side of form" : e.Graphics.DrawString(PrtStmt, MLfontX, brush, PointPic)
                        ThisRowYpointer = ThisRowYpointer + LineSpaceThisFont
                        PointPic = New PointF(LeftColSameAddrX, ThisRowYpointer)
                        PrtStmt = "Street - Left side of form" : e.Graphics.DrawString(PrtStmt, MLfontX, brush, PointPic)
                        PointPic = New PointF(RightColSameAddrX, ThisRowYpointer)
                        PrtStmt = "Street - Right side of form" : e.Graphics.DrawString(PrtStmt, MLfontX, brush, PointPic)
                        ThisRowYpointer = ThisRowYpointer + LineSpaceThisFont
                        PointPic = New PointF(LeftColSameAddrX, ThisRowYpointer)
                        PrtStmt = "City, State, Zip - Left side" : e.Graphics.DrawString(PrtStmt, MLfontX, brush, PointPic)
                        PointPic = New PointF(RightColSameAddrX, ThisRowYpointer)
                        PrtStmt = "City, State, Zip - Right side" : e.Graphics.DrawString(PrtStmt, MLfontX, brush, PointPic)
                        ThisRowYpointer = ThisRowYpointer + LineSpaceThisFont
                        PointPic = New PointF(LeftColSameAddrX, ThisRowYpointer)
                        PrtStmt = "Country - Left side of form" : e.Graphics.DrawString(PrtStmt, MLfontX, brush, PointPic)
                        PointPic = New PointF(RightColSameAddrX, ThisRowYpointer)
                        PrtStmt = "Country ..  - Right side" : e.Graphics.DrawString(PrtStmt, MLfontX, brush, PointPic)

                        If Lng < 10 Then
                            ThisRowYpointer = TopRowYsameAddr + 100.0F
                            PointPic = New PointF(LeftColSameAddrX, ThisRowYpointer)
                        End If

                    Next

                    GoTo WindDown

                End If

                ' The three-column grid uses fixed X positions of 20, 300 and 575 rather than
                ' values derived from the paper width.
                LeftColSameAddrX = 20
                CenterColSameAddrX = 300
                RightColSameAddrX = 575
                ThisRowYpointer = CSng(MLmarginDown * 100)
                TopRowYsameAddr = ThisRowYpointer
                PointPic = New PointF(LeftColSameAddrX, ThisRowYpointer)

                ' This draws ten rows of three sample labels, using the same 100-unit row pitch as
                ' the two-column grid.
                For Lng = 1 To 10

                    TopRowYsameAddr = ThisRowYpointer

                    PrtStmt = "Name - Left column" : e.Graphics.DrawString(PrtStmt, MLfontX, brush, PointPic)
                    PointPic = New PointF(CenterColSameAddrX, ThisRowYpointer)
                    PrtStmt = "Name - Center column" : e.Graphics.DrawString(PrtStmt, MLfontX, brush, PointPic)
                    PointPic = New PointF(RightColSameAddrX, ThisRowYpointer)
                    PrtStmt = "Name - Right column" : e.Graphics.DrawString(PrtStmt, MLfontX, brush, PointPic)
                    ThisRowYpointer = ThisRowYpointer + LineSpaceThisFont
                    PointPic = New PointF(LeftColSameAddrX, ThisRowYpointer)
                    PrtStmt = "Street - Left column" : e.Graphics.DrawString(PrtStmt, MLfontX, brush, PointPic)
                    PointPic = New PointF(CenterColSameAddrX, ThisRowYpointer)
                    PrtStmt = "Street - Center column" : e.Graphics.DrawString(PrtStmt, MLfontX, brush, PointPic)
                    PointPic = New PointF(RightColSameAddrX, ThisRowYpointer)
                    PrtStmt = "Street - Right column" : e.Graphics.DrawString(PrtStmt, MLfontX, brush, PointPic)
                    ThisRowYpointer = ThisRowYpointer + LineSpaceThisFont
                    PointPic = New PointF(LeftColSameAddrX, ThisRowYpointer)
                    PrtStmt = "City - Left column" : e.Graphics.DrawString(PrtStmt, MLfontX, brush, PointPic)
                    PointPic = New PointF(CenterColSameAddrX, ThisRowYpointer)
                    PrtStmt = "City - Center column" : e.Graphics.DrawString(PrtStmt, MLfontX, brush, PointPic)
                    PointPic = New PointF(RightColSameAddrX, ThisRowYpointer)
                    PrtStmt = "City - Right column" : e.Graphics.DrawString(PrtStmt, MLfontX, brush, PointPic)
                    ThisRowYpointer = ThisRowYpointer + LineSpaceThisFont
                    PointPic = New PointF(LeftColSameAddrX, ThisRowYpointer)
                    PrtStmt = "Country - Left Column" : e.Graphics.DrawString(PrtStmt, MLfontX, brush, PointPic)
                    PointPic = New PointF(CenterColSameAddrX, ThisRowYpointer)
                    PrtStmt = "Country - Center column" : e.Graphics.DrawString(PrtStmt, MLfontX, brush, PointPic)
                    PointPic = New PointF(RightColSameAddrX, ThisRowYpointer)
                    PrtStmt = "Country - Right column" : e.Graphics.DrawString(PrtStmt, MLfontX, brush, PointPic)

                    If Lng < 10 Then
                        ThisRowYpointer = TopRowYsameAddr + 100.0F
                        PointPic = New PointF(LeftColSameAddrX, ThisRowYpointer)
                    End If

                Next

                GoTo WindDown

            End If

            ' Any other WhatToPrint value prints an empty page. The resources are released, but no
            ' state is reset.
            If WhatToPrint = "MailingLabels" OrElse WhatToPrint = "QslCdLabels" Then
            Else
                brush.Dispose() : MLfontX.Dispose()
                Exit Sub
            End If

            ' QSL card labels and mailing labels share the same grid code, chosen only by
            ' Label5160or5161.
            If Label5160or5161 = "5160" Then GoTo Print5160MailLabels

            ' On the real label grid the right column sits 15 units past the middle of the paper,
            ' compared with 10 on the test page.
            LeftColSameAddrX = 25
            RightColSameAddrX = CSng(ZeroX / 2 + 15)
            ThisRowYpointer = CSng(MLmarginDown * 100)
            TopRowYsameAddr = ThisRowYpointer
            PointPic = New PointF(LeftColSameAddrX, ThisRowYpointer)

            ' Slots are read in pairs: Lng and Lng + 1 form one row. For example, Lng = 3 prints
            ' slot 3 on the left and slot 4 on the right of the second row.
            For Lng = 1 To 20 Step 2

                TopRowYsameAddr = ThisRowYpointer

                ' Fields 1 to 4 of both labels in a row are drawn line by line, with X reset to
                ' the left column after each line.
                For Lg2 = 1 To 4
                    PrtStmt = Arr5161PrtLabs(Lng, Lg2) : e.Graphics.DrawString(PrtStmt, MLfontX, brush, PointPic)
                    PointPic = New PointF(RightColSameAddrX, ThisRowYpointer)
                    PrtStmt = Arr5161PrtLabs((Lng + 1), Lg2) : e.Graphics.DrawString(PrtStmt, MLfontX, brush, PointPic)
                    ThisRowYpointer = ThisRowYpointer + LineSpaceThisFont
                    PointPic = New PointF(LeftColSameAddrX, ThisRowYpointer)
                Next

                ' This is true for every odd Lng up to 19, so each row top moves down exactly 100
                ' units.
                If Lng <= 19 Then
                    ThisRowYpointer = TopRowYsameAddr + 100.0F
                    PointPic = New PointF(LeftColSameAddrX, ThisRowYpointer)
                End If

            Next

            ' After drawing, the slots are cleared and PrtLabIndex, NumLabsToPrt and MLstartLabel
            ' are reset. This lets the printing routine refill a new sheet from slot 1 right after
            ' its full-sheet Print call.
            For Lng4 = 0 To 20
                For Lng5 = 0 To 4
                    Arr5161PrtLabs(Lng4, Lng5) = ""
                Next
            Next

            NumLabsToPrt = 0
            MLstartLabel = 1
            PrtLabIndex = 0

            GoTo WindDown

' The three-column grid reads slots in threes, Lng, Lng + 1 and Lng + 2. For example, the second
' row holds slots 4, 5 and 6.
Print5160MailLabels:

            LeftColSameAddrX = 20
            CenterColSameAddrX = 300
            RightColSameAddrX = 575
            ThisRowYpointer = CSng(MLmarginDown * 100)
            TopRowYsameAddr = ThisRowYpointer
            PointPic = New PointF(LeftColSameAddrX, ThisRowYpointer)

            ' The loop runs ten rows, Lng = 1, 4, ..., 28, so slot 30 is the last one drawn.
            For Lng = 1 To 30 Step 3

                TopRowYsameAddr = ThisRowYpointer

                For Lg2 = 1 To 4
                    PrtStmt = Arr5160PrtLabs(Lng, Lg2) : e.Graphics.DrawString(PrtStmt, MLfontX, brush, PointPic)
                    PointPic = New PointF(CenterColSameAddrX, ThisRowYpointer)
                    PrtStmt = Arr5160PrtLabs((Lng + 1), Lg2) : e.Graphics.DrawString(PrtStmt, MLfontX, brush, PointPic)
                    PointPic = New PointF(RightColSameAddrX, ThisRowYpointer)
                    PrtStmt = Arr5160PrtLabs((Lng + 2), Lg2) : e.Graphics.DrawString(PrtStmt, MLfontX, brush, PointPic)
                    ThisRowYpointer = ThisRowYpointer + LineSpaceThisFont
                    PointPic = New PointF(LeftColSameAddrX, ThisRowYpointer)
                Next

                If Lng <= 29 Then
                    ThisRowYpointer = TopRowYsameAddr + 100.0F
                    PointPic = New PointF(LeftColSameAddrX, ThisRowYpointer)
                End If

            Next

            ' The clearing and resets here work the same way as for the two-column grid.
            For Lng4 = 0 To 30
                For Lng5 = 0 To 4
                    Arr5160PrtLabs(Lng4, Lng5) = ""
                Next
            Next

            NumLabsToPrt = 0
            MLstartLabel = 1
            PrtLabIndex = 0

' HasMorePages is never set, so each Print call produces exactly one page.
WindDown:

            brush.Dispose() : MLfontX.Dispose()
            PrintDocumentX.Dispose()
            ReturnCode = "Other-Print-Mail-Labs"

        Catch ex As Exception
            Dim ExMsg As String = ex.Message.ToString
            MessageBoxText = "FormPrtQ  ..  Print-DocumentX-Print-Page" & vbCrLf & vbCrLf & ExMsg
            CommonErrorAbortRoutine()
        End Try

    End Sub
    '========================================================================================================================================

    Private Sub PrintMLtestPage()
        '-------------------------

        Try
            ' WhatToPrint must be set before Print so that the PrintPage handler takes the
            ' test-page branch.
            WhatToPrint = "MLtestPage"
            PrintDocumentX.Print()
            PauseOneSec()
        Catch ex As Exception
            Dim ExMsg As String = ex.Message.ToString
            MessageBoxText = "FormPrtQ  ..  Print-ML-Test-Page" & vbCrLf & vbCrLf & ExMsg
            CommonErrorAbortRoutine()
        End Try

    End Sub
    '========================================================================================================================================


    Private Sub PrintQslCards()
        '----------------------

        'NOTE .. this is the FormQcrd - Qsl-Card-Print method .. (added 7-7-2011)

        EnableDisableButtons("on")
        ' The buttons are re-enabled and focus is moved before this form hides, so they are ready
        ' when the form is shown again.
        PanelNoFoc.Select()

        ' QSL card printing is done entirely by FormQcrd; this form only hands control over and
        ' hides itself.
        FormQcrd.Show()
        Hide()
        Exit Sub

    End Sub
    '========================================================================================================================================


End Class
