<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormSetu
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormSetu))
        Me.ButtonMmLb = New System.Windows.Forms.Button()
        Me.ButtonExit = New System.Windows.Forms.Button()
        Me.TbMyCall = New System.Windows.Forms.TextBox()
        Me.LabMyCall = New System.Windows.Forms.Label()
        Me.LabDtFmt = New System.Windows.Forms.Label()
        Me.ComboDtFmt = New System.Windows.Forms.ComboBox()
        Me.ChkBoxMeQrp = New System.Windows.Forms.CheckBox()
        Me.TbMyAnt = New System.Windows.Forms.TextBox()
        Me.LabMyAnt = New System.Windows.Forms.Label()
        Me.TbMyPower = New System.Windows.Forms.TextBox()
        Me.LabMyPower = New System.Windows.Forms.Label()
        Me.TbMyRig = New System.Windows.Forms.TextBox()
        Me.LabMyRig = New System.Windows.Forms.Label()
        Me.TbMyLong = New System.Windows.Forms.TextBox()
        Me.LabMyLong = New System.Windows.Forms.Label()
        Me.TbMyLat = New System.Windows.Forms.TextBox()
        Me.LabMyLat = New System.Windows.Forms.Label()
        Me.TbMyLoc = New System.Windows.Forms.TextBox()
        Me.LabMyLoc = New System.Windows.Forms.Label()
        Me.TbMyTd = New System.Windows.Forms.TextBox()
        Me.LabMyTd = New System.Windows.Forms.Label()
        Me.LabWc = New System.Windows.Forms.Label()
        Me.GroupWc = New System.Windows.Forms.GroupBox()
        Me.RadButWcC = New System.Windows.Forms.RadioButton()
        Me.RadButWcW = New System.Windows.Forms.RadioButton()
        Me.GroupBm = New System.Windows.Forms.GroupBox()
        Me.RadButBmC = New System.Windows.Forms.RadioButton()
        Me.RadButBmM = New System.Windows.Forms.RadioButton()
        Me.RadButBmB = New System.Windows.Forms.RadioButton()
        Me.RadButBmA = New System.Windows.Forms.RadioButton()
        Me.PbNoFocus = New System.Windows.Forms.PictureBox()
        Me.LabBot = New System.Windows.Forms.Label()
        Me.TbDummy = New System.Windows.Forms.TextBox()
        Me.LabRtEdge = New System.Windows.Forms.Label()
        Me.LabSpots = New System.Windows.Forms.Label()
        Me.GroupSpots = New System.Windows.Forms.GroupBox()
        Me.LabWhenSpots = New System.Windows.Forms.Label()
        Me.RadButSpotsBandMode = New System.Windows.Forms.RadioButton()
        Me.RadButSpotsMode = New System.Windows.Forms.RadioButton()
        Me.RadButSpotsBand = New System.Windows.Forms.RadioButton()
        Me.RadButSpotsAll = New System.Windows.Forms.RadioButton()
        Me.ButtonLatLongGuess = New System.Windows.Forms.Button()
        Me.GroupWc.SuspendLayout()
        Me.GroupBm.SuspendLayout()
        CType(Me.PbNoFocus, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupSpots.SuspendLayout()
        Me.SuspendLayout()
        '
        'ButtonMmLb
        '
        Me.ButtonMmLb.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.ButtonMmLb.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.ButtonMmLb.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.ButtonMmLb.Location = New System.Drawing.Point(9, 489)
        Me.ButtonMmLb.Margin = New System.Windows.Forms.Padding(0)
        Me.ButtonMmLb.Name = "ButtonMmLb"
        Me.ButtonMmLb.Size = New System.Drawing.Size(430, 26)
        Me.ButtonMmLb.TabIndex = 25
        Me.ButtonMmLb.TabStop = False
        Me.ButtonMmLb.Text = "change the (columns) of the (main-screen) log table."
        Me.ButtonMmLb.UseVisualStyleBackColor = False
        '
        'ButtonExit
        '
        Me.ButtonExit.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.ButtonExit.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.ButtonExit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonExit.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.ButtonExit.Location = New System.Drawing.Point(540, 484)
        Me.ButtonExit.Margin = New System.Windows.Forms.Padding(0)
        Me.ButtonExit.Name = "ButtonExit"
        Me.ButtonExit.Size = New System.Drawing.Size(224, 26)
        Me.ButtonExit.TabIndex = 26
        Me.ButtonExit.TabStop = False
        Me.ButtonExit.Text = "go back to the main screen"
        Me.ButtonExit.UseVisualStyleBackColor = False
        '
        'TbMyCall
        '
        Me.TbMyCall.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.TbMyCall.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TbMyCall.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TbMyCall.Location = New System.Drawing.Point(140, 16)
        Me.TbMyCall.Margin = New System.Windows.Forms.Padding(0)
        Me.TbMyCall.MaxLength = 16
        Me.TbMyCall.Name = "TbMyCall"
        Me.TbMyCall.Size = New System.Drawing.Size(140, 26)
        Me.TbMyCall.TabIndex = 0
        Me.TbMyCall.WordWrap = False
        '
        'LabMyCall
        '
        Me.LabMyCall.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabMyCall.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.LabMyCall.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabMyCall.Location = New System.Drawing.Point(12, 16)
        Me.LabMyCall.Margin = New System.Windows.Forms.Padding(0)
        Me.LabMyCall.Name = "LabMyCall"
        Me.LabMyCall.Size = New System.Drawing.Size(118, 26)
        Me.LabMyCall.TabIndex = 27
        Me.LabMyCall.Text = " my call"
        '
        'LabDtFmt
        '
        Me.LabDtFmt.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabDtFmt.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.LabDtFmt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabDtFmt.Location = New System.Drawing.Point(16, 241)
        Me.LabDtFmt.Margin = New System.Windows.Forms.Padding(0)
        Me.LabDtFmt.Name = "LabDtFmt"
        Me.LabDtFmt.Size = New System.Drawing.Size(118, 26)
        Me.LabDtFmt.TabIndex = 45
        Me.LabDtFmt.Text = " date format"
        '
        'ComboDtFmt
        '
        Me.ComboDtFmt.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.ComboDtFmt.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboDtFmt.FormattingEnabled = True
        Me.ComboDtFmt.Items.AddRange(New Object() {"yyyy-mm-dd", "yy-mm-dd", "mm/dd/yyyy", "mm/dd/yy", "dd/mm/yyyy", "dd/mm/yy"})
        Me.ComboDtFmt.Location = New System.Drawing.Point(144, 239)
        Me.ComboDtFmt.Margin = New System.Windows.Forms.Padding(0)
        Me.ComboDtFmt.MaxDropDownItems = 7
        Me.ComboDtFmt.Name = "ComboDtFmt"
        Me.ComboDtFmt.Size = New System.Drawing.Size(112, 28)
        Me.ComboDtFmt.TabIndex = 44
        Me.ComboDtFmt.TabStop = False
        '
        'ChkBoxMeQrp
        '
        Me.ChkBoxMeQrp.AutoSize = True
        Me.ChkBoxMeQrp.Location = New System.Drawing.Point(259, 232)
        Me.ChkBoxMeQrp.Name = "ChkBoxMeQrp"
        Me.ChkBoxMeQrp.Size = New System.Drawing.Size(89, 24)
        Me.ChkBoxMeQrp.TabIndex = 43
        Me.ChkBoxMeQrp.TabStop = False
        Me.ChkBoxMeQrp.Text = "qrp  (y/n)"
        Me.ChkBoxMeQrp.UseVisualStyleBackColor = True
        '
        'TbMyAnt
        '
        Me.TbMyAnt.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.TbMyAnt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TbMyAnt.Location = New System.Drawing.Point(140, 181)
        Me.TbMyAnt.Margin = New System.Windows.Forms.Padding(0)
        Me.TbMyAnt.MaxLength = 20
        Me.TbMyAnt.Name = "TbMyAnt"
        Me.TbMyAnt.Size = New System.Drawing.Size(362, 26)
        Me.TbMyAnt.TabIndex = 6
        Me.TbMyAnt.WordWrap = False
        '
        'LabMyAnt
        '
        Me.LabMyAnt.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabMyAnt.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.LabMyAnt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabMyAnt.Location = New System.Drawing.Point(14, 181)
        Me.LabMyAnt.Margin = New System.Windows.Forms.Padding(0)
        Me.LabMyAnt.Name = "LabMyAnt"
        Me.LabMyAnt.Size = New System.Drawing.Size(118, 26)
        Me.LabMyAnt.TabIndex = 41
        Me.LabMyAnt.Text = " my antenna"
        '
        'TbMyPower
        '
        Me.TbMyPower.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.TbMyPower.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TbMyPower.Location = New System.Drawing.Point(140, 211)
        Me.TbMyPower.Margin = New System.Windows.Forms.Padding(0)
        Me.TbMyPower.MaxLength = 7
        Me.TbMyPower.Name = "TbMyPower"
        Me.TbMyPower.Size = New System.Drawing.Size(114, 26)
        Me.TbMyPower.TabIndex = 7
        Me.TbMyPower.WordWrap = False
        '
        'LabMyPower
        '
        Me.LabMyPower.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabMyPower.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.LabMyPower.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabMyPower.Location = New System.Drawing.Point(14, 211)
        Me.LabMyPower.Margin = New System.Windows.Forms.Padding(0)
        Me.LabMyPower.Name = "LabMyPower"
        Me.LabMyPower.Size = New System.Drawing.Size(118, 26)
        Me.LabMyPower.TabIndex = 39
        Me.LabMyPower.Text = " power  (watts)"
        '
        'TbMyRig
        '
        Me.TbMyRig.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.TbMyRig.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TbMyRig.Location = New System.Drawing.Point(140, 151)
        Me.TbMyRig.Margin = New System.Windows.Forms.Padding(0)
        Me.TbMyRig.MaxLength = 20
        Me.TbMyRig.Name = "TbMyRig"
        Me.TbMyRig.Size = New System.Drawing.Size(362, 26)
        Me.TbMyRig.TabIndex = 5
        Me.TbMyRig.WordWrap = False
        '
        'LabMyRig
        '
        Me.LabMyRig.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabMyRig.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.LabMyRig.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabMyRig.Location = New System.Drawing.Point(14, 151)
        Me.LabMyRig.Margin = New System.Windows.Forms.Padding(0)
        Me.LabMyRig.Name = "LabMyRig"
        Me.LabMyRig.Size = New System.Drawing.Size(118, 26)
        Me.LabMyRig.TabIndex = 37
        Me.LabMyRig.Text = " my rig"
        '
        'TbMyLong
        '
        Me.TbMyLong.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.TbMyLong.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TbMyLong.Location = New System.Drawing.Point(324, 123)
        Me.TbMyLong.Margin = New System.Windows.Forms.Padding(0)
        Me.TbMyLong.MaxLength = 7
        Me.TbMyLong.Name = "TbMyLong"
        Me.TbMyLong.Size = New System.Drawing.Size(78, 26)
        Me.TbMyLong.TabIndex = 4
        Me.TbMyLong.WordWrap = False
        '
        'LabMyLong
        '
        Me.LabMyLong.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabMyLong.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.LabMyLong.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabMyLong.Location = New System.Drawing.Point(214, 123)
        Me.LabMyLong.Margin = New System.Windows.Forms.Padding(0)
        Me.LabMyLong.Name = "LabMyLong"
        Me.LabMyLong.Size = New System.Drawing.Size(106, 26)
        Me.LabMyLong.TabIndex = 35
        Me.LabMyLong.Text = " my longitude"
        '
        'TbMyLat
        '
        Me.TbMyLat.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.TbMyLat.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TbMyLat.Location = New System.Drawing.Point(142, 123)
        Me.TbMyLat.Margin = New System.Windows.Forms.Padding(0)
        Me.TbMyLat.MaxLength = 6
        Me.TbMyLat.Name = "TbMyLat"
        Me.TbMyLat.Size = New System.Drawing.Size(68, 26)
        Me.TbMyLat.TabIndex = 3
        Me.TbMyLat.WordWrap = False
        '
        'LabMyLat
        '
        Me.LabMyLat.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabMyLat.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.LabMyLat.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabMyLat.Location = New System.Drawing.Point(12, 123)
        Me.LabMyLat.Margin = New System.Windows.Forms.Padding(0)
        Me.LabMyLat.Name = "LabMyLat"
        Me.LabMyLat.Size = New System.Drawing.Size(118, 26)
        Me.LabMyLat.TabIndex = 33
        Me.LabMyLat.Text = " my latitude"
        '
        'TbMyLoc
        '
        Me.TbMyLoc.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.TbMyLoc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TbMyLoc.Location = New System.Drawing.Point(142, 94)
        Me.TbMyLoc.Margin = New System.Windows.Forms.Padding(0)
        Me.TbMyLoc.MaxLength = 20
        Me.TbMyLoc.Name = "TbMyLoc"
        Me.TbMyLoc.Size = New System.Drawing.Size(360, 26)
        Me.TbMyLoc.TabIndex = 2
        Me.TbMyLoc.WordWrap = False
        '
        'LabMyLoc
        '
        Me.LabMyLoc.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabMyLoc.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.LabMyLoc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabMyLoc.Location = New System.Drawing.Point(12, 94)
        Me.LabMyLoc.Margin = New System.Windows.Forms.Padding(0)
        Me.LabMyLoc.Name = "LabMyLoc"
        Me.LabMyLoc.Size = New System.Drawing.Size(118, 26)
        Me.LabMyLoc.TabIndex = 31
        Me.LabMyLoc.Text = " my location"
        '
        'TbMyTd
        '
        Me.TbMyTd.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.TbMyTd.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TbMyTd.Location = New System.Drawing.Point(498, 50)
        Me.TbMyTd.Margin = New System.Windows.Forms.Padding(0)
        Me.TbMyTd.MaxLength = 6
        Me.TbMyTd.Name = "TbMyTd"
        Me.TbMyTd.Size = New System.Drawing.Size(62, 26)
        Me.TbMyTd.TabIndex = 1
        Me.TbMyTd.WordWrap = False
        '
        'LabMyTd
        '
        Me.LabMyTd.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabMyTd.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.LabMyTd.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabMyTd.Location = New System.Drawing.Point(12, 50)
        Me.LabMyTd.Margin = New System.Windows.Forms.Padding(0)
        Me.LabMyTd.Name = "LabMyTd"
        Me.LabMyTd.Size = New System.Drawing.Size(482, 26)
        Me.LabMyTd.TabIndex = 29
        Me.LabMyTd.Text = " the time difference (hours) between my location tme and utc time."
        '
        'LabWc
        '
        Me.LabWc.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabWc.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.LabWc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabWc.Location = New System.Drawing.Point(16, 284)
        Me.LabWc.Margin = New System.Windows.Forms.Padding(0)
        Me.LabWc.Name = "LabWc"
        Me.LabWc.Size = New System.Drawing.Size(406, 26)
        Me.LabWc.TabIndex = 46
        Me.LabWc.Text = "on the main screen .. show totals and maps for  .. "
        '
        'GroupWc
        '
        Me.GroupWc.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.GroupWc.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(229, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GroupWc.Controls.Add(Me.RadButWcC)
        Me.GroupWc.Controls.Add(Me.RadButWcW)
        Me.GroupWc.Location = New System.Drawing.Point(18, 318)
        Me.GroupWc.Margin = New System.Windows.Forms.Padding(0)
        Me.GroupWc.Name = "GroupWc"
        Me.GroupWc.Padding = New System.Windows.Forms.Padding(0)
        Me.GroupWc.Size = New System.Drawing.Size(174, 80)
        Me.GroupWc.TabIndex = 20
        Me.GroupWc.TabStop = False
        '
        'RadButWcC
        '
        Me.RadButWcC.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.RadButWcC.AutoSize = True
        Me.RadButWcC.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RadButWcC.Location = New System.Drawing.Point(12, 44)
        Me.RadButWcC.Margin = New System.Windows.Forms.Padding(0)
        Me.RadButWcC.Name = "RadButWcC"
        Me.RadButWcC.Size = New System.Drawing.Size(156, 24)
        Me.RadButWcC.TabIndex = 15
        Me.RadButWcC.Text = "confirmed stations"
        Me.RadButWcC.UseVisualStyleBackColor = True
        '
        'RadButWcW
        '
        Me.RadButWcW.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.RadButWcW.AutoSize = True
        Me.RadButWcW.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RadButWcW.Location = New System.Drawing.Point(11, 18)
        Me.RadButWcW.Margin = New System.Windows.Forms.Padding(0)
        Me.RadButWcW.Name = "RadButWcW"
        Me.RadButWcW.Size = New System.Drawing.Size(141, 24)
        Me.RadButWcW.TabIndex = 14
        Me.RadButWcW.Text = "worked stations "
        Me.RadButWcW.UseVisualStyleBackColor = True
        '
        'GroupBm
        '
        Me.GroupBm.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.GroupBm.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(229, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GroupBm.Controls.Add(Me.RadButBmC)
        Me.GroupBm.Controls.Add(Me.RadButBmM)
        Me.GroupBm.Controls.Add(Me.RadButBmB)
        Me.GroupBm.Controls.Add(Me.RadButBmA)
        Me.GroupBm.Location = New System.Drawing.Point(204, 316)
        Me.GroupBm.Margin = New System.Windows.Forms.Padding(0)
        Me.GroupBm.Name = "GroupBm"
        Me.GroupBm.Padding = New System.Windows.Forms.Padding(0)
        Me.GroupBm.Size = New System.Drawing.Size(216, 132)
        Me.GroupBm.TabIndex = 48
        Me.GroupBm.TabStop = False
        '
        'RadButBmC
        '
        Me.RadButBmC.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.RadButBmC.AutoSize = True
        Me.RadButBmC.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RadButBmC.Location = New System.Drawing.Point(8, 102)
        Me.RadButBmC.Margin = New System.Windows.Forms.Padding(0)
        Me.RadButBmC.Name = "RadButBmC"
        Me.RadButBmC.Size = New System.Drawing.Size(195, 24)
        Me.RadButBmC.TabIndex = 17
        Me.RadButBmC.Text = "current band and mode "
        Me.RadButBmC.UseVisualStyleBackColor = True
        '
        'RadButBmM
        '
        Me.RadButBmM.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.RadButBmM.AutoSize = True
        Me.RadButBmM.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RadButBmM.Location = New System.Drawing.Point(8, 72)
        Me.RadButBmM.Margin = New System.Windows.Forms.Padding(0)
        Me.RadButBmM.Name = "RadButBmM"
        Me.RadButBmM.Size = New System.Drawing.Size(152, 24)
        Me.RadButBmM.TabIndex = 16
        Me.RadButBmM.Text = "current mode only"
        Me.RadButBmM.UseVisualStyleBackColor = True
        '
        'RadButBmB
        '
        Me.RadButBmB.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.RadButBmB.AutoSize = True
        Me.RadButBmB.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RadButBmB.Location = New System.Drawing.Point(8, 42)
        Me.RadButBmB.Margin = New System.Windows.Forms.Padding(0)
        Me.RadButBmB.Name = "RadButBmB"
        Me.RadButBmB.Size = New System.Drawing.Size(148, 24)
        Me.RadButBmB.TabIndex = 15
        Me.RadButBmB.Text = "current band only"
        Me.RadButBmB.UseVisualStyleBackColor = True
        '
        'RadButBmA
        '
        Me.RadButBmA.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.RadButBmA.AutoSize = True
        Me.RadButBmA.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RadButBmA.Location = New System.Drawing.Point(8, 16)
        Me.RadButBmA.Margin = New System.Windows.Forms.Padding(0)
        Me.RadButBmA.Name = "RadButBmA"
        Me.RadButBmA.Size = New System.Drawing.Size(157, 24)
        Me.RadButBmA.TabIndex = 14
        Me.RadButBmA.Text = "any band or mode "
        Me.RadButBmA.UseVisualStyleBackColor = True
        '
        'PbNoFocus
        '
        Me.PbNoFocus.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PbNoFocus.Location = New System.Drawing.Point(455, 497)
        Me.PbNoFocus.Name = "PbNoFocus"
        Me.PbNoFocus.Size = New System.Drawing.Size(10, 12)
        Me.PbNoFocus.TabIndex = 498
        Me.PbNoFocus.TabStop = False
        '
        'LabBot
        '
        Me.LabBot.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabBot.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(229, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.LabBot.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabBot.Location = New System.Drawing.Point(11, 519)
        Me.LabBot.Margin = New System.Windows.Forms.Padding(0)
        Me.LabBot.Name = "LabBot"
        Me.LabBot.Size = New System.Drawing.Size(64, 10)
        Me.LabBot.TabIndex = 499
        '
        'TbDummy
        '
        Me.TbDummy.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.TbDummy.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(229, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TbDummy.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TbDummy.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TbDummy.Location = New System.Drawing.Point(516, 486)
        Me.TbDummy.Margin = New System.Windows.Forms.Padding(0)
        Me.TbDummy.MaxLength = 3
        Me.TbDummy.Name = "TbDummy"
        Me.TbDummy.Size = New System.Drawing.Size(18, 26)
        Me.TbDummy.TabIndex = 505
        Me.TbDummy.Text = "X"
        Me.TbDummy.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TbDummy.WordWrap = False
        '
        'LabRtEdge
        '
        Me.LabRtEdge.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabRtEdge.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(229, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.LabRtEdge.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabRtEdge.Location = New System.Drawing.Point(758, 10)
        Me.LabRtEdge.Margin = New System.Windows.Forms.Padding(0)
        Me.LabRtEdge.Name = "LabRtEdge"
        Me.LabRtEdge.Size = New System.Drawing.Size(11, 32)
        Me.LabRtEdge.TabIndex = 652
        '
        'LabSpots
        '
        Me.LabSpots.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabSpots.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.LabSpots.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabSpots.Location = New System.Drawing.Point(502, 284)
        Me.LabSpots.Margin = New System.Windows.Forms.Padding(0)
        Me.LabSpots.Name = "LabSpots"
        Me.LabSpots.Size = New System.Drawing.Size(234, 26)
        Me.LabSpots.TabIndex = 653
        Me.LabSpots.Text = " show dx spots for .."
        '
        'GroupSpots
        '
        Me.GroupSpots.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.GroupSpots.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(229, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GroupSpots.Controls.Add(Me.LabWhenSpots)
        Me.GroupSpots.Controls.Add(Me.RadButSpotsBandMode)
        Me.GroupSpots.Controls.Add(Me.RadButSpotsMode)
        Me.GroupSpots.Controls.Add(Me.RadButSpotsBand)
        Me.GroupSpots.Controls.Add(Me.RadButSpotsAll)
        Me.GroupSpots.Location = New System.Drawing.Point(504, 316)
        Me.GroupSpots.Margin = New System.Windows.Forms.Padding(0)
        Me.GroupSpots.Name = "GroupSpots"
        Me.GroupSpots.Padding = New System.Windows.Forms.Padding(0)
        Me.GroupSpots.Size = New System.Drawing.Size(230, 162)
        Me.GroupSpots.TabIndex = 654
        Me.GroupSpots.TabStop = False
        '
        'LabWhenSpots
        '
        Me.LabWhenSpots.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabWhenSpots.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(229, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.LabWhenSpots.Location = New System.Drawing.Point(-2, 129)
        Me.LabWhenSpots.Margin = New System.Windows.Forms.Padding(0)
        Me.LabWhenSpots.Name = "LabWhenSpots"
        Me.LabWhenSpots.Size = New System.Drawing.Size(234, 26)
        Me.LabWhenSpots.TabIndex = 658
        Me.LabWhenSpots.Text = "spots will change after 1 minute"
        '
        'RadButSpotsBandMode
        '
        Me.RadButSpotsBandMode.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.RadButSpotsBandMode.AutoSize = True
        Me.RadButSpotsBandMode.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RadButSpotsBandMode.Location = New System.Drawing.Point(17, 101)
        Me.RadButSpotsBandMode.Margin = New System.Windows.Forms.Padding(0)
        Me.RadButSpotsBandMode.Name = "RadButSpotsBandMode"
        Me.RadButSpotsBandMode.Size = New System.Drawing.Size(191, 24)
        Me.RadButSpotsBandMode.TabIndex = 18
        Me.RadButSpotsBandMode.Text = "current band and mode"
        Me.RadButSpotsBandMode.UseVisualStyleBackColor = True
        '
        'RadButSpotsMode
        '
        Me.RadButSpotsMode.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.RadButSpotsMode.AutoSize = True
        Me.RadButSpotsMode.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RadButSpotsMode.Location = New System.Drawing.Point(17, 71)
        Me.RadButSpotsMode.Margin = New System.Windows.Forms.Padding(0)
        Me.RadButSpotsMode.Name = "RadButSpotsMode"
        Me.RadButSpotsMode.Size = New System.Drawing.Size(202, 24)
        Me.RadButSpotsMode.TabIndex = 17
        Me.RadButSpotsMode.Text = "current mode (cw/phone)"
        Me.RadButSpotsMode.UseVisualStyleBackColor = True
        '
        'RadButSpotsBand
        '
        Me.RadButSpotsBand.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.RadButSpotsBand.AutoSize = True
        Me.RadButSpotsBand.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RadButSpotsBand.Location = New System.Drawing.Point(17, 41)
        Me.RadButSpotsBand.Margin = New System.Windows.Forms.Padding(0)
        Me.RadButSpotsBand.Name = "RadButSpotsBand"
        Me.RadButSpotsBand.Size = New System.Drawing.Size(148, 24)
        Me.RadButSpotsBand.TabIndex = 16
        Me.RadButSpotsBand.Text = "current band only"
        Me.RadButSpotsBand.UseVisualStyleBackColor = True
        '
        'RadButSpotsAll
        '
        Me.RadButSpotsAll.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.RadButSpotsAll.AutoSize = True
        Me.RadButSpotsAll.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RadButSpotsAll.Location = New System.Drawing.Point(17, 15)
        Me.RadButSpotsAll.Margin = New System.Windows.Forms.Padding(0)
        Me.RadButSpotsAll.Name = "RadButSpotsAll"
        Me.RadButSpotsAll.Size = New System.Drawing.Size(153, 24)
        Me.RadButSpotsAll.TabIndex = 15
        Me.RadButSpotsAll.Text = "any band or mode"
        Me.RadButSpotsAll.UseVisualStyleBackColor = True
        '
        'ButtonLatLongGuess
        '
        Me.ButtonLatLongGuess.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.ButtonLatLongGuess.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.ButtonLatLongGuess.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.ButtonLatLongGuess.Location = New System.Drawing.Point(406, 123)
        Me.ButtonLatLongGuess.Margin = New System.Windows.Forms.Padding(0)
        Me.ButtonLatLongGuess.Name = "ButtonLatLongGuess"
        Me.ButtonLatLongGuess.Size = New System.Drawing.Size(94, 26)
        Me.ButtonLatLongGuess.TabIndex = 656
        Me.ButtonLatLongGuess.TabStop = False
        Me.ButtonLatLongGuess.Text = "best guess"
        Me.ButtonLatLongGuess.UseVisualStyleBackColor = False
        '
        'FormSetu
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(229, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.CancelButton = Me.ButtonExit
        Me.ClientSize = New System.Drawing.Size(778, 541)
        Me.ControlBox = False
        Me.Controls.Add(Me.ButtonLatLongGuess)
        Me.Controls.Add(Me.GroupSpots)
        Me.Controls.Add(Me.LabSpots)
        Me.Controls.Add(Me.LabRtEdge)
        Me.Controls.Add(Me.TbDummy)
        Me.Controls.Add(Me.LabBot)
        Me.Controls.Add(Me.PbNoFocus)
        Me.Controls.Add(Me.GroupBm)
        Me.Controls.Add(Me.GroupWc)
        Me.Controls.Add(Me.LabWc)
        Me.Controls.Add(Me.LabDtFmt)
        Me.Controls.Add(Me.ComboDtFmt)
        Me.Controls.Add(Me.ChkBoxMeQrp)
        Me.Controls.Add(Me.TbMyAnt)
        Me.Controls.Add(Me.LabMyAnt)
        Me.Controls.Add(Me.TbMyPower)
        Me.Controls.Add(Me.LabMyPower)
        Me.Controls.Add(Me.TbMyRig)
        Me.Controls.Add(Me.LabMyRig)
        Me.Controls.Add(Me.TbMyLong)
        Me.Controls.Add(Me.LabMyLong)
        Me.Controls.Add(Me.TbMyLat)
        Me.Controls.Add(Me.LabMyLat)
        Me.Controls.Add(Me.TbMyLoc)
        Me.Controls.Add(Me.LabMyLoc)
        Me.Controls.Add(Me.TbMyTd)
        Me.Controls.Add(Me.LabMyTd)
        Me.Controls.Add(Me.TbMyCall)
        Me.Controls.Add(Me.LabMyCall)
        Me.Controls.Add(Me.ButtonExit)
        Me.Controls.Add(Me.ButtonMmLb)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.MaximizeBox = False
        Me.Name = "FormSetu"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "FormSetu"
        Me.GroupWc.ResumeLayout(False)
        Me.GroupWc.PerformLayout()
        Me.GroupBm.ResumeLayout(False)
        Me.GroupBm.PerformLayout()
        CType(Me.PbNoFocus, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupSpots.ResumeLayout(False)
        Me.GroupSpots.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ButtonMmLb As Button
    Friend WithEvents ButtonExit As Button
    Friend WithEvents TbMyCall As TextBox
    Friend WithEvents LabMyCall As Label
    Friend WithEvents LabDtFmt As Label
    Friend WithEvents ComboDtFmt As ComboBox
    Friend WithEvents ChkBoxMeQrp As CheckBox
    Friend WithEvents TbMyAnt As TextBox
    Friend WithEvents LabMyAnt As Label
    Friend WithEvents TbMyPower As TextBox
    Friend WithEvents LabMyPower As Label
    Friend WithEvents TbMyRig As TextBox
    Friend WithEvents LabMyRig As Label
    Friend WithEvents TbMyLong As TextBox
    Friend WithEvents LabMyLong As Label
    Friend WithEvents TbMyLat As TextBox
    Friend WithEvents LabMyLat As Label
    Friend WithEvents TbMyLoc As TextBox
    Friend WithEvents LabMyLoc As Label
    Friend WithEvents TbMyTd As TextBox
    Friend WithEvents LabMyTd As Label
    Friend WithEvents LabWc As Label
    Friend WithEvents GroupWc As GroupBox
    Friend WithEvents RadButWcC As RadioButton
    Friend WithEvents RadButWcW As RadioButton
    Friend WithEvents GroupBm As GroupBox
    Friend WithEvents RadButBmC As RadioButton
    Friend WithEvents RadButBmM As RadioButton
    Friend WithEvents RadButBmB As RadioButton
    Friend WithEvents RadButBmA As RadioButton
    Friend WithEvents PbNoFocus As PictureBox
    Friend WithEvents LabBot As Label
    Friend WithEvents TbDummy As TextBox
    Friend WithEvents LabRtEdge As Label
    Friend WithEvents LabSpots As Label
    Friend WithEvents GroupSpots As GroupBox
    Friend WithEvents RadButSpotsAll As RadioButton
    Friend WithEvents ButtonLatLongGuess As Button
    Friend WithEvents RadButSpotsBandMode As RadioButton
    Friend WithEvents RadButSpotsMode As RadioButton
    Friend WithEvents RadButSpotsBand As RadioButton
    Friend WithEvents LabWhenSpots As Label
End Class
