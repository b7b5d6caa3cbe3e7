' Shows one of three reference tables in a three-column ListView, chosen by the radio buttons
' RadButDxcc, RadButAs and RadButIota, with the row count in LabTotAvX. On load the form is laid
' out from the shared screen-size globals and FormOthr is closed. Checking RadButDxcc then raises
' CheckedChanged, which leads to DisplayTheList. DisplayTheList rebuilds the columns, fills the
' rows from the shared arrays and fits the widths. It then calls the column-click handler with
' FormLoading set, so the new rows start sorted ascending on the first column, while later header
' clicks go through the same handler and alternate the order using LastColSorted. Errors caught in
' the Try blocks are reported by setting MessageBoxText to a tag naming the form and method and
' calling CommonErrorAbortRoutine.
Option Compare Text
Option Strict On
Option Explicit On
Option Infer Off

Public Class FormDisC

    ''' <summary>
    ''' True tells ListViewX_ColumnClick that its next call is the first sort after the list was
    ''' rebuilt, so it must not read its event arguments; that handler sets it back to False.
    ''' </summary>
    Private FormLoading As Boolean
    ''' <summary>
    ''' Number of rows added by the last DisplayTheList run that had data; it is shown in LabTotAvX.
    ''' </summary>
    Private Tn As Integer
    '
    ' ##############################################################################################
    '
    Private Sub CreateListViewColumns()
        Try
            ListViewX.Columns.Clear()
            ListViewX.Clear()
            ListViewX.Items.Clear()
            '
            ' turn off sorting until list is fully loaded ..
            ListViewX.Sorting = Windows.Forms.SortOrder.None
            ListViewX.ListViewItemSorter = Nothing
            '
            Dim ColHead0 As String = ""
            Dim ColHead1 As String = ""
            Dim ColHead2 As String = ""
            Dim ColWid0 As Integer
            Dim ColWid1 As Integer
            Dim ColWid2 As Integer
            '
            If RadButDxcc.Checked = True Then
                ColHead0 = " prefix"
                ' The middle column has no header and zero width, and every row puts an empty
                ' subitem in it, so the visible text sits in columns 0 and 2.
                ColHead1 = ""
                ColHead2 = " country"
                ColWid0 = 150
                ColWid1 = 0
                ColWid2 = 490
            End If
            '
            If RadButAs.Checked = True Then
                ColHead0 = " code"
                ColHead1 = ""
                ColHead2 = " section"
                ColWid0 = 90
                ColWid1 = 0
                ColWid2 = 420
            End If
            '
            If RadButIota.Checked = True Then
                ColHead0 = " code"
                ColHead1 = ""
                ColHead2 = " island"
                ColWid0 = 110
                ColWid1 = 0
                ColWid2 = 420
            End If
            '
            ' set column Header, width
            '
            ListViewX.Columns.Add(ColHead0, ColWid0, HorizontalAlignment.Left)
            ListViewX.Columns.Add(ColHead1, ColWid1, HorizontalAlignment.Left)
            ListViewX.Columns.Add(ColHead2, ColWid2, HorizontalAlignment.Left)
        Catch ex As Exception
            Dim ErrorMessage As String = ex.Message.ToString
            MessageBoxText = "FormDisC  ..  Create-ListView-Columns" & vbCrLf & vbCrLf & ErrorMessage
            CommonErrorAbortRoutine()
        End Try
    End Sub
    '
    ' ##############################################################################################
    '
    Private Sub DisplayTheList()
        Try
            CreateListViewColumns()
            '
            ' display either dxcc countries, arrl sections for cal check or iota islands by code ..
            ' if either of these lists only contains the heading record skip listing ..
            '
            Dim icount As Integer
            ' The new item is only a placeholder; each Items.Add call returns the row it created,
            ' which then gets its two subitems.
            Dim lvItemx1 As New ListViewItem
            '
            If RadButDxcc.Checked = True Then
                ' A count of 1 or less leaves the freshly cleared view empty and returns before
                ' the sizing and sorting steps.
                If NumArrSvctRecords > 1 Then
                    Tn = 0
                    For icount = 0 To NumArrSvctRecords - 1
                        '
                        ' weed out ambiguous pseudo-prefixes
                        '
                        Dim PrefixX As String = Arr_Svct_DxccPrefix(icount).Trim
                        ' Under Option Compare Text these comparisons ignore case, so "4y" or
                        ' "unknown" is skipped as well.
                        If PrefixX = "4Y" Then Continue For
                        If PrefixX = "C7" Then Continue For
                        If PrefixX = "Unknown" Then Continue For
                        '
                        lvItemx1 = ListViewX.Items.Add(PrefixX, 0)
                        lvItemx1.SubItems.Add("")
                        Dim CountryX As String = Arr_Svct_Country(icount).Trim
                        lvItemx1.SubItems.Add(CountryX)
                        ' Tn counts only the rows actually added, so the DXCC total leaves out the
                        ' skipped prefixes.
                        Tn += 1
                    Next
                    LabTotAvX.Text = CStr(Tn)
                Else
                    Exit Sub
                End If
                '
            ElseIf RadButAs.Checked = True Then
                If NumArrMd4fduvmRecords > 1 Then
                    Tn = 0
                    For icount = 0 To NumArrMd4fduvmRecords - 1
                        Dim ArrlSecCodeX As String = Arr_Arrl_Sec_Code(icount).Trim
                        lvItemx1 = ListViewX.Items.Add(ArrlSecCodeX, 0)
                        lvItemx1.SubItems.Add("")
                        Dim ArrlSecNameX As String = Arr_Arrl_Sec_Name(icount).Trim
                        lvItemx1.SubItems.Add(ArrlSecNameX)
                        Tn += 1
                    Next
                    LabTotAvX.Text = CStr(Tn)
                Else
                    Exit Sub
                End If
                '
            ElseIf RadButIota.Checked = True Then
                If NumArrItRecords > 1 Then
                    Tn = 0
                    For icount = 0 To NumArrItRecords - 1
                        Dim IotaCodeX As String = Arr_It_IotaCode(icount).Trim
                        lvItemx1 = ListViewX.Items.Add(IotaCodeX, 0)
                        lvItemx1.SubItems.Add("")
                        Dim IotaIslandNameX As String = Arr_It_IotaIslandName(icount).Trim
                        lvItemx1.SubItems.Add(IotaIslandNameX)
                        Tn += 1
                    Next
                    LabTotAvX.Text = CStr(Tn)
                Else
                    Exit Sub
                End If
            Else
                Exit Sub
            End If
            '
            ' set column widths to the header size plus 5, narrow columns are hidden ..
            '
            ListViewX.AutoResizeColumns(ColumnHeaderAutoResizeStyle.HeaderSize)
            Dim Nx As Integer
            Dim SumColWidths As Integer = 0
            Dim W As Integer
            For Nx = 1 To 3
                W = ListViewX.Columns(CInt(Nx - 1)).Width
                ' A column measured under 20 pixels gets W = -5, so its width becomes 0 and it
                ' adds 0 to SumColWidths; a column measured at 60 becomes 65.
                If W < 20 Then W = -5
                ListViewX.Columns(Nx - 1).Width = W + 5
                SumColWidths += W + 5
            Next
            '
            If RadButIota.Checked = True Then
                Dim LvWidX As Integer
                LvWidX = ListViewX.Width
                ' For the island list only, when the padded widths come within 10 pixels of the
                ' view's width, the island column is cut by 25; for example, a sum of 700 against
                ' a 705-pixel view triggers it.
                If SumColWidths > LvWidX - 10 Then ListViewX.Columns(2).Width = ListViewX.Columns(2).Width - 25
            End If
            '
            '##
            FormLoading = True
            ListViewX_ColumnClick(Nothing, Nothing)
            '##
            '
            Dim TitleX As String = "   Clicking a column header will sort the table."
            Me.Text = TitleX
            PanelNoFocus.Select()
        Catch ex As Exception
            Dim ErrorMessage As String = ex.Message.ToString
            MessageBoxText = "FormDisC  ..  Display-The-List" & vbCrLf & vbCrLf & ErrorMessage
            CommonErrorAbortRoutine()
        End Try
    End Sub
    '
    ' ##############################################################################################
    '
    Private Sub ReSizeTheForm()
        Try
            '
            ' ReSize ..
            '
            Me.Top = FormTop
            Me.Left = FormLeft
            Me.Width = FormWidth
            Me.Height = FormHeight
            '
            Dim LeftBorderWid As Integer = CInt(12 * ScrWidRatio)
            '
            ' get a font which just fits inside an adjacent label
            '
            Dim FontWantedSplexIn As Single = 12.0
            If ScrWidRatio > 1.16 And ScrHtRatio > 1.16 Then FontWantedSplexIn = 14.0
            If ScrWidRatio > 1.33 And ScrHtRatio > 1.33 Then FontWantedSplexIn = 16.0
            Dim NewFontToTestSplexIn As New Font(TbDummy.Font.Name, FontWantedSplexIn, TbDummy.Font.Style, TbDummy.Font.Unit)
            '
            ' set visibly right edge label
            '
            LabRtEdge.BorderStyle = Windows.Forms.BorderStyle.None
            LabRtEdge.Width = CInt(12 * ScrWidRatio)
            LabRtEdge.Dock = DockStyle.Right
            LabRtEdge.Visible = False
            Dim RightEdge As Integer = LabRtEdge.Left
            '
            ' visibly subdivide bottom of form (dock bottom)
            '
            TbDummy.Font = NewFontToTestSplexIn ' vital
            ' BotHt, the height TbDummy takes on with the new font, becomes the row height for the
            ' buttons and labels below.
            Dim BotHt As Integer = TbDummy.Height
            '
            LabBot.BorderStyle = Windows.Forms.BorderStyle.None
            LabBot.Height = BotHt
            LabBot.Left = LeftBorderWid
            ' Docked to the bottom and hidden, LabBot marks the bottom strip whose Top first
            ' places the exit button.
            LabBot.Dock = DockStyle.Bottom
            LabBot.Visible = False
            '
            ' first, the Bottom Exit Button
            '
            ButtonExit.Font = NewFontToTestSplexIn
            ButtonExit.Top = LabBot.Top ' has to follow .Font
            ButtonExit.Width = CInt(ButtonExit.Width * ScrWidRatio)
            ButtonExit.Left = RightEdge - ButtonExit.Width
            ButtonExit.Height = BotHt
            ' set this for the tbDummy
            TbDummy.Top = ButtonExit.Top
            TbDummy.Width = CInt(TbDummy.Width * ScrWidRatio)
            TbDummy.Left = ButtonExit.Left - TbDummy.Width - FormColSpace
            TbDummy.Visible = False
            '
            RadButDxcc.Font = NewFontToTestSplexIn
            RadButDxcc.Height = BotHt
            ' The radio buttons sit three row spaces above the exit row, each one placed 7 column
            ' spaces to the right of the one before.
            RadButDxcc.Top = TbDummy.Top - 3 * FormRowSpace - RadButDxcc.Height
            RadButDxcc.Left = LeftBorderWid
            RadButDxcc.Width = CInt(RadButDxcc.Width * ScrWidRatio)
            '
            RadButAs.Font = NewFontToTestSplexIn
            RadButAs.Top = RadButDxcc.Top
            RadButAs.Left = RadButDxcc.Left + RadButDxcc.Width + 7 * FormColSpace
            RadButAs.Width = CInt(RadButAs.Width * ScrWidRatio)
            RadButAs.Height = BotHt
            '
            RadButIota.Font = NewFontToTestSplexIn
            RadButIota.Top = RadButDxcc.Top
            RadButIota.Left = RadButAs.Left + RadButAs.Width + 7 * FormColSpace
            RadButIota.Width = CInt(RadButIota.Width * ScrWidRatio)
            RadButIota.Height = BotHt
            '
            PanelNoFocus.Top = RadButDxcc.Top
            PanelNoFocus.Left = RadButIota.Left + RadButIota.Width + 7 * FormColSpace
            PanelNoFocus.Visible = False
            '
            LabTotAvX.Font = NewFontToTestSplexIn
            LabTotAvX.Top = RadButDxcc.Top
            LabTotAvX.Width = CInt(LabTotAvX.Width * ScrWidRatio)
            LabTotAvX.Left = RightEdge - LabTotAvX.Width
            LabTotAvX.Height = BotHt
            LabTotAv.Top = RadButDxcc.Top
            LabTotAv.Left = ButtonExit.Left
            LabTotAv.Font = NewFontToTestSplexIn
            ' LabTotAv and the count LabTotAvX together span the exit button's width, with the
            ' count flush against the right edge.
            LabTotAv.Width = ButtonExit.Width - LabTotAvX.Width - FormColSpace
            LabTotAv.Height = BotHt

            '
            ButtonExit.Top = LabTotAvX.Top + LabTotAvX.Height + FormRowSpace
            TbDummy.Top = ButtonExit.Top
            '
            ListViewX.Top = CInt(12 * ScrHtRatio)
            ListViewX.Left = LeftBorderWid
            ListViewX.Font = NewFontToTestSplexIn
            ListViewX.Width = RightEdge - LeftBorderWid
            ' The list fills the space from a scaled top margin down to three row spaces above the
            ' count row.
            ListViewX.Height = LabTotAv.Top - 3 * FormRowSpace - ListViewX.Top
            '
        Catch ex As Exception
            Dim ErrorMessage As String = ex.Message.ToString
            MessageBoxText = "FormDisC  ..  ReSize-The-Form" & vbCrLf & vbCrLf & ErrorMessage
            CommonErrorAbortRoutine()
        End Try
    End Sub
    '
    ' ##############################################################################################
    '
    Private Sub ButtonExit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonExit.Click
        Try

            ' The tag is set first, then FormMm is shown and this form hidden rather than closed,
            ' and only then is FormMm.ReturningFromAnotherForm called.
            ReturningToFormMmFrom = "Other-Disp-Countries"

            FormMm.Show()
            Me.Hide()
            FormMm.ReturningFromAnotherForm()

        Catch ex As Exception
            Dim ErrorMessage As String = ex.Message.ToString
            MessageBoxText = "FormDisC  ..  Button-Exit-Click" & vbCrLf & vbCrLf & ErrorMessage
            CommonErrorAbortRoutine()
        End Try
    End Sub
    '
    ' ##############################################################################################
    '
    Private Sub FormDisC_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles MyBase.KeyDown
        Try
            ' Enter moves focus to the next control in tab order, wrapping around, and
            ' SuppressKeyPress stops the key from reaching the focused control.
            If e.KeyCode = Keys.Enter Then
                Me.SelectNextControl(Me.ActiveControl, True, True, True, True)
                e.SuppressKeyPress = True
            End If
        Catch ex As Exception
            Dim ErrorMessage As String = ex.Message.ToString
            MessageBoxText = "FormDisC  ..  Form-KeyDown" & vbCrLf & vbCrLf & ErrorMessage
            CommonErrorAbortRoutine()
        End Try
    End Sub
    '
    ' ##############################################################################################
    '
    Private Sub FormDisC_Load(ByVal sender As System.Object, ByVal e As EventArgs) Handles MyBase.Load
        Try
            FormLoading = True
            ReSizeTheForm()
            '
            FormOthr.Close()
            FormOthr.Dispose()
            '
            Me.Text = TitleBarCaption
            ' Setting Checked raises CheckedChanged only when the value changes; that event is
            ' what fills the list the first time.
            RadButDxcc.Checked = True
            PanelNoFocus.Select()
            '
        Catch ex As Exception
            Dim ErrorMessage As String = ex.Message.ToString
            MessageBoxText = "FormDisC  ..  Form-Load" & vbCrLf & vbCrLf & ErrorMessage
            CommonErrorAbortRoutine()
        End Try
    End Sub
    '
    ' ##############################################################################################
    '
    Private Sub ListViewX_Click(sender As Object, e As EventArgs) Handles ListViewX.Click
        ' Rows are only for reading: a click clears any selection and sends focus to PanelNoFocus.
        ListViewX.SelectedItems.Clear()
        PanelNoFocus.Select()
    End Sub
    '
    ' ##############################################################################################
    '
    Private Sub ListViewX_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListViewX.ColumnClick
        Try
            ' With fewer than two rows there is nothing to sort, and FormLoading and LastColSorted
            ' are left as they are.
            If ListViewX.Items.Count < 2 Then Return
            Dim ColumnID As Integer
            Dim NewSortOrder As SortOrder
            ' ==============================================================================================
            ' if first call after new listview, use default sort order ..
            If FormLoading = True Then
                ColumnID = 0
                NewSortOrder = SortOrder.Ascending
                LastColSorted = -1 ' i.e. not yet sorted
                FormLoading = False
            Else
                ' ordinary column click ..
                ColumnID = CInt(e.Column)
            End If
            ' ==============================================================================================
            If ColumnID = LastColSorted Then
                ' repeated click on an already sorted column, so flip the sort order ..
                NewSortOrder = SortOrder.Descending
                ' For example, after a rebuild LastColSorted ends at 0; a click on column 0 gives
                ' Descending and resets it to -1, and the next click gives Ascending and 0 again,
                ' while a click on column 2 always gives Ascending.
                LastColSorted = -1 ' must reset
            Else
                NewSortOrder = SortOrder.Ascending
                LastColSorted = ColumnID
            End If
            ' Assigning a new sorter re-sorts the rows at once; "string" is passed for every
            ' column.
            ListViewX.ListViewItemSorter = New MyOwnListViewColSort(ColumnID, "string", NewSortOrder)
        Catch ex As Exception
            Dim ErrorMessage As String = ex.Message.ToString
            MessageBoxText = "FormDisC  ..  ListViewX-Column-Click" & vbCrLf & vbCrLf & ErrorMessage
            CommonErrorAbortRoutine()
        End Try
    End Sub
    '
    ' ##############################################################################################
    '
    Private Sub ListViewX_MouseUp(sender As Object, e As MouseEventArgs) Handles ListViewX.MouseUp
        ' The same clearing as ListViewX_Click, run on every mouse release over the view.
        ListViewX.SelectedItems.Clear()
        PanelNoFocus.Select()
    End Sub
    '
    ' ##############################################################################################
    '
    Private Sub RadButDxcc_CheckedChanged(sender As Object, e As EventArgs) Handles RadButDxcc.CheckedChanged, RadButAs.CheckedChanged, RadButIota.CheckedChanged
        ' This handler is wired to all three radio buttons, and the event fires for the button
        ' being cleared as well as the one being set; DisplayTheList reads whichever is checked at
        ' that moment and rebuilds the view from scratch.
        DisplayTheList()
        PanelNoFocus.Select()
    End Sub
    '
    ' ##############################################################################################
    '
    Private Sub RadButDxcc_GotFocus(sender As Object, e As EventArgs) Handles RadButDxcc.GotFocus, RadButAs.GotFocus, RadButIota.GotFocus
        ' A radio button that gets focus hands it straight to PanelNoFocus after any list
        ' selection is cleared.
        ListViewX.SelectedItems.Clear()
        PanelNoFocus.Select()
    End Sub
End Class
