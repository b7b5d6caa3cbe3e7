' Declares the fields of a Windows Forms window whose class is split across partial parts. The
' first group holds its links, labels, text boxes, check boxes and button as Friend WithEvents
' fields, so handlers with Handles clauses can attach to them and other code in the assembly can
' reach them. A long run of private String fields prefixed Temp follows, then a few form-wide
' state fields. Each field keeps its default value until other members of the class assign it:
' Nothing for objects and strings, False for the Boolean.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FormDet
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Because the field is declared WithEvents, assigning another control to it moves its
	''' Handles-clause handlers to that control, and setting it to Nothing detaches them.
	''' </summary>
	Friend WithEvents LinkLabBma As LinkLabel
	Friend WithEvents LinkLabQbEqsl As LinkLabel
	Friend WithEvents LinkLabQbLotw As LinkLabel
	Friend WithEvents LabQslVia As Label
	Friend WithEvents LinkLabQrz As LinkLabel
	Friend WithEvents LabSota As Label
	Friend WithEvents LinkLabSota As LinkLabel
	Friend WithEvents TbSota As TextBox
	Friend WithEvents TbSatName As TextBox
	Friend WithEvents CheckBoxSat As CheckBox
	Friend WithEvents ButtonExit As Button
	Friend WithEvents CheckBoxQbDirect As CheckBox
	Friend WithEvents TbCapital As TextBox
	Friend WithEvents LabCapital As Label
	Friend WithEvents TbTop As TextBox

	''' <summary>
	''' Every Temp field is typed String, even those named for dates, coordinates, ages and Yn
	''' flags, so numeric or date use needs an explicit conversion. A field that was never assigned
	''' is Nothing.
	''' </summary>
	Private TempVanityCallYn As String
	Private TempFirstName As String
	Private TempLastName As String
	Private TempCapitalXmtrLoc As String
	Private TempCityXmtrLoc As String
	Private TempCountyXmtrLoc As String
	Private TempStateCodeXmtrLoc As String
	Private TempCountryXmtrLoc As String
	Private TempStateNameXmtrLoc As String
	Private TempContinentXmtrLoc As String
	Private TempThirdPartyYn As String
	Private TempLatitudeXmtrLoc As String
	Private TempLongitudeXmtrLoc As String
	Private TempBearingXmtrLoc As String
	Private TempDistanceXmtrLoc As String
	Private TempTimeDiffHimToUtcXmtrLoc As String
	Private TempTimeDiffHimToMeXmtrLoc As String
	Private TempSpecEventStYn As String
	Private TempDxPedYn As String
	Private TempItuZoneXmtrLoc As String
	Private TempCqWazZoneXmtrLoc As String
	Private TempGridXmtrLoc As String
	Private TempWpxPrefixXmtrLoc As String
	Private TempArrlSectCodeXmtrLoc As String
	Private TempArrlSectNameXmtrLoc As String
	Private TempIotaCodeXmtrLoc As String
	Private TempIotaNameXmtrLoc As String
	Private TempSotaCodeXmtrLoc As String
	Private TempDxccPrefixXmtrLoc As String
	Private TempHowContact As String
	Private TempSatelliteName As String
	Private TempMobileYn As String
	Private TempEchoLinkYn As String
	Private TempIrlpYn As String
	Private TempSatelliteYn As String
	Private TempQslManager As String
	Private TempDateQslSentYmd As String
	Private TempQslSentYn As String
	Private TempQslRcvdYn As String
	Private TempQsoConfRequestedYn As String
	Private TempQsoConfirmedYn As String
	Private TempQslViaBurYn As String
	Private TempQslViaLotwYn As String
	Private TempQslViaEqslYn As String
	Private TempQslViaDirYn As String
	Private TempHisClass As String
	Private TempPrevCall As String
	Private TempTypeStation As String
	Private TempClubTrustee As String
	Private TempQcwaNumber As String
	Private TempTenTenNumber As String
	Private TempFistNumber As String
	Private TempDateLicensed As String
	Private TempDateLicExpires As String
	Private TempAge As String
	Private TempPhoneHomeLoc As String
	Private TempEmailHomeLoc As String
	Private TempWebSite As String
	Private TempYlYn As String
	Private TempQrpYn As String
	Private TempMyRig As String
	Private TempMyAntenna As String
	Private TempMyLocation As String
	Private TempMyXmtrPower As String
	Private TempMyXmtrQrpYn As String
	Private TempMyTimeDiffMeToUtc As String
	Private TempStreetHomeLoc As String
	Private TempCityHomeLoc As String
	Private TempCountyHomeLoc As String
	Private TempStateCodeHomeLoc As String
	Private TempStateNameHomeLoc As String
	Private TempZipHomeLoc As String
	Private TempCountryHomeLoc As String
	Private TempDxccPrefixHomeLoc As String

	''' <summary>
	''' Starts as False and keeps its value for the life of the form instance, so code that sets it
	''' must also clear it.
	''' </summary>
	Private FormLoading As Boolean
	''' <summary>
	''' These four String fields persist for the life of the form instance. A value stored by one
	''' handler stays visible to later handlers until it is overwritten.
	''' </summary>
	Private DataFromBmaQrzOrRac As String
	Private HadFocus As String
	Private PrevDisplayedDate As String
	Private PrevDisplayedValue As String

End Class
