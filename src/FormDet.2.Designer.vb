Partial Class FormDet
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormDet))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.TbTop = New System.Windows.Forms.TextBox()
        Me.TbCapital = New System.Windows.Forms.TextBox()
        Me.LabCapital = New System.Windows.Forms.Label()
        Me.CheckBoxQbDirect = New System.Windows.Forms.CheckBox()
        Me.ButtonExit = New System.Windows.Forms.Button()
        Me.CheckBoxSat = New System.Windows.Forms.CheckBox()
        Me.TbSatName = New System.Windows.Forms.TextBox()
        Me.LinkLabSota = New System.Windows.Forms.LinkLabel()
        Me.TbSota = New System.Windows.Forms.TextBox()
        Me.LabSota = New System.Windows.Forms.Label()
        Me.LinkLabQrz = New System.Windows.Forms.LinkLabel()
        Me.LinkLabQbEqsl = New System.Windows.Forms.LinkLabel()
        Me.LinkLabQbLotw = New System.Windows.Forms.LinkLabel()
        Me.LabQslVia = New System.Windows.Forms.Label()
        Me.LinkLabBma = New System.Windows.Forms.LinkLabel()
        Me.LinkLabRac = New System.Windows.Forms.LinkLabel()
        Me.CheckBoxDxPed = New System.Windows.Forms.CheckBox()
        Me.CheckBoxSpecEvent = New System.Windows.Forms.CheckBox()
        Me.CheckBoxQbLotw = New System.Windows.Forms.CheckBox()
        Me.CheckBoxQbBur = New System.Windows.Forms.CheckBox()
        Me.CheckBoxQbEqsl = New System.Windows.Forms.CheckBox()
        Me.TbQcwa = New System.Windows.Forms.TextBox()
        Me.LabQcwa = New System.Windows.Forms.Label()
        Me.ButtonHelp = New System.Windows.Forms.Button()
        Me.CheckBoxVanCall = New System.Windows.Forms.CheckBox()
        Me.LabZip = New System.Windows.Forms.Label()
        Me.TbXmtrCity = New System.Windows.Forms.TextBox()
        Me.LabXmtrCity = New System.Windows.Forms.Label()
        Me.ButtonRacCd = New System.Windows.Forms.Button()
        Me.LabBlkLn2a = New System.Windows.Forms.Label()
        Me.LabBlkLn2b = New System.Windows.Forms.Label()
        Me.TbWebsite = New System.Windows.Forms.TextBox()
        Me.LabWebsite = New System.Windows.Forms.Label()
        Me.ButtonPost = New System.Windows.Forms.Button()
        Me.CheckBoxMyQrp = New System.Windows.Forms.CheckBox()
        Me.LinkLabArrl = New System.Windows.Forms.LinkLabel()
        Me.TbMyXmtrPower = New System.Windows.Forms.TextBox()
        Me.TbMyAntenna = New System.Windows.Forms.TextBox()
        Me.TbMyLocation = New System.Windows.Forms.TextBox()
        Me.TbMyRig = New System.Windows.Forms.TextBox()
        Me.LinkLabIota = New System.Windows.Forms.LinkLabel()
        Me.LinkLabIrlp = New System.Windows.Forms.LinkLabel()
        Me.CheckBoxIrlp = New System.Windows.Forms.CheckBox()
        Me.LinkLabEcho = New System.Windows.Forms.LinkLabel()
        Me.CheckBoxEcho = New System.Windows.Forms.CheckBox()
        Me.LinkLabSat = New System.Windows.Forms.LinkLabel()
        Me.LinkLabQrp = New System.Windows.Forms.LinkLabel()
        Me.LinkLabQcwa = New System.Windows.Forms.LinkLabel()
        Me.LinkLabYL = New System.Windows.Forms.LinkLabel()
        Me.LinkLabFist = New System.Windows.Forms.LinkLabel()
        Me.LinkLabTt = New System.Windows.Forms.LinkLabel()
        Me.TbDtExp = New System.Windows.Forms.TextBox()
        Me.TbDtLic = New System.Windows.Forms.TextBox()
        Me.LabDtExp = New System.Windows.Forms.Label()
        Me.LabDtLic = New System.Windows.Forms.Label()
        Me.LabBlkLn5 = New System.Windows.Forms.Label()
        Me.LabMyXmtrPower = New System.Windows.Forms.Label()
        Me.LabMyStuff = New System.Windows.Forms.Label()
        Me.LabMyAntenna = New System.Windows.Forms.Label()
        Me.LabMyLocation = New System.Windows.Forms.Label()
        Me.LabMyRig = New System.Windows.Forms.Label()
        Me.LabBlkLn4 = New System.Windows.Forms.Label()
        Me.TbQslMngr = New System.Windows.Forms.TextBox()
        Me.LabQslMngr = New System.Windows.Forms.Label()
        Me.CheckBoxQsoConfirmed = New System.Windows.Forms.CheckBox()
        Me.CheckBoxConfReq = New System.Windows.Forms.CheckBox()
        Me.CheckBoxQslRcvd = New System.Windows.Forms.CheckBox()
        Me.TbDateQslSent = New System.Windows.Forms.TextBox()
        Me.LabDateQslSent = New System.Windows.Forms.Label()
        Me.CheckBoxQslSent = New System.Windows.Forms.CheckBox()
        Me.LabSatName = New System.Windows.Forms.Label()
        Me.CheckBoxMobile = New System.Windows.Forms.CheckBox()
        Me.CheckBoxQrp = New System.Windows.Forms.CheckBox()
        Me.CheckBoxYL = New System.Windows.Forms.CheckBox()
        Me.LabHowContact = New System.Windows.Forms.Label()
        Me.ComboHowContact = New System.Windows.Forms.ComboBox()
        Me.ComboIota = New System.Windows.Forms.ComboBox()
        Me.LabIota = New System.Windows.Forms.Label()
        Me.TbFist = New System.Windows.Forms.TextBox()
        Me.LabFist = New System.Windows.Forms.Label()
        Me.Tb1010 = New System.Windows.Forms.TextBox()
        Me.Lab1010 = New System.Windows.Forms.Label()
        Me.LabMisc = New System.Windows.Forms.Label()
        Me.TbGrid = New System.Windows.Forms.TextBox()
        Me.LabGrid = New System.Windows.Forms.Label()
        Me.TbCqZone = New System.Windows.Forms.TextBox()
        Me.LabCqZone = New System.Windows.Forms.Label()
        Me.CheckBox3rdPartyYn = New System.Windows.Forms.CheckBox()
        Me.TbLong = New System.Windows.Forms.TextBox()
        Me.LabLong = New System.Windows.Forms.Label()
        Me.ComboContinent = New System.Windows.Forms.ComboBox()
        Me.LabContinent = New System.Windows.Forms.Label()
        Me.TbXmtrCounty = New System.Windows.Forms.TextBox()
        Me.LabXmtrCounty = New System.Windows.Forms.Label()
        Me.LabBlkLn3 = New System.Windows.Forms.Label()
        Me.TbAge = New System.Windows.Forms.TextBox()
        Me.LabAge = New System.Windows.Forms.Label()
        Me.TbEmail = New System.Windows.Forms.TextBox()
        Me.LabEmail = New System.Windows.Forms.Label()
        Me.TbHomeCounty = New System.Windows.Forms.TextBox()
        Me.LabHomeCounty = New System.Windows.Forms.Label()
        Me.TbZip = New System.Windows.Forms.TextBox()
        Me.TbHomeCity = New System.Windows.Forms.TextBox()
        Me.LabHomeCity = New System.Windows.Forms.Label()
        Me.TbFirstName = New System.Windows.Forms.TextBox()
        Me.LabFirstName = New System.Windows.Forms.Label()
        Me.TbTrustee = New System.Windows.Forms.TextBox()
        Me.LabTrustee = New System.Windows.Forms.Label()
        Me.LabClass = New System.Windows.Forms.Label()
        Me.ComboClass = New System.Windows.Forms.ComboBox()
        Me.TbPrevCall = New System.Windows.Forms.TextBox()
        Me.LabPrevCall = New System.Windows.Forms.Label()
        Me.LabXmtr = New System.Windows.Forms.Label()
        Me.LabHome = New System.Windows.Forms.Label()
        Me.TbItuZone = New System.Windows.Forms.TextBox()
        Me.LabItuZone = New System.Windows.Forms.Label()
        Me.TbLat = New System.Windows.Forms.TextBox()
        Me.LabLat = New System.Windows.Forms.Label()
        Me.ComboXmtrCountry = New System.Windows.Forms.ComboBox()
        Me.LabXmtrCountry = New System.Windows.Forms.Label()
        Me.ComboXmtrArrlSec = New System.Windows.Forms.ComboBox()
        Me.LabXmtrArrlSec = New System.Windows.Forms.Label()
        Me.ComboXmtrState = New System.Windows.Forms.ComboBox()
        Me.LabXmtrState = New System.Windows.Forms.Label()
        Me.LabBlkLn2 = New System.Windows.Forms.Label()
        Me.TbPhone = New System.Windows.Forms.TextBox()
        Me.LabPhone = New System.Windows.Forms.Label()
        Me.ComboHomeCountry = New System.Windows.Forms.ComboBox()
        Me.LabHomeCountry = New System.Windows.Forms.Label()
        Me.ComboHomeState = New System.Windows.Forms.ComboBox()
        Me.LabHomeState = New System.Windows.Forms.Label()
        Me.TbAddress = New System.Windows.Forms.TextBox()
        Me.LabAddress = New System.Windows.Forms.Label()
        Me.LabBlkLn1 = New System.Windows.Forms.Label()
        Me.TbLastName = New System.Windows.Forms.TextBox()
        Me.LabLastName = New System.Windows.Forms.Label()
        Me.LabCallX = New System.Windows.Forms.Label()
        Me.LabTypeStation = New System.Windows.Forms.Label()
        Me.ComboTypeStation = New System.Windows.Forms.ComboBox()
        Me.LabCall = New System.Windows.Forms.Label()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        'Panel1
        Me.Panel1.AutoScroll = True
        Me.Panel1.Controls.Add(Me.TbTop)
        Me.Panel1.Controls.Add(Me.TbCapital)
        Me.Panel1.Controls.Add(Me.LabCapital)
        Me.Panel1.Controls.Add(Me.CheckBoxQbDirect)
        Me.Panel1.Controls.Add(Me.ButtonExit)
        Me.Panel1.Controls.Add(Me.CheckBoxSat)
        Me.Panel1.Controls.Add(Me.TbSatName)
        Me.Panel1.Controls.Add(Me.LinkLabSota)
        Me.Panel1.Controls.Add(Me.TbSota)
        Me.Panel1.Controls.Add(Me.LabSota)
        Me.Panel1.Controls.Add(Me.LinkLabQrz)
        Me.Panel1.Controls.Add(Me.LinkLabQbEqsl)
        Me.Panel1.Controls.Add(Me.LinkLabQbLotw)
        Me.Panel1.Controls.Add(Me.LabQslVia)
        Me.Panel1.Controls.Add(Me.LinkLabBma)
        Me.Panel1.Controls.Add(Me.LinkLabRac)
        Me.Panel1.Controls.Add(Me.CheckBoxDxPed)
        Me.Panel1.Controls.Add(Me.CheckBoxSpecEvent)
        Me.Panel1.Controls.Add(Me.CheckBoxQbLotw)
        Me.Panel1.Controls.Add(Me.CheckBoxQbBur)
        Me.Panel1.Controls.Add(Me.CheckBoxQbEqsl)
        Me.Panel1.Controls.Add(Me.TbQcwa)
        Me.Panel1.Controls.Add(Me.LabQcwa)
        Me.Panel1.Controls.Add(Me.ButtonHelp)
        Me.Panel1.Controls.Add(Me.CheckBoxVanCall)
        Me.Panel1.Controls.Add(Me.LabZip)
        Me.Panel1.Controls.Add(Me.TbXmtrCity)
        Me.Panel1.Controls.Add(Me.LabXmtrCity)
        Me.Panel1.Controls.Add(Me.ButtonRacCd)
        Me.Panel1.Controls.Add(Me.LabBlkLn2a)
        Me.Panel1.Controls.Add(Me.LabBlkLn2b)
        Me.Panel1.Controls.Add(Me.TbWebsite)
        Me.Panel1.Controls.Add(Me.LabWebsite)
        Me.Panel1.Controls.Add(Me.ButtonPost)
        Me.Panel1.Controls.Add(Me.CheckBoxMyQrp)
        Me.Panel1.Controls.Add(Me.LinkLabArrl)
        Me.Panel1.Controls.Add(Me.TbMyXmtrPower)
        Me.Panel1.Controls.Add(Me.TbMyAntenna)
        Me.Panel1.Controls.Add(Me.TbMyLocation)
        Me.Panel1.Controls.Add(Me.TbMyRig)
        Me.Panel1.Controls.Add(Me.LinkLabIota)
        Me.Panel1.Controls.Add(Me.LinkLabIrlp)
        Me.Panel1.Controls.Add(Me.CheckBoxIrlp)
        Me.Panel1.Controls.Add(Me.LinkLabEcho)
        Me.Panel1.Controls.Add(Me.CheckBoxEcho)
        Me.Panel1.Controls.Add(Me.LinkLabSat)
        Me.Panel1.Controls.Add(Me.LinkLabQrp)
        Me.Panel1.Controls.Add(Me.LinkLabQcwa)
        Me.Panel1.Controls.Add(Me.LinkLabYL)
        Me.Panel1.Controls.Add(Me.LinkLabFist)
        Me.Panel1.Controls.Add(Me.LinkLabTt)
        Me.Panel1.Controls.Add(Me.TbDtExp)
        Me.Panel1.Controls.Add(Me.TbDtLic)
        Me.Panel1.Controls.Add(Me.LabDtExp)
        Me.Panel1.Controls.Add(Me.LabDtLic)
        Me.Panel1.Controls.Add(Me.LabBlkLn5)
        Me.Panel1.Controls.Add(Me.LabMyXmtrPower)
        Me.Panel1.Controls.Add(Me.LabMyStuff)
        Me.Panel1.Controls.Add(Me.LabMyAntenna)
        Me.Panel1.Controls.Add(Me.LabMyLocation)
        Me.Panel1.Controls.Add(Me.LabMyRig)
        Me.Panel1.Controls.Add(Me.LabBlkLn4)
        Me.Panel1.Controls.Add(Me.TbQslMngr)
        Me.Panel1.Controls.Add(Me.LabQslMngr)
        Me.Panel1.Controls.Add(Me.CheckBoxQsoConfirmed)
        Me.Panel1.Controls.Add(Me.CheckBoxConfReq)
        Me.Panel1.Controls.Add(Me.CheckBoxQslRcvd)
        Me.Panel1.Controls.Add(Me.TbDateQslSent)
        Me.Panel1.Controls.Add(Me.LabDateQslSent)
        Me.Panel1.Controls.Add(Me.CheckBoxQslSent)
        Me.Panel1.Controls.Add(Me.LabSatName)
        Me.Panel1.Controls.Add(Me.CheckBoxMobile)
        Me.Panel1.Controls.Add(Me.CheckBoxQrp)
        Me.Panel1.Controls.Add(Me.CheckBoxYL)
        Me.Panel1.Controls.Add(Me.LabHowContact)
        Me.Panel1.Controls.Add(Me.ComboHowContact)
        Me.Panel1.Controls.Add(Me.ComboIota)
        Me.Panel1.Controls.Add(Me.LabIota)
        Me.Panel1.Controls.Add(Me.TbFist)
        Me.Panel1.Controls.Add(Me.LabFist)
        Me.Panel1.Controls.Add(Me.Tb1010)
        Me.Panel1.Controls.Add(Me.Lab1010)
        Me.Panel1.Controls.Add(Me.LabMisc)
        Me.Panel1.Controls.Add(Me.TbGrid)
        Me.Panel1.Controls.Add(Me.LabGrid)
        Me.Panel1.Controls.Add(Me.TbCqZone)
        Me.Panel1.Controls.Add(Me.LabCqZone)
        Me.Panel1.Controls.Add(Me.CheckBox3rdPartyYn)
        Me.Panel1.Controls.Add(Me.TbLong)
        Me.Panel1.Controls.Add(Me.LabLong)
        Me.Panel1.Controls.Add(Me.ComboContinent)
        Me.Panel1.Controls.Add(Me.LabContinent)
        Me.Panel1.Controls.Add(Me.TbXmtrCounty)
        Me.Panel1.Controls.Add(Me.LabXmtrCounty)
        Me.Panel1.Controls.Add(Me.LabBlkLn3)
        Me.Panel1.Controls.Add(Me.TbAge)
        Me.Panel1.Controls.Add(Me.LabAge)
        Me.Panel1.Controls.Add(Me.TbEmail)
        Me.Panel1.Controls.Add(Me.LabEmail)
        Me.Panel1.Controls.Add(Me.TbHomeCounty)
        Me.Panel1.Controls.Add(Me.LabHomeCounty)
        Me.Panel1.Controls.Add(Me.TbZip)
        Me.Panel1.Controls.Add(Me.TbHomeCity)
        Me.Panel1.Controls.Add(Me.LabHomeCity)
        Me.Panel1.Controls.Add(Me.TbFirstName)
        Me.Panel1.Controls.Add(Me.LabFirstName)
        Me.Panel1.Controls.Add(Me.TbTrustee)
        Me.Panel1.Controls.Add(Me.LabTrustee)
        Me.Panel1.Controls.Add(Me.LabClass)
        Me.Panel1.Controls.Add(Me.ComboClass)
        Me.Panel1.Controls.Add(Me.TbPrevCall)
        Me.Panel1.Controls.Add(Me.LabPrevCall)
        Me.Panel1.Controls.Add(Me.LabXmtr)
        Me.Panel1.Controls.Add(Me.LabHome)
        Me.Panel1.Controls.Add(Me.TbItuZone)
        Me.Panel1.Controls.Add(Me.LabItuZone)
        Me.Panel1.Controls.Add(Me.TbLat)
        Me.Panel1.Controls.Add(Me.LabLat)
        Me.Panel1.Controls.Add(Me.ComboXmtrCountry)
        Me.Panel1.Controls.Add(Me.LabXmtrCountry)
        Me.Panel1.Controls.Add(Me.ComboXmtrArrlSec)
        Me.Panel1.Controls.Add(Me.LabXmtrArrlSec)
        Me.Panel1.Controls.Add(Me.ComboXmtrState)
        Me.Panel1.Controls.Add(Me.LabXmtrState)
        Me.Panel1.Controls.Add(Me.LabBlkLn2)
        Me.Panel1.Controls.Add(Me.TbPhone)
        Me.Panel1.Controls.Add(Me.LabPhone)
        Me.Panel1.Controls.Add(Me.ComboHomeCountry)
        Me.Panel1.Controls.Add(Me.LabHomeCountry)
        Me.Panel1.Controls.Add(Me.ComboHomeState)
        Me.Panel1.Controls.Add(Me.LabHomeState)
        Me.Panel1.Controls.Add(Me.TbAddress)
        Me.Panel1.Controls.Add(Me.LabAddress)
        Me.Panel1.Controls.Add(Me.LabBlkLn1)
        Me.Panel1.Controls.Add(Me.TbLastName)
        Me.Panel1.Controls.Add(Me.LabLastName)
        Me.Panel1.Controls.Add(Me.LabCallX)
        Me.Panel1.Controls.Add(Me.LabTypeStation)
        Me.Panel1.Controls.Add(Me.ComboTypeStation)
        Me.Panel1.Controls.Add(Me.LabCall)
        Me.Panel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel1.Location = New System.Drawing.Point(24, 20)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(740, 1854)
        Me.Panel1.TabIndex = 0
        Me.Panel1.TabStop = True
        'TbTop
        Me.TbTop.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.TbTop.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(229, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TbTop.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TbTop.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TbTop.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TbTop.Location = New System.Drawing.Point(410, -42)
        Me.TbTop.Margin = New System.Windows.Forms.Padding(0)
        Me.TbTop.MaxLength = 6
        Me.TbTop.Name = "TbTop"
        Me.TbTop.ShortcutsEnabled = False
        Me.TbTop.Size = New System.Drawing.Size(12, 26)
        Me.TbTop.TabIndex = 441
        Me.TbTop.Visible = False
        Me.TbTop.WordWrap = False
        'TbCapital
        Me.TbCapital.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.TbCapital.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TbCapital.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TbCapital.Location = New System.Drawing.Point(548, 410)
        Me.TbCapital.Margin = New System.Windows.Forms.Padding(0)
        Me.TbCapital.MaxLength = 20
        Me.TbCapital.Name = "TbCapital"
        Me.TbCapital.ShortcutsEnabled = False
        Me.TbCapital.Size = New System.Drawing.Size(170, 26)
        Me.TbCapital.TabIndex = 439
        Me.TbCapital.WordWrap = False
        'LabCapital
        Me.LabCapital.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabCapital.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LabCapital.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabCapital.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabCapital.Location = New System.Drawing.Point(402, 410)
        Me.LabCapital.Margin = New System.Windows.Forms.Padding(0)
        Me.LabCapital.Name = "LabCapital"
        Me.LabCapital.Size = New System.Drawing.Size(138, 26)
        Me.LabCapital.TabIndex = 440
        Me.LabCapital.Text = " capital"
        'CheckBoxQbDirect
        Me.CheckBoxQbDirect.AutoSize = True
        Me.CheckBoxQbDirect.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBoxQbDirect.Location = New System.Drawing.Point(234, 866)
        Me.CheckBoxQbDirect.Name = "CheckBoxQbDirect"
        Me.CheckBoxQbDirect.Size = New System.Drawing.Size(67, 24)
        Me.CheckBoxQbDirect.TabIndex = 438
        Me.CheckBoxQbDirect.TabStop = False
        Me.CheckBoxQbDirect.Text = "direct"
        Me.CheckBoxQbDirect.UseVisualStyleBackColor = True
        'ButtonExit
        Me.ButtonExit.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.ButtonExit.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.ButtonExit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonExit.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.ButtonExit.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonExit.Location = New System.Drawing.Point(428, 14)
        Me.ButtonExit.Margin = New System.Windows.Forms.Padding(0)
        Me.ButtonExit.Name = "ButtonExit"
        Me.ButtonExit.Size = New System.Drawing.Size(298, 26)
        Me.ButtonExit.TabIndex = 105
        Me.ButtonExit.TabStop = False
        Me.ButtonExit.Text = "cancel changes - return to main screen"
        Me.ButtonExit.UseVisualStyleBackColor = False
        'CheckBoxSat
        Me.CheckBoxSat.AutoSize = True
        Me.CheckBoxSat.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBoxSat.Location = New System.Drawing.Point(14, 738)
        Me.CheckBoxSat.Name = "CheckBoxSat"
        Me.CheckBoxSat.Size = New System.Drawing.Size(115, 24)
        Me.CheckBoxSat.TabIndex = 436
        Me.CheckBoxSat.TabStop = False
        Me.CheckBoxSat.Text = "Satellite qso"
        Me.CheckBoxSat.UseVisualStyleBackColor = True
        'TbSatName
        Me.TbSatName.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.TbSatName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TbSatName.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TbSatName.Location = New System.Drawing.Point(278, 690)
        Me.TbSatName.Margin = New System.Windows.Forms.Padding(0)
        Me.TbSatName.MaxLength = 25
        Me.TbSatName.Name = "TbSatName"
        Me.TbSatName.ShortcutsEnabled = False
        Me.TbSatName.Size = New System.Drawing.Size(282, 26)
        Me.TbSatName.TabIndex = 0
        Me.TbSatName.WordWrap = False
        'LinkLabSota
        Me.LinkLabSota.AutoSize = True
        Me.LinkLabSota.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabSota.Location = New System.Drawing.Point(376, 568)
        Me.LinkLabSota.Name = "LinkLabSota"
        Me.LinkLabSota.Size = New System.Drawing.Size(67, 20)
        Me.LinkLabSota.TabIndex = 434
        Me.LinkLabSota.TabStop = True
        Me.LinkLabSota.Text = "sota.org"
        'TbSota
        Me.TbSota.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.TbSota.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TbSota.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TbSota.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TbSota.Location = New System.Drawing.Point(156, 518)
        Me.TbSota.Margin = New System.Windows.Forms.Padding(0)
        Me.TbSota.MaxLength = 12
        Me.TbSota.Name = "TbSota"
        Me.TbSota.ShortcutsEnabled = False
        Me.TbSota.Size = New System.Drawing.Size(206, 26)
        Me.TbSota.TabIndex = 0
        Me.TbSota.WordWrap = False
        'LabSota
        Me.LabSota.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabSota.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LabSota.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabSota.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabSota.Location = New System.Drawing.Point(10, 520)
        Me.LabSota.Margin = New System.Windows.Forms.Padding(0)
        Me.LabSota.Name = "LabSota"
        Me.LabSota.Size = New System.Drawing.Size(142, 26)
        Me.LabSota.TabIndex = 432
        Me.LabSota.Text = "SOTA  (summits)"
        'LinkLabQrz
        Me.LinkLabQrz.AutoSize = True
        Me.LinkLabQrz.Location = New System.Drawing.Point(242, 138)
        Me.LinkLabQrz.Name = "LinkLabQrz"
        Me.LinkLabQrz.Size = New System.Drawing.Size(77, 20)
        Me.LinkLabQrz.TabIndex = 429
        Me.LinkLabQrz.TabStop = True
        Me.LinkLabQrz.Text = "QRZ.com"
        'LinkLabQbEqsl
        Me.LinkLabQbEqsl.AutoSize = True
        Me.LinkLabQbEqsl.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabQbEqsl.Location = New System.Drawing.Point(622, 868)
        Me.LinkLabQbEqsl.Name = "LinkLabQbEqsl"
        Me.LinkLabQbEqsl.Size = New System.Drawing.Size(58, 20)
        Me.LinkLabQbEqsl.TabIndex = 428
        Me.LinkLabQbEqsl.TabStop = True
        Me.LinkLabQbEqsl.Text = "eqsl.cc"
        'LinkLabQbLotw
        Me.LinkLabQbLotw.AutoSize = True
        Me.LinkLabQbLotw.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabQbLotw.Location = New System.Drawing.Point(428, 868)
        Me.LinkLabQbLotw.Name = "LinkLabQbLotw"
        Me.LinkLabQbLotw.Size = New System.Drawing.Size(78, 20)
        Me.LinkLabQbLotw.TabIndex = 427
        Me.LinkLabQbLotw.TabStop = True
        Me.LinkLabQbLotw.Text = "LoTW.org"
        'LabQslVia
        Me.LabQslVia.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabQslVia.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.LabQslVia.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabQslVia.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabQslVia.Location = New System.Drawing.Point(14, 820)
        Me.LabQslVia.Margin = New System.Windows.Forms.Padding(0)
        Me.LabQslVia.Name = "LabQslVia"
        Me.LabQslVia.Size = New System.Drawing.Size(114, 26)
        Me.LabQslVia.TabIndex = 426
        Me.LabQslVia.Text = " qsl via"
        'LinkLabBma
        Me.LinkLabBma.AutoSize = True
        Me.LinkLabBma.Location = New System.Drawing.Point(120, 136)
        Me.LinkLabBma.Name = "LinkLabBma"
        Me.LinkLabBma.Size = New System.Drawing.Size(67, 20)
        Me.LinkLabBma.TabIndex = 425
        Me.LinkLabBma.TabStop = True
        Me.LinkLabBma.Text = "BM.com"
        'LinkLabRac
        Me.LinkLabRac.AutoSize = True
        Me.LinkLabRac.Location = New System.Drawing.Point(16, 138)
        Me.LinkLabRac.Name = "LinkLabRac"
        Me.LinkLabRac.Size = New System.Drawing.Size(77, 20)
        Me.LinkLabRac.TabIndex = 424
        Me.LinkLabRac.TabStop = True
        Me.LinkLabRac.Text = "RAC.com"
        'CheckBoxDxPed
        Me.CheckBoxDxPed.AutoSize = True
        Me.CheckBoxDxPed.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBoxDxPed.Location = New System.Drawing.Point(400, 271)
        Me.CheckBoxDxPed.Name = "CheckBoxDxPed"
        Me.CheckBoxDxPed.Size = New System.Drawing.Size(105, 24)
        Me.CheckBoxDxPed.TabIndex = 423
        Me.CheckBoxDxPed.TabStop = False
        Me.CheckBoxDxPed.Text = "dx-pedition"
        Me.CheckBoxDxPed.UseVisualStyleBackColor = True
        'CheckBoxSpecEvent
        Me.CheckBoxSpecEvent.AutoSize = True
        Me.CheckBoxSpecEvent.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBoxSpecEvent.Location = New System.Drawing.Point(548, 269)
        Me.CheckBoxSpecEvent.Name = "CheckBoxSpecEvent"
        Me.CheckBoxSpecEvent.Size = New System.Drawing.Size(172, 24)
        Me.CheckBoxSpecEvent.TabIndex = 422
        Me.CheckBoxSpecEvent.TabStop = False
        Me.CheckBoxSpecEvent.Text = "special event station"
        Me.CheckBoxSpecEvent.UseVisualStyleBackColor = True
        'CheckBoxQbLotw
        Me.CheckBoxQbLotw.AutoSize = True
        Me.CheckBoxQbLotw.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBoxQbLotw.Location = New System.Drawing.Point(344, 866)
        Me.CheckBoxQbLotw.Name = "CheckBoxQbLotw"
        Me.CheckBoxQbLotw.Size = New System.Drawing.Size(70, 24)
        Me.CheckBoxQbLotw.TabIndex = 421
        Me.CheckBoxQbLotw.TabStop = False
        Me.CheckBoxQbLotw.Text = "LoTW"
        Me.CheckBoxQbLotw.UseVisualStyleBackColor = True
        'CheckBoxQbBur
        Me.CheckBoxQbBur.AutoSize = True
        Me.CheckBoxQbBur.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBoxQbBur.Location = New System.Drawing.Point(138, 866)
        Me.CheckBoxQbBur.Name = "CheckBoxQbBur"
        Me.CheckBoxQbBur.Size = New System.Drawing.Size(78, 24)
        Me.CheckBoxQbBur.TabIndex = 420
        Me.CheckBoxQbBur.TabStop = False
        Me.CheckBoxQbBur.Text = "bureau"
        Me.CheckBoxQbBur.UseVisualStyleBackColor = True
        'CheckBoxQbEqsl
        Me.CheckBoxQbEqsl.AutoSize = True
        Me.CheckBoxQbEqsl.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBoxQbEqsl.Location = New System.Drawing.Point(558, 866)
        Me.CheckBoxQbEqsl.Name = "CheckBoxQbEqsl"
        Me.CheckBoxQbEqsl.Size = New System.Drawing.Size(57, 24)
        Me.CheckBoxQbEqsl.TabIndex = 419
        Me.CheckBoxQbEqsl.TabStop = False
        Me.CheckBoxQbEqsl.Text = "eqsl"
        Me.CheckBoxQbEqsl.UseVisualStyleBackColor = True
        'TbQcwa
        Me.TbQcwa.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.TbQcwa.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TbQcwa.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TbQcwa.Location = New System.Drawing.Point(561, 1096)
        Me.TbQcwa.Margin = New System.Windows.Forms.Padding(0)
        Me.TbQcwa.MaxLength = 6
        Me.TbQcwa.Name = "TbQcwa"
        Me.TbQcwa.ShortcutsEnabled = False
        Me.TbQcwa.Size = New System.Drawing.Size(71, 26)
        Me.TbQcwa.TabIndex = 0
        Me.TbQcwa.WordWrap = False
        'LabQcwa
        Me.LabQcwa.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabQcwa.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.LabQcwa.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabQcwa.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabQcwa.Location = New System.Drawing.Point(428, 1096)
        Me.LabQcwa.Margin = New System.Windows.Forms.Padding(0)
        Me.LabQcwa.Name = "LabQcwa"
        Me.LabQcwa.Size = New System.Drawing.Size(125, 26)
        Me.LabQcwa.TabIndex = 418
        Me.LabQcwa.Text = " qcwa number"
        'ButtonHelp
        Me.ButtonHelp.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.ButtonHelp.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.ButtonHelp.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.ButtonHelp.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonHelp.Location = New System.Drawing.Point(428, 84)
        Me.ButtonHelp.Margin = New System.Windows.Forms.Padding(0)
        Me.ButtonHelp.Name = "ButtonHelp"
        Me.ButtonHelp.Size = New System.Drawing.Size(130, 26)
        Me.ButtonHelp.TabIndex = 414
        Me.ButtonHelp.TabStop = False
        Me.ButtonHelp.Text = "help"
        Me.ButtonHelp.UseVisualStyleBackColor = False
        'CheckBoxVanCall
        Me.CheckBoxVanCall.AutoSize = True
        Me.CheckBoxVanCall.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBoxVanCall.Location = New System.Drawing.Point(334, 26)
        Me.CheckBoxVanCall.Name = "CheckBoxVanCall"
        Me.CheckBoxVanCall.Size = New System.Drawing.Size(68, 24)
        Me.CheckBoxVanCall.TabIndex = 101
        Me.CheckBoxVanCall.TabStop = False
        Me.CheckBoxVanCall.Text = "vanity"
        Me.CheckBoxVanCall.UseVisualStyleBackColor = True
        'LabZip
        Me.LabZip.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabZip.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LabZip.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabZip.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabZip.Location = New System.Drawing.Point(442, 1394)
        Me.LabZip.Margin = New System.Windows.Forms.Padding(0)
        Me.LabZip.Name = "LabZip"
        Me.LabZip.Size = New System.Drawing.Size(76, 26)
        Me.LabZip.TabIndex = 257
        Me.LabZip.Text = " zip code"
        'TbXmtrCity
        Me.TbXmtrCity.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.TbXmtrCity.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TbXmtrCity.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TbXmtrCity.Location = New System.Drawing.Point(156, 187)
        Me.TbXmtrCity.Margin = New System.Windows.Forms.Padding(0)
        Me.TbXmtrCity.MaxLength = 30
        Me.TbXmtrCity.Name = "TbXmtrCity"
        Me.TbXmtrCity.ShortcutsEnabled = False
        Me.TbXmtrCity.Size = New System.Drawing.Size(220, 26)
        Me.TbXmtrCity.TabIndex = 0
        Me.TbXmtrCity.WordWrap = False
        'LabXmtrCity
        Me.LabXmtrCity.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabXmtrCity.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LabXmtrCity.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabXmtrCity.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabXmtrCity.Location = New System.Drawing.Point(10, 187)
        Me.LabXmtrCity.Margin = New System.Windows.Forms.Padding(0)
        Me.LabXmtrCity.Name = "LabXmtrCity"
        Me.LabXmtrCity.Size = New System.Drawing.Size(140, 26)
        Me.LabXmtrCity.TabIndex = 412
        Me.LabXmtrCity.Text = " city  (xmtr)"
        'ButtonRacCd
        Me.ButtonRacCd.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.ButtonRacCd.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.ButtonRacCd.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.ButtonRacCd.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonRacCd.Location = New System.Drawing.Point(426, 50)
        Me.ButtonRacCd.Margin = New System.Windows.Forms.Padding(0)
        Me.ButtonRacCd.Name = "ButtonRacCd"
        Me.ButtonRacCd.Size = New System.Drawing.Size(300, 26)
        Me.ButtonRacCd.TabIndex = 107
        Me.ButtonRacCd.TabStop = False
        Me.ButtonRacCd.Text = "show data from  QRZ,  BM-HC  or  RAC"
        Me.ButtonRacCd.UseVisualStyleBackColor = False
        'LabBlkLn2a
        Me.LabBlkLn2a.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabBlkLn2a.BackColor = System.Drawing.Color.White
        Me.LabBlkLn2a.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabBlkLn2a.Location = New System.Drawing.Point(12, 730)
        Me.LabBlkLn2a.Margin = New System.Windows.Forms.Padding(0)
        Me.LabBlkLn2a.Name = "LabBlkLn2a"
        Me.LabBlkLn2a.Size = New System.Drawing.Size(708, 1)
        Me.LabBlkLn2a.TabIndex = 398
        'LabBlkLn2b
        Me.LabBlkLn2b.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabBlkLn2b.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.LabBlkLn2b.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabBlkLn2b.Location = New System.Drawing.Point(16, 862)
        Me.LabBlkLn2b.Margin = New System.Windows.Forms.Padding(0)
        Me.LabBlkLn2b.Name = "LabBlkLn2b"
        Me.LabBlkLn2b.Size = New System.Drawing.Size(708, 1)
        Me.LabBlkLn2b.TabIndex = 397
        'TbWebsite
        Me.TbWebsite.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.TbWebsite.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TbWebsite.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TbWebsite.Location = New System.Drawing.Point(148, 1094)
        Me.TbWebsite.Margin = New System.Windows.Forms.Padding(0)
        Me.TbWebsite.MaxLength = 30
        Me.TbWebsite.Name = "TbWebsite"
        Me.TbWebsite.ShortcutsEnabled = False
        Me.TbWebsite.Size = New System.Drawing.Size(172, 26)
        Me.TbWebsite.TabIndex = 0
        Me.TbWebsite.WordWrap = False
        'LabWebsite
        Me.LabWebsite.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabWebsite.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.LabWebsite.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabWebsite.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabWebsite.Location = New System.Drawing.Point(18, 1094)
        Me.LabWebsite.Margin = New System.Windows.Forms.Padding(0)
        Me.LabWebsite.Name = "LabWebsite"
        Me.LabWebsite.Size = New System.Drawing.Size(126, 26)
        Me.LabWebsite.TabIndex = 388
        Me.LabWebsite.Text = " website"
        'ButtonPost
        Me.ButtonPost.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.ButtonPost.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.ButtonPost.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.ButtonPost.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonPost.Location = New System.Drawing.Point(428, -20)
        Me.ButtonPost.Margin = New System.Windows.Forms.Padding(0)
        Me.ButtonPost.Name = "ButtonPost"
        Me.ButtonPost.Size = New System.Drawing.Size(298, 26)
        Me.ButtonPost.TabIndex = 4
        Me.ButtonPost.TabStop = False
        Me.ButtonPost.Text = "make changes - return to main screen"
        Me.ButtonPost.UseVisualStyleBackColor = False
        'CheckBoxMyQrp
        Me.CheckBoxMyQrp.AutoSize = True
        Me.CheckBoxMyQrp.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBoxMyQrp.Location = New System.Drawing.Point(618, 1272)
        Me.CheckBoxMyQrp.Name = "CheckBoxMyQrp"
        Me.CheckBoxMyQrp.Size = New System.Drawing.Size(62, 24)
        Me.CheckBoxMyQrp.TabIndex = 367
        Me.CheckBoxMyQrp.TabStop = False
        Me.CheckBoxMyQrp.Text = "QRP"
        Me.CheckBoxMyQrp.UseVisualStyleBackColor = True
        'LinkLabArrl
        Me.LinkLabArrl.AutoSize = True
        Me.LinkLabArrl.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabArrl.Location = New System.Drawing.Point(550, 499)
        Me.LinkLabArrl.Name = "LinkLabArrl"
        Me.LinkLabArrl.Size = New System.Drawing.Size(58, 20)
        Me.LinkLabArrl.TabIndex = 112
        Me.LinkLabArrl.TabStop = True
        Me.LinkLabArrl.Text = "arrl.org"
        'TbMyXmtrPower
        Me.TbMyXmtrPower.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.TbMyXmtrPower.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TbMyXmtrPower.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TbMyXmtrPower.Location = New System.Drawing.Point(526, 1227)
        Me.TbMyXmtrPower.Margin = New System.Windows.Forms.Padding(0)
        Me.TbMyXmtrPower.MaxLength = 7
        Me.TbMyXmtrPower.Name = "TbMyXmtrPower"
        Me.TbMyXmtrPower.ShortcutsEnabled = False
        Me.TbMyXmtrPower.Size = New System.Drawing.Size(82, 26)
        Me.TbMyXmtrPower.TabIndex = 0
        Me.TbMyXmtrPower.WordWrap = False
        'TbMyAntenna
        Me.TbMyAntenna.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.TbMyAntenna.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TbMyAntenna.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TbMyAntenna.Location = New System.Drawing.Point(526, 1195)
        Me.TbMyAntenna.Margin = New System.Windows.Forms.Padding(0)
        Me.TbMyAntenna.MaxLength = 20
        Me.TbMyAntenna.Name = "TbMyAntenna"
        Me.TbMyAntenna.ShortcutsEnabled = False
        Me.TbMyAntenna.Size = New System.Drawing.Size(200, 26)
        Me.TbMyAntenna.TabIndex = 0
        Me.TbMyAntenna.WordWrap = False
        'TbMyLocation
        Me.TbMyLocation.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.TbMyLocation.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TbMyLocation.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TbMyLocation.Location = New System.Drawing.Point(148, 1231)
        Me.TbMyLocation.Margin = New System.Windows.Forms.Padding(0)
        Me.TbMyLocation.MaxLength = 20
        Me.TbMyLocation.Name = "TbMyLocation"
        Me.TbMyLocation.ShortcutsEnabled = False
        Me.TbMyLocation.Size = New System.Drawing.Size(182, 26)
        Me.TbMyLocation.TabIndex = 0
        Me.TbMyLocation.WordWrap = False
        'TbMyRig
        Me.TbMyRig.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.TbMyRig.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TbMyRig.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TbMyRig.Location = New System.Drawing.Point(146, 1195)
        Me.TbMyRig.Margin = New System.Windows.Forms.Padding(0)
        Me.TbMyRig.MaxLength = 20
        Me.TbMyRig.Name = "TbMyRig"
        Me.TbMyRig.ShortcutsEnabled = False
        Me.TbMyRig.Size = New System.Drawing.Size(182, 26)
        Me.TbMyRig.TabIndex = 0
        Me.TbMyRig.WordWrap = False
        'LinkLabIota
        Me.LinkLabIota.AutoSize = True
        Me.LinkLabIota.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabIota.Location = New System.Drawing.Point(662, 537)
        Me.LinkLabIota.Name = "LinkLabIota"
        Me.LinkLabIota.Size = New System.Drawing.Size(62, 20)
        Me.LinkLabIota.TabIndex = 113
        Me.LinkLabIota.TabStop = True
        Me.LinkLabIota.Text = "iota.org"
        'LinkLabIrlp
        Me.LinkLabIrlp.AutoSize = True
        Me.LinkLabIrlp.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabIrlp.Location = New System.Drawing.Point(664, 706)
        Me.LinkLabIrlp.Name = "LinkLabIrlp"
        Me.LinkLabIrlp.Size = New System.Drawing.Size(56, 20)
        Me.LinkLabIrlp.TabIndex = 116
        Me.LinkLabIrlp.TabStop = True
        Me.LinkLabIrlp.Text = "irlp.net"
        'CheckBoxIrlp
        Me.CheckBoxIrlp.AutoSize = True
        Me.CheckBoxIrlp.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBoxIrlp.Location = New System.Drawing.Point(574, 704)
        Me.CheckBoxIrlp.Name = "CheckBoxIrlp"
        Me.CheckBoxIrlp.Size = New System.Drawing.Size(64, 24)
        Me.CheckBoxIrlp.TabIndex = 355
        Me.CheckBoxIrlp.TabStop = False
        Me.CheckBoxIrlp.Text = "IRLP"
        Me.CheckBoxIrlp.UseVisualStyleBackColor = True
        'LinkLabEcho
        Me.LinkLabEcho.AutoSize = True
        Me.LinkLabEcho.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabEcho.Location = New System.Drawing.Point(148, 704)
        Me.LinkLabEcho.Name = "LinkLabEcho"
        Me.LinkLabEcho.Size = New System.Drawing.Size(94, 20)
        Me.LinkLabEcho.TabIndex = 115
        Me.LinkLabEcho.TabStop = True
        Me.LinkLabEcho.Text = "echolink.org"
        'CheckBoxEcho
        Me.CheckBoxEcho.AutoSize = True
        Me.CheckBoxEcho.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBoxEcho.Location = New System.Drawing.Point(14, 704)
        Me.CheckBoxEcho.Name = "CheckBoxEcho"
        Me.CheckBoxEcho.Size = New System.Drawing.Size(94, 24)
        Me.CheckBoxEcho.TabIndex = 352
        Me.CheckBoxEcho.TabStop = False
        Me.CheckBoxEcho.Text = "EchoLink"
        Me.CheckBoxEcho.UseVisualStyleBackColor = True
        'LinkLabSat
        Me.LinkLabSat.AutoSize = True
        Me.LinkLabSat.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabSat.Location = New System.Drawing.Point(576, 742)
        Me.LinkLabSat.Name = "LinkLabSat"
        Me.LinkLabSat.Size = New System.Drawing.Size(80, 20)
        Me.LinkLabSat.TabIndex = 117
        Me.LinkLabSat.TabStop = True
        Me.LinkLabSat.Text = "amsat.org"
        'LinkLabQrp
        Me.LinkLabQrp.AutoSize = True
        Me.LinkLabQrp.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabQrp.Location = New System.Drawing.Point(634, 1070)
        Me.LinkLabQrp.Name = "LinkLabQrp"
        Me.LinkLabQrp.Size = New System.Drawing.Size(59, 20)
        Me.LinkLabQrp.TabIndex = 122
        Me.LinkLabQrp.TabStop = True
        Me.LinkLabQrp.Text = "qrp.org"
        'LinkLabQcwa
        Me.LinkLabQcwa.AutoSize = True
        Me.LinkLabQcwa.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabQcwa.Location = New System.Drawing.Point(638, 1148)
        Me.LinkLabQcwa.Name = "LinkLabQcwa"
        Me.LinkLabQcwa.Size = New System.Drawing.Size(73, 20)
        Me.LinkLabQcwa.TabIndex = 120
        Me.LinkLabQcwa.TabStop = True
        Me.LinkLabQcwa.Text = "qcwa.org"
        'LinkLabYL
        Me.LinkLabYL.AutoSize = True
        Me.LinkLabYL.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabYL.Location = New System.Drawing.Point(492, 1072)
        Me.LinkLabYL.Name = "LinkLabYL"
        Me.LinkLabYL.Size = New System.Drawing.Size(54, 20)
        Me.LinkLabYL.TabIndex = 121
        Me.LinkLabYL.TabStop = True
        Me.LinkLabYL.Text = "ylrl.org"
        'LinkLabFist
        Me.LinkLabFist.AutoSize = True
        Me.LinkLabFist.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabFist.Location = New System.Drawing.Point(632, 1004)
        Me.LinkLabFist.Name = "LinkLabFist"
        Me.LinkLabFist.Size = New System.Drawing.Size(65, 20)
        Me.LinkLabFist.TabIndex = 119
        Me.LinkLabFist.TabStop = True
        Me.LinkLabFist.Text = "fists.org"
        'LinkLabTt
        Me.LinkLabTt.AutoSize = True
        Me.LinkLabTt.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabTt.Location = New System.Drawing.Point(282, 1002)
        Me.LinkLabTt.Name = "LinkLabTt"
        Me.LinkLabTt.Size = New System.Drawing.Size(90, 20)
        Me.LinkLabTt.TabIndex = 119
        Me.LinkLabTt.TabStop = True
        Me.LinkLabTt.Text = "TenTen.org"
        'TbDtExp
        Me.TbDtExp.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.TbDtExp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TbDtExp.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TbDtExp.Location = New System.Drawing.Point(560, 990)
        Me.TbDtExp.Margin = New System.Windows.Forms.Padding(0)
        Me.TbDtExp.MaxLength = 10
        Me.TbDtExp.Name = "TbDtExp"
        Me.TbDtExp.ShortcutsEnabled = False
        Me.TbDtExp.Size = New System.Drawing.Size(150, 26)
        Me.TbDtExp.TabIndex = 0
        Me.TbDtExp.WordWrap = False
        'TbDtLic
        Me.TbDtLic.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.TbDtLic.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TbDtLic.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TbDtLic.Location = New System.Drawing.Point(146, 992)
        Me.TbDtLic.Margin = New System.Windows.Forms.Padding(0)
        Me.TbDtLic.MaxLength = 10
        Me.TbDtLic.Name = "TbDtLic"
        Me.TbDtLic.ShortcutsEnabled = False
        Me.TbDtLic.Size = New System.Drawing.Size(128, 26)
        Me.TbDtLic.TabIndex = 0
        Me.TbDtLic.WordWrap = False
        'LabDtExp
        Me.LabDtExp.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabDtExp.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.LabDtExp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabDtExp.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabDtExp.Location = New System.Drawing.Point(427, 992)
        Me.LabDtExp.Margin = New System.Windows.Forms.Padding(0)
        Me.LabDtExp.Name = "LabDtExp"
        Me.LabDtExp.Size = New System.Drawing.Size(125, 26)
        Me.LabDtExp.TabIndex = 341
        Me.LabDtExp.Text = " expires"
        'LabDtLic
        Me.LabDtLic.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabDtLic.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.LabDtLic.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabDtLic.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabDtLic.Location = New System.Drawing.Point(16, 992)
        Me.LabDtLic.Margin = New System.Windows.Forms.Padding(0)
        Me.LabDtLic.Name = "LabDtLic"
        Me.LabDtLic.Size = New System.Drawing.Size(126, 26)
        Me.LabDtLic.TabIndex = 339
        Me.LabDtLic.Text = " date licensed"
        'LabBlkLn5
        Me.LabBlkLn5.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabBlkLn5.BackColor = System.Drawing.Color.Black
        Me.LabBlkLn5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabBlkLn5.Location = New System.Drawing.Point(14, 1468)
        Me.LabBlkLn5.Margin = New System.Windows.Forms.Padding(0)
        Me.LabBlkLn5.Name = "LabBlkLn5"
        Me.LabBlkLn5.Size = New System.Drawing.Size(708, 6)
        Me.LabBlkLn5.TabIndex = 338
        'LabMyXmtrPower
        Me.LabMyXmtrPower.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabMyXmtrPower.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LabMyXmtrPower.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabMyXmtrPower.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabMyXmtrPower.Location = New System.Drawing.Point(374, 1227)
        Me.LabMyXmtrPower.Margin = New System.Windows.Forms.Padding(0)
        Me.LabMyXmtrPower.Name = "LabMyXmtrPower"
        Me.LabMyXmtrPower.Size = New System.Drawing.Size(140, 26)
        Me.LabMyXmtrPower.TabIndex = 332
        Me.LabMyXmtrPower.Text = " my power  (watts)"
        'LabMyStuff
        Me.LabMyStuff.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabMyStuff.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LabMyStuff.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabMyStuff.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabMyStuff.Location = New System.Drawing.Point(16, 1155)
        Me.LabMyStuff.Margin = New System.Windows.Forms.Padding(0)
        Me.LabMyStuff.Name = "LabMyStuff"
        Me.LabMyStuff.Size = New System.Drawing.Size(710, 26)
        Me.LabMyStuff.TabIndex = 330
        Me.LabMyStuff.Text = " My station"
        'LabMyAntenna
        Me.LabMyAntenna.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabMyAntenna.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LabMyAntenna.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabMyAntenna.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabMyAntenna.Location = New System.Drawing.Point(374, 1195)
        Me.LabMyAntenna.Margin = New System.Windows.Forms.Padding(0)
        Me.LabMyAntenna.Name = "LabMyAntenna"
        Me.LabMyAntenna.Size = New System.Drawing.Size(144, 26)
        Me.LabMyAntenna.TabIndex = 329
        Me.LabMyAntenna.Text = " my antenna"
        'LabMyLocation
        Me.LabMyLocation.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabMyLocation.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LabMyLocation.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabMyLocation.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabMyLocation.Location = New System.Drawing.Point(16, 1231)
        Me.LabMyLocation.Margin = New System.Windows.Forms.Padding(0)
        Me.LabMyLocation.Name = "LabMyLocation"
        Me.LabMyLocation.Size = New System.Drawing.Size(126, 26)
        Me.LabMyLocation.TabIndex = 327
        Me.LabMyLocation.Text = " my location"
        'LabMyRig
        Me.LabMyRig.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabMyRig.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LabMyRig.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabMyRig.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabMyRig.Location = New System.Drawing.Point(16, 1195)
        Me.LabMyRig.Margin = New System.Windows.Forms.Padding(0)
        Me.LabMyRig.Name = "LabMyRig"
        Me.LabMyRig.Size = New System.Drawing.Size(126, 26)
        Me.LabMyRig.TabIndex = 325
        Me.LabMyRig.Text = " my rig"
        'LabBlkLn4
        Me.LabBlkLn4.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabBlkLn4.BackColor = System.Drawing.Color.Black
        Me.LabBlkLn4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabBlkLn4.Location = New System.Drawing.Point(16, 1276)
        Me.LabBlkLn4.Margin = New System.Windows.Forms.Padding(0)
        Me.LabBlkLn4.Name = "LabBlkLn4"
        Me.LabBlkLn4.Size = New System.Drawing.Size(708, 6)
        Me.LabBlkLn4.TabIndex = 324
        'TbQslMngr
        Me.TbQslMngr.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.TbQslMngr.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TbQslMngr.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TbQslMngr.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TbQslMngr.Location = New System.Drawing.Point(146, 744)
        Me.TbQslMngr.Margin = New System.Windows.Forms.Padding(0)
        Me.TbQslMngr.MaxLength = 6
        Me.TbQslMngr.Name = "TbQslMngr"
        Me.TbQslMngr.ShortcutsEnabled = False
        Me.TbQslMngr.Size = New System.Drawing.Size(128, 26)
        Me.TbQslMngr.TabIndex = 0
        Me.TbQslMngr.WordWrap = False
        'LabQslMngr
        Me.LabQslMngr.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabQslMngr.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.LabQslMngr.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabQslMngr.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabQslMngr.Location = New System.Drawing.Point(12, 744)
        Me.LabQslMngr.Margin = New System.Windows.Forms.Padding(0)
        Me.LabQslMngr.Name = "LabQslMngr"
        Me.LabQslMngr.Size = New System.Drawing.Size(126, 26)
        Me.LabQslMngr.TabIndex = 317
        Me.LabQslMngr.Text = " qsl manager"
        'CheckBoxQsoConfirmed
        Me.CheckBoxQsoConfirmed.AutoSize = True
        Me.CheckBoxQsoConfirmed.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBoxQsoConfirmed.Location = New System.Drawing.Point(560, 830)
        Me.CheckBoxQsoConfirmed.Name = "CheckBoxQsoConfirmed"
        Me.CheckBoxQsoConfirmed.Size = New System.Drawing.Size(128, 24)
        Me.CheckBoxQsoConfirmed.TabIndex = 315
        Me.CheckBoxQsoConfirmed.TabStop = False
        Me.CheckBoxQsoConfirmed.Text = "qso confirmed"
        Me.CheckBoxQsoConfirmed.UseVisualStyleBackColor = True
        'CheckBoxConfReq
        Me.CheckBoxConfReq.AutoSize = True
        Me.CheckBoxConfReq.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBoxConfReq.Location = New System.Drawing.Point(344, 830)
        Me.CheckBoxConfReq.Name = "CheckBoxConfReq"
        Me.CheckBoxConfReq.Size = New System.Drawing.Size(191, 24)
        Me.CheckBoxConfReq.TabIndex = 314
        Me.CheckBoxConfReq.TabStop = False
        Me.CheckBoxConfReq.Text = "confirmation requested"
        Me.CheckBoxConfReq.UseVisualStyleBackColor = True
        'CheckBoxQslRcvd
        Me.CheckBoxQslRcvd.AutoSize = True
        Me.CheckBoxQslRcvd.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBoxQslRcvd.Location = New System.Drawing.Point(146, 830)
        Me.CheckBoxQslRcvd.Name = "CheckBoxQslRcvd"
        Me.CheckBoxQslRcvd.Size = New System.Drawing.Size(131, 24)
        Me.CheckBoxQslRcvd.TabIndex = 313
        Me.CheckBoxQslRcvd.TabStop = False
        Me.CheckBoxQslRcvd.Text = "qsl received     "
        Me.CheckBoxQslRcvd.UseVisualStyleBackColor = True
        'TbDateQslSent
        Me.TbDateQslSent.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.TbDateQslSent.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TbDateQslSent.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TbDateQslSent.Location = New System.Drawing.Point(556, 746)
        Me.TbDateQslSent.Margin = New System.Windows.Forms.Padding(0)
        Me.TbDateQslSent.MaxLength = 10
        Me.TbDateQslSent.Name = "TbDateQslSent"
        Me.TbDateQslSent.ShortcutsEnabled = False
        Me.TbDateQslSent.Size = New System.Drawing.Size(150, 26)
        Me.TbDateQslSent.TabIndex = 0
        Me.TbDateQslSent.WordWrap = False
        'LabDateQslSent
        Me.LabDateQslSent.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabDateQslSent.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.LabDateQslSent.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabDateQslSent.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabDateQslSent.Location = New System.Drawing.Point(425, 746)
        Me.LabDateQslSent.Margin = New System.Windows.Forms.Padding(0)
        Me.LabDateQslSent.Name = "LabDateQslSent"
        Me.LabDateQslSent.Size = New System.Drawing.Size(125, 26)
        Me.LabDateQslSent.TabIndex = 312
        Me.LabDateQslSent.Text = " date qsl sent"
        'CheckBoxQslSent
        Me.CheckBoxQslSent.AutoSize = True
        Me.CheckBoxQslSent.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBoxQslSent.Location = New System.Drawing.Point(16, 828)
        Me.CheckBoxQslSent.Name = "CheckBoxQslSent"
        Me.CheckBoxQslSent.Size = New System.Drawing.Size(83, 24)
        Me.CheckBoxQslSent.TabIndex = 310
        Me.CheckBoxQslSent.TabStop = False
        Me.CheckBoxQslSent.Text = "qsl sent"
        Me.CheckBoxQslSent.UseVisualStyleBackColor = True
        'LabSatName
        Me.LabSatName.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabSatName.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.LabSatName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabSatName.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabSatName.Location = New System.Drawing.Point(148, 689)
        Me.LabSatName.Margin = New System.Windows.Forms.Padding(0)
        Me.LabSatName.Name = "LabSatName"
        Me.LabSatName.Size = New System.Drawing.Size(126, 26)
        Me.LabSatName.TabIndex = 305
        Me.LabSatName.Text = " satellite name"
        'CheckBoxMobile
        Me.CheckBoxMobile.AutoSize = True
        Me.CheckBoxMobile.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBoxMobile.Location = New System.Drawing.Point(574, 668)
        Me.CheckBoxMobile.Name = "CheckBoxMobile"
        Me.CheckBoxMobile.Size = New System.Drawing.Size(146, 24)
        Me.CheckBoxMobile.TabIndex = 303
        Me.CheckBoxMobile.TabStop = False
        Me.CheckBoxMobile.Text = "they were mobile"
        Me.CheckBoxMobile.UseVisualStyleBackColor = True
        'CheckBoxQrp
        Me.CheckBoxQrp.AutoSize = True
        Me.CheckBoxQrp.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBoxQrp.Location = New System.Drawing.Point(562, 1070)
        Me.CheckBoxQrp.Name = "CheckBoxQrp"
        Me.CheckBoxQrp.Size = New System.Drawing.Size(62, 24)
        Me.CheckBoxQrp.TabIndex = 302
        Me.CheckBoxQrp.TabStop = False
        Me.CheckBoxQrp.Text = "QRP"
        Me.CheckBoxQrp.UseVisualStyleBackColor = True
        'CheckBoxYL
        Me.CheckBoxYL.AutoSize = True
        Me.CheckBoxYL.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBoxYL.Location = New System.Drawing.Point(426, 1070)
        Me.CheckBoxYL.Name = "CheckBoxYL"
        Me.CheckBoxYL.Size = New System.Drawing.Size(48, 24)
        Me.CheckBoxYL.TabIndex = 300
        Me.CheckBoxYL.TabStop = False
        Me.CheckBoxYL.Text = "YL"
        Me.CheckBoxYL.UseVisualStyleBackColor = True
        'LabHowContact
        Me.LabHowContact.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabHowContact.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.LabHowContact.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabHowContact.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabHowContact.Location = New System.Drawing.Point(12, 621)
        Me.LabHowContact.Margin = New System.Windows.Forms.Padding(0)
        Me.LabHowContact.Name = "LabHowContact"
        Me.LabHowContact.Size = New System.Drawing.Size(125, 26)
        Me.LabHowContact.TabIndex = 299
        Me.LabHowContact.Text = " how contacted"
        'ComboHowContact
        Me.ComboHowContact.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.ComboHowContact.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboHowContact.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboHowContact.FormattingEnabled = True
        Me.ComboHowContact.Items.AddRange(New Object() {"", "Called CQ", "Answered CQ", "Called them", "Answered them", "net", "contest"})
        Me.ComboHowContact.Location = New System.Drawing.Point(147, 619)
        Me.ComboHowContact.Margin = New System.Windows.Forms.Padding(0)
        Me.ComboHowContact.MaxDropDownItems = 7
        Me.ComboHowContact.Name = "ComboHowContact"
        Me.ComboHowContact.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ComboHowContact.Size = New System.Drawing.Size(150, 28)
        Me.ComboHowContact.TabIndex = 114
        Me.ComboHowContact.TabStop = False
        'ComboIota
        Me.ComboIota.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.ComboIota.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboIota.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboIota.FormattingEnabled = True
        Me.ComboIota.Location = New System.Drawing.Point(154, 483)
        Me.ComboIota.Margin = New System.Windows.Forms.Padding(0)
        Me.ComboIota.MaxDropDownItems = 10
        Me.ComboIota.Name = "ComboIota"
        Me.ComboIota.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ComboIota.Size = New System.Drawing.Size(500, 28)
        Me.ComboIota.Sorted = True
        Me.ComboIota.TabIndex = 112
        Me.ComboIota.TabStop = False
        'LabIota
        Me.LabIota.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabIota.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LabIota.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabIota.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabIota.Location = New System.Drawing.Point(10, 483)
        Me.LabIota.Margin = New System.Windows.Forms.Padding(0)
        Me.LabIota.Name = "LabIota"
        Me.LabIota.Size = New System.Drawing.Size(140, 26)
        Me.LabIota.TabIndex = 292
        Me.LabIota.Text = " IOTA  (islands)"
        'TbFist
        Me.TbFist.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.TbFist.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TbFist.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TbFist.Location = New System.Drawing.Point(560, 956)
        Me.TbFist.Margin = New System.Windows.Forms.Padding(0)
        Me.TbFist.MaxLength = 6
        Me.TbFist.Name = "TbFist"
        Me.TbFist.ShortcutsEnabled = False
        Me.TbFist.Size = New System.Drawing.Size(65, 26)
        Me.TbFist.TabIndex = 0
        Me.TbFist.WordWrap = False
        'LabFist
        Me.LabFist.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabFist.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.LabFist.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabFist.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabFist.Location = New System.Drawing.Point(427, 956)
        Me.LabFist.Margin = New System.Windows.Forms.Padding(0)
        Me.LabFist.Name = "LabFist"
        Me.LabFist.Size = New System.Drawing.Size(125, 26)
        Me.LabFist.TabIndex = 291
        Me.LabFist.Text = " fist number"
        'Tb1010
        Me.Tb1010.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Tb1010.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Tb1010.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Tb1010.Location = New System.Drawing.Point(148, 954)
        Me.Tb1010.Margin = New System.Windows.Forms.Padding(0)
        Me.Tb1010.MaxLength = 6
        Me.Tb1010.Name = "Tb1010"
        Me.Tb1010.ShortcutsEnabled = False
        Me.Tb1010.Size = New System.Drawing.Size(128, 26)
        Me.Tb1010.TabIndex = 0
        Me.Tb1010.WordWrap = False
        'Lab1010
        Me.Lab1010.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Lab1010.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Lab1010.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lab1010.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lab1010.Location = New System.Drawing.Point(16, 954)
        Me.Lab1010.Margin = New System.Windows.Forms.Padding(0)
        Me.Lab1010.Name = "Lab1010"
        Me.Lab1010.Size = New System.Drawing.Size(126, 26)
        Me.Lab1010.TabIndex = 289
        Me.Lab1010.Text = " 1010 number"
        'LabMisc
        Me.LabMisc.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabMisc.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.LabMisc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabMisc.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabMisc.Location = New System.Drawing.Point(12, 586)
        Me.LabMisc.Margin = New System.Windows.Forms.Padding(0)
        Me.LabMisc.Name = "LabMisc"
        Me.LabMisc.Size = New System.Drawing.Size(710, 26)
        Me.LabMisc.TabIndex = 287
        Me.LabMisc.Text = " Miscellaneous qso information    (and)    personal information"
        'TbGrid
        Me.TbGrid.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.TbGrid.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TbGrid.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TbGrid.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TbGrid.Location = New System.Drawing.Point(154, 408)
        Me.TbGrid.Margin = New System.Windows.Forms.Padding(0)
        Me.TbGrid.MaxLength = 6
        Me.TbGrid.Name = "TbGrid"
        Me.TbGrid.ShortcutsEnabled = False
        Me.TbGrid.Size = New System.Drawing.Size(172, 26)
        Me.TbGrid.TabIndex = 0
        Me.TbGrid.WordWrap = False
        'LabGrid
        Me.LabGrid.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabGrid.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LabGrid.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabGrid.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabGrid.Location = New System.Drawing.Point(8, 408)
        Me.LabGrid.Margin = New System.Windows.Forms.Padding(0)
        Me.LabGrid.Name = "LabGrid"
        Me.LabGrid.Size = New System.Drawing.Size(140, 26)
        Me.LabGrid.TabIndex = 283
        Me.LabGrid.Text = " grid square"
        'TbCqZone
        Me.TbCqZone.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.TbCqZone.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TbCqZone.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TbCqZone.Location = New System.Drawing.Point(546, 368)
        Me.TbCqZone.Margin = New System.Windows.Forms.Padding(0)
        Me.TbCqZone.MaxLength = 2
        Me.TbCqZone.Name = "TbCqZone"
        Me.TbCqZone.ShortcutsEnabled = False
        Me.TbCqZone.Size = New System.Drawing.Size(172, 26)
        Me.TbCqZone.TabIndex = 3
        Me.TbCqZone.WordWrap = False
        'LabCqZone
        Me.LabCqZone.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabCqZone.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LabCqZone.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabCqZone.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabCqZone.Location = New System.Drawing.Point(400, 368)
        Me.LabCqZone.Margin = New System.Windows.Forms.Padding(0)
        Me.LabCqZone.Name = "LabCqZone"
        Me.LabCqZone.Size = New System.Drawing.Size(140, 26)
        Me.LabCqZone.TabIndex = 281
        Me.LabCqZone.Text = " CQ  (waz)  zone"
        'CheckBox3rdPartyYn
        Me.CheckBox3rdPartyYn.AutoSize = True
        Me.CheckBox3rdPartyYn.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox3rdPartyYn.Location = New System.Drawing.Point(400, 341)
        Me.CheckBox3rdPartyYn.Name = "CheckBox3rdPartyYn"
        Me.CheckBox3rdPartyYn.Size = New System.Drawing.Size(171, 24)
        Me.CheckBox3rdPartyYn.TabIndex = 274
        Me.CheckBox3rdPartyYn.TabStop = False
        Me.CheckBox3rdPartyYn.Text = "3rd party agreement"
        Me.CheckBox3rdPartyYn.UseVisualStyleBackColor = True
        'TbLong
        Me.TbLong.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.TbLong.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TbLong.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TbLong.Location = New System.Drawing.Point(546, 327)
        Me.TbLong.Margin = New System.Windows.Forms.Padding(0)
        Me.TbLong.MaxLength = 8
        Me.TbLong.Name = "TbLong"
        Me.TbLong.ShortcutsEnabled = False
        Me.TbLong.Size = New System.Drawing.Size(174, 26)
        Me.TbLong.TabIndex = 2
        Me.TbLong.WordWrap = False
        'LabLong
        Me.LabLong.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabLong.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LabLong.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabLong.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabLong.Location = New System.Drawing.Point(400, 327)
        Me.LabLong.Margin = New System.Windows.Forms.Padding(0)
        Me.LabLong.Name = "LabLong"
        Me.LabLong.Size = New System.Drawing.Size(140, 26)
        Me.LabLong.TabIndex = 273
        Me.LabLong.Text = " Longitude"
        'ComboContinent
        Me.ComboContinent.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.ComboContinent.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboContinent.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboContinent.FormattingEnabled = True
        Me.ComboContinent.Items.AddRange(New Object() {"", "Africa", "Antarctica", "Asia", "Europe", "North America", "Oceania", "South America", "Unknown"})
        Me.ComboContinent.Location = New System.Drawing.Point(156, 291)
        Me.ComboContinent.Margin = New System.Windows.Forms.Padding(0)
        Me.ComboContinent.MaxDropDownItems = 10
        Me.ComboContinent.Name = "ComboContinent"
        Me.ComboContinent.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ComboContinent.Size = New System.Drawing.Size(220, 28)
        Me.ComboContinent.Sorted = True
        Me.ComboContinent.TabIndex = 110
        Me.ComboContinent.TabStop = False
        'LabContinent
        Me.LabContinent.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabContinent.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LabContinent.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabContinent.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabContinent.Location = New System.Drawing.Point(10, 291)
        Me.LabContinent.Margin = New System.Windows.Forms.Padding(0)
        Me.LabContinent.Name = "LabContinent"
        Me.LabContinent.Size = New System.Drawing.Size(140, 26)
        Me.LabContinent.TabIndex = 270
        Me.LabContinent.Text = " continent"
        'TbXmtrCounty
        Me.TbXmtrCounty.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.TbXmtrCounty.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TbXmtrCounty.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TbXmtrCounty.Location = New System.Drawing.Point(546, 189)
        Me.TbXmtrCounty.Margin = New System.Windows.Forms.Padding(0)
        Me.TbXmtrCounty.MaxLength = 20
        Me.TbXmtrCounty.Name = "TbXmtrCounty"
        Me.TbXmtrCounty.ShortcutsEnabled = False
        Me.TbXmtrCounty.Size = New System.Drawing.Size(175, 26)
        Me.TbXmtrCounty.TabIndex = 0
        Me.TbXmtrCounty.WordWrap = False
        'LabXmtrCounty
        Me.LabXmtrCounty.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabXmtrCounty.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LabXmtrCounty.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabXmtrCounty.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabXmtrCounty.Location = New System.Drawing.Point(400, 189)
        Me.LabXmtrCounty.Margin = New System.Windows.Forms.Padding(0)
        Me.LabXmtrCounty.Name = "LabXmtrCounty"
        Me.LabXmtrCounty.Size = New System.Drawing.Size(140, 26)
        Me.LabXmtrCounty.TabIndex = 268
        Me.LabXmtrCounty.Text = " county"
        'LabBlkLn3
        Me.LabBlkLn3.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabBlkLn3.BackColor = System.Drawing.Color.Black
        Me.LabBlkLn3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabBlkLn3.Location = New System.Drawing.Point(18, 1135)
        Me.LabBlkLn3.Margin = New System.Windows.Forms.Padding(0)
        Me.LabBlkLn3.Name = "LabBlkLn3"
        Me.LabBlkLn3.Size = New System.Drawing.Size(708, 6)
        Me.LabBlkLn3.TabIndex = 264
        'TbAge
        Me.TbAge.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.TbAge.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TbAge.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TbAge.Location = New System.Drawing.Point(151, 1026)
        Me.TbAge.Margin = New System.Windows.Forms.Padding(0)
        Me.TbAge.MaxLength = 3
        Me.TbAge.Name = "TbAge"
        Me.TbAge.ShortcutsEnabled = False
        Me.TbAge.Size = New System.Drawing.Size(150, 26)
        Me.TbAge.TabIndex = 0
        Me.TbAge.WordWrap = False
        'LabAge
        Me.LabAge.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabAge.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.LabAge.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabAge.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabAge.Location = New System.Drawing.Point(18, 1026)
        Me.LabAge.Margin = New System.Windows.Forms.Padding(0)
        Me.LabAge.Name = "LabAge"
        Me.LabAge.Size = New System.Drawing.Size(125, 26)
        Me.LabAge.TabIndex = 263
        Me.LabAge.Text = " age"
        'TbEmail
        Me.TbEmail.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.TbEmail.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TbEmail.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TbEmail.Location = New System.Drawing.Point(562, 1058)
        Me.TbEmail.Margin = New System.Windows.Forms.Padding(0)
        Me.TbEmail.MaxLength = 30
        Me.TbEmail.Name = "TbEmail"
        Me.TbEmail.ShortcutsEnabled = False
        Me.TbEmail.Size = New System.Drawing.Size(150, 26)
        Me.TbEmail.TabIndex = 0
        Me.TbEmail.WordWrap = False
        'LabEmail
        Me.LabEmail.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabEmail.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.LabEmail.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabEmail.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabEmail.Location = New System.Drawing.Point(427, 1060)
        Me.LabEmail.Margin = New System.Windows.Forms.Padding(0)
        Me.LabEmail.Name = "LabEmail"
        Me.LabEmail.Size = New System.Drawing.Size(125, 26)
        Me.LabEmail.TabIndex = 261
        Me.LabEmail.Text = " e-mail"
        'TbHomeCounty
        Me.TbHomeCounty.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.TbHomeCounty.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TbHomeCounty.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TbHomeCounty.Location = New System.Drawing.Point(522, 1360)
        Me.TbHomeCounty.Margin = New System.Windows.Forms.Padding(0)
        Me.TbHomeCounty.MaxLength = 20
        Me.TbHomeCounty.Name = "TbHomeCounty"
        Me.TbHomeCounty.ShortcutsEnabled = False
        Me.TbHomeCounty.Size = New System.Drawing.Size(200, 26)
        Me.TbHomeCounty.TabIndex = 0
        Me.TbHomeCounty.WordWrap = False
        'LabHomeCounty
        Me.LabHomeCounty.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabHomeCounty.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LabHomeCounty.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabHomeCounty.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabHomeCounty.Location = New System.Drawing.Point(442, 1360)
        Me.LabHomeCounty.Margin = New System.Windows.Forms.Padding(0)
        Me.LabHomeCounty.Name = "LabHomeCounty"
        Me.LabHomeCounty.Size = New System.Drawing.Size(76, 26)
        Me.LabHomeCounty.TabIndex = 259
        Me.LabHomeCounty.Text = " county"
        'TbZip
        Me.TbZip.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.TbZip.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TbZip.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TbZip.Location = New System.Drawing.Point(522, 1393)
        Me.TbZip.Margin = New System.Windows.Forms.Padding(0)
        Me.TbZip.MaxLength = 10
        Me.TbZip.Name = "TbZip"
        Me.TbZip.ShortcutsEnabled = False
        Me.TbZip.Size = New System.Drawing.Size(116, 26)
        Me.TbZip.TabIndex = 0
        Me.TbZip.WordWrap = False
        'TbHomeCity
        Me.TbHomeCity.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.TbHomeCity.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TbHomeCity.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TbHomeCity.Location = New System.Drawing.Point(146, 1358)
        Me.TbHomeCity.Margin = New System.Windows.Forms.Padding(0)
        Me.TbHomeCity.MaxLength = 30
        Me.TbHomeCity.Name = "TbHomeCity"
        Me.TbHomeCity.ShortcutsEnabled = False
        Me.TbHomeCity.Size = New System.Drawing.Size(220, 26)
        Me.TbHomeCity.TabIndex = 0
        Me.TbHomeCity.WordWrap = False
        'LabHomeCity
        Me.LabHomeCity.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabHomeCity.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LabHomeCity.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabHomeCity.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabHomeCity.Location = New System.Drawing.Point(16, 1358)
        Me.LabHomeCity.Margin = New System.Windows.Forms.Padding(0)
        Me.LabHomeCity.Name = "LabHomeCity"
        Me.LabHomeCity.Size = New System.Drawing.Size(126, 26)
        Me.LabHomeCity.TabIndex = 255
        Me.LabHomeCity.Text = " city"
        'TbFirstName
        Me.TbFirstName.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.TbFirstName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TbFirstName.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TbFirstName.Location = New System.Drawing.Point(110, 15)
        Me.TbFirstName.Margin = New System.Windows.Forms.Padding(0)
        Me.TbFirstName.MaxLength = 35
        Me.TbFirstName.Name = "TbFirstName"
        Me.TbFirstName.ShortcutsEnabled = False
        Me.TbFirstName.Size = New System.Drawing.Size(272, 26)
        Me.TbFirstName.TabIndex = 5
        Me.TbFirstName.WordWrap = False
        'LabFirstName
        Me.LabFirstName.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabFirstName.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.LabFirstName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabFirstName.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabFirstName.Location = New System.Drawing.Point(12, 15)
        Me.LabFirstName.Margin = New System.Windows.Forms.Padding(0)
        Me.LabFirstName.Name = "LabFirstName"
        Me.LabFirstName.Size = New System.Drawing.Size(90, 26)
        Me.LabFirstName.TabIndex = 104
        Me.LabFirstName.Text = " first name"
        'TbTrustee
        Me.TbTrustee.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.TbTrustee.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TbTrustee.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TbTrustee.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TbTrustee.Location = New System.Drawing.Point(558, 924)
        Me.TbTrustee.Margin = New System.Windows.Forms.Padding(0)
        Me.TbTrustee.MaxLength = 6
        Me.TbTrustee.Name = "TbTrustee"
        Me.TbTrustee.ShortcutsEnabled = False
        Me.TbTrustee.Size = New System.Drawing.Size(150, 26)
        Me.TbTrustee.TabIndex = 0
        Me.TbTrustee.WordWrap = False
        'LabTrustee
        Me.LabTrustee.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabTrustee.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.LabTrustee.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabTrustee.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabTrustee.Location = New System.Drawing.Point(427, 922)
        Me.LabTrustee.Margin = New System.Windows.Forms.Padding(0)
        Me.LabTrustee.Name = "LabTrustee"
        Me.LabTrustee.Size = New System.Drawing.Size(125, 26)
        Me.LabTrustee.TabIndex = 251
        Me.LabTrustee.Text = " club trustee"
        'LabClass
        Me.LabClass.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabClass.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.LabClass.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabClass.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabClass.Location = New System.Drawing.Point(16, 884)
        Me.LabClass.Margin = New System.Windows.Forms.Padding(0)
        Me.LabClass.Name = "LabClass"
        Me.LabClass.Size = New System.Drawing.Size(126, 26)
        Me.LabClass.TabIndex = 249
        Me.LabClass.Text = " their class"
        'ComboClass
        Me.ComboClass.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.ComboClass.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboClass.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboClass.FormattingEnabled = True
        Me.ComboClass.Items.AddRange(New Object() {"", "Novice", "Tech", "Tech Plus", "General", "Advanced", "Extra", "VE basic", "VE 5 wpm", "VE 12 wpm", "VE advanced", "VE basic-honors"})
        Me.ComboClass.Location = New System.Drawing.Point(153, 883)
        Me.ComboClass.Margin = New System.Windows.Forms.Padding(0)
        Me.ComboClass.MaxDropDownItems = 11
        Me.ComboClass.Name = "ComboClass"
        Me.ComboClass.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ComboClass.Size = New System.Drawing.Size(128, 28)
        Me.ComboClass.TabIndex = 118
        Me.ComboClass.TabStop = False
        'TbPrevCall
        Me.TbPrevCall.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.TbPrevCall.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TbPrevCall.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TbPrevCall.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TbPrevCall.Location = New System.Drawing.Point(558, 886)
        Me.TbPrevCall.Margin = New System.Windows.Forms.Padding(0)
        Me.TbPrevCall.MaxLength = 6
        Me.TbPrevCall.Name = "TbPrevCall"
        Me.TbPrevCall.ShortcutsEnabled = False
        Me.TbPrevCall.Size = New System.Drawing.Size(150, 26)
        Me.TbPrevCall.TabIndex = 0
        Me.TbPrevCall.WordWrap = False
        'LabPrevCall
        Me.LabPrevCall.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabPrevCall.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.LabPrevCall.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabPrevCall.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabPrevCall.Location = New System.Drawing.Point(427, 886)
        Me.LabPrevCall.Margin = New System.Windows.Forms.Padding(0)
        Me.LabPrevCall.Name = "LabPrevCall"
        Me.LabPrevCall.Size = New System.Drawing.Size(125, 26)
        Me.LabPrevCall.TabIndex = 247
        Me.LabPrevCall.Text = " previous call"
        'LabXmtr
        Me.LabXmtr.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabXmtr.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LabXmtr.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabXmtr.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabXmtr.Location = New System.Drawing.Point(10, 153)
        Me.LabXmtr.Margin = New System.Windows.Forms.Padding(0)
        Me.LabXmtr.Name = "LabXmtr"
        Me.LabXmtr.Size = New System.Drawing.Size(710, 26)
        Me.LabXmtr.TabIndex = 245
        Me.LabXmtr.Text = "Ham's transmitter  (xmtr)  location"
        'LabHome
        Me.LabHome.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabHome.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LabHome.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabHome.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabHome.Location = New System.Drawing.Point(16, 1292)
        Me.LabHome.Margin = New System.Windows.Forms.Padding(0)
        Me.LabHome.Name = "LabHome"
        Me.LabHome.Size = New System.Drawing.Size(708, 26)
        Me.LabHome.TabIndex = 244
        Me.LabHome.Text = " Ham's (home) location"
        'TbItuZone
        Me.TbItuZone.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.TbItuZone.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TbItuZone.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TbItuZone.Location = New System.Drawing.Point(154, 367)
        Me.TbItuZone.Margin = New System.Windows.Forms.Padding(0)
        Me.TbItuZone.MaxLength = 2
        Me.TbItuZone.Name = "TbItuZone"
        Me.TbItuZone.ShortcutsEnabled = False
        Me.TbItuZone.Size = New System.Drawing.Size(218, 26)
        Me.TbItuZone.TabIndex = 0
        Me.TbItuZone.WordWrap = False
        'LabItuZone
        Me.LabItuZone.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabItuZone.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LabItuZone.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabItuZone.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabItuZone.Location = New System.Drawing.Point(9, 367)
        Me.LabItuZone.Margin = New System.Windows.Forms.Padding(0)
        Me.LabItuZone.Name = "LabItuZone"
        Me.LabItuZone.Size = New System.Drawing.Size(140, 26)
        Me.LabItuZone.TabIndex = 240
        Me.LabItuZone.Text = " ITU zone"
        'TbLat
        Me.TbLat.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.TbLat.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TbLat.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TbLat.Location = New System.Drawing.Point(155, 329)
        Me.TbLat.Margin = New System.Windows.Forms.Padding(0)
        Me.TbLat.MaxLength = 7
        Me.TbLat.Name = "TbLat"
        Me.TbLat.ShortcutsEnabled = False
        Me.TbLat.Size = New System.Drawing.Size(219, 26)
        Me.TbLat.TabIndex = 0
        Me.TbLat.WordWrap = False
        'LabLat
        Me.LabLat.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabLat.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LabLat.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabLat.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabLat.Location = New System.Drawing.Point(10, 329)
        Me.LabLat.Margin = New System.Windows.Forms.Padding(0)
        Me.LabLat.Name = "LabLat"
        Me.LabLat.Size = New System.Drawing.Size(140, 26)
        Me.LabLat.TabIndex = 238
        Me.LabLat.Text = " Latitude"
        'ComboXmtrCountry
        Me.ComboXmtrCountry.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.ComboXmtrCountry.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboXmtrCountry.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboXmtrCountry.FormattingEnabled = True
        Me.ComboXmtrCountry.Location = New System.Drawing.Point(154, 257)
        Me.ComboXmtrCountry.Margin = New System.Windows.Forms.Padding(0)
        Me.ComboXmtrCountry.MaxDropDownItems = 10
        Me.ComboXmtrCountry.Name = "ComboXmtrCountry"
        Me.ComboXmtrCountry.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ComboXmtrCountry.Size = New System.Drawing.Size(568, 28)
        Me.ComboXmtrCountry.Sorted = True
        Me.ComboXmtrCountry.TabIndex = 109
        Me.ComboXmtrCountry.TabStop = False
        'LabXmtrCountry
        Me.LabXmtrCountry.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabXmtrCountry.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LabXmtrCountry.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabXmtrCountry.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabXmtrCountry.Location = New System.Drawing.Point(10, 257)
        Me.LabXmtrCountry.Margin = New System.Windows.Forms.Padding(0)
        Me.LabXmtrCountry.Name = "LabXmtrCountry"
        Me.LabXmtrCountry.Size = New System.Drawing.Size(140, 26)
        Me.LabXmtrCountry.TabIndex = 235
        Me.LabXmtrCountry.Text = " country"
        'ComboXmtrArrlSec
        Me.ComboXmtrArrlSec.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.ComboXmtrArrlSec.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboXmtrArrlSec.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboXmtrArrlSec.FormattingEnabled = True
        Me.ComboXmtrArrlSec.Location = New System.Drawing.Point(154, 447)
        Me.ComboXmtrArrlSec.Margin = New System.Windows.Forms.Padding(0)
        Me.ComboXmtrArrlSec.MaxDropDownItems = 10
        Me.ComboXmtrArrlSec.Name = "ComboXmtrArrlSec"
        Me.ComboXmtrArrlSec.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ComboXmtrArrlSec.Size = New System.Drawing.Size(386, 28)
        Me.ComboXmtrArrlSec.Sorted = True
        Me.ComboXmtrArrlSec.TabIndex = 111
        Me.ComboXmtrArrlSec.TabStop = False
        'LabXmtrArrlSec
        Me.LabXmtrArrlSec.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabXmtrArrlSec.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LabXmtrArrlSec.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabXmtrArrlSec.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabXmtrArrlSec.Location = New System.Drawing.Point(8, 447)
        Me.LabXmtrArrlSec.Margin = New System.Windows.Forms.Padding(0)
        Me.LabXmtrArrlSec.Name = "LabXmtrArrlSec"
        Me.LabXmtrArrlSec.Size = New System.Drawing.Size(140, 26)
        Me.LabXmtrArrlSec.TabIndex = 233
        Me.LabXmtrArrlSec.Text = " ARRL section"
        'ComboXmtrState
        Me.ComboXmtrState.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.ComboXmtrState.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboXmtrState.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboXmtrState.FormattingEnabled = True
        Me.ComboXmtrState.Location = New System.Drawing.Point(156, 221)
        Me.ComboXmtrState.Margin = New System.Windows.Forms.Padding(0)
        Me.ComboXmtrState.MaxDropDownItems = 10
        Me.ComboXmtrState.Name = "ComboXmtrState"
        Me.ComboXmtrState.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ComboXmtrState.Size = New System.Drawing.Size(220, 28)
        Me.ComboXmtrState.Sorted = True
        Me.ComboXmtrState.TabIndex = 108
        Me.ComboXmtrState.TabStop = False
        'LabXmtrState
        Me.LabXmtrState.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabXmtrState.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LabXmtrState.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabXmtrState.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabXmtrState.Location = New System.Drawing.Point(10, 219)
        Me.LabXmtrState.Margin = New System.Windows.Forms.Padding(0)
        Me.LabXmtrState.Name = "LabXmtrState"
        Me.LabXmtrState.Size = New System.Drawing.Size(140, 26)
        Me.LabXmtrState.TabIndex = 231
        Me.LabXmtrState.Text = " state"
        'LabBlkLn2
        Me.LabBlkLn2.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabBlkLn2.BackColor = System.Drawing.Color.Black
        Me.LabBlkLn2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabBlkLn2.Location = New System.Drawing.Point(10, 564)
        Me.LabBlkLn2.Margin = New System.Windows.Forms.Padding(0)
        Me.LabBlkLn2.Name = "LabBlkLn2"
        Me.LabBlkLn2.Size = New System.Drawing.Size(708, 6)
        Me.LabBlkLn2.TabIndex = 230
        'TbPhone
        Me.TbPhone.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.TbPhone.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TbPhone.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TbPhone.Location = New System.Drawing.Point(146, 1060)
        Me.TbPhone.Margin = New System.Windows.Forms.Padding(0)
        Me.TbPhone.MaxLength = 20
        Me.TbPhone.Name = "TbPhone"
        Me.TbPhone.ShortcutsEnabled = False
        Me.TbPhone.Size = New System.Drawing.Size(172, 26)
        Me.TbPhone.TabIndex = 0
        Me.TbPhone.WordWrap = False
        'LabPhone
        Me.LabPhone.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabPhone.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.LabPhone.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabPhone.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabPhone.Location = New System.Drawing.Point(16, 1060)
        Me.LabPhone.Margin = New System.Windows.Forms.Padding(0)
        Me.LabPhone.Name = "LabPhone"
        Me.LabPhone.Size = New System.Drawing.Size(126, 26)
        Me.LabPhone.TabIndex = 229
        Me.LabPhone.Text = " phone"
        'ComboHomeCountry
        Me.ComboHomeCountry.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.ComboHomeCountry.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboHomeCountry.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboHomeCountry.FormattingEnabled = True
        Me.ComboHomeCountry.Items.AddRange(New Object() {" ", "Bonaire Island  (or)  Curacao Island  (Netherlands Antilles)", "Canada", "RACES", "special event", "United States"})
        Me.ComboHomeCountry.Location = New System.Drawing.Point(144, 1424)
        Me.ComboHomeCountry.Margin = New System.Windows.Forms.Padding(0)
        Me.ComboHomeCountry.MaxDropDownItems = 10
        Me.ComboHomeCountry.Name = "ComboHomeCountry"
        Me.ComboHomeCountry.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ComboHomeCountry.Size = New System.Drawing.Size(496, 28)
        Me.ComboHomeCountry.Sorted = True
        Me.ComboHomeCountry.TabIndex = 122
        Me.ComboHomeCountry.TabStop = False
        'LabHomeCountry
        Me.LabHomeCountry.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabHomeCountry.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LabHomeCountry.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabHomeCountry.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabHomeCountry.Location = New System.Drawing.Point(16, 1424)
        Me.LabHomeCountry.Margin = New System.Windows.Forms.Padding(0)
        Me.LabHomeCountry.Name = "LabHomeCountry"
        Me.LabHomeCountry.Size = New System.Drawing.Size(126, 26)
        Me.LabHomeCountry.TabIndex = 226
        Me.LabHomeCountry.Text = " country"
        'ComboHomeState
        Me.ComboHomeState.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.ComboHomeState.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboHomeState.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboHomeState.FormattingEnabled = True
        Me.ComboHomeState.Items.AddRange(New Object() {" ", "District of Columbia", "Missouri", "Newfoundland - Labador", "RACES", "special event"})
        Me.ComboHomeState.Location = New System.Drawing.Point(146, 1392)
        Me.ComboHomeState.Margin = New System.Windows.Forms.Padding(0)
        Me.ComboHomeState.MaxDropDownItems = 10
        Me.ComboHomeState.Name = "ComboHomeState"
        Me.ComboHomeState.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ComboHomeState.Size = New System.Drawing.Size(220, 28)
        Me.ComboHomeState.Sorted = True
        Me.ComboHomeState.TabIndex = 121
        Me.ComboHomeState.TabStop = False
        'LabHomeState
        Me.LabHomeState.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabHomeState.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LabHomeState.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabHomeState.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabHomeState.Location = New System.Drawing.Point(16, 1392)
        Me.LabHomeState.Margin = New System.Windows.Forms.Padding(0)
        Me.LabHomeState.Name = "LabHomeState"
        Me.LabHomeState.Size = New System.Drawing.Size(126, 26)
        Me.LabHomeState.TabIndex = 224
        Me.LabHomeState.Text = " state"
        'TbAddress
        Me.TbAddress.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.TbAddress.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TbAddress.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TbAddress.Location = New System.Drawing.Point(146, 1326)
        Me.TbAddress.Margin = New System.Windows.Forms.Padding(0)
        Me.TbAddress.MaxLength = 50
        Me.TbAddress.Name = "TbAddress"
        Me.TbAddress.ShortcutsEnabled = False
        Me.TbAddress.Size = New System.Drawing.Size(376, 26)
        Me.TbAddress.TabIndex = 0
        Me.TbAddress.WordWrap = False
        'LabAddress
        Me.LabAddress.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabAddress.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LabAddress.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabAddress.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabAddress.Location = New System.Drawing.Point(16, 1326)
        Me.LabAddress.Margin = New System.Windows.Forms.Padding(0)
        Me.LabAddress.Name = "LabAddress"
        Me.LabAddress.Size = New System.Drawing.Size(126, 26)
        Me.LabAddress.TabIndex = 222
        Me.LabAddress.Text = " street / po box"
        'LabBlkLn1
        Me.LabBlkLn1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabBlkLn1.BackColor = System.Drawing.Color.Black
        Me.LabBlkLn1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabBlkLn1.Location = New System.Drawing.Point(10, 131)
        Me.LabBlkLn1.Margin = New System.Windows.Forms.Padding(0)
        Me.LabBlkLn1.Name = "LabBlkLn1"
        Me.LabBlkLn1.Size = New System.Drawing.Size(708, 6)
        Me.LabBlkLn1.TabIndex = 217
        'TbLastName
        Me.TbLastName.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.TbLastName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TbLastName.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TbLastName.Location = New System.Drawing.Point(108, 51)
        Me.TbLastName.Margin = New System.Windows.Forms.Padding(0)
        Me.TbLastName.MaxLength = 50
        Me.TbLastName.Name = "TbLastName"
        Me.TbLastName.ShortcutsEnabled = False
        Me.TbLastName.Size = New System.Drawing.Size(278, 26)
        Me.TbLastName.TabIndex = 0
        Me.TbLastName.WordWrap = False
        'LabLastName
        Me.LabLastName.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabLastName.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.LabLastName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabLastName.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabLastName.Location = New System.Drawing.Point(12, 51)
        Me.LabLastName.Margin = New System.Windows.Forms.Padding(0)
        Me.LabLastName.Name = "LabLastName"
        Me.LabLastName.Size = New System.Drawing.Size(90, 26)
        Me.LabLastName.TabIndex = 106
        Me.LabLastName.Text = " last name"
        'LabCallX
        Me.LabCallX.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabCallX.BackColor = System.Drawing.SystemColors.Window
        Me.LabCallX.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabCallX.Enabled = False
        Me.LabCallX.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabCallX.Location = New System.Drawing.Point(172, -22)
        Me.LabCallX.Margin = New System.Windows.Forms.Padding(0)
        Me.LabCallX.Name = "LabCallX"
        Me.LabCallX.Size = New System.Drawing.Size(154, 26)
        Me.LabCallX.TabIndex = 0
        'LabTypeStation
        Me.LabTypeStation.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabTypeStation.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.LabTypeStation.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabTypeStation.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabTypeStation.Location = New System.Drawing.Point(16, 920)
        Me.LabTypeStation.Margin = New System.Windows.Forms.Padding(0)
        Me.LabTypeStation.Name = "LabTypeStation"
        Me.LabTypeStation.Size = New System.Drawing.Size(126, 26)
        Me.LabTypeStation.TabIndex = 213
        Me.LabTypeStation.Text = " type station"
        'ComboTypeStation
        Me.ComboTypeStation.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.ComboTypeStation.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboTypeStation.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboTypeStation.FormattingEnabled = True
        Me.ComboTypeStation.Items.AddRange(New Object() {"", "club", "individual", "military", "RACES", "special event"})
        Me.ComboTypeStation.Location = New System.Drawing.Point(148, 920)
        Me.ComboTypeStation.Margin = New System.Windows.Forms.Padding(0)
        Me.ComboTypeStation.MaxDropDownItems = 7
        Me.ComboTypeStation.Name = "ComboTypeStation"
        Me.ComboTypeStation.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ComboTypeStation.Size = New System.Drawing.Size(128, 28)
        Me.ComboTypeStation.TabIndex = 119
        Me.ComboTypeStation.TabStop = False
        'LabCall
        Me.LabCall.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabCall.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.LabCall.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabCall.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabCall.Location = New System.Drawing.Point(10, -22)
        Me.LabCall.Margin = New System.Windows.Forms.Padding(0)
        Me.LabCall.Name = "LabCall"
        Me.LabCall.Size = New System.Drawing.Size(154, 26)
        Me.LabCall.TabIndex = 100
        Me.LabCall.Text = " their call"
        'FormDet
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoScroll = True
        Me.AutoSize = True
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(229, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(890, 738)
        Me.ControlBox = False
        Me.Controls.Add(Me.Panel1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.MaximizeBox = False
        Me.Name = "FormDet"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
