' Handles leaving the call-sign box by normalizing the call, parsing it and filling in the
' contact's location data. It calls GetHamsRecFromUsCanCbDb or GetHamsRecFromForeignCbDb, plus
' GetHamsRecFromCommCbs, then takes county, lat/long, state name, ARRL section, capital, zones,
' time offsets and grid from the Arr_Uzct, Arr_Vzct, Arr_Svst, Arr_Ast and Arr_Svct tables. Most
' table values are written only into fields that are still blank, so earlier sources win over
' later ones. The frequency handler stores into the default or the per-QSO frequency, and the date
' handler puts a hint in the title bar. Option Compare Text makes every = and <> string test here
' case-insensitive, so "error" and "ERROR" match alike.
Option Compare Text

Partial Public Class FormMm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The form-level TbCallPrevValue keeps this handler from redoing lookups when focus leaves an
    ''' unchanged call. Every failure inside is routed to CommonErrorAbortRoutine.
    ''' </summary>
    Private Sub TbCall_LostFocus(ByVal sender As System.Object,
                              ByVal e As System.EventArgs) Handles TbCall.LostFocus
        ' ArrIndex is shared by every table lookup below, and by the ARRL section loop as its
        ' counter. Each lookup result is treated as found only when it is >= 0.
        Dim ArrIndex As Integer
        Try
            Dim HoldLat, HoldLong As Single
            Dim LatLongFm, GridFm, CountryFm As String
            Dim RcvdSentFm As String = ""
            Dim CntyFm As String = ""
            Dim NameFm As String = ""
            Dim HoldLatXmtrLoc, HoldLongXmtrLoc As String
            Dim StateCodeFm As String = ""
            Dim CountyFm As String = ""
            Dim ZipFm As String = ""
            Dim HoldTimeDiff, TmpTimeDiffMeToUtc, TimeDiffHimToMeFm As String
            Dim CallFromForm As String

            CallFromForm = TbCall.Text.ToUpper.Trim
            ' An empty box that was already empty means nothing was entered, so nothing is done.
            If CallFromForm = "" And TbCallPrevValue = "" Then Exit Sub
            ' Clearing a call that was there before runs the quit routine as if its button had
            ' been pressed.
            If CallFromForm = "" And TbCallPrevValue <> "" Then '' we have newly blanked-out call-sign
                ButtonQuit_Click(Nothing, Nothing)
                Exit Sub
            End If
            If TbCallPrevValue = "" Then '' We are at the first call-entered in 'Mm'
            Else '' we have a previously entered call-sign
                ' Leaving the box with the same call again stops here, so lookups do not overwrite
                ' data already shown. A different call first clears the previous QSO's variables
                ' and boxes. This matters because the fill-only-if-blank steps below would
                ' otherwise keep the old call's values.
                If CallFromForm = TbCallPrevValue Then Exit Sub
                ClearQsoRelatedVars()
                ClearQsoRelatedFormBoxes()
            End If
            CallEntered = CallFromForm
            TbCall.Text = CallEntered
            ' The previous-value marker is remembered for the next time this handler runs.
            TbCallPrevValue = CallEntered

            ' ParseCallEntered reports its outcome in RcvdSentFm. "error" cancels the entry, "?"
            ' skips every lookup block, and any other value runs the full lookup path.
            ParseCallEntered(CallEntered, RcvdSentFm) '' 9/11/2018

            TimerOneSec.Enabled = True '' start the 1-second timer

            ' The quit button's caption is set to "cancel" before its click handler is called
            ' directly.
            If RcvdSentFm = "error" Then
                ButtonQuit.Text = "cancel"
                ButtonQuit_Click(Nothing, Nothing)
                Exit Sub
            End If
            InsertDatesAndTimes()
            ' With "?" nothing from the lookup block runs, but the overrides, display updates and
            ' band/mode seeding below still do.
            If RcvdSentFm = "?" Then
            Else
                ' These home prefixes select the US/Canada lookup. "KH8 (AS)" must match including
                ' its suffix, and every other prefix uses the foreign lookup.
                If DxccPrefixHomeLoc = "K" Or DxccPrefixHomeLoc = "KG4" Or DxccPrefixHomeLoc = "KH0" Or DxccPrefixHomeLoc = "KH1" Or
                DxccPrefixHomeLoc = "KH2" Or DxccPrefixHomeLoc = "KH3" Or DxccPrefixHomeLoc = "KH4" Or DxccPrefixHomeLoc = "KH5" Or DxccPrefixHomeLoc = "KH6" Or
                DxccPrefixHomeLoc = "KH7" Or DxccPrefixHomeLoc = "KH8 (AS)" Or DxccPrefixHomeLoc = "KH9" Or DxccPrefixHomeLoc = "KL" Or DxccPrefixHomeLoc = "KP1" Or
                DxccPrefixHomeLoc = "KP2" Or DxccPrefixHomeLoc = "KP3" Or DxccPrefixHomeLoc = "KP5" Or DxccPrefixHomeLoc = "VE" Then
                    GetHamsRecFromUsCanCbDb()
                Else
                    GetHamsRecFromForeignCbDb()
                End If
                ' The third lookup needs both a primary-source setting and at least one of the
                ' three database paths to be non-empty.
                If RacQrzBmaIsPrimary = "" Then '' no QRZ/BMA access by default
                Else
                    If PathToBmaDb = "" And PathToQrzDb = "" And PathToRacDb = "" Then '' no Db access
                    Else
                        GetHamsRecFromCommCbs()
                    End If
                End If
                ' Only the K, KH6 and KL home prefixes run this ZIP block, a narrower set than the
                ' one that chose the lookup above.
                If DxccPrefixHomeLoc <> "K" And DxccPrefixHomeLoc <> "KH6" And DxccPrefixHomeLoc <> "KL" Then
                Else '' US
                    ' The ZIP must be exactly 5 characters, so a ZIP+4 entry skips the county and
                    ' coordinate fill.
                    If ZipHomeLoc.Length = 5 Then '' assure that zip-code is 5 digits long
                        IndexOfRowXinArrayX(Arr_Uzct_ZipCode, ZipHomeLoc, ArrIndex)
                        If ArrIndex >= 0 Then
                            ' The county is filled only if blank. It is copied to the transmitter
                            ' location only when operating fixed.
                            If CountyHomeLoc = "" Then
                                CountyHomeLoc = Arr_Uzct_County(ArrIndex)
                                If OperatingPortable = False Then
                                    CountyXmtrLoc = CountyHomeLoc
                                End If
                            End If
                            If OperatingPortable = False Then '' we are operating fixed
                                If LatitudeXmtrLoc <> "" And LongitudeXmtrLoc <> "" Then '' we already have lat & long data
                                Else
                                    ' The current pair is saved and both fields are blanked, so
                                    ' the checks after ValidateLatLong see only what this table
                                    ' row supplied. If either value ends up empty, both are
                                    ' cleared and the saved pair is restored. Example: saved Lat
                                    ' "40.1" with Long "", and the row has a latitude but an empty
                                    ' longitude. Both end blank, and the result is "40.1",""
                                    ' again, so a row value is never mixed with an older
                                    ' half-pair.
                                    HoldLatXmtrLoc = LatitudeXmtrLoc
                                    HoldLongXmtrLoc = LongitudeXmtrLoc
                                    LatitudeXmtrLoc = ""
                                    LongitudeXmtrLoc = ""
                                    LatLongFm = Arr_Uzct_Latitude(ArrIndex)
                                    ValidateLatLong("Lat", LatLongFm)
                                    If LatitudeXmtrLoc = "" And LatLongFm <> "" Then LatitudeXmtrLoc = LatLongFm.Trim
                                    LatLongFm = Arr_Uzct_Longitude(ArrIndex)
                                    ValidateLatLong("Long", LatLongFm)
                                    If LongitudeXmtrLoc = "" And LatLongFm <> "" Then LongitudeXmtrLoc = LatLongFm.Trim
                                    If LatitudeXmtrLoc = "" Then LongitudeXmtrLoc = ""  '' assure that both are empty
                                    If LongitudeXmtrLoc = "" Then LatitudeXmtrLoc = ""  '' assure that both are empty
                                    If LatitudeXmtrLoc = "" Then
                                        LatitudeXmtrLoc = HoldLatXmtrLoc
                                        LongitudeXmtrLoc = HoldLongXmtrLoc
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If '' US

                If DxccPrefixHomeLoc <> "VE" Then
                Else '' Canada
                    ' The Canadian code must be exactly 7 characters, counting any space between
                    ' its two halves.
                    If ZipHomeLoc.Length = 7 Then '' assure that postal code is 7 characters long
                        IndexOfRowXinArrayX(Arr_Vzct_ZipCode, ZipHomeLoc, ArrIndex)
                        If ArrIndex >= 0 Then
                            If OperatingPortable = False Then
                                If LatitudeXmtrLoc <> "" And LongitudeXmtrLoc <> "" Then '' we already have lat & long data
                                Else
                                    ' This uses the same save, blank, validate and restore pattern
                                    ' as the US block, but with Arr_Vzct coordinates.
                                    HoldLatXmtrLoc = LatitudeXmtrLoc
                                    HoldLongXmtrLoc = LongitudeXmtrLoc
                                    LatitudeXmtrLoc = ""
                                    LongitudeXmtrLoc = ""
                                    LatLongFm = Arr_Vzct_Latitude(ArrIndex)
                                    ValidateLatLong("Lat", LatLongFm)
                                    If LatitudeXmtrLoc = "" And LatLongFm <> "" Then LatitudeXmtrLoc = LatLongFm.Trim
                                    LatLongFm = Arr_Vzct_Longitude(ArrIndex)
                                    ValidateLatLong("Long", LatLongFm)
                                    If LongitudeXmtrLoc = "" And LatLongFm <> "" Then LongitudeXmtrLoc = LatLongFm.Trim
                                    If LatitudeXmtrLoc = "" Then LongitudeXmtrLoc = ""  '' assure that both are empty
                                    If LongitudeXmtrLoc = "" Then LatitudeXmtrLoc = ""  '' assure that both are empty
                                    If LatitudeXmtrLoc = "" Then
                                        LatitudeXmtrLoc = HoldLatXmtrLoc
                                        LongitudeXmtrLoc = HoldLongXmtrLoc
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If '' Canada

                ' The home state name comes from the 2-character home state code. It is mirrored
                ' to the transmitter location only when operating fixed.
                StateCodeFm = StateCodeHomeLoc.Trim
                If StateCodeFm.Length = 2 Then '  state code is 2 characters long
                    IndexOfRowXinArrayX(Arr_Svst_StateCode, StateCodeFm, ArrIndex)
                    If ArrIndex >= 0 Then
                        StateNameHomeLoc = Arr_Svst_StateName(ArrIndex)
                        If OperatingPortable = False Then
                            StateNameXmtrLoc = StateNameHomeLoc
                        End If
                    End If
                End If

                If OperatingPortable = False Then
                    StateCodeFm = StateCodeHomeLoc.Trim
                    CountyFm = CountyHomeLoc.Trim
                    If StateCodeFm.Length = 2 Then ' state code is 2 characters long
                        ' A county of at least 2 characters is required, even for states that are
                        ' then matched on "*".
                        If CountyFm.Length >= 2 Then '' maybe
                            ' Only these eight states are matched by county. For any other state,
                            ' the row whose county is "*" supplies the section. Example: state
                            ' "OH" with county "Franklin" becomes "OH" with "*".
                            If StateCodeFm <> "CA" And StateCodeFm <> "FL" And
                            StateCodeFm <> "MA" And StateCodeFm <> "NJ" And
                            StateCodeFm <> "NY" And StateCodeFm <> "PA" And
                            StateCodeFm <> "TX" And StateCodeFm <> "WA" Then
                                CountyFm = "*"  '' for general State
                            End If
                            ' The loop does not stop at a match, so if several rows match, the
                            ' last one sets the section code and name.
                            For ArrIndex = 0 To NumArrAstRecords - 1
                                If Arr_Ast_StateCode(ArrIndex) = StateCodeFm And
                                Arr_Ast_County(ArrIndex) = CountyFm Then
                                    ArrlSectCodeXmtrLoc = Arr_Ast_ArrlSectionCode(ArrIndex)
                                    ArrlSectNameXmtrLoc = Arr_Ast_ArrlSectionName(ArrIndex)
                                End If
                            Next
                        End If
                    End If
                End If

                If OperatingPortable = False Then
                    ' This block keys on the transmitter's state code, not the home one. Its
                    ' zones, offset, ham count and coordinates fill only blanks, so they take
                    ' precedence over the country table below.
                    StateCodeFm = StateCodeXmtrLoc.Trim
                    If StateCodeFm.Length = 2 Then ' state code is 2 characters long
                        IndexOfRowXinArrayX(Arr_Svst_StateCode, StateCodeFm, ArrIndex)
                        If ArrIndex >= 0 Then
                            CapitalXmtrLoc = Arr_Svst_Capital(ArrIndex)
                            ' Apostrophes in the capital name are replaced with backticks, so the
                            ' stored capital never contains one.
                            CapitalXmtrLoc = CapitalXmtrLoc.Replace("'", "`") '' change ' into `
                            If ItuZoneXmtrLoc = "" Then ItuZoneXmtrLoc = Arr_Svst_ItuZone(ArrIndex)
                            If CqWazZoneXmtrLoc = "" Then CqWazZoneXmtrLoc = Arr_Svst_CqWazZone(ArrIndex)
                            If TimeDiffHimToUtcXmtrLoc = "" Then TimeDiffHimToUtcXmtrLoc = Arr_Svst_TimeDiffItToGmt(ArrIndex)
                            ' The offset to me is worked out only when both the contact's UTC
                            ' offset and the default own offset are known. The country block below
                            ' may compute it again from the same fields.
                            If TimeDiffHimToUtcXmtrLoc <> "" And DefMyTimeDiffMeToUtc <> "" Then
                                HoldTimeDiff = TimeDiffHimToUtcXmtrLoc
                                TmpTimeDiffMeToUtc = DefMyTimeDiffMeToUtc
                                TimeDiffHimToMeFm = ""
                                CalcTimeDiffHimToMe(HoldTimeDiff, TmpTimeDiffMeToUtc, TimeDiffHimToMeFm)
                                TimeDiffHimToMeXmtrLoc = TimeDiffHimToMeFm
                            End If
                            If NumberOfHamsXmtrLoc = "" Then NumberOfHamsXmtrLoc = Arr_Svst_NumHams(ArrIndex)
                            If LatitudeXmtrLoc <> "" And LongitudeXmtrLoc <> "" Then '' we already have lat & long data
                            Else '' we are still missing the Lat or Long value
                                HoldLatXmtrLoc = LatitudeXmtrLoc
                                HoldLongXmtrLoc = LongitudeXmtrLoc
                                LatitudeXmtrLoc = ""
                                LongitudeXmtrLoc = ""
                                LatLongFm = Arr_Svst_Latitude(ArrIndex)
                                ValidateLatLong("Lat", LatLongFm)
                                If LatitudeXmtrLoc = "" And LatLongFm <> "" Then LatitudeXmtrLoc = LatLongFm.Trim
                                LatLongFm = Arr_Svst_Longitude(ArrIndex)
                                ValidateLatLong("Long", LatLongFm)
                                If LongitudeXmtrLoc = "" And LatLongFm <> "" Then LongitudeXmtrLoc = LatLongFm.Trim
                                If LatitudeXmtrLoc = "" Then LongitudeXmtrLoc = ""  '' assure that both are empty
                                If LongitudeXmtrLoc = "" Then LatitudeXmtrLoc = ""  '' assure that both are empty
                                If LatitudeXmtrLoc = "" Then
                                    LatitudeXmtrLoc = HoldLatXmtrLoc
                                    LongitudeXmtrLoc = HoldLongXmtrLoc
                                End If
                            End If
                        End If
                    End If
                End If

                ' The country table keyed by the transmitter's DXCC prefix fills whatever the
                ' callbook and state steps left blank. Nothing happens when the prefix is empty.
                CountryFm = DxccPrefixXmtrLoc
                If CountryFm = "" Then
                Else
                    IndexOfRowXinArrayX(Arr_Svct_DxccPrefix, CountryFm, ArrIndex)
                    If ArrIndex >= 0 Then
                        If CountryXmtrLoc = "" Then CountryXmtrLoc = Arr_Svct_Country(ArrIndex)
                        If ContinentXmtrLoc = "" Then ContinentXmtrLoc = Arr_Svct_Continent(ArrIndex)
                        If ItuZoneXmtrLoc = "" Then ItuZoneXmtrLoc = Arr_Svct_ItuZone(ArrIndex)
                        If CqWazZoneXmtrLoc = "" Then CqWazZoneXmtrLoc = Arr_Svct_CqWazZone(ArrIndex)
                        If TimeDiffHimToUtcXmtrLoc = "" Then TimeDiffHimToUtcXmtrLoc = Arr_Svct_TimeDiffItToGmt(ArrIndex)
                        If TimeDiffHimToUtcXmtrLoc <> "" And DefMyTimeDiffMeToUtc <> "" Then
                            HoldTimeDiff = TimeDiffHimToUtcXmtrLoc
                            TmpTimeDiffMeToUtc = DefMyTimeDiffMeToUtc
                            TimeDiffHimToMeFm = ""
                            CalcTimeDiffHimToMe(HoldTimeDiff, TmpTimeDiffMeToUtc, TimeDiffHimToMeFm)
                            TimeDiffHimToMeXmtrLoc = TimeDiffHimToMeFm
                        End If
                        ' The third-party flag from the table is trimmed, and only a blank flag is
                        ' filled.
                        If ThirdPartyYn = "" Then ThirdPartyYn = Arr_Svct_ThirdPartyYn(ArrIndex).Trim
                        If NumberOfHamsXmtrLoc = "" Then NumberOfHamsXmtrLoc = Arr_Svct_NumHams(ArrIndex)
                        If CapitalXmtrLoc = "" Then
                            CapitalXmtrLoc = Arr_Svct_Capital(ArrIndex).Trim
                            CapitalXmtrLoc = CapitalXmtrLoc.Replace("'", "`") '' change ' into `
                        End If
                        ' This uses the same coordinate pattern as above, so a partial pair from
                        ' an earlier source is restored when the country row cannot supply both
                        ' values.
                        If LatitudeXmtrLoc <> "" And LongitudeXmtrLoc <> "" Then '' we already have lat & long data
                        Else '' still missing the lat or long value
                            HoldLatXmtrLoc = LatitudeXmtrLoc
                            HoldLongXmtrLoc = LongitudeXmtrLoc
                            LatitudeXmtrLoc = ""
                            LongitudeXmtrLoc = ""
                            LatLongFm = Arr_Svct_Latitude(ArrIndex)
                            ValidateLatLong("Lat", LatLongFm)
                            If LatitudeXmtrLoc = "" And LatLongFm <> "" Then LatitudeXmtrLoc = LatLongFm.Trim
                            LatLongFm = Arr_Svct_Longitude(ArrIndex)
                            ValidateLatLong("Long", LatLongFm)
                            If LongitudeXmtrLoc = "" And LatLongFm <> "" Then LongitudeXmtrLoc = LatLongFm.Trim
                            If LatitudeXmtrLoc = "" Then LongitudeXmtrLoc = ""  '' assure that both are empty
                            If LongitudeXmtrLoc = "" Then LatitudeXmtrLoc = ""  '' assure that both are empty
                            If LatitudeXmtrLoc = "" Then
                                LatitudeXmtrLoc = HoldLatXmtrLoc
                                LongitudeXmtrLoc = HoldLongXmtrLoc
                            End If
                        End If
                    End If
                End If
                ' A grid is derived only when both coordinates exist and no grid is set yet.
                ' ConvertLatLongToGrid's result is kept only if it is exactly 6 characters long.
                If LatitudeXmtrLoc <> "" And LongitudeXmtrLoc <> "" And GridXmtrLoc = "" Then
                    '' we either just did or earlier encountered first instance of call-sign when screen was first entered
                    HoldLat = CSng(LatitudeXmtrLoc)
                    HoldLong = CSng(LongitudeXmtrLoc)
                    GridFm = ""
                    ConvertLatLongToGrid(LatitudeXmtrLoc, LongitudeXmtrLoc, GridFm)
                    If GridFm.Length = 6 Then GridXmtrLoc = GridFm
                End If

                ' Own-station fields are reset from their defaults for each newly looked-up call.
                MyLocation = DefMyLocation
                MyLatitude = DefMyLatitude
                MyLongitude = DefMyLongitude
                MyTimeDiffMeToUtc = DefMyTimeDiffMeToUtc
                MyRig = DefMyRig
                MyXmtrPower = DefMyXmtrPower
                MyXmtrQrpYn = DefMyXmtrQrpYn
                MyAntenna = DefMyAntenna
            End If

            ' These overrides run even after a "?" parse. KL and KH6 always get these country
            ' names, whatever the table said.
            If DxccPrefixXmtrLoc = "KL" Then CountryXmtrLoc = "Alaska"
            If DxccPrefixXmtrLoc = "KH6" Then CountryXmtrLoc = "Hawaii (islands)"
            ' For Antarctica the prefix becomes "ANT", and the zones, time offsets and coordinates
            ' are blanked.
            If CountryXmtrLoc = "Antarctica" Then
                DxccPrefixXmtrLoc = "ANT"
                ContinentXmtrLoc = "Antarctica"
                ItuZoneXmtrLoc = ""
                CqWazZoneXmtrLoc = ""
                TimeDiffHimToUtcXmtrLoc = ""
                TimeDiffHimToMeXmtrLoc = ""
                LatitudeXmtrLoc = ""
                LongitudeXmtrLoc = ""
            End If

            ' The old country name is replaced on both the home and transmitter sides.
            If CountryHomeLoc = "Swaziland" Then CountryHomeLoc = "Eswatini (formally Swaziland)"
            If CountryXmtrLoc = "Swaziland" Then CountryXmtrLoc = "Eswatini (formally Swaziland)"

            If StateCodeXmtrLoc <> "" Then
                ' Array.IndexOf uses ordinary case-sensitive equality, unlike the Option Compare
                ' Text tests elsewhere. If no row is found, StateNameXmtrLoc keeps its prior
                ' value, and that value can still be copied to the home side.
                ArrIndex = Array.IndexOf(Arr_Svst_StateCode, StateCodeXmtrLoc)
                If ArrIndex >= 0 Then StateNameXmtrLoc = Arr_Svst_StateName(ArrIndex)
                If OperatingPortable = False Then StateNameHomeLoc = StateNameXmtrLoc
            End If

            ' The dup/need display is skipped when the call could not be parsed.
            If RcvdSentFm <> "?" Then
                DispDupOrNeedBox()
            End If

            DispNameAddrInContactBox()
            EnableDisableCommandButtons(True, False, False, True, False, False, False, False, "A")

            '' Set values needed for adding records
            TempQsoBand = DefBand
            TempQsoBandIndex = DefBandIndex
            TempQsoFreq = DefFreq
            TempQsoMode = DefMode
            TempQsoModeIndex = DefModeIndex

            If LogDefMmLeftBlowupImage = "StWrk" Or LogDefMmRightBlowupImage = "StWrk" Then
                ' The US map picture boxes are first modified with "Esc". Only K, KL, KH6 or VE
                ' contacts then get "Ce", on the VE map when home is Canada and on the US map
                ' otherwise.
                ModifyUsMapPicBoxes("Esc")
                If DxccPrefixXmtrLoc = "K" Or DxccPrefixXmtrLoc = "KL" Or DxccPrefixXmtrLoc = "KH6" Or DxccPrefixXmtrLoc = "VE" Then
                    If DxccPrefixHomeLoc = "VE" Then
                        ModifyVeMapPicBoxes("Ce")
                    Else
                        ModifyUsMapPicBoxes("Ce")
                    End If
                End If
            End If
            ' The gray-line and DX country images are each given "Ce" only when chosen for one of
            ' the two blowup slots.
            If LogDefMmLeftBlowupImage = "GrLine" Or LogDefMmRightBlowupImage = "GrLine" Then
                ModifyGLMapPicBoxes("Ce")
            End If
            If LogDefMmLeftBlowupImage = "DxCntry" Or LogDefMmRightBlowupImage = "DxCntry" Then
                ModifyDxMapPicBoxes("Ce")
            End If

            ButtonQ1.Enabled = False
            ButtonQ2.Enabled = False

            DispBearing()
            Me.Text = TitleBarCaption

            ' With no first name, the last name is used instead and cut to at most 35 characters.
            If FirstName = "" And LastName <> "" Then
                FirstName = LastName
                If FirstName.Length > 35 Then FirstName = FirstName.Substring(0, 35)
            End If

            ' A record is marked as entered and being added only if nothing has already set
            ' EnteredOrSelected.
            If EnteredOrSelected = "" Then
                EnteredOrSelected = "entered"
                AddingRecordYn = "Y"
            End If

        Catch ex As Exception
            ' The method tag in the text identifies where the failure happened before the common
            ' abort routine runs.
            Dim ExceptionMessage As String = ex.Message.ToString
            MessageBoxText = "FormMm  ..  Tb-Call-Lost-Focus" & vbCrLf & vbCrLf &
            ExceptionMessage
            CommonErrorAbortRoutine()
        End Try

    End Sub

    Private Sub TbFreq_LostFocus(ByVal sender As System.Object,
                              ByVal e As System.EventArgs) Handles TbFreq.LostFocus
        ' The trimmed text is written back in both branches below.
        Dim TmpFreq As String = TbFreq.Text.Trim
        ' With no call entered yet, the typed value becomes the session default. With a call, it
        ' changes only this QSO's frequency and leaves DefFreq unchanged.
        If TbCall.Text.Trim = "" Then '' we are at the first call-entered in 'MainForm'
        Else
            TempQsoFreq = TmpFreq
            TbFreq.Text = TmpFreq
            Exit Sub
        End If
        DefFreq = TmpFreq
        TbFreq.Text = DefFreq
    End Sub

    Private Sub TbLocDate_GotFocus(ByVal sender As System.Object,
                              ByVal e As System.EventArgs) Handles TbLocDate.GotFocus
        Dim CheckDate As String

        Dim HintMonthDay As String = ""
        Dim HintCrntYear As String = ""
        ' HintForEnteringTheDate supplies both hint strings, which are shown in the window title
        ' while the date box has focus.
        HintForEnteringTheDate(HintMonthDay, HintCrntYear)
        CheckDate = "     Local date  ..  (" & HintMonthDay & ")              for  (January 2, 2003)  ..  enter  " & HintCrntYear
        Me.Text = CheckDate

        ' The date shown on entry is recorded, trimmed, in PrevDisplayedLocDate.
        PrevDisplayedLocDate = TbLocDate.Text.Trim
    End Sub

End Class
