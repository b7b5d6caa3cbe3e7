Option Compare Text

Partial Public Class FormSelF
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Column names in their order before the user moved any columns. A name's position here is the
    ''' subitem index its data is read from when printing.
    ''' </summary>
    Dim ArrColNameB4Chg(98) As String

    ''' <summary>
    ''' Lines handed to the printer, indices 0 to 50.
    ''' </summary>
    Dim ArrPrtLine(50) As String

    ''' <summary>
    ''' Printing stops at once unless this is at least 1.
    ''' </summary>
    Dim NumCbChked As Integer
    ''' <summary>
    ''' Index of the next free slot in ArrPrtLine, which is also the number of lines held for the
    ''' current page.
    ''' </summary>
    Dim NumPrtLines As Integer
    Dim NumPrtCols As Integer

    ''' <summary>
    ''' Always returns to FormMm. ModSubs.FormSelFldsCalledBy tells the two callers apart.
    ''' ReturningToFormMmFrom is set before FormMm.ReturningFromAnotherForm is called, so it already
    ''' holds the new value during that call.
    ''' </summary>
    Private Sub ButtonExit_Click(sender As System.Object, e As System.EventArgs) Handles ButtonExit.Click
        '********************************************************************************************************
        '*    This routine is set up to always return control back to
        '*    FormMm.  Therefore, there is no variable FormMmReturningTo.
        '*    There are only two instances:
        '*       1)  The fields the user selected to display in the log were ONLY
        '*           being viewed, not saved (ie, ReturningToFormMmFrom = "Other-Disp-Log
        '*           (  (then build the interim array to display the selected data fields )
        '*       2)  The fields the user selected (checked) are to be saved on the PC
        '*           as the defaut display fields and that default set up was not in place
        '*              (this includes if the user also selected to view the tables or not)
        '*           (  (this requires to also build the interim array to display the selected data fields )
        '********************************************************************************************************
        Try

            If ModSubs.FormSelFldsCalledBy = "Other-Disp-Log" Then
                '*** No -->  Rtn control back to FormMm (ie, ask q's, edit data .. etc).
                ModSubs.ReturningToFormMmFrom = "Other-Disp-Log"
                FormMm.Show()
                Me.Hide()
                FormMm.ReturningFromAnotherForm()

            ElseIf ModSubs.FormSelFldsCalledBy = "Setup-FormMm-Log-Columns" Then
                '*** No -->  Rtn control back to FormMm (ie, ask q's, edit data .. etc).
                '** Save the field names on PC (change to defaults)
                ModSubs.ReturningToFormMmFrom = "Setup-FormMm-Log-Columns"

                ' The default columns are rebuilt only when the list has more than one column.
                ' With one or none, FormMm is shown without saving.
                If ListViewLog.Columns.Count > 1 Then BuildMmLogTableColNameFlds()
                FormMm.Show()
                Me.Hide()
                FormMm.ReturningFromAnotherForm()

            Else
                ' Any other caller value is unexpected. Throwing sends it through the same message
                ' and abort routine as a real error, before this form is hidden.
                Throw New System.Exception
            End If

        Catch ex As Exception
            ' Every failure in this routine ends here. The message names the form and routine so
            ' the source can be told apart.
            Dim errorTitle As String = ex.Message.ToString()
            ModSubs.MessageBoxText = "FormSelF  ..  Button-Exit-Click" & vbNewLine & vbNewLine & errorTitle
            ModSubs.CommonErrorAbortRoutine()
        End Try

    End Sub

    ''' <summary>
    ''' Prints the highlighted (selected) rows, not the checked ones; the checked count only gates
    ''' entry. Builds one heading line and one line per record, each kept within 80 characters, and
    ''' sends ArrPrtLine to PrintDocumentX page by page.
    ''' </summary>
    Private Sub ButtonPrint_Click(sender As System.Object, e As System.EventArgs) Handles ButtonPrint.Click
        Try
            Dim IndxCI As Integer
            Dim IndxDF As Integer
            Dim IndxPC As Integer
            Dim IndxNF As Integer
            Dim CI As Integer
            Dim NCOL As Integer
            Dim MaxPrtColLen(10) As Integer
            Dim TempNumPrtCols As Integer
            Dim NCP As Integer
            Dim i As System.Windows.Forms.ListViewItem
            Dim ArrNamesForSelRecds(99) As String
            Dim TmpColName As String
            Dim TmpColName2 As String
            Dim TmpPrtLnHdr As String
            Dim TmpPrtLine As String
            Dim DispDataTxt As String

            TmpPrtLnHdr = ""
            DispDataTxt = ""

            '******************************************************************************
            '*  check if one or more records ARE selected via the checkboxes
            '******************************************************************************
            If NumCbChked < 1 Then
                ' Every early exit jumps to ExitRtn, so the highlighting is still cleared and
                ' focus is moved off the buttons.
                GoTo ExitRtn
            End If

            If ListViewLog.Columns.Count < 1 Then GoTo ExitRtn

            '******************************************************************
            '*  Next: count the number of SELECTED (selected) items on the page
            '******************************************************************
            Dim ListLogSelectedItemCollection As ListView.SelectedListViewItemCollection
            ListLogSelectedItemCollection = ListViewLog.SelectedItems
            ' An empty selection shows a how-to note and prints nothing.
            If ListLogSelectedItemCollection.Count < 1 Then
                TmpPrtLnHdr = "None of the records have been selected." & vbNewLine & vbNewLine & _
                              "     To select individual records," & vbNewLine & _
                              "     hold the (Ctrl) key down while selecting the records." & vbNewLine & vbNewLine & _
                              "     To select a range of records,  select the first record," & vbNewLine & _
                              "     then press the (Shift) key and select the last record."
                DispDataTxt = "   Printing your log."
                ModSubs.MessageBoxText = TmpPrtLnHdr
                ModSubs.MessageBoxTitleBar = DispDataTxt

                PbNoFocus.Select()                                  '*** no focus needs to be set when this form comes up
                Call ModSubs.DispWarningOrNoteDialogBox("h",
                         "N", "N", ModSubs.MessageBoxTitleBar, False, False, "ok")
                GoTo ExitRtn
            End If

            '******************************************************************************************
            '*  if any records are SELECTED,  build the array for just the TABLE display fields (cols)
            '*     and space out the columns evenly.
            '*  Note: reduce the padding;  the user has spaced all screens to best accomodate what
            '*        he wants to see while on this form.  Beginning with the 1st 2 columns - then
            '*        more columns, etc,  add right padding to the display fields.
            '*        That is,  if there are to much characters in a data field - then truncate the 
            '*        data field to the length that the column ColName was expanded out to.
            '******************************************************************************************
            TmpPrtLnHdr = "Due to the amount of information contained " &
                          "in each log record,  only the first 5 to 8 " &
                          "(checked) fields of each record will be printed." & vbNewLine & vbNewLine

            TmpPrtLnHdr = TmpPrtLnHdr &
                          "To print more fields - export the log records " &
                          "to an ASCII file.  You can then import that ASCII file " &
                          "into a spreadsheet or database where you can create " &
                          "a formatted report." & vbNewLine & vbNewLine
            TmpPrtLnHdr = TmpPrtLnHdr &
                          "To start printing .. click the (yes) button." & vbNewLine & vbNewLine &
                          "To cancel printing .. click the (cancel) button."

            DispDataTxt = "   Are yor ready to print your log ?"
            ModSubs.MessageBoxText = TmpPrtLnHdr
            ModSubs.MessageBoxTitleBar = DispDataTxt

            PbNoFocus.Select()                                  '*** no focus needs to be set when this form comes up
            Call ModSubs.DispWarningOrNoteDialogBox("f",
                     "Y", "W", ModSubs.MessageBoxTitleBar, True, False, "cancel")
            ' Any answer other than "yes" cancels the print.
            If ModSubs.MessageBoxResponse = "yes" Then
                '*** allow continuing
            Else
                GoTo ExitRtn
            End If
            '****************************************************************************

            NumPrtCols = 0

            TmpPrtLine = ""
            TmpColName = ""
            TmpPrtLnHdr = ""
            IndxCI = 0

            ' A blank name slot marks the end of the name list, and a width of 0 marks a column
            ' that did not fit the heading, so both arrays are cleared before each print.
            For CI = 0 To 98
                ArrNamesForSelRecds(CI) = ""
                If CI < 10 Then
                    MaxPrtColLen(CI) = 0        '*** shows the 10 max lengths of the cols as displayed
                End If
            Next CI

            NumPrtLines = 0

            '**** now initialize the array to contain the lines of data calc'ed to 
            '****    send to the printer
            For CI = 0 To 50
                ArrPrtLine(CI) = ""
            Next CI

            '******************************************************************************************************************
            '*  Now,  build the list of column names.   NOTE: the key field is NOT to be displyed (only used for record mgmt)
            '*      for x = 1 to number of cols in the ListView
            '*        set array to key (or,   continue to next iteration, see 2 lines below)
            '*        if x > 1 set array = CollectionOfColNames.item(x) -- else array.set = "key"
            '*   RULE:  At this point you do NOT knw the total NumPrtCols 's.
            '*          # of cols YET to be printed for each 79 char wide line (in the LOG data).
            '******************************************************************************************************************
            IndxDF = 0
            ' Names are collected in ListView column order. The key column is skipped wherever it
            ' sits, so IndxPC and IndxDF both end up equal to the number of printable columns.
            IndxPC = 0

            '***** This includes the key column (which needs to be skipped for printing)
            For IndxCI = 0 To ListViewLog.Columns.Count - 1

                '*** get the column name displayed for the user and determine if needed (ie, if the user selected to display it)
                '*** then save to display further down the code.
                TmpColName2 = CollectionOfColNames.Item(IndxCI + 1).ToString.Trim

                '*** omit showing the "key" - the column names shown are ALL for FLDS  = "yes", AND
                '*** are to be printed for each 79 char wide line (in the LOG data).
                If TmpColName2 = "key" Then
                    ' Option Compare Text makes this match "key" in any letter case.
                    Continue For
                End If 'If TmpColName2 = "key" Then

                ArrNamesForSelRecds(IndxPC) = TmpColName2
                IndxDF = IndxDF + 1
                IndxPC = IndxPC + 1

            Next IndxCI

            '*** make sure there is at least one column to display
            If IndxDF < 1 Then
                GoTo ExitRtn
            End If

            TempNumPrtCols = IndxDF - 1

            '*** Now that the column names are identified,  loop thru the column names.
            For IndxCI = 0 To TempNumPrtCols
                If ArrNamesForSelRecds(IndxCI) = "" Then
                    Exit For
                End If

                TmpColName = ArrNamesForSelRecds(IndxCI)
                ' NCOL stays 0 for a name not listed below, and the name tests ignore case under
                ' Option Compare Text. With 0, the heading cell becomes only the three separator
                ' spaces.
                NCOL = 0
                '******************************************************************************
                '*  set the max size (TEMP) for EACH column's size
                '*  assign the lines of data for display.
                '*  There are 13 columns of data and two headelmt rows
                '*    (spcng will occur about every 6 - 7 columns of data).
                '*  NOTE THAT THE COLUMN NAMES SET ARRAY **MUST** correspond
                '*    to the SAME sequenced  array fields in ModDataDict or ModSubs.
                '*  AS THE DATA IN THE ACTUAL DB TABLE (DataDtbls) IS SAVED VIA ITS 
                '*    KNOWN FIELDNAME POSITION !!!!
                '******************************************************************************
                If TmpColName = "call" Then NCOL = 10
                If TmpColName = "date-utc" Then NCOL = 10
                If TmpColName = "time-utc" Then NCOL = 10
                If TmpColName = "date-local" Then NCOL = 12
                If TmpColName = "time-local" Then NCOL = 12
                If TmpColName = "name" Then NCOL = 10
                If TmpColName = "rept-to-me" Then NCOL = 12
                If TmpColName = "rept-to-them" Then NCOL = 12

                If TmpColName = "call-prefix" Then NCOL = 11
                If TmpColName = "log-name" Then NCOL = 15
                If TmpColName = "notes" Then NCOL = 15
                If TmpColName = "vanity" Then NCOL = 6
                If TmpColName = "city-xmtr" Then NCOL = 12
                If TmpColName = "county-xmtr" Then NCOL = 15
                If TmpColName = "st-xmtr" Then NCOL = 7
                If TmpColName = "country-xmtr" Then NCOL = 15
                If TmpColName = "3rd-p" Then NCOL = 5
                If TmpColName = "continent-xmtr" Then NCOL = 16
                If TmpColName = "latitude" Then NCOL = 8
                If TmpColName = "longitude" Then NCOL = 9
                If TmpColName = "sota" Then NCOL = 10
                If TmpColName = "dist" Then NCOL = 5
                If TmpColName = "itu-z" Then NCOL = 5
                If TmpColName = "cq-z" Then NCOL = 4
                If TmpColName = "td-utc" Then NCOL = 6
                If TmpColName = "td-me" Then NCOL = 6
                If TmpColName = "capital" Then NCOL = 10

                If TmpColName = "# hams" Then NCOL = 6
                If TmpColName = "grid" Then NCOL = 4
                If TmpColName = "section" Then NCOL = 7
                If TmpColName = "iota" Then NCOL = 6
                If TmpColName = "band" Then NCOL = 6
                If TmpColName = "mode" Then NCOL = 9
                If TmpColName = "frequency" Then NCOL = 9
                If TmpColName = "how-contacted" Then NCOL = 13
                If TmpColName = "sat" Then NCOL = 3
                If TmpColName = "sat-name" Then NCOL = 10
                If TmpColName = "mobile" Then NCOL = 6
                If TmpColName = "echo" Then NCOL = 4
                If TmpColName = "irlp" Then NCOL = 4
                If TmpColName = "qsl-mngr" Then NCOL = 8
                If TmpColName = "dt-qsl-sent" Then NCOL = 11
                If TmpColName = "qsl-s" Then NCOL = 5
                If TmpColName = "qsl-r" Then NCOL = 5
                If TmpColName = "qso-cr" Then NCOL = 6
                If TmpColName = "qso-c" Then NCOL = 5
                If TmpColName = "prev-call" Then NCOL = 6

                If TmpColName = "type-station" Then NCOL = 13
                If TmpColName = "class" Then NCOL = 12
                If TmpColName = "trustee" Then NCOL = 7
                If TmpColName = "1010 #" Then NCOL = 6
                If TmpColName = "fist #" Then NCOL = 6
                If TmpColName = "licensed" Then NCOL = 10
                If TmpColName = "lic-expires" Then NCOL = 11
                If TmpColName = "age" Then NCOL = 3
                If TmpColName = "phone" Then NCOL = 12
                If TmpColName = "email" Then NCOL = 15
                If TmpColName = "website" Then NCOL = 15
                If TmpColName = "YL" Then NCOL = 2
                If TmpColName = "qcwa #" Then NCOL = 6
                If TmpColName = "qrp" Then NCOL = 3
                If TmpColName = "my-rig" Then NCOL = 10
                If TmpColName = "my-antenna" Then NCOL = 10
                If TmpColName = "my-location" Then NCOL = 11
                If TmpColName = "my-power" Then NCOL = 8
                If TmpColName = "my-lat" Then NCOL = 6
                If TmpColName = "my-long" Then NCOL = 7
                If TmpColName = "my-td" Then NCOL = 6
                If TmpColName = "me-qrp" Then NCOL = 6

                If TmpColName = "street-home" Then NCOL = 10
                If TmpColName = "city-home" Then NCOL = 12
                If TmpColName = "county-home" Then NCOL = 15
                If TmpColName = "st-home" Then NCOL = 7
                If TmpColName = "zip-home" Then NCOL = 10
                If TmpColName = "country-home" Then NCOL = 15

                NCP = TmpColName.Length

                '*** if the column name is too long - then shorten it
                If NCP > NCOL Then
                    '*** this col name is too long
                    TmpColName = TmpColName.Substring(0, NCOL)
                End If

                ' Headings are cut or padded with dots to exactly NCOL characters. Each data cell
                ' is padded with spaces to the same width, so the two line up.
                If NCP < NCOL Then
                    TmpColName = TmpColName.PadRight(NCOL, ".")
                End If

                '*** add 3 spaces (separators on the print line)
                TmpColName = TmpColName & "   "
                NCP = TmpColName.Length
                ' TmpPrtLnHdr runs one column ahead of TmpPrtLine. It takes the new column before
                ' the width test, and only a column that keeps it within 79 characters, trailing
                ' spaces included, is copied to TmpPrtLine. Example: call, date-utc, time-utc and
                ' name take 13 each (52), band takes 9 (61) and mode takes 12 (73). A following
                ' frequency would reach 85, so six columns print.
                TmpPrtLnHdr = TmpPrtLnHdr & TmpColName

                '*** check if 80 bytes cnt'ed thus far
                If TmpPrtLnHdr.Length > 79 Then
                    Exit For
                End If

                TmpPrtLine = TmpPrtLine & TmpColName
                ' Only columns that fit get a width; later slots keep 0.
                MaxPrtColLen(IndxCI) = NCOL
                NumPrtCols = NumPrtCols + 1
            Next IndxCI
            '*******************************************************************************
            '*** done with the headers.  Determine if less than 80 columns and correct it.
            '*******************************************************************************
            If (NumPrtCols < 1) Or (NumPrtCols > 8) Then
                ' NumPrtCols is clamped: 0 and anything above 8 both become 8.
                NumPrtCols = 8
            End If
            TmpPrtLine = TmpPrtLine.Trim       '** clear all trailing blanks
            ' Page layout: blank line, heading, blank line. Data lines start at index 3.
            ArrPrtLine(0) = ""
            ArrPrtLine(1) = TmpPrtLine
            ArrPrtLine(2) = ""
            NumPrtLines = 3

            '*** now initialize the array to contain the lines of data calc'ed to 
            '***     send to the printer
            For IndxCI = 4 To 50
                ArrPrtLine(IndxCI) = ""
            Next IndxCI

            '*************************************************************************************
            '*  now loop thru the selected records and get the file # by cell number, as it may
            '*     not be that the record is in cell-adr# "1"  ... it could be '67'.
            '*         Get the record in that cell (xrefs)
            '*         Retreive all the record data for ALL the fields to matc
            '*  Next: Go thru each selected record and print out one line of data
            '*     per user screen settings of column names and sort order.
            '********************************************************************************
            For Each i In ListLogSelectedItemCollection

                TmpPrtLnHdr = ""
                TmpPrtLine = ""

                TempNumPrtCols = 0

                For IndxCI = 0 To IndxDF

                    TmpColName = ArrNamesForSelRecds(IndxCI).ToString.Trim

                    '*** as the user may have moved the columns around,  get the column name among the 
                    '*** names BEFORE any changes were made.  That way the order of columns shown will
                    '*** be consistent across aall the records when printed from the spreadsheet
                    IndxNF = Array.IndexOf(ArrColNameB4Chg, TmpColName)
                    ' A name missing from ArrColNameB4Chg, or placed past IndxDF in it, ends the
                    ' line. Array.IndexOf compares exactly, letter case included, unlike the =
                    ' tests under Option Compare Text.
                    If (IndxNF < 0) Or (IndxNF > IndxDF) Then
                        Exit For
                    End If

                    '******************************************************************
                    '*  at this point,  you do NOT knw the total # of cols to be printed
                    '*  it could be up to the number of columns to be displayed
                    '******************************************************************

                    '*** assign the DO data to display
                    DispDataTxt = i.SubItems.Item(IndxNF).Text.Trim

                    NCP = DispDataTxt.Length        '*** the char cnt of the smmary

                    '*** reset the actual # of chars to trn on the udpate line
                    '*** because the screen settings cause the colhdr to be minimum 6 bytes
                    '*** the pct's don't gibe for 1 col to 6 - 9 cols

                    NCOL = MaxPrtColLen(IndxCI)
                    ' A column with no recorded width gets 77. That is 80 with the three spaces,
                    ' which always exceeds 79, so such a column ends the line without being added.
                    If NCOL = 0 Then NCOL = 77
                    '*** if the DispDataTxt is too long - then shorten it
                    If NCP > NCOL Then
                        DispDataTxt = DispDataTxt.Substring(0, NCOL)
                    End If

                    If NCP < NCOL Then
                        DispDataTxt = DispDataTxt.PadRight(NCOL, " ")
                    End If

                    '*** add 3 spaces (separators on the print line)
                    DispDataTxt = DispDataTxt & "   "
                    NCP = DispDataTxt.Length
                    TmpPrtLnHdr = TmpPrtLnHdr & DispDataTxt

                    '*** check if 80 bytes cnt'ed thus far
                    If TmpPrtLnHdr.Length > 79 Then
                        ' This follows the same rule as the heading: the cell that pushes past 79
                        ' characters is dropped, so data cells stay under their heading cells.
                        Exit For
                    End If

                    TmpPrtLine = TmpPrtLine & DispDataTxt
                    TempNumPrtCols = TempNumPrtCols + 1
                Next IndxCI
                TmpPrtLine = TmpPrtLine.Trim       '** clear all trailing blanks
                If TmpPrtLine.Length > 78 Then
                    TmpPrtLine = TmpPrtLine.Substring(0, 78)
                End If
                '*** insert the line for printing
                ArrPrtLine(NumPrtLines) = TmpPrtLine
                NumPrtLines = NumPrtLines + 1

                '*** send it to the printer when the array is full (approx 6.25 lines per vertical inch
                '*** on standard 8.5 x 11 paper (paper holds approx 59 lines)

                If NumPrtLines > 46 Then
                    ' Index 46 is the last slot filled, so a page holds 47 lines. The first page
                    ' holds 3 heading lines and 44 records; each later page holds 47 records and
                    ' no heading. Print raises the page events before it returns, so clearing the
                    ' array afterwards starts a fresh page.
                    PrintDocumentX.Print()
                    NumPrtLines = 0
                    For CI = 0 To 50
                        ArrPrtLine(CI) = ""
                    Next CI
                End If

            Next i

            If NumPrtLines < 1 Then
                '*** do not print
            Else
                ' Sends the lines left after the last full page.
                PrintDocumentX.Print()
            End If


' Reached on every path, printed or not, so the records must be highlighted again for another
' print.
ExitRtn:
            '*** reset all the select records back to NO HIGHLIGHTING
            ListViewLog.SelectedItems.Clear()
            PbNoFocus.Select()              '*** put the focus on the picturebox to prevent a highlighted button


        Catch ex As Exception
            Dim errorTitle As String = ex.Message.ToString()
            ModSubs.MessageBoxText = "FormSelF  ..  Button-Print-Click" & vbNewLine & vbNewLine & errorTitle
            ModSubs.CommonErrorAbortRoutine()
        End Try

    End Sub
End Class
