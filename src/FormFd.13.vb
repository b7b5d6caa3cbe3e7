Option Compare Text

Partial Public Class FormFd
    Inherits System.Windows.Forms.Form

    Private Sub TbCall_LostFocus(sender As Object, e As EventArgs) Handles TbCall.LostFocus

        Try

            Dim DxccPrefixXmtrLocHold As String = ""
            Dim StateCodeHomeLocHold As String = ""
            Dim StateCodeHold As String = ""
            Dim LatHoldStr As String = ""
            Dim LocHimLatStr As String
            Dim LocHimLongStr As String
            Dim LatLongXmtrStr As String
            Dim GridHoldStr As String
            Dim CallEnteredHold As String
            Dim SpotterDateHold As String = ""
            Dim SpotterTimeHold As String = ""
            Dim ValidateCallDataHold As String = ""
            Dim TimeDiffHimToUtcXmtrLocStr As String
            Dim MyTimeDiffMeToUtcStr As String
            Dim TimeDiffHimToMeXmtrLocStr As String
            Dim LocHimLat As Single
            Dim LocHimLong As Single
            Dim VeZipIndex As Integer

            CallEnteredHold = TbCall.Text.ToUpper.Trim

            ' An empty call while printing is disabled cancels the entry. There is no Return here,
            ' so the checks below still run.
            If CallEnteredHold.Length < 1 And ButtonPrint.Enabled = False Then

                ButtonExit.Text = "cancel"
                CancelButton = ButtonExit
                ' Nothing is passed for sender and e, so ButtonExit_Click must not rely on them.
                ButtonExit_Click(Nothing, Nothing)

            End If

            If CallEnteredHold = "" And TbCallPrevValue = "" Then Return

            If CallEnteredHold = "" And TbCallPrevValue <> "" Then
                'CALL BOX WAS PREVIOUSLY HAD DATA WHICH HAS DELETED BY OPERATOR
                ButtonExit_Click(Nothing, Nothing)

                Return
            End If

            If TbCallPrevValue = "" Then

            Else
                ' An unchanged call returns here, which keeps a bare focus change from wiping the
                ' QSO fields.
                If CallEnteredHold = TbCallPrevValue Then
                    Return
                Else
                    ' we have a new call repesenting a new contact
                    ClearQsoRelatedVars()
                    ' A different call clears the previous contact's variables and boxes before
                    ' any look-up, so nothing from that contact carries over.
                    ClearQsoRelatedFormBoxes()
                    ReCalcPhCwDigTotals()
                End If
            End If


            'HERE WE ARE IN A SHORT DWELL TIME WHERE WE EXPECT A CALL THAT IS PRECEDED BY BLANKS AND MIGHT BE FOLLOWED BY BLANKS
            CallEntered = CallEnteredHold

            TbCall.Text = CallEntered

            ' The previous value is set before the look-ups. A later lost focus with the same text
            ' then returns early instead of clearing the fields filled below.
            TbCallPrevValue = CallEntered
            Dim PrevContactQsoExists As Boolean = False

            ' A selected call skips the duplicate check. For an entered call, work goes on only
            ' when CheckForDuplicateCall sets PrevContactQsoExists to True; otherwise the entry is
            ' cancelled.
            If EnteredOrSelected = "selected" Then
                ' nothing to do
            Else
                CheckForDuplicateCall(PrevContactQsoExists)
                If PrevContactQsoExists = False Then
                    ButtonExit.Text = "cancel"
                    ButtonExit_Click(Nothing, Nothing)
                    Return
                End If
            End If

            ParseCallEntered(CallEntered, ValidateCallDataHold)

            ' The timer starts before the result is checked, so it is also running on the "error"
            ' and "?" paths.
            TimerOneSec.Enabled = True

            If ValidateCallDataHold = "error" Then '(error return value has already been displayed to the operator)

                ButtonExit.Text = "cancel"
                ButtonExit_Click(Nothing, Nothing)
                Return
            End If

            '>>>>>>>>>>>>          here we have a correctly formed call in the CONST array that can be included in a search
            If ValidateCallDataHold = "?" Then
                ' here we are just clearing the IF for error and When the operator did not make a selection from the list of canadian zip codes when they were displayed
            Else

                ' This point is reached only when ParseCallEntered returned neither "error" nor
                ' "?". On "?" every look-up is skipped, but the class, section, defaults and
                ' buttons below are still set. These prefixes go to the US/Canada callbook and all
                ' others to the foreign one.
                If DxccPrefixHomeLoc = "K" Or DxccPrefixHomeLoc = "KG4" Or DxccPrefixHomeLoc = "KH0" Or DxccPrefixHomeLoc = "KH1" Or DxccPrefixHomeLoc = "KH2" _
                   Or DxccPrefixHomeLoc = "KH3" Or DxccPrefixHomeLoc = "KH4" Or DxccPrefixHomeLoc = "KH5" Or DxccPrefixHomeLoc = "KH6" Or DxccPrefixHomeLoc = "KH7" _
                Or DxccPrefixHomeLoc = "KH8 (AS)" Or DxccPrefixHomeLoc = "KH9" Or DxccPrefixHomeLoc = "KL" Or DxccPrefixHomeLoc = "KP1" Or DxccPrefixHomeLoc = "KP2" _
                   Or DxccPrefixHomeLoc = "KP3" Or DxccPrefixHomeLoc = "KP5" Or DxccPrefixHomeLoc = "VE" Then

                    GetHamsRecFromUsCanCbDb() ' whether operating portable or not, I usually have comments in QSOs stating something about their antenna or weather or rain - as it pertails to their home QTH in such cases.

                Else

                    GetHamsRecFromForeignCbDb() ' this routine is also used when working canadien stations that have canadian call signs but don't operate under the CACS vanity call sign program.

                End If

                ' only access the paths if they exist, i.e. not equal to null
                If PathToBmaDb = "" And PathToQrzDb = "" And PathToRacDb = "" Then
                    ' do no comm-user-files look-ups
                Else
                    ' The comm callbooks are searched when at least one of the three paths is set.
                    GetHamsRecFromCommCbs()
                End If

                ' A county is filled only from a 5-character ZIP found in the county table, and
                ' only when no callbook gave one. The transmitter county follows the home county
                ' unless operating portable.
                If DxccPrefixHomeLoc = "K" Or DxccPrefixHomeLoc = "KH6" Or DxccPrefixHomeLoc = "KL" Then ' only the call signs for these three DXCC have counties.

                    If ZipHomeLoc.Length = 5 Then

                        IndexOfRowXinArrayX(Arr_Uzct_ZipCode, ZipHomeLoc, VeZipIndex)

                        ' A negative index means the value was not found.
                        If VeZipIndex >= 0 Then 'zip code value was located in the array

                            If CountyHomeLoc = "" Then
                                CountyHomeLoc = Arr_Uzct_County(VeZipIndex)
                                If Not OperatingPortable Then CountyXmtrLoc = CountyHomeLoc
                            End If

                            If Not OperatingPortable Then ' if not operating portable, try to use the lat/long from the counties dB by itself
                                ' but do not err on the side of correctness if bothe values were retrieved and if one or the other was NOT retrieved, then clear the one that was

                                If LatitudeXmtrLoc = "" Or LongitudeXmtrLoc = "" Then
                                    ' instead of just RETURN, setup for correctly convertin it to a grid with any DB loaction lat 'N long 'W values retrieved by this call


                                    LocHimLatStr = LatitudeXmtrLoc
                                    LocHimLongStr = LongitudeXmtrLoc

                                    ' These fields are cleared before validating because the
                                    ' checks below read them to see whether ValidateLatLong
                                    ' accepted the table values. The earlier values wait in
                                    ' LocHimLatStr and LocHimLongStr.
                                    LatitudeXmtrLoc = ""
                                    LongitudeXmtrLoc = ""

                                    LatLongXmtrStr = Arr_Uzct_Latitude(VeZipIndex)
                                    ValidateLatLong("Lat", LatLongXmtrStr)
                                    LatLongXmtrStr = Arr_Uzct_Longitude(VeZipIndex)
                                    ValidateLatLong("Long", LatLongXmtrStr)

                                    ' Latitude and longitude are kept as a pair. If the table
                                    ' supplied only one of them, both are dropped so a half pair
                                    ' from the table is not kept.
                                    If LatitudeXmtrLoc = "" Then LongitudeXmtrLoc = ""
                                    If LongitudeXmtrLoc = "" Then LatitudeXmtrLoc = ""


                                    ' Both assignments belong to this single-line If. The held
                                    ' pair comes back only when the table gave no usable pair, so
                                    ' a table value is never mixed with a held one.
                                    If LatitudeXmtrLoc = "" Then LatitudeXmtrLoc = LocHimLatStr : LongitudeXmtrLoc = LocHimLongStr

                                End If

                            End If

                        End If

                    End If

                End If

                If DxccPrefixHomeLoc = "VE" Then ' only the call signs for Canada have ZIP codes (NOT ITS MO MUCH COUNTIES like the USA or cities as do such other countries as Mexico ec).

                    ' The postal code must be 7 characters long, as a Canadian code with its
                    ' middle space. No county is set in this branch.
                    If ZipHomeLoc.Length = 7 Then

                        IndexOfRowXinArrayX(Arr_Vzct_ZipCode, ZipHomeLoc, VeZipIndex)

                        If VeZipIndex >= 0 Then 'zip code value was located in the array

                            If OperatingPortable Then ' set up and if not operating portable, just leave as is

                            Else ' if not operating portable, try to use the lat/long from the counties dB by itself

                                If LatitudeXmtrLoc = "" Or LongitudeXmtrLoc = "" Then
                                    ' instead of just RETURN, setup for correctly convertin it to a grid with any DB loaction lat 'N long 'W values retrieved by this call


                                    LocHimLatStr = LatitudeXmtrLoc
                                    LocHimLongStr = LongitudeXmtrLoc

                                    ' These are the same hold, clear, validate and restore steps
                                    ' as in the county branch above, this time fed from the
                                    ' Canadian postal code table.
                                    LatitudeXmtrLoc = ""
                                    LongitudeXmtrLoc = ""

                                    LatLongXmtrStr = Arr_Vzct_Latitude(VeZipIndex)
                                    ValidateLatLong("Lat", LatLongXmtrStr)
                                    LatLongXmtrStr = Arr_Vzct_Longitude(VeZipIndex)
                                    ' this SUB method modifyies what was ip; assed to inject and exit with only a valid hams latitude if a it is valid
                                    ValidateLatLong("Long", LatLongXmtrStr)

                                    If LatitudeXmtrLoc = "" Then LongitudeXmtrLoc = ""
                                    If LongitudeXmtrLoc = "" Then LatitudeXmtrLoc = ""


                                    If LatitudeXmtrLoc = "" Then LatitudeXmtrLoc = LocHimLatStr : LongitudeXmtrLoc = LocHimLongStr

                                End If

                            End If

                        End If

                    End If

                End If
                ' the only other things to be concerned about filling-in are grid, altitue, bearing and distance (from LUM information and the counties DB info OMIT FROM THIS IF CONSTRUCT BECAUSE THESE DON'T CONTAINT THE NEEDED INFO TO CONSTRUCT 

                StateCodeHold = StateCodeHomeLoc

                ' The home state name is looked up only for a two-character code. It is copied to
                ' the transmitter location unless operating portable.
                If StateCodeHold.Length <> 2 Then ' BYPASS CODE IF THERE IS NO MY HOME STATE IN CURRENTLY LOGGED IN RECORD

                Else
                    IndexOfRowXinArrayX(Arr_Svst_StateCode, StateCodeHold, VeZipIndex)
                    If VeZipIndex < 0 Then ' if this ever occures, then internal data has been corupted)

                    Else

                        StateNameHomeLoc = Arr_Svst_StateName(VeZipIndex)
                        If Not OperatingPortable Then StateNameXmtrLoc = StateNameHomeLoc

                    End If

                End If

                If OperatingPortable Then ' if portable just bypass all of the following code

                Else
                    ' When operating portable, the whole state table look-up for the transmitter
                    ' location is skipped, and only the DXCC table below can fill its empty
                    ' fields.
                    StateCodeHold = StateCodeXmtrLoc.Trim
                    If StateCodeHold.Length <> 2 Then ' incorrect value was provided in the call entered of LUM
                        ' check OMIT The following WILL NEVER OCCUR BECAUSE THE LUM PROGRAM (or this routine, plus the Library SUB Checks this value before accepting it as the parsing SUB return stateions to this SUB would be INVALID and they're ignored (esentially)
                    Else
                        IndexOfRowXinArrayX(Arr_Svst_StateCode, StateCodeHold, VeZipIndex)

                        If VeZipIndex < 0 Then 'incorrect value was provided in the call entered of LUM
                            ' NO need to provide the error message as the calling SUB ISN'T EVEN BOTHERED WITH BEING PASSED THESE VALUES
                        Else


                            CapitalXmtrLoc = Arr_Svst_Capital(VeZipIndex)
                            ' Single quotes become backticks. The DXCC branch does the same, so a
                            ' capital taken from either table carries no single quote.
                            CapitalXmtrLoc = CapitalXmtrLoc.Replace("'", "`")
                            ' Callbook values take precedence: the state table fills only fields
                            ' still empty, and the DXCC table below fills whatever remains after
                            ' that.
                            If ItuZoneXmtrLoc = "" Then ItuZoneXmtrLoc = Arr_Svst_ItuZone(VeZipIndex)
                            If CqWazZoneXmtrLoc = "" Then CqWazZoneXmtrLoc = Arr_Svst_CqWazZone(VeZipIndex)

                            If TimeDiffHimToUtcXmtrLoc = "" Then TimeDiffHimToUtcXmtrLoc = Arr_Svst_TimeDiffItToGmt(VeZipIndex)

                            ' at this point we have both the 'FromTime and the 'To time, so we should be able to calc the time difference here
                            If TimeDiffHimToUtcXmtrLoc <> "" And MyTimeDiffMeToUtc <> "" Then 'wWe have enough to attempt to calc the difference between me & them local times

                                MyTimeDiffMeToUtcStr = MyTimeDiffMeToUtc
                                TimeDiffHimToUtcXmtrLocStr = TimeDiffHimToUtcXmtrLoc
                                ' they must both be 4 places OR E/W or they must BOTH be 3 places OR E/W

                                TimeDiffHimToMeXmtrLocStr = ""
                                CalcTimeDiffHimToMe(TimeDiffHimToUtcXmtrLocStr, MyTimeDiffMeToUtcStr, TimeDiffHimToMeXmtrLocStr)

                                ' This value is assigned each time both offsets are present,
                                ' replacing any earlier TimeDiffHimToMeXmtrLoc.
                                TimeDiffHimToMeXmtrLoc = TimeDiffHimToMeXmtrLocStr
                            End If

                            ' For Each State we have the following (two-character state code, state full name, 2 digit ITU Zone code,
                            ' 2 digit CQ Zone code, 3 or 4 digit time diff to GMT, Lattitude, Longitude)   '12
                            If NumberOfHamsXmtrLoc = "" Then NumberOfHamsXmtrLoc = Arr_Svst_NumHams(VeZipIndex)

                            If LatitudeXmtrLoc = "" Or LongitudeXmtrLoc = "" Then
                                ' instead of just RETURN, setup for correctly convertin it to a grid with any DB loaction lat 'N long 'W values retrieved by this call


                                LocHimLatStr = LatitudeXmtrLoc
                                LocHimLongStr = LongitudeXmtrLoc

                                ' These are the same hold, clear, validate and restore steps, fed
                                ' from the state table. They run only when neither a callbook nor
                                ' an earlier table gave a full pair.
                                LatitudeXmtrLoc = ""
                                LongitudeXmtrLoc = ""

                                LatLongXmtrStr = Arr_Svst_Latitude(VeZipIndex)
                                ValidateLatLong("Lat", LatLongXmtrStr)
                                LatLongXmtrStr = Arr_Svst_Longitude(VeZipIndex)
                                ' this SUB method modifyies what was ip; assed to inject and exit with only a valid hams latitude if a it is valid
                                ValidateLatLong("Long", LatLongXmtrStr)

                                If LatitudeXmtrLoc = "" Then LongitudeXmtrLoc = ""
                                If LongitudeXmtrLoc = "" Then LatitudeXmtrLoc = ""


                                If LatitudeXmtrLoc = "" Then LatitudeXmtrLoc = LocHimLatStr : LongitudeXmtrLoc = LocHimLongStr


                            End If


                        End If
                    End If

                End If

                DxccPrefixXmtrLocHold = DxccPrefixXmtrLoc
                If DxccPrefixXmtrLocHold = "" Then

                Else
                    IndexOfRowXinArrayX(Arr_Svct_DxccPrefix, DxccPrefixXmtrLocHold, VeZipIndex)
                    If VeZipIndex < 0 Then ' if this ever occures, then internal data has been corupted)

                    Else


                        ' For Each Prefix we have the country name byitself, with a constant "      DXCC," with the city Prefix-a with a 4th swgit icon area that can be set to Yes or Blank,
                        If CountryXmtrLoc = "" Then CountryXmtrLoc = Arr_Svct_Country(VeZipIndex)
                        'If it does not yet have a value
                        ' we don'y always want to have the country value precede ech call as it is configured for the elmer situation"
                        If ContinentXmtrLoc = "" Then ContinentXmtrLoc = Arr_Svct_Continent(VeZipIndex)
                        ' don't override this
                        If ItuZoneXmtrLoc = "" Then ItuZoneXmtrLoc = Arr_Svct_ItuZone(VeZipIndex)
                        If CqWazZoneXmtrLoc = "" Then CqWazZoneXmtrLoc = Arr_Svct_CqWazZone(VeZipIndex)

                        If TimeDiffHimToUtcXmtrLoc = "" Then TimeDiffHimToUtcXmtrLoc = Arr_Svct_TimeDiffItToGmt(VeZipIndex)

                        ' at this point we have both the 'FromTime and the 'To time, so we should be able to calc the time difference here
                        If TimeDiffHimToUtcXmtrLoc <> "" And DefMyTimeDiffMeToUtc <> "" Then 'wWe have enough to attempt to calc the difference between me & them local times

                            ' This branch takes my offset from DefMyTimeDiffMeToUtc, while the
                            ' state branch above takes it from MyTimeDiffMeToUtc.
                            MyTimeDiffMeToUtcStr = DefMyTimeDiffMeToUtc
                            TimeDiffHimToUtcXmtrLocStr = TimeDiffHimToUtcXmtrLoc
                            ' they must both be 4 places OR E/W or they must BOTH be 3 places OR E/W

                            TimeDiffHimToMeXmtrLocStr = ""
                            CalcTimeDiffHimToMe(TimeDiffHimToUtcXmtrLocStr, MyTimeDiffMeToUtcStr, TimeDiffHimToMeXmtrLocStr)

                            ' This runs after the state branch, so when both branches compute an
                            ' offset, the DXCC result overwrites TimeDiffHimToMeXmtrLoc.
                            TimeDiffHimToMeXmtrLoc = TimeDiffHimToMeXmtrLocStr
                        End If

                        ' For Each State we have the following (two-character state code, state full name, 2 digit ITU Zone code,
                        ' 2 digit CQ Zone code, 3 or 4 digit time diff to GMT, Lattitude, Longitude)   '12

                        If ThirdPartyYn = "" Then ThirdPartyYn = Arr_Svct_ThirdPartyYn(VeZipIndex).Trim
                        If NumberOfHamsXmtrLoc = "" Then NumberOfHamsXmtrLoc = Arr_Svct_NumHams(VeZipIndex)

                        If CapitalXmtrLoc = "" Then
                            CapitalXmtrLoc = Arr_Svct_Capital(VeZipIndex).Trim
                            CapitalXmtrLoc = CapitalXmtrLoc.Replace("'", "`")
                        End If

                        If LatitudeXmtrLoc = "" Or LongitudeXmtrLoc = "" Then
                            ' instead of just RETURN, setup for correctly convertin it to a grid with any DB loaction lat 'N long 'W values retrieved by this call


                            LocHimLatStr = LatitudeXmtrLoc
                            LocHimLongStr = LongitudeXmtrLoc

                            ' These are the last hold, clear, validate and restore steps, fed from
                            ' the DXCC table, for any pair still incomplete after the state table.
                            LatitudeXmtrLoc = ""
                            LongitudeXmtrLoc = ""

                            LatLongXmtrStr = Arr_Svct_Latitude(VeZipIndex)
                            ValidateLatLong("Lat", LatLongXmtrStr)
                            LatLongXmtrStr = Arr_Svct_Longitude(VeZipIndex)
                            ' this SUB method modifyies what was ip; assed to inject and exit with only a valid hams latitude if a it is valid
                            ValidateLatLong("Long", LatLongXmtrStr)

                            If LatitudeXmtrLoc = "" Then LongitudeXmtrLoc = ""
                            If LongitudeXmtrLoc = "" Then LatitudeXmtrLoc = ""


                            If LatitudeXmtrLoc = "" Then LatitudeXmtrLoc = LocHimLatStr : LongitudeXmtrLoc = LocHimLongStr


                        End If


                    End If
                End If
                ' if we have enough values and grid comes up blank fill it in
                If LatitudeXmtrLoc <> "" And LongitudeXmtrLoc <> "" And GridXmtrLoc = "" Then
                    ' CSng throws on a value it cannot convert, which sends the handler to the
                    ' Catch and CommonErrorAbortRoutine.
                    LocHimLat = CSng(LatitudeXmtrLoc)
                    LocHimLong = CSng(LongitudeXmtrLoc)

                    GridHoldStr = ""
                    ConvertLatLongToGrid(LatitudeXmtrLoc, LongitudeXmtrLoc, GridHoldStr)
                    ' The grid is taken only when it has 6 characters; otherwise GridXmtrLoc stays
                    ' empty.
                    If GridHoldStr.Length = 6 Then ' might be blank if this combination of values does NOT repesent a grid
                        GridXmtrLoc = GridHoldStr
                    End If

                End If

            End If


            ' His class is cleared for every new call and has to be typed for each contact.
            FdHisClass = ""
            TbClass.Text = ""

            DetermineTheSectons()

            TempFdHisSect = ArrlSectCodeXmtrLoc
            TbSection.Text = ArrlSectCodeXmtrLoc

            DispNameAddrInContactBox()

            InsertDatesAndTimes()

            ' My class, section and report start from the saved defaults for each contact. A
            ' per-QSO edit in TbMyReptToHim changes only the Temp values.
            TempFdMyClass = FdDefMyClass
            TempFdMySect = FdDefMySect
            TempFdMyReptToHim = FdDefMyReptToHim
            TbMyReptToHim.Text = FdDefMyReptToHim

            Notes = ""
            TbNotes.Text = ""
            TempFdGotaOp = FdDefGotaOp
            TbGotaOp.Text = FdDefGotaOp


            TempFdSat = FdDefSat
            ' Under Option Compare Text, "n" matches here as well as "N", and every string
            ' comparison in this file ignores case.
            If TempFdSat = "N" Then TempFdSat = ""

            TempFdNatPow = FdDefNatPow
            If TempFdNatPow = "N" Then TempFdNatPow = ""


            ' A box is checked only for "Y"; any other value leaves it unchecked.
            If TempFdSat = "Y" Then ChkBoxSat.CheckState = CheckState.Checked Else ChkBoxSat.CheckState = CheckState.Unchecked
            If TempFdNatPow = "Y" Then ChkBoxNatPow.CheckState = CheckState.Checked Else ChkBoxNatPow.CheckState = CheckState.Unchecked



            TempFdBand = DefBand
            TempFdBandIndex = DefBandIndex
            TempFdFreq = DefFreq
            TempFdMode = DefMode
            TempFdModeIndex = DefModeIndex


            ' The US map is shown for K, KL and KH6, the Canadian map for VE, and the world map
            ' always.
            If DxccPrefixXmtrLoc = "K" Or DxccPrefixXmtrLoc = "KL" Or DxccPrefixXmtrLoc = "KH6" Then ModifyUsMapPicBox("Ce")
            If DxccPrefixXmtrLoc = "VE" Then ModifyVeMapPicBox("Ce")
            ModifyWoMapPicBox("Ce")
            ' The other buttons are disabled and blanked while a new contact is open, leaving only
            ' cancel.
            ButtonRep.Enabled = False : ButtonRep.Text = ""
            ButtonDel.Enabled = False : ButtonDel.Text = ""
            ButtonPrint.Enabled = False : ButtonPrint.Text = ""
            ButtonDf.Enabled = False : ButtonDf.Text = ""
            ButtonQm.Enabled = False : ButtonQm.Text = ""
            ButtonExit.Text = "cancel"
            CancelButton = ButtonExit

            ' My position is reset to the defaults before the bearing is drawn.
            MyLatitude = DefMyLatitude
            MyLongitude = DefMyLongitude

            DispBearing()

            ' This block runs after DispBearing and after the section box is filled. The bearing
            ' already shown was worked from the latitude and longitude cleared here, and the
            ' section box is rewritten to DX. GridXmtrLoc is left as it was.
            If CountryHomeLoc = "Antarctica" Then

                DxccPrefixHomeLoc = "ANT"
                If Not OperatingPortable Then DxccPrefixXmtrLoc = DxccPrefixHomeLoc

                ContinentXmtrLoc = "Antarctica"

                ItuZoneXmtrLoc = ""
                CqWazZoneXmtrLoc = ""

                TimeDiffHimToUtcXmtrLoc = "" ' From Antarctica unless it is the ant-arctic base for that country
                TimeDiffHimToMeXmtrLoc = ""


                LatitudeXmtrLoc = ""
                LongitudeXmtrLoc = ""


                ArrlSectCodeXmtrLoc = "DX"
                TempFdHisSect = ArrlSectCodeXmtrLoc
                TbSection.Text = ArrlSectCodeXmtrLoc
                ArrlSectCode4maps = ""

            End If

            ' A "selected" value is kept. Only an empty one becomes "entered".
            If EnteredOrSelected = "" Then EnteredOrSelected = "entered" ' The only time that the saved value is going to be other than null is when the call is being selected via the cal button !!!!

        Catch ex As Exception
            Dim ErStr As String = ex.Message.ToString

            ' The message names this handler so the abort dialog shows where the exception was
            ' raised.
            MessageBoxText = "FormFd  ..  Tb-Call-Lost-Focus" & vbCrLf & vbCrLf & ErStr

            CommonErrorAbortRoutine()

        End Try

    End Sub ' tb-call-lost-focus
    Private Sub TbClass_LostFocus(sender As Object, e As EventArgs) Handles TbClass.LostFocus

        Try

            Dim ClassLen As Integer

            TempFdHisClass = TbClass.Text.Trim.ToUpper

            ClassLen = TempFdHisClass.Length

            ' Only the length is checked: "1D" and "12A" are kept, while "1" or "1234" clear the
            ' box.
            If ClassLen < 2 Or ClassLen > 3 Then
                TempFdHisClass = ""
                TbClass.Text = ""
            Else
                TbClass.Text = TempFdHisClass
            End If

        Catch ex As Exception
            Dim ErStr As String = ex.Message.ToString

            MessageBoxText = "FormFd  ..  Tb-Class-Lost-Focus" & vbCrLf & vbCrLf & ErStr

            CommonErrorAbortRoutine()


            Exit Sub
        End Try

    End Sub ' tb-class-lost-focus

    Private Sub TbFreq_LostFocus(sender As Object, e As EventArgs) Handles TbFreq.LostFocus

        Try

            ' With a call in the box, the frequency applies to this contact only. With the box
            ' empty, it becomes the form default.
            If TbCall.Text.Trim = "" Then

            Else
                TempFdFreq = TbFreq.Text.Trim
                TbFreq.Text = TempFdFreq
                Return
            End If

            ' Only the in-memory default changes here; this handler writes nothing to the log
            ' defaults table.
            DefFreq = TbFreq.Text.Trim
            TbFreq.Text = DefFreq

        Catch ex As Exception
            Dim ErStr As String = ex.Message.ToString

            MessageBoxText = "FormFd  ..  Tb-Freq-Lost-Focus" & vbCrLf & vbCrLf & ErStr

            CommonErrorAbortRoutine()


            Exit Sub
        End Try


    End Sub ' tb-freq-lost focus
    Private Sub TbGotaOp_LostFocus(sender As Object, e As EventArgs) Handles TbGotaOp.LostFocus

        Try

            ' With a call in the box, the GOTA operator applies to this contact only. With the box
            ' empty, it becomes the saved default.
            If TbCall.Text.Trim = "" Then

            Else
                TempFdGotaOp = TbGotaOp.Text.Trim
                TbGotaOp.Text = TempFdGotaOp
                Return
            End If

            FdDefGotaOp = TbGotaOp.Text.Trim
            TbGotaOp.Text = FdDefGotaOp

            ' While the form loads, the defaults table is written later in one step, so nothing is
            ' saved here.
            If FormLoading = "Y" Then Return ' table is being updated later when al of teh default values are gathered in after the operator makes his initial selctions.

            CreateUpdRecSetStrForSqlStmt("LogDefaultsTable") ' this routine determines whether to create a new rec or update a preexsisting rec
            UpdateTheLogDefaultsTable(FullNameOfCurrentLogOpen)

        Catch ex As Exception
            Dim ErStr As String = ex.Message.ToString

            MessageBoxText = "FormFd  ..  Tb-Gota-Op-Lost-Focus" & vbCrLf & vbCrLf & ErStr

            CommonErrorAbortRoutine()


            Exit Sub
        End Try

    End Sub ' tb-gota-op-lost-focus
    Private Sub TbMyReptToHim_GotFocus(sender As Object, e As EventArgs) Handles TbMyReptToHim.GotFocus
        Me.Text = "  Enter your class (1D), followed by 1 space, followed by your arrl section (MO)"
    End Sub ' tb-my-rept-to-him-got-focus
    Private Sub TbMyReptToHim_LostFocus(sender As Object, e As EventArgs) Handles TbMyReptToHim.LostFocus

        Try


            Dim SpaceLoc As Integer
            Dim ReptStrLen As Integer
            Dim MyReptToHim As String = TbMyReptToHim.Text.Trim.ToUpper
            Dim [MyClass] As String
            Dim MySect As String
            Dim ReptIsValid As Boolean = False


            If MyReptToHim = "" Then

            Else

                ReptStrLen = MyReptToHim.Length

                ' The report must be 5 to 7 characters long with its first space at index 2 or 3.
                ' "1D MO" gives class "1D" and section "MO"; "12A STX" gives "12A" and "STX".
                If ReptStrLen >= 5 And ReptStrLen <= 7 Then
                    SpaceLoc = MyReptToHim.IndexOf(" ")

                    If SpaceLoc = 2 Or SpaceLoc = 3 Then ReptIsValid = True
                End If

            End If

            ' An empty or malformed report puts back the default report, in memory and in the box.
            If Not ReptIsValid Then ' because the valid report Format do not appear to have been entered

                TempFdMyClass = FdDefMyClass
                TempFdMySect = FdDefMySect
                TempFdMyReptToHim = FdDefMyReptToHim
                TbMyReptToHim.Text = FdDefMyReptToHim

            Else

                [MyClass] = MyReptToHim.Substring(0, SpaceLoc).Trim
                MySect = MyReptToHim.Substring(SpaceLoc + 1).Trim ' get second value portion

                ' This mapping runs after validation, so "1D ON" is stored as "1D ONS".
                If MySect = "ON" Then MySect = "ONS"

                ' 'If the call fiield is blank then this is a persistent change in the default entry
                If TbCall.Text.Trim = "" Then
                    FdDefMyClass = [MyClass]
                    FdDefMySect = MySect
                    FdDefMyReptToHim = [MyClass] & " " & MySect

                    If FormLoading <> "Y" Then ' table is being updated later when al of teh default values are gathered in after the operator makes his initial selctions.

                        CreateUpdRecSetStrForSqlStmt("LogDefaultsTable") ' this routine determines whether to create a new rec or update a preexsisting rec
                        UpdateTheLogDefaultsTable(FullNameOfCurrentLogOpen)

                    End If

                Else

                    ' if the call field is NOT blank, then this is just a single QSO incone modifcation.

                    TempFdMyClass = [MyClass]
                    TempFdMySect = MySect
                    TempFdMyReptToHim = [MyClass] & " " & MySect
                    TbMyReptToHim.Text = TempFdMyReptToHim

                End If

            End If

            ' The title is restored only on the normal path. After an exception the entry hint
            ' stays in the title bar.
            Me.Text = "  Field-Day  Module"

        Catch ex As Exception
            Dim ErStr As String = ex.Message.ToString

            MessageBoxText = "FormFd  ..  Tb-My-Rept-To-Him-Lost-Focus" & vbCrLf & vbCrLf & ErStr

            CommonErrorAbortRoutine()

        End Try

    End Sub ' tb-my-rept-to-him-lost-focus
    Private Sub TbNotes_LostFocus(sender As Object, e As EventArgs) Handles TbNotes.LostFocus

        ' Notes are stored trimmed, and the box shows the trimmed text.
        Notes = TbNotes.Text.Trim

        TbNotes.Text = Notes

    End Sub ' tb-notes-lost-focus

End Class
