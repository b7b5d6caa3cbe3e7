Partial Class FormDet
    Inherits System.Windows.Forms.Form

    Friend WithEvents Panel1 As Panel
    Friend WithEvents LabCall As Label
    Friend WithEvents LabTypeStation As Label
    Friend WithEvents ComboTypeStation As ComboBox
    Friend WithEvents LabCallX As Label
    Friend WithEvents TbLastName As TextBox
    Friend WithEvents LabLastName As Label
    Friend WithEvents LabBlkLn1 As Label
    Friend WithEvents TbAddress As TextBox
    Friend WithEvents LabAddress As Label
    Friend WithEvents ComboHomeState As ComboBox
    Friend WithEvents LabHomeState As Label
    Friend WithEvents ComboHomeCountry As ComboBox
    Friend WithEvents LabHomeCountry As Label
    Friend WithEvents ComboXmtrState As ComboBox
    Friend WithEvents LabXmtrState As Label
    Friend WithEvents LabBlkLn2 As Label
    Friend WithEvents TbPhone As TextBox
    Friend WithEvents LabPhone As Label
    Friend WithEvents ComboXmtrArrlSec As ComboBox
    Friend WithEvents LabXmtrArrlSec As Label
    Friend WithEvents ComboXmtrCountry As ComboBox
    Friend WithEvents LabXmtrCountry As Label
    Friend WithEvents TbLat As TextBox
    Friend WithEvents LabLat As Label
    Friend WithEvents TbItuZone As TextBox
    Friend WithEvents LabItuZone As Label
    Friend WithEvents LabXmtr As Label
    Friend WithEvents LabHome As Label
    Friend WithEvents TbPrevCall As TextBox
    Friend WithEvents LabPrevCall As Label
    Friend WithEvents LabClass As Label
    Friend WithEvents ComboClass As ComboBox
    Friend WithEvents TbTrustee As TextBox
    Friend WithEvents LabTrustee As Label
    Friend WithEvents TbFirstName As TextBox
    Friend WithEvents LabFirstName As Label
    Friend WithEvents TbHomeCity As TextBox
    Friend WithEvents LabHomeCity As Label
    Friend WithEvents TbZip As TextBox
    Friend WithEvents LabZip As Label
    Friend WithEvents TbHomeCounty As TextBox
End Class
