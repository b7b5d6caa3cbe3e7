Option Compare Text
Partial Public Class FormSelF
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Declared WithEvents, so any handler in this class that names this control in a Handles
    ''' clause is wired to its events as soon as a control is assigned to the field.
    ''' </summary>
    Friend WithEvents ChkBoxCallPrfx As CheckBox

    ''' <summary>
    ''' Holds the chosen column keys in display order. Collection indexes start at 1. Each item is
    ''' read through ToString, so a Nothing item raises an error that ends in the catch handler.
    ''' </summary>
    Private CollectionOfColNames As Collection

#Region "Notes"

    ''' <summary>
    ''' Has an empty body, so a call to it returns at once and changes nothing.
    ''' </summary>
    Private Sub Anote()
    End Sub

#End Region

#Region "Build Mm Log Table Col Name Flds"

    ''' <summary>
    ''' Turns the selected keys into three parallel strings: captions, widths and database fields.
    ''' Each entry is "~" followed by its value, so every string starts with "~" and the Nth entry
    ''' of each belongs to the same column. At most 21 items are read, the key column is put first,
    ''' and the result is written to the open log's defaults and read back.
    ''' </summary>
    Private Sub BuildMmLogTableColNameFlds()
        ' The Try spans the whole body. A runtime error anywhere goes to the single catch handler
        ' below, whether it comes from reading an item, from the save calls or from the deliberate
        ' throw at the label.
        Try
            ' J walks the collection from index 1 up to its Count. K counts how many items have
            ' been read and drives the 21-item cap.
            Dim J, K As Integer
            ' s is reused. Inside the loop it holds the current trimmed item, and after the loop
            ' it holds the caption, width or field string with its key entries stripped out.
            Dim s, sLogDefMmListBoxColNames, sLogDefMmListBoxColMaxWids, sLogDefMmListBoxDbFlds As String
            ' All three accumulators must start empty, because the check at the end of each pass
            ' treats an empty string as meaning no column has been recognized yet.
            sLogDefMmListBoxColNames = ""
            sLogDefMmListBoxColMaxWids = ""
            sLogDefMmListBoxDbFlds = ""
            'limit to 21 columns
            K = 0
            ' Every branch below is a separate If rather than ElseIf, so each item is tested
            ' against every key. The keys are distinct, so at most one branch appends per item.
            ' Option Compare Text at the top of the file makes these = tests ignore case, so "KEY"
            ' or "yl" also match. An empty collection skips the loop, and the key column alone is
            ' stored below.
            For J = 1 To CollectionOfColNames.Count
                ' Trim removes only outer white space, so " band " matches "band". Inner spacing
                ' must match exactly: "# hams" needs one space, and "#  hams" matches no key. Each
                ' = test compares whole strings, so "qso-c" never matches "qso-cr" and "sat" never
                ' matches "sat-name".
                s = CollectionOfColNames.Item(J).ToString.Trim
                ' The key is the only column given width 0. It must stay the only width written as
                ' "~0", because the move below strips every "~0" from the width string. No other
                ' width may start with a zero digit.
                If s = "key" Then
                    ' A key item appended here is moved to the front after the loop, wherever it
                    ' was read, unless it was the first item to append anything.
                    sLogDefMmListBoxColNames = sLogDefMmListBoxColNames & "~key"
                    ' Every other width in this method lies between 50 and 265. So none of them
                    ' begins with a zero digit, and none contains the text "~0" that the later
                    ' Replace removes.
                    sLogDefMmListBoxColMaxWids = sLogDefMmListBoxColMaxWids & "~0"
                    ' This is the only field literal holding LogRecKeyYmdHmNnnn, so the ordinal
                    ' Replace after the loop removes key entries and nothing else from the field
                    ' string.
                    sLogDefMmListBoxDbFlds = sLogDefMmListBoxDbFlds & "~LogRecKeyYmdHmNnnn"
                End If
                If s = "call" Then
                    ' Only the key is de-duplicated after the loop. Any other item selected twice
                    ' gives two identical columns, so call, call stores "~call~call", "~180~180"
                    ' and "~HisCall~HisCall".
                    sLogDefMmListBoxColNames = sLogDefMmListBoxColNames & "~call"
                    ' Each recognized branch appends exactly one entry to each of the three
                    ' strings, which keeps them aligned. After items call and band the strings are
                    ' "~call~band", "~180~90" and "~HisCall~QsoBand", and entry 2 of each
                    ' describes the band column.
                    sLogDefMmListBoxColMaxWids = sLogDefMmListBoxColMaxWids & "~180"
                    sLogDefMmListBoxDbFlds = sLogDefMmListBoxDbFlds & "~HisCall"
                End If
                If s = "date-utc" Then
                    sLogDefMmListBoxColNames = sLogDefMmListBoxColNames & "~date-utc"
                    sLogDefMmListBoxColMaxWids = sLogDefMmListBoxColMaxWids & "~130"
                    sLogDefMmListBoxDbFlds = sLogDefMmListBoxDbFlds & "~UtcQsoDateYmd"
                End If
                If s = "time-utc" Then
                    sLogDefMmListBoxColNames = sLogDefMmListBoxColNames & "~time-utc"
                    sLogDefMmListBoxColMaxWids = sLogDefMmListBoxColMaxWids & "~140"
                    sLogDefMmListBoxDbFlds = sLogDefMmListBoxDbFlds & "~UtcQsoTimeHm"
                End If
                If s = "date-local" Then
                    sLogDefMmListBoxColNames = sLogDefMmListBoxColNames & "~date-local"
                    sLogDefMmListBoxColMaxWids = sLogDefMmListBoxColMaxWids & "~130"
                    sLogDefMmListBoxDbFlds = sLogDefMmListBoxDbFlds & "~LocalQsoDateYmd"
                End If
                If s = "time-local" Then
                    sLogDefMmListBoxColNames = sLogDefMmListBoxColNames & "~time-local"
                    sLogDefMmListBoxColMaxWids = sLogDefMmListBoxColMaxWids & "~140"
                    sLogDefMmListBoxDbFlds = sLogDefMmListBoxDbFlds & "~LocalQsoTimeHm"
                End If
                ' Both boxes ticked give one combined column, FLname, 220 wide, on FirstName. A
                ' single box gives Fname (160) or Lname (180). With neither ticked, this item adds
                ' nothing.
                If s = "name" Then
                    ' The combined column uses only the FirstName field. The two-box case
                    ' therefore differs from the single Fname case in caption and width, 220
                    ' against 160, but not in field.
                    If ChkBoxFname.Checked = True And ChkBoxLname.Checked = True Then
                        sLogDefMmListBoxColNames = sLogDefMmListBoxColNames & "~FLname"
                        sLogDefMmListBoxColMaxWids = sLogDefMmListBoxColMaxWids & "~220"
                        sLogDefMmListBoxDbFlds = sLogDefMmListBoxDbFlds & "~FirstName"
                    Else
                        ' Reached only when at most one box is ticked, so at most one of the two
                        ' inner branches appends. A name item therefore never yields more than one
                        ' column.
                        If ChkBoxFname.Checked = True Then
                            sLogDefMmListBoxColNames = sLogDefMmListBoxColNames & "~Fname"
                            sLogDefMmListBoxColMaxWids = sLogDefMmListBoxColMaxWids & "~160"
                            sLogDefMmListBoxDbFlds = sLogDefMmListBoxDbFlds & "~FirstName"
                        End If
                        If ChkBoxLname.Checked = True Then
                            sLogDefMmListBoxColNames = sLogDefMmListBoxColNames & "~Lname"
                            sLogDefMmListBoxColMaxWids = sLogDefMmListBoxColMaxWids & "~180"
                            sLogDefMmListBoxDbFlds = sLogDefMmListBoxDbFlds & "~LastName"
                        End If
                    End If
                End If
                If s = "rept-to-me" Then
                    sLogDefMmListBoxColNames = sLogDefMmListBoxColNames & "~rept-to-me"
                    sLogDefMmListBoxColMaxWids = sLogDefMmListBoxColMaxWids & "~160"
                    sLogDefMmListBoxDbFlds = sLogDefMmListBoxDbFlds & "~ReptHis2me"
                End If
                If s = "rept-to-them" Then
                    sLogDefMmListBoxColNames = sLogDefMmListBoxColNames & "~rept-to-them"
                    sLogDefMmListBoxColMaxWids = sLogDefMmListBoxColMaxWids & "~160"
                    sLogDefMmListBoxDbFlds = sLogDefMmListBoxDbFlds & "~ReptMe2him"
                End If
                If s = "call-prefix" Then
                    ' call-prefix is a key of its own. Because the test compares whole strings, an
                    ' item call-prefix triggers only this branch and never the call branch.
                    sLogDefMmListBoxColNames = sLogDefMmListBoxColNames & "~call-prefix"
                    sLogDefMmListBoxColMaxWids = sLogDefMmListBoxColMaxWids & "~130"
                    sLogDefMmListBoxDbFlds = sLogDefMmListBoxDbFlds & "~WpxPrefixXmtrLoc"
                End If
                If s = "log-name" Then
                    sLogDefMmListBoxColNames = sLogDefMmListBoxColNames & "~log-name"
                    sLogDefMmListBoxColMaxWids = sLogDefMmListBoxColMaxWids & "~200"
                    sLogDefMmListBoxDbFlds = sLogDefMmListBoxDbFlds & "~LogNameShortForm"
                End If
                If s = "notes" Then
                    ' At 265, notes has the largest width in this method. Only a width written as
                    ' "~0" is treated specially, so larger numbers need no other handling.
                    sLogDefMmListBoxColNames = sLogDefMmListBoxColNames & "~notes"
                    sLogDefMmListBoxColMaxWids = sLogDefMmListBoxColMaxWids & "~265"
                    sLogDefMmListBoxDbFlds = sLogDefMmListBoxDbFlds & "~Notes"
                End If
                If s = "vanity" Then
                    sLogDefMmListBoxColNames = sLogDefMmListBoxColNames & "~vanity"
                    sLogDefMmListBoxColMaxWids = sLogDefMmListBoxColMaxWids & "~80"
                    sLogDefMmListBoxDbFlds = sLogDefMmListBoxDbFlds & "~VanityCallYn"
                End If
                If s = "city-xmtr" Then
                    sLogDefMmListBoxColNames = sLogDefMmListBoxColNames & "~city-xmtr"
                    sLogDefMmListBoxColMaxWids = sLogDefMmListBoxColMaxWids & "~185"
                    sLogDefMmListBoxDbFlds = sLogDefMmListBoxDbFlds & "~CityXmtrLoc"
                End If
                If s = "county-xmtr" Then
                    sLogDefMmListBoxColNames = sLogDefMmListBoxColNames & "~county-xmtr"
                    sLogDefMmListBoxColMaxWids = sLogDefMmListBoxColMaxWids & "~175"
                    sLogDefMmListBoxDbFlds = sLogDefMmListBoxDbFlds & "~CountyXmtrLoc"
                End If
                If s = "st-xmtr" Then
                    sLogDefMmListBoxColNames = sLogDefMmListBoxColNames & "~st-xmtr"
                    sLogDefMmListBoxColMaxWids = sLogDefMmListBoxColMaxWids & "~140"
                    sLogDefMmListBoxDbFlds = sLogDefMmListBoxDbFlds & "~StateCodeXmtrLoc"
                End If
                If s = "country-xmtr" Then
                    sLogDefMmListBoxColNames = sLogDefMmListBoxColNames & "~country-xmtr"
                    sLogDefMmListBoxColMaxWids = sLogDefMmListBoxColMaxWids & "~175"
                    sLogDefMmListBoxDbFlds = sLogDefMmListBoxDbFlds & "~CountryXmtrLoc"
                End If
                If s = "3rd-p" Then
                    sLogDefMmListBoxColNames = sLogDefMmListBoxColNames & "~3rd-p"
                    sLogDefMmListBoxColMaxWids = sLogDefMmListBoxColMaxWids & "~70"
                    sLogDefMmListBoxDbFlds = sLogDefMmListBoxDbFlds & "~ThirdPartyYn"
                End If
                If s = "continent-xmtr" Then
                    sLogDefMmListBoxColNames = sLogDefMmListBoxColNames & "~continent-xmtr"
                    sLogDefMmListBoxColMaxWids = sLogDefMmListBoxColMaxWids & "~165"
                    sLogDefMmListBoxDbFlds = sLogDefMmListBoxDbFlds & "~ContinentXmtrLoc"
                End If
                If s = "latitude" Then
                    sLogDefMmListBoxColNames = sLogDefMmListBoxColNames & "~latitude"
                    sLogDefMmListBoxColMaxWids = sLogDefMmListBoxColMaxWids & "~90"
                    sLogDefMmListBoxDbFlds = sLogDefMmListBoxDbFlds & "~LatitudeXmtrLoc"
                End If
                If s = "longitude" Then
                    sLogDefMmListBoxColNames = sLogDefMmListBoxColNames & "~longitude"
                    sLogDefMmListBoxColMaxWids = sLogDefMmListBoxColMaxWids & "~110"
                    sLogDefMmListBoxDbFlds = sLogDefMmListBoxDbFlds & "~LongitudeXmtrLoc"
                End If
                If s = "sota" Then
                    sLogDefMmListBoxColNames = sLogDefMmListBoxColNames & "~sota"
                    sLogDefMmListBoxColMaxWids = sLogDefMmListBoxColMaxWids & "~170"
                    sLogDefMmListBoxDbFlds = sLogDefMmListBoxDbFlds & "~SotaCodeXmtrLoc"
                End If
                If s = "dist" Then
                    sLogDefMmListBoxColNames = sLogDefMmListBoxColNames & "~dist"
                    sLogDefMmListBoxColMaxWids = sLogDefMmListBoxColMaxWids & "~75"
                    sLogDefMmListBoxDbFlds = sLogDefMmListBoxDbFlds & "~DistanceXmtrLoc"
                End If
                If s = "itu-z" Then
                    sLogDefMmListBoxColNames = sLogDefMmListBoxColNames & "~itu-z"
                    sLogDefMmListBoxColMaxWids = sLogDefMmListBoxColMaxWids & "~65"
                    sLogDefMmListBoxDbFlds = sLogDefMmListBoxDbFlds & "~ItuZoneXmtrLoc"
                End If
                If s = "cq-z" Then
                    sLogDefMmListBoxColNames = sLogDefMmListBoxColNames & "~cq-z"
                    sLogDefMmListBoxColMaxWids = sLogDefMmListBoxColMaxWids & "~65"
                    sLogDefMmListBoxDbFlds = sLogDefMmListBoxDbFlds & "~CqWazZoneXmtrLoc"
                End If
                ' Several keys store a different caption, such as "td-utc" becoming
                ' "time-diff-to-utc", or "echo" becoming "echolink". The stored caption then
                ' matches no key in this list.
                If s = "td-utc" Then
                    sLogDefMmListBoxColNames = sLogDefMmListBoxColNames & "~time-diff-to-utc"
                    sLogDefMmListBoxColMaxWids = sLogDefMmListBoxColMaxWids & "~155"
                    sLogDefMmListBoxDbFlds = sLogDefMmListBoxDbFlds & "~TimeDiffHimToUtcXmtrLoc"
                End If
                If s = "td-me" Then
                    sLogDefMmListBoxColNames = sLogDefMmListBoxColNames & "~time-diff-to-me"
                    sLogDefMmListBoxColMaxWids = sLogDefMmListBoxColMaxWids & "~155"
                    sLogDefMmListBoxDbFlds = sLogDefMmListBoxDbFlds & "~TimeDiffHimToMeXmtrLoc"
                End If
                If s = "capital" Then
                    sLogDefMmListBoxColNames = sLogDefMmListBoxColNames & "~capital"
                    sLogDefMmListBoxColMaxWids = sLogDefMmListBoxColMaxWids & "~180"
                    sLogDefMmListBoxDbFlds = sLogDefMmListBoxDbFlds & "~CapitalXmtrLoc"
                End If
                If s = "# hams" Then
                    sLogDefMmListBoxColNames = sLogDefMmListBoxColNames & "~# hams"
                    sLogDefMmListBoxColMaxWids = sLogDefMmListBoxColMaxWids & "~90"
                    sLogDefMmListBoxDbFlds = sLogDefMmListBoxDbFlds & "~NumberOfHamsXmtrLoc"
                End If
                If s = "grid" Then
                    sLogDefMmListBoxColNames = sLogDefMmListBoxColNames & "~grid"
                    sLogDefMmListBoxColMaxWids = sLogDefMmListBoxColMaxWids & "~105"
                    sLogDefMmListBoxDbFlds = sLogDefMmListBoxDbFlds & "~GridXmtrLoc"
                End If
                If s = "section" Then
                    sLogDefMmListBoxColNames = sLogDefMmListBoxColNames & "~section"
                    sLogDefMmListBoxColMaxWids = sLogDefMmListBoxColMaxWids & "~90"
                    sLogDefMmListBoxDbFlds = sLogDefMmListBoxDbFlds & "~ArrlSectCodeXmtrLoc"
                End If
                If s = "iota" Then
                    sLogDefMmListBoxColNames = sLogDefMmListBoxColNames & "~iota"
                    sLogDefMmListBoxColMaxWids = sLogDefMmListBoxColMaxWids & "~95"
                    sLogDefMmListBoxDbFlds = sLogDefMmListBoxDbFlds & "~IotaCodeXmtrLoc"
                End If
                If s = "band" Then
                    sLogDefMmListBoxColNames = sLogDefMmListBoxColNames & "~band"
                    sLogDefMmListBoxColMaxWids = sLogDefMmListBoxColMaxWids & "~90"
                    sLogDefMmListBoxDbFlds = sLogDefMmListBoxDbFlds & "~QsoBand"
                End If
                If s = "mode" Then
                    sLogDefMmListBoxColNames = sLogDefMmListBoxColNames & "~mode"
                    sLogDefMmListBoxColMaxWids = sLogDefMmListBoxColMaxWids & "~100"
                    sLogDefMmListBoxDbFlds = sLogDefMmListBoxDbFlds & "~QsoMode"
                End If
                If s = "frequency" Then
                    sLogDefMmListBoxColNames = sLogDefMmListBoxColNames & "~frequency"
                    sLogDefMmListBoxColMaxWids = sLogDefMmListBoxColMaxWids & "~150"
                    sLogDefMmListBoxDbFlds = sLogDefMmListBoxDbFlds & "~QsoFreq"
                End If
                If s = "how-contacted" Then
                    sLogDefMmListBoxColNames = sLogDefMmListBoxColNames & "~how-contacted"
                    sLogDefMmListBoxColMaxWids = sLogDefMmListBoxColMaxWids & "~170"
                    sLogDefMmListBoxDbFlds = sLogDefMmListBoxDbFlds & "~HowContact"
                End If
                If s = "sat" Then
                    sLogDefMmListBoxColNames = sLogDefMmListBoxColNames & "~sat"
                    sLogDefMmListBoxColMaxWids = sLogDefMmListBoxColMaxWids & "~50"
                    sLogDefMmListBoxDbFlds = sLogDefMmListBoxDbFlds & "~SatelliteYn"
                End If
                If s = "sat-name" Then
                    sLogDefMmListBoxColNames = sLogDefMmListBoxColNames & "~sat-name"
                    sLogDefMmListBoxColMaxWids = sLogDefMmListBoxColMaxWids & "~175"
                    sLogDefMmListBoxDbFlds = sLogDefMmListBoxDbFlds & "~SatelliteName"
                End If
                If s = "mobile" Then
                    sLogDefMmListBoxColNames = sLogDefMmListBoxColNames & "~mobile"
                    sLogDefMmListBoxColMaxWids = sLogDefMmListBoxColMaxWids & "~85"
                    sLogDefMmListBoxDbFlds = sLogDefMmListBoxDbFlds & "~mobileYn"
                End If
                If s = "echo" Then
                    sLogDefMmListBoxColNames = sLogDefMmListBoxColNames & "~echolink"
                    sLogDefMmListBoxColMaxWids = sLogDefMmListBoxColMaxWids & "~100"
                    sLogDefMmListBoxDbFlds = sLogDefMmListBoxDbFlds & "~EchoLinkYn"
                End If
                If s = "irlp" Then
                    sLogDefMmListBoxColNames = sLogDefMmListBoxColNames & "~irlp"
                    sLogDefMmListBoxColMaxWids = sLogDefMmListBoxColMaxWids & "~50"
                    sLogDefMmListBoxDbFlds = sLogDefMmListBoxDbFlds & "~IrlpYn"
                End If
                If s = "qsl-mngr" Then
                    sLogDefMmListBoxColNames = sLogDefMmListBoxColNames & "~qsl-mngr"
                    sLogDefMmListBoxColMaxWids = sLogDefMmListBoxColMaxWids & "~135"
                    sLogDefMmListBoxDbFlds = sLogDefMmListBoxDbFlds & "~QslManager"
                End If
                If s = "dt-qsl-sent" Then
                    sLogDefMmListBoxColNames = sLogDefMmListBoxColNames & "~date-qsl-sent"
                    sLogDefMmListBoxColMaxWids = sLogDefMmListBoxColMaxWids & "~140"
                    sLogDefMmListBoxDbFlds = sLogDefMmListBoxDbFlds & "~DateQslSentYmd"
                End If
                If s = "qsl-s" Then
                    sLogDefMmListBoxColNames = sLogDefMmListBoxColNames & "~qsl-s"
                    sLogDefMmListBoxColMaxWids = sLogDefMmListBoxColMaxWids & "~65"
                    sLogDefMmListBoxDbFlds = sLogDefMmListBoxDbFlds & "~QslSentYn"
                End If
                If s = "qsl-r" Then
                    sLogDefMmListBoxColNames = sLogDefMmListBoxColNames & "~qsl-r"
                    sLogDefMmListBoxColMaxWids = sLogDefMmListBoxColMaxWids & "~65"
                    sLogDefMmListBoxDbFlds = sLogDefMmListBoxDbFlds & "~QslRcvdYn"
                End If
                If s = "qso-cr" Then
                    sLogDefMmListBoxColNames = sLogDefMmListBoxColNames & "~qso-conf-req"
                    sLogDefMmListBoxColMaxWids = sLogDefMmListBoxColMaxWids & "~145"
                    sLogDefMmListBoxDbFlds = sLogDefMmListBoxDbFlds & "~QsoConfRequestedYn"
                End If
                If s = "qso-c" Then
                    sLogDefMmListBoxColNames = sLogDefMmListBoxColNames & "~qso-conf"
                    sLogDefMmListBoxColMaxWids = sLogDefMmListBoxColMaxWids & "~105"
                    sLogDefMmListBoxDbFlds = sLogDefMmListBoxDbFlds & "~QsoConfirmedYn"
                End If
                If s = "prev-call" Then
                    sLogDefMmListBoxColNames = sLogDefMmListBoxColNames & "~prev-call"
                    sLogDefMmListBoxColMaxWids = sLogDefMmListBoxColMaxWids & "~135"
                    sLogDefMmListBoxDbFlds = sLogDefMmListBoxDbFlds & "~PrevCall"
                End If
                If s = "type-station" Then
                    sLogDefMmListBoxColNames = sLogDefMmListBoxColNames & "~type-station"
                    sLogDefMmListBoxColMaxWids = sLogDefMmListBoxColMaxWids & "~145"
                    sLogDefMmListBoxDbFlds = sLogDefMmListBoxDbFlds & "~TypeStation"
                End If
                If s = "class" Then
                    sLogDefMmListBoxColNames = sLogDefMmListBoxColNames & "~class"
                    sLogDefMmListBoxColMaxWids = sLogDefMmListBoxColMaxWids & "~145"
                    sLogDefMmListBoxDbFlds = sLogDefMmListBoxDbFlds & "~HisClass"
                End If
                If s = "trustee" Then
                    sLogDefMmListBoxColNames = sLogDefMmListBoxColNames & "~trustee"
                    sLogDefMmListBoxColMaxWids = sLogDefMmListBoxColMaxWids & "~135"
                    sLogDefMmListBoxDbFlds = sLogDefMmListBoxDbFlds & "~ClubTrustee"
                End If
                If s = "1010 #" Then
                    sLogDefMmListBoxColNames = sLogDefMmListBoxColNames & "~1010 #"
                    sLogDefMmListBoxColMaxWids = sLogDefMmListBoxColMaxWids & "~90"
                    sLogDefMmListBoxDbFlds = sLogDefMmListBoxDbFlds & "~TenTenNumber"
                End If
                If s = "fist #" Then
                    sLogDefMmListBoxColNames = sLogDefMmListBoxColNames & "~fist #"
                    sLogDefMmListBoxColMaxWids = sLogDefMmListBoxColMaxWids & "~90"
                    sLogDefMmListBoxDbFlds = sLogDefMmListBoxDbFlds & "~FistNumber"
                End If
                If s = "licensed" Then
                    sLogDefMmListBoxColNames = sLogDefMmListBoxColNames & "~licensed"
                    sLogDefMmListBoxColMaxWids = sLogDefMmListBoxColMaxWids & "~130"
                    sLogDefMmListBoxDbFlds = sLogDefMmListBoxDbFlds & "~DateLicensed"
                End If
                If s = "lic-expires" Then
                    sLogDefMmListBoxColNames = sLogDefMmListBoxColNames & "~lic-expires"
                    sLogDefMmListBoxColMaxWids = sLogDefMmListBoxColMaxWids & "~130"
                    sLogDefMmListBoxDbFlds = sLogDefMmListBoxDbFlds & "~DateLicExpires"
                End If
                If s = "age" Then
                    sLogDefMmListBoxColNames = sLogDefMmListBoxColNames & "~age"
                    sLogDefMmListBoxColMaxWids = sLogDefMmListBoxColMaxWids & "~55"
                    sLogDefMmListBoxDbFlds = sLogDefMmListBoxDbFlds & "~Age"
                End If
                If s = "phone" Then
                    sLogDefMmListBoxColNames = sLogDefMmListBoxColNames & "~phone"
                    sLogDefMmListBoxColMaxWids = sLogDefMmListBoxColMaxWids & "~155"
                    sLogDefMmListBoxDbFlds = sLogDefMmListBoxDbFlds & "~PhoneHomeLoc"
                End If
                If s = "email" Then
                    sLogDefMmListBoxColNames = sLogDefMmListBoxColNames & "~email"
                    sLogDefMmListBoxColMaxWids = sLogDefMmListBoxColMaxWids & "~260"
                    sLogDefMmListBoxDbFlds = sLogDefMmListBoxDbFlds & "~EmailHomeLoc"
                End If
                If s = "website" Then
                    sLogDefMmListBoxColNames = sLogDefMmListBoxColNames & "~website"
                    sLogDefMmListBoxColMaxWids = sLogDefMmListBoxColMaxWids & "~240"
                    sLogDefMmListBoxDbFlds = sLogDefMmListBoxDbFlds & "~Website"
                End If
                If s = "YL" Then
                    ' The key is written in upper case but matches any case under Option Compare
                    ' Text. The caption and field are appended exactly as written here, so an item
                    ' "yl" still stores "~YL" and "~YlYn".
                    sLogDefMmListBoxColNames = sLogDefMmListBoxColNames & "~YL"
                    sLogDefMmListBoxColMaxWids = sLogDefMmListBoxColMaxWids & "~50"
                    sLogDefMmListBoxDbFlds = sLogDefMmListBoxDbFlds & "~YlYn"
                End If
                If s = "qrp" Then
                    sLogDefMmListBoxColNames = sLogDefMmListBoxColNames & "~qrp"
                    sLogDefMmListBoxColMaxWids = sLogDefMmListBoxColMaxWids & "~50"
                    sLogDefMmListBoxDbFlds = sLogDefMmListBoxDbFlds & "~QrpYn"
                End If
                If s = "qcwa #" Then
                    sLogDefMmListBoxColNames = sLogDefMmListBoxColNames & "~qcwa #"
                    sLogDefMmListBoxColMaxWids = sLogDefMmListBoxColMaxWids & "~90"
                    sLogDefMmListBoxDbFlds = sLogDefMmListBoxDbFlds & "~QcwaNumber"
                End If
                If s = "my-rig" Then
                    sLogDefMmListBoxColNames = sLogDefMmListBoxColNames & "~my-rig"
                    sLogDefMmListBoxColMaxWids = sLogDefMmListBoxColMaxWids & "~150"
                    sLogDefMmListBoxDbFlds = sLogDefMmListBoxDbFlds & "~MyRig"
                End If
                If s = "my-antenna" Then
                    sLogDefMmListBoxColNames = sLogDefMmListBoxColNames & "~my-antenna"
                    sLogDefMmListBoxColMaxWids = sLogDefMmListBoxColMaxWids & "~170"
                    sLogDefMmListBoxDbFlds = sLogDefMmListBoxDbFlds & "~MyAntenna"
                End If
                If s = "my-location" Then
                    sLogDefMmListBoxColNames = sLogDefMmListBoxColNames & "~my-location"
                    sLogDefMmListBoxColMaxWids = sLogDefMmListBoxColMaxWids & "~170"
                    sLogDefMmListBoxDbFlds = sLogDefMmListBoxDbFlds & "~MyLocation"
                End If
                If s = "my-power" Then
                    sLogDefMmListBoxColNames = sLogDefMmListBoxColNames & "~my-power"
                    sLogDefMmListBoxColMaxWids = sLogDefMmListBoxColMaxWids & "~120"
                    sLogDefMmListBoxDbFlds = sLogDefMmListBoxDbFlds & "~MyXmtrPower"
                End If
                If s = "my-lat" Then
                    sLogDefMmListBoxColNames = sLogDefMmListBoxColNames & "~my-lat"
                    sLogDefMmListBoxColMaxWids = sLogDefMmListBoxColMaxWids & "~90"
                    sLogDefMmListBoxDbFlds = sLogDefMmListBoxDbFlds & "~MyLatitude"
                End If
                If s = "my-long" Then
                    sLogDefMmListBoxColNames = sLogDefMmListBoxColNames & "~my-long"
                    sLogDefMmListBoxColMaxWids = sLogDefMmListBoxColMaxWids & "~110"
                    sLogDefMmListBoxDbFlds = sLogDefMmListBoxDbFlds & "~MyLongitude"
                End If
                If s = "my-td" Then
                    ' my-td stores the caption time-diff-me-to-utc, which differs from the key
                    ' text. Only the key text, not the stored caption, selects this column when
                    ' the item list is built again.
                    sLogDefMmListBoxColNames = sLogDefMmListBoxColNames & "~time-diff-me-to-utc"
                    sLogDefMmListBoxColMaxWids = sLogDefMmListBoxColMaxWids & "~190"
                    sLogDefMmListBoxDbFlds = sLogDefMmListBoxDbFlds & "~MyTimeDiffMeToUtc"
                End If
                If s = "me-qrp" Then
                    sLogDefMmListBoxColNames = sLogDefMmListBoxColNames & "~me-qrp"
                    sLogDefMmListBoxColMaxWids = sLogDefMmListBoxColMaxWids & "~85"
                    sLogDefMmListBoxDbFlds = sLogDefMmListBoxDbFlds & "~MyXmtrQrpYn"
                End If
                If s = "street-home" Then
                    sLogDefMmListBoxColNames = sLogDefMmListBoxColNames & "~street-home"
                    sLogDefMmListBoxColMaxWids = sLogDefMmListBoxColMaxWids & "~255"
                    sLogDefMmListBoxDbFlds = sLogDefMmListBoxDbFlds & "~StreetHomeLoc"
                End If
                If s = "city-home" Then
                    sLogDefMmListBoxColNames = sLogDefMmListBoxColNames & "~city-home"
                    sLogDefMmListBoxColMaxWids = sLogDefMmListBoxColMaxWids & "~185"
                    sLogDefMmListBoxDbFlds = sLogDefMmListBoxDbFlds & "~CityHomeLoc"
                End If
                If s = "county-home" Then
                    sLogDefMmListBoxColNames = sLogDefMmListBoxColNames & "~county-home"
                    sLogDefMmListBoxColMaxWids = sLogDefMmListBoxColMaxWids & "~175"
                    sLogDefMmListBoxDbFlds = sLogDefMmListBoxDbFlds & "~CountyHomeLoc"
                End If
                If s = "st-home" Then
                    sLogDefMmListBoxColNames = sLogDefMmListBoxColNames & "~st-home"
                    sLogDefMmListBoxColMaxWids = sLogDefMmListBoxColMaxWids & "~140"
                    sLogDefMmListBoxDbFlds = sLogDefMmListBoxDbFlds & "~StateCodeHomeLoc"
                End If
                If s = "zip-home" Then
                    sLogDefMmListBoxColNames = sLogDefMmListBoxColNames & "~zip-home"
                    sLogDefMmListBoxColMaxWids = sLogDefMmListBoxColMaxWids & "~115"
                    sLogDefMmListBoxDbFlds = sLogDefMmListBoxDbFlds & "~ZipHomeLoc"
                End If
                If s = "country-home" Then
                    ' This is the last branch. Any new branch must append once to each of the
                    ' three strings. Its caption must not begin with "key", its width must not
                    ' begin with 0, and its field must differ from the key field, or the key move
                    ' after the loop would damage it.
                    sLogDefMmListBoxColNames = sLogDefMmListBoxColNames & "~country-home"
                    sLogDefMmListBoxColMaxWids = sLogDefMmListBoxColMaxWids & "~175"
                    sLogDefMmListBoxDbFlds = sLogDefMmListBoxDbFlds & "~CountryHomeLoc"
                End If
                ' The three strings stay empty only until a recognized item is appended. So this
                ' check fails only when the first item, or every item so far, is unknown, or is
                ' "name" with neither box ticked. Once anything has been appended, later unknown
                ' items pass silently and add no column. A failure jumps to the throw, so the
                ' catch handler reports it and nothing is saved.
                If sLogDefMmListBoxColNames = "" Or sLogDefMmListBoxColMaxWids = "" Or sLogDefMmListBoxDbFlds = "" Then
                    ' GoTo leaves the loop for the label inside the same Try block, skipping the
                    ' cap check and the stores. Items foo, call stop at foo and nothing is saved.
                    ' Items call, foo store key and call, because foo passes silently once call
                    ' has been appended.
                    GoTo BadException
                End If
                ' K counts items read, not columns added, so unknown items and a "name" item that
                ' adds nothing still count. The 21st item is processed before the loop stops. If
                ' "key" was not among the items read, it is added below on top of them.
                K = K + 1
                ' K reaches 21 right after the 21st item is processed, so items 22 onward are
                ' never read. Each item adds at most one column, so 21 items with no key give at
                ' most 22 columns once the key is added in front.
                If K >= 21 Then
                    Exit For
                End If
            Next
            ' IndexOf returns 0 only when the captions already start with "~key". If the key is
            ' absent (-1, which includes an empty string) or further along, it is removed wherever
            ' it sits and put first in all three strings, so they stay aligned. Example: items
            ' call, key, band give "~call~key~band", "~180~0~90" and
            ' "~HisCall~LogRecKeyYmdHmNnnn~QsoBand". These become "~key~call~band", "~0~180~90"
            ' and "~LogRecKeyYmdHmNnnn~HisCall~QsoBand".
            If sLogDefMmListBoxColNames.IndexOf("~key", StringComparison.CurrentCultureIgnoreCase) <> 0 Then
                ' A count of -1 removes every occurrence, and CompareMethod.Text ignores case. A
                ' key selected more than once therefore ends up as a single leading entry, and the
                ' width and field strings lose all their copies too.
                s = Replace(sLogDefMmListBoxColNames, "~key", "", 1, -1, CompareMethod.Text)
                ' The Replace above would also strip "~key" from the front of any longer caption,
                ' so no other caption may begin with "key"; none of the captions above does.
                ' Prefixing after the removal leaves exactly one key caption, and it comes first.
                sLogDefMmListBoxColNames = "~key" & s
                ' String.Replace is ordinal and case-sensitive. It matches here because the width
                ' and field literals are appended exactly as written above, whatever case the
                ' selected item had.
                s = sLogDefMmListBoxColMaxWids.Replace("~0", "")
                sLogDefMmListBoxColMaxWids = "~0" & s
                ' This block runs only when the captions do not already start with "~key". When
                ' key was the first item appended, later duplicates stay where they are. Items
                ' key, call, key keep "~key~call~key", "~0~180~0" and both key field entries.
                s = sLogDefMmListBoxDbFlds.Replace("~LogRecKeyYmdHmNnnn", "")
                sLogDefMmListBoxDbFlds = "~LogRecKeyYmdHmNnnn" & s
            End If
            ' Split on "~", each stored string gives an empty first element and then one element
            ' per column. So "~key~call" splits into "", "key" and "call", and element N of each
            ' string belongs to the same column.
            LogDefMmListBoxColNames = sLogDefMmListBoxColNames.Trim
            ' Each entry of this string is one of the width literals above, a whole number from 0
            ' to 265, with 0 only for the key.
            LogDefMmListBoxColMaxWids = sLogDefMmListBoxColMaxWids.Trim
            LogDefMmListBoxDbFlds = sLogDefMmListBoxDbFlds.Trim
            ' Runs only after the three values are assigned. The update is built for the defaults
            ' table, written for the open log, and the defaults record is then read back.
            Call CreateUpdRecSetStrForSqlStmt("LogDefaultsTable")
            ' These calls are inside the Try, so an error raised while saving or reading back also
            ' reaches the catch handler. By then the three values above have already been
            ' assigned.
            Call UpdateTheLogDefaultsTable(FullNameOfCurrentLogOpen)
            Call ReadTheLogDefaultsRecord(FullNameOfCurrentLogOpen)
            ' Keeps the normal path from falling into the throw below.
            Exit Sub
' Reached only by the GoTo in the loop, when no column has been recognized yet.
BadException:
            ' A bare Exception carries the framework's default message, and that message is what
            ' the report below shows.
            Throw New System.Exception
        Catch ex As Exception
            ' The stored values are assigned only after the loop, so a failure inside it leaves
            ' the saved column settings as they were.
            Dim s As String = ex.Message.ToString
            ' The text is a header naming the form and this routine, then a blank line from the
            ' two line breaks, then the exception message. For the deliberate throw this is the
            ' default message of a bare Exception.
            MessageBoxText = "FormSelF  ..  Build-Mm-Log-Table-Col-Name-Flds" & vbCrLf & vbCrLf & s
            ' Called on every failure path after MessageBoxText has been filled in, whether the
            ' error came from reading an item, the throw or the save calls.
            CommonErrorAbortRoutine()
        End Try
    End Sub

#End Region

End Class
