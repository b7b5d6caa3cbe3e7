' Search form that builds an SQL WHERE clause from the user's criteria and lists the matching
' call-sign records in a ListView. CallBookTable is read for United States, Canada, Alaska and
' Hawaii; ForeignCallsTable is read for any other country. Text boxes save their trimmed values
' into the form fields on LostFocus, using HadFocus to know which box was left, and the combo
' handler saves the chosen item; both then enable the Display button only when some criterion is
' set. ButtonDisp_Click picks the database, runs one of the two display routines, caps the column
' widths recorded by CreateListViewColumns and reports the count kept in NumMat. Option Compare
' Text makes the =, <> and Like string comparisons in this file ignore case, so "united states"
' matches "United States".
Option Compare Text
Option Strict On
Option Explicit On
Public Class FormSrch

    ''' <summary>
    ''' Upper width limit for each result column, indexed from 1 to match the column number, so slot
    ''' 0 is never used. CreateListViewColumns fills slots 1 to 13, and ButtonDisp_Click reads them
    ''' to cap the widths after auto-resizing. The array has 16 slots, so the loops that use it stay
    ''' in range only while there are at most 15 columns.
    ''' </summary>
    Private ArrMaxColWidths(15) As Integer

    ''' <summary>
    ''' Set to True while Load fills the combo boxes, so the SelectedIndexChanged handler ignores
    ''' the changes it makes itself.
    ''' </summary>
    Dim FormLoading As Boolean
    ''' <summary>
    ''' Number of rows added by the last display routine. It is reset to 0 before each query and
    ''' stops at 5000. ButtonDisp_Click uses it for the count label and to enable the notes button.
    ''' </summary>
    Dim NumMat As Integer
    ''' <summary>
    ''' Name of the text box that last got focus, saved by the GotFocus handler. The LostFocus
    ''' handler reads it because by then ActiveControl has already moved to the next control.
    ''' </summary>
    Dim HadFocus As String

    ''' <summary>
    ''' The saved search criteria, one per input control. Each is either empty or a trimmed value
    ''' long enough to be used, because LostFocus and the combo handler blank short entries. The
    ''' query builders and the Display-button checks read these fields, not the controls.
    ''' </summary>
    Dim LastName As String
    Dim City As String
    Dim County As String
    Dim StateCode As String
    Dim Zip As String
    Dim Country As String
    Dim Grid As String
    Dim HisClass As String
    Dim TypeStation As String
    Dim Trustee As String
    Dim PrevCall As String

    ' ==========================================================================================
    Private Sub CreateListViewColumns()
        ' ===========================
        ' These are the column headings ..
        '
        ' --------------------------------------------------------
        '   call
        '   last-name
        '   first-name
        '   city
        '   county
        '   state
        '   zip
        '   country
        '   grid
        '   class
        '   type-station
        '   club-trustee
        '   previous-call
        ' --------------------------------------------------------
        '
        ' Widths are measured in pixels.
        ' ===========================
        Try
            Dim Lvg As New ListViewItem

            ' Removes any existing headers and rows before adding columns, so a second call does
            ' not add a second set. The 13 headers added below must stay in the same order as the
            ' item text plus 12 subitems that both display routines add per row.
            ListViewLog.Columns.Clear()
            ListViewLog.Clear()
            ListViewLog.Items.Clear()

            ' Widths Are Measured In Pixels.
            ListViewLog.Columns.Add("call", 180, HorizontalAlignment.Left)
            ListViewLog.Columns.Add("last-name", 180, HorizontalAlignment.Left)
            ListViewLog.Columns.Add("first-name", 160, HorizontalAlignment.Left)
            ListViewLog.Columns.Add("city", 180, HorizontalAlignment.Left)
            ListViewLog.Columns.Add("county", 170, HorizontalAlignment.Left)
            ListViewLog.Columns.Add("state", 70, HorizontalAlignment.Left)
            ListViewLog.Columns.Add("zip", 110, HorizontalAlignment.Left)
            ListViewLog.Columns.Add("country", 170, HorizontalAlignment.Left)
            ListViewLog.Columns.Add("grid", 105, HorizontalAlignment.Left)
            ListViewLog.Columns.Add("class", 145, HorizontalAlignment.Left)
            ListViewLog.Columns.Add("type-station", 145, HorizontalAlignment.Left)
            ListViewLog.Columns.Add("club-trustee", 130, HorizontalAlignment.Left)
            ListViewLog.Columns.Add("previous-call", 135, HorizontalAlignment.Left)

            ' Saves each column's designed width as the largest width it may take after
            ' ButtonDisp_Click auto-sizes the columns. For example, column 1 is "call", so slot 1
            ' holds 180.
            Dim MaxCols As Integer
            MaxCols = ListViewLog.Columns.Count
            ' C counts from 1, so each slot uses column C - 1. With 13 columns this fills slots 1
            ' to 13.
            For C As Integer = 1 To MaxCols
                ArrMaxColWidths(C) = ListViewLog.Columns.Item(C - 1).Width
            Next

        Catch ex As Exception
            ' As in the other routines here, an error is placed in MessageBoxText with the
            ' routine's name, and CommonErrorAbortRoutine is called to handle it.
            Dim ExMsg As String = ex.Message.ToString
            MessageBoxText = "FormSrch  ..  Create-ListView-Columns" & vbCrLf & vbCrLf & ExMsg
            CommonErrorAbortRoutine()
        End Try

    End Sub
    ' ==========================================================================================
    Private Function SqlQuoted(ByVal Value As String) As String
        ' Doubles the single quotes so a value stays inside its sql string literal.
        Return Value.Replace("'", "''")
    End Function
    ' ==========================================================================================
    Private Sub DisplayDxRecords()
        ' Queries ForeignCallsTable for countries other than United States, Canada, Alaska and
        ' Hawaii. Only LastName, City and Country can narrow this search. Each record becomes one
        ' ListView row whose grid square is computed from the stored latitude and longitude.
        Try

            ' Rows are added one at a time, and the loop stops once NumMat reaches this limit.
            ' ButtonDisp_Click compares against the same 5000 when it writes the count.
            Const DispLimit As Integer = 5000   ' Make the display manageable.

            Dim Lvg As New ListViewItem
            Dim CallSign As String
            Dim LastNameOrCompany As String
            Dim CityOrLoc As String
            Dim CountryOrIsland As String
            Dim GridSq As String
            Dim Lat As String
            Dim Longg As String
            Dim RecgTime As String
            Dim SqlQuery As String
            Dim SqlCriterion As String


            ' -------------------------------------------------------------------------
            ' No need to continue if ALL of the search criteria are empty.         
            ' -------------------------------------------------------------------------
            Dim TestNoCrit As String = ""
            ' Only the four criteria this table can use are tested here. A state or zip set
            ' earlier does not count toward a foreign search.
            TestNoCrit = LastName & City & Country & Grid
            TestNoCrit = TestNoCrit.Trim
            If TestNoCrit = "" Then
                Exit Sub
            End If


            ' ------------------------------------------------
            ' Change the button ..
            ' ------------------------------------------------
            ButtonDisp.Enabled = False
            ' Both buttons are disabled while the query runs, and Refresh repaints them at once
            ' because this thread is busy until the loop ends. ButtonDisp_Click re-enables only
            ' the exit button afterwards; Display is enabled again by a criterion change.
            ButtonDisp.Refresh()
            ButtonExit.Enabled = False
            ButtonExit.Refresh()

            ' ------------------------------------------------
            LabDone.Visible = True
            LabDone.Text = "still working"
            LabDone.Refresh()

            ' ------------------------------------------------
            ListViewLog.Items.Clear()
            ' The result list is placed over the criteria area (see ReSizeTheForm), so showing it
            ' hides the input boxes until "try again" hides it again.
            ListViewLog.Visible = True
            ListViewLog.Refresh()

            ' ------------------------------------------------
            ButtonExit.Text = "try again"
            ' The blank title clears any example hint left by the GotFocus handler.
            Me.Text = " "
            ' ------------------------------------------------


            ' ------------------------------------------------
            SqlQuery = "SELECT * FROM ForeignCallsTable WHERE "
            '
            SqlCriterion = ""
            RecgTime = ""
            ' ------------------------------------------------
            NumMat = 0
            ' ------------------------------------------------

            ' ---------------------------------------------------
            ' 'LIKE' gives a wildcard "all beginning with" search.
            ' ---------------------------------------------------
            If LastName.Length > 1 Then
                ' A name of three or more characters gives a prefix match. For example, LastName
                ' "Smi" and City "Ber" build "DxName Like 'Smi%'  AND DxCity Like 'Ber%' ", which
                ' matches Smith in Berlin. SqlQuoted keeps an embedded quote from ending the
                ' literal.
                SqlCriterion &= "DxName Like '" & SqlQuoted(LastName) & "%' "
            End If

            ' ------------------------------------------------
            If City.Length > 1 Then
                If SqlCriterion <> "" Then SqlCriterion &= " AND "
                SqlCriterion &= "DxCity Like '" & SqlQuoted(City) & "%' "
            End If

            ' -------------------------------------
            If Country.Length > 2 Then
                If SqlCriterion <> "" Then SqlCriterion &= " AND "
                ' Country is an exact match, not a prefix match, because it comes from the country
                ' combo list. Values of two characters or fewer are skipped.
                SqlCriterion &= "DxCountry = '" & SqlQuoted(Country) & "' "
            End If


            ' ------------------------------------------------
            ' No need to continue if ALL of the search criteria are empty.         
            ' ------------------------------------------------
            If SqlCriterion = "" Then
                Exit Sub
            End If

            ' ------------------------------------------------------
            ' Build the sql where-clause string ..
            ' ------------------------------------------------------
            SqlString = SqlQuery & SqlCriterion
            ' CreateConnectionToDb is given the DX database path and the query and is expected to
            ' open DbConnection and DbDataReader. FoundDbRecords then tells whether any row came
            ' back, and when it is False nothing is read.
            Call CreateConnectionToDb(FullNameOfDocDirDxDb, SqlString, "read", "N")
            If FoundDbRecords = False Then Exit Sub

            ' ------------------------------------------------------
            Do While DbDataReader.Read()
                ' ------------------------------------------------------
                ' Get the next record ..
                ' ------------------------------------------------------

                ' ==================================
                ' individual fields
                ' ==================================
                CallSign = DbDataReader("DxCall").ToString
                '
                LastNameOrCompany = JgCap(DbDataReader("DxName").ToString())
                '
                CityOrLoc = JgCap(DbDataReader("DxCity").ToString())   ' aka. location 
                ' Name and city pass through JgCap for display, while the country is shown as
                ' stored.
                CountryOrIsland = DbDataReader("DxCountry").ToString()
                '
                Lat = DbDataReader("DxLat").ToString().ToUpper()
                Longg = DbDataReader("DxLong").ToString().ToUpper()
                GridSq = "-"
                ' GridSq starts as "-" and is replaced by whatever ConvertLatLongToGrid writes
                ' back through its argument. Any result that is not six characters long is shown
                ' as "-" so the column never holds a partial square.
                Call ConvertLatLongToGrid(Lat, Longg, GridSq)
                If GridSq.Length <> 6 Then GridSq = "-"

                ' ------------------------------------------------------
                Lvg = ListViewLog.Items.Add(CallSign, 0)
                '
                Lvg.SubItems.Add("")                   ' not populated.
                ' The first SubItem is left blank, so the DX name lands in the third column,
                ' headed first-name. This matches the " first name" label the country handler
                ' shows for non-US searches. City, country and grid fill columns 4, 8 and 9, and
                ' the other cells stay empty so each row still has 13 cells.
                Lvg.SubItems.Add(LastNameOrCompany)
                Lvg.SubItems.Add(CityOrLoc)
                Lvg.SubItems.Add("")                   ' not populated.
                Lvg.SubItems.Add("")                   ' not populated.
                Lvg.SubItems.Add("")                   ' not populated.
                Lvg.SubItems.Add(CountryOrIsland)
                Lvg.SubItems.Add(GridSq)
                Lvg.SubItems.Add("")                   ' not populated.
                Lvg.SubItems.Add("")                   ' not populated.
                Lvg.SubItems.Add("")                   ' not populated.
                Lvg.SubItems.Add("")                   ' not populated.

                ' When the 5000th row is added, the loop exits without reading further, so NumMat
                ' never goes above 5000.
                NumMat += 1
                If NumMat >= DispLimit Then Exit Do

            Loop

            ' ------------------------------------------------------
            If DbDataReader.IsClosed = False Then DbDataReader.Close()
            DbConnection.Close()
            DbConnection.Dispose()


        Catch ex As Exception
            Dim ExMsg As String = ex.Message.ToString
            MessageBoxText = "FormSrch  ..  DisplayDxRecords" & vbCrLf & vbCrLf & ExMsg
            CommonErrorAbortRoutine()
        End Try

    End Sub
    ' ==============================================================================================
    Private Sub DisplayUsVeRecords()
        ' ===========================
        ' These are the USA call-book column headings ..
        '
        ' call   
        ' last-name   
        ' first-name    
        ' city   
        ' county   
        ' state   
        ' zip   
        ' country   
        ' grid   
        ' class   
        ' type-station   
        ' club-trustee   
        ' prev-call   
        ' ===========================
        Try

            ' Queries CallBookTable for United States, Canada, Alaska and Hawaii. A criterion is
            ' added only when its control is enabled, so values hidden by a country change are
            ' ignored. Country may be changed here for AK and HI and is restored at Bypass before
            ' the routine ends normally.
            Const DispLimit As Integer = 5000   ' Make the display manageable.

            Dim Lvg As New ListViewItem
            Dim CallSign As String
            Dim LastName_OrCompany As String
            Dim FrstName As String
            Dim CityName As String
            Dim CountyName As String
            Dim StateCoded As String
            Dim ZipCode As String
            Dim CntyName As String
            Dim Lat As String
            Dim Longg As String
            Dim GridSq As String
            Dim ClassOfLicense As String
            Dim TypeOfStation As String
            Dim ClubTrustee As String
            Dim EndOfTime As String
            Dim PreviousCall As String
            Dim SqlQuery As String
            Dim SqlCriterion As String


            ' --------------------------------------------
            ' An invalid county criterion would "blow" the db query.
            ' --------------------------------------------
            Dim OrigCountry As String = Country    ' Save the country name.
            '
            ' --------------------------------------------
            ' No need to continue if ALL of the search criteria are empty.         
            ' --------------------------------------------
            Dim TestNoCrit As String = ""
            ' All ten criteria are tested, because any of them can narrow a callbook search.
            TestNoCrit = LastName & City & County & StateCode & Zip
            TestNoCrit &= Country & Grid & HisClass & TypeStation & PrevCall
            TestNoCrit = TestNoCrit.Trim
            If TestNoCrit = "" Then
                Exit Sub
            End If

            ' -------------------------------------------------------------------------
            ' Some validity checks ..
            ' -------------------------------------------------------------------------
            If Country = "United States" And
                County <> "" And StateCode = "" Then
                ' =====================================
                ' Irreconcilable search parameters.  Do Nothing.
                ' =====================================
                Exit Sub
            End If


            ' -------------------------------------------------------------------------
            ' Modify the country such that we get correct search results ..
            ' -------------------------------------------------------------------------
            If StateCode = "AK" Then Country = "Alaska"
            ' The callbook stores Alaska and Hawaii under their own country names, so a state code
            ' of AK or HI swaps the country. ButtonDisp_Click does the reverse mapping before
            ' calling here. Together they make a search with United States plus state AK match the
            ' same rows as one on country Alaska.
            If StateCode = "HI" Then Country = "Hawaii (islands)"


            ' ------------------------------------------------
            ' Change the button ..
            ' ------------------------------------------------
            ButtonDisp.Enabled = False
            ' Buttons are disabled and repainted at once, as in DisplayDxRecords. The title bar is
            ' reset here to TitleBarCaption instead of blank.
            ButtonDisp.Refresh()
            ButtonExit.Enabled = False
            ButtonExit.Refresh()

            ' ------------------------------------------------
            Me.Text = TitleBarCaption

            ' ------------------------------------------------
            LabDone.Visible = True
            LabDone.Text = "still working"
            LabDone.Refresh()

            ' ------------------------------------------------
            ListViewLog.Items.Clear()
            ListViewLog.Visible = True
            ListViewLog.Refresh()

            ' ------------------------------------------------
            ButtonExit.Text = "try again"


            ' ------------------------------------------------
            SqlQuery = "SELECT * FROM CallBookTable WHERE "
            '
            SqlCriterion = ""
            EndOfTime = ""
            ' ------------------------------------------------
            NumMat = 0
            ' ------------------------------------------------


            ' For USA stations ..
            ' -------------------------
            ' 'LIKE' gives a wildcard "all beginning with" search.
            ' -------------------------
            If LastName.Length > 1 Then
                ' Name, city, zip and grid use prefix matches. The longer criteria are joined with
                ' AND, so a row must satisfy every one that is set. For example, LastName "Ga"
                ' with state "TX" gives "LastName Like 'Ga%'  AND State = 'TX' ".
                SqlCriterion &= "LastName Like '" & SqlQuoted(LastName) & "%' "
            End If

            If City.Length > 1 Then
                If SqlCriterion <> "" Then SqlCriterion &= " AND "
                SqlCriterion &= "City Like '" & SqlQuoted(City) & "%' "
            End If

            ' County applies only while its box is enabled, which happens only for United States.
            ' A county kept from before switching to Canada is therefore not sent.
            If County.Length > 1 And TbCounty.Enabled Then
                If SqlCriterion <> "" Then SqlCriterion &= " AND "
                SqlCriterion &= "County = '" & SqlQuoted(County) & "' "
            End If

            ' Only a two-letter code is used. The code comes from Arr_Svst_StateCode through the
            ' state combo, or from the AK/HI mapping in ButtonDisp_Click.
            If StateCode.Length = 2 Then
                If SqlCriterion <> "" Then SqlCriterion &= " AND "
                SqlCriterion &= "State = '" & SqlQuoted(StateCode) & "' "
            End If

            If Zip.Length > 1 And TbZip.Enabled Then
                If SqlCriterion <> "" Then SqlCriterion &= " AND "
                SqlCriterion &= "Zip Like '" & SqlQuoted(Zip) & "%' "
            End If

            If Country.Length > 2 Then
                If SqlCriterion <> "" Then SqlCriterion &= " AND "
                SqlCriterion &= "Country = '" & SqlQuoted(Country) & "' "
            End If

            If Grid.Length > 1 And TbGrid.Enabled Then
                If SqlCriterion <> "" Then SqlCriterion &= " AND "
                SqlCriterion &= "Grid Like '" & SqlQuoted(Grid) & "%' "
            End If

            If HisClass.Length > 1 And ComboClass.Enabled Then
                If SqlCriterion <> "" Then SqlCriterion &= " AND "
                SqlCriterion &= "Class = '" & SqlQuoted(HisClass) & "' "
            End If

            ' Any non-empty type is used, because the combo handler saves the trimmed item text
            ' and the length check is > 0 rather than > 1.
            If TypeStation.Length > 0 And ComboTypeStation.Enabled Then
                If SqlCriterion <> "" Then SqlCriterion &= " AND "
                SqlCriterion &= "TypeStation = '" & SqlQuoted(TypeStation) & "' "
            End If

            ' Previous call needs at least three characters, matching LostFocus, which blanks
            ' shorter entries. It is only sent while the box is enabled, which is only for United
            ' States.
            If PrevCall.Length > 2 And TbPrevCall.Enabled Then
                If SqlCriterion <> "" Then SqlCriterion &= " AND "
                SqlCriterion &= "PrevCall = '" & SqlQuoted(PrevCall) & "' "
            End If

            ' ------------------------------------------------
            ' No need to continue if ALL of the search criteria are empty.         
            ' ------------------------------------------------
            If SqlCriterion = "" Then GoTo Bypass

            ' ------------------------------------------------------
            ' Build the sql where-clause string ..
            ' ------------------------------------------------------
            SqlString = SqlQuery & SqlCriterion
            ' Same connection routine as the DX search, but with the US/VE callbook path. When no
            ' rows are found, the code jumps to Bypass so Country is still restored.
            Call CreateConnectionToDb(FullNameOfDocDirUsVeDb, SqlString, "read", "N")
            If FoundDbRecords = False Then GoTo Bypass
            ' ------------------------------------------------------
            Do While DbDataReader.Read()
                ' ------------------------------------------------------
                ' Get the next record ..
                ' ------------------------------------------------------

                ' ==================================
                ' individual fields
                ' ==================================
                CallSign = DbDataReader("Call").ToString
                '
                LastName_OrCompany = JgCap(DbDataReader("LastName").ToString())
                '
                FrstName = JgCap(DbDataReader("FirstName").ToString())
                '
                CityName = JgCap(DbDataReader("City").ToString())
                '
                CountyName = JgCap(DbDataReader("County").ToString())   ' aka. independent city, i.e., does not belong to a county.
                '
                StateCoded = DbDataReader("State").ToString().ToUpper()
                '
                ZipCode = DbDataReader("Zip").ToString().ToUpper()
                '
                CntyName = DbDataReader("Country").ToString()
                '
                Lat = DbDataReader("Latitude").ToString().ToUpper()
                Longg = DbDataReader("Longitude").ToString().ToUpper()
                ' The stored grid is used as is, unlike the DX search, which computes one.
                ' Latitude and longitude are read but are not placed in the row.
                GridSq = DbDataReader("Grid").ToString().ToUpper()
                '
                ClassOfLicense = DbDataReader("Class").ToString()
                '
                TypeOfStation = DbDataReader("TypeStation").ToString()
                '
                ClubTrustee = DbDataReader("ClubTrustee").ToString.ToUpper
                '
                PreviousCall = DbDataReader("PrevCall").ToString.ToUpper

                ' ------------------------------------------------------
                Lvg = ListViewLog.Items.Add(CallSign, 0)
                '
                Lvg.SubItems.Add(LastName_OrCompany)
                ' The 12 subitems follow the header order, from last-name through previous-call,
                ' with the call sign as the item text in column 1. Adding, removing or reordering
                ' a header means changing this list too.
                Lvg.SubItems.Add(FrstName)
                Lvg.SubItems.Add(CityName)
                Lvg.SubItems.Add(CountyName)
                Lvg.SubItems.Add(StateCoded)
                Lvg.SubItems.Add(ZipCode)
                Lvg.SubItems.Add(CntyName)
                Lvg.SubItems.Add(GridSq)
                Lvg.SubItems.Add(ClassOfLicense)
                Lvg.SubItems.Add(TypeOfStation)
                Lvg.SubItems.Add(ClubTrustee)
                Lvg.SubItems.Add(PreviousCall)

                ' Same 5000-row cap as the DX search.
                NumMat += 1
                If NumMat >= DispLimit Then Exit Do

            Loop

            ' ------------------------------------------------------
            If DbDataReader.IsClosed = False Then DbDataReader.Close()
            DbConnection.Close()
            DbConnection.Dispose()

' Reached after the read loop, or directly by the GoTo when there is no criterion or no rows. This
' ensures the Country value changed for AK/HI is put back on those paths, so the next search
' starts from the user's choice.
Bypass:

            TestNoCrit = "records found  "
            ' Restores the country saved at the start, for example Alaska goes back to United
            ' States after a state AK search.
            Country = OrigCountry


        Catch ex As Exception
            Dim ExMsg As String = ex.Message.ToString
            MessageBoxText = "FormSrch  ..  Display-Us-Ve-Records" & vbCrLf & vbCrLf & ExMsg
            CommonErrorAbortRoutine()
        End Try

    End Sub
    ' ==========================================================================================
    Private Sub ReSizeTheForm()
        ' =============================
        ' Resize the form and the controls-on-the-form ..
        ' at runtime ..
        ' =============================
        Try

            ' ------------------------------------------------------------------------
            ' Position and size this form ..
            ' ------------------------------------------------------------------------
            Me.Top = FormTop
            ' Form position and size come from shared values set elsewhere. Every other control is
            ' then placed relative to LabHint, LabRtEdge and LabBot.
            Me.Left = FormLeft
            Me.Width = FormWidth
            Me.Height = FormHeight


            ' =============================================================================
            ' Widths and heights are scaled by the screen ratios.  We increase
            ' fonts sizes, but do NOT make fonts smaller.
            ' =============================================================================
            Dim ScrFont As System.Drawing.Font
            ' The font is only ever 12, 14 or 16 points, chosen from the screen ratios. Both
            ' ratios must pass a step; for example, width 1.4 and height 1.2 give 14, because only
            ' the first test passes.
            Dim DefFontSize As Single
            Dim RowHt As Integer
            ' -----------------------------------------------------
            DefFontSize = 12
            ' -----------------------------------------------------
            If ScrWidRatio > 1.16 And ScrHtRatio > 1.16 Then DefFontSize = 14
            ' The 16-point test comes second and overrides the 14 set above when both ratios
            ' exceed 1.33. For example, both at 1.5 give 16.
            If ScrWidRatio > 1.33 And ScrHtRatio > 1.33 Then DefFontSize = 16
            ' -----------------------------------------------------
            ScrFont = New Font(TbDummy.Font.Name, DefFontSize, TbDummy.Font.Style, TbDummy.Font.Unit)

            Dim RtEdge As Integer  ' RtEdge ~ Right Edge.

            ' ------------------------------------------------------------------------
            ' Note:  Make a first pass at sizing the width of the form.
            ' ------------------------------------------------------------------------
            RtEdge = CInt(16 * ScrWidRatio)

            ' ------------------------------------------------------------------------
            ' Move the far-right-edge indicator to the right edge of the
            ' form.  Then use the label-right-edge as a reference point.
            ' ------------------------------------------------------------------------
            LabRtEdge.BorderStyle = BorderStyle.None
            ' The hidden strip docked to the right marks the right margin. Its Left, read after
            ' docking, is the reference used to right-align the exit button and to set the list
            ' width.
            LabRtEdge.Width = CInt(16 * ScrWidRatio)
            LabRtEdge.Dock = DockStyle.Right
            LabRtEdge.Visible = False
            Dim LabRtEdgeLeft As Integer = LabRtEdge.Left

            ' ------------------------------------------------------------------------
            ' The row height follows the height of a textbox in the scaled font.
            ' ------------------------------------------------------------------------
            TbDummy.Font = ScrFont
            ' TbDummy is given the scaled font first so its height follows the font, and that
            ' height becomes the row height for every label, box, combo and button below.
            RowHt = TbDummy.Height


            ' ------------------------------------------------
            ' The notice across the top.
            ' ------------------------------------------------
            LabHint.Top = CInt(20 * ScrHtRatio)
            LabHint.Left = RtEdge
            LabHint.Font = ScrFont
            LabHint.Width = CInt(LabHint.Width * ScrWidRatio)
            LabHint.Height = RowHt


            ' ------------------------------------------------
            ' First label in column 1 ..
            ' ------------------------------------------------
            LabLastName.Top = LabHint.Top + LabHint.Height + 4 * FormRowSpace
            ' Rows are stacked top-down, each from the previous row's Top and Height. A gap of 4 *
            ' FormRowSpace separates groups of fields, and a single FormRowSpace separates rows
            ' within a group.
            LabLastName.Left = LabHint.Left
            LabLastName.Font = ScrFont
            LabLastName.Width = CInt(LabLastName.Width * ScrWidRatio)
            LabLastName.Height = RowHt

            ' ------------------------------------------------
            ' Column 2.
            ' ------------------------------------------------
            TbLastName.Top = LabLastName.Top
            TbLastName.Left = LabLastName.Left + LabLastName.Width + FormColSpace
            TbLastName.Font = ScrFont
            TbLastName.Height = RowHt


            ' ------------------------------------------------
            ' Second label in column 1 ..
            ' ------------------------------------------------
            LabCity.Top = LabLastName.Top + LabLastName.Height + 4 * FormRowSpace
            LabCity.Left = LabLastName.Left
            LabCity.Font = ScrFont
            LabCity.Width = LabLastName.Width
            LabCity.Height = RowHt

            ' ------------------------------------------------
            ' Column 2.
            ' ------------------------------------------------
            TbCity.Top = LabCity.Top
            TbCity.Left = TbLastName.Left
            TbCity.Font = ScrFont
            TbCity.Height = RowHt


            ' ------------------------------------------------
            ' Third label in column 1 ..
            ' ------------------------------------------------
            LabCounty.Top = LabCity.Top + LabCity.Height + FormRowSpace + 0
            LabCounty.Left = LabLastName.Left
            LabCounty.Font = ScrFont
            LabCounty.Width = LabLastName.Width
            LabCounty.Height = RowHt

            ' ------------------------------------------------
            ' Column 2.
            ' ------------------------------------------------
            TbCounty.Top = LabCounty.Top
            TbCounty.Left = TbLastName.Left
            TbCounty.Font = ScrFont
            ' The scaled county width is set first because the other column-2 boxes and the state,
            ' zip and country combos copy it below. Moving this line after them would give them
            ' their unscaled designer width.
            TbCounty.Width = CInt(TbCounty.Width * ScrWidRatio)
            TbCounty.Height = RowHt

            ' ------------------------------------------------
            LabCountyH.Top = LabCounty.Top + 1     ' Add one to get a better Y-pos match.
            ' The hint label sits after the county box, so its Left depends on TbCounty's width
            ' being final.
            LabCountyH.Left = TbCounty.Left + TbCounty.Width + 2 * FormColSpace
            LabCountyH.Font = ScrFont
            ' ------------------------------------------------
            LabCountyH.Width = CInt(LabCountyH.Width * ScrWidRatio)
            LabCountyH.BorderStyle = BorderStyle.None
            LabCountyH.Height = RowHt

            ' =========================================================================================
            ' Column-2 TextBoxes use the width of TbCounty.
            ' =========================================================================================
            TbLastName.Width = TbCounty.Width
            ' ------------------------------------------------
            TbCity.Width = TbCounty.Width

            ' ------------------------------------------------
            ' Next label in column 1 ..
            ' ------------------------------------------------
            LabState.Top = LabCounty.Top + LabCounty.Height + FormRowSpace + 0
            LabState.Left = LabLastName.Left
            LabState.Font = ScrFont
            LabState.Width = LabLastName.Width
            LabState.Height = RowHt

            ' ------------------------------------------------
            ' Column 2.
            ' ------------------------------------------------
            ComboState.Top = LabState.Top
            ComboState.Left = TbLastName.Left
            ComboState.Font = ScrFont
            ComboState.Width = TbCounty.Width
            ComboState.Height = RowHt


            ' ------------------------------------------------
            ' Next label in column 1 ..
            ' ------------------------------------------------
            LabZip.Top = LabState.Top + LabState.Height + FormRowSpace + 0
            LabZip.Left = LabLastName.Left
            LabZip.Font = ScrFont
            LabZip.Width = LabLastName.Width
            LabZip.Height = RowHt

            ' ------------------------------------------------
            ' Column 2.
            ' ------------------------------------------------
            TbZip.Top = LabZip.Top
            TbZip.Left = TbLastName.Left
            TbZip.Font = ScrFont
            TbZip.Width = TbCounty.Width
            TbZip.Height = RowHt

            ' ------------------------------------------------
            ' Next label in column 1 ..
            ' ------------------------------------------------
            LabCountry.Top = LabZip.Top + LabZip.Height + FormRowSpace + 0
            LabCountry.Left = LabLastName.Left
            LabCountry.Font = ScrFont
            LabCountry.Width = LabLastName.Width
            LabCountry.Height = RowHt

            ' ------------------------------------------------
            ' Column 2.
            ' ------------------------------------------------
            ComboCountry.Top = LabCountry.Top
            ComboCountry.Left = TbLastName.Left
            ComboCountry.Font = ScrFont
            ComboCountry.Width = TbCounty.Width
            ComboCountry.Height = RowHt


            ' ------------------------------------------------
            ' Next label in column 1 ..
            ' ------------------------------------------------
            LabGrid.Top = LabCountry.Top + LabCountry.Height + 4 * FormRowSpace
            LabGrid.Left = LabLastName.Left
            LabGrid.Font = ScrFont
            LabGrid.Width = LabLastName.Width
            LabGrid.Height = RowHt

            ' ------------------------------------------------
            ' Column 2.
            ' ------------------------------------------------
            TbGrid.Top = LabGrid.Top
            TbGrid.Left = TbLastName.Left
            TbGrid.Font = ScrFont
            ' Grid's own scaled width is reused by TbPrevCall below. The widths here multiply the
            ' control's current width, so this routine is meant to run once, from Load; each extra
            ' call would scale them again.
            TbGrid.Width = CInt(TbGrid.Width * ScrWidRatio)
            TbGrid.Height = RowHt
            ' ------------------------------------------------
            LabGridH.Top = LabGrid.Top + 1     ' Add one to get a better Y-pos match.
            LabGridH.Left = TbGrid.Left + TbGrid.Width + 2 * FormColSpace
            LabGridH.Font = ScrFont
            ' ------------------------------------------------
            LabGridH.Width = CInt(LabGridH.Width * ScrWidRatio)
            LabGridH.BorderStyle = BorderStyle.None
            LabGridH.Height = RowHt


            ' ------------------------------------------------
            ' Next label in column 1 ..
            ' ------------------------------------------------
            LabClass.Top = LabGrid.Top + LabGrid.Height + 4 * FormRowSpace
            LabClass.Left = LabLastName.Left
            LabClass.Font = ScrFont
            LabClass.Width = LabLastName.Width
            LabClass.Height = RowHt

            ' ------------------------------------------------
            ' Column 2.
            ' ------------------------------------------------
            ComboClass.Top = LabClass.Top
            ComboClass.Left = TbLastName.Left
            ComboClass.Font = ScrFont
            ComboClass.Width = CInt(ComboClass.Width * ScrWidRatio)
            ComboClass.Height = RowHt


            ' ------------------------------------------------
            ' Next label in column 1 ..
            ' ------------------------------------------------
            LabTypeStation.Top = LabClass.Top + LabClass.Height + FormRowSpace
            LabTypeStation.Left = LabLastName.Left
            LabTypeStation.Font = ScrFont
            LabTypeStation.Width = LabLastName.Width
            LabTypeStation.Height = RowHt

            ' ------------------------------------------------
            ' Column 2.
            ' ------------------------------------------------
            ComboTypeStation.Top = LabTypeStation.Top
            ComboTypeStation.Left = TbLastName.Left
            ComboTypeStation.Font = ScrFont
            ' Station type copies the class combo's scaled width so the two combos line up.
            ComboTypeStation.Width = ComboClass.Width
            ComboTypeStation.Height = RowHt


            ' -------------------------------------------------------------------------------------------
            ' Next label in column 1 ..
            ' -------------------------------------------------------------------------------------------
            LabPrevCall.Top = LabTypeStation.Top + LabTypeStation.Height + 4 * FormRowSpace
            LabPrevCall.Left = LabLastName.Left
            LabPrevCall.Font = ScrFont
            LabPrevCall.Width = LabLastName.Width
            LabPrevCall.Height = RowHt

            ' -------------------------------------------------------------------------------------------
            ' Column 2.
            ' -------------------------------------------------------------------------------------------
            TbPrevCall.Top = LabPrevCall.Top
            TbPrevCall.Left = TbLastName.Left
            TbPrevCall.Font = ScrFont
            TbPrevCall.Width = TbGrid.Width
            TbPrevCall.Height = RowHt


            ' ------------------------------------------------
            ' A dummy just to the right of the PrevCall textbox to
            ' get tab (or backtab) to move to PrevCall from Listview.
            ' ------------------------------------------------
            TbDummy.Top = LabPrevCall.Top
            TbDummy.Left = TbPrevCall.Left + TbPrevCall.Width + FormColSpace
            TbDummy.Visible = False

            ' ------------------------------------------------
            ' A dummy to the right of the dummy PrevCall textbox to
            ' get tab (or backtab) to move from Listview to Exit button.
            ' ------------------------------------------------
            PanelNoFoc.Top = LabPrevCall.Top
            PanelNoFoc.Left = TbDummy.Left + TbDummy.Width + 2
            PanelNoFoc.Visible = False


            ' ========================================================================================
            ' The bottom edge indicator.
            ' ========================================================================================
            '
            ' Note ..
            '  The Dock Property of a Control specifies to which edges
            '  of the container its placed.
            '   Control.DockProperty.  ==>   top  or  bottom  or  left  or  right.

            ' ------------------------------------------------
            LabBot.BorderStyle = BorderStyle.None
            ' The hidden strip docked to the bottom is the lower reference. The bottom button row
            ' is placed one row height above its Top.
            LabBot.Height = CInt(20 * ScrHtRatio)
            LabBot.Dock = DockStyle.Bottom
            LabBot.Visible = False


            ' ------------------------------------------------
            ' All the buttons on the bottom row.
            ' ------------------------------------------------
            ButtonDisp.Top = LabBot.Top - RowHt                 ' Next up.
            ' The Display button is left-aligned with the hint. LabDone follows to its right, and
            ' the exit and notes buttons are placed from the right margin.
            ButtonDisp.Left = LabHint.Left
            ButtonDisp.Font = ScrFont
            ButtonDisp.Width = CInt(ButtonDisp.Width * ScrWidRatio)
            ButtonDisp.Height = RowHt


            ' ------------------------------------------------
            LabDone.Top = ButtonDisp.Top             ' Same row as the Display Button.
            LabDone.Left = ButtonDisp.Left + ButtonDisp.Width + 2 * FormColSpace
            LabDone.Font = ScrFont
            LabDone.Width = CInt(LabDone.Width * ScrWidRatio)
            LabDone.Height = RowHt


            ' ------------------------------------------------
            ButtonExit.Font = ScrFont
            ButtonExit.Top = ButtonDisp.Top          ' Same row as the Display Button.
            ButtonExit.Width = CInt(ButtonExit.Width * ScrWidRatio)
            ' The exit button's right edge touches LabRtEdge, and the notes button is placed to
            ' its left with a gap of 4 * FormColSpace.
            ButtonExit.Left = LabRtEdgeLeft - ButtonExit.Width
            ButtonExit.Height = RowHt


            ' ------------------------------------------------
            ButtonQm.Font = ScrFont
            ButtonQm.Top = ButtonDisp.Top            ' Same row as the Display Button.
            ButtonQm.Width = CInt(ButtonQm.Width * ScrWidRatio)
            ButtonQm.Left = ButtonExit.Left - ButtonQm.Width - 4 * FormColSpace
            ButtonQm.Height = RowHt


            ' =========================================================================================
            ' The query results.
            ' =========================================================================================
            ' ------------------------------------------------
            ListViewLog.Top = LabHint.Top
            ListViewLog.Left = LabHint.Left
            ListViewLog.Font = ScrFont
            ' The list spans from the left margin (RtEdge, 16 scaled pixels) to the right-edge
            ' strip.
            ListViewLog.Width = LabRtEdgeLeft - RtEdge
            ' The height runs from the top of the hint to the bottom of the previous-call row, so
            ' the list exactly covers the criteria area when shown.
            ListViewLog.Height = LabPrevCall.Top + LabPrevCall.Height - LabHint.Top
            ListViewLog.BringToFront()
            ' The list starts hidden and is brought to the front, so a display routine showing it
            ' covers the input controls.
            ListViewLog.Visible = False

        Catch ex As Exception
            Dim ExMsg As String = ex.Message.ToString
            MessageBoxText = "FormSrch  ..  ReSize-The-Form" & vbCrLf & vbCrLf & ExMsg
            CommonErrorAbortRoutine()
        End Try
    End Sub
    ' ==========================================================================================
    Private Sub ButtonDisp_Click(sender As Object, e As EventArgs) Handles ButtonDisp.Click

        ' Runs the search. It maps Alaska and Hawaii to their state codes, picks the callbook or
        ' DX routine, auto-sizes the columns within their limits, writes the count to LabDone and
        ' re-enables the exit button.
        Try
            Dim Lvg As New ListViewItem
            Dim ColW As Integer
            Dim MaxW As Integer

            ' The same all-empty test as the Display-button checks. A click with no criterion
            ' returns before any button is disabled.
            Dim TestText As String = LastName + City + County + StateCode + Zip
            TestText &= Country + Grid + HisClass + TypeStation + PrevCall
            TestText = TestText.Trim
            If TestText = "" Then Exit Sub

            ' -----------------------------------------------
            Dim OrigStateCode As String = StateCode    ' Save the state code.
            ' Alaska and Hawaii are searched in the callbook by state as well as by country.
            ' StateCode is set here and restored after the search, so the user's state choice is
            ' kept. For example, country Alaska with no state searches State = 'AK' AND Country =
            ' 'Alaska'.
            If Country = "Alaska" Then StateCode = "AK"
            If Country = "Hawaii (islands)" Then StateCode = "HI"

            ' -----------------------------------------------
            If Country = "United States" Or
                    Country = "Canada" Or
                    Country = "Alaska" Or
                    Country = "Hawaii (islands)" Then
                ' Only these four countries use the callbook; any other country name goes to the
                ' DX table.
                DisplayUsVeRecords()
            Else
                DisplayDxRecords()
            End If
            ' Restores the state code saved before the Alaska/Hawaii mapping.
            StateCode = OrigStateCode

            ' -----------------------------------------------
            TestText = "records found  "

            ' -----------------------------------------------
            ' Resize the columns ..
            ' -----------------------------------------------
            ListViewLog.AutoResizeColumns(ColumnHeaderAutoResizeStyle.HeaderSize)
            '
            Dim MaxCols As Integer
            ' After auto-sizing to the headers, each column gets 5 extra pixels and is then capped
            ' at its designed width. For example, a call column sized to 200 becomes 205 and is
            ' cut back to 180, while a state column sized to 50 becomes 55 and stays there.
            MaxCols = ListViewLog.Columns.Count
            For C As Integer = 1 To MaxCols
                ColW = ListViewLog.Columns.Item(C - 1).Width
                ListViewLog.Columns.Item(C - 1).Width = ColW + 5
                MaxW = ArrMaxColWidths(C)
                If ListViewLog.Columns.Item(C - 1).Width > MaxW Then
                    ListViewLog.Columns.Item(C - 1).Width = MaxW
                End If
            Next

            ' -----------------------------------------------
            If NumMat >= 5000 Then
                ' The display routines stop at 5000 rows, so a count of 5000 is shown as "> 5000"
                ' rather than as an exact number.
                TestText &= "> 5000"
            Else
                TestText &= "..  "
                TestText &= NumMat.ToString
            End If

            ' -----------------------------------------------
            ButtonExit.Enabled = True
            ' For example, 12 matches show "records found  ..  12". Only the exit button is
            ' enabled again here, now labelled "try again".
            LabDone.Text = TestText
            '

            ' -----------------------------------------------
            If NumMat > 0 Then
                ' The notes button is enabled only when there are rows to sort. The "try again"
                ' path of the exit button disables it again.
                ButtonQm.Enabled = True
            End If


        Catch ex As Exception
            Dim ExMsg As String = ex.Message.ToString
            MessageBoxText = "FormSrch  ..  Button-Disp-Click" & vbCrLf & vbCrLf & ExMsg
            CommonErrorAbortRoutine()
        End Try

    End Sub
    ' =============================================================================
    Private Sub ButtonExit_Click(sender As Object, e As EventArgs) Handles ButtonExit.Click
        ' The exit button has two roles, chosen by its text. After a search it reads "try again"
        ' and hides the results; otherwise it returns to the main form. Since Load makes it the
        ' CancelButton, Esc does the same.
        Try
            Dim TestTb As String
            Dim WhereXInAB As Integer

            ' -------------------------------------------
            TestTb = ButtonExit.Text
            ' The match ignores case and finds the phrase anywhere in the button text.
            WhereXInAB = TestTb.IndexOf("try again", System.StringComparison.CurrentCultureIgnoreCase)
            If WhereXInAB >= 0 Then
                LabDone.Visible = False
                ListViewLog.Visible = False
                ButtonQm.Enabled = False
                ' Hiding the list shows the criteria again, with their saved values kept for the
                ' next search. The new caption makes the next click leave the form.
                ButtonExit.Text = "go back to the main screen"
            Else
                ' Sets the shared return marker before showing the main form and calling its
                ' ReturningFromAnotherForm routine, then hides this form rather than closing it.
                ReturningToFormMmFrom = "Other-Search"
                FormMm.Show()
                Me.Hide()
                FormMm.ReturningFromAnotherForm()
            End If


        Catch ex As Exception
            Dim ExMsg As String = ex.Message.ToString
            MessageBoxText = "FormSrch  ..  Button-Exit-Click" & vbCrLf & vbCrLf & ExMsg
            CommonErrorAbortRoutine()
        End Try
    End Sub
    ' =============================================================================
    Private Sub ButtonQm_Click(sender As Object, e As EventArgs) Handles ButtonQm.Click
        ' Shows a note on sorting by a clicked column header and dragging headers, through the
        ' shared dialog routine with MessageBoxText and MessageBoxTitleBar set first.
        Dim Tittle As String : Dim T As String
        Tittle = "   Notes"
        T = "To sort the table by a different column," & vbCrLf &
            "click on the column name in the gray title bar at the top of the table." & vbCrLf & vbCrLf &
            "You can re-arrange the columns by dragging the column name."
        MessageBoxText = T : MessageBoxTitleBar = Tittle
        Call DispWarningOrNoteDialogBox("h", "N", "N", MessageBoxTitleBar, False, False, "ok")
    End Sub
    ' =============================================================================
    Private Sub ComboState_SelectedIndexChanged(sender As Object, e As EventArgs) _
        Handles ComboClass.SelectedIndexChanged, ComboCountry.SelectedIndexChanged, ComboState.SelectedIndexChanged, ComboTypeStation.SelectedIndexChanged

        ' =======================================
        '  Do not read the combo boxes while they are being populated,
        '  else errors.
        ' =======================================
        Try
            Dim TestS As String
            Dim R As Integer

            ' One handler serves all four combos and decides which one changed by checking
            ' ActiveControl. A change made while none of them has focus, other than during
            ' loading, falls through to BadCombo.
            If FormLoading = True Then
                ' The combo boxes are being populated.
            ElseIf (Me.ActiveControl Is ComboState) Then
                TestS = ComboState.Text.Trim
                If TestS = "" Then StateCode = ""
                If TestS <> "" Then
                    ' The state name is looked up in Arr_Svst_StateName, not by the combo's index,
                    ' so the blank first item added in Load does not shift the rows. A blank
                    ' choice clears StateCode.
                    IndexOfRowXinArrayX(Arr_Svst_StateName, TestS, R)
                    ' A row outside 0 to NumArrSvstRecords jumps into the Else branch, where an
                    ' exception is thrown and handled by the Catch.
                    If R < 0 Or R > NumArrSvstRecords Then GoTo BadCombo
                    StateCode = Arr_Svst_StateCode(R)
                End If
            ElseIf (Me.ActiveControl Is ComboCountry) Then
                Country = ComboCountry.Text.Trim
                ' Fields that apply only to US/Canada callbook records are hidden and disabled for
                ' any other country. Hiding does not clear their stored values; DisplayDxRecords
                ' reads only LastName, City and Country, and DisplayUsVeRecords skips a disabled box.
                If Country <> "United States" And Country <> "Canada" Then
                    LabLastName.Text = " first name"
                    TbCounty.Enabled = False : TbCounty.Visible = False : LabCountyH.Visible = False
                    ComboState.Enabled = False : ComboState.Visible = False
                    TbZip.Enabled = False : TbZip.Visible = False
                    TbGrid.Enabled = False : TbGrid.Visible = False : LabGridH.Visible = False : LabGridH.Visible = False
                    ComboClass.Enabled = False : ComboClass.Visible = False
                    ComboTypeStation.Enabled = False : ComboTypeStation.Visible = False
                    TbPrevCall.Enabled = False : TbPrevCall.Visible = False
                ElseIf Country = "United States" Or Country = "Canada" Then
                    LabLastName.Text = " last name"
                    If Country = "United States" Then
                        TbCounty.Enabled = True : TbCounty.Visible = True : LabCountyH.Visible = True
                    Else
                        TbCounty.Enabled = False : TbCounty.Visible = False : LabCountyH.Visible = False
                    End If
                    ComboState.Enabled = True : ComboState.Visible = True
                    TbZip.Enabled = True : TbZip.Visible = True
                    TbGrid.Enabled = True : TbGrid.Visible = True : LabGridH.Visible = True : LabGridH.Visible = True
                    ComboClass.Enabled = True : ComboClass.Visible = True
                    ComboTypeStation.Enabled = True : ComboTypeStation.Visible = True
                    If Country = "United States" Then
                        TbPrevCall.Enabled = True : TbPrevCall.Visible = True
                    Else
                        TbPrevCall.Enabled = False : TbPrevCall.Visible = False
                    End If
                End If

            ElseIf (Me.ActiveControl Is ComboClass) Then
                HisClass = ComboClass.Text.Trim

            ElseIf (Me.ActiveControl Is ComboTypeStation) Then
                TypeStation = ComboTypeStation.Text.Trim

            Else
BadCombo:
                ' This throw is also the target of BadCombo. Both cases end in the Catch, which
                ' reports the error through CommonErrorAbortRoutine.
                Throw New System.Exception
            End If

            ' ----------------------------------------------------------
            ' Enable the display button only when there is a criterion.
            ' ----------------------------------------------------------
            TestS = LastName + City + County + StateCode + Zip
            ' Country is included, and it is never empty after Load, so this test alone usually
            ' enables Display. The county-without-state rule below is what keeps it disabled.
            TestS &= Country + Grid + HisClass + TypeStation
            TestS &= PrevCall
            TestS = TestS.Trim
            ' A county without a state disables the display button while the county box is
            ' offered. DisplayUsVeRecords also refuses a United States search in that case,
            ' matching the "also requires the state" hint.
            If County <> "" And StateCode = "" And TbCounty.Enabled Then TestS = ""
            ' -------------------------------------------
            If TestS = "" Then
                ButtonDisp.Enabled = False
            Else
                ButtonDisp.Enabled = True
            End If


        Catch ex As Exception
            Dim ExMsg As String = ex.Message.ToString
            MessageBoxText = "FormSrch  ..  ComboBox-State-Selected-Index-Changed" & vbCrLf & vbCrLf & ExMsg
            CommonErrorAbortRoutine()
        End Try

    End Sub

    ' =============================================================================
    Private Sub ListViewLog_Click(sender As Object, e As EventArgs) Handles ListViewLog.Click
        Try
            ' A single click with exactly one row selected copies that row's call sign, the item
            ' text, to the clipboard. Multiple or no selections are ignored.
            Dim SelectedIs As Integer = ListViewLog.SelectedItems.Count
            If SelectedIs <> 1 Then Exit Sub

            ' -------------------------------------------------------------
            Dim TestText As String = ListViewLog.SelectedItems.Item(0).Text.Trim
            My.Computer.Clipboard.SetText(TestText)


        Catch ex As Exception
            Dim ExMsg As String = ex.Message.ToString
            MessageBoxText = "FormSrch  ..  ListViewLog-Click" & vbCrLf & vbCrLf & ExMsg
            CommonErrorAbortRoutine()
        End Try
    End Sub
    ' =============================================================================
    Private Sub ListViewLog_ColumnClick(sender As Object, e As ColumnClickEventArgs) Handles ListViewLog.ColumnClick
        Try

            ' Sorting fewer than two rows would change nothing, so the click is ignored.
            Dim Col As Integer = e.Column
            ' -----------------------------------------------------------------
            If ListViewLog.Items.Count < 2 Then
                Exit Sub
            End If

            ' ---------------------------------------------------------
            ' Determine the sort-order of the column ..
            ' ---------------------------------------------------------
            Dim NextSort As SortOrder
            ' A first click on a column sorts it ascending and remembers it in LastColSorted. A
            ' second click on the same column sorts descending and forgets it, so a third click
            ' sorts ascending again. For example, clicking column 2 three times gives ascending,
            ' descending, ascending.
            If Col = LastColSorted Then
                NextSort = SortOrder.Descending
                LastColSorted = -1
            Else
                NextSort = SortOrder.Ascending
                ' Assigning a new sorter makes the ListView sort its rows with it. The column is
                ' compared as text, and Display is disabled afterwards until a criterion changes.
                LastColSorted = Col
            End If

            ' ---------------------------------------------------------
            Me.ListViewLog.ListViewItemSorter = New MyOwnListViewColSort(Col, "string", NextSort)

            ' ---------------------------------------------------------
            ButtonDisp.Enabled = False


        Catch ex As Exception
            Dim ExMsg As String = ex.Message.ToString
            MessageBoxText = "FormSrch  ..  ListViewLog-Column-Click" & vbCrLf & vbCrLf & ExMsg
            CommonErrorAbortRoutine()
        End Try

    End Sub
    ' =============================================================================
    Private Sub FormSrch_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Try

            ' ----------------------------------------------------------
            ' The Enter key moves the focus to the next control.
            ' ----------------------------------------------------------
            If e.KeyCode = Keys.Enter Then
                ' Enter acts like Tab, moving forward through tab-stop controls and wrapping from
                ' the last to the first. Suppressing the key press stops the Enter from reaching
                ' the text box or button that had focus.
                Me.SelectNextControl(Me.ActiveControl, True, True, True, True)
                e.SuppressKeyPress = True
            End If


        Catch ex As Exception
            Dim ExMsg As String = ex.Message.ToString
            MessageBoxText = "FormSrch  ..  Form-KeyDown" & vbCrLf & vbCrLf & ExMsg
            CommonErrorAbortRoutine()
        End Try
    End Sub
    ' =============================================================================
    Private Sub FormSrch_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try

            Dim StateStr As String
            Dim Ltmp As Integer
            Dim I As Integer

            ' ------------------------------------------------------------------------
            FormOthr.Close()
            ' FormOthr is closed and disposed before this form is laid out.
            FormOthr.Dispose()
            ' ------------------------------------------------------------------------
            ReSizeTheForm()
            ' ------------------------------------------------------------------------
            Me.Text = TitleBarCaption

            ' ------------------------------------------------------------------------
            LabDone.Visible = False

            ' ------------------------------------------------------------------------
            ' Add Columns to ListView ..
            ' ------------------------------------------------------------------------
            CreateListViewColumns()

            ' --------------------------------------------
            FormLoading = True
            ' --------------------------------------------


            ' ------------------------------------------------------------------------
            ' ComboState
            ' ------------------------------------------------------------------------
            ComboState.Items.Clear()
            ' A blank first item lets the user choose no state. Selecting it while FormLoading is
            ' True does not trigger the combo handler's logic.
            StateStr = ""
            ComboState.Items.Add(StateStr)
            For I = 0 To NumArrSvstRecords - 1
                StateStr = Arr_Svst_StateName(I).Trim
                ComboState.Items.Add(StateStr)
            Next
            ' -----------------------------------------------------------
            ComboState.SelectedIndex = 0   ' Zero-based.


            ' ------------------------------------------------------------------------
            ' ComboCountry
            ' ------------------------------------------------------------------------
            ComboCountry.Items.Clear()
            For I = 0 To NumArrSvctRecords - 1
                StateStr = Arr_Svct_Country(I)
                ComboCountry.Items.Add(StateStr)
            Next
            ' -----------------------------------------------------------
            Ltmp = ComboCountry.FindString("United States")
            ' FindString returns the first item beginning with the given text, or -1 when none
            ' does, in which case the first country is selected.
            If Ltmp < 0 Then Ltmp = 0
            ComboCountry.SelectedIndex = Ltmp   ' Zero-based.
            ' This value is overwritten a few lines below by the fixed reset to "United States",
            ' so the saved country does not depend on which combo item was found.
            Country = ComboCountry.Text.Trim


            ' -----------------------------------------------
            FormLoading = False


            ' -----------------------------------------------
            LastName = "" : City = ""
            ' All criteria start empty except the country. Display stays disabled until a
            ' LostFocus or combo change runs the criterion check.
            County = "" : StateCode = ""
            Zip = "" : Country = "United States"
            Grid = "" : HisClass = ""
            TypeStation = "" : Trustee = "" : PrevCall = ""

            ' -----------------------------------------------
            ButtonDisp.Enabled = False
            ' The notes button is only useful once there are rows, so it starts disabled and
            ' ButtonDisp_Click enables it.
            ButtonQm.Enabled = False

            ' ------------------------------------------------------------------------
            ' Assign the exit button as the escape-key form closer ..
            ' ------------------------------------------------------------------------
            Me.CancelButton = ButtonExit ' so the ESC key acts as well.

            ' ------------------------------------------------------------------------
            ReturningToFormMmFrom = "Other-Search"
            ' Focus starts in the last-name box, which also triggers its GotFocus hint and sets
            ' HadFocus.
            TbLastName.Select()


        Catch ex As Exception
            Dim ExMsg As String = ex.Message.ToString
            MessageBoxText = "FormSrch  ..  Form-Load" & vbCrLf & vbCrLf & ExMsg
            CommonErrorAbortRoutine()
        End Try

    End Sub
    ' =============================================================================
    Private Sub TbLastName_GotFocus(sender As Object, e As EventArgs) Handles TbCity.GotFocus, TbCounty.GotFocus, _
        TbPrevCall.GotFocus, TbGrid.GotFocus, TbLastName.GotFocus, TbZip.GotFocus

        Try
            ' The title bar shows an input example while the grid or last-name box has focus.
            ' LostFocus restores TitleBarCaption.
            If (Me.ActiveControl Is TbGrid) Then
                Me.Text = "  For Example:    EM37  or  EM37JE"
            ElseIf (Me.ActiveControl Is TbLastName) Then
                Dim T As String = "  For Example:    Gentry    (or)    Hill Valley Amateur Radio Club"
                Me.Text = T
            End If
            ' Saved so LostFocus can tell which box was just left, since ActiveControl has moved
            ' on by then.
            HadFocus = Me.ActiveControl.Name


        Catch ex As Exception
            Dim ExMsg As String = ex.Message.ToString
            MessageBoxText = "FormSrch  ..  Tb-LastName-GotFocus" & vbCrLf & vbCrLf & ExMsg
            CommonErrorAbortRoutine()
        End Try


    End Sub
    ' =============================================================================
    Private Sub TbLastName_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) _
        Handles TbCity.KeyDown, TbCounty.KeyDown, TbPrevCall.KeyDown, TbGrid.KeyDown, TbLastName.KeyDown, TbZip.KeyDown

        Try
            ' Marking Up and Down as handled keeps these arrow keys from being processed in the
            ' text boxes.
            If e.KeyCode = Keys.Up Or e.KeyCode = Keys.Down Then e.Handled = True


        Catch ex As Exception
            Dim ExMsg As String = ex.Message.ToString
            MessageBoxText = "FormSrch  ..  Tb-LastName-KeyDown" & vbCrLf & vbCrLf & ExMsg
            CommonErrorAbortRoutine()
        End Try

    End Sub
    ' =============================================================================
    Private Sub TbLastName_KeyPress(sender As Object, e As KeyPressEventArgs) _
        Handles TbCity.KeyPress, TbCounty.KeyPress, TbPrevCall.KeyPress, TbGrid.KeyPress, TbLastName.KeyPress, TbZip.KeyPress

        ' =================================
        ' Only accept the characters that are valid for each textbox.
        ' =================================
        Try
            Dim FindText As String
            Dim FoundPosn As Integer
            Dim IsMatch As Boolean
            Dim AcceptMe As String

            ' For grid square and previous call ..
            Dim CallLetters As String
            ' A Like pattern accepting one letter or digit, used for the grid and previous-call
            ' boxes. With Option Compare Text it also matches lowercase, although the key is
            ' uppercased first anyway.
            CallLetters = "[A-Z0-9]"
            ' ----------------------------------------------------------------
            ' For zip ..
            Dim ZipLetters As String
            ZipLetters = "ABCDEFGHIJKLMNOPQRSTUVWXYZ0123456789- "
            ' ----------------------------------------------------------------
            ' For names and other text ..
            Dim TextLetters As String
            ' The spaces between symbols are themselves accepted characters. Any key not in this
            ' string, such as ! or %, is rejected, including the single quote and the % that LIKE
            ' uses as a wildcard.
            TextLetters = "ABCDEFGHIJKLMNOPQRSTUVWXYZ0123456789 - , . / @ # $ & * _ + : < > ? ( ) [ ]"


            ' ------------------------------------------------------------------------
            ' Make it upper-case for the test.
            ' ------------------------------------------------------------------------
            FindText = e.KeyChar.ToString.ToUpper


            ' Backspace is always allowed so the user can delete, whichever box has focus.
            If FindText = ControlChars.Back Then   ' The backspace key.

            ElseIf (Me.ActiveControl Is TbGrid Or
                    Me.ActiveControl Is TbPrevCall) Then
                AcceptMe = CallLetters
                ' Each typed character is tested alone, so "e" becomes "E" and passes, while "-"
                ' fails and is dropped.
                IsMatch = FindText Like AcceptMe
                If Not IsMatch Then e.Handled = True

            Else
                ' ----------------------------------------------
                ' Is the character in the string of acceptable characters?
                ' ----------------------------------------------
                If (Me.ActiveControl Is TbZip) Then
                    AcceptMe = ZipLetters
                    ' IndexOf on the uppercased one-character string finds it in the allowed list.
                    ' A negative result marks the key as handled, so the character is never
                    ' inserted.
                    FoundPosn = AcceptMe.IndexOf(FindText)
                    If FoundPosn < 0 Then e.Handled = True
                Else
                    AcceptMe = TextLetters
                    FoundPosn = AcceptMe.IndexOf(FindText)
                    If FoundPosn < 0 Then e.Handled = True
                End If
            End If


        Catch ex As Exception
            Dim ExMsg As String = ex.Message.ToString
            MessageBoxText = "FormSrch  ..  Tb-LastName-KeyPress" & vbCrLf & vbCrLf & ExMsg
            CommonErrorAbortRoutine()
        End Try

    End Sub
    ' =============================================================================
    Private Sub TbLastName_LostFocus(sender As Object, e As EventArgs) Handles TbCity.LostFocus, TbCounty.LostFocus, _
        TbPrevCall.LostFocus, TbGrid.LostFocus, TbLastName.LostFocus, TbZip.LostFocus

        Try
            Dim Test1 As String : Dim TestGrid As String

            ' Each box's text is trimmed, saved into its field and written back to the box, and
            ' values too short to search on are blanked. Names, city and county need 2 characters,
            ' zip and previous call need 3, and grid must pass ValidGrid.
            If HadFocus = "TbLastName" Then
                LastName = TbLastName.Text.Trim
                If LastName.Length < 2 Then LastName = ""
                TbLastName.Text = LastName
            ElseIf HadFocus = "TbCity" Then
                City = TbCity.Text.Trim
                If City.Length < 2 Then City = ""
                TbCity.Text = City
            ElseIf HadFocus = "TbCounty" Then
                County = TbCounty.Text.Trim
                If County.Length < 2 Then County = ""
                TbCounty.Text = County

            ElseIf HadFocus = "TbZip" Then
                Zip = TbZip.Text.ToUpper.Trim
                If Zip.Length < 3 Then Zip = ""
                TbZip.Text = Zip
            ElseIf HadFocus = "TbGrid" Then
                TestGrid = TbGrid.Text.ToUpper.Trim
                ' A grid that fails ValidGrid is cleared rather than kept, so an invalid square
                ' never reaches the query.
                If Not ValidGrid(TestGrid) Then
                    TestGrid = ""
                End If
                Grid = TestGrid
                TbGrid.Text = Grid
            ElseIf HadFocus = "TbPrevCall" Then
                PrevCall = TbPrevCall.Text.ToUpper.Trim
                If PrevCall.Length < 3 Then PrevCall = ""
                TbPrevCall.Text = PrevCall
            End If

            ' -----------------------------------------------------
            Me.Text = TitleBarCaption

            ' ----------------------------------------------------------
            ' Enable the display button only when there is a criterion.
            ' ----------------------------------------------------------
            Test1 = LastName + City + County + StateCode + Zip
            Test1 &= Country + Grid + HisClass + TypeStation
            Test1 &= PrevCall
            Test1 = Test1.Trim
            If County <> "" And StateCode = "" And TbCounty.Enabled Then Test1 = ""
            ' -------------------------------------------
            If Test1 = "" Then
                ' Display is enabled only when some criterion is set and no county is waiting for
                ' a state.
                ButtonDisp.Enabled = False
            Else
                ButtonDisp.Enabled = True
            End If


        Catch ex As Exception
            Dim ExMsg As String = ex.Message.ToString
            MessageBoxText = "FormSrch  ..  Tb-LastName-Lost-Focus" & vbCrLf & vbCrLf & ExMsg
            CommonErrorAbortRoutine()
        End Try

    End Sub

End Class
