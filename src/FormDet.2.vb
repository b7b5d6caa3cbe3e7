' Option Compare Text makes every string comparison in this file case-insensitive, so checks such
' as RacQrzBmaIsPrimary = "Bma" and RecInBmaDbYn = "Y" also match "bma" or "y". The first two
' routines keep two parallel sets of the contact record's fields: the regular fields and a
' Temp-prefixed working copy. CopyVarsToTempVars seeds the copy, and CopyTempVarsBackToVars writes
' it back. DisplayDataFromBmaDvd turns the fields of BmaDbFieldArray into labelled text lines and
' appends them to DataFromBmaQrzOrRac. All three routines handle any exception the same way: they
' put a titled message into MessageBoxText and then call CommonErrorAbortRoutine.
Option Compare Text

Partial Public Class FormDet
    Inherits System.Windows.Forms.Form

    ' ====================================================================================================
    ' ====================================================================================================
    '   FORM:  FormDet                                                      FILE: FormDet.vb
    Private Sub CopyTempVarsBackToVars()
        ' copy temp vars back to regular vars, needs to be done prior to saving the record
        ' (otherwise regular vars might not include the latest info)
        Try

            ' this call
            VanityCallYn = TempVanityCallYn
            ' Each assignment stands alone, so their order has no effect. The field set here has
            ' to stay the same as in CopyVarsToTempVars. A field added to only one of the two
            ' routines would either be reset but never saved, or saved without ever being seeded.
            FirstName = TempFirstName
            LastName = TempLastName
            CityXmtrLoc = TempCityXmtrLoc
            CountyXmtrLoc = TempCountyXmtrLoc
            StateCodeXmtrLoc = TempStateCodeXmtrLoc
            StateNameXmtrLoc = TempStateNameXmtrLoc
            SpecEventStYn = TempSpecEventStYn
            DxPedYn = TempDxPedYn
            CountryXmtrLoc = TempCountryXmtrLoc
            DxccPrefixXmtrLoc = TempDxccPrefixXmtrLoc
            ContinentXmtrLoc = TempContinentXmtrLoc
            ThirdPartyYn = TempThirdPartyYn

            ' The location-derived values (latitude, longitude, bearing, distance, time
            ' differences and zones) are copied as they stand and nothing is recalculated.
            ' Whatever the temp copies hold at this point is what the regular fields end up with.
            LatitudeXmtrLoc = TempLatitudeXmtrLoc
            LongitudeXmtrLoc = TempLongitudeXmtrLoc
            CapitalXmtrLoc = TempCapitalXmtrLoc
            BearingXmtrLoc = TempBearingXmtrLoc
            DistanceXmtrLoc = TempDistanceXmtrLoc
            TimeDiffHimToUtcXmtrLoc = TempTimeDiffHimToUtcXmtrLoc
            TimeDiffHimToMeXmtrLoc = TempTimeDiffHimToMeXmtrLoc
            ItuZoneXmtrLoc = TempItuZoneXmtrLoc
            CqWazZoneXmtrLoc = TempCqWazZoneXmtrLoc

            GridXmtrLoc = TempGridXmtrLoc
            WpxPrefixXmtrLoc = TempWpxPrefixXmtrLoc

            ArrlSectCodeXmtrLoc = TempArrlSectCodeXmtrLoc
            ArrlSectNameXmtrLoc = TempArrlSectNameXmtrLoc

            IotaCodeXmtrLoc = TempIotaCodeXmtrLoc
            IotaNameXmtrLoc = TempIotaNameXmtrLoc

            SotaCodeXmtrLoc = TempSotaCodeXmtrLoc

            HowContact = TempHowContact

            SatelliteName = TempSatelliteName
            SatelliteYn = TempSatelliteYn
            MobileYn = TempMobileYn
            EchoLinkYn = TempEchoLinkYn
            IrlpYn = TempIrlpYn

            ' The QSL status fields are copied one by one, and nothing here keeps them consistent
            ' with each other. For example, QslSentYn and DateQslSentYmd are each taken over
            ' independently.
            QslManager = TempQslManager
            DateQslSentYmd = TempDateQslSentYmd
            QslSentYn = TempQslSentYn
            QslRcvdYn = TempQslRcvdYn
            QsoConfRequestedYn = TempQsoConfRequestedYn
            QsoConfirmedYn = TempQsoConfirmedYn
            QslViaBurYn = TempQslViaBurYn
            QslViaDirYn = TempQslViaDirYn
            QslViaLotwYn = TempQslViaLotwYn
            QslViaEqslYn = TempQslViaEqslYn

            HisClass = TempHisClass

            PrevCall = TempPrevCall
            TypeStation = TempTypeStation
            ClubTrustee = TempClubTrustee
            TenTenNumber = TempTenTenNumber
            FistNumber = TempFistNumber
            QcwaNumber = TempQcwaNumber

            DateLicensed = TempDateLicensed
            DateLicExpires = TempDateLicExpires
            Age = TempAge

            PhoneHomeLoc = TempPhoneHomeLoc
            EmailHomeLoc = TempEmailHomeLoc
            WebSite = TempWebSite

            YlYn = TempYlYn
            QrpYn = TempQrpYn

            MyRig = TempMyRig
            MyAntenna = TempMyAntenna
            MyLocation = TempMyLocation
            MyXmtrPower = TempMyXmtrPower
            MyXmtrQrpYn = TempMyXmtrQrpYn
            MyTimeDiffMeToUtc = TempMyTimeDiffMeToUtc

            StreetHomeLoc = TempStreetHomeLoc
            CityHomeLoc = TempCityHomeLoc
            CountyHomeLoc = TempCountyHomeLoc
            StateCodeHomeLoc = TempStateCodeHomeLoc
            StateNameHomeLoc = TempStateNameHomeLoc
            ZipHomeLoc = TempZipHomeLoc
            CountryHomeLoc = TempCountryHomeLoc
            DxccPrefixHomeLoc = TempDxccPrefixHomeLoc

        Catch ex As Exception
            ' An exception stops the copy partway through, and the fields assigned before the
            ' failure keep their new values. The message header names the routine so that the
            ' abort message shows where the failure happened.
            Dim ExceptionMessage As String = ex.Message.ToString()
            MessageBoxText = "FormDet  ..  Copy-Temp-Vars-Back-To-Vars" & vbCrLf & vbCrLf & ExceptionMessage
            ' MessageBoxText has to be filled in before this call, because the shared abort
            ' routine is called with no arguments.
            Call CommonErrorAbortRoutine()
        End Try
    End Sub
    '   FORM:  FormDet                                 END-SUB: Copy-Temp-Vars-Back-To-Vars
    ' ====================================================================================================
    '   FORM:  FormDet                                                      FILE: FormDet.vb
    Private Sub CopyVarsToTempVars()
        ' copy regular vars to temp vars.  this needs to be called when the
        ' form is initially loaded (or reloaded); it can also be called when the user clicks the
        ' 'reset-form' push-button during data entry
        Try

            ' this call
            TempVanityCallYn = VanityCallYn
            ' This routine covers the same fields as CopyTempVarsBackToVars, though CapitalXmtrLoc
            ' appears earlier here; since each assignment is independent, that difference has no
            ' effect. Calling this routine after editing overwrites every temp field with the
            ' regular value, which throws away any unsaved edits.
            TempFirstName = FirstName
            TempLastName = LastName
            TempCapitalXmtrLoc = CapitalXmtrLoc
            TempCityXmtrLoc = CityXmtrLoc
            TempCountyXmtrLoc = CountyXmtrLoc
            TempStateCodeXmtrLoc = StateCodeXmtrLoc
            TempStateNameXmtrLoc = StateNameXmtrLoc
            TempSpecEventStYn = SpecEventStYn
            TempDxPedYn = DxPedYn
            TempCountryXmtrLoc = CountryXmtrLoc
            TempDxccPrefixXmtrLoc = DxccPrefixXmtrLoc
            TempContinentXmtrLoc = ContinentXmtrLoc
            TempThirdPartyYn = ThirdPartyYn

            TempLatitudeXmtrLoc = LatitudeXmtrLoc
            TempLongitudeXmtrLoc = LongitudeXmtrLoc
            TempBearingXmtrLoc = BearingXmtrLoc
            TempDistanceXmtrLoc = DistanceXmtrLoc
            TempTimeDiffHimToUtcXmtrLoc = TimeDiffHimToUtcXmtrLoc
            TempTimeDiffHimToMeXmtrLoc = TimeDiffHimToMeXmtrLoc
            TempItuZoneXmtrLoc = ItuZoneXmtrLoc
            TempCqWazZoneXmtrLoc = CqWazZoneXmtrLoc

            TempGridXmtrLoc = GridXmtrLoc
            TempWpxPrefixXmtrLoc = WpxPrefixXmtrLoc

            TempArrlSectCodeXmtrLoc = ArrlSectCodeXmtrLoc
            TempArrlSectNameXmtrLoc = ArrlSectNameXmtrLoc

            TempIotaCodeXmtrLoc = IotaCodeXmtrLoc
            TempIotaNameXmtrLoc = IotaNameXmtrLoc

            TempSotaCodeXmtrLoc = SotaCodeXmtrLoc

            TempHowContact = HowContact

            TempSatelliteName = SatelliteName
            TempSatelliteYn = SatelliteYn
            TempMobileYn = MobileYn
            TempEchoLinkYn = EchoLinkYn
            TempIrlpYn = IrlpYn

            TempQslManager = QslManager
            TempDateQslSentYmd = DateQslSentYmd
            TempQslSentYn = QslSentYn
            TempQslRcvdYn = QslRcvdYn
            TempQsoConfRequestedYn = QsoConfRequestedYn
            TempQsoConfirmedYn = QsoConfirmedYn
            TempQslViaBurYn = QslViaBurYn
            TempQslViaDirYn = QslViaDirYn
            TempQslViaLotwYn = QslViaLotwYn
            TempQslViaEqslYn = QslViaEqslYn

            TempHisClass = HisClass

            TempPrevCall = PrevCall
            TempTypeStation = TypeStation
            TempClubTrustee = ClubTrustee
            TempTenTenNumber = TenTenNumber
            TempFistNumber = FistNumber
            TempQcwaNumber = QcwaNumber

            TempDateLicensed = DateLicensed
            TempDateLicExpires = DateLicExpires
            TempAge = Age

            TempPhoneHomeLoc = PhoneHomeLoc
            TempEmailHomeLoc = EmailHomeLoc
            TempWebSite = WebSite

            TempYlYn = YlYn
            TempQrpYn = QrpYn

            TempMyRig = MyRig
            TempMyAntenna = MyAntenna
            TempMyLocation = MyLocation
            TempMyXmtrPower = MyXmtrPower
            TempMyXmtrQrpYn = MyXmtrQrpYn
            TempMyTimeDiffMeToUtc = MyTimeDiffMeToUtc

            TempStreetHomeLoc = StreetHomeLoc
            TempCityHomeLoc = CityHomeLoc
            TempCountyHomeLoc = CountyHomeLoc
            TempStateCodeHomeLoc = StateCodeHomeLoc
            TempStateNameHomeLoc = StateNameHomeLoc
            TempZipHomeLoc = ZipHomeLoc
            TempCountryHomeLoc = CountryHomeLoc
            TempDxccPrefixHomeLoc = DxccPrefixHomeLoc

        Catch ex As Exception
            ' On failure, the temp fields assigned before the exception hold regular values and
            ' the rest keep their old contents. The abort routine then receives the labelled
            ' message.
            Dim ExceptionMessage As String = ex.Message.ToString()
            MessageBoxText = "FormDet  ..  Copy-Vars-To-Temp-Vars" & vbCrLf & vbCrLf & ExceptionMessage
            Call CommonErrorAbortRoutine()
        End Try
    End Sub
    '   FORM:  FormDet                                    END-SUB: Copy-Vars-To-Temp-Vars
    ' ====================================================================================================
    '   FORM:  FormDet                                                      FILE: FormDet.vb
    Private Sub DisplayDataFromBmaDvd()
        ' display data from the (BMA) DVD database, if available
        Try
            Dim RecPtr As Long = 0
            Dim TempData As String
            Dim TempStr As String
            Dim TempName As String
            ' This is the default heading for the block, used when this database is not the
            ' primary source.
            Dim TitlePhrase As String = "From the (Buckmaster-HamCall) DVD database"

            ' The "(*)" suffix in the heading marks this database as the primary source. Because
            ' of Option Compare Text, "bma" or "BMA" also selects it.
            If RacQrzBmaIsPrimary = "Bma" Then
                TitlePhrase = "From the (Buckmaster-HamCall) DVD databasee (*)"
            End If

            TempData = ""
            ' Any flag value other than "Y" or "y", including an empty one, counts as no record. A
            ' block with the heading and "No information available." is still added, so the user
            ' can see that this source was checked.
            If Not RecInBmaDbYn = "Y" Then
                TempData = vbCrLf + vbCrLf + "".PadRight(70, "-"c) + vbCrLf + TitlePhrase + vbCrLf + "".PadRight(70, "-"c) + vbCrLf + "No information available." + vbCrLf
            Else
                ' The header is two line breaks, a rule of 70 dashes, the title and a second rule.
                ' Every line after it is added with a leading vbCrLf, so a found record's block
                ' ends without a trailing line break, unlike the not-found block.
                TempData = vbCrLf + vbCrLf + "".PadRight(70, "-"c) + vbCrLf + TitlePhrase + vbCrLf + "".PadRight(70, "-"c)

                ' display person name
                TempStr = ""
                TempName = ""
                ' The full name is built from fields 4 to 7, with a space before each non-empty
                ' part after the first. For example, "John", "", "Smith", "Jr" gives "John Smith
                ' Jr", because an empty part adds nothing.
                TempStr = BmaDbFieldArray(4)  ' first name
                If Not TempStr = "" Then
                    TempName = TempStr
                End If
                TempStr = BmaDbFieldArray(5)  ' middle name
                If Not TempStr = "" Then
                    TempName = TempName + " " + TempStr
                End If
                TempStr = BmaDbFieldArray(6)  ' last name
                If Not TempStr = "" Then
                    TempName = TempName + " " + TempStr
                End If
                TempStr = BmaDbFieldArray(7)  ' suffix
                If Not TempStr = "" Then
                    TempName = TempName + " " + TempStr
                End If
                ' If the first name is empty, the next part was joined with a leading space. For
                ' example, "" and "Smith" build " Smith". Trim removes that space, and an
                ' all-empty name adds no line at all.
                TempName = TempName.Trim
                If Not TempName = "" Then
                    TempData = TempData + vbCrLf + TempName
                End If

                ' display previous call sign and address line-1, line-2, line-3, line-4
                TempStr = BmaDbFieldArray(18)  ' prev-call
                If Not TempStr = "" Then
                    TempData = TempData + vbCrLf + "previous call =  " + TempStr
                End If
                TempStr = BmaDbFieldArray(8)  ' addr-line-1
                If Not TempStr = "" Then
                    TempData = TempData + vbCrLf + TempStr
                End If
                TempStr = BmaDbFieldArray(9)  ' addr-line-2
                If Not TempStr = "" Then
                    TempData = TempData + vbCrLf + TempStr
                End If
                TempStr = BmaDbFieldArray(10)  ' addr-line-3
                If Not TempStr = "" Then
                    TempData = TempData + vbCrLf + TempStr
                End If
                TempStr = BmaDbFieldArray(11)  ' addr-line-4
                If Not TempStr = "" Then
                    TempData = TempData + vbCrLf + TempStr
                End If
                TempStr = BmaDbFieldArray(21)  ' addr-line-5
                If Not TempStr = "" Then
                    TempData = TempData + vbCrLf + TempStr
                End If

                ' display class, type-station
                TempStr = BmaDbFieldArray(2)  'class
                ' Every field from here on follows the same pattern: an empty field produces no
                ' line at all, not even its label. In VB, a Nothing string also compares equal to
                ' "", so an unset field is skipped in the same way.
                If Not TempStr = "" Then
                    TempData = TempData + vbCrLf + "class =  " + TempStr
                End If
                TempStr = BmaDbFieldArray(3)  'type-station
                If Not TempStr = "" Then
                    TempData = TempData + vbCrLf + "type station =  " + TempStr
                End If

                ' display date-of-birth, license-dates, latitude/longitude/grid
                TempStr = BmaDbFieldArray(12)  'date-of-bith
                If Not TempStr = "" Then
                    TempData = TempData + vbCrLf + "date of birth =  " + TempStr
                End If
                TempStr = BmaDbFieldArray(13)  'date-licensed
                If Not TempStr = "" Then
                    TempData = TempData + vbCrLf + "date licensed =  " + TempStr
                End If
                TempStr = BmaDbFieldArray(14)  'date-expires
                If Not TempStr = "" Then
                    TempData = TempData + vbCrLf + "license expires =  " + TempStr
                End If
                TempStr = BmaDbFieldArray(15)  'latitude
                If Not TempStr = "" Then
                    TempData = TempData + vbCrLf + "latitude =  " + TempStr
                End If
                TempStr = BmaDbFieldArray(16)  'longitude
                If Not TempStr = "" Then
                    TempData = TempData + vbCrLf + "longitude =  " + TempStr
                End If
                TempStr = BmaDbFieldArray(17)  'grid
                If Not TempStr = "" Then
                    TempData = TempData + vbCrLf + "grid =  " + TempStr
                End If

                ' display email address, website, and qsl-manager (via book)
                TempStr = BmaDbFieldArray(19)  'email-address
                If Not TempStr = "" Then
                    TempData = TempData + vbCrLf + "email address =  " + TempStr
                End If
                TempStr = BmaDbFieldArray(22)  'web-site
                If Not TempStr = "" Then
                    TempData = TempData + vbCrLf + "website =  " + TempStr
                End If
                ' Field 20 is shown under the label "qsl manager", and it comes after the website
                ' (22) even though its index is lower.
                TempStr = BmaDbFieldArray(20)  'qsl via (books)
                If Not TempStr = "" Then
                    TempData = TempData + vbCrLf + "qsl manager =  " + TempStr
                End If

                ' phone-number, 1010-number, iota-code, qcwa-number
                TempStr = BmaDbFieldArray(23)  'phone-number
                If Not TempStr = "" Then
                    TempData = TempData + vbCrLf + "phone =  " + TempStr
                End If
                TempStr = BmaDbFieldArray(24)  '1010-number
                If Not TempStr = "" Then
                    TempData = TempData + vbCrLf + "1010 number =  " + TempStr
                End If
                ' The fist number (26) is shown before the iota code (25), so the output order
                ' does not follow the index order here either.
                TempStr = BmaDbFieldArray(26)  'fist-number
                If Not TempStr = "" Then
                    TempData = TempData + vbCrLf + "fist number =  " + TempStr
                End If
                TempStr = BmaDbFieldArray(25)  'iota-code
                If Not TempStr = "" Then
                    TempData = TempData + vbCrLf + "iota code =  " + TempStr
                End If
                TempStr = BmaDbFieldArray(27)  'qcwa-number
                If Not TempStr = "" Then
                    TempData = TempData + vbCrLf + "qcwa number =  " + TempStr
                End If

            End If
            ' The block is appended, not assigned. Any text already in DataFromBmaQrzOrRac stays
            ' ahead of it, and calling the routine twice without clearing that field would add the
            ' block twice.
            DataFromBmaQrzOrRac += TempData

        Catch ex As Exception
            Dim ExceptionMessage As String = ex.Message.ToString()
            ' The label in the message identifies this display routine, so the abort text shows
            ' which step failed. Any text built before the failure is not appended, because the
            ' append happens only after every field has been read.
            MessageBoxText = "FormDet  ..  Display-Data-From-The-Bma-Cd" & vbCrLf & vbCrLf & ExceptionMessage
            Call CommonErrorAbortRoutine()
        End Try
    End Sub
    '   FORM:  FormDet                                    END-SUB: Display-Data-From-The-Bma-Cd
    ' ====================================================================================================

End Class
