' Exports the log records selected in ListViewLog to a comma-separated text file named
' LogFile.txt, in a folder the user picks. A header row of column names is written first. Then,
' for each selected item, the key in its first column is used to query HamLogTable through
' CreateConnectionToDb, which leaves its results in the shared DbDataReader, DbConnection and
' FoundDbRecords. Each matching row becomes one line of quoted fields, in the same order as the
' header. Option Compare Text makes the string comparisons below case-insensitive, including the
' key check and the "yes" test on the dialog reply.
Option Compare Text

Imports System.Drawing.Text
Imports System.IO
Imports System.Data
Imports System.Data.OleDb
Imports VB = Microsoft.VisualBasic

Partial Public Class FormPrtQ
    Inherits System.Windows.Forms.Form

	'=====================================================================================
	Private Sub CreateAnAsciiFile()
		Try

			' Hides the count label left over from an earlier run so it only reappears once rows
			' are being written.
			LabDone.Visible = False

			Dim ItmX As ListViewItem
			' CurrentRec holds one field value at a time, and CurrentString collects the whole
			' output line before it is written.
			Dim CurrentRec As String
			Dim LogRecKeyYmdHmNnnn As String
			Dim CurrentString As String
			' DoneCount counts written rows only, not selected items; it drives the progress label
			' and decides whether "finished" is shown.
			Dim DoneCount As Long
			Dim PatFil1 As String
			Dim PatFil2 As String

			' With nothing selected, the method jumps to the shared exit label with DoneCount
			' still zero, so no file is created and "finished" is not shown.
			If ListViewLog.SelectedItems.Count < 1 Then GoTo EnableControls

			' The shared text-files folder is created if it is absent, before the folder dialog
			' opens.
			If Not My.Computer.FileSystem.DirectoryExists(PathOfDocTxtFilesDir) _
					 Then My.Computer.FileSystem.CreateDirectory(PathOfDocTxtFilesDir)

			' The dialog starts at the desktop root with a fixed folder preselected; only the
			' folder is chosen here, because the file name is fixed below.
			With FolderBrowserDialog1
				.Description = "  Select the folder where you want to save the (ascii) file .. then click (ok)."
				.RootFolder = Environment.SpecialFolder.Desktop
				.SelectedPath = "C:\MicroLog Files (4p1)" & IO.Path.DirectorySeparatorChar & "TextFiles"
			End With

			Dim Result As DialogResult = FolderBrowserDialog1.ShowDialog()
			' On cancel, the task combo goes back to its first entry and focus moves to
			' PanelNoFoc. The method returns without reaching EnableControls or ButtonExit_Click,
			' so the form stays open.
			If Result <> Windows.Forms.DialogResult.OK Then
				Me.Refresh()
				ComboTask.SelectedIndex = 0
				PanelNoFoc.Select()
				Exit Sub
			End If

			Me.Refresh()
			' The output name is always LogFile.txt in the chosen folder; for example, choosing
			' C:\X gives C:\X\LogFile.txt.
			FullNameOfAsciiFile = FolderBrowserDialog1.SelectedPath & IO.Path.DirectorySeparatorChar & "LogFile" & ".txt"

			' An existing file is only replaced after the user confirms through the shared warning
			' dialog.
			If File.Exists(FullNameOfAsciiFile) Then

				PatFil1 = FullNameOfAsciiFile & vbCrLf & vbCrLf _
						& "already exists." & vbCrLf & vbCrLf _
						& "Do you want to over-write the existing file ?"
				PatFil2 = "   Do you want to replace the existing file ?"
				MessageBoxText = PatFil1
				MessageBoxTitleBar = PatFil2
				' The dialog reports the user's choice through the shared MessageBoxResponse. Any
				' reply other than "yes" (compared without regard to case) skips the export and
				' goes to the exit label.
				DispWarningOrNoteDialogBox("h", "N", "W", MessageBoxTitleBar, True, False, "no")
				If MessageBoxResponse <> "yes" Then GoTo EnableControls
			End If

			' Runs only when the file still exists after the user agreed to replace it, so the
			' writer below starts with an empty file.
			If File.Exists(FullNameOfAsciiFile) Then
				My.Computer.FileSystem.DeleteFile(FullNameOfAsciiFile)
			End If

			Dim AsciiFileName As String = FullNameOfAsciiFile
			' StreamWriter writes UTF-8 by default, so any non-ASCII characters in the log end up
			' as multi-byte sequences in the file.
			Dim MyWriterText As New System.IO.StreamWriter(AsciiFileName)

			' The header wraps each column name in double quotes and follows each one with a
			' comma, except the last. Its order must match the field order in the row loop, so a
			' new column has to be added in both places.
			CurrentString = """LogRecKeyYmdHmNnnn"","
			CurrentString = CurrentString & """HisCall"","
			CurrentString = CurrentString & """UtcQsoDateYmd"","
			CurrentString = CurrentString & """UtcQsoTimeHm"","
			CurrentString = CurrentString & """LocalQsoDateYmd"","
			CurrentString = CurrentString & """LocalQsoTimeHm"","
			CurrentString = CurrentString & """FirstName"","
			CurrentString = CurrentString & """LastName"","
			CurrentString = CurrentString & """StreetHomeLoc"","
			CurrentString = CurrentString & """CityHomeLoc"","
			CurrentString = CurrentString & """CountyHomeLoc"","
			CurrentString = CurrentString & """StateCodeHomeLoc"","
			CurrentString = CurrentString & """ZipHomeLoc"","
			CurrentString = CurrentString & """CountryHomeLoc"","
			CurrentString = CurrentString & """CityXmtrLoc"","
			CurrentString = CurrentString & """CountyXmtrLoc"","
			CurrentString = CurrentString & """StateCodeXmtrLoc"","
			CurrentString = CurrentString & """CountryXmtrLoc"","
			CurrentString = CurrentString & """ContinentXmtrLoc"","
			CurrentString = CurrentString & """VanityCallYn"","
			CurrentString = CurrentString & """Age"","
			CurrentString = CurrentString & """DateLicensed"","
			CurrentString = CurrentString & """DateLicExpires"","
			CurrentString = CurrentString & """PhoneHomeLoc"","
			CurrentString = CurrentString & """EmailHomeLoc"","
			CurrentString = CurrentString & """Website"","
			CurrentString = CurrentString & """ArrlSectCodeXmtrLoc"","
			CurrentString = CurrentString & """ThirdPartyYn"","
			CurrentString = CurrentString & """CapitalXmtrLoc"","
			CurrentString = CurrentString & """SotaCodeXmtrLoc"","
			CurrentString = CurrentString & """NumberOfHamsXmtrLoc"","
			CurrentString = CurrentString & """DxccPrefixXmtrLoc"","
			CurrentString = CurrentString & """ItuZoneXmtrLoc"","
			CurrentString = CurrentString & """CqWazZoneXmtrLoc"","
			CurrentString = CurrentString & """GridXmtrLoc"","
			CurrentString = CurrentString & """TimeDiffHimToUtcXmtrLoc"","
			CurrentString = CurrentString & """TimeDiffHimToMeXmtrLoc"","
			CurrentString = CurrentString & """LatitudeXmtrLoc"","
			CurrentString = CurrentString & """LongitudeXmtrLoc"","
			CurrentString = CurrentString & """IotaCodeXmtrLoc"","
			CurrentString = CurrentString & """BearingXmtrLoc"","
			CurrentString = CurrentString & """DistanceXmtrLoc"","
			CurrentString = CurrentString & """WpxPrefixXmtrLoc"","
			CurrentString = CurrentString & """TenTenNumber"","
			CurrentString = CurrentString & """FistNumber"","
			CurrentString = CurrentString & """QcwaNumber"","
			CurrentString = CurrentString & """HisClass"","
			CurrentString = CurrentString & """PrevCall"","
			CurrentString = CurrentString & """TypeStation"","
			CurrentString = CurrentString & """ClubTrustee"","
			CurrentString = CurrentString & """QslManager"","
			CurrentString = CurrentString & """QrpYn"","
			CurrentString = CurrentString & """YlYn"","

			CurrentString = CurrentString & """MobileYn"","
			CurrentString = CurrentString & """EchoLinkYn"","
			CurrentString = CurrentString & """IrlpYn"","
			CurrentString = CurrentString & """SatelliteYn"","
			CurrentString = CurrentString & """SatelliteName"","

			CurrentString = CurrentString & """HowContact"","
			CurrentString = CurrentString & """QsoBand"","
			CurrentString = CurrentString & """QsoFreq"","
			CurrentString = CurrentString & """QsoMode"","
			CurrentString = CurrentString & """ReptHis2me"","
			CurrentString = CurrentString & """ReptMe2him"","
			CurrentString = CurrentString & """QslSentYn"","
			CurrentString = CurrentString & """DateQslSentYmd"","
			CurrentString = CurrentString & """QslRcvdYn"","
			CurrentString = CurrentString & """QsoConfRequestedYn"","
			CurrentString = CurrentString & """QsoConfirmedYn"","
			CurrentString = CurrentString & """MyLocation"","
			CurrentString = CurrentString & """MyLatitude"","
			CurrentString = CurrentString & """MyLongitude"","
			CurrentString = CurrentString & """MyTimeDiffMeToUtc"","
			CurrentString = CurrentString & """MyRig"","
			CurrentString = CurrentString & """MyXmtrPower"","
			CurrentString = CurrentString & """MyXmtrQrpYn"","
			CurrentString = CurrentString & """MyAntenna"","
			CurrentString = CurrentString & """LogNameShortForm"","
			CurrentString = CurrentString & """Notes"""

			MyWriterText.WriteLine(CurrentString)

			DoneCount = 0
			CurrentString = ""
			' Controls are disabled so the user cannot start another task or exit during the
			' export; EnableControls turns them back on.
			ComboTask.Enabled = False
			ButtonSelAll.Enabled = False
			ButtonQm.Enabled = False
			ButtonExit.Enabled = False
			LabDone.Visible = True

			For Each ItmX In ListViewLog.SelectedItems
				' The record key comes from the first column of the list item, trimmed of padding.
				LogRecKeyYmdHmNnnn = ItmX.SubItems(0).Text.Trim
				' Single quotes in the key are doubled, so a quote inside the key stays part of
				' the SQL literal instead of ending it.
				SqlString = "SELECT * FROM HamLogTable WHERE " _
						& "LogRecKeyYmdHmNnnn = '" _
						& LogRecKeyYmdHmNnnn.Replace("'", "''") & "' "
				' Opens the current log file and runs the query in "read" mode. The loop below
				' relies on the DbDataReader and FoundDbRecords that this call leaves behind.
				CreateConnectionToDb(FullNameOfCurrentLogOpen, SqlString, "read", "N")

				' If a key finds no record, the whole export stops here; rows already written stay
				' in the file, which is still closed below.
				If FoundDbRecords = False Then Exit For

				While DbDataReader.Read
					'-----------------------------------------------------------------------------------------------------
					CurrentRec = DbDataReader.Item("HisCall").ToString.Trim
					' Re-reads the key from the returned row and compares it, case-insensitively,
					' with the requested key. A mismatch leaves both the row loop and the
					' selection loop, which ends the export.
					CurrentRec = DbDataReader.Item("LogRecKeyYmdHmNnnn").ToString.Trim
					If CurrentRec <> LogRecKeyYmdHmNnnn Then Exit For
					'-----------------------------------------------------------------------------------------------------

					CurrentString = """" & CurrentRec.Replace("""", """""") & ""","
					CurrentRec = DbDataReader.Item("HisCall").ToString.Trim
					CurrentString = CurrentString & """" & CurrentRec.Replace("""", """""") & ""","

					CurrentRec = DbDataReader.Item("UtcQsoDateYmd").ToString.Trim				   '"UtcQsoDateYmd",
					' Date columns go through FormatDateForUser before quoting, so the file holds
					' that function's output rather than the stored text. The same applies to
					' LocalQsoDateYmd, DateLicensed, DateLicExpires and DateQslSentYmd.
					CurrentRec = FormatDateForUser(CurrentRec)
					CurrentString = CurrentString & """" & CurrentRec.Replace("""", """""") & ""","

					CurrentRec = DbDataReader.Item("UtcQsoTimeHm").ToString.Trim				   '"UtcQsoTimeHm",
					CurrentString = CurrentString & """" & CurrentRec.Replace("""", """""") & ""","

					CurrentRec = DbDataReader.Item("LocalQsoDateYmd").ToString.Trim			 '"LocalQsoDateYmd",
					CurrentRec = FormatDateForUser(CurrentRec)
					CurrentString = CurrentString & """" & CurrentRec.Replace("""", """""") & ""","

					CurrentRec = DbDataReader.Item("LocalQsoTimeHm").ToString.Trim			 '"LocalQsoTimeHm",
					CurrentString = CurrentString & """" & CurrentRec.Replace("""", """""") & ""","

					CurrentRec = DbDataReader.Item("FirstName").ToString.Trim					   '"FirstName",
					CurrentString = CurrentString & """" & CurrentRec.Replace("""", """""") & ""","

					CurrentRec = DbDataReader.Item("LastName").ToString.Trim						'"LastName",
					CurrentString = CurrentString & """" & CurrentRec.Replace("""", """""") & ""","

					CurrentRec = DbDataReader.Item("StreetHomeLoc").ToString.Trim				 '"StreetHomeLoc",
					CurrentString = CurrentString & """" & CurrentRec.Replace("""", """""") & ""","

					CurrentRec = DbDataReader.Item("CityHomeLoc").ToString.Trim					 '"CityHomeLoc",
					CurrentString = CurrentString & """" & CurrentRec.Replace("""", """""") & ""","

					CurrentRec = DbDataReader.Item("CountyHomeLoc").ToString.Trim				'"CountyHomeLoc",
					CurrentString = CurrentString & """" & CurrentRec.Replace("""", """""") & ""","

					CurrentRec = DbDataReader.Item("StateCodeHomeLoc").ToString.Trim		   '"StateCodeHomeLoc",
					CurrentString = CurrentString & """" & CurrentRec.Replace("""", """""") & ""","

					CurrentRec = DbDataReader.Item("ZipHomeLoc").ToString.Trim					''"ZipHomeLoc",
					CurrentString = CurrentString & """" & CurrentRec.Replace("""", """""") & ""","

					CurrentRec = DbDataReader.Item("CountryHomeLoc").ToString.Trim			   '"CountryHomeLoc",
					' Each Replace collapses one run of two spaces before "(isl" or "(del" to a
					' single space. It is a single pass, so three spaces before "(isl" become two.
					CurrentRec = CurrentRec.Replace("  (isl", " (isl")
					CurrentRec = CurrentRec.Replace("  (del", " (del")
					CurrentString = CurrentString & """" & CurrentRec.Replace("""", """""") & ""","

					CurrentRec = DbDataReader.Item("CityXmtrLoc").ToString.Trim			  '"CityXmtrLoc",
					CurrentString = CurrentString & """" & CurrentRec.Replace("""", """""") & ""","

					CurrentRec = DbDataReader.Item("CountyXmtrLoc").ToString.Trim		   '"CountyXmtrLoc",
					CurrentString = CurrentString & """" & CurrentRec.Replace("""", """""") & ""","

					CurrentRec = DbDataReader.Item("StateCodeXmtrLoc").ToString.Trim		'"StateCodeXmtrLoc",
					CurrentString = CurrentString & """" & CurrentRec.Replace("""", """""") & ""","

					CurrentRec = DbDataReader.Item("CountryXmtrLoc").ToString.Trim		  '"CountryXmtrLoc",
					' Same space clean-up as the home country, applied to the transmitter country.
					CurrentRec = CurrentRec.Replace("  (isl", " (isl")
					CurrentRec = CurrentRec.Replace("  (del", " (del")
					CurrentString = CurrentString & """" & CurrentRec.Replace("""", """""") & ""","

					CurrentRec = DbDataReader.Item("ContinentXmtrLoc").ToString.Trim		 '"ContinentXmtrLoc",
					CurrentString = CurrentString & """" & CurrentRec.Replace("""", """""") & ""","

					CurrentRec = DbDataReader.Item("VanityCallYn").ToString.Trim				  '"VanityCallYn",
					CurrentString = CurrentString & """" & CurrentRec.Replace("""", """""") & ""","

					CurrentRec = DbDataReader.Item("Age").ToString.Trim							  '"Age",
					CurrentString = CurrentString & """" & CurrentRec.Replace("""", """""") & ""","

					CurrentRec = DbDataReader.Item("DateLicensed").ToString.Trim				  '"DateLicensed",
					CurrentRec = FormatDateForUser(CurrentRec)
					CurrentString = CurrentString & """" & CurrentRec.Replace("""", """""") & ""","

					CurrentRec = DbDataReader.Item("DateLicExpires").ToString.Trim			'"DateLicExpires",
					CurrentRec = FormatDateForUser(CurrentRec)
					CurrentString = CurrentString & """" & CurrentRec.Replace("""", """""") & ""","

					CurrentRec = DbDataReader.Item("PhoneHomeLoc").ToString.Trim				  '"PhoneHomeLoc",
					CurrentString = CurrentString & """" & CurrentRec.Replace("""", """""") & ""","

					CurrentRec = DbDataReader.Item("EmailHomeLoc").ToString.Trim				  '"EmailHomeLoc",
					CurrentString = CurrentString & """" & CurrentRec.Replace("""", """""") & ""","

					CurrentRec = DbDataReader.Item("Website").ToString.Trim						  '"Website",
					CurrentString = CurrentString & """" & CurrentRec.Replace("""", """""") & ""","

					CurrentRec = DbDataReader.Item("ArrlSectCodeXmtrLoc").ToString.Trim	   '"ArrlSectCodeXmtrLoc",
					CurrentString = CurrentString & """" & CurrentRec.Replace("""", """""") & ""","

					CurrentRec = DbDataReader.Item("ThirdPartyYn").ToString.Trim		   '"ThirdPartyYn",
					CurrentString = CurrentString & """" & CurrentRec.Replace("""", """""") & ""","

					CurrentRec = DbDataReader.Item("CapitalXmtrLoc").ToString.Trim		   '"CapitalXmtrLoc",
					CurrentString = CurrentString & """" & CurrentRec.Replace("""", """""") & ""","

					CurrentRec = DbDataReader.Item("SotaCodeXmtrLoc").ToString.Trim		   '"SotaCodeXmtrLoc",
					CurrentString = CurrentString & """" & CurrentRec.Replace("""", """""") & ""","

					CurrentRec = DbDataReader.Item("NumberOfHamsXmtrLoc").ToString.Trim   '"NumberOfHamsXmtrLoc",
					CurrentString = CurrentString & """" & CurrentRec.Replace("""", """""") & ""","

					CurrentRec = DbDataReader.Item("DxccPrefixXmtrLoc").ToString.Trim	   '"DxccPrefixXmtrLoc",
					CurrentString = CurrentString & """" & CurrentRec.Replace("""", """""") & ""","

					CurrentRec = DbDataReader.Item("ItuZoneXmtrLoc").ToString.Trim		   '"ItuZoneXmtrLoc",
					CurrentString = CurrentString & """" & CurrentRec.Replace("""", """""") & ""","

					CurrentRec = DbDataReader.Item("CqWazZoneXmtrLoc").ToString.Trim		   '"CqWazZoneXmtrLoc",
					CurrentString = CurrentString & """" & CurrentRec.Replace("""", """""") & ""","

					CurrentRec = DbDataReader.Item("GridXmtrLoc").ToString.Trim				   '"GridXmtrLoc",
					CurrentString = CurrentString & """" & CurrentRec.Replace("""", """""") & ""","

					CurrentRec = DbDataReader.Item("TimeDiffHimToUtcXmtrLoc").ToString.Trim '"TimeDiffHimToUtcXmtrLoc",
					CurrentString = CurrentString & """" & CurrentRec.Replace("""", """""") & ""","

					CurrentRec = DbDataReader.Item("TimeDiffHimToMeXmtrLoc").ToString.Trim  '"TimeDiffHimToMeXmtrLoc",
					CurrentString = CurrentString & """" & CurrentRec.Replace("""", """""") & ""","

					CurrentRec = DbDataReader.Item("LatitudeXmtrLoc").ToString.Trim			'"LatitudeXmtrLoc",
					CurrentString = CurrentString & """" & CurrentRec.Replace("""", """""") & ""","

					CurrentRec = DbDataReader.Item("LongitudeXmtrLoc").ToString.Trim		   '"LongitudeXmtrLoc",
					CurrentString = CurrentString & """" & CurrentRec.Replace("""", """""") & ""","

					CurrentRec = DbDataReader.Item("IotaCodeXmtrLoc").ToString.Trim		   '"IotaCodeXmtrLoc",
					CurrentString = CurrentString & """" & CurrentRec.Replace("""", """""") & ""","

					CurrentRec = DbDataReader.Item("BearingXmtrLoc").ToString.Trim		  '"BearingXmtrLoc",
					CurrentString = CurrentString & """" & CurrentRec.Replace("""", """""") & ""","

					CurrentRec = DbDataReader.Item("DistanceXmtrLoc").ToString.Trim		  '"DistanceXmtrLoc",
					CurrentString = CurrentString & """" & CurrentRec.Replace("""", """""") & ""","

					CurrentRec = DbDataReader.Item("WpxPrefixXmtrLoc").ToString.Trim		  '"WpxPrefixXmtrLoc",
					CurrentString = CurrentString & """" & CurrentRec.Replace("""", """""") & ""","

					CurrentRec = DbDataReader.Item("TenTenNumber").ToString.Trim				'"TenTenNumber",
					CurrentString = CurrentString & """" & CurrentRec.Replace("""", """""") & ""","

					CurrentRec = DbDataReader.Item("FistNumber").ToString.Trim					 '"FistNumber",
					CurrentString = CurrentString & """" & CurrentRec.Replace("""", """""") & ""","

					CurrentRec = DbDataReader.Item("QcwaNumber").ToString.Trim					 '"QcwaNumber",
					CurrentString = CurrentString & """" & CurrentRec.Replace("""", """""") & ""","

					CurrentRec = DbDataReader.Item("HisClass").ToString.Trim					   '"HisClass",
					CurrentString = CurrentString & """" & CurrentRec.Replace("""", """""") & ""","

					CurrentRec = DbDataReader.Item("PrevCall").ToString.Trim					   '"PrevCall",
					CurrentString = CurrentString & """" & CurrentRec.Replace("""", """""") & ""","

					CurrentRec = DbDataReader.Item("TypeStation").ToString.Trim				  '"TypeStation",
					CurrentString = CurrentString & """" & CurrentRec.Replace("""", """""") & ""","

					CurrentRec = DbDataReader.Item("ClubTrustee").ToString.Trim				  '"ClubTrustee",
					CurrentString = CurrentString & """" & CurrentRec.Replace("""", """""") & ""","

					CurrentRec = DbDataReader.Item("QslManager").ToString.Trim				   '"QslManager",
					CurrentString = CurrentString & """" & CurrentRec.Replace("""", """""") & ""","

					CurrentRec = DbDataReader.Item("QrpYn").ToString.Trim						  '"QrpYn",
					CurrentString = CurrentString & """" & CurrentRec.Replace("""", """""") & ""","

					CurrentRec = DbDataReader.Item("YlYn").ToString.Trim						   '"YlYn",
					CurrentString = CurrentString & """" & CurrentRec.Replace("""", """""") & ""","

					' The lower-case name still finds the MobileYn column, because the OleDb
					' reader's name lookup falls back to a case-insensitive match.
					CurrentRec = DbDataReader.Item("mobileYn").ToString.Trim				   '"MobileYn",
					CurrentString = CurrentString & """" & CurrentRec.Replace("""", """""") & ""","

					CurrentRec = DbDataReader.Item("EchoLinkYn").ToString.Trim				 '"EchoLinkYn",
					CurrentString = CurrentString & """" & CurrentRec.Replace("""", """""") & ""","

					CurrentRec = DbDataReader.Item("IrlpYn").ToString.Trim				 '"IrlpYn",
					CurrentString = CurrentString & """" & CurrentRec.Replace("""", """""") & ""","

					CurrentRec = DbDataReader.Item("SatelliteYn").ToString.Trim				 '"SatelliteYn",
					CurrentString = CurrentString & """" & CurrentRec.Replace("""", """""") & ""","

					CurrentRec = DbDataReader.Item("SatelliteName").ToString.Trim			   '"SatelliteName",
					CurrentString = CurrentString & """" & CurrentRec.Replace("""", """""") & ""","

					CurrentRec = DbDataReader.Item("HowContact").ToString.Trim			   '"HowContact",
					CurrentString = CurrentString & """" & CurrentRec.Replace("""", """""") & ""","

					CurrentRec = DbDataReader.Item("QsoBand").ToString.Trim					 '"QsoBand",
					CurrentString = CurrentString & """" & CurrentRec.Replace("""", """""") & ""","

					CurrentRec = DbDataReader.Item("QsoFreq").ToString.Trim					 '"QsoFreq",
					CurrentString = CurrentString & """" & CurrentRec.Replace("""", """""") & ""","

					CurrentRec = DbDataReader.Item("QsoMode").ToString.Trim					 '"QsoMode",
					CurrentString = CurrentString & """" & CurrentRec.Replace("""", """""") & ""","

					CurrentRec = DbDataReader.Item("ReptHis2me").ToString.Trim				 '"ReptHis2me",
					CurrentString = CurrentString & """" & CurrentRec.Replace("""", """""") & ""","

					CurrentRec = DbDataReader.Item("ReptMe2him").ToString.Trim				 '"ReptMe2him",
					CurrentString = CurrentString & """" & CurrentRec.Replace("""", """""") & ""","

					CurrentRec = DbDataReader.Item("QslSentYn").ToString.Trim				   '"QslSentYn",
					CurrentString = CurrentString & """" & CurrentRec.Replace("""", """""") & ""","

					CurrentRec = DbDataReader.Item("DateQslSentYmd").ToString.Trim		  '"DateQslSentYmd",
					CurrentRec = FormatDateForUser(CurrentRec)
					CurrentString = CurrentString & """" & CurrentRec.Replace("""", """""") & ""","

					CurrentRec = DbDataReader.Item("QslRcvdYn").ToString.Trim				  '"QslRcvdYn",
					CurrentString = CurrentString & """" & CurrentRec.Replace("""", """""") & ""","

					CurrentRec = DbDataReader.Item("QsoConfRequestedYn").ToString.Trim		  '"QsoConfRequestedYn",
					CurrentString = CurrentString & """" & CurrentRec.Replace("""", """""") & ""","

					CurrentRec = DbDataReader.Item("QsoConfirmedYn").ToString.Trim			   '"QsoConfirmedYn",
					CurrentString = CurrentString & """" & CurrentRec.Replace("""", """""") & ""","

					CurrentRec = DbDataReader.Item("MyLocation").ToString.Trim					   '"MyLocation",
					CurrentString = CurrentString & """" & CurrentRec.Replace("""", """""") & ""","

					CurrentRec = DbDataReader.Item("MyLatitude").ToString.Trim					  '"MyLatitude",
					CurrentString = CurrentString & """" & CurrentRec.Replace("""", """""") & ""","

					CurrentRec = DbDataReader.Item("MyLongitude").ToString.Trim				   '"MyLongitude",
					CurrentString = CurrentString & """" & CurrentRec.Replace("""", """""") & ""","

					CurrentRec = DbDataReader.Item("MyTimeDiffMeToUtc").ToString.Trim		 '"MyTimeDiffMeToUtc",
					CurrentString = CurrentString & """" & CurrentRec.Replace("""", """""") & ""","

					CurrentRec = DbDataReader.Item("MyRig").ToString.Trim						   '"MyRig",
					CurrentString = CurrentString & """" & CurrentRec.Replace("""", """""") & ""","

					CurrentRec = DbDataReader.Item("MyXmtrPower").ToString.Trim			   '"MyXmtrPower",
					CurrentString = CurrentString & """" & CurrentRec.Replace("""", """""") & ""","

					CurrentRec = DbDataReader.Item("MyXmtrQrpYn").ToString.Trim		   ''"MyXmtrQrpYn",
					CurrentString = CurrentString & """" & CurrentRec.Replace("""", """""") & ""","

					CurrentRec = DbDataReader.Item("MyAntenna").ToString.Trim			   '"MyAntenna",
					CurrentString = CurrentString & """" & CurrentRec.Replace("""", """""") & ""","

					CurrentRec = DbDataReader.Item("LogNameShortForm").ToString.Trim	  '"LogNameShortForm",
					CurrentString = CurrentString & """" & CurrentRec.Replace("""", """""") & ""","

					CurrentRec = DbDataReader.Item("Notes").ToString.Trim					   ''"Notes",
					' The last field ends with its closing quote and no comma, matching the
					' header's final entry.
					CurrentString = CurrentString & """" & CurrentRec.Replace("""", """""") & """"

					' WriteLine ends each record with the platform line break, giving one line per
					' record. CurrentString is then cleared for the next row.
					MyWriterText.WriteLine(CurrentString)
					DoneCount += 1
					CurrentString = ""

				End While

				' The reader is closed before the next selected key, because the next
				' CreateConnectionToDb call sets up a new one.
				If Not DbDataReader.IsClosed Then DbDataReader.Close()
				' The progress label is only checked once per selected item and only updates when
				' the row count is a multiple of ten. For example, it shows 10 after the tenth row
				' and stays there through 19; at zero rows it shows 0.
				If DoneCount Mod 10 = 0 Then
					LabDone.Text = DoneCount.ToString
					LabDone.Refresh()
				End If

			Next

			' Closing the writer flushes buffered text to disk. The connection closed and disposed
			' here is the one left by the last query in the loop.
			MyWriterText.Close()
			DbConnection.Close()
			DbConnection.Dispose()

' Reached after a normal export and by GoTo when nothing is selected or the overwrite is declined;
' in those jumps DoneCount is still zero.
EnableControls:
			ComboTask.Enabled = True
			ComboTask.SelectedIndex = 0
			ButtonSelAll.Enabled = True
			ButtonQm.Enabled = True
			ButtonExit.Enabled = True

			' "finished" appears only if at least one row was written.
			If DoneCount > 0 Then
				LabDone.Text = "finished"
				LabDone.Visible = True
			End If
			' ReturnCode records which task ran. The exit button handler is then called directly
			' so that the same exit path as a button click runs.
			ReturnCode = "Other-Export-Ascii"
			ButtonExit_Click(Nothing, Nothing)
			Exit Sub

		Catch ex As Exception
			' The error text is prefixed with the form and routine name in MessageBoxText, which
			' CommonErrorAbortRoutine then uses to report the failure.
			Dim StrErrMsg As String = ex.Message.ToString
			MessageBoxText = "FormPrtQ  ..  Create-An-Ascii-File" & vbCrLf & vbCrLf _
					 & StrErrMsg
			CommonErrorAbortRoutine()
		End Try

	End Sub

End Class
