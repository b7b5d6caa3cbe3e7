Partial Class FormDet
    Inherits System.Windows.Forms.Form

    Friend WithEvents LabDtExp As Label
    Friend WithEvents TbDtLic As TextBox
    Friend WithEvents TbDtExp As TextBox
    Friend WithEvents LinkLabTt As LinkLabel
    Friend WithEvents LinkLabFist As LinkLabel
    Friend WithEvents LinkLabYL As LinkLabel
    Friend WithEvents LinkLabQcwa As LinkLabel
    Friend WithEvents LinkLabQrp As LinkLabel
    Friend WithEvents LinkLabSat As LinkLabel
    Friend WithEvents LinkLabIrlp As LinkLabel
    Friend WithEvents CheckBoxIrlp As CheckBox
    Friend WithEvents LinkLabEcho As LinkLabel
    Friend WithEvents CheckBoxEcho As CheckBox
    Friend WithEvents LinkLabIota As LinkLabel
    Friend WithEvents TbMyXmtrPower As TextBox
    Friend WithEvents TbMyAntenna As TextBox
    Friend WithEvents TbMyLocation As TextBox
    Friend WithEvents TbMyRig As TextBox
    Friend WithEvents LinkLabArrl As LinkLabel
    Friend WithEvents CheckBoxMyQrp As CheckBox
    Friend WithEvents ButtonPost As Button
    Friend WithEvents TbWebsite As TextBox
    Friend WithEvents LabWebsite As Label
    Friend WithEvents LabBlkLn2a As Label
    Friend WithEvents LabBlkLn2b As Label
    Friend WithEvents ButtonRacCd As Button
    Friend WithEvents TbXmtrCity As TextBox
    Friend WithEvents LabXmtrCity As Label
    Friend WithEvents CheckBoxVanCall As CheckBox
    Friend WithEvents ButtonHelp As Button
    Friend WithEvents TbQcwa As TextBox
    Friend WithEvents LabQcwa As Label
    Friend WithEvents CheckBoxQbLotw As CheckBox
    Friend WithEvents CheckBoxQbBur As CheckBox
    Friend WithEvents CheckBoxQbEqsl As CheckBox
    Friend WithEvents CheckBoxDxPed As CheckBox
    Friend WithEvents CheckBoxSpecEvent As CheckBox
    Friend WithEvents LinkLabRac As LinkLabel
End Class
