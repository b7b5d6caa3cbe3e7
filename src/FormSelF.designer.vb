Partial Class FormSelF
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormSelF))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.ChkBoxCallPrfx = New System.Windows.Forms.CheckBox()
        Me.ChkBoxQcwaNo = New System.Windows.Forms.CheckBox()
        Me.ChkBoxVanity = New System.Windows.Forms.CheckBox()
        Me.PbNoFocus = New System.Windows.Forms.PictureBox()
        Me.ChkBoxLogName = New System.Windows.Forms.CheckBox()
        Me.ButtonPrint = New System.Windows.Forms.Button()
        Me.ChkBoxMyQrpYn = New System.Windows.Forms.CheckBox()
        Me.ListViewLog = New System.Windows.Forms.ListView()
        Me.LabHome = New System.Windows.Forms.Label()
        Me.LabStation = New System.Windows.Forms.Label()
        Me.LabMisc = New System.Windows.Forms.Label()
        Me.LabBlkLn = New System.Windows.Forms.Label()
        Me.ChkBoxHcountry = New System.Windows.Forms.CheckBox()
        Me.ChkBoxTdMe2utc = New System.Windows.Forms.CheckBox()
        Me.ChkBoxMyLong = New System.Windows.Forms.CheckBox()
        Me.ChkBoxMyXmtrPower = New System.Windows.Forms.CheckBox()
        Me.ChkBoxMyLat = New System.Windows.Forms.CheckBox()
        Me.ChkBoxMyAnt = New System.Windows.Forms.CheckBox()
        Me.ChkBoxMyLoc = New System.Windows.Forms.CheckBox()
        Me.ChkBoxMyRig = New System.Windows.Forms.CheckBox()
        Me.ChkBoxQrpYn = New System.Windows.Forms.CheckBox()
        Me.ChkBoxWebsite = New System.Windows.Forms.CheckBox()
        Me.ChkBoxDtLicExp = New System.Windows.Forms.CheckBox()
        Me.ChkBoxDtLic = New System.Windows.Forms.CheckBox()
        Me.ChkBoxFistNo = New System.Windows.Forms.CheckBox()
        Me.ChkBoxClubTrustee = New System.Windows.Forms.CheckBox()
        Me.ChkBoxTtNo = New System.Windows.Forms.CheckBox()
        Me.ChkBoxTypeStation = New System.Windows.Forms.CheckBox()
        Me.ChkBoxPrevCall = New System.Windows.Forms.CheckBox()
        Me.ChkBoxClass = New System.Windows.Forms.CheckBox()
        Me.ChkBoxQsoConfYn = New System.Windows.Forms.CheckBox()
        Me.ChkBoxQslRcvdYn = New System.Windows.Forms.CheckBox()
        Me.ChkBoxQsoConfReqYn = New System.Windows.Forms.CheckBox()
        Me.ChkBoxDtQslS = New System.Windows.Forms.CheckBox()
        Me.ChkBoxQslSentYn = New System.Windows.Forms.CheckBox()
        Me.ChkBoxQslM = New System.Windows.Forms.CheckBox()
        Me.ChkBoxYlYn = New System.Windows.Forms.CheckBox()
        Me.ChkBoxIrlpYn = New System.Windows.Forms.CheckBox()
        Me.ChkBoxEchoLinkYn = New System.Windows.Forms.CheckBox()
        Me.ChkBoxmobileYn = New System.Windows.Forms.CheckBox()
        Me.ChkBoxSatName = New System.Windows.Forms.CheckBox()
        Me.ChkBoxHowCont = New System.Windows.Forms.CheckBox()
        Me.ChkBoxSatYn = New System.Windows.Forms.CheckBox()
        Me.ChkBoxMode = New System.Windows.Forms.CheckBox()
        Me.ChkBoxFreq = New System.Windows.Forms.CheckBox()
        Me.ChkBoxBand = New System.Windows.Forms.CheckBox()
        Me.ChkBoxXarrlSect = New System.Windows.Forms.CheckBox()
        Me.ChkBoxXiota = New System.Windows.Forms.CheckBox()
        Me.ChkBoxXcap = New System.Windows.Forms.CheckBox()
        Me.ChkBoxXnumHams = New System.Windows.Forms.CheckBox()
        Me.ChkBoxXgrid = New System.Windows.Forms.CheckBox()
        Me.ChkBoxXcqwaz = New System.Windows.Forms.CheckBox()
        Me.ChkBoxXitu = New System.Windows.Forms.CheckBox()
        Me.ChkBoxXtdT2utc = New System.Windows.Forms.CheckBox()
        Me.ChkBoxXtdT2m = New System.Windows.Forms.CheckBox()
        Me.ChkBoxX3rdParty = New System.Windows.Forms.CheckBox()
        Me.ChkBoxXlong = New System.Windows.Forms.CheckBox()
        Me.ChkBoxXlat = New System.Windows.Forms.CheckBox()
        Me.ChkBoxSota = New System.Windows.Forms.CheckBox()
        Me.ChkBoxXdist = New System.Windows.Forms.CheckBox()
        Me.ChkBoxXcontinent = New System.Windows.Forms.CheckBox()
        Me.ChkBoxXcounty = New System.Windows.Forms.CheckBox()
        Me.ChkBoxXcity = New System.Windows.Forms.CheckBox()
        Me.ChkBoxXstate = New System.Windows.Forms.CheckBox()
        Me.ChkBoxXcountry = New System.Windows.Forms.CheckBox()
        Me.ChkBoxNotes = New System.Windows.Forms.CheckBox()
        Me.ChkBoxMr2t = New System.Windows.Forms.CheckBox()
        Me.ChkBoxTr2m = New System.Windows.Forms.CheckBox()
        Me.ChkBoxHzip = New System.Windows.Forms.CheckBox()
        Me.ChkBoxHcounty = New System.Windows.Forms.CheckBox()
        Me.ChkBoxHcity = New System.Windows.Forms.CheckBox()
        Me.ChkBoxHstate = New System.Windows.Forms.CheckBox()
        Me.ChkBoxHstreet = New System.Windows.Forms.CheckBox()
        Me.ChkBoxPh = New System.Windows.Forms.CheckBox()
        Me.ChkBoxEmail = New System.Windows.Forms.CheckBox()
        Me.ChkBoxLname = New System.Windows.Forms.CheckBox()
        Me.ChkBoxAge = New System.Windows.Forms.CheckBox()
        Me.ChkBoxFname = New System.Windows.Forms.CheckBox()
        Me.ChkBoxLocDt = New System.Windows.Forms.CheckBox()
        Me.ChkBoxLocTime = New System.Windows.Forms.CheckBox()
        Me.ChkBoxUtcDt = New System.Windows.Forms.CheckBox()
        Me.ChkBoxUtcTime = New System.Windows.Forms.CheckBox()
        Me.ButtonDisp = New System.Windows.Forms.Button()
        Me.LabHint = New System.Windows.Forms.Label()
        Me.LabXmtr = New System.Windows.Forms.Label()
        Me.ChkBoxCall = New System.Windows.Forms.CheckBox()
        Me.ButtonExit = New System.Windows.Forms.Button()
        Me.PrintDocumentX = New System.Drawing.Printing.PrintDocument()
        Me.FontDialogX = New System.Windows.Forms.FontDialog()
        Me.Panel1.SuspendLayout()
        CType(Me.PbNoFocus, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(229, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Panel1.Controls.Add(Me.ChkBoxCallPrfx)
        Me.Panel1.Controls.Add(Me.ChkBoxQcwaNo)
        Me.Panel1.Controls.Add(Me.ChkBoxVanity)
        Me.Panel1.Controls.Add(Me.PbNoFocus)
        Me.Panel1.Controls.Add(Me.ChkBoxLogName)
        Me.Panel1.Controls.Add(Me.ButtonPrint)
        Me.Panel1.Controls.Add(Me.ChkBoxMyQrpYn)
        Me.Panel1.Controls.Add(Me.ListViewLog)
        Me.Panel1.Controls.Add(Me.LabHome)
        Me.Panel1.Controls.Add(Me.LabStation)
        Me.Panel1.Controls.Add(Me.LabMisc)
        Me.Panel1.Controls.Add(Me.LabBlkLn)
        Me.Panel1.Controls.Add(Me.ChkBoxHcountry)
        Me.Panel1.Controls.Add(Me.ChkBoxTdMe2utc)
        Me.Panel1.Controls.Add(Me.ChkBoxMyLong)
        Me.Panel1.Controls.Add(Me.ChkBoxMyXmtrPower)
        Me.Panel1.Controls.Add(Me.ChkBoxMyLat)
        Me.Panel1.Controls.Add(Me.ChkBoxMyAnt)
        Me.Panel1.Controls.Add(Me.ChkBoxMyLoc)
        Me.Panel1.Controls.Add(Me.ChkBoxMyRig)
        Me.Panel1.Controls.Add(Me.ChkBoxQrpYn)
        Me.Panel1.Controls.Add(Me.ChkBoxWebsite)
        Me.Panel1.Controls.Add(Me.ChkBoxDtLicExp)
        Me.Panel1.Controls.Add(Me.ChkBoxDtLic)
        Me.Panel1.Controls.Add(Me.ChkBoxFistNo)
        Me.Panel1.Controls.Add(Me.ChkBoxClubTrustee)
        Me.Panel1.Controls.Add(Me.ChkBoxTtNo)
        Me.Panel1.Controls.Add(Me.ChkBoxTypeStation)
        Me.Panel1.Controls.Add(Me.ChkBoxPrevCall)
        Me.Panel1.Controls.Add(Me.ChkBoxClass)
        Me.Panel1.Controls.Add(Me.ChkBoxQsoConfYn)
        Me.Panel1.Controls.Add(Me.ChkBoxQslRcvdYn)
        Me.Panel1.Controls.Add(Me.ChkBoxQsoConfReqYn)
        Me.Panel1.Controls.Add(Me.ChkBoxDtQslS)
        Me.Panel1.Controls.Add(Me.ChkBoxQslSentYn)
        Me.Panel1.Controls.Add(Me.ChkBoxQslM)
        Me.Panel1.Controls.Add(Me.ChkBoxYlYn)
        Me.Panel1.Controls.Add(Me.ChkBoxIrlpYn)
        Me.Panel1.Controls.Add(Me.ChkBoxEchoLinkYn)
        Me.Panel1.Controls.Add(Me.ChkBoxmobileYn)
        Me.Panel1.Controls.Add(Me.ChkBoxSatName)
        Me.Panel1.Controls.Add(Me.ChkBoxHowCont)
        Me.Panel1.Controls.Add(Me.ChkBoxSatYn)
        Me.Panel1.Controls.Add(Me.ChkBoxMode)
        Me.Panel1.Controls.Add(Me.ChkBoxFreq)
        Me.Panel1.Controls.Add(Me.ChkBoxBand)
        Me.Panel1.Controls.Add(Me.ChkBoxXarrlSect)
        Me.Panel1.Controls.Add(Me.ChkBoxXiota)
        Me.Panel1.Controls.Add(Me.ChkBoxXcap)
        Me.Panel1.Controls.Add(Me.ChkBoxXnumHams)
        Me.Panel1.Controls.Add(Me.ChkBoxXgrid)
        Me.Panel1.Controls.Add(Me.ChkBoxXcqwaz)
        Me.Panel1.Controls.Add(Me.ChkBoxXitu)
        Me.Panel1.Controls.Add(Me.ChkBoxXtdT2utc)
        Me.Panel1.Controls.Add(Me.ChkBoxXtdT2m)
        Me.Panel1.Controls.Add(Me.ChkBoxX3rdParty)
        Me.Panel1.Controls.Add(Me.ChkBoxXlong)
        Me.Panel1.Controls.Add(Me.ChkBoxXlat)
        Me.Panel1.Controls.Add(Me.ChkBoxSota)
        Me.Panel1.Controls.Add(Me.ChkBoxXdist)
        Me.Panel1.Controls.Add(Me.ChkBoxXcontinent)
        Me.Panel1.Controls.Add(Me.ChkBoxXcounty)
        Me.Panel1.Controls.Add(Me.ChkBoxXcity)
        Me.Panel1.Controls.Add(Me.ChkBoxXstate)
        Me.Panel1.Controls.Add(Me.ChkBoxXcountry)
        Me.Panel1.Controls.Add(Me.ChkBoxNotes)
        Me.Panel1.Controls.Add(Me.ChkBoxMr2t)
        Me.Panel1.Controls.Add(Me.ChkBoxTr2m)
        Me.Panel1.Controls.Add(Me.ChkBoxHzip)
        Me.Panel1.Controls.Add(Me.ChkBoxHcounty)
        Me.Panel1.Controls.Add(Me.ChkBoxHcity)
        Me.Panel1.Controls.Add(Me.ChkBoxHstate)
        Me.Panel1.Controls.Add(Me.ChkBoxHstreet)
        Me.Panel1.Controls.Add(Me.ChkBoxPh)
        Me.Panel1.Controls.Add(Me.ChkBoxEmail)
        Me.Panel1.Controls.Add(Me.ChkBoxLname)
        Me.Panel1.Controls.Add(Me.ChkBoxAge)
        Me.Panel1.Controls.Add(Me.ChkBoxFname)
        Me.Panel1.Controls.Add(Me.ChkBoxLocDt)
        Me.Panel1.Controls.Add(Me.ChkBoxLocTime)
        Me.Panel1.Controls.Add(Me.ChkBoxUtcDt)
        Me.Panel1.Controls.Add(Me.ChkBoxUtcTime)
        Me.Panel1.Controls.Add(Me.ButtonDisp)
        Me.Panel1.Controls.Add(Me.LabHint)
        Me.Panel1.Controls.Add(Me.LabXmtr)
        Me.Panel1.Controls.Add(Me.ChkBoxCall)
        Me.Panel1.Controls.Add(Me.ButtonExit)
        Me.Panel1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Panel1.Location = New System.Drawing.Point(8, 12)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(740, 1301)
        Me.Panel1.TabIndex = 0
        '
        'ChkBoxCallPrfx
        '
        Me.ChkBoxCallPrfx.AutoSize = True
        Me.ChkBoxCallPrfx.Location = New System.Drawing.Point(614, 350)
        Me.ChkBoxCallPrfx.Name = "ChkBoxCallPrfx"
        Me.ChkBoxCallPrfx.Size = New System.Drawing.Size(93, 24)
        Me.ChkBoxCallPrfx.TabIndex = 593
        Me.ChkBoxCallPrfx.TabStop = False
        Me.ChkBoxCallPrfx.Text = "call prefix"
        Me.ChkBoxCallPrfx.UseVisualStyleBackColor = True
        '
        'ChkBoxQcwaNo
        '
        Me.ChkBoxQcwaNo.AutoSize = True
        Me.ChkBoxQcwaNo.Location = New System.Drawing.Point(566, 932)
        Me.ChkBoxQcwaNo.Name = "ChkBoxQcwaNo"
        Me.ChkBoxQcwaNo.Size = New System.Drawing.Size(123, 24)
        Me.ChkBoxQcwaNo.TabIndex = 592
        Me.ChkBoxQcwaNo.TabStop = False
        Me.ChkBoxQcwaNo.Text = "qcwa number"
        Me.ChkBoxQcwaNo.UseVisualStyleBackColor = True
        '
        'ChkBoxVanity
        '
        Me.ChkBoxVanity.AutoSize = True
        Me.ChkBoxVanity.Location = New System.Drawing.Point(292, 368)
        Me.ChkBoxVanity.Name = "ChkBoxVanity"
        Me.ChkBoxVanity.Size = New System.Drawing.Size(95, 24)
        Me.ChkBoxVanity.TabIndex = 591
        Me.ChkBoxVanity.TabStop = False
        Me.ChkBoxVanity.Text = "vanity call"
        Me.ChkBoxVanity.UseVisualStyleBackColor = True
        '
        'PbNoFocus
        '
        Me.PbNoFocus.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PbNoFocus.Location = New System.Drawing.Point(264, 290)
        Me.PbNoFocus.Name = "PbNoFocus"
        Me.PbNoFocus.Size = New System.Drawing.Size(10, 12)
        Me.PbNoFocus.TabIndex = 497
        Me.PbNoFocus.TabStop = False
        '
        'ChkBoxLogName
        '
        Me.ChkBoxLogName.AutoSize = True
        Me.ChkBoxLogName.Location = New System.Drawing.Point(16, 364)
        Me.ChkBoxLogName.Name = "ChkBoxLogName"
        Me.ChkBoxLogName.Size = New System.Drawing.Size(93, 24)
        Me.ChkBoxLogName.TabIndex = 590
        Me.ChkBoxLogName.TabStop = False
        Me.ChkBoxLogName.Text = "log name"
        Me.ChkBoxLogName.UseVisualStyleBackColor = True
        '
        'ButtonPrint
        '
        Me.ButtonPrint.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.ButtonPrint.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.ButtonPrint.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.ButtonPrint.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonPrint.Location = New System.Drawing.Point(148, 282)
        Me.ButtonPrint.Margin = New System.Windows.Forms.Padding(0)
        Me.ButtonPrint.Name = "ButtonPrint"
        Me.ButtonPrint.Size = New System.Drawing.Size(82, 26)
        Me.ButtonPrint.TabIndex = 589
        Me.ButtonPrint.TabStop = False
        Me.ButtonPrint.Text = "print"
        Me.ButtonPrint.UseVisualStyleBackColor = False
        '
        'ChkBoxMyQrpYn
        '
        Me.ChkBoxMyQrpYn.AutoSize = True
        Me.ChkBoxMyQrpYn.Location = New System.Drawing.Point(556, 1074)
        Me.ChkBoxMyQrpYn.Name = "ChkBoxMyQrpYn"
        Me.ChkBoxMyQrpYn.Size = New System.Drawing.Size(91, 24)
        Me.ChkBoxMyQrpYn.TabIndex = 588
        Me.ChkBoxMyQrpYn.TabStop = False
        Me.ChkBoxMyQrpYn.Text = "qrp  (me)"
        Me.ChkBoxMyQrpYn.UseVisualStyleBackColor = True
        '
        'ListViewLog
        '
        Me.ListViewLog.Activation = System.Windows.Forms.ItemActivation.OneClick
        Me.ListViewLog.AllowColumnReorder = True
        Me.ListViewLog.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.ListViewLog.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ListViewLog.FullRowSelect = True
        Me.ListViewLog.GridLines = True
        Me.ListViewLog.HideSelection = False
        Me.ListViewLog.LabelWrap = False
        Me.ListViewLog.Location = New System.Drawing.Point(12, 12)
        Me.ListViewLog.Margin = New System.Windows.Forms.Padding(0)
        Me.ListViewLog.Name = "ListViewLog"
        Me.ListViewLog.Size = New System.Drawing.Size(720, 210)
        Me.ListViewLog.TabIndex = 587
        Me.ListViewLog.TabStop = False
        Me.ListViewLog.UseCompatibleStateImageBehavior = False
        Me.ListViewLog.View = System.Windows.Forms.View.Details
        '
        'LabHome
        '
        Me.LabHome.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabHome.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LabHome.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabHome.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabHome.Location = New System.Drawing.Point(4, 1114)
        Me.LabHome.Margin = New System.Windows.Forms.Padding(0)
        Me.LabHome.Name = "LabHome"
        Me.LabHome.Size = New System.Drawing.Size(720, 26)
        Me.LabHome.TabIndex = 586
        Me.LabHome.Text = " Ham's home location  ..  used for mailing labels"
        '
        'LabStation
        '
        Me.LabStation.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabStation.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LabStation.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabStation.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabStation.Location = New System.Drawing.Point(12, 998)
        Me.LabStation.Margin = New System.Windows.Forms.Padding(0)
        Me.LabStation.Name = "LabStation"
        Me.LabStation.Size = New System.Drawing.Size(720, 26)
        Me.LabStation.TabIndex = 585
        Me.LabStation.Text = "My station"
        '
        'LabMisc
        '
        Me.LabMisc.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabMisc.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.LabMisc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabMisc.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabMisc.Location = New System.Drawing.Point(12, 586)
        Me.LabMisc.Margin = New System.Windows.Forms.Padding(0)
        Me.LabMisc.Name = "LabMisc"
        Me.LabMisc.Size = New System.Drawing.Size(720, 26)
        Me.LabMisc.TabIndex = 584
        Me.LabMisc.Text = " Miscellaneous qso information    (and)    personal information"
        '
        'LabBlkLn
        '
        Me.LabBlkLn.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabBlkLn.BackColor = System.Drawing.Color.Black
        Me.LabBlkLn.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabBlkLn.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabBlkLn.Location = New System.Drawing.Point(8, 1222)
        Me.LabBlkLn.Margin = New System.Windows.Forms.Padding(0)
        Me.LabBlkLn.Name = "LabBlkLn"
        Me.LabBlkLn.Size = New System.Drawing.Size(720, 6)
        Me.LabBlkLn.TabIndex = 580
        '
        'ChkBoxHcountry
        '
        Me.ChkBoxHcountry.AutoSize = True
        Me.ChkBoxHcountry.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(229, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ChkBoxHcountry.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkBoxHcountry.Location = New System.Drawing.Point(158, 1184)
        Me.ChkBoxHcountry.Name = "ChkBoxHcountry"
        Me.ChkBoxHcountry.Size = New System.Drawing.Size(80, 24)
        Me.ChkBoxHcountry.TabIndex = 579
        Me.ChkBoxHcountry.TabStop = False
        Me.ChkBoxHcountry.Text = "country"
        Me.ChkBoxHcountry.UseVisualStyleBackColor = False
        '
        'ChkBoxTdMe2utc
        '
        Me.ChkBoxTdMe2utc.AutoSize = True
        Me.ChkBoxTdMe2utc.Location = New System.Drawing.Point(340, 1074)
        Me.ChkBoxTdMe2utc.Name = "ChkBoxTdMe2utc"
        Me.ChkBoxTdMe2utc.Size = New System.Drawing.Size(168, 24)
        Me.ChkBoxTdMe2utc.TabIndex = 578
        Me.ChkBoxTdMe2utc.TabStop = False
        Me.ChkBoxTdMe2utc.Text = "time diff  (me to utc)"
        Me.ChkBoxTdMe2utc.UseVisualStyleBackColor = True
        '
        'ChkBoxMyLong
        '
        Me.ChkBoxMyLong.AutoSize = True
        Me.ChkBoxMyLong.Location = New System.Drawing.Point(158, 1076)
        Me.ChkBoxMyLong.Name = "ChkBoxMyLong"
        Me.ChkBoxMyLong.Size = New System.Drawing.Size(117, 24)
        Me.ChkBoxMyLong.TabIndex = 577
        Me.ChkBoxMyLong.TabStop = False
        Me.ChkBoxMyLong.Text = "my longitude"
        Me.ChkBoxMyLong.UseVisualStyleBackColor = True
        '
        'ChkBoxMyXmtrPower
        '
        Me.ChkBoxMyXmtrPower.AutoSize = True
        Me.ChkBoxMyXmtrPower.Location = New System.Drawing.Point(558, 1036)
        Me.ChkBoxMyXmtrPower.Name = "ChkBoxMyXmtrPower"
        Me.ChkBoxMyXmtrPower.Size = New System.Drawing.Size(129, 24)
        Me.ChkBoxMyXmtrPower.TabIndex = 576
        Me.ChkBoxMyXmtrPower.TabStop = False
        Me.ChkBoxMyXmtrPower.Text = "my xmtr power"
        Me.ChkBoxMyXmtrPower.UseVisualStyleBackColor = True
        '
        'ChkBoxMyLat
        '
        Me.ChkBoxMyLat.AutoSize = True
        Me.ChkBoxMyLat.Location = New System.Drawing.Point(12, 1080)
        Me.ChkBoxMyLat.Name = "ChkBoxMyLat"
        Me.ChkBoxMyLat.Size = New System.Drawing.Size(104, 24)
        Me.ChkBoxMyLat.TabIndex = 575
        Me.ChkBoxMyLat.TabStop = False
        Me.ChkBoxMyLat.Text = "my latitude"
        Me.ChkBoxMyLat.UseVisualStyleBackColor = True
        '
        'ChkBoxMyAnt
        '
        Me.ChkBoxMyAnt.AutoSize = True
        Me.ChkBoxMyAnt.Location = New System.Drawing.Point(158, 1040)
        Me.ChkBoxMyAnt.Name = "ChkBoxMyAnt"
        Me.ChkBoxMyAnt.Size = New System.Drawing.Size(111, 24)
        Me.ChkBoxMyAnt.TabIndex = 574
        Me.ChkBoxMyAnt.TabStop = False
        Me.ChkBoxMyAnt.Text = "my antenna"
        Me.ChkBoxMyAnt.UseVisualStyleBackColor = True
        '
        'ChkBoxMyLoc
        '
        Me.ChkBoxMyLoc.AutoSize = True
        Me.ChkBoxMyLoc.Location = New System.Drawing.Point(342, 1038)
        Me.ChkBoxMyLoc.Name = "ChkBoxMyLoc"
        Me.ChkBoxMyLoc.Size = New System.Drawing.Size(107, 24)
        Me.ChkBoxMyLoc.TabIndex = 573
        Me.ChkBoxMyLoc.TabStop = False
        Me.ChkBoxMyLoc.Text = "my location"
        Me.ChkBoxMyLoc.UseVisualStyleBackColor = True
        '
        'ChkBoxMyRig
        '
        Me.ChkBoxMyRig.AutoSize = True
        Me.ChkBoxMyRig.Location = New System.Drawing.Point(12, 1040)
        Me.ChkBoxMyRig.Name = "ChkBoxMyRig"
        Me.ChkBoxMyRig.Size = New System.Drawing.Size(69, 24)
        Me.ChkBoxMyRig.TabIndex = 572
        Me.ChkBoxMyRig.TabStop = False
        Me.ChkBoxMyRig.Text = "my rig"
        Me.ChkBoxMyRig.UseVisualStyleBackColor = True
        '
        'ChkBoxQrpYn
        '
        Me.ChkBoxQrpYn.AutoSize = True
        Me.ChkBoxQrpYn.Location = New System.Drawing.Point(268, 940)
        Me.ChkBoxQrpYn.Name = "ChkBoxQrpYn"
        Me.ChkBoxQrpYn.Size = New System.Drawing.Size(105, 24)
        Me.ChkBoxQrpYn.TabIndex = 570
        Me.ChkBoxQrpYn.TabStop = False
        Me.ChkBoxQrpYn.Text = "qrp  (them)"
        Me.ChkBoxQrpYn.UseVisualStyleBackColor = True
        '
        'ChkBoxWebsite
        '
        Me.ChkBoxWebsite.AutoSize = True
        Me.ChkBoxWebsite.Location = New System.Drawing.Point(568, 898)
        Me.ChkBoxWebsite.Name = "ChkBoxWebsite"
        Me.ChkBoxWebsite.Size = New System.Drawing.Size(82, 24)
        Me.ChkBoxWebsite.TabIndex = 568
        Me.ChkBoxWebsite.TabStop = False
        Me.ChkBoxWebsite.Text = "website"
        Me.ChkBoxWebsite.UseVisualStyleBackColor = True
        '
        'ChkBoxDtLicExp
        '
        Me.ChkBoxDtLicExp.AutoSize = True
        Me.ChkBoxDtLicExp.Location = New System.Drawing.Point(272, 878)
        Me.ChkBoxDtLicExp.Name = "ChkBoxDtLicExp"
        Me.ChkBoxDtLicExp.Size = New System.Drawing.Size(167, 24)
        Me.ChkBoxDtLicExp.TabIndex = 567
        Me.ChkBoxDtLicExp.TabStop = False
        Me.ChkBoxDtLicExp.Text = "date license expires"
        Me.ChkBoxDtLicExp.UseVisualStyleBackColor = True
        '
        'ChkBoxDtLic
        '
        Me.ChkBoxDtLic.AutoSize = True
        Me.ChkBoxDtLic.Location = New System.Drawing.Point(16, 880)
        Me.ChkBoxDtLic.Name = "ChkBoxDtLic"
        Me.ChkBoxDtLic.Size = New System.Drawing.Size(122, 24)
        Me.ChkBoxDtLic.TabIndex = 566
        Me.ChkBoxDtLic.TabStop = False
        Me.ChkBoxDtLic.Text = "date licensed"
        Me.ChkBoxDtLic.UseVisualStyleBackColor = True
        '
        'ChkBoxFistNo
        '
        Me.ChkBoxFistNo.AutoSize = True
        Me.ChkBoxFistNo.Location = New System.Drawing.Point(570, 836)
        Me.ChkBoxFistNo.Name = "ChkBoxFistNo"
        Me.ChkBoxFistNo.Size = New System.Drawing.Size(107, 24)
        Me.ChkBoxFistNo.TabIndex = 564
        Me.ChkBoxFistNo.TabStop = False
        Me.ChkBoxFistNo.Text = "fist number"
        Me.ChkBoxFistNo.UseVisualStyleBackColor = True
        '
        'ChkBoxClubTrustee
        '
        Me.ChkBoxClubTrustee.AutoSize = True
        Me.ChkBoxClubTrustee.Location = New System.Drawing.Point(16, 846)
        Me.ChkBoxClubTrustee.Name = "ChkBoxClubTrustee"
        Me.ChkBoxClubTrustee.Size = New System.Drawing.Size(111, 24)
        Me.ChkBoxClubTrustee.TabIndex = 563
        Me.ChkBoxClubTrustee.TabStop = False
        Me.ChkBoxClubTrustee.Text = "club trustee"
        Me.ChkBoxClubTrustee.UseVisualStyleBackColor = True
        '
        'ChkBoxTtNo
        '
        Me.ChkBoxTtNo.AutoSize = True
        Me.ChkBoxTtNo.Location = New System.Drawing.Point(272, 848)
        Me.ChkBoxTtNo.Name = "ChkBoxTtNo"
        Me.ChkBoxTtNo.Size = New System.Drawing.Size(122, 24)
        Me.ChkBoxTtNo.TabIndex = 562
        Me.ChkBoxTtNo.TabStop = False
        Me.ChkBoxTtNo.Text = "1010 number"
        Me.ChkBoxTtNo.UseVisualStyleBackColor = True
        '
        'ChkBoxTypeStation
        '
        Me.ChkBoxTypeStation.AutoSize = True
        Me.ChkBoxTypeStation.Location = New System.Drawing.Point(274, 810)
        Me.ChkBoxTypeStation.Name = "ChkBoxTypeStation"
        Me.ChkBoxTypeStation.Size = New System.Drawing.Size(110, 24)
        Me.ChkBoxTypeStation.TabIndex = 561
        Me.ChkBoxTypeStation.TabStop = False
        Me.ChkBoxTypeStation.Text = "type station"
        Me.ChkBoxTypeStation.UseVisualStyleBackColor = True
        '
        'ChkBoxPrevCall
        '
        Me.ChkBoxPrevCall.AutoSize = True
        Me.ChkBoxPrevCall.Location = New System.Drawing.Point(16, 814)
        Me.ChkBoxPrevCall.Name = "ChkBoxPrevCall"
        Me.ChkBoxPrevCall.Size = New System.Drawing.Size(114, 24)
        Me.ChkBoxPrevCall.TabIndex = 560
        Me.ChkBoxPrevCall.TabStop = False
        Me.ChkBoxPrevCall.Text = "previous call"
        Me.ChkBoxPrevCall.UseVisualStyleBackColor = True
        '
        'ChkBoxClass
        '
        Me.ChkBoxClass.AutoSize = True
        Me.ChkBoxClass.Location = New System.Drawing.Point(568, 802)
        Me.ChkBoxClass.Name = "ChkBoxClass"
        Me.ChkBoxClass.Size = New System.Drawing.Size(99, 24)
        Me.ChkBoxClass.TabIndex = 559
        Me.ChkBoxClass.TabStop = False
        Me.ChkBoxClass.Text = "their class"
        Me.ChkBoxClass.UseVisualStyleBackColor = True
        '
        'ChkBoxQsoConfYn
        '
        Me.ChkBoxQsoConfYn.AutoSize = True
        Me.ChkBoxQsoConfYn.Location = New System.Drawing.Point(568, 764)
        Me.ChkBoxQsoConfYn.Name = "ChkBoxQsoConfYn"
        Me.ChkBoxQsoConfYn.Size = New System.Drawing.Size(166, 24)
        Me.ChkBoxQsoConfYn.TabIndex = 558
        Me.ChkBoxQsoConfYn.TabStop = False
        Me.ChkBoxQsoConfYn.Text = "qso confirmed  (y/n)"
        Me.ChkBoxQsoConfYn.UseVisualStyleBackColor = True
        '
        'ChkBoxQslRcvdYn
        '
        Me.ChkBoxQslRcvdYn.AutoSize = True
        Me.ChkBoxQslRcvdYn.Location = New System.Drawing.Point(16, 778)
        Me.ChkBoxQslRcvdYn.Name = "ChkBoxQslRcvdYn"
        Me.ChkBoxQslRcvdYn.Size = New System.Drawing.Size(140, 24)
        Me.ChkBoxQslRcvdYn.TabIndex = 557
        Me.ChkBoxQslRcvdYn.TabStop = False
        Me.ChkBoxQslRcvdYn.Text = "qsl receive  (y/n)"
        Me.ChkBoxQslRcvdYn.UseVisualStyleBackColor = True
        '
        'ChkBoxQsoConfReqYn
        '
        Me.ChkBoxQsoConfReqYn.AutoSize = True
        Me.ChkBoxQsoConfReqYn.Location = New System.Drawing.Point(274, 768)
        Me.ChkBoxQsoConfReqYn.Name = "ChkBoxQsoConfReqYn"
        Me.ChkBoxQsoConfReqYn.Size = New System.Drawing.Size(259, 24)
        Me.ChkBoxQsoConfReqYn.TabIndex = 556
        Me.ChkBoxQsoConfReqYn.TabStop = False
        Me.ChkBoxQsoConfReqYn.Text = "qso confirmation requested  (y/n)"
        Me.ChkBoxQsoConfReqYn.UseVisualStyleBackColor = True
        '
        'ChkBoxDtQslS
        '
        Me.ChkBoxDtQslS.AutoSize = True
        Me.ChkBoxDtQslS.Location = New System.Drawing.Point(274, 734)
        Me.ChkBoxDtQslS.Name = "ChkBoxDtQslS"
        Me.ChkBoxDtQslS.Size = New System.Drawing.Size(119, 24)
        Me.ChkBoxDtQslS.TabIndex = 555
        Me.ChkBoxDtQslS.TabStop = False
        Me.ChkBoxDtQslS.Text = "date qsl sent"
        Me.ChkBoxDtQslS.UseVisualStyleBackColor = True
        '
        'ChkBoxQslSentYn
        '
        Me.ChkBoxQslSentYn.AutoSize = True
        Me.ChkBoxQslSentYn.Location = New System.Drawing.Point(570, 732)
        Me.ChkBoxQslSentYn.Name = "ChkBoxQslSentYn"
        Me.ChkBoxQslSentYn.Size = New System.Drawing.Size(121, 24)
        Me.ChkBoxQslSentYn.TabIndex = 554
        Me.ChkBoxQslSentYn.TabStop = False
        Me.ChkBoxQslSentYn.Text = "qsl sent  (y/n)"
        Me.ChkBoxQslSentYn.UseVisualStyleBackColor = True
        '
        'ChkBoxQslM
        '
        Me.ChkBoxQslM.AutoSize = True
        Me.ChkBoxQslM.Location = New System.Drawing.Point(16, 744)
        Me.ChkBoxQslM.Name = "ChkBoxQslM"
        Me.ChkBoxQslM.Size = New System.Drawing.Size(115, 24)
        Me.ChkBoxQslM.TabIndex = 553
        Me.ChkBoxQslM.TabStop = False
        Me.ChkBoxQslM.Text = "qsl manager"
        Me.ChkBoxQslM.UseVisualStyleBackColor = True
        '
        'ChkBoxYlYn
        '
        Me.ChkBoxYlYn.AutoSize = True
        Me.ChkBoxYlYn.Location = New System.Drawing.Point(16, 946)
        Me.ChkBoxYlYn.Name = "ChkBoxYlYn"
        Me.ChkBoxYlYn.Size = New System.Drawing.Size(76, 24)
        Me.ChkBoxYlYn.TabIndex = 551
        Me.ChkBoxYlYn.TabStop = False
        Me.ChkBoxYlYn.Text = "yl  (y/n)"
        Me.ChkBoxYlYn.UseVisualStyleBackColor = True
        '
        'ChkBoxIrlpYn
        '
        Me.ChkBoxIrlpYn.AutoSize = True
        Me.ChkBoxIrlpYn.Location = New System.Drawing.Point(570, 692)
        Me.ChkBoxIrlpYn.Name = "ChkBoxIrlpYn"
        Me.ChkBoxIrlpYn.Size = New System.Drawing.Size(86, 24)
        Me.ChkBoxIrlpYn.TabIndex = 550
        Me.ChkBoxIrlpYn.TabStop = False
        Me.ChkBoxIrlpYn.Text = "irlp  (y/n)"
        Me.ChkBoxIrlpYn.UseVisualStyleBackColor = True
        '
        'ChkBoxEchoLinkYn
        '
        Me.ChkBoxEchoLinkYn.AutoSize = True
        Me.ChkBoxEchoLinkYn.Location = New System.Drawing.Point(274, 692)
        Me.ChkBoxEchoLinkYn.Name = "ChkBoxEchoLinkYn"
        Me.ChkBoxEchoLinkYn.Size = New System.Drawing.Size(124, 24)
        Me.ChkBoxEchoLinkYn.TabIndex = 549
        Me.ChkBoxEchoLinkYn.TabStop = False
        Me.ChkBoxEchoLinkYn.Text = "echolink  (y/n)"
        Me.ChkBoxEchoLinkYn.UseVisualStyleBackColor = True
        '
        'ChkBoxmobileYn
        '
        Me.ChkBoxmobileYn.AutoSize = True
        Me.ChkBoxmobileYn.Location = New System.Drawing.Point(18, 694)
        Me.ChkBoxmobileYn.Name = "ChkBoxmobileYn"
        Me.ChkBoxmobileYn.Size = New System.Drawing.Size(188, 24)
        Me.ChkBoxmobileYn.TabIndex = 548
        Me.ChkBoxmobileYn.TabStop = False
        Me.ChkBoxmobileYn.Text = "they were mobile   (y/n)"
        Me.ChkBoxmobileYn.UseVisualStyleBackColor = True
        '
        'ChkBoxSatName
        '
        Me.ChkBoxSatName.AutoSize = True
        Me.ChkBoxSatName.Location = New System.Drawing.Point(570, 654)
        Me.ChkBoxSatName.Name = "ChkBoxSatName"
        Me.ChkBoxSatName.Size = New System.Drawing.Size(126, 24)
        Me.ChkBoxSatName.TabIndex = 547
        Me.ChkBoxSatName.TabStop = False
        Me.ChkBoxSatName.Text = "satellite name"
        Me.ChkBoxSatName.UseVisualStyleBackColor = True
        '
        'ChkBoxHowCont
        '
        Me.ChkBoxHowCont.AutoSize = True
        Me.ChkBoxHowCont.Location = New System.Drawing.Point(16, 658)
        Me.ChkBoxHowCont.Name = "ChkBoxHowCont"
        Me.ChkBoxHowCont.Size = New System.Drawing.Size(132, 24)
        Me.ChkBoxHowCont.TabIndex = 546
        Me.ChkBoxHowCont.TabStop = False
        Me.ChkBoxHowCont.Text = "how contacted"
        Me.ChkBoxHowCont.UseVisualStyleBackColor = True
        '
        'ChkBoxSatYn
        '
        Me.ChkBoxSatYn.AutoSize = True
        Me.ChkBoxSatYn.Location = New System.Drawing.Point(276, 656)
        Me.ChkBoxSatYn.Name = "ChkBoxSatYn"
        Me.ChkBoxSatYn.Size = New System.Drawing.Size(120, 24)
        Me.ChkBoxSatYn.TabIndex = 545
        Me.ChkBoxSatYn.TabStop = False
        Me.ChkBoxSatYn.Text = "satellite  (y/n)"
        Me.ChkBoxSatYn.UseVisualStyleBackColor = True
        '
        'ChkBoxMode
        '
        Me.ChkBoxMode.AutoSize = True
        Me.ChkBoxMode.Location = New System.Drawing.Point(274, 620)
        Me.ChkBoxMode.Name = "ChkBoxMode"
        Me.ChkBoxMode.Size = New System.Drawing.Size(68, 24)
        Me.ChkBoxMode.TabIndex = 544
        Me.ChkBoxMode.TabStop = False
        Me.ChkBoxMode.Text = "mode"
        Me.ChkBoxMode.UseVisualStyleBackColor = True
        '
        'ChkBoxFreq
        '
        Me.ChkBoxFreq.AutoSize = True
        Me.ChkBoxFreq.Location = New System.Drawing.Point(570, 622)
        Me.ChkBoxFreq.Name = "ChkBoxFreq"
        Me.ChkBoxFreq.Size = New System.Drawing.Size(98, 24)
        Me.ChkBoxFreq.TabIndex = 543
        Me.ChkBoxFreq.TabStop = False
        Me.ChkBoxFreq.Text = "frequency"
        Me.ChkBoxFreq.UseVisualStyleBackColor = True
        '
        'ChkBoxBand
        '
        Me.ChkBoxBand.AutoSize = True
        Me.ChkBoxBand.Location = New System.Drawing.Point(18, 624)
        Me.ChkBoxBand.Name = "ChkBoxBand"
        Me.ChkBoxBand.Size = New System.Drawing.Size(64, 24)
        Me.ChkBoxBand.TabIndex = 542
        Me.ChkBoxBand.TabStop = False
        Me.ChkBoxBand.Text = "band"
        Me.ChkBoxBand.UseVisualStyleBackColor = True
        '
        'ChkBoxXarrlSect
        '
        Me.ChkBoxXarrlSect.AutoSize = True
        Me.ChkBoxXarrlSect.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(229, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ChkBoxXarrlSect.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkBoxXarrlSect.Location = New System.Drawing.Point(234, 550)
        Me.ChkBoxXarrlSect.Name = "ChkBoxXarrlSect"
        Me.ChkBoxXarrlSect.Size = New System.Drawing.Size(105, 24)
        Me.ChkBoxXarrlSect.TabIndex = 540
        Me.ChkBoxXarrlSect.TabStop = False
        Me.ChkBoxXarrlSect.Text = "arrl section"
        Me.ChkBoxXarrlSect.UseVisualStyleBackColor = False
        '
        'ChkBoxXiota
        '
        Me.ChkBoxXiota.AutoSize = True
        Me.ChkBoxXiota.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(229, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ChkBoxXiota.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkBoxXiota.Location = New System.Drawing.Point(456, 550)
        Me.ChkBoxXiota.Name = "ChkBoxXiota"
        Me.ChkBoxXiota.Size = New System.Drawing.Size(121, 24)
        Me.ChkBoxXiota.TabIndex = 539
        Me.ChkBoxXiota.TabStop = False
        Me.ChkBoxXiota.Text = "iota  (islands)"
        Me.ChkBoxXiota.UseVisualStyleBackColor = False
        '
        'ChkBoxXcap
        '
        Me.ChkBoxXcap.AutoSize = True
        Me.ChkBoxXcap.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(229, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ChkBoxXcap.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkBoxXcap.Location = New System.Drawing.Point(456, 520)
        Me.ChkBoxXcap.Name = "ChkBoxXcap"
        Me.ChkBoxXcap.Size = New System.Drawing.Size(74, 24)
        Me.ChkBoxXcap.TabIndex = 537
        Me.ChkBoxXcap.TabStop = False
        Me.ChkBoxXcap.Text = "capital"
        Me.ChkBoxXcap.UseVisualStyleBackColor = False
        '
        'ChkBoxXnumHams
        '
        Me.ChkBoxXnumHams.AutoSize = True
        Me.ChkBoxXnumHams.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(229, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ChkBoxXnumHams.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkBoxXnumHams.Location = New System.Drawing.Point(586, 514)
        Me.ChkBoxXnumHams.Name = "ChkBoxXnumHams"
        Me.ChkBoxXnumHams.Size = New System.Drawing.Size(143, 24)
        Me.ChkBoxXnumHams.TabIndex = 536
        Me.ChkBoxXnumHams.TabStop = False
        Me.ChkBoxXnumHams.Text = "number of hams"
        Me.ChkBoxXnumHams.UseVisualStyleBackColor = False
        '
        'ChkBoxXgrid
        '
        Me.ChkBoxXgrid.AutoSize = True
        Me.ChkBoxXgrid.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(229, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ChkBoxXgrid.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkBoxXgrid.Location = New System.Drawing.Point(18, 548)
        Me.ChkBoxXgrid.Name = "ChkBoxXgrid"
        Me.ChkBoxXgrid.Size = New System.Drawing.Size(107, 24)
        Me.ChkBoxXgrid.TabIndex = 535
        Me.ChkBoxXgrid.TabStop = False
        Me.ChkBoxXgrid.Text = "grid square"
        Me.ChkBoxXgrid.UseVisualStyleBackColor = False
        '
        'ChkBoxXcqwaz
        '
        Me.ChkBoxXcqwaz.AutoSize = True
        Me.ChkBoxXcqwaz.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(229, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ChkBoxXcqwaz.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkBoxXcqwaz.Location = New System.Drawing.Point(612, 482)
        Me.ChkBoxXcqwaz.Name = "ChkBoxXcqwaz"
        Me.ChkBoxXcqwaz.Size = New System.Drawing.Size(116, 24)
        Me.ChkBoxXcqwaz.TabIndex = 534
        Me.ChkBoxXcqwaz.TabStop = False
        Me.ChkBoxXcqwaz.Text = "cq waz zone"
        Me.ChkBoxXcqwaz.UseVisualStyleBackColor = False
        '
        'ChkBoxXitu
        '
        Me.ChkBoxXitu.AutoSize = True
        Me.ChkBoxXitu.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(229, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ChkBoxXitu.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkBoxXitu.Location = New System.Drawing.Point(456, 494)
        Me.ChkBoxXitu.Name = "ChkBoxXitu"
        Me.ChkBoxXitu.Size = New System.Drawing.Size(84, 24)
        Me.ChkBoxXitu.TabIndex = 533
        Me.ChkBoxXitu.TabStop = False
        Me.ChkBoxXitu.Text = "itu zone"
        Me.ChkBoxXitu.UseVisualStyleBackColor = False
        '
        'ChkBoxXtdT2utc
        '
        Me.ChkBoxXtdT2utc.AutoSize = True
        Me.ChkBoxXtdT2utc.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(229, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ChkBoxXtdT2utc.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkBoxXtdT2utc.Location = New System.Drawing.Point(18, 518)
        Me.ChkBoxXtdT2utc.Name = "ChkBoxXtdT2utc"
        Me.ChkBoxXtdT2utc.Size = New System.Drawing.Size(182, 24)
        Me.ChkBoxXtdT2utc.TabIndex = 532
        Me.ChkBoxXtdT2utc.TabStop = False
        Me.ChkBoxXtdT2utc.Text = "time diff  (them to utc)"
        Me.ChkBoxXtdT2utc.UseVisualStyleBackColor = False
        '
        'ChkBoxXtdT2m
        '
        Me.ChkBoxXtdT2m.AutoSize = True
        Me.ChkBoxXtdT2m.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(229, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ChkBoxXtdT2m.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkBoxXtdT2m.Location = New System.Drawing.Point(234, 520)
        Me.ChkBoxXtdT2m.Name = "ChkBoxXtdT2m"
        Me.ChkBoxXtdT2m.Size = New System.Drawing.Size(182, 24)
        Me.ChkBoxXtdT2m.TabIndex = 531
        Me.ChkBoxXtdT2m.TabStop = False
        Me.ChkBoxXtdT2m.Text = "time diff  (them to me)"
        Me.ChkBoxXtdT2m.UseVisualStyleBackColor = False
        '
        'ChkBoxX3rdParty
        '
        Me.ChkBoxX3rdParty.AutoSize = True
        Me.ChkBoxX3rdParty.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(229, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ChkBoxX3rdParty.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkBoxX3rdParty.Location = New System.Drawing.Point(16, 452)
        Me.ChkBoxX3rdParty.Name = "ChkBoxX3rdParty"
        Me.ChkBoxX3rdParty.Size = New System.Drawing.Size(128, 24)
        Me.ChkBoxX3rdParty.TabIndex = 530
        Me.ChkBoxX3rdParty.TabStop = False
        Me.ChkBoxX3rdParty.Text = "3rd party  (y/n)"
        Me.ChkBoxX3rdParty.UseVisualStyleBackColor = False
        '
        'ChkBoxXlong
        '
        Me.ChkBoxXlong.AutoSize = True
        Me.ChkBoxXlong.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(229, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ChkBoxXlong.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkBoxXlong.Location = New System.Drawing.Point(614, 452)
        Me.ChkBoxXlong.Name = "ChkBoxXlong"
        Me.ChkBoxXlong.Size = New System.Drawing.Size(93, 24)
        Me.ChkBoxXlong.TabIndex = 529
        Me.ChkBoxXlong.TabStop = False
        Me.ChkBoxXlong.Text = "longitude"
        Me.ChkBoxXlong.UseVisualStyleBackColor = False
        '
        'ChkBoxXlat
        '
        Me.ChkBoxXlat.AutoSize = True
        Me.ChkBoxXlat.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(229, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ChkBoxXlat.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkBoxXlat.Location = New System.Drawing.Point(456, 464)
        Me.ChkBoxXlat.Name = "ChkBoxXlat"
        Me.ChkBoxXlat.Size = New System.Drawing.Size(80, 24)
        Me.ChkBoxXlat.TabIndex = 528
        Me.ChkBoxXlat.TabStop = False
        Me.ChkBoxXlat.Text = "latitude"
        Me.ChkBoxXlat.UseVisualStyleBackColor = False
        '
        'ChkBoxSota
        '
        Me.ChkBoxSota.AutoSize = True
        Me.ChkBoxSota.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(229, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ChkBoxSota.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkBoxSota.Location = New System.Drawing.Point(16, 484)
        Me.ChkBoxSota.Name = "ChkBoxSota"
        Me.ChkBoxSota.Size = New System.Drawing.Size(136, 24)
        Me.ChkBoxSota.TabIndex = 527
        Me.ChkBoxSota.TabStop = False
        Me.ChkBoxSota.Text = "sota  (summits)"
        Me.ChkBoxSota.UseVisualStyleBackColor = False
        '
        'ChkBoxXdist
        '
        Me.ChkBoxXdist.AutoSize = True
        Me.ChkBoxXdist.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(229, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ChkBoxXdist.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkBoxXdist.Location = New System.Drawing.Point(236, 492)
        Me.ChkBoxXdist.Name = "ChkBoxXdist"
        Me.ChkBoxXdist.Size = New System.Drawing.Size(88, 24)
        Me.ChkBoxXdist.TabIndex = 526
        Me.ChkBoxXdist.TabStop = False
        Me.ChkBoxXdist.Text = "distance"
        Me.ChkBoxXdist.UseVisualStyleBackColor = False
        '
        'ChkBoxXcontinent
        '
        Me.ChkBoxXcontinent.AutoSize = True
        Me.ChkBoxXcontinent.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(229, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ChkBoxXcontinent.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkBoxXcontinent.Location = New System.Drawing.Point(236, 462)
        Me.ChkBoxXcontinent.Name = "ChkBoxXcontinent"
        Me.ChkBoxXcontinent.Size = New System.Drawing.Size(94, 24)
        Me.ChkBoxXcontinent.TabIndex = 525
        Me.ChkBoxXcontinent.TabStop = False
        Me.ChkBoxXcontinent.Text = "continent"
        Me.ChkBoxXcontinent.UseVisualStyleBackColor = False
        '
        'ChkBoxXcounty
        '
        Me.ChkBoxXcounty.AutoSize = True
        Me.ChkBoxXcounty.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(229, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ChkBoxXcounty.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkBoxXcounty.Location = New System.Drawing.Point(238, 430)
        Me.ChkBoxXcounty.Name = "ChkBoxXcounty"
        Me.ChkBoxXcounty.Size = New System.Drawing.Size(75, 24)
        Me.ChkBoxXcounty.TabIndex = 524
        Me.ChkBoxXcounty.TabStop = False
        Me.ChkBoxXcounty.Text = "county"
        Me.ChkBoxXcounty.UseVisualStyleBackColor = False
        '
        'ChkBoxXcity
        '
        Me.ChkBoxXcity.AutoSize = True
        Me.ChkBoxXcity.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(229, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ChkBoxXcity.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkBoxXcity.Location = New System.Drawing.Point(16, 422)
        Me.ChkBoxXcity.Name = "ChkBoxXcity"
        Me.ChkBoxXcity.Size = New System.Drawing.Size(51, 24)
        Me.ChkBoxXcity.TabIndex = 523
        Me.ChkBoxXcity.TabStop = False
        Me.ChkBoxXcity.Text = "city"
        Me.ChkBoxXcity.UseVisualStyleBackColor = False
        '
        'ChkBoxXstate
        '
        Me.ChkBoxXstate.AutoSize = True
        Me.ChkBoxXstate.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(229, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ChkBoxXstate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkBoxXstate.Location = New System.Drawing.Point(456, 436)
        Me.ChkBoxXstate.Name = "ChkBoxXstate"
        Me.ChkBoxXstate.Size = New System.Drawing.Size(64, 24)
        Me.ChkBoxXstate.TabIndex = 522
        Me.ChkBoxXstate.TabStop = False
        Me.ChkBoxXstate.Text = "state"
        Me.ChkBoxXstate.UseVisualStyleBackColor = False
        '
        'ChkBoxXcountry
        '
        Me.ChkBoxXcountry.AutoSize = True
        Me.ChkBoxXcountry.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(229, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ChkBoxXcountry.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkBoxXcountry.Location = New System.Drawing.Point(614, 426)
        Me.ChkBoxXcountry.Name = "ChkBoxXcountry"
        Me.ChkBoxXcountry.Size = New System.Drawing.Size(80, 24)
        Me.ChkBoxXcountry.TabIndex = 521
        Me.ChkBoxXcountry.TabStop = False
        Me.ChkBoxXcountry.Text = "country"
        Me.ChkBoxXcountry.UseVisualStyleBackColor = False
        '
        'ChkBoxNotes
        '
        Me.ChkBoxNotes.AutoSize = True
        Me.ChkBoxNotes.Location = New System.Drawing.Point(152, 366)
        Me.ChkBoxNotes.Name = "ChkBoxNotes"
        Me.ChkBoxNotes.Size = New System.Drawing.Size(68, 24)
        Me.ChkBoxNotes.TabIndex = 519
        Me.ChkBoxNotes.TabStop = False
        Me.ChkBoxNotes.Text = "notes"
        Me.ChkBoxNotes.UseVisualStyleBackColor = True
        '
        'ChkBoxMr2t
        '
        Me.ChkBoxMr2t.AutoSize = True
        Me.ChkBoxMr2t.Location = New System.Drawing.Point(440, 348)
        Me.ChkBoxMr2t.Name = "ChkBoxMr2t"
        Me.ChkBoxMr2t.Size = New System.Drawing.Size(114, 24)
        Me.ChkBoxMr2t.TabIndex = 518
        Me.ChkBoxMr2t.TabStop = False
        Me.ChkBoxMr2t.Text = "rept to them"
        Me.ChkBoxMr2t.UseVisualStyleBackColor = True
        '
        'ChkBoxTr2m
        '
        Me.ChkBoxTr2m.AutoSize = True
        Me.ChkBoxTr2m.Location = New System.Drawing.Point(292, 348)
        Me.ChkBoxTr2m.Name = "ChkBoxTr2m"
        Me.ChkBoxTr2m.Size = New System.Drawing.Size(100, 24)
        Me.ChkBoxTr2m.TabIndex = 517
        Me.ChkBoxTr2m.TabStop = False
        Me.ChkBoxTr2m.Text = "rept to me"
        Me.ChkBoxTr2m.UseVisualStyleBackColor = True
        '
        'ChkBoxHzip
        '
        Me.ChkBoxHzip.AutoSize = True
        Me.ChkBoxHzip.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(229, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ChkBoxHzip.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkBoxHzip.Location = New System.Drawing.Point(12, 1186)
        Me.ChkBoxHzip.Name = "ChkBoxHzip"
        Me.ChkBoxHzip.Size = New System.Drawing.Size(48, 24)
        Me.ChkBoxHzip.TabIndex = 516
        Me.ChkBoxHzip.TabStop = False
        Me.ChkBoxHzip.Text = "zip"
        Me.ChkBoxHzip.UseVisualStyleBackColor = False
        '
        'ChkBoxHcounty
        '
        Me.ChkBoxHcounty.AutoSize = True
        Me.ChkBoxHcounty.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(229, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ChkBoxHcounty.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkBoxHcounty.Location = New System.Drawing.Point(340, 1156)
        Me.ChkBoxHcounty.Name = "ChkBoxHcounty"
        Me.ChkBoxHcounty.Size = New System.Drawing.Size(75, 24)
        Me.ChkBoxHcounty.TabIndex = 515
        Me.ChkBoxHcounty.TabStop = False
        Me.ChkBoxHcounty.Text = "county"
        Me.ChkBoxHcounty.UseVisualStyleBackColor = False
        '
        'ChkBoxHcity
        '
        Me.ChkBoxHcity.AutoSize = True
        Me.ChkBoxHcity.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(229, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ChkBoxHcity.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkBoxHcity.Location = New System.Drawing.Point(160, 1152)
        Me.ChkBoxHcity.Name = "ChkBoxHcity"
        Me.ChkBoxHcity.Size = New System.Drawing.Size(51, 24)
        Me.ChkBoxHcity.TabIndex = 514
        Me.ChkBoxHcity.TabStop = False
        Me.ChkBoxHcity.Text = "city"
        Me.ChkBoxHcity.UseVisualStyleBackColor = False
        '
        'ChkBoxHstate
        '
        Me.ChkBoxHstate.AutoSize = True
        Me.ChkBoxHstate.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(229, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ChkBoxHstate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkBoxHstate.Location = New System.Drawing.Point(564, 1156)
        Me.ChkBoxHstate.Name = "ChkBoxHstate"
        Me.ChkBoxHstate.Size = New System.Drawing.Size(64, 24)
        Me.ChkBoxHstate.TabIndex = 513
        Me.ChkBoxHstate.TabStop = False
        Me.ChkBoxHstate.Text = "state"
        Me.ChkBoxHstate.UseVisualStyleBackColor = False
        '
        'ChkBoxHstreet
        '
        Me.ChkBoxHstreet.AutoSize = True
        Me.ChkBoxHstreet.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(229, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ChkBoxHstreet.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkBoxHstreet.Location = New System.Drawing.Point(10, 1154)
        Me.ChkBoxHstreet.Name = "ChkBoxHstreet"
        Me.ChkBoxHstreet.Size = New System.Drawing.Size(69, 24)
        Me.ChkBoxHstreet.TabIndex = 512
        Me.ChkBoxHstreet.TabStop = False
        Me.ChkBoxHstreet.Text = "street"
        Me.ChkBoxHstreet.UseVisualStyleBackColor = False
        '
        'ChkBoxPh
        '
        Me.ChkBoxPh.AutoSize = True
        Me.ChkBoxPh.Location = New System.Drawing.Point(16, 910)
        Me.ChkBoxPh.Name = "ChkBoxPh"
        Me.ChkBoxPh.Size = New System.Drawing.Size(73, 24)
        Me.ChkBoxPh.TabIndex = 511
        Me.ChkBoxPh.TabStop = False
        Me.ChkBoxPh.Text = "phone"
        Me.ChkBoxPh.UseVisualStyleBackColor = True
        '
        'ChkBoxEmail
        '
        Me.ChkBoxEmail.AutoSize = True
        Me.ChkBoxEmail.Location = New System.Drawing.Point(270, 906)
        Me.ChkBoxEmail.Name = "ChkBoxEmail"
        Me.ChkBoxEmail.Size = New System.Drawing.Size(65, 24)
        Me.ChkBoxEmail.TabIndex = 510
        Me.ChkBoxEmail.TabStop = False
        Me.ChkBoxEmail.Text = "email"
        Me.ChkBoxEmail.UseVisualStyleBackColor = True
        '
        'ChkBoxLname
        '
        Me.ChkBoxLname.AutoSize = True
        Me.ChkBoxLname.Location = New System.Drawing.Point(152, 350)
        Me.ChkBoxLname.Name = "ChkBoxLname"
        Me.ChkBoxLname.Size = New System.Drawing.Size(97, 24)
        Me.ChkBoxLname.TabIndex = 509
        Me.ChkBoxLname.TabStop = False
        Me.ChkBoxLname.Text = "last name"
        Me.ChkBoxLname.UseVisualStyleBackColor = True
        '
        'ChkBoxAge
        '
        Me.ChkBoxAge.AutoSize = True
        Me.ChkBoxAge.Location = New System.Drawing.Point(568, 864)
        Me.ChkBoxAge.Name = "ChkBoxAge"
        Me.ChkBoxAge.Size = New System.Drawing.Size(55, 24)
        Me.ChkBoxAge.TabIndex = 508
        Me.ChkBoxAge.TabStop = False
        Me.ChkBoxAge.Text = "age"
        Me.ChkBoxAge.UseVisualStyleBackColor = True
        '
        'ChkBoxFname
        '
        Me.ChkBoxFname.AutoSize = True
        Me.ChkBoxFname.Location = New System.Drawing.Point(16, 348)
        Me.ChkBoxFname.Name = "ChkBoxFname"
        Me.ChkBoxFname.Size = New System.Drawing.Size(98, 24)
        Me.ChkBoxFname.TabIndex = 507
        Me.ChkBoxFname.TabStop = False
        Me.ChkBoxFname.Text = "first name"
        Me.ChkBoxFname.UseVisualStyleBackColor = True
        '
        'ChkBoxLocDt
        '
        Me.ChkBoxLocDt.AutoSize = True
        Me.ChkBoxLocDt.Location = New System.Drawing.Point(442, 322)
        Me.ChkBoxLocDt.Name = "ChkBoxLocDt"
        Me.ChkBoxLocDt.Size = New System.Drawing.Size(110, 24)
        Me.ChkBoxLocDt.TabIndex = 506
        Me.ChkBoxLocDt.TabStop = False
        Me.ChkBoxLocDt.Text = "date  (local)"
        Me.ChkBoxLocDt.UseVisualStyleBackColor = True
        '
        'ChkBoxLocTime
        '
        Me.ChkBoxLocTime.AutoSize = True
        Me.ChkBoxLocTime.Location = New System.Drawing.Point(614, 324)
        Me.ChkBoxLocTime.Name = "ChkBoxLocTime"
        Me.ChkBoxLocTime.Size = New System.Drawing.Size(108, 24)
        Me.ChkBoxLocTime.TabIndex = 505
        Me.ChkBoxLocTime.TabStop = False
        Me.ChkBoxLocTime.Text = "time  (local)"
        Me.ChkBoxLocTime.UseVisualStyleBackColor = True
        '
        'ChkBoxUtcDt
        '
        Me.ChkBoxUtcDt.AutoSize = True
        Me.ChkBoxUtcDt.Location = New System.Drawing.Point(152, 322)
        Me.ChkBoxUtcDt.Name = "ChkBoxUtcDt"
        Me.ChkBoxUtcDt.Size = New System.Drawing.Size(100, 24)
        Me.ChkBoxUtcDt.TabIndex = 504
        Me.ChkBoxUtcDt.TabStop = False
        Me.ChkBoxUtcDt.Text = "date  (utc)"
        Me.ChkBoxUtcDt.UseVisualStyleBackColor = True
        '
        'ChkBoxUtcTime
        '
        Me.ChkBoxUtcTime.AutoSize = True
        Me.ChkBoxUtcTime.Location = New System.Drawing.Point(292, 322)
        Me.ChkBoxUtcTime.Name = "ChkBoxUtcTime"
        Me.ChkBoxUtcTime.Size = New System.Drawing.Size(98, 24)
        Me.ChkBoxUtcTime.TabIndex = 503
        Me.ChkBoxUtcTime.TabStop = False
        Me.ChkBoxUtcTime.Text = "time  (utc)"
        Me.ChkBoxUtcTime.UseVisualStyleBackColor = True
        '
        'ButtonDisp
        '
        Me.ButtonDisp.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.ButtonDisp.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.ButtonDisp.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.ButtonDisp.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonDisp.Location = New System.Drawing.Point(10, 280)
        Me.ButtonDisp.Margin = New System.Windows.Forms.Padding(0)
        Me.ButtonDisp.Name = "ButtonDisp"
        Me.ButtonDisp.Size = New System.Drawing.Size(82, 26)
        Me.ButtonDisp.TabIndex = 502
        Me.ButtonDisp.TabStop = False
        Me.ButtonDisp.Text = "display"
        Me.ButtonDisp.UseVisualStyleBackColor = False
        '
        'LabHint
        '
        Me.LabHint.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabHint.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.LabHint.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabHint.Location = New System.Drawing.Point(10, 244)
        Me.LabHint.Margin = New System.Windows.Forms.Padding(0)
        Me.LabHint.Name = "LabHint"
        Me.LabHint.Size = New System.Drawing.Size(722, 26)
        Me.LabHint.TabIndex = 501
        '
        'LabXmtr
        '
        Me.LabXmtr.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabXmtr.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LabXmtr.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabXmtr.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabXmtr.Location = New System.Drawing.Point(10, 388)
        Me.LabXmtr.Margin = New System.Windows.Forms.Padding(0)
        Me.LabXmtr.Name = "LabXmtr"
        Me.LabXmtr.Size = New System.Drawing.Size(720, 26)
        Me.LabXmtr.TabIndex = 499
        Me.LabXmtr.Text = " Transmitter  (xmtr)  location  ..  used for contests and awards"
        '
        'ChkBoxCall
        '
        Me.ChkBoxCall.AutoSize = True
        Me.ChkBoxCall.Location = New System.Drawing.Point(16, 318)
        Me.ChkBoxCall.Name = "ChkBoxCall"
        Me.ChkBoxCall.Size = New System.Drawing.Size(51, 24)
        Me.ChkBoxCall.TabIndex = 498
        Me.ChkBoxCall.TabStop = False
        Me.ChkBoxCall.Text = "call"
        Me.ChkBoxCall.UseVisualStyleBackColor = True
        '
        'ButtonExit
        '
        Me.ButtonExit.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.ButtonExit.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.ButtonExit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonExit.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.ButtonExit.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonExit.Location = New System.Drawing.Point(516, 280)
        Me.ButtonExit.Margin = New System.Windows.Forms.Padding(0)
        Me.ButtonExit.Name = "ButtonExit"
        Me.ButtonExit.Size = New System.Drawing.Size(214, 26)
        Me.ButtonExit.TabIndex = 496
        Me.ButtonExit.TabStop = False
        Me.ButtonExit.Text = "go back to the main screen"
        Me.ButtonExit.UseVisualStyleBackColor = False
        '
        'FormSelF
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoScroll = True
        Me.AutoSize = False
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(229, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.CancelButton = Me.ButtonExit
        Me.ClientSize = New System.Drawing.Size(804, 585)
        Me.ControlBox = False
        Me.Controls.Add(Me.Panel1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.MaximizeBox = False
        Me.Name = "FormSelF"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "FormSelF"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.PbNoFocus, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
