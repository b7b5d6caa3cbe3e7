' Option Compare Text makes every =, <> and Like comparison in this file ignore case. Clicking a
' logged row reads that record from the open log database by its key into the shared contact
' fields. It then fills the entry boxes, switches the buttons to replace and delete, and redraws
' the maps and the bearing. Key handlers limit what each entry box accepts and swallow the Up and
' Down arrows, a focus handler resets the caption, and a column click re-sorts the list. Each
' handler with a Try block reports a failure by setting MessageBoxText and calling
' CommonErrorAbortRoutine.
Option Compare Text

Partial Public Class FormFd
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Loads the clicked log row back into the form so it can be replaced or deleted.
    ''' CreateConnectionToDb leaves FoundDbRecords, DbDataReader and DbConnection set, and this
    ''' handler reads and closes them.
    ''' </summary>
    Private Sub ListViewLog_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListViewLog.Click
        Dim SelectedLogRecord As String
        Dim IndexNumber As Integer
        Try
            ' While a call is typed in and ButtonResetTime is still enabled, a new contact is
            ' being entered, so the click is ignored and the typed entry is not overwritten.
            If TbCall.Text.Trim <> "" And ButtonResetTime.Enabled Then Exit Sub
            ' The one-second timer is paused while the record loads and is switched back on only
            ' after a successful load.
            TimerOneSec.Enabled = False
            SelectedLogRecord = ListViewLog.SelectedItems(0).Text
            IndexOfSelectedRow = ListViewLog.SelectedItems(0).Index
            If IndexOfSelectedRow >= 0 Then
                ' The row's key text is doubled on any single quote so that it stays a valid SQL
                ' string literal, and the query returns the row with that key.
                SqlString = "SELECT * FROM HamLogTable WHERE LogRecKeyYmdHmNnnn = '" & SelectedLogRecord.Replace("'", "''") & "' "
                CreateConnectionToDb(FullNameOfCurrentLogOpen, SqlString, "read", "N")
                ' When no record matches, the reader and connection are released first and then
                ' ButtonExit_Click is run as if Exit had been pressed.
                If FoundDbRecords = False Then
                    If Not DbDataReader.IsClosed Then DbDataReader.Close()
                    DbConnection.Close()
                    DbConnection.Dispose()
                    ButtonExit_Click(Nothing, Nothing)
                    Exit Sub
                End If
                ' The loop body ends with Exit While, so only the first returned row is used, even
                ' if more rows share the key.
                While DbDataReader.Read
                    LogRecKeyYmdHmNnnn = DbDataReader("LogRecKeyYmdHmNnnn").ToString.Trim
                    ' A returned key that differs from the selected text aborts through the Catch
                    ' block. Under Option Compare Text, keys that differ only in letter case count
                    ' as equal.
                    If LogRecKeyYmdHmNnnn <> SelectedLogRecord Then Throw New Exception("")
                    UtcQsoDateYmd = DbDataReader("UtcQsoDateYmd").ToString.Trim
                    UtcQsoTimeHm = DbDataReader("UtcQsoTimeHm").ToString.Trim
                    LocalQsoDateYmd = DbDataReader("LocalQsoDateYmd").ToString.Trim
                    LocalQsoTimeHm = DbDataReader("LocalQsoTimeHm").ToString.Trim
                    CallEntered = DbDataReader("HisCall").ToString.Trim
                    VanityCallYn = DbDataReader("VanityCallYn").ToString.Trim
                    SpecEventStYn = DbDataReader("SpecEventStYn").ToString.Trim
                    DxPedYn = DbDataReader("DxPedYn").ToString.Trim
                    LastName = DbDataReader("LastName").ToString.Trim
                    FirstName = DbDataReader("FirstName").ToString.Trim
                    Age = DbDataReader("Age").ToString.Trim
                    DateLicensed = DbDataReader("DateLicensed").ToString.Trim
                    DateLicExpires = DbDataReader("DateLicExpires").ToString.Trim
                    StreetHomeLoc = DbDataReader("StreetHomeLoc").ToString.Trim
                    CityHomeLoc = DbDataReader("CityHomeLoc").ToString.Trim
                    StateCodeHomeLoc = DbDataReader("StateCodeHomeLoc").ToString.Trim
                    ZipHomeLoc = DbDataReader("ZipHomeLoc").ToString.Trim
                    CountyHomeLoc = DbDataReader("CountyHomeLoc").ToString.Trim
                    CountryHomeLoc = DbDataReader("CountryHomeLoc").ToString.Trim
                    PhoneHomeLoc = DbDataReader("PhoneHomeLoc").ToString.Trim
                    EmailHomeLoc = DbDataReader("EmailHomeLoc").ToString.Trim
                    WebSite = DbDataReader("Website").ToString.Trim
                    CityXmtrLoc = DbDataReader("CityXmtrLoc").ToString.Trim
                    StateCodeXmtrLoc = DbDataReader("StateCodeXmtrLoc").ToString.Trim
                    CountyXmtrLoc = DbDataReader("CountyXmtrLoc").ToString.Trim
                    ArrlSectCodeXmtrLoc = DbDataReader("ArrlSectCodeXmtrLoc").ToString.Trim
                    CountryXmtrLoc = DbDataReader("CountryXmtrLoc").ToString.Trim
                    ThirdPartyYn = DbDataReader("ThirdPartyYn").ToString.Trim
                    CapitalXmtrLoc = DbDataReader("CapitalXmtrLoc").ToString.Trim
                    NumberOfHamsXmtrLoc = DbDataReader("NumberOfHamsXmtrLoc").ToString
                    DxccPrefixXmtrLoc = DbDataReader("DxccPrefixXmtrLoc").ToString.Trim
                    ContinentXmtrLoc = DbDataReader("ContinentXmtrLoc").ToString.Trim
                    ItuZoneXmtrLoc = DbDataReader("ItuZoneXmtrLoc").ToString.Trim
                    CqWazZoneXmtrLoc = DbDataReader("CqWazZoneXmtrLoc").ToString.Trim
                    GridXmtrLoc = DbDataReader("GridXmtrLoc").ToString.Trim
                    TimeDiffHimToUtcXmtrLoc = DbDataReader("TimeDiffHimToUtcXmtrLoc").ToString.Trim
                    TimeDiffHimToMeXmtrLoc = DbDataReader("TimeDiffHimToMeXmtrLoc").ToString.Trim
                    LatitudeXmtrLoc = DbDataReader("LatitudeXmtrLoc").ToString.Trim
                    LongitudeXmtrLoc = DbDataReader("LongitudeXmtrLoc").ToString.Trim
                    IotaCodeXmtrLoc = DbDataReader("IotaCodeXmtrLoc").ToString.Trim
                    SotaCodeXmtrLoc = DbDataReader("SotaCodeXmtrLoc").ToString.Trim
                    BearingXmtrLoc = DbDataReader("BearingXmtrLoc").ToString.Trim
                    DistanceXmtrLoc = DbDataReader("DistanceXmtrLoc").ToString.Trim
                    WpxPrefixXmtrLoc = DbDataReader("WpxPrefixXmtrLoc").ToString.Trim
                    TenTenNumber = DbDataReader("TenTenNumber").ToString.Trim
                    FistNumber = DbDataReader("FistNumber").ToString.Trim
                    QcwaNumber = DbDataReader("QcwaNumber").ToString.Trim
                    HisClass = DbDataReader("HisClass").ToString.Trim
                    PrevCall = DbDataReader("PrevCall").ToString.Trim
                    TypeStation = DbDataReader("TypeStation").ToString.Trim
                    ClubTrustee = DbDataReader("ClubTrustee").ToString.Trim
                    QslManager = DbDataReader("QslManager").ToString.Trim
                    QrpYn = DbDataReader("QrpYn").ToString.Trim
                    YlYn = DbDataReader("YlYn").ToString.Trim
                    MobileYn = DbDataReader("mobileYn").ToString.Trim
                    EchoLinkYn = DbDataReader("EchoLinkYn").ToString.Trim
                    IrlpYn = DbDataReader("IrlpYn").ToString.Trim
                    SatelliteYn = DbDataReader("SatelliteYn").ToString.Trim
                    ' A stored "N" becomes empty, so later code only tests for "Y". The same holds
                    ' for FdSat and FdNatPow below.
                    If SatelliteYn = "N" Then SatelliteYn = ""
                    SatelliteName = DbDataReader("SatelliteName").ToString.Trim
                    HowContact = DbDataReader("HowContact").ToString.Trim
                    QsoBand = DbDataReader("QsoBand").ToString.Trim
                    QsoFreq = DbDataReader("QsoFreq").ToString.Trim
                    QsoMode = DbDataReader("QsoMode").ToString.Trim
                    ReptHis2me = DbDataReader("ReptHis2me").ToString.Trim
                    ReptMe2him = DbDataReader("ReptMe2him").ToString.Trim
                    QslSentYn = DbDataReader("QslSentYn").ToString.Trim
                    DateQslSentYmd = DbDataReader("DateQslSentYmd").ToString.Trim
                    QslRcvdYn = DbDataReader("QslRcvdYn").ToString.Trim
                    QsoConfRequestedYn = DbDataReader("QsoConfRequestedYn").ToString.Trim
                    QslViaBurYn = DbDataReader("QslViaBurYn").ToString.Trim
                    QslViaLotwYn = DbDataReader("QslViaLotwYn").ToString.Trim
                    QslViaEqslYn = DbDataReader("QslViaEqslYn").ToString.Trim
                    QsoConfirmedYn = DbDataReader("QsoConfirmedYn").ToString.Trim
                    MyLocation = DbDataReader("MyLocation").ToString.Trim
                    MyLatitude = DbDataReader("MyLatitude").ToString.Trim
                    MyLongitude = DbDataReader("MyLongitude").ToString.Trim
                    MyTimeDiffMeToUtc = DbDataReader("MyTimeDiffMeToUtc").ToString.Trim
                    MyRig = DbDataReader("MyRig").ToString.Trim
                    MyXmtrPower = DbDataReader("MyXmtrPower").ToString.Trim
                    MyXmtrQrpYn = DbDataReader("MyXmtrQrpYn").ToString.Trim
                    MyAntenna = DbDataReader("MyAntenna").ToString.Trim
                    LogNameShortForm = DbDataReader("LogNameShortForm").ToString.Trim
                    ContestField = DbDataReader("ContestField").ToString.Trim
                    Notes = DbDataReader("Notes").ToString.Trim
                    TempFdHisClass = DbDataReader("FdHisClass").ToString.Trim
                    TempFdHisSect = DbDataReader("FdHisSect").ToString.Trim
                    TempFdMyClass = DbDataReader("FdMyClass").ToString.Trim
                    TempFdMySect = DbDataReader("FdMySect").ToString.Trim
                    TempFdMyReptToHim = DbDataReader("FdMyReptToHim").ToString.Trim
                    TempFdGotaOp = DbDataReader("FdGotaOp").ToString.Trim
                    TempFdSat = DbDataReader("FdSat").ToString.Trim
                    If TempFdSat = "N" Then TempFdSat = ""
                    TempFdNatPow = DbDataReader("FdNatPow").ToString.Trim
                    If TempFdNatPow = "N" Then TempFdNatPow = ""
                    TempFdBand = DbDataReader("FdBand").ToString.Trim
                    TempFdFreq = DbDataReader("FdFreq").ToString.Trim
                    TempFdMode = DbDataReader("FdMode").ToString.Trim
                    ' IndexOfRowXinArrayX leaves the row's position in IndexNumber. A negative
                    ' value means the stored band, and in the next check the stored mode, is not
                    ' in the form's tables, and the load is aborted.
                    IndexOfRowXinArrayX(FdArrOfFdBands, TempFdBand, IndexNumber)
                    If IndexNumber < 0 Then Throw New Exception
                    TempFdBandIndex = IndexNumber
                    IndexOfRowXinArrayX(FdArrOfFdModes, TempFdMode, IndexNumber)
                    If IndexNumber < 0 Then Throw New Exception
                    TempFdModeIndex = IndexNumber
                    ' The call box is locked and ButtonAdd is blanked and disabled, so a loaded
                    ' record can only be replaced or deleted, not added again.
                    TbCall.Text = CallEntered
                    TbCall.Enabled = False
                    TbClass.Text = TempFdHisClass
                    TbSection.Text = TempFdHisSect
                    ButtonAdd.Enabled = False
                    ButtonAdd.Text = ""
                    Call DispNameAddrInContactBox()
                    ' The stored date is kept as Ymd and is shown through FormatDateForUser in the
                    ' user's date format. ButtonResetTime is then disabled so the stored time is
                    ' not replaced.
                    TbUtcDate.Text = FormatDateForUser(UtcQsoDateYmd)
                    TbUtcTime.Text = UtcQsoTimeHm
                    ButtonResetTime.Enabled = False
                    TbMyReptToHim.Text = TempFdMyReptToHim
                    TbNotes.Text = Notes
                    TbGotaOp.Text = TempFdGotaOp
                    ' Any value other than "Y", including the empty string left from "N", clears
                    ' the check box.
                    If TempFdSat = "Y" Then
                        ChkBoxSat.CheckState = CheckState.Checked
                    Else
                        ChkBoxSat.CheckState = CheckState.Unchecked
                    End If
                    If TempFdNatPow = "Y" Then
                        ChkBoxNatPow.CheckState = CheckState.Checked
                    Else
                        ChkBoxNatPow.CheckState = CheckState.Unchecked
                    End If
                    ' The contact's section code is shared through ArrlSectCode4maps with the
                    ' three map routines, which all receive "Ce".
                    ArrlSectCode4maps = TempFdHisSect
                    ModifyUsMapPicBox("Ce")
                    ModifyVeMapPicBox("Ce")
                    ModifyWoMapPicBox("Ce")
                    ButtonRep.Enabled = True
                    ButtonRep.Text = "replace"
                    ButtonDel.Enabled = True
                    ButtonDel.Text = "delete"
                    ButtonPrint.Enabled = False
                    ButtonPrint.Text = ""
                    ButtonQm.Enabled = False
                    ButtonQm.Text = ""
                    If EnteredOrSelected = "" Then EnteredOrSelected = "selected"
                    ' The position read from the record is replaced with the default station
                    ' position before DispBearing runs.
                    MyLatitude = DefMyLatitude
                    MyLongitude = DefMyLongitude
                    Call DispBearing()
                    ' Assigning ButtonExit to the form's CancelButton lets the Escape key trigger
                    ' it, and its caption now reads cancel to back out of the loaded record.
                    ButtonExit.Text = "cancel"
                    CancelButton = ButtonExit
                    Exit While
                End While
                If Not DbDataReader.IsClosed Then DbDataReader.Close()
                DbConnection.Close()
                DbConnection.Dispose()
                ' The timer is switched back on only on this path. The paths that end in
                ' ButtonExit_Click or in the Catch block leave it off.
                TimerOneSec.Enabled = True
            Else
                Throw New Exception
            End If
        Catch ex As Exception
            Dim ExceptionMessage As String = ex.Message.ToString
            ' The message names the form and the handler before the exception text.
            ' CommonErrorAbortRoutine then handles MessageBoxText, as in every other handler here.
            MessageBoxText = "FormFd  ..  ListViewLog-Click" & vbCrLf & vbCrLf & ExceptionMessage
            CommonErrorAbortRoutine()
        End Try
    End Sub

    ''' <summary>
    ''' One handler is shared by the listed entry controls, so focusing any of them sets the caption
    ''' back to the module title.
    ''' </summary>
    Private Sub TbCall_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TbCall.GotFocus, TbSection.GotFocus, TbClass.GotFocus, ChkBoxNatPow.GotFocus, ChkBoxSat.GotFocus, TbNotes.GotFocus, TbFreq.GotFocus, ComboBand.GotFocus, TbGotaOp.GotFocus, ComboMode.GotFocus
        Me.Text = "  Field-Day  Module"
    End Sub

    ''' <summary>
    ''' Up and Down are marked handled in every listed text box, so the boxes do not act on the
    ''' arrow keys.
    ''' </summary>
    Private Sub TbCall_KeyDown(sender As Object, e As KeyEventArgs) Handles TbCall.KeyDown, TbSection.KeyDown, TbClass.KeyDown, TbUtcTime.KeyDown, TbUtcDate.KeyDown, TbMyReptToHim.KeyDown, TbNotes.KeyDown, TbFreq.KeyDown, TbGotaOp.KeyDown
        Try
            If e.KeyCode = Keys.Up Or e.KeyCode = Keys.Down Then
                e.Handled = True
            End If
        Catch ex As Exception
            Dim ExceptionMessage As String = ex.Message.ToString
            MessageBoxText = "FormFd  ..  Tb-Call-KeyDown" & vbCrLf & vbCrLf & ExceptionMessage
            CommonErrorAbortRoutine()
        End Try
    End Sub

    ''' <summary>
    ''' The typed character is uppercased only for testing. It is never replaced, so a lowercase
    ''' letter passes [A-Z] and is inserted as typed. A character that fails the active box's filter
    ''' is swallowed by setting e.Handled.
    ''' </summary>
    Private Sub TbCall_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TbCall.KeyPress, TbSection.KeyPress, TbClass.KeyPress, TbUtcTime.KeyPress, TbUtcDate.KeyPress, TbMyReptToHim.KeyPress, TbNotes.KeyPress, TbFreq.KeyPress, TbGotaOp.KeyPress
        Try
            Dim MyChar As String = e.KeyChar.ToString.ToUpper
            ' Backspace skips every filter so that editing always works. Any other control
            ' character, such as Enter, fails the filters below and is swallowed in the filtered
            ' boxes.
            If MyChar = vbBack Then
                'do not test input
                Exit Sub
            End If
            Dim IsAcceptableInputChar As Boolean
            Dim IndexOf As Integer
            Dim Filter As String = ""
            Dim FdCodeFilter As String = "[A-Z0-9]"
            Dim FdSectFilter As String = "[A-Z]"
            Dim MyRptFilter As String = "[A-Z0-9 ]"
            Dim CallFilter As String = "[A-Z0-9/]"
            Dim TimeFilter As String = "0123456789:"
            Dim DateFilter4Slashes As String = "0123456789/"
            Dim DateFilter4Dashes As String = "0123456789-"
            Dim GotaOpFilter As String = "[A-Za-z0-9 -]"
            ' The spaces in this list mean a space is accepted too. The list is searched with
            ' IndexOf, not Like, so brackets and other symbols are matched literally.
            Dim AlphaFilterForFreq As String = "ABCDEFGHIJKLMNOPQRSTUVWXYZ0123456789 - , . / @ # $ & * _ + : < > ? ( ) [ ]"
            If Me.ActiveControl Is TbCall Then
                Filter = CallFilter
                ' Like with a bracket list tests a single character against a set or range. For
                ' example, "7" and "/" pass [A-Z0-9/], but "-" is rejected in the call box.
                IsAcceptableInputChar = MyChar Like Filter
                If IsAcceptableInputChar = False Then
                    e.Handled = True
                End If
            ElseIf Me.ActiveControl Is TbClass Then
                Filter = FdCodeFilter
                IsAcceptableInputChar = MyChar Like Filter
                If IsAcceptableInputChar = False Then
                    e.Handled = True
                End If
            ElseIf Me.ActiveControl Is TbSection Then
                Filter = FdSectFilter
                IsAcceptableInputChar = MyChar Like Filter
                If IsAcceptableInputChar = False Then
                    e.Handled = True
                End If
            ElseIf Me.ActiveControl Is TbMyReptToHim Then
                Filter = MyRptFilter
                IsAcceptableInputChar = MyChar Like Filter
                If IsAcceptableInputChar = False Then
                    e.Handled = True
                End If
            ElseIf Me.ActiveControl Is TbGotaOp Then
                ' In this Like list the trailing hyphen is a literal character, so GOTA operator
                ' names may contain hyphens and spaces.
                Filter = GotaOpFilter
                IsAcceptableInputChar = MyChar Like Filter
                If IsAcceptableInputChar = False Then
                    e.Handled = True
                End If
            ElseIf Me.ActiveControl Is TbUtcDate Then
                Filter = DateFilter4Dashes
                ' The date filter follows the log's date format. If LogDefDateFmt contains "/",
                ' slashes are allowed and dashes rejected; otherwise the reverse.
                If LogDefDateFmt.IndexOf("/") >= 0 Then Filter = DateFilter4Slashes
                IndexOf = Filter.IndexOf(MyChar)
                If IndexOf < 0 Then
                    e.Handled = True
                End If
            ElseIf Me.ActiveControl Is TbUtcTime Then
                Filter = TimeFilter
                ' IndexOf searches for the typed one-character string, so only digits and the
                ' colon are accepted in the time box.
                IndexOf = Filter.IndexOf(MyChar)
                If IndexOf < 0 Then
                    e.Handled = True
                End If
            ElseIf Me.ActiveControl Is TbNotes Or
                        Me.ActiveControl Is TbFreq Then
                Filter = AlphaFilterForFreq
                IndexOf = Filter.IndexOf(MyChar)
                If IndexOf < 0 Then
                    e.Handled = True
                End If
            Else
                'do nothing
            End If
        Catch ex As Exception
            Dim ExceptionMessage As String = ex.Message.ToString
            MessageBoxText = "FormFd  ..  Tb-Call-KeyPress" & vbCrLf & vbCrLf & ExceptionMessage
            CommonErrorAbortRoutine()
        End Try
    End Sub

    '
    ' ##############################################################################################
    '
    Private Sub ListViewLog_ColumnClick(sender As Object, e As ColumnClickEventArgs) Handles ListViewLog.ColumnClick
        ' Only the column index and direction vary. MyOwnListViewColSort is always built with
        ' "string", so every column is compared as text.
        Try
            ' Called with e Nothing after the list is filled: sort on the first column.
            Dim Col As Integer = 0
            ' When e is Nothing, this is the call made after the list is filled.
            If e IsNot Nothing Then Col = e.Column
            ' With fewer than two items there is nothing to order, and ListViewColToSort is left
            ' as it was.
            If ListViewLog.Items.Count < 2 Then Exit Sub
            ' A second click on the same column sorts descending, a third ascending again.
            Dim NextSort As SortOrder
            If Col = ListViewColToSort Then
                NextSort = SortOrder.Descending
                ' Resetting ListViewColToSort to -1 makes the next click on this column go to the
                ' Else branch and sort ascending again.
                ListViewColToSort = -1
            Else
                NextSort = SortOrder.Ascending
                ListViewColToSort = Col
            End If
            ' Assigning a new ListViewItemSorter makes the ListView re-sort its items right away
            ' with that comparer.
            ListViewLog.ListViewItemSorter = New MyOwnListViewColSort(Col, "string", NextSort)
        Catch ex As Exception
            Dim ExMsg As String = ex.Message.ToString
            MessageBoxText = "FormFd  ..  ListViewLog-Column-Click" & vbCrLf & vbCrLf & ExMsg
            CommonErrorAbortRoutine()
        End Try
    End Sub
End Class
