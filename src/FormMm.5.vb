' Checks a newly entered call against the open log and either lists the earlier contacts with that
' call or marks each award category its location would newly add. It also switches a left or right
' blowup picture box to the DX country map. Option Compare Text makes every string comparison here
' case-insensitive, including the field names, column names, "DC" and "UNKNOWN".
' CreateConnectionToDb fills the shared FoundDbRecords, DbDataReader and DbConnection, which
' DispDupOrNeedBox must close on both of its paths. Results reach the form through the shared
' DupOrNeed value and the "+" labels.
Option Compare Text

Partial Public Class FormMm
    Inherits System.Windows.Forms.Form

    Private Sub DispDupOrNeedBox()
        Dim Ndx, DbFldTextLen, DbFldMaxLen As Integer

        Try
            Dim LvItm As New ListViewItem
            Dim DbFieldName, DbFldTextToDisplay, LastName, FnamePlusLname, ListViewColName, DbFldTextToCompare, TempText As String
            Dim SortColNum As Integer
            Dim SortDateType As String
            Dim SortSequence As SortOrder

            DupOrNeed = ""

            ' Single quotes in the call are doubled so that a call containing an apostrophe does
            ' not end the SQL string literal early.
            SqlString = "SELECT * FROM HamLogTable WHERE HisCall = '" & Replace(CallEntered, "'", "''") & "' "

            CreateConnectionToDb(FullNameOfCurrentLogOpen, SqlString, "read", "N")

            ' When no rows come back, the reader and connection are closed before the jump,
            ' because the need checks below use only in-memory arrays and never the database.
            If FoundDbRecords = False Then ' True is only returned when reading a record set and at least one record is present in the dataset.

                ' not a dup ..  close connection to open table

                If DbDataReader.IsClosed = False Then
                    DbDataReader.Close()
                End If

                DbConnection.Close()
                DbConnection.Dispose()

                GoTo CheckDupOrNeed
            End If

            ' The duplicate list takes the place of ListView1 in the same area, so ListView1 is
            ' hidden while ListView2 is shown.
            ListView1.Enabled = False
            ListView1.Visible = False

            ListView2.Enabled = True
            ListView2.Visible = True

            ' It's a dup ..  fill and view the dup listview window

            While DbDataReader.Read()

                DbFldTextToDisplay = DbDataReader("HisCall").ToString().Trim()

                ' Columns are numbered from 1 in ArrMmListBoxDbFlds. Column 1 creates the item,
                ' and each later column appends a subitem, so subitem order follows column order.
                For ColNum As Integer = 1 To NumMmListBoxCols

                    If ColNum = 1 Then
                        DbFldTextToDisplay = DbDataReader(ArrMmListBoxDbFlds(1)).ToString().Trim()
                        LvItm = ListView2.Items.Add(DbFldTextToDisplay, 0)
                    Else
                        DbFieldName = ArrMmListBoxDbFlds(ColNum).Trim()
                        DbFldTextToDisplay = DbDataReader(DbFieldName).ToString().Trim()
                        LastName = ""
                        FnamePlusLname = ""

                        ' Dates are reformatted only when present, so FormatDateForUser never
                        ' receives an empty string.
                        If DbFieldName = "DateLicensed" Then
                            If DbFldTextToDisplay <> "" Then
                                DbFldTextToDisplay = FormatDateForUser(DbFldTextToDisplay)
                            End If
                        End If

                        If DbFieldName = "UtcQsoDateYmd" Or DbFieldName = "LocalQsoDateYmd" Or DbFieldName = "DateQslSentYmd" Or DbFieldName = "DateLicExpires" Then
                            If DbFldTextToDisplay <> "" Then
                                DbFldTextToDisplay = FormatDateForUser(DbFldTextToDisplay)
                            End If
                        End If

                        ' Both name fields are always read, and the list column's name decides
                        ' what is shown: Fname gives the first name, Lname the last, and FLname
                        ' both. For example, "Ann" and "" under FLname gives "Ann " trimmed to
                        ' "Ann". Any other column name leaves the cell blank.
                        If DbFieldName = "FirstName" Or DbFieldName = "LastName" Then
                            ListViewColName = ArrMmListBoxColNames(ColNum).Trim()
                            DbFldTextToDisplay = DbDataReader("FirstName").ToString().Trim()
                            LastName = DbDataReader("LastName").ToString().Trim()

                            If ListViewColName = "Fname" Then
                                FnamePlusLname = DbFldTextToDisplay
                            End If

                            If ListViewColName = "Lname" Then
                                FnamePlusLname = LastName
                            End If

                            If ListViewColName = "FLname" Then
                                FnamePlusLname = DbFldTextToDisplay.Trim() & " " & LastName.Trim()
                                FnamePlusLname = FnamePlusLname.Trim()
                            End If

                            DbFldTextToDisplay = FnamePlusLname.Trim()
                        End If

                        LvItm.SubItems.Add(DbFldTextToDisplay)
                    End If
                Next

            End While

            ' "HeaderSize" will let the heading length dictate column width

            ListView2.AutoResizeColumns(ColumnHeaderAutoResizeStyle.HeaderSize)

            ' Each width starts from the header size, gets 5 pixels of padding after the first
            ' column, and is then capped by ArrMmListBoxColMaxWids. A 60 pixel header becomes 65,
            ' or 50 if the cap is 50. The arrays are 1-based while Columns is 0-based.
            For ColNum As Integer = 1 To NumMmListBoxCols
                DbFldTextLen = ListView2.Columns(ColNum - 1).Width

                If ColNum > 1 Then
                    DbFldTextLen += 5
                End If

                ListView2.Columns(ColNum - 1).Width = DbFldTextLen

                DbFldMaxLen = CInt(ArrMmListBoxColMaxWids(ColNum))

                If ListView2.Columns(ColNum - 1).Width > DbFldMaxLen Then
                    ListView2.Columns(ColNum - 1).Width = DbFldMaxLen
                End If
            Next

            ' now plug in descending date sort

            SortColNum = 0
            SortDateType = "String" ' "String" or "datetime"
            SortSequence = SortOrder.Descending ' SortOrder.Ascending or SortOrder.Descending

            ' The initial sort is a descending string sort on column 0. LastColSorted is set to
            ' -1, which matches no column index.
            ListView2.ListViewItemSorter = New MyOwnListViewColSort(SortColNum, SortDateType, SortSequence)
            LastColSorted = -1

            ' now close the db connection

            If DbDataReader.IsClosed = False Then
                DbDataReader.Close()
            End If

            DbConnection.Close()
            DbConnection.Dispose()

            ' A duplicate exits here, before the need checks, so a duplicate call never gets "+"
            ' need marks.
            DupOrNeed = "Dup"

            LabDup.Text = "dup"
            LabDup.Visible = True

            Exit Sub

' Each section below either jumps to the next label or marks its own label "+" and sets DupOrNeed
' to "Need". Every section runs, so several categories can be flagged at once, and this routine
' never clears any label.
CheckDupOrNeed:

            ' it's not a dup, so check if it's needed

            DbFldTextToCompare = StateCodeXmtrLoc.ToUpper()

            ' Only a two-letter state code is checked, and DC is counted as MD.
            If DbFldTextToCompare.Length <> 2 Then
                GoTo CheckDxcc
            End If

            If DbFldTextToCompare = "DC" Then
                DbFldTextToCompare = "MD"
            End If

            ' Throughout these checks, Ndx >= 0 is treated as the value already being in the
            ' worked array.
            IndexOfRowXinArrayX(ArrStatesWorked, DbFldTextToCompare, Ndx)

            If Ndx >= 0 Then
                GoTo CheckDxcc
            End If

            LabWasX.Text = "+"
            DupOrNeed = "Need"

CheckDxcc:

            DbFldTextToCompare = DxccPrefixXmtrLoc.ToUpper()

            ' The DXCC check is skipped when no prefix is known. Because of ToUpper and Option
            ' Compare Text, "unknown" is skipped as well.
            If DbFldTextToCompare = "" Or DbFldTextToCompare = "UNKNOWN" Then
                GoTo CheckItuZone
            End If

            IndexOfRowXinArrayX(ArrCountriesWorked, DbFldTextToCompare, Ndx)

            If Ndx >= 0 Then
                GoTo CheckItuZone
            End If

            LabDxccX.Text = "+"
            DupOrNeed = "Need"

CheckItuZone:
            Dim TempItuZone As Integer

            If ItuZoneXmtrLoc = "" Then
                GoTo CheckCqWazZone
            End If

            ' CInt throws on non-numeric text, which sends control to the Catch block. A zone of 0
            ' is treated as no zone.
            TempItuZone = CInt(ItuZoneXmtrLoc)

            If TempItuZone = 0 Then
                GoTo CheckCqWazZone
            End If

            ' ArrItuZonesWorked is searched with Array.IndexOf on an Integer, so its elements must
            ' be Integers to match.
            Ndx = Array.IndexOf(ArrItuZonesWorked, TempItuZone)

            If Ndx >= 0 Then
                GoTo CheckCqWazZone
            End If

            LabItuX.Text = "+"
            DupOrNeed = "Need"

CheckCqWazZone:
            Dim TempCqWazZone As Integer

            If CqWazZoneXmtrLoc = "" Then
                GoTo CheckGrid
            End If

            ' The same rules as the ITU zone apply: an empty value or 0 is skipped, and
            ' non-numeric text ends in the Catch block.
            TempCqWazZone = CInt(CqWazZoneXmtrLoc)

            If TempCqWazZone = 0 Then
                GoTo CheckGrid
            End If

            Ndx = Array.IndexOf(ArrCqWazZonesWorked, TempCqWazZone)

            If Ndx >= 0 Then
                GoTo CheckGrid
            End If

            LabWazX.Text = "+"
            DupOrNeed = "Need"

CheckGrid:

            DbFldTextToCompare = GridXmtrLoc.ToUpper()

            ' Only grids of 4 to 6 characters are checked, and longer ones are cut to the first
            ' four, so "FN31PR" is compared as "FN31".
            If DbFldTextToCompare.Length < 4 Or DbFldTextToCompare.Length > 6 Then
                GoTo CheckCounty
            End If

            If DbFldTextToCompare.Length > 4 Then
                DbFldTextToCompare = GridXmtrLoc.Substring(0, 4)
            End If

            IndexOfRowXinArrayX(ArrGridsWorked, DbFldTextToCompare, Ndx)

            If Ndx >= 0 Then
                GoTo CheckCounty
            End If

            LabGridX.Text = "+"
            DupOrNeed = "Need"

CheckCounty:

            DbFldTextToCompare = StateCodeXmtrLoc.ToUpper()

            If DbFldTextToCompare.Length <> 2 Then
                GoTo CheckArrlSect
            End If

            If DbFldTextToCompare = "DC" Then
                DbFldTextToCompare = "MD"
            End If

            ' The county key is the state code followed by the county text, e.g. "MD" & "Howard"
            ' gives "MDHoward". A key shorter than 5 characters means the county text has fewer
            ' than 3 characters, and that case is skipped.
            TempText = DbFldTextToCompare & CountyXmtrLoc

            If TempText.Length < 5 Then
                GoTo CheckArrlSect
            End If

            IndexOfRowXinArrayX(ArrCountiesWorked, TempText, Ndx)

            If Ndx >= 0 Then
                GoTo CheckArrlSect
            End If

            LabCountyX.Text = "+"
            DupOrNeed = "Need"

CheckArrlSect:

            DbFldTextToCompare = ArrlSectCodeXmtrLoc.ToUpper()

            ' The ARRL section needs at least 2 characters. The WPX prefix below needs at least 1.
            If DbFldTextToCompare.Length < 2 Then
                GoTo CheckWpx
            End If

            IndexOfRowXinArrayX(ArrArrlSectionsWorked, DbFldTextToCompare, Ndx)

            If Ndx >= 0 Then
                GoTo CheckWpx
            End If

            LabArrlX.Text = "+"
            DupOrNeed = "Need"

CheckWpx:

            DbFldTextToCompare = WpxPrefixXmtrLoc.ToUpper()

            If DbFldTextToCompare.Length < 1 Then
                GoTo CheckWac
            End If

            IndexOfRowXinArrayX(ArrPrefixesWorked, DbFldTextToCompare, Ndx)

            If Ndx >= 0 Then
                GoTo CheckWac
            End If

            LabWpxX.Text = "+"
            DupOrNeed = "Need"

CheckWac:

            ' The continent is not upper-cased, but Option Compare Text still makes the "UNKNOWN"
            ' test case-insensitive.
            DbFldTextToCompare = ContinentXmtrLoc

            If DbFldTextToCompare = "" Or DbFldTextToCompare = "UNKNOWN" Then
                GoTo CheckDupOrNeedFinal
            End If

            IndexOfRowXinArrayX(ArrContinentsWorked, DbFldTextToCompare, Ndx)

            If Ndx >= 0 Then
                GoTo CheckDupOrNeedFinal
            End If

            LabWacX.Text = "+"
            DupOrNeed = "Need"

CheckDupOrNeedFinal:

            ' The summary label shows "+ need" only if at least one check above flagged its
            ' category.
            If DupOrNeed = "Need" Then
                LabDup.Text = "+ need"
                LabDup.Visible = True
            End If

        Catch ex As Exception
            ' The message names the routine so that CommonErrorAbortRoutine can report where the
            ' failure happened.
            MessageBoxText = "FormMm  ..  Disp-Dup-Or-Need-Box" & vbCrLf & vbCrLf & ex.Message.ToString()
            CommonErrorAbortRoutine()
        End Try
    End Sub

    ''' <summary>
    ''' LorR "L" selects the left box, and any other value takes the right-side branches for sizing
    ''' and saving. An image is loaded only for "L" or "R".
    ''' </summary>
    Private Sub DispDxCountryMapOnForm(LorR As String)

        Try

            If LorR = "L" Then
                ' The inner box is inset 20 pixels on each side and 10 pixels from the top,
                ' leaving 30 pixels at the bottom. An outer box of 400x300 at (100,50) gives an
                ' inner box of 360x260 at (120,60).
                PicBoxLeftBlowUpInside.Width = PicBoxLeftBlowUp.Width - 40
                PicBoxLeftBlowUpInside.Left = PicBoxLeftBlowUp.Left + 20
                PicBoxLeftBlowUpInside.Height = PicBoxLeftBlowUp.Height - 40
                PicBoxLeftBlowUpInside.Top = PicBoxLeftBlowUp.Top + 10
                PicBoxLeftBlowUpInside.BackColor = Color.Black

                PicBoxLeftBlowUpInside.Visible = True
                LabXmtrLocL.Left = PicBoxLeftBlowUpInside.Left + 5
                LabXmtrLocL.Visible = True
            End If

            If LorR <> "L" Then
                PicBoxRightBlowUpInside.Width = PicBoxRightBlowUp.Width - 40
                PicBoxRightBlowUpInside.Left = PicBoxRightBlowUp.Left + 20
                PicBoxRightBlowUpInside.Height = PicBoxRightBlowUp.Height - 40
                PicBoxRightBlowUpInside.Top = PicBoxRightBlowUp.Top + 10
                PicBoxRightBlowUpInside.BackColor = Color.Black

                PicBoxRightBlowUpInside.Visible = True
                LabXmtrLocR.Left = PicBoxRightBlowUpInside.Left + 5
                LabXmtrLocR.Visible = True
            End If

            If LorR = "L" Then
                ' The choice is stored as a log default. The update string must be built by
                ' CreateUpdRecSetStrForSqlStmt before UpdateTheLogDefaultsTable runs it.
                LogDefMmLeftBlowupImage = "DxCntry"
                CreateUpdRecSetStrForSqlStmt("LogDefaultsTable")
                UpdateTheLogDefaultsTable(FullNameOfCurrentLogOpen)
            End If

            If LorR <> "L" Then
                LogDefMmRightBlowupImage = "DxCntry"
                CreateUpdRecSetStrForSqlStmt("LogDefaultsTable")
                UpdateTheLogDefaultsTable(FullNameOfCurrentLogOpen)
            End If

            ' reload and display the defaulted Dxcc Map

            If LorR = "L" Then
                ' DxMapDisplayed records which map file is shown, for use by ModifyDxMapPicBoxes
                ' and other code that reads it.
                PicBoxLeftBlowUpInside.Image = BitMapAtlantis
                DxMapDisplayed = "DxMapAtlantis.jpg"
            End If

            If LorR = "R" Then
                PicBoxRightBlowUpInside.Image = BitMapAtlantis
                DxMapDisplayed = "DxMapAtlantis.jpg"
            End If

            ' Highlighting runs after the base image is assigned, so it draws over the fresh map
            ' rather than an older image.
            ModifyDxMapPicBoxes("Paint") ' go highlight the countries of interest

            ' Both sides are refreshed whichever side changed, so both boxes and their labels are
            ' redrawn straight away.
            PicBoxLeftBlowUpInside.Refresh()
            LabXmtrLocL.Refresh()

            PicBoxRightBlowUpInside.Refresh()
            LabXmtrLocR.Refresh()

        Catch ex As Exception
            ' The message names the routine so that CommonErrorAbortRoutine can report where the
            ' failure happened.
            MessageBoxText = "FormMm  ..  Disp-Dx-Country-Map-On-Form" & vbCrLf & vbCrLf & ex.Message.ToString()
            CommonErrorAbortRoutine()
        End Try
    End Sub

End Class
