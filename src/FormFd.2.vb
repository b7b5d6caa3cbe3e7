' Manages the entry form of a field-day log. It enables or blacks out controls depending on
' whether the chosen band and mode are valid, and turns the add, replace and delete buttons on or
' off as the QSO boxes fill. It builds a unique record key from the UTC date and time by probing
' the log database, warns about duplicate contacts on the same band and mode, and resets the form
' and the shared QSO variables between contacts. BlackOutForm sets BadBaOrMo, and AddRepDelEnOrDis
' reads it, so BlackOutForm must run first for the button logic to respect a bad band or mode.
' Every routine reports errors the same way: it puts its name and the exception text in
' MessageBoxText and calls CommonErrorAbortRoutine.
Option Compare Text
Option Explicit On
Imports System
Imports System.Data.OleDb
Imports System.Math
Imports System.Drawing
Partial Public Class FormFd
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Band chart image, loaded in ClearQsoRelatedFormBoxes from ArrBandCharts(DefBandIndex) just
    ''' before DispBandChart is called.
    ''' </summary>
    Private BitMapFdBand As Bitmap

    ''' <summary>
    ''' "Y" while BlackOutForm has the form blacked out for an unknown band or mode, "N" once it has
    ''' enabled everything, and "" while it is still checking.
    ''' </summary>
    Private BadBaOrMo As String
    Private ChangingRecYn As String
    Private SectionForDot As String
    Private SectionForLogRec As String

    Private TbCallPrevValue As String

#Region "Subs A"


    Private Sub AaNote()

    End Sub

#End Region

#Region "Subs Partial"


    ''' <summary>
    ''' Decides the add, replace and delete buttons: all three are hidden unless the six required
    ''' boxes hold text, then add is offered for a typed entry, and replace and delete for a row
    ''' picked from the log.
    ''' </summary>
    Private Sub AddRepDelEnOrDis()

        Try
            ' Leaves the buttons as BlackOutForm set them (disabled) while the band or mode is
            ' invalid.
            If BadBaOrMo = "Y" Then Exit Sub

            Dim TbBoxesPopd As String = "Y"

            ' Or evaluates every test, and Trim makes whitespace-only count as blank, so any blank
            ' required box gives "N". TbNotes and TbGotaOp are not required.
            If TbCall.Text.Trim = "" _
            Or TbClass.Text.Trim = "" _
            Or TbSection.Text.Trim = "" _
            Or TbUtcDate.Text.Trim = "" _
            Or TbUtcTime.Text.Trim = "" _
            Or TbMyReptToHim.Text.Trim = "" Then TbBoxesPopd = "N"

            ' Disabling alone isn't enough here: the text is cleared too, so an unusable button
            ' shows no caption.
            If Not TbBoxesPopd = "Y" Then
                ButtonAdd.Enabled = False
                ButtonAdd.Text = ""
                ButtonRep.Enabled = False
                ButtonRep.Text = ""
                ButtonDel.Enabled = False
                ButtonDel.Text = ""
                Exit Sub
            End If

            ' Under Option Compare Text this test ignores case. For any value other than "entered"
            ' or "selected", the buttons keep their previous state.
            If EnteredOrSelected = "entered" Then

                ButtonAdd.Enabled = True
                ButtonAdd.Text = "add"

                ButtonRep.Enabled = False
                ButtonRep.Text = ""
                ButtonDel.Enabled = False
                ButtonDel.Text = ""

            ElseIf EnteredOrSelected = "selected" Then

                ButtonAdd.Enabled = False
                ButtonAdd.Text = ""

                ButtonRep.Enabled = True
                ButtonRep.Text = "replace"
                ButtonDel.Enabled = True
                ButtonDel.Text = "delete"

            Else
                'EnteredOrSelected can be "neither".
            End If

        Catch ex As Exception
            ' Shared error path: the routine name plus the exception text go to MessageBoxText,
            ' and CommonErrorAbortRoutine takes over from there.
            Dim Msg As String
            Msg = ex.Message.ToString
            MessageBoxText = "FormFd  ..  Add-Rep-Del-Enable-Or-Disable" & vbCrLf & vbCrLf & Msg
            Call CommonErrorAbortRoutine()
        End Try

    End Sub


    ''' <summary>
    ''' Checks NewBand against FdArrOfFdBands and NewMode against FdArrOfFdModes. A negative index
    ''' from the lookup means not found, and either miss blacks out the form. When both are found,
    ''' every control is enabled again.
    ''' </summary>
    Private Sub BlackOutForm(NewBand As String, NewMode As String)
        Try
            BadBaOrMo = ""
            Dim BandIndex As Integer
            Dim BandIsOk As String = "Y"
            Dim ModeIsOk As String = "Y"
            Dim NaAdrMsg As String
            Call IndexOfRowXinArrayX(FdArrOfFdBands, NewBand, BandIndex)
            If BandIndex < 0 Then BandIsOk = "N"
            ' BandIndex is reused for the mode lookup. This is fine because the band result is
            ' already kept in BandIsOk.
            Call IndexOfRowXinArrayX(FdArrOfFdModes, NewMode, BandIndex)
            If BandIndex < 0 Then ModeIsOk = "N"
            If BandIsOk = "Y" And ModeIsOk = "Y" Then
                GoTo EnableAll
            ElseIf BandIsOk = "N" Or ModeIsOk = "N" Then
                GoTo BlackOutAllExcept30m0
            Else
                GoTo ReturnPoint
            End If

' Paints the entry controls black and disables them, showing the list of valid bands and modes in
' LabNaAdr. ButtonExit is not among the disabled controls, so the user can still leave the form.
BlackOutAllExcept30m0:

            ListViewLog.BackColor = Color.Black
            ListViewLog.Enabled = False
            TbCall.BackColor = Color.Black
            TbCall.Enabled = False
            TbClass.BackColor = Color.Black
            TbClass.Enabled = False
            TbSection.BackColor = Color.Black
            TbSection.Enabled = False
            ButtonQm.Enabled = False
            ' LabNaAdr takes LabBlkLine's back color with black text, so the message reads against
            ' that color.
            LabNaAdr.BackColor = LabBlkLine.BackColor
            LabNaAdr.ForeColor = Color.Black
            NaAdrMsg = "Valid bands are 160m, 80m, 40m, 20m, 15m, 10m, 50 Mhz " _
            & "and above .. Valid modes are phone, cw, or digital."
            LabNaAdr.Text = NaAdrMsg
            ' Refresh paints the label at once instead of waiting for the next paint cycle.
            LabNaAdr.Refresh()
            LabNaAdr.Enabled = False
            TbUtcDate.BackColor = Color.Black
            TbUtcDate.Enabled = False
            TbUtcTime.BackColor = Color.Black
            TbUtcTime.Enabled = False
            ButtonResetTime.Enabled = False
            TbMyReptToHim.BackColor = Color.Black
            TbMyReptToHim.Enabled = False
            TbNotes.BackColor = Color.Black
            TbNotes.Enabled = False
            LabTime.BackColor = Color.Black
            LabTime.Enabled = False
            TbGotaOp.BackColor = Color.Black
            TbGotaOp.Enabled = False
            ChkBoxSat.BackColor = Color.Black
            ChkBoxSat.Enabled = False
            ChkBoxNatPow.BackColor = Color.Black
            ChkBoxNatPow.Enabled = False
            LabPhoneN.BackColor = Color.Black
            LabPhoneN.Enabled = False
            LabCwN.BackColor = Color.Black
            LabCwN.Enabled = False
            LabDigN.BackColor = Color.Black
            LabDigN.Enabled = False
            LabTotN.BackColor = Color.Black
            LabTotN.Enabled = False
            ButtonAdd.Enabled = False
            ButtonRep.Enabled = False
            ButtonDel.Enabled = False
            ButtonPrint.Enabled = False
            ButtonDf.Enabled = False
            LabBear.BackColor = Color.Black
            LabBear.Enabled = False

            ' The flag is set only after every control is disabled, so AddRepDelEnOrDis never sees
            ' "Y" on a half-changed form.
            BadBaOrMo = "Y"

            GoTo ReturnPoint

' Restores white boxes and a wheat log list. The checkboxes take PicBoxUsMap's back color, and
' LabNaAdr takes the list's colors and empty text so it blends in.
EnableAll:

            ListViewLog.BackColor = Color.Wheat
            ListViewLog.Enabled = True
            TbCall.BackColor = Color.White
            TbCall.Enabled = True
            TbClass.BackColor = Color.White
            TbClass.Enabled = True
            TbSection.BackColor = Color.White
            TbSection.Enabled = True
            ButtonQm.Enabled = True
            LabNaAdr.BackColor = ListViewLog.BackColor
            LabNaAdr.ForeColor = ListViewLog.ForeColor
            LabNaAdr.Text = ""
            LabNaAdr.Refresh()
            LabNaAdr.Enabled = True
            TbUtcDate.BackColor = Color.White
            TbUtcDate.Enabled = True
            TbUtcTime.BackColor = Color.White
            TbUtcTime.Enabled = True
            ButtonResetTime.Enabled = True
            TbMyReptToHim.BackColor = Color.White
            TbMyReptToHim.Enabled = True
            TbNotes.BackColor = Color.White
            TbNotes.Enabled = True
            LabTime.BackColor = Color.White
            LabTime.Enabled = True
            TbGotaOp.BackColor = Color.White
            TbGotaOp.Enabled = True
            ChkBoxSat.BackColor = PicBoxUsMap.BackColor
            ChkBoxSat.Enabled = True
            ChkBoxNatPow.BackColor = PicBoxUsMap.BackColor
            ChkBoxNatPow.Enabled = True
            LabPhoneN.BackColor = Color.White
            LabPhoneN.Enabled = True
            LabCwN.BackColor = Color.White
            LabCwN.Enabled = True
            LabDigN.BackColor = Color.White
            LabDigN.Enabled = True
            LabTotN.BackColor = Color.White
            LabTotN.Enabled = True
            ' These three are enabled here without captions. AddRepDelEnOrDis is what narrows them
            ' to the ones that apply.
            ButtonAdd.Enabled = True
            ButtonRep.Enabled = True
            ButtonDel.Enabled = True
            ButtonPrint.Enabled = True
            ButtonDf.Enabled = True
            LabBear.BackColor = Color.White
            LabBear.Enabled = True

            BadBaOrMo = "N"

ReturnPoint:

        Catch ex As Exception
            Dim Msg As String
            Msg = ex.Message.ToString
            MessageBoxText = "FormFd  ..  DisAble-Or-EnAble" & vbCrLf & vbCrLf & Msg
            Call CommonErrorAbortRoutine()
        End Try
    End Sub


    ''' <summary>
    ''' Builds LogRecKeyYmdHmNnnn as yyyymmddhhmm plus a four-digit sequence, using the first free
    ''' value from 0000 upward. UtcQsoDateYmd must have four year digits, a separator, two month
    ''' digits, a separator and two day digits (10 chars). UtcQsoTimeHm must be hh, a separator and
    ''' mm (5 chars).
    ''' </summary>
    Private Sub CalculateDtKeyForLogRec()
        Try
            Dim LogRecDtKey As String
            Dim TimeKey As String
            Dim SeqNbr As String
            Dim SeqNbrInt As Integer
            Dim FreeKeyFound As Boolean
            ' Drops the separators: a time of "18:05" contributes "1805", giving a 12-character
            ' prefix before the sequence.
            LogRecDtKey = UtcQsoDateYmd.Substring(0, 4) & UtcQsoDateYmd.Substring(5, 2) &
                  UtcQsoDateYmd.Substring(8, 2) & UtcQsoTimeHm.Substring(0, 2) & UtcQsoTimeHm.Substring(3, 2)
            FreeKeyFound = False
            SeqNbr = "0000"
            TimeKey = LogRecDtKey & SeqNbr
            ' Each pass queries for the candidate key. The first one with no matching record is
            ' stored in the shared LogRecKeyYmdHmNnnn. The reader and connection are closed on
            ' both the found and the free path.
            While FreeKeyFound = False
                SqlString = "SELECT * FROM HamLogTable WHERE LogRecKeyYmdHmNnnn = '" & TimeKey & "' "
                Call CreateConnectionToDb(FullNameOfCurrentLogOpen, SqlString, "read", "N")
                If FoundDbRecords = False Then
                    LogRecKeyYmdHmNnnn = TimeKey
                    FreeKeyFound = True
                    If DbDataReader.IsClosed = False Then DbDataReader.Close()
                    DbConnection.Close()
                    DbConnection.Dispose()
                    Exit While
                End If
                SeqNbrInt = CInt(SeqNbr)
                ' The sequence can reach 9999 at most. If 9999 is also taken, the empty-message
                ' exception reaches the error path showing only the routine name.
                If SeqNbrInt < 0 Or SeqNbrInt > 9998 Then
                    Throw New Exception("")
                End If
                SeqNbrInt = SeqNbrInt + 1
                ' The integer is assigned to a string and left-padded with zeros. For example,
                ' when 0000 and 0001 exist, the loop tries 1, pads it to "0001", finds it taken,
                ' then pads 2 to "0002" and uses it.
                SeqNbr = SeqNbrInt
                While SeqNbr.Length < 4
                    SeqNbr = "0" & SeqNbr
                End While
                TimeKey = LogRecDtKey & SeqNbr
                If DbDataReader.IsClosed = False Then DbDataReader.Close()
                DbConnection.Close()
                DbConnection.Dispose()
            End While
        Catch ex As Exception
            Dim Msg As String
            Msg = ex.Message.ToString
            MessageBoxText = "FormFd  ..  Calculate-Dt-Key-For-Log-Rec" & vbCrLf & vbCrLf & Msg
            Call CommonErrorAbortRoutine()
        End Try
    End Sub


    ''' <summary>
    ''' Sets Ok to False only if the log already holds CallEntered on DefBand and DefMode with both
    ''' field-day class and section filled. In that case it also shows a warning. Otherwise Ok stays
    ''' True, including when an exception takes the error path.
    ''' </summary>
    Private Sub CheckForDuplicateCall(ByRef Ok As Boolean)

        Try
            Ok = True

            ' Single quotes in the call are doubled so they stay inside the SQL string literal.
            SqlString = "SELECT * FROM HamLogTable WHERE HisCall = '" & Replace(CallEntered, "'", "''") & "' "
            Call CreateConnectionToDb(FullNameOfCurrentLogOpen, SqlString, "read", "N")

            If FoundDbRecords = False Then
                If DbDataReader.IsClosed = False Then DbDataReader.Close()
                DbConnection.Close()
                DbConnection.Dispose()
                'NoMatch will be .. ok = true .. which we set at the top.
                GoTo NoMatch
            End If


            Dim Msg, QsoBand, QsoMode, FdMyClass, FdMySec As String
            While DbDataReader.Read
                QsoBand = DbDataReader.Item("QsoBand").ToString.Trim
                QsoMode = DbDataReader.Item("QsoMode").ToString.Trim
                ' Option Compare Text makes these band and mode comparisons case-insensitive.
                ' Contacts on another band or mode are not duplicates.
                If Not QsoBand = DefBand Or
                   Not QsoMode = DefMode Then Continue While
                FdMyClass = DbDataReader.Item("FdMyClass").ToString.Trim
                FdMySec = DbDataReader.Item("FdMySect").ToString.Trim
                ' Records missing the field-day class or section are skipped and do not count as
                ' duplicates.
                If FdMyClass = "" Or
                   FdMySec = "" Then Continue While
                ' The reader and connection are closed before the jump, because the loop is left
                ' early.
                If DbDataReader.IsClosed = False Then DbDataReader.Close()
                DbConnection.Close()
                DbConnection.Dispose()
                GoTo DoMatch
            End While
            If DbDataReader.IsClosed = False Then DbDataReader.Close()
            DbConnection.Close()
            DbConnection.Dispose()
            GoTo NoMatch

DoMatch:
            Msg = "You have already worked  .." & "  " & CallEntered & "  .." & "  " & "on" &
                  "  " & "..  " & DefBand & " / " & DefMode & vbCrLf
            MessageBoxText = Msg
            MessageBoxTitleBar = "  Duplicate Call."
            Call DispWarningOrNoteDialogBox("h", "N", "W", MessageBoxTitleBar, False, False, "ok")
            Ok = False

NoMatch:

        Catch ex As Exception
            Dim Msg As String
            Msg = ex.Message.ToString
            MessageBoxText = "FormFd  ..  Check-For-Duplicate-Call" & vbCrLf & vbCrLf & Msg
            Call CommonErrorAbortRoutine()
        End Try
    End Sub


    ''' <summary>
    ''' Puts the form back into blank-entry state for the next contact. It uses the field-day
    ''' defaults for report, GOTA operator, satellite and natural power. It also repaints the three
    ''' maps and reloads the chart for the default band.
    ''' </summary>
    Private Sub ClearQsoRelatedFormBoxes()

        Try
            Me.Text = "  Field-Day  Module"
            Call DispLogNameAtTop()

            ListViewLog.SelectedItems.Clear()
            TbCall.Enabled = True
            TbCall.Text = ""
            TbClass.Text = ""
            TbSection.Text = ""
            ' Add stays off until AddRepDelEnOrDis sees the required boxes filled again.
            ButtonAdd.Enabled = False
            ButtonAdd.Text = ""
            LabNaAdr.Text = ""
            ButtonResetTime.Enabled = True

            Call InsertDatesAndTimes()

            TbMyReptToHim.Text = FdDefMyReptToHim
            TbNotes.Text = ""
            TbGotaOp.Text = FdDefGotaOp
            ' Only "Y" checks the box; any other default leaves it unchecked.
            If FdDefSat = "Y" Then
                ChkBoxSat.CheckState = CheckState.Checked
            Else
                ChkBoxSat.CheckState = CheckState.Unchecked
            End If
            If FdDefNatPow = "Y" Then
                ChkBoxNatPow.CheckState = CheckState.Checked
            Else
                ChkBoxNatPow.CheckState = CheckState.Unchecked
            End If

            Call ReCalcPhCwDigTotals()

            Call ModifyUsMapPicBox("paint")
            Call ModifyVeMapPicBox("paint")
            Call ModifyWoMapPicBox("paint")

            'Pic Box Band Chart - displaying the default band.

            Dim ImageFileName As String
            Dim FullPathFileName As String = ""

            ' The image must exist under PathOfDocImagesDir, or the Bitmap constructor throws and
            ' the error path runs.
            ImageFileName = ArrBandCharts(DefBandIndex)
            FullPathFileName = PathOfDocImagesDir & IO.Path.DirectorySeparatorChar & ImageFileName
            BitMapFdBand = New Bitmap(FullPathFileName)
            DispBandChart()

            ButtonRep.Enabled = False
            ButtonRep.Text = ""
            ButtonDel.Enabled = False
            ButtonDel.Text = ""
            ButtonPrint.Enabled = True
            ButtonPrint.Text = "create the documentation files"
            ButtonDf.Enabled = True
            ButtonDf.Text = "?"
            ButtonQm.Enabled = True
            ButtonQm.Text = "?"
            LabBear.Text = ""
            ButtonExit.Text = "go back to main screen"
            ' With no CancelButton, pressing Esc activates no button.
            Me.CancelButton = Nothing

        Catch ex As Exception
            Dim Msg As String
            Msg = ex.Message.ToString
            MessageBoxText = "FormFd  ..  Clear-Qso-Related-Form-Boxes" & vbCrLf & vbCrLf & Msg
            Call CommonErrorAbortRoutine()
        End Try

    End Sub


    ''' <summary>
    ''' Blanks every QSO field shared with the rest of the module, so nothing from the previous
    ''' contact leaks into the next record. The band and mode indexes become -1 rather than "",
    ''' ChangingRecYn becomes "N", and OperatingPortable becomes False.
    ''' </summary>
    Private Sub ClearQsoRelatedVars()

        Try
            LogRecKeyYmdHmNnnn = ""
            UtcQsoDateYmd = ""
            UtcQsoTimeHm = ""
            LocalQsoDateYmd = ""
            LocalQsoTimeHm = ""
            HisCall = ""
            VanityCallYn = ""
            SpecEventStYn = ""
            DxPedYn = ""
            LastName = ""
            FirstName = ""
            Age = ""
            DateLicensed = ""
            DateLicExpires = ""
            StreetHomeLoc = ""
            CityHomeLoc = ""
            StateCodeHomeLoc = ""
            StateNameHomeLoc = ""
            ZipHomeLoc = ""
            CountyHomeLoc = ""
            CountryHomeLoc = ""
            DxccPrefixHomeLoc = ""
            PhoneHomeLoc = ""
            EmailHomeLoc = ""
            WebSite = ""
            CityXmtrLoc = ""
            StateCodeXmtrLoc = ""
            StateNameXmtrLoc = ""
            CountyXmtrLoc = ""
            ArrlSectCodeXmtrLoc = ""
            ArrlSectNameXmtrLoc = ""
            CountryXmtrLoc = ""
            ThirdPartyYn = ""
            CapitalXmtrLoc = ""
            NumberOfHamsXmtrLoc = ""
            DxccPrefixXmtrLoc = ""
            ContinentXmtrLoc = ""
            ItuZoneXmtrLoc = ""
            CqWazZoneXmtrLoc = ""
            GridXmtrLoc = ""
            TimeDiffHimToUtcXmtrLoc = ""
            TimeDiffHimToMeXmtrLoc = ""
            LatitudeXmtrLoc = ""
            LongitudeXmtrLoc = ""
            IotaCodeXmtrLoc = ""
            IotaNameXmtrLoc = ""
            SotaCodeXmtrLoc = ""
            BearingXmtrLoc = ""
            DistanceXmtrLoc = ""
            WpxPrefixXmtrLoc = ""
            TenTenNumber = ""
            FistNumber = ""
            QcwaNumber = ""
            HisClass = ""
            PrevCall = ""
            TypeStation = ""
            ClubTrustee = ""
            QslManager = ""
            QrpYn = ""
            YlYn = ""
            MobileYn = ""
            EchoLinkYn = ""
            IrlpYn = ""
            SatelliteYn = ""
            SatelliteName = ""
            HowContact = ""
            QsoBand = ""
            QsoFreq = ""
            QsoMode = ""
            ReptHis2me = ""
            ReptMe2him = ""
            QslSentYn = ""
            DateQslSentYmd = ""
            QslRcvdYn = ""
            QsoConfRequestedYn = ""
            QslViaBurYn = ""
            QslViaDirYn = ""
            QslViaLotwYn = ""
            QslViaEqslYn = ""
            QsoConfirmedYn = ""
            LogNameShortForm = ""
            ContestField = ""
            Notes = ""
            FdHisClass = ""
            FdHisSect = ""
            FdMyClass = ""
            FdMySect = ""
            FdMyReptToHim = ""
            FdGotaOp = ""
            FdSat = ""
            FdNatPow = ""
            FdBand = ""
            FdFreq = ""
            FdMode = ""
            FdBandIndex = -1
            FdModeIndex = -1
            TempFdHisClass = ""
            TempFdHisSect = ""
            TempFdMyClass = ""
            TempFdMySect = ""
            TempFdMyReptToHim = ""
            TempFdGotaOp = ""
            TempFdSat = ""
            TempFdNatPow = ""
            TempFdBand = ""
            TempFdFreq = ""
            TempFdMode = ""
            TempFdBandIndex = -1
            TempFdModeIndex = -1
            ChangingRecYn = "N"
            CallEntered = ""
            FormDetAddOrChg = ""
            IotaNameXmtrLoc = ""
            MapToDispOnMapScreen = ""
            NameCityStateCntry = ""
            OperatingPortable = False
            RecInBmaDbYn = ""
            RecInRacDbYn = ""
            RacRecFcNameAddr = ""
            SectionForDot = ""
            SectionForLogRec = ""
            SilentKeyYn = ""
            TbCallPrevValue = ""


        Catch ex As Exception
            Dim Msg As String
            Msg = ex.Message.ToString
            MessageBoxText = "FormFd  ..  Clear-Qso-Related-Variables" & vbCrLf & vbCrLf & Msg
            Call CommonErrorAbortRoutine()
        End Try

    End Sub

#End Region

End Class
