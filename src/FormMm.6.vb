Option Compare Text

Imports System.IO
Imports System.Math
Imports System.Net

Partial Public Class FormMm
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' LorR "L" fills the left panel, and any other value fills the right one. With Option Compare
    ''' Text, "l" also counts as left.
    ''' </summary>
    Private Sub DispDxSpots(ByVal LorR As String)                           'load the dx spots from the internet into the left or right list view

        Dim Item As ListViewItem                                            'an item for the list view box
        Dim WebResponse As WebResponse = Nothing
        Dim WebStream As Stream = Nothing
        Dim WebReader As StreamReader = Nothing

        Try

            If LorR = "L" Then LabXmtrLocL.Visible = False
            If LorR <> "L" Then LabXmtrLocR.Visible = False

            If LorR = "L" Then
                ' The list sits inside the outer picture box with a 20 pixel margin on every side,
                ' hence minus 40 in size and plus 20 in position.
                ListViewLeftDxSpots.Width = PicBoxLeftBlowUp.Width - 40        'that is the outside size
                ListViewLeftDxSpots.Height = PicBoxLeftBlowUp.Height - 40
                ListViewLeftDxSpots.Top = PicBoxLeftBlowUp.Top + 20
                ListViewLeftDxSpots.Left = PicBoxLeftBlowUp.Left + 20
                ListViewLeftDxSpots.BringToFront()
                ListViewLeftDxSpots.Visible = True
                ListViewLeftDxSpots.Enabled = True
            End If

            If LorR <> "L" Then
                ListViewRightDxSpots.Width = PicBoxRightBlowUp.Width - 40           'that is the outside size
                ListViewRightDxSpots.Height = PicBoxRightBlowUp.Height - 40
                ListViewRightDxSpots.Top = PicBoxRightBlowUp.Top + 20
                ListViewRightDxSpots.Left = PicBoxRightBlowUp.Left + 20
                ListViewRightDxSpots.BringToFront()
                ListViewRightDxSpots.Visible = True
                ListViewRightDxSpots.Enabled = True
            End If

            'create 6 columns for the list view box

            If LorR = "L" Then                                                          'for left spot box
                ListViewLeftDxSpots.HeaderStyle = ColumnHeaderStyle.Clickable           'allow user to click header
                ' Clear removes the columns as well as the items, so the six columns must be added
                ' again on every call.
                ListViewLeftDxSpots.Clear()                                             'kills headers and items
                ListViewLeftDxSpots.Items.Clear()                                       'kill previous one's

                ListViewLeftDxSpots.Columns.Add("heard", 80, HorizontalAlignment.Left)          'header with width, left justified
                ListViewLeftDxSpots.Columns.Add("freq", 75, HorizontalAlignment.Right)          'header with width, right justified
                ListViewLeftDxSpots.Columns.Add("time", 50, HorizontalAlignment.Right)          'header with width, right justified
                ListViewLeftDxSpots.Columns.Add("country", 45, HorizontalAlignment.Left)        'header with width, left justified
                ListViewLeftDxSpots.Columns.Add("post by", 80, HorizontalAlignment.Left)        'header with width, left justified
                ListViewLeftDxSpots.Columns.Add("", 10, HorizontalAlignment.Left)               'header with width, left justified
            End If

            If LorR <> "L" Then                                                                 'for right spot box

                ListViewRightDxSpots.HeaderStyle = ColumnHeaderStyle.Clickable
                ListViewRightDxSpots.Clear()                                                    'kills headers and items
                ListViewRightDxSpots.Items.Clear()                                              'kill previous one's

                ListViewRightDxSpots.Columns.Add("heard", 80, HorizontalAlignment.Right)          'header with width, right justified
                ListViewRightDxSpots.Columns.Add("freq", 75, HorizontalAlignment.Right)          'header with width, right justified
                ListViewRightDxSpots.Columns.Add("time", 50, HorizontalAlignment.Right)          'header with width, right justified
                ListViewRightDxSpots.Columns.Add("country", 45, HorizontalAlignment.Left)         'header with width, left justified
                ListViewRightDxSpots.Columns.Add("post by", 80, HorizontalAlignment.Right)          'header with width, right justified
                ListViewRightDxSpots.Columns.Add("", 10, HorizontalAlignment.Left)               'header with width, left justified
            End If


            'update the logdefaults table so that spots are shown here next time too

            If LorR = "L" And LogDefMmLeftBlowupImage <> "Spots" Then
                LogDefMmLeftBlowupImage = "Spots"
                CreateUpdRecSetStrForSqlStmt("LogDefaultsTable")
                UpdateTheLogDefaultsTable(FullNameOfCurrentLogOpen)
            End If

            If LorR <> "L" And LogDefMmRightBlowupImage <> "Spots" Then
                LogDefMmRightBlowupImage = "Spots"
                CreateUpdRecSetStrForSqlStmt("LogDefaultsTable")
                UpdateTheLogDefaultsTable(FullNameOfCurrentLogOpen)
            End If


            Dim Band As String              '(approx) band spot was heard on
            Dim Mode As String              '(approx) mode spot was heard on
            Dim AllRows() As String         'array to hold each row
            Dim NumRows As Integer          'number of rows in array
            Dim OnePos As Double            'same as Freq but a number
            Dim RowPos As Integer
            Dim QuotePos As Integer

            Dim LogDefCallEntered As String          'saved call info, restored after the spots are parsed
            Dim LogDefOperatingPortable As Boolean
            Dim LogDefDxccPrefixHomeLoc As String
            Dim LogDefDxccPrefixXmtrLoc As String
            Dim LogDefCountryHomeLoc As String
            Dim LogDefCountryXmtrLoc As String
            Dim LogDefContinentXmtrLoc As String
            Dim LogDefWpxPrefixXmtrLoc As String

            LogDefOperatingPortable = False
            LogDefCallEntered = ""
            LogDefDxccPrefixHomeLoc = ""
            LogDefDxccPrefixXmtrLoc = ""
            LogDefCountryHomeLoc = ""
            LogDefCountryXmtrLoc = ""
            LogDefContinentXmtrLoc = ""
            LogDefWpxPrefixXmtrLoc = ""

            DxSpotUrl = My.Settings.DxSpotUrl     'dx-summit


            Dim myUri As New Uri(DxSpotUrl)
            Dim myWebRequest = WebRequest.Create(myUri)
            ' The timeout is 5000 ms for GetResponse. A slow or unreachable site throws into the
            ' Catch.
            myWebRequest.Timeout = 5000
            WebResponse = myWebRequest.GetResponse()
            WebStream = WebResponse.GetResponseStream()
            WebReader = New StreamReader(WebStream)
            Dim WebText As String
            WebText = WebReader.ReadToEnd()
            ' A body under 50 characters is treated as a failed download and shows "no data
            ' found".
            If WebText.Length < 50 Then GoTo Error1    'possibly a connection problem

            Dim PosOfPreStartTag As Integer    'position just before start of  <PRE>
            Dim PosOfPreEndTag As Integer      'position just before start of  </PRE>

            Dim FoundText As String

            PosOfPreStartTag = WebText.IndexOf("<PRE>", StringComparison.CurrentCultureIgnoreCase)
            PosOfPreEndTag = WebText.IndexOf("</PRE>", StringComparison.CurrentCultureIgnoreCase)

            ' Each tag must sit past a minimum position, and the end tag must be at least 10
            ' characters after the start tag. Otherwise the page is not treated as a spot list.
            If PosOfPreStartTag < 6 Or PosOfPreEndTag < 30 Then GoTo Error1
            If PosOfPreEndTag < (PosOfPreStartTag + 10) Then GoTo Error1

            ' The length adds 6 so the closing "</PRE>" is kept in the slice, which the EndsWith
            ' check below relies on. For example, start 100 and end 500 give length 406, covering
            ' positions 100 to 505.
            FoundText = WebText.Substring(PosOfPreStartTag, (PosOfPreEndTag - PosOfPreStartTag) + 6)
            If FoundText.StartsWith("<PRE>", StringComparison.CurrentCultureIgnoreCase) = False Then GoTo Error1
            If FoundText.EndsWith("</PRE>", StringComparison.CurrentCultureIgnoreCase) = False Then GoTo Error1

            Dim WebText2 As String      'hold converted string, from  <TAG> to regular spaces
            Dim WebText3 As String      'hold converted string, from  </TAG> to regular spaces
            WebText2 = Replace(FoundText, "<PRE>", "     ")
            WebText3 = Replace(WebText2, "</PRE>", "      ")
            FoundText = WebText3.Trim

            'the web site data uses odd CR LF patterns, so the rows are split here directly.

            FoundText = FoundText.Replace(vbCr, "")                'remove the CR
            AllRows = FoundText.Split(vbLf)                       'put each row in a different row of the array

            NumRows = AllRows.GetLength(0)
            ' Fewer than 3 or more than 999 lines is taken as a bad page.
            If NumRows < 3 Or NumRows > 999 Then GoTo Error1    'possibly a connection problem

            ' ParseCallEntered overwrites the shared call and location values for each spot. The
            ' operator's own entry is copied here and put back after the loop.
            If TbCall.Text.Trim <> "" Then                      'save the call info, parsing the spot calls changes it
                LogDefCallEntered = TbCall.Text.Trim
                LogDefOperatingPortable = OperatingPortable
                LogDefDxccPrefixHomeLoc = DxccPrefixHomeLoc
                LogDefDxccPrefixXmtrLoc = DxccPrefixXmtrLoc
                LogDefCountryHomeLoc = CountryHomeLoc
                LogDefCountryXmtrLoc = CountryXmtrLoc
                LogDefContinentXmtrLoc = ContinentXmtrLoc
                LogDefWpxPrefixXmtrLoc = WpxPrefixXmtrLoc
            End If

            For RowPos = 0 To (NumRows - 1)

                Band = ""
                Mode = ""

                'turn current row in array into a string, then parse the string

                Dim AllColsInCurrentRow As String
                AllColsInCurrentRow = AllRows(RowPos).Trim
                ' A short row ends the whole row loop, not just this row, and jumps to restoring
                ' the saved call info and then sorting. Rows after it are never read.
                If AllColsInCurrentRow.Length < 20 Then GoTo RestoreCallInfo

                'remove beacon's extra '-@', replace with blank
                AllColsInCurrentRow = AllColsInCurrentRow.Replace("-@", "  ")

                Dim SpotHeard As String
                Dim FreqHeard As String
                Dim TimeSpotHeard As String
                Dim CountrySpotHeard As String

                ' Rows are read by fixed character columns: poster 0-8, frequency 9-17, heard call
                ' 19-28, comments 30-57, time 60-63. Changing the source page layout means
                ' changing every offset here and below.
                SpotHeard = AllColsInCurrentRow.Substring(19, 10).Trim
                FreqHeard = AllColsInCurrentRow.Substring(9, 9).Trim
                ' Anything from the dot on is dropped, so "14025.5" becomes "14025". A leading dot
                ' (position 0) is left as it is.
                QuotePos = FreqHeard.IndexOf(".")                           'if frequency has something after the dot, just remove it
                If QuotePos > 0 Then FreqHeard = FreqHeard.Substring(0, QuotePos)

                ' A frequency that is not a number skips both band matching and filtering, so the
                ' row is always listed.
                If StrIsNumber(FreqHeard, "N", "N") = False Then GoTo FiltSame1       'no frequency to filter on, show the row as it is
                ' This is an implicit string-to-Double conversion. StrIsNumber has already checked
                ' the text above.
                OnePos = FreqHeard

                'get "approx" band and mode, then the rows can be filtered

                If OnePos >= 1800.0 And OnePos <= 2000 Then
                    Band = "160 m"
                    Mode = "any"
                End If

                If OnePos >= 3500.0 And OnePos <= 4000 Then
                    Band = "80 m"
                    Mode = "cw"
                End If
                If OnePos >= 3600.0 And OnePos <= 4000.0 Then Mode = "phone"

                If OnePos >= 5330.0 And OnePos <= 5405 Then
                    Band = "60 m"
                    Mode = "any"
                End If

                If OnePos >= 7000.0 And OnePos <= 7300 Then
                    Band = "40 m"
                    Mode = "cw"
                End If
                If OnePos >= 7125.0 And OnePos <= 7300 Then Mode = "phone"

                If OnePos >= 10100.0 And OnePos <= 10150 Then
                    Band = "30 m"
                    Mode = "cw"
                End If

                If OnePos >= 14000 And OnePos <= 14350 Then
                    Band = "20 m"
                    Mode = "cw"
                End If
                If OnePos >= 14150 And OnePos <= 14350 Then Mode = "phone"

                If OnePos >= 18068 And OnePos <= 18168 Then
                    Band = "17 m"
                    Mode = "cw"
                End If
                If OnePos >= 18110 And OnePos <= 18168 Then Mode = "phone"

                If OnePos >= 21000 And OnePos <= 21450.0 Then
                    Band = "15 m"
                    Mode = "cw"
                End If
                If OnePos >= 21200.0 And OnePos <= 21450.0 Then Mode = "phone"

                If OnePos >= 24890 And OnePos <= 24990 Then
                    Band = "12 m"
                    Mode = "cw"
                End If
                If OnePos >= 24930 And OnePos <= 24990 Then Mode = "phone"

                If OnePos >= 28000 And OnePos <= 29700 Then
                    Band = "10 m"
                    Mode = "cw"
                End If
                If OnePos >= 28300 And OnePos <= 29700 Then Mode = "phone"

                If OnePos >= 50000 And OnePos <= 50100 Then
                    Band = "6 m"
                    Mode = "cw"
                End If
                If OnePos >= 50100 And OnePos <= 54000 Then
                    Band = "6 m"
                    Mode = "phone"
                End If

                If OnePos >= 144000 And OnePos <= 144100 Then
                    Band = "2 m"
                    Mode = "cw"
                End If
                If OnePos >= 144100 And OnePos <= 148000 Then
                    Band = "2 m"
                    Mode = "phone"
                End If

                If OnePos >= 222000 And OnePos <= 225000 Then
                    Band = "1.25 m"
                    Mode = "any"
                End If

                If OnePos >= 420000 And OnePos <= 450000 Then
                    Band = "70 cm"
                    Mode = "any"
                End If

                If OnePos >= 902000 And OnePos <= 928000 Then
                    Band = "33 cm"
                    Mode = "any"
                End If

                If OnePos >= 1240000 And OnePos <= 1300000 Then
                    Band = "23 cm"
                    Mode = "any"
                End If

                'just skip this spot if it is not on the band or mode we are filtering on
                'A = always, B = band match, M = mode match, C = band and mode match
                'with a call entered the current band and mode are used, otherwise the default band and mode

                If TbCall.Text.Trim = "" Then GoTo FiltDefault1

                ' With rig control on, a band mismatch drops the spot before the filter code is
                ' read, so even filter "A" shows only rig-band spots.
                If RigContEnabledYn = "Y" And Band <> TempQsoBand Then GoTo EndLoop1             'if not same band as the rig

                ' Filter codes are A, B, M and C. Any other value matches none of these lines and
                ' drops every row that has a numeric frequency.
                If LogDefMmSpotFilter = "A" Then GoTo FiltSame1                                                              'always show

                If LogDefMmSpotFilter = "B" And TempQsoBand = Band Then GoTo FiltSame1                                                 'band only
                If LogDefMmSpotFilter = "M" And TempQsoMode = Mode Then GoTo FiltSame1                                                 'mode only
                If LogDefMmSpotFilter = "C" And TempQsoBand = Band And TempQsoMode = Mode Then GoTo FiltSame1          'band and mode

                GoTo EndLoop1

FiltDefault1:   'no call entered, filter on the default band and mode

                If LogDefMmSpotFilter = "A" Then GoTo FiltSame1                                                              'always show

                If LogDefMmSpotFilter = "B" And DefBand = Band Then GoTo FiltSame1                                     'default band
                If LogDefMmSpotFilter = "M" And DefMode = Mode Then GoTo FiltSame1                                     'default mode
                If LogDefMmSpotFilter = "C" And DefBand = Band And DefMode = Mode Then GoTo FiltSame1                      'default band and mode

                GoTo EndLoop1

FiltSame1:      'we want this row of data, so put it in the listbox

                Dim CountryNotFound1 As String
                Dim WhoPostedSpot As String
                Dim SubString As String

                ' This needs a row of at least 64 characters after the trim. A shorter row that
                ' reaches this point throws, and that lands in the Catch, which shows the "unable
                ' to connect" row.
                TimeSpotHeard = AllColsInCurrentRow.Substring(60, 4).Trim

                CountrySpotHeard = ""
                CountryNotFound1 = ""                           'set to "ok" when the country was found

                SubString = (SpotHeard)
                QuotePos = SubString.IndexOf("/")
                ' Calls containing "/" and calls under 4 characters get no country. Longer calls
                ' are cut to 6 characters before the lookup.
                If QuotePos > 0 Then GoTo SkipAddingCountry
                If SubString.Length < 4 Then GoTo SkipAddingCountry
                If SubString.Length > 6 Then SubString = SubString.Substring(0, 6)

                ' This sets CountryXmtrLoc and the other shared location values as a side effect.
                ' That is why they are saved before the loop.
                ParseCallEntered(SubString, CountryNotFound1)     'this sub call sets CountryXmtrLoc
                If CountryNotFound1 <> "ok" Then GoTo SkipAddingCountry

                CountrySpotHeard = CountryXmtrLoc
                If CountrySpotHeard = "United States" Then CountrySpotHeard = "USA"
                ' The country is capped at 12 characters to fit the narrow country column.
                If CountrySpotHeard.Length > 12 Then CountrySpotHeard = CountrySpotHeard.Substring(0, 12)

SkipAddingCountry:

                WhoPostedSpot = AllColsInCurrentRow.Substring(0, 9).Trim

                Dim SpotComments As String      'the first 28 characters of the comments
                SpotComments = AllColsInCurrentRow.Substring(30, 28).ToLower.Trim
                ' Five spaces are added only when fewer than 5 characters remain after the trim.
                If SpotComments.Length < 5 Then SpotComments = SpotComments & "     "    'pad short comments

                'reduce the comments to a short mode or activity word

                QuotePos = SpotComments.IndexOf("cq ")
                If QuotePos >= 0 Then
                    SpotComments = "cq"
                Else
                    QuotePos = SpotComments.IndexOf("iotw")
                    If QuotePos >= 0 Then
                        SpotComments = "iotw"
                    Else
                        QuotePos = SpotComments.IndexOf("cw ")
                        If QuotePos >= 0 Then
                            SpotComments = "cw"
                        Else
                            QuotePos = SpotComments.IndexOf("cwt ")
                            If QuotePos >= 0 Then
                                SpotComments = "cwt"
                            Else
                                If SpotComments.IndexOf("ft8 ") >= 0 Or SpotComments.IndexOf("ft-8 ") >= 0 Then
                                    SpotComments = "ft8"
                                Else
                                    If SpotComments.IndexOf("usb ") >= 0 Or SpotComments.IndexOf("lsb ") >= 0 Or SpotComments.IndexOf("ssb ") >= 0 Then
                                        SpotComments = "ssb"
                                    Else
                                        SpotComments = ""
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If

                If LorR = "L" Then
                    Item = ListViewLeftDxSpots.Items.Add(SpotHeard, 0)                'column a 
                    Item.SubItems.Add(FreqHeard)                             'column b
                    Item.SubItems.Add(TimeSpotHeard)
                    Item.SubItems.Add(CountrySpotHeard)
                    Item.SubItems.Add(WhoPostedSpot)
                    Item.SubItems.Add(SpotComments)
                End If

                If LorR <> "L" Then
                    Item = ListViewRightDxSpots.Items.Add(SpotHeard, 0)                'column a 
                    Item.SubItems.Add(FreqHeard)                              'column b
                    Item.SubItems.Add(TimeSpotHeard)
                    Item.SubItems.Add(CountrySpotHeard)
                    Item.SubItems.Add(WhoPostedSpot)
                    Item.SubItems.Add(SpotComments)
                End If

EndLoop1:

            Next   'end row loop

RestoreCallInfo:

            If TbCall.Text.Trim <> "" Then                      'put back the saved call info
                CallEntered = LogDefCallEntered
                OperatingPortable = LogDefOperatingPortable
                DxccPrefixHomeLoc = LogDefDxccPrefixHomeLoc
                DxccPrefixXmtrLoc = LogDefDxccPrefixXmtrLoc
                CountryHomeLoc = LogDefCountryHomeLoc
                CountryXmtrLoc = LogDefCountryXmtrLoc
                ContinentXmtrLoc = LogDefContinentXmtrLoc
                WpxPrefixXmtrLoc = LogDefWpxPrefixXmtrLoc
            End If

SortSpots:

            'sort the info in the list box on the time column, latest first

            Dim MyOwnListViewColSortObj As MyOwnListViewColSort
            Dim SortColNum As Integer
            Dim SortColType As String
            Dim SortColOrder As System.Windows.Forms.SortOrder

            ' Column 2 is the time text, for example "2359". Four-digit times sort correctly as
            ' strings, latest first, within one UTC day. "0005" sorts below "2355".
            SortColNum = 2                                                                  'sort on the time column
            SortColType = "String"                                                          'is string
            SortColOrder = System.Windows.Forms.SortOrder.Descending

            If LorR = "L" Then
                MyOwnListViewColSortObj = New MyOwnListViewColSort(SortColNum, SortColType, SortColOrder)         'create the sorter
                Me.ListViewLeftDxSpots.ListViewItemSorter = MyOwnListViewColSortObj                'sort listview items collection
            End If
            If LorR <> "L" Then
                MyOwnListViewColSortObj = New MyOwnListViewColSort(SortColNum, SortColType, SortColOrder)         'create the sorter
                Me.ListViewRightDxSpots.ListViewItemSorter = MyOwnListViewColSortObj                'sort listview items collection
            End If

            ' HeaderSize replaces the widths given when the columns were added.
            If LorR = "L" Then ListViewLeftDxSpots.AutoResizeColumns(ColumnHeaderAutoResizeStyle.HeaderSize)       'adjust width to the headers
            If LorR <> "L" Then ListViewRightDxSpots.AutoResizeColumns(ColumnHeaderAutoResizeStyle.HeaderSize)       'adjust width to the headers

            GoTo DispDone

' This is reached only before the row loop starts, so the list holds just the "no data found" row.
Error1:

            If LorR = "L" Then                                                                      'error or not found
                Item = ListViewLeftDxSpots.Items.Add("no data", 0)
                Item.SubItems.Add("found")
            End If

            If LorR <> "L" Then
                Item = ListViewRightDxSpots.Items.Add("no data", 0)
                Item.SubItems.Add("found")
            End If

DispDone:

            ' Both lists are refreshed whichever side was loaded.
            ListViewLeftDxSpots.Refresh()
            ListViewRightDxSpots.Refresh()

            WebReader.Close()                                                    'close the reader
            WebStream.Close()                           'close the stream
            WebStream.Dispose()
            WebResponse.Close()                           'close the webresponse object
            WebResponse.Dispose()

        Catch ex As Exception
            ' Any exception in the Try, including a row parsing error, shows the same "unable to
            ' connect" row. Rows already added stay in the list.
            Dim ExceptionMessage As String = ex.Message.ToString

            If WebReader IsNot Nothing Then WebReader.Close()
            If WebStream IsNot Nothing Then WebStream.Close()
            If WebResponse IsNot Nothing Then WebResponse.Close()

            If LorR = "L" Then
                Item = ListViewLeftDxSpots.Items.Add("unable to", 0)
                Item.SubItems.Add("connect")
                Item.SubItems.Add("to")
                Item.SubItems.Add("")
                Item.SubItems.Add("dxsummit")
                ListViewLeftDxSpots.Refresh()
            End If

            If LorR <> "L" Then
                Item = ListViewRightDxSpots.Items.Add("unable to", 0)
                Item.SubItems.Add("connect")
                Item.SubItems.Add("to")
                Item.SubItems.Add("")
                Item.SubItems.Add("dxsummit")
                ListViewRightDxSpots.Refresh()
            End If

        End Try

    End Sub


    ''' <summary>
    ''' The inner box keeps the map's 1.67 width-to-height ratio and is centred across the outer
    ''' box. For example, an outer box of 300 by 620 gives an inner height of 260, a width of 434
    ''' (260 × 1.67 = 434.2, rounded) and a left offset of 93.
    ''' </summary>
    Private Sub DispGreyLineMapOnForm(ByVal LorR As String)   'this sub call displays a grey line map.

        'the map picture box is 1.67 times as wide as it is high.

        Try

            If LorR = "L" Then LabXmtrLocL.Visible = False
            If LorR <> "L" Then LabXmtrLocR.Visible = False


            If LorR = "L" Then
                PicBoxLeftBlowUpInside.Height = PicBoxLeftBlowUp.Height - 40              'that is the outside size
                PicBoxLeftBlowUpInside.Top = PicBoxLeftBlowUp.Top + 20

                PicBoxLeftBlowUpInside.Width = PicBoxLeftBlowUpInside.Height * 1.67       'default for main menu
                Dim WidthOffset As Integer = Round((PicBoxLeftBlowUp.Width - PicBoxLeftBlowUpInside.Width) / 2) 'width need slight narrowing
                PicBoxLeftBlowUpInside.Left = PicBoxLeftBlowUp.Left + WidthOffset

                PicBoxLeftBlowUpInside.Visible = True

            End If

            If LorR <> "L" Then

                PicBoxRightBlowUpInside.Height = PicBoxRightBlowUp.Height - 40              'that is the outside size
                PicBoxRightBlowUpInside.Top = PicBoxRightBlowUp.Top + 20

                PicBoxRightBlowUpInside.Width = PicBoxRightBlowUpInside.Height * 1.67      'default for main menu
                Dim WidthOffset As Integer = Round((PicBoxRightBlowUp.Width - PicBoxRightBlowUpInside.Width) / 2)    'width only needs a little narrowing
                PicBoxRightBlowUpInside.Left = PicBoxRightBlowUp.Left + WidthOffset

                PicBoxRightBlowUpInside.Visible = True

            End If

            If LorR = "L" Then
                Dim GreyLineMapBitmap As New Bitmap(PathOfDocImagesDir & IO.Path.DirectorySeparatorChar & "MmGreyLineMap.jpg")       'make bitmap of the grey line map
                Dim GreyLineMapGraphics As Graphics = Drawing.Graphics.FromImage(GreyLineMapBitmap)
                GreyLineMapGraphics.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
                GreyLineMapGraphics.Dispose()
                PicBoxLeftBlowUpInside.Image = GreyLineMapBitmap     'show map in form window

                LogDefMmLeftBlowupImage = "GrLine"         'show this image type next time
                CreateUpdRecSetStrForSqlStmt("LogDefaultsTable")
                UpdateTheLogDefaultsTable(FullNameOfCurrentLogOpen)

                ' A freshly loaded map has no red dot, so the flag is reset whenever the bitmap is
                ' replaced.
                GreyLineMapHasRedDotYn = "N"

            End If

            If LorR <> "L" Then
                Dim GreyLineMapBitmap As New Bitmap(PathOfDocImagesDir & IO.Path.DirectorySeparatorChar & "MmGreyLineMap.jpg")       'make bitmap of the grey line map
                Dim GreyLineMapGraphics As Graphics = Drawing.Graphics.FromImage(GreyLineMapBitmap)
                GreyLineMapGraphics.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
                GreyLineMapGraphics.Dispose()
                PicBoxRightBlowUpInside.Image = GreyLineMapBitmap     'show map in form window

                LogDefMmRightBlowupImage = "GrLine"         'show this image type next time
                CreateUpdRecSetStrForSqlStmt("LogDefaultsTable")
                UpdateTheLogDefaultsTable(FullNameOfCurrentLogOpen)

                GreyLineMapHasRedDotYn = "N"

            End If


            ' The pixel arrays are built before DrawGreyLineMap runs, and both run after the new
            ' bitmap is in the picture box.
            BuildGreyLinePixelArrays()          'build the pixel arrays

            DrawGreyLineMap()                   'draw the grey line on the map

        Catch ex As Exception
            Dim ExceptionMessage As String = ex.Message.ToString
            ' MessageBoxText must be set before CommonErrorAbortRoutine is called.
            MessageBoxText = "FormMm  ..  Disp-GreyLine-Map-On-Form" & vbCrLf & vbCrLf & ExceptionMessage    'tell user what happened
            CommonErrorAbortRoutine()
        End Try

    End Sub


    ''' <summary>
    ''' This shows the blank help image on the left or right panel, and stores "Clear" so the same
    ''' image is shown next time.
    ''' </summary>
    Private Sub DispPicBoxHelpMes(ByVal LorR As String)


        Try

            If LorR = "L" Then LabXmtrLocL.Visible = False
            If LorR <> "L" Then LabXmtrLocR.Visible = False


            If LorR = "L" Then
                ' The help image uses a 10 pixel margin and a 1.709 ratio, unlike the map's 20
                ' pixels and 1.67. For example, an outer height of 300 gives an inner height of
                ' 280 and a width of 479.
                PicBoxLeftBlowUpInside.Height = PicBoxLeftBlowUp.Height - 20              'that is the outside size
                PicBoxLeftBlowUpInside.Top = PicBoxLeftBlowUp.Top + 10

                PicBoxLeftBlowUpInside.Width = PicBoxLeftBlowUpInside.Height * 1.709       'default for main menu
                Dim WidthOffset As Integer = Round((PicBoxLeftBlowUp.Width - PicBoxLeftBlowUpInside.Width) / 2) 'width need slight narrowing
                PicBoxLeftBlowUpInside.Left = PicBoxLeftBlowUp.Left + WidthOffset

                PicBoxLeftBlowUpInside.Visible = True

            End If

            If LorR <> "L" Then

                PicBoxRightBlowUpInside.Height = PicBoxRightBlowUp.Height - 20              'that is the outside size
                PicBoxRightBlowUpInside.Top = PicBoxRightBlowUp.Top + 10

                PicBoxRightBlowUpInside.Width = PicBoxRightBlowUpInside.Height * 1.709      'default for main menu
                Dim WidthOffset As Integer = Round((PicBoxRightBlowUp.Width - PicBoxRightBlowUpInside.Width) / 2)    'width only needs a little narrowing
                PicBoxRightBlowUpInside.Left = PicBoxRightBlowUp.Left + WidthOffset

                PicBoxRightBlowUpInside.Visible = True

            End If

            If LorR = "L" Then
                Dim PicBoxBitmapClear As New Bitmap(PathOfDocImagesDir & IO.Path.DirectorySeparatorChar & "MsPicBoxClearLeft.jpg")       'make bitmap of the clear image
                Dim PicBoxGraphicsClear As Graphics = Drawing.Graphics.FromImage(PicBoxBitmapClear)
                PicBoxGraphicsClear.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
                PicBoxGraphicsClear.Dispose()
                PicBoxLeftBlowUpInside.Image = PicBoxBitmapClear     'show image in form window

                LogDefMmLeftBlowupImage = "Clear"         'show this image type next time
                CreateUpdRecSetStrForSqlStmt("LogDefaultsTable")
                UpdateTheLogDefaultsTable(FullNameOfCurrentLogOpen)
            End If

            If LorR <> "L" Then
                Dim PicBoxBitmapClear As New Bitmap(PathOfDocImagesDir & IO.Path.DirectorySeparatorChar & "MsPicBoxClearRight.jpg")       'make bitmap of the clear image
                Dim PicBoxGraphicsClear As Graphics = Drawing.Graphics.FromImage(PicBoxBitmapClear)
                PicBoxGraphicsClear.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
                PicBoxGraphicsClear.Dispose()
                PicBoxRightBlowUpInside.Image = PicBoxBitmapClear     'show image in form window

                LogDefMmRightBlowupImage = "Clear"         'show this image type next time
                CreateUpdRecSetStrForSqlStmt("LogDefaultsTable")
                UpdateTheLogDefaultsTable(FullNameOfCurrentLogOpen)
            End If

            PicBoxLeftBlowUpInside.Refresh()
            PicBoxRightBlowUpInside.Refresh()


        Catch ex As Exception
            Dim ExceptionMessage As String = ex.Message.ToString
            MessageBoxText = "FormMm  ..  Disp-PicBox-Help-Message" & vbCrLf & vbCrLf & ExceptionMessage    'tell user what happened
            CommonErrorAbortRoutine()
        End Try


    End Sub


    ''' <summary>
    ''' This builds the label text from the short log name, the totals setting and the spot filter.
    ''' For example: "Log Name = MyLog     Totals and maps are for current (band) - (confirmed qsos)
    ''' Spots are for current (mode)". Spot filter "A" adds nothing.
    ''' </summary>
    Private Sub DispLogNameAtTop()                                                        'show name of current active log and the display settings

        Try

            Dim TotalsEncapsulationLine As String = ""

            ExtractLogNameFromFullName(FullNameOfCurrentLogOpen, OpenLogLongName, OpenLogShortName)

            TitleBarLine = "Log Name = " & OpenLogShortName

            If LogDefMmTotsByBand = "B" Then TotalsEncapsulationLine = "     " & "Totals and maps are for current (band)"
            If LogDefMmTotsByBand = "M" Then TotalsEncapsulationLine = "     " & "Totals and maps are for current (mode)"
            If LogDefMmTotsByBand = "C" Then TotalsEncapsulationLine = "     " & "Totals and maps are for current (band/mode)"


            If LogDefMmTotsByWorC = "C" Then                    'confirmed qsos only
                ' A one-character totals setting gets a short suffix after its phrase. Any other
                ' length gets the full sentence. A one-character value other than B, M or C gets
                ' the suffix with no phrase before it.
                If LogDefMmTotsByBand.Length = 1 Then
                    TotalsEncapsulationLine = TotalsEncapsulationLine & " - (confirmed qsos)"
                Else
                    TotalsEncapsulationLine = TotalsEncapsulationLine & "    " & "Totals and maps are for (confirmed qsos)"
                End If
            End If

            If LogDefMmSpotFilter = "B" Then TotalsEncapsulationLine = TotalsEncapsulationLine & "     " & "Spots are for current (band)"
            If LogDefMmSpotFilter = "M" Then TotalsEncapsulationLine = TotalsEncapsulationLine & "     " & "Spots are for current (mode)"
            If LogDefMmSpotFilter = "C" Then TotalsEncapsulationLine = TotalsEncapsulationLine & "     " & "Spots are for current (band/mode)"


            TitleBarLine = TitleBarLine & TotalsEncapsulationLine

            LabLogName.Text = TitleBarLine
            LabLogName.Refresh()

        Catch ex As Exception
            Dim ExceptionMessage As String = ex.Message.ToString
            MessageBoxText = "FormMm  ..  Disp-Log-Name-In-Contact-Box" & vbCrLf & vbCrLf & ExceptionMessage    'tell user what happened
            CommonErrorAbortRoutine()

        End Try

    End Sub


End Class
