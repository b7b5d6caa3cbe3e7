' Checks and tidies the contact detail text boxes when one loses focus, copying each accepted
' value into its matching Temp field and writing the cleaned text back into the box. One handler
' serves every box, and the branch is chosen by the HadFocus string rather than by sender, so
' HadFocus must name the box being left. Free-text fields are only trimmed, and some are also
' upper-cased. Numeric fields are range-checked, dates are stored in Ymd form, and a latitude or
' longitude change recomputes the Temp bearing and distance. Most branches end by moving focus to
' TbTop, and every exit that does not throw resets the window title.
Option Compare Text

Partial Public Class FormDet
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rejected input is not reported to the user: both the Temp field and the box are set to an
    ''' empty string, so the entry simply disappears.
    ''' </summary>
    Private Sub Tb1010_LostFocus(sender As Object, e As EventArgs) Handles TbFirstName.LostFocus, TbLastName.LostFocus, TbXmtrCity.LostFocus, TbXmtrCounty.LostFocus,
            TbLat.LostFocus, TbLong.LostFocus, TbItuZone.LostFocus, TbCqZone.LostFocus, TbGrid.LostFocus, TbCapital.LostFocus, TbSota.LostFocus, TbSatName.LostFocus, TbQslMngr.LostFocus, TbDateQslSent.LostFocus,
            TbPrevCall.LostFocus, TbTrustee.LostFocus, Tb1010.LostFocus, TbFist.LostFocus, TbDtLic.LostFocus, TbDtExp.LostFocus, TbAge.LostFocus, TbPhone.LostFocus, TbEmail.LostFocus, TbWebsite.LostFocus,
            TbQcwa.LostFocus, TbMyRig.LostFocus, TbMyAntenna.LostFocus, TbMyLocation.LostFocus, TbMyXmtrPower.LostFocus, TbAddress.LostFocus, TbHomeCity.LostFocus, TbHomeCounty.LostFocus, TbZip.LostFocus,
            TbTop.LostFocus

        ' Any exception in the branches goes to the Catch at the end, including one from a CInt or
        ' CSng call outside the inner Try. The Catch shows a message and calls
        ' CommonErrorAbortRoutine.
        Try
            Dim K1 As Long = 0
            Dim K2 As Integer = 0
            Dim TempSingle As Single = 0

            ' While FormLoading is True, no field is checked or stored; the jump only resets the
            ' title.
            If FormLoading = True Then GoTo CloseItOut
            ' Option Compare Text makes this match "TbTop" in any letter case. When TbTop itself
            ' loses focus, including after the Select calls below have moved focus there, no work
            ' is done.
            If HadFocus = "Tbtop" Then GoTo CloseItOut
            Dim TempLat As Single
            Dim TempLong As Single
            Dim NumericEntry As String = ""

            ' Plain text fields follow one pattern: trim, store in the Temp field, show the
            ' trimmed text, then select TbTop.
            If HadFocus = "TbFirstName" Then
                Dim TempStringX As String = TbFirstName.Text.Trim()
                TempFirstName = TempStringX
                TbFirstName.Text = TempStringX
                TbTop.Select()

            ElseIf HadFocus = "TbLastName" Then
                Dim TempStringX As String = TbLastName.Text.Trim()
                TempLastName = TempStringX
                TbLastName.Text = TempStringX
                TbTop.Select()

            ElseIf HadFocus = "TbXmtrCity" Then
                Dim TempStringX As String = TbXmtrCity.Text.Trim()
                TempCityXmtrLoc = TempStringX
                TbXmtrCity.Text = TempStringX
                TbTop.Select()

            ElseIf HadFocus = "TbXmtrCounty" Then
                Dim TempStringX As String = TbXmtrCounty.Text.Trim()
                TempCountyXmtrLoc = TempStringX
                TbXmtrCounty.Text = TempStringX
                TbTop.Select()

            ElseIf HadFocus = "TbLat" Then
                Dim TempStringX As String = TbLat.Text.ToUpper.Trim()
                Dim Ok As String = "Y"
                ' An empty entry fails here, and StrIsNumber must also accept the text before it
                ' is parsed.
                If TempStringX = "" Then Ok = "N"
                ' change object name accordingly
                If Ok = "Y" Then If StrIsNumber(TempStringX, "Y", "Y") = False Then Ok = "N"
                If Ok = "Y" Then
                    Try
                        TempLat = CSng(TempStringX)
                    Catch ex As Exception
                        ' The value 999.999 is beyond both the latitude and longitude limits, so a
                        ' failed parse is always rejected by the range test that follows.
                        TempLat = 999.999F
                    End Try
                    ' For example, "89.99" is accepted, while "90" or "-90" is rejected because 90
                    ' > 89.996.
                    If Math.Abs(TempLat) > 89.996 Then Ok = "N"
                End If
                ' A rejected latitude clears the longitude as well, in both the Temp fields and
                ' the boxes, so a half-valid pair never remains.
                If Ok = "N" Then
                    TempLatitudeXmtrLoc = ""
                    TempLongitudeXmtrLoc = ""
                    TbLat.Text = ""
                    TbLong.Text = ""
                Else
                    ' The trimmed, upper-cased text is stored, not the parsed Single. For example,
                    ' " 45.50 " is stored as "45.50".
                    TempLatitudeXmtrLoc = TempStringX
                    TbLat.Text = TempStringX
                End If
                ' This is called whether the latitude was accepted or cleared. The result goes to the
                ' Temp copies, and the contact's own values stay until the post copies them back.
                Dim HoldBearing As String = BearingXmtrLoc, HoldDistance As String = DistanceXmtrLoc
                CalcBearingAndDist(TempLatitudeXmtrLoc, TempLongitudeXmtrLoc, TempBearingXmtrLoc, TempDistanceXmtrLoc)
                ' Restoring the held values leaves BearingXmtrLoc and DistanceXmtrLoc as they were
                ' before the call, whatever CalcBearingAndDist does to them; only the Temp bearing
                ' and distance take the new result.
                BearingXmtrLoc = HoldBearing : DistanceXmtrLoc = HoldDistance
                TbTop.Select()

            ElseIf HadFocus = "TbLong" Then
                Dim TempStringX As String = TbLong.Text.ToUpper.Trim()
                Dim Ok As String = "Y"
                If TempStringX = "" Then Ok = "N"
                ' change object name accordingly
                If Ok = "Y" Then If StrIsNumber(TempStringX, "Y", "Y") = False Then Ok = "N"
                If Ok = "Y" Then
                    Try
                        TempLong = CSng(TempStringX)
                    Catch ex As Exception
                        TempLong = 999.999F
                    End Try
                    ' For example, "179.99" is accepted, while "-180" is rejected because 180 >
                    ' 179.996. A rejected longitude also clears the latitude below.
                    If Math.Abs(TempLong) > 179.996 Then Ok = "N"
                End If
                If Ok = "N" Then
                    TempLatitudeXmtrLoc = ""
                    TempLongitudeXmtrLoc = ""
                    TbLat.Text = ""
                    TbLong.Text = ""
                Else
                    ' Only the longitude is updated here; the latitude already in
                    ' TempLatitudeXmtrLoc is kept and used for the bearing calculation.
                    TempLongitudeXmtrLoc = TempStringX
                    TbLong.Text = TempStringX
                End If
                ' As for the latitude, the bearing and distance follow the new pair.
                Dim HoldBearing As String = BearingXmtrLoc, HoldDistance As String = DistanceXmtrLoc
                CalcBearingAndDist(TempLatitudeXmtrLoc, TempLongitudeXmtrLoc, TempBearingXmtrLoc, TempDistanceXmtrLoc)
                BearingXmtrLoc = HoldBearing : DistanceXmtrLoc = HoldDistance
                TbTop.Select()

            ElseIf HadFocus = "TbItuZone" Then
                Dim TempStringX As String = TbItuZone.Text.ToUpper.Trim()
                Dim Ok As String = "Y"
                If TempStringX = "" Then Ok = "N"
                ' change object name accordingly
                If Ok = "Y" Then If StrIsNumber(TempStringX, "N", "N") = False Then Ok = "N"
                If Ok = "Y" Then
                    ' If StrIsNumber accepts digits beyond the Integer range, CInt throws and the
                    ' outer Catch handles it. The same applies to the other numeric fields.
                    K2 = CInt(TempStringX)
                    ' ITU zones run from 1 to 90, so "0" or "91" is cleared.
                    If K2 < 1 Or K2 > 90 Then Ok = "N"
                End If
                If Ok = "N" Then
                    TempItuZoneXmtrLoc = ""
                    TbItuZone.Text = ""
                Else
                    TempItuZoneXmtrLoc = TempStringX
                    TbItuZone.Text = TempStringX
                End If
                TbTop.Select()

            ElseIf HadFocus = "TbCqZone" Then
                Dim TempStringX As String = TbCqZone.Text.ToUpper.Trim()
                Dim Ok As String = "Y"
                If TempStringX = "" Then Ok = "N"
                ' change object name accordingly
                If Ok = "Y" Then If StrIsNumber(TempStringX, "N", "N") = False Then Ok = "N"
                If Ok = "Y" Then
                    K2 = CInt(TempStringX)
                    ' CQ zones run from 1 to 40. For example, "41" clears both the field and the
                    ' box.
                    If K2 < 1 Or K2 > 40 Then Ok = "N"
                End If
                If Ok = "N" Then
                    TempCqWazZoneXmtrLoc = ""
                    TbCqZone.Text = ""
                Else
                    TempCqWazZoneXmtrLoc = TempStringX
                    TbCqZone.Text = TempStringX
                End If
                TbTop.Select()

            ElseIf HadFocus = "TbGrid" Then
                ' The grid is upper-cased before ValidGrid checks it, so the stored value is upper
                ' case whatever the user typed.
                Dim TempStringX As String = TbGrid.Text.ToUpper.Trim()
                Dim Ok As String = "Y"
                If TempStringX = "" Then Ok = "N"
                ' change object name accordingly
                If Ok = "Y" Then If ValidGrid(TempStringX) = False Then Ok = "N"
                If Ok = "N" Then
                    TempGridXmtrLoc = ""
                    TbGrid.Text = ""
                Else
                    TempGridXmtrLoc = TempStringX
                    TbGrid.Text = TempStringX
                End If
                TbTop.Select()

            ElseIf HadFocus = "TbCapital" Then
                Dim TempStringX As String = TbCapital.Text.Trim()
                TempCapitalXmtrLoc = TempStringX
                TbCapital.Text = TempStringX
                TbTop.Select()

            ElseIf HadFocus = "TbSota" Then
                Dim TempStringX As String = TbSota.Text.ToUpper.Trim()
                TempSotaCodeXmtrLoc = TempStringX
                TbSota.Text = TempStringX
                TbTop.Select()

            ElseIf HadFocus = "TbSatName" Then
                Dim TempStringX As String = TbSatName.Text.Trim()
                TempSatelliteName = TempStringX
                TbSatName.Text = TempStringX
                TbTop.Select()

            ElseIf HadFocus = "TbQslMngr" Then
                Dim TempStringX As String = TbQslMngr.Text.ToUpper.Trim()
                TempQslManager = TempStringX
                TbQslMngr.Text = TempStringX
                TbTop.Select()

            ElseIf HadFocus = "TbDateQslSent" Then
                Dim TempStringX As String = TbDateQslSent.Text.ToUpper.Trim()
                Dim DateEntry As String = TempStringX
                ' A "0" is treated like an empty box and clears the stored date.
                If DateEntry = "" Or DateEntry = "0" Then
                    TempDateQslSentYmd = ""
                    TbDateQslSent.Text = ""
                Else
                    Dim DateFormat As String = LogDefDateFmt
                    ' Slashes are added according to LogDefDateFmt, and ValidDate then checks the
                    ' entry against that same format.
                    AddSlashesToEnteredDate(DateEntry, DateFormat)
                    Dim Ok As Boolean = ValidDate(DateEntry, DateFormat)
                    If Not Ok Then
                        TempDateQslSentYmd = ""
                        TbDateQslSent.Text = ""
                    Else
                        ' TempDateQslSentYmd holds the Ymd form, while the box keeps showing the
                        ' date in the entry format with slashes.
                        Dim YmdDate As String = FormatDateToYmd(DateEntry)
                        TempDateQslSentYmd = YmdDate
                        TbDateQslSent.Text = DateEntry
                        ' Only a valid date moves focus to TbTop; an empty or rejected date clears
                        ' the field without selecting TbTop.
                        TbTop.Select()
                    End If
                End If

            ElseIf HadFocus = "TbPrevCall" Then
                Dim TempStringX As String = TbPrevCall.Text.ToUpper.Trim()
                TempPrevCall = TempStringX
                TbPrevCall.Text = TempStringX
                TbTop.Select()

            ElseIf HadFocus = "TbTrustee" Then
                Dim TempStringX As String = TbTrustee.Text.ToUpper.Trim()
                TempClubTrustee = TempStringX
                TbTrustee.Text = TempStringX
                TbTop.Select()

            ElseIf HadFocus = "Tb1010" Then
                Dim TempStringX As String = Tb1010.Text.ToUpper.Trim()
                Dim Ok As String = "Y"
                If TempStringX = "" Then Ok = "N"
                ' change object name accordingly
                If Ok = "Y" Then If StrIsNumber(TempStringX, "N", "N") = False Then Ok = "N"
                If Ok = "Y" Then
                    K2 = CInt(TempStringX)
                    ' The number must lie in 1 to 999999, so "0" or "1000000" is cleared.
                    If K2 < 1 Or K2 > 999999 Then Ok = "N"
                End If
                If Ok = "N" Then
                    TempTenTenNumber = ""
                    Tb1010.Text = ""
                Else
                    TempTenTenNumber = TempStringX
                    Tb1010.Text = TempStringX
                End If
                TbTop.Select()

            ElseIf HadFocus = "TbFist" Then
                Dim TempStringX As String = TbFist.Text.ToUpper.Trim()
                Dim Ok As String = "Y"
                If TempStringX = "" Then Ok = "N"
                ' change object name accordingly
                If Ok = "Y" Then If StrIsNumber(TempStringX, "N", "N") = False Then Ok = "N"
                If Ok = "Y" Then
                    K2 = CInt(TempStringX)
                    ' The range is the same as the 1010 number: 1 to 999999.
                    If K2 < 1 Or K2 > 999999 Then Ok = "N"
                End If
                If Ok = "N" Then
                    TempFistNumber = ""
                    TbFist.Text = ""
                Else
                    TempFistNumber = TempStringX
                    TbFist.Text = TempStringX
                End If
                TbTop.Select()

                ' Addl fields start here: TbDtLic, TbDtExp, TbAge, TbPhone, TbEmail, TbWebsite
                ' TbQcwa, TbMyRig, TbMyAntenna, TbMyLocation, TbMyXmtrPower, TbAddress, TbHomeCity, TbHomeCounty, TbZip

            ElseIf HadFocus = "TbDtLic" Then
                Dim TempStringX As String = TbDtLic.Text.ToUpper.Trim()
                Dim DateEntry As String = TempStringX
                ' The licensed date follows the QSL-sent date rules: blank or "0" clears it, and a
                ' valid entry is stored in Ymd form.
                If DateEntry = "" Or DateEntry = "0" Then
                    TempDateLicensed = ""
                    TbDtLic.Text = ""
                Else
                    Dim DateFormat As String = LogDefDateFmt
                    AddSlashesToEnteredDate(DateEntry, DateFormat)
                    Dim Ok As Boolean = ValidDate(DateEntry, DateFormat)
                    If Not Ok Then
                        TempDateLicensed = ""
                        TbDtLic.Text = ""
                    Else
                        Dim YmdDate As String = FormatDateToYmd(DateEntry)
                        TempDateLicensed = YmdDate
                        TbDtLic.Text = DateEntry
                        TbTop.Select()
                    End If
                End If

            ElseIf HadFocus = "TbDtExp" Then
                Dim TempStringX As String = TbDtExp.Text.ToUpper.Trim()
                Dim DateEntry As String = TempStringX
                ' The expiry date follows the same rules. It is checked alone, with no comparison
                ' against the licensed date.
                If DateEntry = "" Or DateEntry = "0" Then
                    TempDateLicExpires = ""
                    TbDtExp.Text = ""
                Else
                    Dim DateFormat As String = LogDefDateFmt
                    AddSlashesToEnteredDate(DateEntry, DateFormat)
                    Dim Ok As Boolean = ValidDate(DateEntry, DateFormat)
                    If Not Ok Then
                        TempDateLicExpires = ""
                        TbDtExp.Text = ""
                    Else
                        Dim YmdDate As String = FormatDateToYmd(DateEntry)
                        TempDateLicExpires = YmdDate
                        TbDtExp.Text = DateEntry
                        TbTop.Select()
                    End If
                End If

            ElseIf HadFocus = "TbAge" Then
                Dim TempStringX As String = TbAge.Text.ToUpper.Trim()
                Dim Ok As String = "Y"
                If TempStringX = "" Then Ok = "N"
                ' change object name accordingly
                If Ok = "Y" Then If StrIsNumber(TempStringX, "N", "N") = False Then Ok = "N"
                If Ok = "Y" Then
                    K2 = CInt(TempStringX)
                    ' Age must lie in 1 to 120. For example, "121" is cleared.
                    If K2 < 1 Or K2 > 120 Then Ok = "N"
                End If
                If Ok = "N" Then
                    TempAge = ""
                    TbAge.Text = ""
                Else
                    TempAge = TempStringX
                    TbAge.Text = TempStringX
                End If
                TbTop.Select()

            ElseIf HadFocus = "TbPhone" Then
                ' The phone number is only trimmed; its format is not checked and its letter case
                ' is kept.
                Dim TempStringX As String = TbPhone.Text.Trim()
                TempPhoneHomeLoc = TempStringX
                TbPhone.Text = TempStringX
                TbTop.Select()

            ElseIf HadFocus = "TbEmail" Then
                ' The email address is only trimmed, with no check of its format.
                Dim TempStringX As String = TbEmail.Text.Trim()
                TempEmailHomeLoc = TempStringX
                TbEmail.Text = TempStringX
                TbTop.Select()

            ElseIf HadFocus = "TbWebsite" Then
                Dim TempStringX As String = TbWebsite.Text.Trim()
                TempWebSite = TempStringX
                TbWebsite.Text = TempStringX
                TbTop.Select()

            ElseIf HadFocus = "TbQcwa" Then
                Dim TempStringX As String = TbQcwa.Text.ToUpper.Trim()
                Dim Ok As String = "Y"
                If TempStringX = "" Then Ok = "N"
                ' change object name accordingly
                If Ok = "Y" Then If StrIsNumber(TempStringX, "N", "N") = False Then Ok = "N"
                If Ok = "Y" Then
                    K2 = CInt(TempStringX)
                    ' The QCWA number uses the same 1 to 999999 range as the 1010 and Fist
                    ' numbers.
                    If K2 < 1 Or K2 > 999999 Then Ok = "N"
                End If
                If Ok = "N" Then
                    TempQcwaNumber = ""
                    TbQcwa.Text = ""
                Else
                    TempQcwaNumber = TempStringX
                    TbQcwa.Text = TempStringX
                End If
                TbTop.Select()

            ElseIf HadFocus = "TbMyRig" Then
                Dim TempStringX As String = TbMyRig.Text.Trim()
                TempMyRig = TempStringX
                TbMyRig.Text = TempStringX
                TbTop.Select()

            ElseIf HadFocus = "TbMyAntenna" Then
                Dim TempStringX As String = TbMyAntenna.Text.Trim()
                TempMyAntenna = TempStringX
                TbMyAntenna.Text = TempStringX
                TbTop.Select()

            ElseIf HadFocus = "TbMyLocation" Then
                Dim TempStringX As String = TbMyLocation.Text.Trim()
                TempMyLocation = TempStringX
                TbMyLocation.Text = TempStringX
                TbTop.Select()

            ElseIf HadFocus = "TbMyXmtrPower" Then
                Dim TempStringX As String = TbMyXmtrPower.Text.Trim()
                TempMyXmtrPower = TempStringX
                TbMyXmtrPower.Text = TempStringX
                TbTop.Select()

            ElseIf HadFocus = "TbAddress" Then
                Dim TempStringX As String = TbAddress.Text.Trim()
                TempStreetHomeLoc = TempStringX
                TbAddress.Text = TempStringX
                TbTop.Select()

            ElseIf HadFocus = "TbHomeCity" Then
                Dim TempStringX As String = TbHomeCity.Text.Trim()
                TempCityHomeLoc = TempStringX
                TbHomeCity.Text = TempStringX
                TbTop.Select()

            ElseIf HadFocus = "TbHomeCounty" Then
                Dim TempStringX As String = TbHomeCounty.Text.Trim()
                TempCountyHomeLoc = TempStringX
                TbHomeCounty.Text = TempStringX
                TbTop.Select()

            ElseIf HadFocus = "TbZip" Then
                ' The ZIP code is only trimmed, with no check of its length or characters.
                Dim TempStringX As String = TbZip.Text.Trim()
                TempZipHomeLoc = TempStringX
                TbZip.Text = TempStringX
                TbTop.Select()

            End If
CloseItOut:
            ' This runs on every path that does not throw, including the early jumps, and sets the
            ' title back to TitleBarCaption.
            Me.Text = TitleBarCaption
        Catch ex As Exception
            ' The message names the form and the event before the exception text, so the user can
            ' tell which handler failed.
            MessageBoxText = "FormDet  ..  TextBox-Lost-Focus" & vbCrLf & vbCrLf & ex.Message.ToString()
            CommonErrorAbortRoutine()
        End Try
    End Sub

End Class
