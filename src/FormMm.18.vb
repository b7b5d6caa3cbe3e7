Option Compare Text

Partial Public Class FormMm
    Inherits System.Windows.Forms.Form

    Private Sub ListView1_Click(sender As Object, e As EventArgs) Handles ListView1.Click

        Try

            ' While the quit button reads "cancel" in entry mode, a click only clears the
            ' selection so the current search can be dropped. String.IndexOf is case-sensitive and
            ' is not affected by Option Compare Text.
            If ButtonQuit.Text.IndexOf("cancel") >= 0 And TbCall.Enabled = True Then
                ' This is to allow a click on this listview which currently displays the list normally - to allow clearing current search
                ListView1.SelectedItems.Clear()
                Exit Try
            End If

            ' The timer is off for the whole load. It is switched back on only after the record is
            ' fully displayed.
            TimerOneSec.Enabled = False

            ' In entry mode (call box enabled) the values already gathered for the details form
            ' must survive. Otherwise the previous contact's variables and boxes are cleared
            ' before loading.
            If TbCall.Enabled = True Then
                ' do not do the next two routines. They would clear the work done to select this qso into the big (details) form
            Else
                ClearQsoRelatedVars()
                ClearQsoRelatedFormBoxes()
            End If

            Dim DecimalPointIndex As Integer
            ' If no item is selected, SelectedItems(0) throws and the catch block aborts through
            ' CommonErrorAbortRoutine.
            Dim LogKey As String = ListView1.SelectedItems(0).Text

            IndexOfSelectedRow = ListView1.SelectedItems(0).Index

            If IndexOfSelectedRow < 0 Then Throw New Exception

            ' Single quotes are doubled so a key containing an apostrophe stays inside the SQL
            ' string literal.
            SqlString = "SELECT * FROM HamLogTable WHERE LogRecKeyYmdHmNnnn = '" & LogKey.Replace("'", "''") & "' "

            ' This opens the shared DbConnection and DbDataReader. Every path that leaves after
            ' this call has to close the reader before closing and disposing the connection, as
            ' here and after the loop.
            CreateConnectionToDb(FullNameOfCurrentLogOpen, SqlString, "read", "N")
            ' No matching record: release the connection, then reset the form through the quit
            ' handler instead of showing a half-loaded contact.
            If FoundDbRecords = False Then
                If DbDataReader.IsClosed = False Then DbDataReader.Close()
                DbConnection.Close()
                DbConnection.Dispose()
                ButtonQuit_Click(Nothing, Nothing)
                Exit Try
            End If

            Dim RecNumInDb As Integer = 0
            Dim CallingPortableStation As String
            Dim Ch1 As String
            Dim Ch2 As String

            While DbDataReader.Read

                RecNumInDb += 1
                If RecNumInDb > 1 Then Throw New Exception("")  ' must be one and one-only qso found ..  in database

                LogRecKeyYmdHmNnnn = DbDataReader("LogRecKeyYmdHmNnnn").ToString.Trim
                ' Under Option Compare Text this is a case-insensitive compare of trimmed strings.
                ' A stored key that differs from the clicked text only by case still passes.
                If LogRecKeyYmdHmNnnn <> LogKey Then Throw New Exception("")

                UtcQsoDateYmd = DbDataReader("UtcQsoDateYmd").ToString.Trim
                UtcQsoTimeHm = DbDataReader("UtcQsoTimeHm").ToString.Trim
                LocalQsoDateYmd = DbDataReader("LocalQsoDateYmd").ToString.Trim
                LocalQsoTimeHm = DbDataReader("LocalQsoTimeHm").ToString.Trim
                CallEntered = DbDataReader("HisCall").ToString.Trim
                VanityCallYn = DbDataReader("VanityCallYn").ToString.Trim
                DxPedYn = DbDataReader("DxPedYn").ToString.Trim
                SpecEventStYn = DbDataReader("SpecEventStYn").ToString.Trim

                OperatingPortable = False
                ' DecimalPointIndex is reused as a general index throughout. Any slash in the call
                ' marks the station as portable.
                DecimalPointIndex = CallEntered.IndexOf("/")
                If DecimalPointIndex >= 0 Then
                    OperatingPortable = True
                End If

                LastName = DbDataReader("LastName").ToString.Trim
                FirstName = DbDataReader("FirstName").ToString.Trim
                Age = DbDataReader("Age").ToString.Trim
                DateLicensed = DbDataReader("DateLicensed").ToString.Trim
                DateLicExpires = DbDataReader("DateLicExpires").ToString.Trim
                StreetHomeLoc = DbDataReader("StreetHomeLoc").ToString.Trim
                CityHomeLoc = DbDataReader("CityHomeLoc").ToString.Trim
                StateCodeHomeLoc = DbDataReader("StateCodeHomeLoc").ToString.Trim
                StateNameHomeLoc = ""
                If StateCodeHomeLoc <> "" Then
                    ' Array.IndexOf uses exact, case-sensitive matching, unlike the = compares in
                    ' this file. An unknown code leaves the state name empty.
                    DecimalPointIndex = Array.IndexOf(Arr_Svst_StateCode, StateCodeHomeLoc)
                    If DecimalPointIndex >= 0 Then
                        StateNameHomeLoc = Arr_Svst_StateName(DecimalPointIndex)
                    End If
                End If
                ZipHomeLoc = DbDataReader("ZipHomeLoc").ToString.Trim
                CountyHomeLoc = DbDataReader("CountyHomeLoc").ToString.Trim
                CountryHomeLoc = DbDataReader("CountryHomeLoc").ToString.Trim
                Ch1 = CountryHomeLoc
                ' DxccPrefixHomeLoc is assigned only when the country is found in
                ' Arr_Svct_Country; it is not reset here otherwise.
                If Ch1 <> "" Then
                    IndexOfRowXinArrayX(Arr_Svct_Country, Ch1, DecimalPointIndex)
                    If DecimalPointIndex >= 0 Then
                        DxccPrefixHomeLoc = Arr_Svct_DxccPrefix(DecimalPointIndex).Trim
                    End If
                End If
                PhoneHomeLoc = DbDataReader("PhoneHomeLoc").ToString.Trim
                EmailHomeLoc = DbDataReader("EmailHomeLoc").ToString.Trim
                WebSite = DbDataReader("Website").ToString.Trim

                CityXmtrLoc = DbDataReader("CityXmtrLoc").ToString.Trim
                StateCodeXmtrLoc = DbDataReader("StateCodeXmtrLoc").ToString.Trim
                StateNameXmtrLoc = ""
                If StateCodeXmtrLoc <> "" Then
                    DecimalPointIndex = Array.IndexOf(Arr_Svst_StateCode, StateCodeXmtrLoc)
                    If DecimalPointIndex >= 0 Then
                        StateNameXmtrLoc = Arr_Svst_StateName(DecimalPointIndex)
                    End If
                End If
                CountyXmtrLoc = DbDataReader("CountyXmtrLoc").ToString.Trim
                ArrlSectCodeXmtrLoc = DbDataReader("ArrlSectCodeXmtrLoc").ToString.Trim
                ArrlSectNameXmtrLoc = ""
                If ArrlSectCodeXmtrLoc <> "" Then
                    DecimalPointIndex = Array.IndexOf(Arr_Ast_ArrlSectionCode, ArrlSectCodeXmtrLoc)
                    If DecimalPointIndex >= 0 Then
                        ArrlSectNameXmtrLoc = Arr_Ast_ArrlSectionName(DecimalPointIndex)
                    End If
                End If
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
                ValidateLatLong("Lat", LatitudeXmtrLoc)

                LongitudeXmtrLoc = DbDataReader("LongitudeXmtrLoc").ToString.Trim
                ValidateLatLong("Long", LongitudeXmtrLoc)

                IotaCodeXmtrLoc = DbDataReader("IotaCodeXmtrLoc").ToString.Trim
                IotaNameXmtrLoc = ""
                If IotaCodeXmtrLoc <> "" Then
                    DecimalPointIndex = Array.IndexOf(Arr_It_IotaCode, IotaCodeXmtrLoc)
                    If DecimalPointIndex >= 0 Then
                        IotaNameXmtrLoc = Arr_It_IotaIslandName(DecimalPointIndex)
                    End If
                End If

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

                '++++++++

                QrpYn = DbDataReader("QrpYn").ToString.Trim
                YlYn = DbDataReader("YlYn").ToString.Trim
                MobileYn = DbDataReader("mobileYn").ToString.Trim
                EchoLinkYn = DbDataReader("EchoLinkYn").ToString.Trim
                IrlpYn = DbDataReader("IrlpYn").ToString.Trim
                SatelliteYn = DbDataReader("SatelliteYn").ToString.Trim
                ' A stored "N" (any case, under Option Compare Text) is held as blank.
                If SatelliteYn = "N" Then SatelliteYn = ""
                SatelliteName = DbDataReader("SatelliteName").ToString.Trim
                HowContact = DbDataReader("HowContact").ToString.Trim

                TempQsoBand = DbDataReader("QsoBand").ToString.Trim
                IndexOfRowXinArrayX(ArrBands, TempQsoBand, DecimalPointIndex)
                ' A band not in ArrBands falls back to index 18, so TempQsoBandIndex is always a
                ' usable index.
                If DecimalPointIndex < 0 Then DecimalPointIndex = 18
                TempQsoBandIndex = DecimalPointIndex

                TempQsoFreq = DbDataReader("QsoFreq").ToString.Trim

                TempQsoMode = DbDataReader("QsoMode").ToString.Trim
                ' Stored "phone-ssb" is searched as "phone" in ArrModes. An unmatched mode falls
                ' back to index 28.
                If TempQsoMode = "phone-ssb" Then TempQsoMode = "phone"
                IndexOfRowXinArrayX(ArrModes, TempQsoMode, DecimalPointIndex)
                If DecimalPointIndex < 0 Then DecimalPointIndex = 28
                TempQsoModeIndex = DecimalPointIndex

                ReptHis2me = DbDataReader("ReptHis2me").ToString.Trim
                ReptMe2him = DbDataReader("ReptMe2him").ToString.Trim

                QslSentYn = DbDataReader("QslSentYn").ToString.Trim
                DateQslSentYmd = DbDataReader("DateQslSentYmd").ToString.Trim
                QslRcvdYn = DbDataReader("QslRcvdYn").ToString.Trim
                QsoConfRequestedYn = DbDataReader("QsoConfRequestedYn").ToString.Trim
                QslViaBurYn = DbDataReader("QslViaBurYn").ToString.Trim
                QslViaDirYn = DbDataReader("QslViaDirYn").ToString.Trim
                QslViaLotwYn = DbDataReader("QslViaLotwYn").ToString.Trim
                QslViaEqslYn = DbDataReader("QslViaEqslYn").ToString.Trim
                QsoConfirmedYn = DbDataReader("QsoConfirmedYn").ToString.Trim

                MyLocation = DbDataReader("MyLocation").ToString.Trim
                MyLatitude = DbDataReader("MyLatitude").ToString.Trim
                ValidateLatLong("Lat", MyLatitude)
                MyLongitude = DbDataReader("MyLongitude").ToString.Trim
                ValidateLatLong("Long", MyLongitude)
                MyTimeDiffMeToUtc = DbDataReader("MyTimeDiffMeToUtc").ToString.Trim

                MyRig = DbDataReader("MyRig").ToString.Trim
                MyXmtrPower = DbDataReader("MyXmtrPower").ToString.Trim
                MyXmtrQrpYn = DbDataReader("MyXmtrQrpYn").ToString.Trim
                MyAntenna = DbDataReader("MyAntenna").ToString.Trim

                LogNameShortForm = DbDataReader("LogNameShortForm").ToString.Trim

                ContestField = DbDataReader("ContestField").ToString.Trim
                FdHisClass = DbDataReader("FdHisClass").ToString.Trim
                FdHisSect = DbDataReader("FdHisSect").ToString.Trim
                FdMyClass = DbDataReader("FdMyClass").ToString.Trim
                FdMySect = DbDataReader("FdMySect").ToString.Trim
                FdMyReptToHim = DbDataReader("FdMyReptToHim").ToString.Trim
                FdGotaOp = DbDataReader("FdGotaOp").ToString.Trim
                FdSat = DbDataReader("FdSat").ToString.Trim
                FdNatPow = DbDataReader("FdNatPow").ToString.Trim

                FdBand = DbDataReader("FdBand").ToString.Trim
                FdFreq = DbDataReader("FdFreq").ToString.Trim
                FdMode = DbDataReader("FdMode").ToString.Trim

                Notes = DbDataReader("Notes").ToString.Trim

                ' TbCall now holds the call and is disabled. The disabled box is what this click
                ' handler and ListView2_Click test for entry mode, and the non-empty text makes
                ' the panel-switch handlers ignore clicks while a record is shown.
                ButtonQ1.Enabled = False
                TbCall.Text = CallEntered
                TbCall.Enabled = False
                TbUtcDate.Text = FormatDateForUser(UtcQsoDateYmd)
                TbUtcTime.Text = UtcQsoTimeHm
                TbLocDate.Text = FormatDateForUser(LocalQsoDateYmd)
                TbLocTime.Text = LocalQsoTimeHm
                TbNotes.Text = Notes
                TbTheirReptToMe.Text = ReptHis2me
                TbMyReptToThem.Text = ReptMe2him

                EnableDisableCommandButtons(False, True, True, True, False, False, False, False, "A")
                ShutDownButton()
                LabBearX.Enabled = False

                CallingPortableStation = CallEntered

                ' The block runs once and exists so Exit Do can skip the station lookups;
                ' DispNameAddrInContactBox still runs afterwards. For a portable call the longer
                ' side of the slash is looked up: "W1ABC/P" gives "W1ABC", "VE3/W1ABC" gives
                ' "W1ABC". Equal sides, a slash first or last, or a result under 3 characters
                ' leave the call empty and skip all lookups.
                Do
                    If OperatingPortable = True Then

                        CallingPortableStation = ""

                        DecimalPointIndex = CallEntered.IndexOf("/")
                        If DecimalPointIndex < 1 Then Exit Do
                        If DecimalPointIndex > CallEntered.Length - 2 Then Exit Do

                        Ch1 = CallEntered.Substring(0, DecimalPointIndex)
                        Ch2 = CallEntered.Substring(DecimalPointIndex + 1)
                        If Ch1.Length = Ch2.Length Then Exit Do

                        If Ch1.Length > Ch2.Length Then CallingPortableStation = Ch1
                        If Ch1.Length < Ch2.Length Then CallingPortableStation = Ch2
                        If CallingPortableStation.Length < 3 Then Exit Do

                    End If

                    If PathToBmaDb <> "" Then
                        GetHamsRecFromBmaCbDb(CallingPortableStation)
                    End If

                    If PathToQrzDb <> "" Then
                        GetHamsRecFromQrzWebsite(CallingPortableStation)
                    End If

                    If PathToRacDb <> "" Then
                        GetHamsRecFromRacCbDb(CallingPortableStation)
                    End If
                Loop While False

                DispNameAddrInContactBox()

                ' Only the first row is read. The reader and connection are closed below, after
                ' the loop.
                Exit While
            End While

            If DbDataReader.IsClosed = False Then DbDataReader.Close()
            DbConnection.Close()
            DbConnection.Dispose()

            '+++++++++++++++++++++++++++++++++++++++

            Dim TitleStr As String = "     To change this record - make changes on this screen, and the (details) screen, then click the (replace) button. " &
                                                 "      To delete the record - click (delete)."
            Me.Text = TitleStr

            ' The bearing is drawn from the location values just loaded, so it must follow the
            ' read loop.
            DispBearing()

            ' .. now redisplay either band chart, or clear screen in appropriate image window
            If LogDefMmLeftBlowupImage = "StWrk" Or LogDefMmRightBlowupImage = "StWrk" Then
                If DxccPrefixXmtrLoc = "K" Or DxccPrefixXmtrLoc = "KL" Or DxccPrefixXmtrLoc = "KH6" Or DxccPrefixXmtrLoc = "VE" Then
                    If DxccPrefixHomeLoc = "VE" Then
                        ModifyVeMapPicBoxes("Ce")
                    Else
                        ModifyUsMapPicBoxes("Ce")
                    End If
                End If
            End If

            If LogDefMmLeftBlowupImage = "GrLine" Or LogDefMmRightBlowupImage = "GrLine" Then
                ModifyGLMapPicBoxes("Sel")
            End If

            If LogDefMmLeftBlowupImage = "DxCntry" Or LogDefMmRightBlowupImage = "DxCntry" Then
                ModifyDxMapPicBoxes("Ce")
            End If

            ButtonQ1.Enabled = False
            ButtonQ2.Enabled = False

            ButtonResetTime.Enabled = False

            ' An existing value is kept; "selected" is set only when nothing was set before.
            If EnteredOrSelected = "" Then EnteredOrSelected = "selected"

            TimerOneSec.Enabled = True

            ' Marks the loaded record as one being changed rather than added.
            FormDetAddOrChg = "Change"

            TbNotes.Select()

            Exit Try


        Catch ex As Exception
            Dim TextX As String
            TextX = ex.Message.ToString
            MessageBoxText = "FormMm  ..  ListView1-Click" & vbCrLf & vbCrLf _
                             & TextX
            CommonErrorAbortRoutine()
        End Try

    End Sub

    ''' <summary>
    ''' Mirrors the cancel-mode check in ListView1_Click. Outside that mode a click here does
    ''' nothing.
    ''' </summary>
    Private Sub ListView2_Click(sender As Object, e As EventArgs) Handles ListView2.Click
        If ButtonQuit.Text.IndexOf("cancel") >= 0 And TbCall.Enabled = True Then
            ' This is to allow a click on this listview which currently displays the list normally - to allow clearing current search
            ListView2.SelectedItems.Clear()
        End If
    End Sub

    Private Sub ListViewLeftDxSpots_ColumnClick(sender As Object, e As ColumnClickEventArgs) Handles ListViewLeftDxSpots.ColumnClick
        ' allow user to click one of the fields above the listview viewiwng screen .. to sort data in that column in either descending or ascending order

        Try

            ' With fewer than two rows there is nothing to sort, and LastColSorted is left as it
            ' was.
            If ListViewLeftDxSpots.Items.Count < 2 Then
                Exit Sub
            End If

            Dim ColumnClickedOnThisCall As Integer = e.Column
            Dim SortOrderD As SortOrder = SortOrder.Descending

            ' A first click on a column sorts ascending. A second click on the same column sorts
            ' descending and resets LastColSorted to -1, so a third click sorts ascending again.
            If ColumnClickedOnThisCall = LastColSorted Then
                SortOrderD = SortOrder.Descending
                LastColSorted = -1
            Else
                SortOrderD = SortOrder.Ascending
                LastColSorted = ColumnClickedOnThisCall
            End If

            ' Assigning ListViewItemSorter makes the ListView sort its items at once.
            Me.ListViewLeftDxSpots.ListViewItemSorter = New MyOwnListViewColSort(ColumnClickedOnThisCall, "String", SortOrderD)

        Catch ex As Exception
            Dim TextX As String
            TextX = ex.Message.ToString
            MessageBoxText = "FormMm  ..  ListView-Left-Dx-Spots-Column-Click" & vbCrLf & vbCrLf _
                             & TextX
            CommonErrorAbortRoutine()
        End Try

    End Sub

    ''' <summary>
    ''' The spot list never keeps a selection, so no row stays highlighted.
    ''' </summary>
    Private Sub ListViewLeftDxSpots_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListViewLeftDxSpots.SelectedIndexChanged
        ' clear any highlight

        ListViewLeftDxSpots.SelectedItems.Clear()
    End Sub

    Private Sub ListViewRightDxSpots_ColumnClick(sender As Object, e As ColumnClickEventArgs) Handles ListViewRightDxSpots.ColumnClick

        Try

            If ListViewRightDxSpots.Items.Count < 2 Then
                Exit Sub
            End If

            Dim ColumnClickedOnThisCall As Integer = e.Column
            Dim SortOrderD As SortOrder = SortOrder.Descending

            ' Same ascending/descending toggle as the left spot list, using its own
            ' last-sorted column.
            Static LastColSortedRight As Integer = -1
            If ColumnClickedOnThisCall = LastColSortedRight Then
                SortOrderD = SortOrder.Descending
                LastColSortedRight = -1
            Else
                SortOrderD = SortOrder.Ascending
                LastColSortedRight = ColumnClickedOnThisCall
            End If

            Me.ListViewRightDxSpots.ListViewItemSorter = New MyOwnListViewColSort(ColumnClickedOnThisCall, "String", SortOrderD)

        Catch ex As Exception
            Dim TextX As String
            TextX = ex.Message.ToString
            MessageBoxText = "FormMm  ..  ListView-Right-Dx-Spots-Column-Click" & vbCrLf & vbCrLf _
                             & TextX
            CommonErrorAbortRoutine()
        End Try

    End Sub

    ''' <summary>
    ''' Panels switch only while no call is entered. Ctrl held targets the right panel, otherwise
    ''' the left, and nothing happens if that side already shows the band chart.
    ''' </summary>
    Private Sub PicBoxBandChart_Click(sender As Object, e As EventArgs) Handles PicBoxBandChart.Click

        '     D O    T H I S    I N    F O R M - M M    C A L L

        ' allow user to click band chart pic box image - left or right side of screen

        If TbCall.Text <> "" Then Exit Sub

        ' The chart is drawn for the default band.
        BandChart2Disp = DefBand

        If My.Computer.Keyboard.CtrlKeyDown = True Then
            If LogDefMmRightBlowupImage = "Band" Then Exit Sub
            ' clear form of any displayed data (from listview clicks) and shut down picboxes - left and right - in this sub
            ListViewRightDxSpots.Visible = False ' so the 'selected-line' color change control by listview will be off
            ListViewRightDxSpots.Enabled = False
            PicBoxRightBlowUpInside.Visible = False
            DispBandChart("R")
        Else
            If LogDefMmLeftBlowupImage = "Band" Then Exit Sub
            ' clear form of any displayed data (from listview clicks) and shut down picboxes - left and right - in this sub
            ListViewLeftDxSpots.Visible = False ' so the 'selected-line' color change control by listview will be off
            ListViewLeftDxSpots.Enabled = False
            PicBoxLeftBlowUpInside.Visible = False
            DispBandChart("L")
        End If

        Exit Sub

    End Sub

    ''' <summary>
    ''' Same call-box and Ctrl rules as the band chart. "Clear" shows the help message panel on the
    ''' chosen side.
    ''' </summary>
    Private Sub PicBoxClear_Click(sender As Object, e As EventArgs) Handles PicBoxClear.Click

        '     D O    T H I S    I N    F O R M - M M    C A L L

        ' allow user to clear box under band chart report box - left or right side of screen

        If TbCall.Text <> "" Then Exit Sub

        If My.Computer.Keyboard.CtrlKeyDown = True Then
            If LogDefMmRightBlowupImage = "Clear" Then Exit Sub
            ' clear form of any displayed data (from listview clicks) and shut down picboxes - left and right - in this sub
            ListViewRightDxSpots.Visible = False ' so the 'selected-line' color change control by listview will be off
            ListViewRightDxSpots.Enabled = False
            PicBoxRightBlowUpInside.Visible = False
            DispPicBoxHelpMes("R")
        Else
            If LogDefMmLeftBlowupImage = "Clear" Then Exit Sub
            ' clear form of any displayed data (from listview clicks) and shut down picboxes - left and right - in this sub
            ListViewLeftDxSpots.Visible = False ' so the 'selected-line' color change control by listview will be off
            ListViewLeftDxSpots.Enabled = False
            PicBoxLeftBlowUpInside.Visible = False
            DispPicBoxHelpMes("L")
        End If

        Exit Sub
    End Sub

    ''' <summary>
    ''' Unlike the other panel handlers, the spot ListView is not hidden here, because the spots are
    ''' shown in it.
    ''' </summary>
    Private Sub PicBoxDxSpots_Click(sender As Object, e As EventArgs) Handles PicBoxDxSpots.Click

        '     D O    T H I S    I N    F O R M - M M    C A L L

        ' allow user to click dx spots report box - left or right side of screen

        If TbCall.Text <> "" Then Exit Sub

        If My.Computer.Keyboard.CtrlKeyDown = True Then
            If LogDefMmRightBlowupImage = "Spots" Then Exit Sub

            PicBoxRightBlowUpInside.Visible = False

            DispDxSpots("R")

        Else
            If LogDefMmLeftBlowupImage = "Spots" Then Exit Sub

            PicBoxLeftBlowUpInside.Visible = False

            DispDxSpots("L")

        End If

        Exit Sub

    End Sub

    ''' <summary>
    ''' Same call-box and Ctrl rules. The grey-line map goes to the chosen side unless that side
    ''' already shows it.
    ''' </summary>
    Private Sub PicBoxGrLnMap_Click(sender As Object, e As EventArgs) Handles PicBoxGrLnMap.Click

        '     D O    T H I S    I N    F O R M - M M    C A L L

        ' allow user to click on grey-line border image

        If TbCall.Text <> "" Then Exit Sub

        If My.Computer.Keyboard.CtrlKeyDown = True Then
            If LogDefMmRightBlowupImage = "GrLine" Then Exit Sub
            ' clear form of any displayed data (from listview clicks) and shut down picboxes - left and right - in this sub
            ListViewRightDxSpots.Visible = False ' so the 'selected-line' color change control by listview will be off
            ListViewRightDxSpots.Enabled = False
            PicBoxRightBlowUpInside.Visible = False
            DispGreyLineMapOnForm("R")
        Else
            If LogDefMmLeftBlowupImage = "GrLine" Then Exit Sub
            ' clear form of any displayed data (from listview clicks) and shut down picboxes - left and right - in this sub
            ListViewLeftDxSpots.Visible = False ' so the 'selected-line' color change control by listview will be off
            ListViewLeftDxSpots.Enabled = False
            PicBoxLeftBlowUpInside.Visible = False
            DispGreyLineMapOnForm("L")

        End If

        Exit Sub

    End Sub

    ''' <summary>
    ''' Acts only when the left panel shows "Books". OpenWebAddress opens the address with the
    ''' system's default handler.
    ''' </summary>
    Private Sub PicBoxLeftBlowUpInside_Click(sender As Object, e As EventArgs) Handles PicBoxLeftBlowUpInside.Click

        Try

            If LogDefMmLeftBlowupImage <> "Books" Then Exit Try

            Dim XX As String = "http://www.amazon.com/dp/1732164029"
            OpenWebAddress(XX)

            Exit Try

        Catch ex As Exception
            Dim TextX As String
            TextX = ex.Message.ToString
            MessageBoxText = "FormDet  ..  Pic-Box-Left-BlowUp-Inside Clicked" & vbCrLf & vbCrLf _
                             & TextX
            CommonErrorAbortRoutine()
        End Try

    End Sub

    ''' <summary>
    ''' Same call-box and Ctrl rules. The DX country map goes to the chosen side unless it is
    ''' already there.
    ''' </summary>
    Private Sub PicBoxMap_Click(sender As Object, e As EventArgs) Handles PicBoxMap.Click

        '     D O    T H I S    I N    F O R M - M M    C A L L

        ' allow user to click dx country map box - left or right side of screen

        If TbCall.Text <> "" Then Exit Sub

        If My.Computer.Keyboard.CtrlKeyDown = True Then
            If LogDefMmRightBlowupImage = "DxCntry" Then Exit Sub
            ' clear form of any displayed data (from listview clicks) and shut down picboxes - left and right - in this sub
            ListViewRightDxSpots.Visible = False ' so the 'selected-line' color change control by listview will be off
            ListViewRightDxSpots.Enabled = False
            PicBoxRightBlowUpInside.Visible = False
            DispDxCountryMapOnForm("R")
        Else
            If LogDefMmLeftBlowupImage = "DxCntry" Then Exit Sub
            ' clear form of any displayed data (from listview clicks) and shut down picboxes - left and right - in this sub
            ListViewLeftDxSpots.Visible = False ' so the 'selected-line' color change control by listview will be off
            ListViewLeftDxSpots.Enabled = False
            PicBoxLeftBlowUpInside.Visible = False
            DispDxCountryMapOnForm("L")

        End If

        Exit Sub

    End Sub

    '
    ' ##############################################################################################
    '
    Private Sub ListView1_ColumnClick(sender As Object, e As ColumnClickEventArgs) Handles ListView1.ColumnClick
        Try
            ' Called with e Nothing after the list is filled: sort on the first column.
            Dim Col As Integer = 0
            If e IsNot Nothing Then Col = e.Column
            If ListView1.Items.Count < 2 Then Exit Sub
            ' A second click on the same column sorts descending, a third ascending again.
            Dim NextSort As SortOrder
            If Col = ListViewColToSort Then
                NextSort = SortOrder.Descending
                ListViewColToSort = -1
            Else
                NextSort = SortOrder.Ascending
                ListViewColToSort = Col
            End If
            ListView1.ListViewItemSorter = New MyOwnListViewColSort(Col, "string", NextSort)
        Catch ex As Exception
            Dim ExMsg As String = ex.Message.ToString
            MessageBoxText = "FormMm  ..  ListView1-Column-Click" & vbCrLf & vbCrLf & ExMsg
            CommonErrorAbortRoutine()
        End Try
    End Sub
End Class
