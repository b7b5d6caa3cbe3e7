Partial Class FormSelF
    Inherits System.Windows.Forms.Form

    Friend WithEvents ChkBoxEchoLinkYn As System.Windows.Forms.CheckBox
    Friend WithEvents ChkBoxmobileYn As System.Windows.Forms.CheckBox
    Friend WithEvents ChkBoxSatName As System.Windows.Forms.CheckBox
    Friend WithEvents ChkBoxHowCont As System.Windows.Forms.CheckBox
    Friend WithEvents ChkBoxSatYn As System.Windows.Forms.CheckBox
    Friend WithEvents ChkBoxMode As System.Windows.Forms.CheckBox
    Friend WithEvents ChkBoxFreq As System.Windows.Forms.CheckBox
    Friend WithEvents ChkBoxBand As System.Windows.Forms.CheckBox
    Friend WithEvents ChkBoxTypeStation As System.Windows.Forms.CheckBox
    Friend WithEvents ChkBoxPrevCall As System.Windows.Forms.CheckBox
    Friend WithEvents ChkBoxClass As System.Windows.Forms.CheckBox
    Friend WithEvents ChkBoxQsoConfYn As System.Windows.Forms.CheckBox
    Friend WithEvents ChkBoxQslRcvdYn As System.Windows.Forms.CheckBox
    Friend WithEvents ChkBoxQsoConfReqYn As System.Windows.Forms.CheckBox
    Friend WithEvents ChkBoxDtQslS As System.Windows.Forms.CheckBox
    Friend WithEvents ChkBoxQslSentYn As System.Windows.Forms.CheckBox
    Friend WithEvents ChkBoxQslM As System.Windows.Forms.CheckBox
    Friend WithEvents ChkBoxFistNo As System.Windows.Forms.CheckBox
    Friend WithEvents ChkBoxClubTrustee As System.Windows.Forms.CheckBox
    Friend WithEvents ChkBoxTtNo As System.Windows.Forms.CheckBox
    Friend WithEvents ChkBoxWebsite As System.Windows.Forms.CheckBox
    Friend WithEvents ChkBoxDtLicExp As System.Windows.Forms.CheckBox
    Friend WithEvents ChkBoxDtLic As System.Windows.Forms.CheckBox
    Friend WithEvents ChkBoxQrpYn As System.Windows.Forms.CheckBox
    Friend WithEvents ChkBoxHcountry As System.Windows.Forms.CheckBox
    Friend WithEvents ChkBoxTdMe2utc As System.Windows.Forms.CheckBox
    Friend WithEvents ChkBoxMyLong As System.Windows.Forms.CheckBox
    Friend WithEvents ChkBoxMyXmtrPower As System.Windows.Forms.CheckBox
    Friend WithEvents ChkBoxMyLat As System.Windows.Forms.CheckBox
    Friend WithEvents ChkBoxMyAnt As System.Windows.Forms.CheckBox
    Friend WithEvents ChkBoxMyLoc As System.Windows.Forms.CheckBox
    Friend WithEvents ChkBoxMyRig As System.Windows.Forms.CheckBox
    Friend WithEvents LabBlkLn As Label
    Friend WithEvents LabMisc As Label
    Friend WithEvents LabHome As Label
    Friend WithEvents LabStation As Label
    Friend WithEvents ListViewLog As ListView
    Friend WithEvents ChkBoxMyQrpYn As CheckBox
    Friend WithEvents ButtonPrint As Button
    Friend WithEvents PrintDocumentX As System.Drawing.Printing.PrintDocument
    Friend WithEvents FontDialogX As FontDialog
    Friend WithEvents ChkBoxLogName As CheckBox
    Friend WithEvents ChkBoxVanity As CheckBox
    Friend WithEvents ChkBoxQcwaNo As CheckBox
End Class
