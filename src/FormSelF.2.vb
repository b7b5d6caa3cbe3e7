' Turns a set of field check boxes into list-view columns and prints a prepared report.
' InitializeCheckBoxes reads the tilde-delimited name list in LogDefMmListBoxColNames and ticks
' the matching boxes. CreateListViewColumns reads those Checked states, so it shows a field only
' if its box was ticked first. It adds one column per ticked box in a fixed order and records the
' column names, indexes and widths in form-level state for later sorting and printing.
' PrintDocumentX_PrintPage draws PrtHdr and then ArrPrtLine(1..NumPrtLines), both filled
' elsewhere. Each method reports failure by setting MessageBoxText and calling
' CommonErrorAbortRoutine.
Imports System
Imports System.Drawing.Printing
Imports System.Data.OleDb
Imports System.Data.OleDb.OleDbCommand


Partial Public Class FormSelF
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Appends columns to ListViewLog for each ticked field box, in the order written here. It then
	''' rebuilds the name and index collections from every column now in the list view and copies
	''' each column's width into ArrMaxColWidths. Columns are appended to whatever ListViewLog
	''' already holds, and the collections and widths are taken from that full column set.
	''' </summary>
	Private Sub CreateListViewColumns()
		'================================================================================
		' The columns are created/displayed in the order sequenced herein.
		'================================================================================
		Try
			' The zero-width "key" column is always added first, whatever the boxes say, so it
			' sits at index 0 and every field column starts at index 1.
			ListViewLog.Columns.Add("key", 0, HorizontalAlignment.Left)
			' The pixel widths given here are also the values that end up in ArrMaxColWidths.
			If ChkBoxCall.Checked = True Then ListViewLog.Columns.Add("call", 180, HorizontalAlignment.Left)
			If ChkBoxUtcDt.Checked = True Then ListViewLog.Columns.Add("date-utc", 130, HorizontalAlignment.Left)
			If ChkBoxUtcTime.Checked = True Then ListViewLog.Columns.Add("time-utc", 130, HorizontalAlignment.Left)
			If ChkBoxLocDt.Checked = True Then ListViewLog.Columns.Add("date-local", 130, HorizontalAlignment.Left)
			If ChkBoxLocTime.Checked = True Then ListViewLog.Columns.Add("time-local", 130, HorizontalAlignment.Left)
			' Produces at most one "name" column. With both name boxes ticked it gets width 220.
			' With only Fname ticked it gets 160, and with only Lname ticked it gets 180. The Else
			' branch can never add two name columns, because reaching it means at most one box is
			' ticked.
			If ChkBoxFname.Checked = True And ChkBoxLname.Checked = True Then
				ListViewLog.Columns.Add("name", 220, HorizontalAlignment.Left)
			Else
				If ChkBoxFname.Checked = True Then ListViewLog.Columns.Add("name", 160, HorizontalAlignment.Left)
				If ChkBoxLname.Checked = True Then ListViewLog.Columns.Add("name", 180, HorizontalAlignment.Left)
			End If
			If ChkBoxTr2m.Checked = True Then ListViewLog.Columns.Add("rept-to-me", 160, HorizontalAlignment.Left)
			If ChkBoxMr2t.Checked = True Then ListViewLog.Columns.Add("rept-to-them", 160, HorizontalAlignment.Left)
			If ChkBoxCallPrfx.Checked = True Then ListViewLog.Columns.Add("call-prefix", 130, HorizontalAlignment.Left)
			If ChkBoxLogName.Checked = True Then ListViewLog.Columns.Add("log-name", 200, HorizontalAlignment.Left)
			If ChkBoxNotes.Checked = True Then ListViewLog.Columns.Add("notes", 265, HorizontalAlignment.Left)
			If ChkBoxVanity.Checked = True Then ListViewLog.Columns.Add("vanity", 80, HorizontalAlignment.Left)
			If ChkBoxXcity.Checked = True Then ListViewLog.Columns.Add("city-xmtr", 180, HorizontalAlignment.Left)
			If ChkBoxXcounty.Checked = True Then ListViewLog.Columns.Add("county-xmtr", 170, HorizontalAlignment.Left)
			If ChkBoxXstate.Checked = True Then ListViewLog.Columns.Add("st-xmtr", 100, HorizontalAlignment.Left)
			If ChkBoxXcountry.Checked = True Then ListViewLog.Columns.Add("country-xmtr", 170, HorizontalAlignment.Left)
			If ChkBoxX3rdParty.Checked = True Then ListViewLog.Columns.Add("3rd-p", 70, HorizontalAlignment.Left)
			If ChkBoxXcontinent.Checked = True Then ListViewLog.Columns.Add("continent-xmtr", 160, HorizontalAlignment.Left)
			If ChkBoxXlat.Checked = True Then ListViewLog.Columns.Add("latitude", 90, HorizontalAlignment.Left)
			If ChkBoxXlong.Checked = True Then ListViewLog.Columns.Add("longitude", 110, HorizontalAlignment.Left)
			If ChkBoxSota.Checked = True Then ListViewLog.Columns.Add("sota", 120, HorizontalAlignment.Left)
			If ChkBoxXdist.Checked = True Then ListViewLog.Columns.Add("dist", 75, HorizontalAlignment.Left)
			If ChkBoxXitu.Checked = True Then ListViewLog.Columns.Add("itu-z", 65, HorizontalAlignment.Left)
			If ChkBoxXcqwaz.Checked = True Then ListViewLog.Columns.Add("cq-z", 65, HorizontalAlignment.Left)
			If ChkBoxXtdT2utc.Checked = True Then ListViewLog.Columns.Add("td-utc", 80, HorizontalAlignment.Left)
			If ChkBoxXtdT2m.Checked = True Then ListViewLog.Columns.Add("td-me", 75, HorizontalAlignment.Left)
			If ChkBoxXcap.Checked = True Then ListViewLog.Columns.Add("capital", 180, HorizontalAlignment.Left)
			If ChkBoxXnumHams.Checked = True Then ListViewLog.Columns.Add("# hams", 90, HorizontalAlignment.Left)
			If ChkBoxXgrid.Checked = True Then ListViewLog.Columns.Add("grid", 105, HorizontalAlignment.Left)
			If ChkBoxXarrlSect.Checked = True Then ListViewLog.Columns.Add("section", 90, HorizontalAlignment.Left)
			' The header text keeps its two leading spaces in the list view. The name stored in
			' CollectionOfColNames is trimmed to "iota".
			If ChkBoxXiota.Checked = True Then ListViewLog.Columns.Add("  iota", 95, HorizontalAlignment.Left)
			If ChkBoxBand.Checked = True Then ListViewLog.Columns.Add("band", 80, HorizontalAlignment.Left)
			If ChkBoxMode.Checked = True Then ListViewLog.Columns.Add("mode", 100, HorizontalAlignment.Left)
			If ChkBoxFreq.Checked = True Then ListViewLog.Columns.Add("frequency", 150, HorizontalAlignment.Left)
			If ChkBoxHowCont.Checked = True Then ListViewLog.Columns.Add("how-contacted", 170, HorizontalAlignment.Left)
			If ChkBoxSatYn.Checked = True Then ListViewLog.Columns.Add("sat", 50, HorizontalAlignment.Left)
			If ChkBoxSatName.Checked = True Then ListViewLog.Columns.Add("sat-name", 175, HorizontalAlignment.Left)
			If ChkBoxmobileYn.Checked = True Then ListViewLog.Columns.Add("mobile", 85, HorizontalAlignment.Left)
			If ChkBoxEchoLinkYn.Checked = True Then ListViewLog.Columns.Add("echo", 100, HorizontalAlignment.Left)
			If ChkBoxIrlpYn.Checked = True Then ListViewLog.Columns.Add("irlp", 50, HorizontalAlignment.Left)
			If ChkBoxQslM.Checked = True Then ListViewLog.Columns.Add("qsl-mngr", 135, HorizontalAlignment.Left)
			If ChkBoxDtQslS.Checked = True Then ListViewLog.Columns.Add("dt-qsl-sent", 140, HorizontalAlignment.Left)
			If ChkBoxQslSentYn.Checked = True Then ListViewLog.Columns.Add("qsl-s", 65, HorizontalAlignment.Left)
			If ChkBoxQslRcvdYn.Checked = True Then ListViewLog.Columns.Add("qsl-r", 65, HorizontalAlignment.Left)
			If ChkBoxQsoConfReqYn.Checked = True Then ListViewLog.Columns.Add("qso-cr", 80, HorizontalAlignment.Left)
			If ChkBoxQsoConfYn.Checked = True Then ListViewLog.Columns.Add("qso-c", 70, HorizontalAlignment.Left)
			If ChkBoxPrevCall.Checked = True Then ListViewLog.Columns.Add("prev-call", 135, HorizontalAlignment.Left)
			If ChkBoxTypeStation.Checked = True Then ListViewLog.Columns.Add("type-station", 145, HorizontalAlignment.Left)
			If ChkBoxClass.Checked = True Then ListViewLog.Columns.Add("class", 145, HorizontalAlignment.Left)
			If ChkBoxClubTrustee.Checked = True Then ListViewLog.Columns.Add("trustee", 135, HorizontalAlignment.Left)
			If ChkBoxTtNo.Checked = True Then ListViewLog.Columns.Add("1010 #", 90, HorizontalAlignment.Left)
			If ChkBoxFistNo.Checked = True Then ListViewLog.Columns.Add("fist #", 90, HorizontalAlignment.Left)
			If ChkBoxDtLic.Checked = True Then ListViewLog.Columns.Add("licensed", 130, HorizontalAlignment.Left)
			If ChkBoxDtLicExp.Checked = True Then ListViewLog.Columns.Add("lic-expires", 130, HorizontalAlignment.Left)
			If ChkBoxAge.Checked = True Then ListViewLog.Columns.Add("age", 55, HorizontalAlignment.Left)
			If ChkBoxPh.Checked = True Then ListViewLog.Columns.Add("phone", 155, HorizontalAlignment.Left)
			If ChkBoxEmail.Checked = True Then ListViewLog.Columns.Add("email", 260, HorizontalAlignment.Left)
			If ChkBoxWebsite.Checked = True Then ListViewLog.Columns.Add("website", 240, HorizontalAlignment.Left)
			If ChkBoxYlYn.Checked = True Then ListViewLog.Columns.Add("YL", 50, HorizontalAlignment.Left)
			If ChkBoxQrpYn.Checked = True Then ListViewLog.Columns.Add("qrp", 50, HorizontalAlignment.Left)
			If ChkBoxQcwaNo.Checked = True Then ListViewLog.Columns.Add("qcwa #", 90, HorizontalAlignment.Left)
			If ChkBoxMyRig.Checked = True Then ListViewLog.Columns.Add("my-rig", 150, HorizontalAlignment.Left)
			If ChkBoxMyAnt.Checked = True Then ListViewLog.Columns.Add("my-antenna", 170, HorizontalAlignment.Left)
			If ChkBoxMyLoc.Checked = True Then ListViewLog.Columns.Add("my-location", 170, HorizontalAlignment.Left)
			If ChkBoxMyXmtrPower.Checked = True Then ListViewLog.Columns.Add("my-power", 120, HorizontalAlignment.Left)
			If ChkBoxMyLat.Checked = True Then ListViewLog.Columns.Add("my-lat", 90, HorizontalAlignment.Left)
			If ChkBoxMyLong.Checked = True Then ListViewLog.Columns.Add("my-long", 110, HorizontalAlignment.Left)
			If ChkBoxTdMe2utc.Checked = True Then ListViewLog.Columns.Add("my-td", 75, HorizontalAlignment.Left)
			If ChkBoxMyQrpYn.Checked = True Then ListViewLog.Columns.Add("me-qrp", 85, HorizontalAlignment.Left)
			If ChkBoxHstreet.Checked = True Then ListViewLog.Columns.Add("street-home", 250, HorizontalAlignment.Left)
			If ChkBoxHcity.Checked = True Then ListViewLog.Columns.Add("city-home", 180, HorizontalAlignment.Left)
			If ChkBoxHcounty.Checked = True Then ListViewLog.Columns.Add("county-home", 170, HorizontalAlignment.Left)
			If ChkBoxHstate.Checked = True Then ListViewLog.Columns.Add("st-home", 60, HorizontalAlignment.Left)
			If ChkBoxHzip.Checked = True Then ListViewLog.Columns.Add("zip-home", 110, HorizontalAlignment.Left)
			If ChkBoxHcountry.Checked = True Then ListViewLog.Columns.Add("country-home", 170, HorizontalAlignment.Left)

			'================================================================================================
			' now we need to Populate the collection of COL NAMES & INDEXES which will be used when sorting
			'================================================================================================
			CollectionOfColNames = New Collection

			' VB Collection items are 1-based, so item k holds the trimmed header of column k-1.
			' For columns key, call and band, the names are "key", "call", "band" and Item(1) is
			' "key".
			For ListViewColNo = 0 To ListViewLog.Columns.Count - 1
				CollectionOfColNames.Add(ListViewLog.Columns(ListViewColNo).Text.Trim)
			Next

			' Holds the matching 0-based column positions. With three columns the items are 0, 1,
			' 2, so Item(k) of this collection pairs with Item(k) of the name collection.
			CollectionOfColIndexes = New Collection

			For ListViewColNo = 0 To ListViewLog.Columns.Count - 1
				CollectionOfColIndexes.Add(ListViewColNo)
			Next

			'   fill the array which holds the max column widths while printing etc with
			For ListViewColNo = 1 To ListViewLog.Columns.Count
				' The width array is 1-based, shifted by one from the column index. With columns
				' key, call and band, ArrMaxColWidths(1)=0, (2)=180 and (3)=80. Entries above the
				' column count are left untouched.
				ArrMaxColWidths(ListViewColNo) = ListViewLog.Columns(ListViewColNo - 1).Width
			Next

			' Set only after the columns and collections were all built; an exception above jumps
			' to the Catch and leaves this flag as it was.
			ListViewBoxHasColumns = True

		Catch ex As Exception
			' Same error pattern as the other methods: the method name goes into MessageBoxText
			' and CommonErrorAbortRoutine takes over.
			Dim exMessage As String = ex.Message.ToString
			MessageBoxText = "FormSelF  ..  " & "Create-ListView-Columns." + vbCrLf + vbCrLf + exMessage
			Call CommonErrorAbortRoutine()

		End Try

	End Sub

	''' <summary>
	''' Ticks each check box whose field name appears in LogDefMmListBoxColNames. It only ever sets
	''' boxes to True, so a box already ticked stays ticked even if its name is absent. Boxes whose
	''' names are not found keep their prior state. An empty list therefore changes nothing.
	''' </summary>
	Private Sub InitializeCheckBoxes()
		'--------------------------------------------------------------------
		'  There are three different versions happening here, depending on
		'   how ListView columns were initially setup in Form[ReportBoxList]
		'--------------------------------------------------------------------
		Try
			' A name matches only when it has a tilde on both sides. The appended tilde gives the
			' last name in the list its closing delimiter, so a list ending in "band" becomes
			' "...~band~" and matches "~band~".
			Dim TmpStr As String = LogDefMmListBoxColNames & "~"   ' add post delimeter to search for microlog Names only :(

			' Stays True while the boxes are being set. If an exception is raised before the reset
			' below, the flag is left True.
			InitializingTheForm = True

			' The surrounding tildes prevent partial hits: "~call~" does not match inside
			' "~call-prefix~" or "~prev-call~". Matching ignores case under the current culture,
			' so "~CALL~" also ticks the box.
			If TmpStr.IndexOf("~call~", StringComparison.CurrentCultureIgnoreCase) >= 0 Then ChkBoxCall.Checked = True
			If TmpStr.IndexOf("~date-utc~", StringComparison.CurrentCultureIgnoreCase) >= 0 Then ChkBoxUtcDt.Checked = True
			If TmpStr.IndexOf("~time-utc~", StringComparison.CurrentCultureIgnoreCase) >= 0 Then ChkBoxUtcTime.Checked = True
			If TmpStr.IndexOf("~date-local~", StringComparison.CurrentCultureIgnoreCase) >= 0 Then ChkBoxLocDt.Checked = True
			If TmpStr.IndexOf("~time-local~", StringComparison.CurrentCultureIgnoreCase) >= 0 Then ChkBoxLocTime.Checked = True
			' Fname and Lname are separate tokens. A list holding both ticks both boxes, the same
			' as "~FLname~" below.
			If TmpStr.IndexOf("~Fname~", StringComparison.CurrentCultureIgnoreCase) >= 0 Then ChkBoxFname.Checked = True
			If TmpStr.IndexOf("~Lname~", StringComparison.CurrentCultureIgnoreCase) >= 0 Then ChkBoxLname.Checked = True
			' One combined token ticks both name boxes. CreateListViewColumns then builds a single
			' 220-wide "name" column.
			If TmpStr.IndexOf("~FLname~", StringComparison.CurrentCultureIgnoreCase) >= 0 Then
				ChkBoxFname.Checked = True
				ChkBoxLname.Checked = True
			End If
			If TmpStr.IndexOf("~rept-to-me~", StringComparison.CurrentCultureIgnoreCase) >= 0 Then ChkBoxTr2m.Checked = True
			If TmpStr.IndexOf("~rept-to-them~", StringComparison.CurrentCultureIgnoreCase) >= 0 Then ChkBoxMr2t.Checked = True
			If TmpStr.IndexOf("~call-prefix~", StringComparison.CurrentCultureIgnoreCase) >= 0 Then ChkBoxCallPrfx.Checked = True
			If TmpStr.IndexOf("~log-name~", StringComparison.CurrentCultureIgnoreCase) >= 0 Then ChkBoxLogName.Checked = True
			If TmpStr.IndexOf("~notes~", StringComparison.CurrentCultureIgnoreCase) >= 0 Then ChkBoxNotes.Checked = True
			If TmpStr.IndexOf("~vanity~", StringComparison.CurrentCultureIgnoreCase) >= 0 Then ChkBoxVanity.Checked = True
			If TmpStr.IndexOf("~city-xmtr~", StringComparison.CurrentCultureIgnoreCase) >= 0 Then ChkBoxXcity.Checked = True
			If TmpStr.IndexOf("~county-xmtr~", StringComparison.CurrentCultureIgnoreCase) >= 0 Then ChkBoxXcounty.Checked = True
			If TmpStr.IndexOf("~st-xmtr~", StringComparison.CurrentCultureIgnoreCase) >= 0 Then ChkBoxXstate.Checked = True
			If TmpStr.IndexOf("~country-xmtr~", StringComparison.CurrentCultureIgnoreCase) >= 0 Then ChkBoxXcountry.Checked = True
			If TmpStr.IndexOf("~3rd-p~", StringComparison.CurrentCultureIgnoreCase) >= 0 Then ChkBoxX3rdParty.Checked = True
			If TmpStr.IndexOf("~continent-xmtr~", StringComparison.CurrentCultureIgnoreCase) >= 0 Then ChkBoxXcontinent.Checked = True
			If TmpStr.IndexOf("~latitude~", StringComparison.CurrentCultureIgnoreCase) >= 0 Then ChkBoxXlat.Checked = True
			If TmpStr.IndexOf("~longitude~", StringComparison.CurrentCultureIgnoreCase) >= 0 Then ChkBoxXlong.Checked = True
			If TmpStr.IndexOf("~sota~", StringComparison.CurrentCultureIgnoreCase) >= 0 Then ChkBoxSota.Checked = True
			If TmpStr.IndexOf("~dist~", StringComparison.CurrentCultureIgnoreCase) >= 0 Then ChkBoxXdist.Checked = True
			If TmpStr.IndexOf("~itu-z~", StringComparison.CurrentCultureIgnoreCase) >= 0 Then ChkBoxXitu.Checked = True
			If TmpStr.IndexOf("~cq-z~", StringComparison.CurrentCultureIgnoreCase) >= 0 Then ChkBoxXcqwaz.Checked = True
			' For some fields the stored tokens differ from the column headers
			' CreateListViewColumns writes. This token ticks ChkBoxXtdT2utc, whose column header
			' is "td-utc", so tokens follow the stored list's naming, not the header text.
			If TmpStr.IndexOf("~time-diff-to-utc~", StringComparison.CurrentCultureIgnoreCase) >= 0 Then ChkBoxXtdT2utc.Checked = True
			If TmpStr.IndexOf("~time-diff-to-me~", StringComparison.CurrentCultureIgnoreCase) >= 0 Then ChkBoxXtdT2m.Checked = True
			If TmpStr.IndexOf("~capital~", StringComparison.CurrentCultureIgnoreCase) >= 0 Then ChkBoxXcap.Checked = True
			If TmpStr.IndexOf("~# hams~", StringComparison.CurrentCultureIgnoreCase) >= 0 Then ChkBoxXnumHams.Checked = True
			If TmpStr.IndexOf("~grid~", StringComparison.CurrentCultureIgnoreCase) >= 0 Then ChkBoxXgrid.Checked = True
			If TmpStr.IndexOf("~section~", StringComparison.CurrentCultureIgnoreCase) >= 0 Then ChkBoxXarrlSect.Checked = True
			If TmpStr.IndexOf("~iota~", StringComparison.CurrentCultureIgnoreCase) >= 0 Then ChkBoxXiota.Checked = True
			If TmpStr.IndexOf("~band~", StringComparison.CurrentCultureIgnoreCase) >= 0 Then ChkBoxBand.Checked = True
			If TmpStr.IndexOf("~mode~", StringComparison.CurrentCultureIgnoreCase) >= 0 Then ChkBoxMode.Checked = True
			If TmpStr.IndexOf("~frequency~", StringComparison.CurrentCultureIgnoreCase) >= 0 Then ChkBoxFreq.Checked = True
			If TmpStr.IndexOf("~how-contacted~", StringComparison.CurrentCultureIgnoreCase) >= 0 Then ChkBoxHowCont.Checked = True
			' The closing tilde keeps "~sat~" from matching inside "~sat-name~". Each of the two
			' boxes is ticked only by its own token.
			If TmpStr.IndexOf("~sat~", StringComparison.CurrentCultureIgnoreCase) >= 0 Then ChkBoxSatYn.Checked = True
			If TmpStr.IndexOf("~sat-name~", StringComparison.CurrentCultureIgnoreCase) >= 0 Then ChkBoxSatName.Checked = True
			If TmpStr.IndexOf("~mobile~", StringComparison.CurrentCultureIgnoreCase) >= 0 Then ChkBoxmobileYn.Checked = True
			' Ticks the box whose column header is "echo"; the stored token is the longer name.
			If TmpStr.IndexOf("~echolink~", StringComparison.CurrentCultureIgnoreCase) >= 0 Then ChkBoxEchoLinkYn.Checked = True
			If TmpStr.IndexOf("~irlp~", StringComparison.CurrentCultureIgnoreCase) >= 0 Then ChkBoxIrlpYn.Checked = True
			If TmpStr.IndexOf("~qsl-mngr~", StringComparison.CurrentCultureIgnoreCase) >= 0 Then ChkBoxQslM.Checked = True
			' Ticks the box whose header is "dt-qsl-sent".
			If TmpStr.IndexOf("~date-qsl-sent~", StringComparison.CurrentCultureIgnoreCase) >= 0 Then ChkBoxDtQslS.Checked = True
			If TmpStr.IndexOf("~qsl-s~", StringComparison.CurrentCultureIgnoreCase) >= 0 Then ChkBoxQslSentYn.Checked = True
			If TmpStr.IndexOf("~qsl-r~", StringComparison.CurrentCultureIgnoreCase) >= 0 Then ChkBoxQslRcvdYn.Checked = True
			' "~qso-conf~" on the next line cannot match inside "~qso-conf-req~", because the text
			' after "conf" there is "-", not "~". The two boxes are therefore independent.
			If TmpStr.IndexOf("~qso-conf-req~", StringComparison.CurrentCultureIgnoreCase) >= 0 Then ChkBoxQsoConfReqYn.Checked = True
			If TmpStr.IndexOf("~qso-conf~", StringComparison.CurrentCultureIgnoreCase) >= 0 Then ChkBoxQsoConfYn.Checked = True
			If TmpStr.IndexOf("~prev-call~", StringComparison.CurrentCultureIgnoreCase) >= 0 Then ChkBoxPrevCall.Checked = True
			If TmpStr.IndexOf("~type-station~", StringComparison.CurrentCultureIgnoreCase) >= 0 Then ChkBoxTypeStation.Checked = True
			If TmpStr.IndexOf("~class~", StringComparison.CurrentCultureIgnoreCase) >= 0 Then ChkBoxClass.Checked = True
			If TmpStr.IndexOf("~trustee~", StringComparison.CurrentCultureIgnoreCase) >= 0 Then ChkBoxClubTrustee.Checked = True
			If TmpStr.IndexOf("~1010 #~", StringComparison.CurrentCultureIgnoreCase) >= 0 Then ChkBoxTtNo.Checked = True
			If TmpStr.IndexOf("~fist #~", StringComparison.CurrentCultureIgnoreCase) >= 0 Then ChkBoxFistNo.Checked = True
			If TmpStr.IndexOf("~licensed~", StringComparison.CurrentCultureIgnoreCase) >= 0 Then ChkBoxDtLic.Checked = True
			If TmpStr.IndexOf("~lic-expires~", StringComparison.CurrentCultureIgnoreCase) >= 0 Then ChkBoxDtLicExp.Checked = True
			If TmpStr.IndexOf("~age~", StringComparison.CurrentCultureIgnoreCase) >= 0 Then ChkBoxAge.Checked = True
			If TmpStr.IndexOf("~phone~", StringComparison.CurrentCultureIgnoreCase) >= 0 Then ChkBoxPh.Checked = True
			If TmpStr.IndexOf("~email~", StringComparison.CurrentCultureIgnoreCase) >= 0 Then ChkBoxEmail.Checked = True
			If TmpStr.IndexOf("~website~", StringComparison.CurrentCultureIgnoreCase) >= 0 Then ChkBoxWebsite.Checked = True
			If TmpStr.IndexOf("~YL~", StringComparison.CurrentCultureIgnoreCase) >= 0 Then ChkBoxYlYn.Checked = True
			If TmpStr.IndexOf("~qrp~", StringComparison.CurrentCultureIgnoreCase) >= 0 Then ChkBoxQrpYn.Checked = True
			If TmpStr.IndexOf("~qcwa #~", StringComparison.CurrentCultureIgnoreCase) >= 0 Then ChkBoxQcwaNo.Checked = True
			If TmpStr.IndexOf("~my-rig~", StringComparison.CurrentCultureIgnoreCase) >= 0 Then ChkBoxMyRig.Checked = True
			If TmpStr.IndexOf("~my-antenna~", StringComparison.CurrentCultureIgnoreCase) >= 0 Then ChkBoxMyAnt.Checked = True
			If TmpStr.IndexOf("~my-location~", StringComparison.CurrentCultureIgnoreCase) >= 0 Then ChkBoxMyLoc.Checked = True
			If TmpStr.IndexOf("~my-power~", StringComparison.CurrentCultureIgnoreCase) >= 0 Then ChkBoxMyXmtrPower.Checked = True
			If TmpStr.IndexOf("~my-lat~", StringComparison.CurrentCultureIgnoreCase) >= 0 Then ChkBoxMyLat.Checked = True
			If TmpStr.IndexOf("~my-long~", StringComparison.CurrentCultureIgnoreCase) >= 0 Then ChkBoxMyLong.Checked = True
			' Ticks ChkBoxTdMe2utc, whose column header is "my-td".
			If TmpStr.IndexOf("~time-diff-me-to-utc~", StringComparison.CurrentCultureIgnoreCase) >= 0 Then ChkBoxTdMe2utc.Checked = True
			If TmpStr.IndexOf("~me-qrp~", StringComparison.CurrentCultureIgnoreCase) >= 0 Then ChkBoxMyQrpYn.Checked = True
			If TmpStr.IndexOf("~street-home~", StringComparison.CurrentCultureIgnoreCase) >= 0 Then ChkBoxHstreet.Checked = True
			If TmpStr.IndexOf("~city-home~", StringComparison.CurrentCultureIgnoreCase) >= 0 Then ChkBoxHcity.Checked = True
			If TmpStr.IndexOf("~county-home~", StringComparison.CurrentCultureIgnoreCase) >= 0 Then ChkBoxHcounty.Checked = True
			If TmpStr.IndexOf("~st-home~", StringComparison.CurrentCultureIgnoreCase) >= 0 Then ChkBoxHstate.Checked = True
			If TmpStr.IndexOf("~zip-home~", StringComparison.CurrentCultureIgnoreCase) >= 0 Then ChkBoxHzip.Checked = True
			If TmpStr.IndexOf("~country-home~", StringComparison.CurrentCultureIgnoreCase) >= 0 Then ChkBoxHcountry.Checked = True

			' Reached only when every check above ran without an exception.
			InitializingTheForm = False

		Catch ex As Exception
			' Same error reporting as the other methods, tagged with this method's name.
			Dim exMessage As String = ex.Message.ToString
			MessageBoxText = "FormSelF  ..  " & "Initialize-Check-Boxes" + vbCrLf + vbCrLf + exMessage
			Call CommonErrorAbortRoutine()

		End Try

	End Sub

	''' <summary>
	''' Draws one page: PrtHdr near the top, one blank line, then each of ArrPrtLine(1) to
	''' ArrPrtLine(NumPrtLines) on its own line. e.HasMorePages is never set, so the whole report
	''' goes out as a single page. When done, the handler disposes its font and brush and then the
	''' PrintDocumentX it was raised by.
	''' </summary>
	Private Sub PrintDocumentX_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocumentX.PrintPage
		Try
			Dim FontFam As FontFamily
			Dim CourFont As Font
			Dim LineHeight As Single
			Dim RowCursor As Single
			Dim ColCursor As Single
			Dim Fname As String
			Dim NoSpacesLine As String

			Dim FontName As String = FontDialogX.Font.Name
			' Font.Size is a Single and VB converts it to Integer by rounding half to even. A
			' dialog size of 10.5 becomes 10, and 11.5 becomes 12.
			Dim FontSize As Integer = FontDialogX.Font.Size

			' Cleared on every page so the result reflects only this scan of the installed fonts.
			CourierFontExists = False

			' Checks every installed family. Any name that contains "Courier New", ignoring case,
			' counts as a match, not only an exact name.
			For Each FontFam In FontFamily.Families
				Fname = FontFam.Name
				If Fname.IndexOf("Courier New", StringComparison.CurrentCultureIgnoreCase) >= 0 Then
					CourierFontExists = True
				End If
			Next

			' Courier New at size 12 takes priority whenever it is found; the dialog's font is
			' only a fallback. Courier New is fixed-pitch, so every character in a line has the
			' same width.
			If CourierFontExists = True Then
				CourFont = New Font("Courier New", 12)     ' specify the font for the report
			Else
				CourFont = New Font(FontName, FontSize)    ' use whatever previously specified font
			End If
			' Font.Height is the line spacing of the font; one extra unit is added between rows.
			LineHeight = CourFont.Height + 1

			Dim StringBrush As New SolidBrush(Color.Black)
			ColCursor = 0
			' The header goes at x 0 and y LineHeight + 10. With a font height of 18, LineHeight
			' is 19 and the header is drawn at y 29.
			RowCursor = LineHeight + 10                     ' 10 is some arbitrary value to avoid being right ON the edge
			Dim PrintPos As New PointF(ColCursor, RowCursor)
			e.Graphics.DrawString(PrtHdr, CourFont, StringBrush, PrintPos)   'print the report's HEADER

			'======================================
			' now print the DETAIL from the array
			'======================================
			RowCursor += LineHeight                         ' skip a line
			PrintPos = New PointF(ColCursor, RowCursor)
			' Drawing an empty string leaves no mark; this row stays blank between the header and
			' the detail lines.
			e.Graphics.DrawString("", CourFont, StringBrush, PrintPos)
			' RowCursor is advanced before each draw. Continuing the example, the blank row is at
			' 48 and the first detail line at 67, then 86, and so on. With NumPrtLines at zero,
			' only the header is printed.
			For LineCnt = 1 To NumPrtLines
				NoSpacesLine = ArrPrtLine(LineCnt)          ' print a detail line
				RowCursor += LineHeight
				PrintPos = New PointF(ColCursor, RowCursor)
				e.Graphics.DrawString(NoSpacesLine, CourFont, StringBrush, PrintPos)
			Next

			' The font and brush are created on every page, so they are released here. After this
			' the handler also disposes PrintDocumentX itself, since the report is one page.
			CourFont.Dispose()
			StringBrush.Dispose()

			'=======================================================
			' at the end of everything , dispose of the ALLOCATION
			'=======================================================
			PrintDocumentX.Dispose()

		Catch ex As Exception
			' Same error reporting as the other methods.
			Dim exMessage As String = ex.Message.ToString
			MessageBoxText = "FormSelF  ..  " & "Print-DocumentX-PrintPage" & vbCrLf + vbCrLf + exMessage
			Call CommonErrorAbortRoutine()

		End Try

	End Sub

End Class
