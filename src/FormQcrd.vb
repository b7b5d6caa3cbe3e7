' Sets up and prints postcard-size QSL cards, four to a landscape page, from log records chosen
' before this form opens, and prints a sample test page for checking margins. Load copies
' ArrQslCardLines(2..10) into the Qc fields and their text boxes. LostFocus copies edits back and
' sets ReDoLogDefaultRec, which the exit routine uses to decide whether to save to the log
' defaults table. The print button reads each selected record by key and formats it into rows 1-4
' of ArrPrtLab, calling Print whenever row 4 fills and once more for any remainder; PrintPage
' draws the filled rows and then clears the array and counters. Option Compare Text makes every
' "=" and Like string test in this class ignore case, including the WhatToPrint, HadFocus and band
' checks.
Option Compare Text        'do not change this
Public Class FormQcrd

    'qsl-card form .. set up for 5.5 * 3.5
    Dim ArrPrtLab(5, 7) As String   'upper bounds of 5 rows by 7 columns
    ''' <summary>
    ''' Number of card rows filled since the last page went out. PrintPage resets it to 0, and a
    ''' value of at least 1 after the record loop triggers the final partial page.
    ''' </summary>
    Dim NumLabsToPrt As Integer
    ''' <summary>
    ''' Row of ArrPrtLab last written. It is incremented before each write, so rows 1-4 are used and
    ''' row 0 stays empty. It starts at SmStartLabel - 1, and PrintPage resets it to 0 so later
    ''' pages fill from row 1.
    ''' </summary>
    Dim PrtLabIndex As Integer
    Dim CollectionOfColIndexes As Collection
    Dim CollectionOfColNames As Collection
    ''' <summary>
    ''' Recomputed at the start of every page. When true, the call sign is drawn in 16-point bold
    ''' and the remaining text in 12-point; when false, the font chosen in FontDialogX is used for
    ''' all text.
    ''' </summary>
    Dim CourierFontExists As Boolean
    Dim PrtTestSheet As Boolean
    ''' <summary>
    ''' Set when any personal-line text box loses focus. ButtonExit_Click writes the defaults record
    ''' only while this is true, then clears it.
    ''' </summary>
    Dim ReDoLogDefaultRec As Boolean
    ''' <summary>
    ''' Top and left margins in inches, kept within 0 to 2 by LostFocus. PrintPage multiplies them
    ''' by 100, the hundredths-of-an-inch unit of the print Graphics.
    ''' </summary>
    Dim SmMarginDown As Double
    Dim SmMarginOver As Double
    Dim NumPrtLines As Integer
    Dim NumPrtCols As Integer
    ''' <summary>
    ''' Card position (1-4) of the first card on the first page. PrintPage puts it back to 1 after a
    ''' card page, so only the first page starts later.
    ''' </summary>
    Dim SmStartLabel As Integer
    ''' <summary>
    ''' Name of the text box that last got focus. LostFocus branches on this name rather than on its
    ''' sender.
    ''' </summary>
    Dim HadFocus As String
    ''' <summary>
    ''' The QcMyCall through QcL5 fields are working copies of ArrQslCardLines(2..10). They are
    ''' drawn on every card and written back on exit.
    ''' </summary>
    Dim QcMyCall As String
    ''' <summary>
    ''' Full path of the card image. ReSizeTheForm sets it, and PrintPage loads the file again for
    ''' each page.
    ''' </summary>
    Dim QcImage As String
    Dim QcName As String
    Dim QcAddr As String
    Dim QcCsz As String
    Dim QcL1 As String
    Dim QcL2 As String
    Dim QcL3 As String
    Dim QcL4 As String
    Dim QcL5 As String
    ''' <summary>
    ''' "QslCards" for real cards. Any other value, such as the "QslCdTestPage" set by the test
    ''' routine, makes PrintPage draw sample text at all four positions.
    ''' </summary>
    Dim WhatToPrint As String

    ''' <summary>
    ''' Any argument other than "off" enables the four main buttons and makes Escape trigger Exit
    ''' again.
    ''' </summary>
    Private Sub EnableDisableButtons(ByVal OnOff As String)
        If OnOff = "off" Then
            ButtonSetMargin.Enabled = False
            ButtonPrtQslCds.Enabled = False
            ButtonQm.Enabled = False
            ButtonExit.Enabled = False
            ' The callers show the margin panel before passing "off", so Escape then closes the
            ' panel instead of leaving the form.
            If PanelSm.Visible = True Then Me.CancelButton = ButtonSmExitX
        End If
        If OnOff <> "off" Then
            ButtonSetMargin.Enabled = True
            ButtonPrtQslCds.Enabled = True
            ButtonQm.Enabled = True
            ButtonExit.Enabled = True
            Me.CancelButton = ButtonExit
        End If
    End Sub

    ''' <summary>
    ''' Runs once for each PrintDocumentX.Print call and draws one page of up to four cards in a 2
    ''' by 2 grid. It then clears ArrPrtLab, NumLabsToPrt and PrtLabIndex so the next Print starts
    ''' at position 1.
    ''' </summary>
    Private Sub PrintDocumentX_PrintPage(sender As Object,
            e As System.Drawing.Printing.PrintPageEventArgs) Handles _
            PrintDocumentX.PrintPage
        Try
            'called every time we use .print

            Dim PaperFontName As String
            Dim PaperFontSize As Integer

            ' This font is used only when Courier New is not installed. Font.Size is a Single, so
            ' assigning it to the Integer rounds it.
            PaperFontName = FontDialogX.Font.Name
            PaperFontSize = FontDialogX.Font.Size

            Dim TempFontFamName As FontFamily
            Dim TempFontFamNam As String
            Dim FontOneDotFive As Font   ' for paper

            ' Any family whose name contains "Courier New", ignoring case, sets the flag. The loop
            ' checks every family instead of stopping at the first match.
            CourierFontExists = False
            For Each TempFontFamName In FontFamily.Families
                TempFontFamNam = TempFontFamName.Name
                If TempFontFamNam.IndexOf("Courier New",
                 StringComparison.CurrentCultureIgnoreCase) < 0 Then
                Else
                    CourierFontExists = True
                End If
            Next TempFontFamName

            If CourierFontExists Then
                ' FontHeight below is measured from this 12-point font, so line spacing stays the
                ' same even while the 16-point bold font is in use.
                FontOneDotFive = New Font("Courier New", 12)
            Else
                FontOneDotFive = New Font(PaperFontName, PaperFontSize)
            End If
            Dim FontHeight As Single = (FontOneDotFive.Height) + 1

            Dim PrtPageWidth As Integer
            Dim PrtPageHeight As Integer
            PrtPageWidth = PrintDocumentX.DefaultPageSettings.PaperSize.Width
            PrtPageHeight = PrintDocumentX.DefaultPageSettings.PaperSize.Height

            Dim SolidBrushObject As SolidBrush
            SolidBrushObject = New SolidBrush(Color.Black)

            Dim Line As String
            Dim PointF As System.Drawing.PointF

            Dim ImageFileSpecFull As String
            ImageFileSpecFull = QcImage
            Dim MyImage As Image
            ' The image file is read on every page. A missing or unreadable file throws, and the
            ' Catch below reports the error.
            MyImage = Image.FromFile(ImageFileSpecFull)

            Dim LeftMarginA As Single
            Dim LeftMarginB As Single
            ' Worked example: with 0.25 over and 0.50 down, the left edges are 25 and 575 and the
            ' tops are 50 and 400. The 550 and 350 offsets are 5.5 and 3.5 inches, one card's
            ' width and height.
            LeftMarginA = SmMarginOver * 100
            LeftMarginB = LeftMarginA + 550
            Dim LineTopMarginA As Single
            Dim LineTopMarginB As Single
            Dim LeftMargin As Single
            Dim LineTopMargin As Single
            LineTopMarginA = SmMarginDown * 100
            LineTopMarginB = LineTopMarginA + 350
            Dim PrtLabNum As Integer
            'prt labels 1 ,2 ,  3,4 on first page      5,6  7,8  9,10 on second page  etc

            For PrtLabNum = 1 To 4
                ' In card mode, positions before the start position and empty rows are skipped.
                ' The test page fills all four positions.
                If WhatToPrint = "QslCards" Then
                    ' Example: start position 3 with five records. Page one prints positions 3 and
                    ' 4; page two, after the reset at the end of this method, prints positions 1
                    ' to 3 and skips the empty row 4.
                    If PrtLabNum < SmStartLabel Then Continue For
                    If ArrPrtLab(PrtLabNum, 1) = "" Then Continue For
                End If

                ' Position 1 is top-left, 2 top-right, 3 bottom-left and 4 bottom-right.
                If PrtLabNum = 1 Then
                    LeftMargin = LeftMarginA
                    LineTopMargin = LineTopMarginA
                End If
                If PrtLabNum = 2 Then
                    LeftMargin = LeftMarginB
                    LineTopMargin = LineTopMarginA
                End If
                If PrtLabNum = 3 Then
                    LeftMargin = LeftMarginA
                    LineTopMargin = LineTopMarginB
                End If
                If PrtLabNum = 4 Then
                    LeftMargin = LeftMarginB
                    LineTopMargin = LineTopMarginB
                End If
                PointF = New System.Drawing.PointF(LeftMargin,
                  LineTopMargin)

                ' The image is a 100 by 100 square, one inch, at the card's top-left corner. All
                ' text on the card is placed relative to this point.
                e.Graphics.DrawImage(MyImage,
                  LeftMargin, LineTopMargin, 100.0F, 100.0F)

                ' The previous font is disposed before the bold call-sign font replaces it. The
                ' same swap happens on every pass, because the font was set back to 12-point on
                ' the pass before.
                If CourierFontExists Then FontOneDotFive.Dispose() : FontOneDotFive = New Font("Courier New", 16, FontStyle.Bold)

                ' The empty Then branch sends card mode to the record-drawing code below. The Else
                ' branch draws fixed sample text and ends with Continue For.
                If WhatToPrint = "QslCards" Then
                Else
                    ' The call sign goes 110 units below the card top, just under the 100-unit
                    ' image.
                    Line = " W1XYZ"
                    PointF = New System.Drawing.PointF(LeftMargin, LineTopMargin + 110)
                    e.Graphics.DrawString(Line, FontOneDotFive, SolidBrushObject, PointF)

                    ' Back to 12-point for the rest of the card.
                    If CourierFontExists Then FontOneDotFive.Dispose() : FontOneDotFive = New Font("Courier New", 12)

                    Line = "John Sample"
                    ' The personal block starts 125 units to the right of the card edge, beside
                    ' the image, at the image's top. Each following line moves down one
                    ' FontHeight.
                    PointF = New System.Drawing.PointF(LeftMargin + 125, LineTopMargin)
                    e.Graphics.DrawString(Line, FontOneDotFive, SolidBrushObject, PointF)

                    Line = "100 Main Street"
                    LineTopMargin = LineTopMargin + FontHeight
                    PointF = New System.Drawing.PointF(LeftMargin, LineTopMargin)
                    PointF = New System.Drawing.PointF(LeftMargin + 125, LineTopMargin)
                    e.Graphics.DrawString(Line, FontOneDotFive, SolidBrushObject, PointF)

                    Line = "Anytown,  St.  00000     USA"
                    LineTopMargin = LineTopMargin + FontHeight
                    PointF = New System.Drawing.PointF(LeftMargin, LineTopMargin)
                    PointF = New System.Drawing.PointF(LeftMargin + 125, LineTopMargin)
                    e.Graphics.DrawString(Line, FontOneDotFive, SolidBrushObject, PointF)

                    Line = "Sample County"
                    ' The same 35-character cap applies to these lines. The sample strings are
                    ' shorter, so they print whole.
                    If Line.Length > 35 Then Line = Line.Substring(0, 35)
                    LineTopMargin = LineTopMargin + (2 * FontHeight)
                    PointF = New System.Drawing.PointF(LeftMargin + 125, LineTopMargin)
                    e.Graphics.DrawString(Line, FontOneDotFive, SolidBrushObject, PointF)

                    Line = "Grid  AA00"
                    If Line.Length > 35 Then Line = Line.Substring(0, 35)
                    LineTopMargin = LineTopMargin + FontHeight
                    PointF = New System.Drawing.PointF(LeftMargin, LineTopMargin)
                    PointF = New System.Drawing.PointF(LeftMargin + 125, LineTopMargin)
                    e.Graphics.DrawString(Line, FontOneDotFive, SolidBrushObject, PointF)

                    Line = "ARRL life member"
                    If Line.Length > 35 Then Line = Line.Substring(0, 35)
                    LineTopMargin = LineTopMargin + FontHeight
                    PointF = New System.Drawing.PointF(LeftMargin, LineTopMargin)
                    PointF = New System.Drawing.PointF(LeftMargin + 125, LineTopMargin)
                    e.Graphics.DrawString(Line, FontOneDotFive, SolidBrushObject, PointF)

                    Line = "www.w1xyz.example"
                    If Line.Length > 35 Then Line = Line.Substring(0, 35)
                    LineTopMargin = LineTopMargin + FontHeight
                    PointF = New System.Drawing.PointF(LeftMargin, LineTopMargin)
                    PointF = New System.Drawing.PointF(LeftMargin + 125, LineTopMargin)
                    e.Graphics.DrawString(Line, FontOneDotFive, SolidBrushObject, PointF)

                    Line = "w1xyz@mail.example"
                    If Line.Length > 35 Then Line = Line.Substring(0, 35)
                    LineTopMargin = LineTopMargin + FontHeight
                    PointF = New System.Drawing.PointF(LeftMargin, LineTopMargin)
                    PointF = New System.Drawing.PointF(LeftMargin + 125, LineTopMargin)
                    e.Graphics.DrawString(Line, FontOneDotFive, SolidBrushObject, PointF)

                    ' The heading, data row and PSE QSL line start 10 units in from the card edge
                    ' and run under the image column, below the personal block.
                    Line = "Station    Mo-Da-Yr (utc)  Band Mode    Rst"
                    LineTopMargin = LineTopMargin + (2 * FontHeight)
                    PointF = New System.Drawing.PointF(LeftMargin + 10, LineTopMargin)
                    e.Graphics.DrawString(Line, FontOneDotFive, SolidBrushObject, PointF)

                    Line = "WA0ABC/VE7 12/31/09 23:59  1240 Echoli  599"
                    LineTopMargin = LineTopMargin + FontHeight
                    PointF = New System.Drawing.PointF(LeftMargin + 10, LineTopMargin)
                    e.Graphics.DrawString(Line, FontOneDotFive, SolidBrushObject, PointF)

                    Line = "PSE QSL ___________________________ TNX QSL"
                    LineTopMargin = LineTopMargin + (2 * FontHeight)
                    PointF = New System.Drawing.PointF(LeftMargin + 10, LineTopMargin)
                    e.Graphics.DrawString(Line, FontOneDotFive, SolidBrushObject, PointF)

                    Continue For
                End If


                'my call
                Line = QcMyCall
                ' Calls longer than 10 characters are cut to 10, and shorter ones get leading
                ' spaces. Lengths up to 3 get two spaces, 4 or 5 get one, and 6 to 10 get none;
                ' for example "W1AB" becomes " W1AB". An empty or null call draws an empty string.
                Dim CallOnCard As String
                CallOnCard = ""
                If String.IsNullOrEmpty(Line) = False Then
                    If Line.Length > 10 Then Line = Line.Substring(0, 10)
                    If Line.Length <= 3 Then CallOnCard = "  " & Line
                    If Line.Length = 4 Then CallOnCard = " " & Line
                    If Line.Length = 5 Then CallOnCard = " " & Line
                    If Line.Length >= 6 Then CallOnCard = Line
                End If
                PointF = New System.Drawing.PointF(LeftMargin, LineTopMargin + 110)
                ' Drawn in the 16-point bold font when Courier New exists.
                e.Graphics.DrawString(CallOnCard, FontOneDotFive, SolidBrushObject, PointF)


                'change from "Courier New Bold font"
                If CourierFontExists Then FontOneDotFive.Dispose() : FontOneDotFive = New Font("Courier New", 12)

                'my name
                Line = QcName
                ' The name line shares the image's top edge. Address and city lines follow one
                ' FontHeight apart.
                PointF = New System.Drawing.PointF(LeftMargin + 125, LineTopMargin)
                e.Graphics.DrawString(Line, FontOneDotFive, SolidBrushObject, PointF)

                'my street address
                Line = QcAddr
                LineTopMargin = LineTopMargin + FontHeight
                PointF = New System.Drawing.PointF(LeftMargin, LineTopMargin)
                PointF = New System.Drawing.PointF(LeftMargin + 125, LineTopMargin)
                e.Graphics.DrawString(Line, FontOneDotFive, SolidBrushObject, PointF)

                'my city, state, zip
                Line = QcCsz
                LineTopMargin = LineTopMargin + FontHeight
                PointF = New System.Drawing.PointF(LeftMargin, LineTopMargin)
                PointF = New System.Drawing.PointF(LeftMargin + 125, LineTopMargin)
                e.Graphics.DrawString(Line, FontOneDotFive, SolidBrushObject, PointF)

                'my line 1
                Line = QcL1
                ' A double step leaves a blank line between the address block and the five free
                ' lines.
                LineTopMargin = LineTopMargin + (2 * FontHeight)
                PointF = New System.Drawing.PointF(LeftMargin + 125, LineTopMargin)
                e.Graphics.DrawString(Line, FontOneDotFive, SolidBrushObject, PointF)

                'my line 2
                Line = QcL2
                LineTopMargin = LineTopMargin + FontHeight
                PointF = New System.Drawing.PointF(LeftMargin, LineTopMargin)
                PointF = New System.Drawing.PointF(LeftMargin + 125, LineTopMargin)
                e.Graphics.DrawString(Line, FontOneDotFive, SolidBrushObject, PointF)

                'my line 3
                Line = QcL3
                LineTopMargin = LineTopMargin + FontHeight
                PointF = New System.Drawing.PointF(LeftMargin, LineTopMargin)
                PointF = New System.Drawing.PointF(LeftMargin + 125, LineTopMargin)
                e.Graphics.DrawString(Line, FontOneDotFive, SolidBrushObject, PointF)

                'my line 4
                Line = QcL4
                LineTopMargin = LineTopMargin + FontHeight
                PointF = New System.Drawing.PointF(LeftMargin, LineTopMargin)
                PointF = New System.Drawing.PointF(LeftMargin + 125, LineTopMargin)
                e.Graphics.DrawString(Line, FontOneDotFive, SolidBrushObject, PointF)

                'my line 5
                Line = QcL5
                LineTopMargin = LineTopMargin + FontHeight
                PointF = New System.Drawing.PointF(LeftMargin, LineTopMargin)
                PointF = New System.Drawing.PointF(LeftMargin + 125, LineTopMargin)
                e.Graphics.DrawString(Line, FontOneDotFive, SolidBrushObject, PointF)


                'column headings
                Line = "Station    Mo-Da-Yr (utc)  Band Mode    Rst"
                ' Another blank line separates the free lines from the column headings.
                LineTopMargin = LineTopMargin + (2 * FontHeight)
                PointF = New System.Drawing.PointF(LeftMargin + 10, LineTopMargin)
                e.Graphics.DrawString(Line, FontOneDotFive, SolidBrushObject, PointF)

                'station worked  .. example..  wa0abc/ve7 12/31/09 23:59  1240 Echo  599
                Dim TheirCall As String
                Dim TheirTime As String
                Dim TheirMoDaYr As String
                Dim TheirBand As String
                Dim TheirMode As String
                Dim TheirRst As String

                ' The data row is built from fixed-width fields so it sits under the heading in
                ' the monospaced font: call 10, space, date 8, space, time 5, two spaces, band 4,
                ' space, mode 6, two spaces, report. Each stored field is trimmed and padded on
                ' the right again here, which removes the left padding the print button gave band
                ' and mode.
                TheirCall = ArrPrtLab(PrtLabNum, 1).Trim
                Line = TheirCall.PadRight(10)

                ' A date stored as eight spaces trims to empty and is padded back to eight spaces.
                ' The Substring calls below therefore still find eight characters.
                TheirMoDaYr = ArrPrtLab(PrtLabNum, 2).Trim.PadRight(8)

                Line = Line & " " & TheirMoDaYr.PadRight(8)
                TheirTime = ArrPrtLab(PrtLabNum, 3).Trim
                Line = Line & " " & TheirTime.PadRight(5)

                TheirBand = ArrPrtLab(PrtLabNum, 4).Trim
                Line = Line & "  " & TheirBand.PadRight(4)
                TheirMode = ArrPrtLab(PrtLabNum, 5).Trim
                Line = Line & " " & TheirMode.PadRight(6)
                TheirRst = ArrPrtLab(PrtLabNum, 6).Trim
                Line = Line & "  " & TheirRst

                LineTopMargin = LineTopMargin + (FontHeight)
                PointF = New System.Drawing.PointF(LeftMargin + 10, LineTopMargin)
                e.Graphics.DrawString(Line, FontOneDotFive, SolidBrushObject, PointF)

                Line = "PSE QSL ___________________________ TNX QSL"
                LineTopMargin = LineTopMargin + (2 * FontHeight)
                PointF = New System.Drawing.PointF(LeftMargin + 10, LineTopMargin)
                e.Graphics.DrawString(Line, FontOneDotFive, SolidBrushObject, PointF)

                ' The on-screen value labels are overwritten by every card drawn, so after a page
                ' they show the last card's data.
                LabHisCallX.Text = TheirCall
                ' The date is expected in MM/DD/YY form, padded to eight characters. The year label
                ' gets only the two-digit year, taken from positions 6 and 7.
                LabMoX.Text = TheirMoDaYr.Substring(0, 2)
                LabDaX.Text = TheirMoDaYr.Substring(3, 2)
                LabYyyyX.Text = TheirMoDaYr.Substring(6, 2)
                LabTimeX.Text = TheirTime
                LabBaX.Text = TheirBand
                LabModeX.Text = TheirMode
                LabRstX.Text = TheirRst

            Next PrtLabNum

            ' Clears rows 0-4 and columns 0-6, which covers every cell the print button writes
            ' (rows 1-4, columns 1-6).
            For PrtLabNum = 0 To 4
                For LabColNum = 0 To 6   'rset array to blank
                    ArrPrtLab(PrtLabNum, LabColNum) = ""
                Next LabColNum
            Next PrtLabNum
            'in case we want to print again
            NumLabsToPrt = 0
            If WhatToPrint = "QslCards" Then SmStartLabel = 1
            PrtLabIndex = 0
            ' Releases the font, brush and image created for this page.
            FontOneDotFive.Dispose()
            SolidBrushObject.Dispose()
            MyImage.Dispose()
            PrintDocumentX.Dispose()
        Catch exImport As Exception
            ' Errors are reported by putting the form and routine name plus the exception message
            ' into MessageBoxText and calling CommonErrorAbortRoutine. The other Try blocks in
            ' this class follow the same pattern.
            Dim ExepMessage As String = exImport.Message.ToString()
            MessageBoxText = "FormQcrd  ..  Print-Page" & vbNewLine & vbNewLine & ExepMessage
            CommonErrorAbortRoutine()
        End Try
    End Sub

    Private Sub PrintDocumentX_QueryPageSettings(sender As Object,
            e As System.Drawing.Printing.QueryPageSettingsEventArgs) _
            Handles PrintDocumentX.QueryPageSettings
        ' Every page is set to landscape before it prints, so the two card columns run across the
        ' long side of the page.
        e.PageSettings.Landscape = True
    End Sub


    ''' <summary>
    ''' Prints one sample page at the current margins, using fixed text instead of log records.
    ''' ButtonSmExitX_Click calls it when the test-page option is checked.
    ''' </summary>
    Private Sub PrintQslCdTestPage()
        Try
            ' PrintPage tests WhatToPrint, so it has to be set before Print is called.
            WhatToPrint = "QslCdTestPage"
            PrintDocumentX.Print()
            PauseOneSec()
        Catch exImport As Exception
            Dim ExepMessage As String = exImport.Message.ToString()
            MessageBoxText = "FormQcrd  ..  Print-Qsl-Card-Test-Page" & vbNewLine & vbNewLine & ExepMessage
            CommonErrorAbortRoutine()
        End Try
    End Sub

    ''' <summary>
    ''' Positions, sizes and fonts every control from the screen ratios and the form's stored
    ''' bounds, loads the card image into the picture box, and fills the margin panel with its
    ''' prompts and default values. Load calls it before filling the text boxes.
    ''' </summary>
    Private Sub ReSizeTheForm()
        Try

            Dim MyFont As Font
            Dim MyFontSize As Single = 12
            ' Example: ratios of 1.25 and 1.25 give 14-point; 1.4 and 1.4 give 16-point; 1.4 wide
            ' but 1.2 high gives only 14-point, because both ratios must pass each test.
            If ScrWidRatio > 1.16 And ScrHtRatio > 1.16 Then MyFontSize = 14
            If ScrWidRatio > 1.33 And ScrHtRatio > 1.33 Then MyFontSize = 16
            MyFont = New System.Drawing.Font(TbDummy.Font.Name, MyFontSize, TbDummy.Font.Style, TbDummy.Font.Unit)

            Dim ControlWidthDiffs As Integer
            Dim ControlHeightDiffs As Integer
            Dim SumDiffsDiv2 As Integer
            Dim HalfDiffs As Integer

            Dim MyRightEdge As Integer
            Dim SideSpace As Integer = 16 * ScrWidRatio

            Dim MyHeight As Integer

            Me.Top = FormTop
            Me.Left = FormLeft
            Me.Width = FormWidth
            Me.Height = FormHeight

            ' A hidden label docked to the right edge acts as a marker. Its Left, saved in
            ' MyRightEdge, is the right limit used to size the name boxes and to right-align Exit.
            LabRtEdge.BorderStyle = BorderStyle.None
            LabRtEdge.Width = 16 * ScrWidRatio
            LabRtEdge.Dock = DockStyle.Right
            LabRtEdge.Visible = False
            MyRightEdge = LabRtEdge.Left

            ' TbDummy takes the chosen font first, so its Height becomes the common control height
            ' MyHeight used throughout.
            TbDummy.Font = MyFont
            MyHeight = TbDummy.Height

            PanelSm.Visible = False
            PanelNoFoc.Visible = False

            PicBoxX.Top = 16 * ScrHtRatio
            PicBoxX.Width = 74 * ScrWidRatio
            PicBoxX.Height = 74 * ScrHtRatio

            ' The call-sign box sits two row spaces below the image.
            TbMyCall.Top = PicBoxX.Top + PicBoxX.Height + (2 * FormRowSpace)
            TbMyCall.Left = SideSpace
            TbMyCall.Font = MyFont
            TbMyCall.Width = TbMyCall.Width * ScrWidRatio
            TbMyCall.Height = MyHeight

            ' Centres the image over the call-sign box. Example: a 120-wide box and a 74-wide
            ' image differ by 46, so the image starts 23 units right of the box's left edge.
            ControlWidthDiffs = TbMyCall.Width - PicBoxX.Width
            SumDiffsDiv2 = ControlWidthDiffs / 2
            PicBoxX.Left = TbMyCall.Left + SumDiffsDiv2
            PicBoxX.BorderStyle = BorderStyle.None
            ' PrintPage draws the card image from this same path. If the file is missing, the
            ' Bitmap constructor throws and the Catch below reports it.
            QcImage = PathOfDocImagesDir & IO.Path.DirectorySeparatorChar & "QslCdIm.jpg"
            Dim MyBitmap As Bitmap = New Bitmap(QcImage)
            Dim MyGraphics As Graphics = Graphics.FromImage(MyBitmap)
            MyGraphics.InterpolationMode = System.Drawing.Drawing2D.InterpolationMode.HighQualityBicubic
            PicBoxX.Image = MyBitmap


            TbName.Top = PicBoxX.Top
            ' The personal block begins 12 column spaces right of the call box and stretches to
            ' the right-edge marker.
            TbName.Left = TbMyCall.Left + TbMyCall.Width + (12 * FormColSpace)
            TbName.Font = MyFont
            TbName.Width = LabRtEdge.Left - TbName.Left
            TbName.Height = MyHeight

            TbAddr.Top = TbName.Top + TbName.Height + FormRowSpace
            TbAddr.Left = TbName.Left
            TbAddr.Font = MyFont
            TbAddr.Width = TbName.Width
            TbAddr.Height = MyHeight

            TbCsz.Top = TbAddr.Top + TbAddr.Height + FormRowSpace
            TbCsz.Left = TbName.Left
            TbCsz.Font = MyFont
            TbCsz.Width = TbName.Width
            TbCsz.Height = MyHeight

            ' The five free lines are indented 10 column spaces and made 20 column spaces
            ' narrower, so they sit centred under the address lines.
            TbL1.Top = TbCsz.Top + TbCsz.Height + (4 * FormRowSpace)
            TbL1.Left = TbCsz.Left + (10 * FormColSpace)
            TbL1.Font = MyFont
            TbL1.Width = TbCsz.Width - (20 * FormColSpace)
            TbL1.Height = MyHeight

            TbL2.Top = TbL1.Top + TbL1.Height + FormRowSpace
            TbL2.Left = TbL1.Left
            TbL2.Font = MyFont
            TbL2.Width = TbL1.Width
            TbL2.Height = MyHeight

            TbL3.Top = TbL2.Top + TbL2.Height + FormRowSpace
            TbL3.Left = TbL1.Left
            TbL3.Font = MyFont
            TbL3.Width = TbL1.Width
            TbL3.Height = MyHeight

            TbL4.Top = TbL3.Top + TbL3.Height + FormRowSpace
            TbL4.Left = TbL1.Left
            TbL4.Font = MyFont
            TbL4.Width = TbL1.Width
            TbL4.Height = MyHeight

            TbL5.Top = TbL4.Top + TbL4.Height + FormRowSpace
            TbL5.Left = TbL1.Left
            TbL5.Font = MyFont
            TbL5.Width = TbL1.Width
            TbL5.Height = MyHeight

            ' A hidden label docked to the bottom gives the baseline. The button row sits one
            ' control height above it.
            LabBot.BorderStyle = BorderStyle.None
            LabBot.Height = 16 * ScrHtRatio
            LabBot.Dock = DockStyle.Bottom
            LabBot.Visible = False
            ButtonSetMargin.Top = LabBot.Top - MyHeight
            ButtonSetMargin.Left = TbMyCall.Left
            ButtonSetMargin.Font = MyFont
            ButtonSetMargin.Width = ButtonSetMargin.Width * ScrWidRatio
            ButtonSetMargin.Height = MyHeight

            ButtonPrtQslCds.Top = ButtonSetMargin.Top
            ButtonPrtQslCds.Left = ButtonSetMargin.Left + ButtonSetMargin.Width + (4 * FormColSpace)
            ButtonPrtQslCds.Font = MyFont
            ButtonPrtQslCds.Width = ButtonPrtQslCds.Width * ScrWidRatio
            ButtonPrtQslCds.Height = MyHeight

            ButtonQm.Top = ButtonSetMargin.Top
            ButtonQm.Left = ButtonPrtQslCds.Left + ButtonPrtQslCds.Width + (4 * FormColSpace)
            ButtonQm.Font = MyFont
            ButtonQm.Width = ButtonQm.Width * ScrWidRatio
            ButtonQm.Height = MyHeight

            ButtonExit.Font = MyFont
            ButtonExit.Top = ButtonSetMargin.Top
            ButtonExit.Width = ButtonExit.Width * ScrWidRatio
            ' Exit is right-aligned to the right-edge marker; the other buttons run left to right
            ' from the call box's left edge.
            ButtonExit.Left = MyRightEdge - ButtonExit.Width
            ButtonExit.Height = MyHeight

            ' TbDummy is hidden once it has supplied the height. PanelNoFoc, placed beside it, is
            ' the control that Load and the print button select.
            TbDummy.Top = ButtonSetMargin.Top + ButtonSetMargin.Height + 2
            TbDummy.Left = TbMyCall.Left
            TbDummy.Visible = False
            PanelNoFoc.Top = TbDummy.Top
            PanelNoFoc.Left = TbDummy.Left + TbDummy.Width + FormColSpace
            PanelNoFoc.BorderStyle = BorderStyle.None
            PanelNoFoc.Visible = False

            'LabHisCall
            ControlHeightDiffs = ButtonSetMargin.Top - (TbL5.Top + TbL5.Height)
            ' Centres the three-row station block (headings, values, PSE QSL line, plus three row
            ' spaces) in the gap between TbL5 and the buttons. Example: a gap of 200 with height
            ' 20 and row space 5 gives a block of 75 and an offset of 62.
            SumDiffsDiv2 = (3 * MyHeight) + (3 * FormRowSpace)
            HalfDiffs = (ControlHeightDiffs - SumDiffsDiv2) / 2
            LabHisCall.Top = TbL5.Top + TbL5.Height + HalfDiffs
            LabHisCall.Left = TbName.Left
            LabHisCall.Font = MyFont
            LabHisCall.Width = LabHisCall.Width * ScrWidRatio
            LabHisCall.Height = MyHeight

            ' The heading labels run left to right from the personal block's left edge. The month,
            ' day and year labels touch, one unit apart.
            LabMo.Top = LabHisCall.Top
            LabMo.Left = LabHisCall.Left + LabHisCall.Width + (3 * FormColSpace)
            LabMo.Font = MyFont
            LabMo.Width = LabMo.Width * ScrWidRatio
            LabMo.Height = MyHeight

            LabDa.Top = LabHisCall.Top
            LabDa.Left = LabMo.Left + LabMo.Width + 1
            LabDa.Font = MyFont
            LabDa.Width = LabDa.Width * ScrWidRatio
            LabDa.Height = MyHeight

            LabYyyy.Top = LabHisCall.Top
            LabYyyy.Left = LabDa.Left + LabDa.Width + 1
            LabYyyy.Font = MyFont
            LabYyyy.Width = LabYyyy.Width * ScrWidRatio
            LabYyyy.Height = MyHeight

            LabTime.Top = LabHisCall.Top
            LabTime.Left = LabYyyy.Left + LabYyyy.Width + (3 * FormColSpace)
            LabTime.Font = MyFont
            LabTime.Width = LabTime.Width * ScrWidRatio
            LabTime.Height = MyHeight

            LabBa.Top = LabHisCall.Top
            LabBa.Left = LabTime.Left + LabTime.Width + (3 * FormColSpace)
            LabBa.Font = MyFont
            LabBa.Width = LabBa.Width * ScrWidRatio
            LabBa.Height = MyHeight

            LabMode.Top = LabHisCall.Top
            LabMode.Left = LabBa.Left + LabBa.Width + 1
            LabMode.Font = MyFont
            LabMode.Width = LabMode.Width * ScrWidRatio
            LabMode.Height = MyHeight

            LabRst.Top = LabHisCall.Top
            LabRst.Left = LabMode.Left + LabMode.Width + (3 * FormColSpace)
            LabRst.Font = MyFont
            LabRst.Width = LabRst.Width * ScrWidRatio
            LabRst.Height = MyHeight


            ' The status label shows "working" and "finished" during printing and stays hidden
            ' until then. It shares the value row, under the call box.
            LabDone.Top = LabHisCall.Top + LabHisCall.Height + FormRowSpace
            LabDone.Left = TbMyCall.Left
            LabDone.Font = MyFont
            LabDone.Width = LabDone.Width * ScrWidRatio
            LabDone.Height = MyHeight
            LabDone.Visible = False


            ' The value labels copy the left edge and width of their heading labels so each value
            ' lines up under its heading. PrintPage fills them.
            LabHisCallX.Top = LabDone.Top
            LabHisCallX.Left = LabHisCall.Left
            LabHisCallX.Font = MyFont
            LabHisCallX.Width = LabHisCallX.Width * ScrWidRatio
            LabHisCallX.Height = MyHeight

            LabYyyyX.Top = LabHisCallX.Top
            LabYyyyX.Left = LabYyyy.Left
            LabYyyyX.Font = MyFont
            LabYyyyX.Width = LabYyyy.Width
            LabYyyyX.Height = MyHeight

            LabMoX.Top = LabHisCallX.Top
            LabMoX.Left = LabMo.Left
            LabMoX.Font = MyFont
            LabMoX.Width = LabMo.Width
            LabMoX.Height = MyHeight

            LabDaX.Top = LabHisCallX.Top
            LabDaX.Left = LabDa.Left
            LabDaX.Font = MyFont
            LabDaX.Width = LabDa.Width
            LabDaX.Height = MyHeight

            LabTimeX.Top = LabHisCallX.Top
            LabTimeX.Left = LabTime.Left
            LabTimeX.Font = MyFont
            LabTimeX.Width = LabTime.Width
            LabTimeX.Height = MyHeight

            LabBaX.Top = LabHisCallX.Top
            LabBaX.Left = LabBa.Left
            LabBaX.Font = MyFont
            LabBaX.Width = LabBa.Width
            LabBaX.Height = MyHeight

            LabModeX.Top = LabHisCallX.Top
            LabModeX.Left = LabMode.Left
            LabModeX.Font = MyFont
            LabModeX.Width = LabMode.Width
            LabModeX.Height = MyHeight

            LabRstX.Top = LabHisCallX.Top
            LabRstX.Left = LabRst.Left
            LabRstX.Font = MyFont
            LabRstX.Width = LabRst.Width
            LabRstX.Height = MyHeight


            LabPseQsl.Top = LabHisCallX.Top + LabHisCallX.Height + (2 * FormRowSpace)
            LabPseQsl.Left = LabHisCall.Left - 2
            LabPseQsl.Font = MyFont
            LabPseQsl.Width = LabPseQsl.Width * ScrWidRatio
            LabPseQsl.Height = MyHeight
            LabPseQsl.BorderStyle = BorderStyle.None

            LabQslTnx.Font = MyFont
            LabQslTnx.Top = LabPseQsl.Top
            LabQslTnx.Width = LabQslTnx.Width * ScrWidRatio
            ' Right-aligns the TNX QSL label with the right edge of the report heading. Example:
            ' Left 500 and width 40 give an edge of 540, so a 60-wide label starts at 482.
            ControlWidthDiffs = LabRst.Left + LabRst.Width
            LabQslTnx.Left = ControlWidthDiffs - LabQslTnx.Width + 2
            LabQslTnx.Height = MyHeight
            LabQslTnx.BorderStyle = BorderStyle.None

            LabQslDash.Top = LabPseQsl.Top
            ' The underscore label fills exactly the gap between PSE QSL and TNX QSL. Its text is
            ' 120 underscores long.
            ControlWidthDiffs = LabQslTnx.Left - (LabPseQsl.Left + LabPseQsl.Width)
            LabQslDash.Left = LabPseQsl.Left + LabPseQsl.Width
            LabQslDash.Font = MyFont
            LabQslDash.Width = ControlWidthDiffs
            LabQslDash.Height = MyHeight
            LabQslDash.BorderStyle = BorderStyle.None
            Dim Line As String = ""
            Line = Line.PadRight(120, "_")
            LabQslDash.Text = Line

            ' The margin panel covers the data area from the top of the name box down to the PSE
            ' QSL line, and from the button column to the right edge.
            PanelSm.Top = TbName.Top
            PanelSm.Left = ButtonSetMargin.Left
            PanelSm.Width = MyRightEdge - PanelSm.Left
            PanelSm.Height = LabPseQsl.Top + LabPseQsl.Height - TbName.Top

            LabSmD.Font = MyFont
            LabSmD.Width = LabSmD.Width * ScrWidRatio
            LabSmD.Height = MyHeight

            LabSmO.Font = MyFont
            LabSmO.Width = LabSmO.Width * ScrWidRatio
            LabSmO.Height = MyHeight

            LabSmC1.Font = MyFont
            LabSmC1.Width = LabSmC1.Width * ScrWidRatio
            LabSmC1.Height = LabSmC1.Height * ScrHtRatio

            ' PanelSmDo is sized from the LabSm labels it holds: one label's width plus two
            ' LabSmC1 widths across, and one label height plus two LabSmC1 heights down, with
            ' spacing.
            PanelSmDo.Top = PanelSm.Top + FormRowSpace
            PanelSmDo.Left = PanelSm.Left + (2 * FormColSpace)
            PanelSmDo.Width = LabSmO.Width + (2 * LabSmC1.Width) + (8 * FormColSpace)
            PanelSmDo.Height = LabSmD.Height + (2 * LabSmC1.Height) + (5 * FormRowSpace)

            LabSmD.Top = 1 * FormRowSpace
            LabSmD.Left = PanelSmDo.Left + (18 * FormColSpace)
            LabSmO.Top = PanelSmDo.Top + (11 * FormRowSpace)
            LabSmO.Left = 2 * FormColSpace
            LabSmC1.Top = LabSmD.Top + LabSmD.Height + FormRowSpace
            LabSmC1.Left = LabSmO.Left + LabSmO.Width + FormColSpace
            LabSmC2.Top = LabSmC1.Top
            LabSmC2.Left = LabSmC1.Left + LabSmC1.Width + FormColSpace
            LabSmC2.Font = MyFont
            LabSmC2.Width = LabSmC1.Width
            LabSmC2.Height = LabSmC1.Height
            LabSmC3.Top = LabSmC1.Top + LabSmC1.Height + FormRowSpace
            LabSmC3.Left = LabSmC1.Left
            LabSmC3.Font = MyFont
            LabSmC3.Width = LabSmC1.Width
            LabSmC3.Height = LabSmC1.Height
            LabSmC4.Top = LabSmC3.Top
            LabSmC4.Left = LabSmC2.Left
            LabSmC4.Font = MyFont
            LabSmC4.Width = LabSmC1.Width
            LabSmC4.Height = LabSmC1.Height

            ' Same docked-marker method as LabRtEdge. Its Left limits the width of the prompt
            ' labels on the right side of the panel.
            LabPanRtEdge.BorderStyle = BorderStyle.None
            LabPanRtEdge.Width = 16 * ScrWidRatio
            LabPanRtEdge.Dock = DockStyle.Right
            LabPanRtEdge.Visible = False
            Dim MyPanelRtEdge As Integer
            MyPanelRtEdge = LabPanRtEdge.Left

            ' The x position of the right-hand column of the panel, shared by the radio buttons
            ' and the three prompts.
            ControlWidthDiffs = PanelSmDo.Left + PanelSmDo.Width + (12 * FormColSpace)
            RadButSmPrtTest.Top = PanelSmDo.Top
            RadButSmPrtTest.Left = ControlWidthDiffs
            RadButSmPrtTest.Font = MyFont
            RadButSmPrtTest.Width = RadButSmPrtTest.Width * ScrWidRatio
            RadButSmPrtTest.Height = MyHeight

            RadButSmSetMar.Top = RadButSmPrtTest.Top + RadButSmPrtTest.Height + (2 * FormRowSpace)
            RadButSmSetMar.Left = ControlWidthDiffs
            RadButSmSetMar.Font = MyFont
            RadButSmSetMar.Width = RadButSmSetMar.Width * ScrWidRatio
            RadButSmSetMar.Height = MyHeight
            ' Set Margins is checked by default, so closing the panel prints a test page only when
            ' the user picks that option.
            RadButSmSetMar.Checked = True
            RadButSmPrtTest.Checked = False

            LabPanBot.BorderStyle = BorderStyle.None
            LabPanBot.Height = 16 * ScrHtRatio
            LabPanBot.Dock = DockStyle.Bottom
            LabPanBot.Visible = False

            ButtonSmExitX.Font = MyFont
            ButtonSmExitX.Height = MyHeight
            ButtonSmExitX.Top = PanelSm.Bottom - ButtonSmExitX.Height - (4 * FormRowSpace)
            ButtonSmExitX.Left = PanelSmDo.Left
            ButtonSmExitX.Width = ButtonSmExitX.Width * ScrWidRatio

            TbSmStart.Font = MyFont
            TbSmStart.Width = TbSmStart.Width * ScrWidRatio

            LabSmStart.Font = MyFont
            LabSmStart.Left = ControlWidthDiffs
            LabSmStart.Height = LabSmStart.Height * ScrHtRatio
            ' The prompts are stacked upward from the panel's bottom marker: start position
            ' lowest, then the left margin, then the top margin. Each text box sits four row
            ' spaces below its label's top, to its right.
            LabSmStart.Top = LabPanBot.Top - LabSmStart.Height
            LabSmStart.Width = MyPanelRtEdge - ControlWidthDiffs - TbSmStart.Width - (2 * FormColSpace)
            LabSmStart.Text = "Which card position do you want to start with ?     Enter a number from 1 to 4.    (ignore this field if printing a test page.)"
            TbSmStart.Top = LabSmStart.Top + (4 * FormRowSpace)
            TbSmStart.Left = LabSmStart.Left + LabSmStart.Width + (2 * FormColSpace)
            TbSmStart.Height = MyHeight
            ' These defaults match the 1, 0 and 0 that Load assigns to SmStartLabel, SmMarginOver
            ' and SmMarginDown.
            TbSmStart.Text = "1"

            LabSmOver.Font = MyFont
            LabSmOver.Height = LabSmOver.Height * ScrHtRatio
            LabSmOver.Top = LabSmStart.Top - (2 * FormRowSpace) - LabSmOver.Height
            LabSmOver.Left = LabSmStart.Left
            LabSmOver.Width = LabSmStart.Width
            LabSmOver.Text = "Enter the left (over) margin for your printer." & _
               "     To skip over 1/4 of an inch,  enter 0.25." & _
               "     Enter a number from 0.00 to 2.00."
            TbSmOver.Top = LabSmOver.Top + (4 * FormRowSpace)
            TbSmOver.Left = TbSmStart.Left
            TbSmOver.Font = MyFont
            TbSmOver.Width = TbSmStart.Width
            TbSmOver.Height = MyHeight
            TbSmOver.Text = "0.00"

            LabSmDown.Font = MyFont
            LabSmDown.Height = LabSmDown.Height * ScrHtRatio
            LabSmDown.Top = LabSmOver.Top - (2 * FormRowSpace) - LabSmDown.Height
            LabSmDown.Left = LabSmOver.Left
            LabSmDown.Width = LabSmStart.Width
            LabSmDown.Text = "Enter the top (down) margin for your printer." & _
               "     To skip down 1/4 of an inch,  enter 0.25." & _
               "     Enter a number from 0.00 to 2.00."
            TbSmDown.Top = LabSmDown.Top + (4 * FormRowSpace)
            TbSmDown.Left = TbSmStart.Left
            TbSmDown.Font = MyFont
            TbSmDown.Width = TbSmStart.Width
            TbSmDown.Height = MyHeight
            TbSmDown.Text = "0.00"

            PanelSm.Visible = False

        Catch exImport As Exception
            Dim ExepMessage As String = exImport.Message.ToString()
            MessageBoxText = "FormQcrd  ..  ReSize-The-Form" & vbNewLine & vbNewLine & ExepMessage
            CommonErrorAbortRoutine()
        End Try
    End Sub

    ''' <summary>
    ''' Opens the margin panel and disables the main buttons, the same steps as
    ''' ButtonSetMargin_Click.
    ''' </summary>
    Private Sub SetPrinterMargins()
        PanelSm.Enabled = True
        PanelSm.Visible = True
        LabDone.Visible = False
        EnableDisableButtons("off")
    End Sub

    ''' <summary>
    ''' Commits any pending text-box edit, saves the personal lines to the log defaults when they
    ''' changed, and returns to FormMm. ButtonPrtQslCds_Click also calls it after printing.
    ''' </summary>
    Private Sub ButtonExit_Click(sender As Object, e As EventArgs) _
      Handles ButtonExit.Click
        Try
            ' When this runs through Escape or a direct call, focus can still be in a text box
            ' whose LostFocus has not run. Calling the shared LostFocus handler stores that box's
            ' value through HadFocus.
            If TypeOf Me.ActiveControl Is TextBox Then TbSmDown_LostFocus(sender, e)
            If ReDoLogDefaultRec Then      'if the user changed fields ..
                ArrQslCardLines(2) = QcMyCall
                ArrQslCardLines(3) = QcName
                ArrQslCardLines(4) = QcAddr
                ArrQslCardLines(5) = QcCsz
                ArrQslCardLines(6) = QcL1
                ArrQslCardLines(7) = QcL2
                ArrQslCardLines(8) = QcL3
                ArrQslCardLines(9) = QcL4
                ArrQslCardLines(10) = QcL5
                ' The record is a "~"-led, "~"-separated string of ten fields: slot 1 of
                ' ArrQslCardLines unchanged, then the call sign, name, address, city line and the
                ' five free lines.
                Dim Line As String = "~" & ArrQslCardLines(1)
                Line = Line & "~" & ArrQslCardLines(2)
                Line = Line & "~" & QcName & "~" & QcAddr & "~" & QcCsz
                Line = Line & "~" & QcL1 & "~" & QcL2 & "~" & QcL3
                Line = Line & "~" & QcL4 & "~" & QcL5
                LogDefQslCardFields = Line
                ' LogDefQslCardFields must be set before these two calls. They take the table name
                ' and the file name of the currently open log.
                CreateUpdRecSetStrForSqlStmt("LogDefaultsTable")
                UpdateTheLogDefaultsTable(FullNameOfCurrentLogOpen)
                ReDoLogDefaultRec = False
            End If
            ' FormMm closes this form only on this tag, printed or not. FormPrtQ was closed when
            ' this form loaded.
            ReturningToFormMmFrom = "Other-Print-Qsl-Cards"
            ' FormMm is shown before this form hides, so a window stays visible throughout, and is
            ' then told which form it returned from.
            FormMm.Show()
            Me.Hide()
            FormMm.ReturningFromAnotherForm()
        Catch exImport As Exception
            Dim ExepMessage As String = exImport.Message.ToString()
            MessageBoxText = "FormQcrd  ..  Button-Exit-Click" & vbNewLine & vbNewLine & ExepMessage
            CommonErrorAbortRoutine()
        End Try
    End Sub

    ''' <summary>
    ''' Prints one card for each record key in ArrQslCardsToPrint, starting at card position
    ''' SmStartLabel. Each time position 4 is filled a page is sent, followed by a final page for
    ''' any remainder, and then the form exits.
    ''' </summary>
    Private Sub ButtonPrtQslCds_Click(sender As Object,
            e As EventArgs) Handles ButtonPrtQslCds.Click
        Try
            'this button prints the stations that were worked
            LabDone.Text = "working"
            LabDone.Visible = True
            ' Refresh paints "working" at once, since the loop below keeps the form busy until
            ' printing ends.
            LabDone.Refresh()
            'check if there is at least 1 Qso to print

            If NumRecsSelectedToPrtQslCds < 1 Then
            Else
                ' With no records selected nothing prints, but the buttons are still enabled and
                ' the form still exits.
                Dim r As Integer
                Dim c As Integer
                For r = 0 To 4
                    For c = 0 To 6   'rset array to blank
                        ArrPrtLab(r, c) = ""
                    Next c
                Next r
                NumLabsToPrt = 0

                WhatToPrint = "QslCards"
                ' One less than the start position, because the index is incremented before each
                ' write. Start 1 gives 0, so the first record goes to row 1. A value outside 0-3
                ' throws an exception with an empty message, which the Catch reports.
                PrtLabIndex = SmStartLabel - 1
                If PrtLabIndex < 0 Or PrtLabIndex > 3 Then Throw New Exception("")


                Dim LoopIteration As Integer
                Dim LogRecKeyToGet As String
                Dim TheirCall As String
                Dim TheirMoDaYr As String
                Dim TheirTime As String
                Dim TheirBand As String
                Dim TheirMode As String
                Dim TheirRst As String
                Dim GotLogRecKey As String
                Dim Temp1 As String
                Dim Temp2 As String

                For LoopIteration = 0 To NumRecsSelectedToPrtQslCds - 1

                    LogRecKeyToGet = ArrQslCardsToPrint(LoopIteration)
                    ' Doubling any apostrophe in the key keeps it inside the quoted SQL literal.
                    SqlString = "SELECT * FROM HamLogTable WHERE LogRecKeyYmdHmNnnn = '" & Replace(LogRecKeyToGet, "'", "''") & "' "

                    CreateConnectionToDb(FullNameOfCurrentLogOpen,
                  SqlString, "read", "N")
                    ' A key that finds no record stops the whole run through the Catch.
                    If FoundDbRecords = False Then Throw New Exception("")

                    'DbDataReader is read only, forward only
                    While DbDataReader.Read()
                        ' Each returned row is checked against the requested key; a mismatch stops
                        ' the run.
                        GotLogRecKey = DbDataReader("LogRecKeyYmdHmNnnn").ToString()
                        If GotLogRecKey <> LogRecKeyToGet Then
                            Throw New Exception("")
                        End If
                        TheirCall = DbDataReader("HisCall").ToString().Trim
                        If TheirCall.Length > 10 Then TheirCall = TheirCall.Substring(0, 10)
                        TheirCall = TheirCall.PadRight(10)
                        ' These blanks stay in place when the stored date or time has an
                        ' unexpected length.
                        TheirMoDaYr = "        "
                        TheirTime = "     "

                        GotLogRecKey = DbDataReader("UtcQsoDateYmd").ToString()
                        ' Only a 10-character value is used. Month, day and two-digit year are
                        ' taken from fixed positions, so "2024-01-02" becomes "01/02/24".
                        If GotLogRecKey.Length = 10 Then TheirMoDaYr = GotLogRecKey.Substring(5, 2) &
                           "/" & GotLogRecKey.Substring(8, 2) & "/" & GotLogRecKey.Substring(2, 2)
                        GotLogRecKey = DbDataReader("UtcQsoTimeHm").ToString()
                        ' Accepted only at exactly five characters, for example "13:45".
                        If GotLogRecKey.Length = 5 Then TheirTime = GotLogRecKey
                        TheirBand = DbDataReader("QsoBand").ToString().Trim
                        ' Named bands become MHz numbers; these equality tests ignore case.
                        ' Spaces, "m" and "c" are then removed and the result is right-aligned in
                        ' 4: "20 m" becomes "  20", "70 cm" becomes " 440", and "other" becomes "
                        ' Oth".
                        If TheirBand = "1.25 m" Then TheirBand = "220"
                        If TheirBand = "70 cm" Then TheirBand = "440"
                        If TheirBand = "33 cm" Then TheirBand = "900"
                        If TheirBand = "23 cm" Then TheirBand = "1240"
                        If TheirBand = "other" Then TheirBand = "Oth"
                        Temp1 = TheirBand.Replace(" ", "")
                        TheirBand = Replace(Temp1, "m", "")
                        Temp2 = Replace(TheirBand, "c", "")
                        TheirBand = Temp2.PadLeft(4)
                        TheirMode = DbDataReader("QsoMode").ToString().Trim
                        ' Modes are cut to six characters and right-aligned; the report is cut to
                        ' three.
                        If TheirMode.Length > 6 Then TheirMode = TheirMode.Substring(0, 6)
                        TheirMode = TheirMode.PadLeft(6)
                        TheirRst = DbDataReader("ReptMe2him").ToString()
                        If TheirRst.Length > 3 Then TheirRst = TheirRst.Substring(0, 3)

                        ' The index is incremented before writing, so rows run 1 to 4.
                        PrtLabIndex += 1
                        ArrPrtLab(PrtLabIndex, 1) = TheirCall
                        ArrPrtLab(PrtLabIndex, 2) = TheirMoDaYr
                        ArrPrtLab(PrtLabIndex, 3) = TheirTime
                        ArrPrtLab(PrtLabIndex, 4) = TheirBand
                        ArrPrtLab(PrtLabIndex, 5) = TheirMode
                        ArrPrtLab(PrtLabIndex, 6) = TheirRst
                        NumLabsToPrt += 1

                        ' A full row 4 sends the page. PrintPage then resets PrtLabIndex and
                        ' NumLabsToPrt to 0, so the next record starts again at row 1.
                        If PrtLabIndex >= 4 Then
                            PrintDocumentX.Print()
                            PauseOneSec()
                        End If

                    End While
                    ' The reader and connection are closed after each key, before the next key's
                    ' query opens them again.
                    If DbDataReader.IsClosed = False Then DbDataReader.Close()
                    DbConnection.Close()
                    DbConnection.Dispose()

                Next LoopIteration

                ' Sends the last page when some rows are still filled; positions left empty are
                ' skipped by PrintPage.
                If NumLabsToPrt >= 1 Then
                    PrintDocumentX.Print()
                    PauseOneSec()
                End If

                PrintDocumentX.Dispose()
            End If
            EnableDisableButtons("on")
            LabDone.Text = "finished"

            ' Ends through the exit routine, which also saves any changed personal lines, then
            ' selects the no-focus panel.
            ButtonExit_Click(Nothing, Nothing)
            PanelNoFoc.Select()

        Catch exImport As Exception
            Dim ExepMessage As String = exImport.Message.ToString()
            MessageBoxText = "FormQcrd  ..  Button-Prt-Qsl-Cds-Click" & vbNewLine & vbNewLine & ExepMessage
            CommonErrorAbortRoutine()
        End Try

    End Sub

    ''' <summary>
    ''' Shows the help text for card stock, image and setup in the shared note dialog.
    ''' MessageBoxText and MessageBoxTitleBar must be set before the call.
    ''' </summary>
    Private Sub ButtonQm_Click(sender As Object, e As EventArgs) Handles ButtonQm.Click
        Dim MsgTxt As String
        MsgTxt = "You can print QSL cards on any postcard card stock." & vbNewLine & vbNewLine
        MsgTxt = MsgTxt & "The standard size for a postcard is 5-1/2 inches by 3-1/2 inches." & vbNewLine & vbNewLine
        MsgTxt = MsgTxt & "I get my blank card stock from K0XYZ .. www.cardstock.example" & vbNewLine & vbNewLine
        MsgTxt = MsgTxt & "Prior to printing QSL cards, you should fill in the top part of this screen with your own call sign and personal information." & vbNewLine & vbNewLine
        MsgTxt = MsgTxt & "The bottom part of the screen  (the stations you worked)  will be filled in as the cards are being printed." & vbNewLine & vbNewLine
        MsgTxt = MsgTxt & "Prior to printing QSL cards, you should set the printer's top and side margins and specify which card-position to start with." & vbNewLine & vbNewLine
        MsgTxt = MsgTxt & "You can replace the image in the upper left corner with your own image provided your image is in bitmap (.jpg) format and is " & _
           "about 80 pixels wide and 80 pixels high.  The image must be called (QslCdIm.jpg) and must be in the documents folder .. " & vbNewLine & vbNewLine & _
           "C:\MicroLog Files (4p1)\Images."
        MessageBoxText = MsgTxt
        MessageBoxTitleBar = "  Printing QSL cards."
        DispWarningOrNoteDialogBox("f", "Y", "N", MessageBoxTitleBar,
                                False, False, "ok")
    End Sub

    ''' <summary>
    ''' Shows the margin panel over the data area and disables the main buttons, so only the panel
    ''' can be used until its exit button is pressed.
    ''' </summary>
    Private Sub ButtonSetMargin_Click(sender As Object, e As EventArgs) Handles _
      ButtonSetMargin.Click
        PanelSm.Enabled = True
        PanelSm.Visible = True
        LabDone.Visible = False
        EnableDisableButtons("off")
    End Sub

    ''' <summary>
    ''' Hides the margin panel and re-enables the main buttons. If the test-page option is checked,
    ''' it then prints a test page with the current margins.
    ''' </summary>
    Private Sub ButtonSmExitX_Click(sender As Object, e As EventArgs) _
      Handles ButtonSmExitX.Click
        PanelSm.Enabled = False
        PanelSm.Visible = False
        EnableDisableButtons("on")
        If RadButSmPrtTest.Checked Then PrintQslCdTestPage()
    End Sub

    Private Sub FormQcrd_KeyDown(sender As Object,
                        e As KeyEventArgs) Handles Me.KeyDown
        Try

            ' Enter moves to the next control in tab order, wrapping at the end. Suppressing the
            ' key press stops the Enter from also reaching the control.
            If e.KeyCode = Keys.Enter Then
                Me.SelectNextControl(Me.ActiveControl, True, True, True, True)
                e.SuppressKeyPress = True
            End If

        Catch exImport As Exception

            Dim ExepMessage As String = exImport.Message.ToString()
            MessageBoxText = "FormQcrd  ..  Form-KeyDown" & vbNewLine & vbNewLine & ExepMessage
            CommonErrorAbortRoutine()

        End Try
    End Sub

    Private Sub FormQcrd_Load(sender As Object, e As EventArgs) _
            Handles MyBase.Load
        Try

            ' FormPrtQ, the form that opened this one, is closed and disposed as this form loads.
            FormPrtQ.Close()   'form was loaded
            FormPrtQ.Dispose()

            ' Must run first: it lays out the controls and sets QcImage, which PrintPage needs.
            ReSizeTheForm()
            PanelNoFoc.BorderStyle = BorderStyle.None
            Me.Text = TitleBarCaption

            QcMyCall = ArrQslCardLines(2)

            TbMyCall.Text = QcMyCall

            QcName = ArrQslCardLines(3)
            TbName.Text = QcName
            QcAddr = ArrQslCardLines(4)
            TbAddr.Text = QcAddr
            QcCsz = ArrQslCardLines(5)
            TbCsz.Text = QcCsz
            QcL1 = ArrQslCardLines(6)
            TbL1.Text = QcL1
            QcL2 = ArrQslCardLines(7)
            TbL2.Text = QcL2
            QcL3 = ArrQslCardLines(8)
            TbL3.Text = QcL3
            QcL4 = ArrQslCardLines(9)
            TbL4.Text = QcL4
            QcL5 = ArrQslCardLines(10)
            TbL5.Text = QcL5

            ' Filling the text boxes above does not raise LostFocus, so the dirty flag starts
            ' cleared. Margins and start position return to their defaults on each load.
            ReDoLogDefaultRec = False
            SmMarginDown = 0
            SmMarginOver = 0
            SmStartLabel = 1
            PrtTestSheet = False
            Me.CancelButton = ButtonExit
            ' ButtonExit_Click replaces this value with "Other-Print-Qsl-Cards" on the way out.
            ReturningToFormMmFrom = "Other-FormPrtQ"
            ' Focus goes to the panel so no text box is active when the form opens.
            PanelNoFoc.Select()

        Catch exImport As Exception

            Dim ExepMessage As String = exImport.Message.ToString()
            MessageBoxText = "FormQcrd  ..  Form-Load" & vbNewLine & vbNewLine & ExepMessage
            CommonErrorAbortRoutine()

        End Try
    End Sub


#Region "Text Boxes"
    ''' <summary>
    ''' Records which box is now active; LostFocus uses this name to decide what to validate or
    ''' copy.
    ''' </summary>
    Private Sub TbSmDown_GotFocus(sender As Object,
                              e As EventArgs) Handles TbMyCall.GotFocus,
            TbSmStart.GotFocus, TbSmOver.GotFocus, TbSmDown.GotFocus,
        TbName.GotFocus, TbAddr.GotFocus, TbCsz.GotFocus,
        TbL1.GotFocus, TbL2.GotFocus, TbL3.GotFocus, TbL4.GotFocus, TbL5.GotFocus

        HadFocus = Me.ActiveControl.Name
    End Sub

    Private Sub TbSmDown_KeyDown(sender As Object, e As KeyEventArgs) _
            Handles TbMyCall.KeyDown, TbSmStart.KeyDown,
                TbSmOver.KeyDown, TbSmDown.KeyDown,
        TbName.KeyDown, TbAddr.KeyDown, TbCsz.KeyDown,
        TbL1.KeyDown, TbL2.KeyDown, TbL3.KeyDown, TbL4.KeyDown, TbL5.KeyDown
        Try

            ' Up and Down arrows are marked handled in every text box.
            If e.KeyCode = Keys.Up Or e.KeyCode = Keys.Down Then e.Handled = True

        Catch exImport As Exception

            Dim ExepMessage As String = exImport.Message.ToString()
            MessageBoxText = "FormQcrd  ..  Tb-Sm-Down-KeyDown" & vbNewLine & vbNewLine & ExepMessage
            CommonErrorAbortRoutine()

        End Try
    End Sub

    ''' <summary>
    ''' Filters typed characters per box: call sign takes letters, digits and "/"; the margin boxes
    ''' take digits and "."; the start box takes digits; the other boxes take the characters listed
    ''' in LglChars, including space. Backspace is always allowed.
    ''' </summary>
    Private Sub TbSmDown_KeyPress(sender As Object, e As KeyPressEventArgs) _
            Handles TbMyCall.KeyPress, TbSmStart.KeyPress,
            TbSmOver.KeyPress, TbSmDown.KeyPress,
        TbName.KeyPress, TbAddr.KeyPress, TbCsz.KeyPress,
        TbL1.KeyPress, TbL2.KeyPress, TbL3.KeyPress, TbL4.KeyPress, TbL5.KeyPress
        Try
            Dim LegalChars As String
            Dim LegalCharsMatched As Boolean
            Dim c As String
            Dim e2 As String
            Dim ChrPosInLgl As Integer

            Const LglCallChars As String = "[A-Z0-9/]"
            Const LglInt As String = "[0-9]"
            Const LglMo As String = "[0-9.]"
            Const LglChars As String = "ABCDEFGHIJKLMNOPQRSTUVWXYZ0123456789 - , . / @ # $ & * _ + : < > ? ( ) [ ]"

            ' The character is uppercased only for testing, so a typed "a" passes as "A" but is
            ' still shown in lower case.
            c = e.KeyChar.ToString().ToUpper()
            If c = Chr(Keys.Back) Then
            ElseIf Me.ActiveControl Is TbMyCall Then
                e2 = LglCallChars
                LegalCharsMatched = (c Like e2)
                If LegalCharsMatched = False Then e.Handled = True
            ElseIf (Me.ActiveControl Is TbSmDown) Or
               (Me.ActiveControl Is TbSmOver) Then
                e2 = LglMo
                LegalCharsMatched = (c Like e2)
                If LegalCharsMatched = False Then e.Handled = True
            ElseIf Me.ActiveControl Is TbSmStart Then
                e2 = LglInt
                LegalCharsMatched = (c Like e2)
                If LegalCharsMatched = False Then e.Handled = True
            Else
                LegalChars = LglChars
                ' A character not found in LglChars, such as "%", is rejected.
                ChrPosInLgl = LegalChars.IndexOf(c)
                If ChrPosInLgl < 0 Then e.Handled = True
            End If

        Catch exImport As Exception

            Dim ExepMessage As String = exImport.Message.ToString()
            MessageBoxText = "FormQcrd  ..  Tb-Sm-Down-KeyPress" & vbNewLine & vbNewLine & ExepMessage
            CommonErrorAbortRoutine()

        End Try
    End Sub

    ''' <summary>
    ''' Validates the margin and start boxes and copies the personal lines, choosing the box by
    ''' HadFocus. Margin values that are blank, not numbers, or outside 0 to 2 reset to "0.00" and
    ''' 0; for example "0.5" becomes "0.50" and 50 units in PrintPage. A start value outside 1 to 4
    ''' resets to 1.
    ''' </summary>
    Private Sub TbSmDown_LostFocus(sender As Object, e As EventArgs) Handles _
                TbMyCall.LostFocus, TbSmStart.LostFocus,
                TbSmOver.LostFocus, TbSmDown.LostFocus,
        TbName.LostFocus, TbAddr.LostFocus, TbCsz.LostFocus,
        TbL1.LostFocus, TbL2.LostFocus, TbL3.LostFocus, TbL4.LostFocus, TbL5.LostFocus
        Try
            Dim NumAsMoDbl As Double
            Dim NumAsInteger As Integer
            Dim Item As String
            If HadFocus = "TbSmDown" Then
                Item = TbSmDown.Text.Trim
                If Item = "" Then
                    TbSmDown.Text = "0.00"
                    SmMarginDown = 0
                Else
                    If (StrIsNumber(Item, "N", "Y")) = False Then
                        TbSmDown.Text = "0.00"
                        SmMarginDown = 0
                    Else
                        NumAsMoDbl = CType(Item, Double)
                        If NumAsMoDbl < 0 Or NumAsMoDbl > 2 Then
                            TbSmDown.Text = "0.00"
                            SmMarginDown = 0
                        Else
                            TbSmDown.Text = NumAsMoDbl.ToString("0.00")
                            SmMarginDown = NumAsMoDbl
                            ' Only a valid top margin moves focus to the left-margin box; an
                            ' invalid one leaves focus where it went.
                            TbSmOver.Select()
                        End If
                    End If
                End If
            ElseIf HadFocus = "TbSmOver" Then
                Item = TbSmOver.Text.Trim
                If Item = "" Then
                    TbSmOver.Text = "0.00"
                    SmMarginOver = 0
                Else
                    If (StrIsNumber(Item, "N", "Y")) = False Then
                        TbSmOver.Text = "0.00"
                        SmMarginOver = 0
                    Else
                        NumAsMoDbl = CType(Item, Double)
                        If NumAsMoDbl < 0 Or NumAsMoDbl > 2 Then
                            TbSmOver.Text = "0.00"
                            SmMarginOver = 0
                        Else
                            TbSmOver.Text = NumAsMoDbl.ToString("0.00")
                            SmMarginOver = NumAsMoDbl
                            ' A valid left margin moves focus on to the start-position box.
                            TbSmStart.Select()
                        End If
                    End If
                End If
            ElseIf HadFocus = "TbSmStart" Then
                Item = TbSmStart.Text.Trim
                If Item = "" Then
                    TbSmStart.Text = "1"
                    SmStartLabel = 1
                Else
                    If (StrIsNumber(Item, "N", "N")) = False Then
                        TbSmStart.Text = "1"
                        SmStartLabel = 1
                    Else
                        NumAsInteger = CType(Item, Integer)
                        If NumAsInteger < 1 Or NumAsInteger > 4 Then
                            TbSmStart.Text = "1"
                            SmStartLabel = 1
                        Else
                            TbSmStart.Text = NumAsInteger.ToString.Trim
                            SmStartLabel = NumAsInteger
                        End If
                    End If
                End If
            Else
                ' Each personal line is copied to its Qc field and marks the defaults record for
                ' saving whenever its box loses focus, whether or not the text changed.
                If HadFocus = "TbMyCall" Then
                    QcMyCall = TbMyCall.Text
                    TbMyCall.Text = QcMyCall
                    ReDoLogDefaultRec = True
                End If
                If HadFocus = "TbName" Then
                    QcName = TbName.Text
                    TbName.Text = QcName
                    ReDoLogDefaultRec = True
                End If
                If HadFocus = "TbAddr" Then
                    QcAddr = TbAddr.Text
                    TbAddr.Text = QcAddr
                    ReDoLogDefaultRec = True
                End If
                If HadFocus = "TbCsz" Then
                    QcCsz = TbCsz.Text
                    TbCsz.Text = QcCsz
                    ReDoLogDefaultRec = True
                End If
                If HadFocus = "TbL1" Then
                    QcL1 = TbL1.Text
                    TbL1.Text = QcL1
                    ReDoLogDefaultRec = True
                End If
                If HadFocus = "TbL2" Then
                    QcL2 = TbL2.Text
                    TbL2.Text = QcL2
                    ReDoLogDefaultRec = True
                End If
                If HadFocus = "TbL3" Then
                    QcL3 = TbL3.Text
                    TbL3.Text = QcL3
                    ReDoLogDefaultRec = True
                End If
                If HadFocus = "TbL4" Then
                    QcL4 = TbL4.Text
                    TbL4.Text = QcL4
                    ReDoLogDefaultRec = True
                End If
                If HadFocus = "TbL5" Then
                    QcL5 = TbL5.Text
                    TbL5.Text = QcL5
                    ReDoLogDefaultRec = True
                End If
            End If

        Catch exImport As Exception

            Dim ExepMessage As String = exImport.Message.ToString()
            MessageBoxText = "FormQcrd  ..  Tb-Sm-Down-Lost-Focus" & vbNewLine & vbNewLine & ExepMessage
            CommonErrorAbortRoutine()

        End Try
    End Sub
#End Region

End Class
