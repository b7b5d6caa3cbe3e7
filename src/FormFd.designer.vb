Partial Class FormFd
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormFd))
        Me.ButtonExit = New System.Windows.Forms.Button()
        Me.LabCall = New System.Windows.Forms.Label()
        Me.TbCall = New System.Windows.Forms.TextBox()
        Me.ListViewLog = New System.Windows.Forms.ListView()
        Me.TbSection = New System.Windows.Forms.TextBox()
        Me.LabSection = New System.Windows.Forms.Label()
        Me.TbClass = New System.Windows.Forms.TextBox()
        Me.LabClass = New System.Windows.Forms.Label()
        Me.ButtonResetTime = New System.Windows.Forms.Button()
        Me.ButtonAdd = New System.Windows.Forms.Button()
        Me.LabTime = New System.Windows.Forms.Label()
        Me.LabNaAdr = New System.Windows.Forms.Label()
        Me.LabUtc = New System.Windows.Forms.Label()
        Me.TbUtcTime = New System.Windows.Forms.TextBox()
        Me.TbUtcDate = New System.Windows.Forms.TextBox()
        Me.TbMyReptToHim = New System.Windows.Forms.TextBox()
        Me.ChkBoxNatPow = New System.Windows.Forms.CheckBox()
        Me.ChkBoxSat = New System.Windows.Forms.CheckBox()
        Me.TbNotes = New System.Windows.Forms.TextBox()
        Me.LabNotes = New System.Windows.Forms.Label()
        Me.PicBoxUsMap = New System.Windows.Forms.PictureBox()
        Me.PicBoxVeMap = New System.Windows.Forms.PictureBox()
        Me.LabCwN = New System.Windows.Forms.Label()
        Me.LabCw = New System.Windows.Forms.Label()
        Me.LabDigN = New System.Windows.Forms.Label()
        Me.LabDig = New System.Windows.Forms.Label()
        Me.LabPhoneN = New System.Windows.Forms.Label()
        Me.LabPhone = New System.Windows.Forms.Label()
        Me.LabTotN = New System.Windows.Forms.Label()
        Me.LabTot = New System.Windows.Forms.Label()
        Me.ButtonDel = New System.Windows.Forms.Button()
        Me.ButtonPrint = New System.Windows.Forms.Button()
        Me.TbFreq = New System.Windows.Forms.TextBox()
        Me.LabFreq = New System.Windows.Forms.Label()
        Me.LabMode = New System.Windows.Forms.Label()
        Me.LabBand = New System.Windows.Forms.Label()
        Me.ComboBand = New System.Windows.Forms.ComboBox()
        Me.LabBot = New System.Windows.Forms.Label()
        Me.LabMyReptToHim = New System.Windows.Forms.Label()
        Me.LabBear = New System.Windows.Forms.Label()
        Me.TimerOneSec = New System.Windows.Forms.Timer(Me.components)
        Me.PbNoFocus = New System.Windows.Forms.PictureBox()
        Me.TbGotaOp = New System.Windows.Forms.TextBox()
        Me.LabGotaOp = New System.Windows.Forms.Label()
        Me.LabRtEdge = New System.Windows.Forms.Label()
        Me.TbDummy = New System.Windows.Forms.TextBox()
        Me.ButtonQm = New System.Windows.Forms.Button()
        Me.PicBoxWoMap = New System.Windows.Forms.PictureBox()
        Me.ComboMode = New System.Windows.Forms.ComboBox()
        Me.LabLogName = New System.Windows.Forms.Label()
        Me.PicBoxBandChart = New System.Windows.Forms.PictureBox()
        Me.ButtonRep = New System.Windows.Forms.Button()
        Me.TbTop = New System.Windows.Forms.TextBox()
        Me.ButtonDf = New System.Windows.Forms.Button()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.LabBlkLine = New System.Windows.Forms.Label()
        CType(Me.PicBoxUsMap, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicBoxVeMap, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PbNoFocus, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicBoxWoMap, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicBoxBandChart, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ButtonExit
        '
        Me.ButtonExit.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.ButtonExit.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.ButtonExit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonExit.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.ButtonExit.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonExit.Location = New System.Drawing.Point(586, 482)
        Me.ButtonExit.Margin = New System.Windows.Forms.Padding(0)
        Me.ButtonExit.Name = "ButtonExit"
        Me.ButtonExit.Size = New System.Drawing.Size(190, 26)
        Me.ButtonExit.TabIndex = 626
        Me.ButtonExit.TabStop = False
        Me.ButtonExit.Text = "go back to main screen"
        Me.ButtonExit.UseVisualStyleBackColor = False
        '
        'LabCall
        '
        Me.LabCall.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabCall.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.LabCall.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabCall.Location = New System.Drawing.Point(11, 128)
        Me.LabCall.Margin = New System.Windows.Forms.Padding(0)
        Me.LabCall.Name = "LabCall"
        Me.LabCall.Size = New System.Drawing.Size(73, 26)
        Me.LabCall.TabIndex = 628
        Me.LabCall.Text = "their call"
        Me.LabCall.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TbCall
        '
        Me.TbCall.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.TbCall.BackColor = System.Drawing.Color.White
        Me.TbCall.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TbCall.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TbCall.Location = New System.Drawing.Point(90, 128)
        Me.TbCall.Margin = New System.Windows.Forms.Padding(0)
        Me.TbCall.MaxLength = 13
        Me.TbCall.Name = "TbCall"
        Me.TbCall.Size = New System.Drawing.Size(148, 26)
        Me.TbCall.TabIndex = 0
        Me.TbCall.WordWrap = False
        '
        'ListViewLog
        '
        Me.ListViewLog.Activation = System.Windows.Forms.ItemActivation.OneClick
        Me.ListViewLog.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.ListViewLog.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ListViewLog.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ListViewLog.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListViewLog.FullRowSelect = True
        Me.ListViewLog.GridLines = True
        Me.ListViewLog.HideSelection = False
        Me.ListViewLog.LabelWrap = False
        Me.ListViewLog.Location = New System.Drawing.Point(10, 46)
        Me.ListViewLog.Margin = New System.Windows.Forms.Padding(0)
        Me.ListViewLog.MultiSelect = False
        Me.ListViewLog.Name = "ListViewLog"
        Me.ListViewLog.Size = New System.Drawing.Size(756, 74)
        Me.ListViewLog.Sorting = System.Windows.Forms.SortOrder.Descending
        Me.ListViewLog.TabIndex = 629
        Me.ListViewLog.TabStop = False
        Me.ListViewLog.UseCompatibleStateImageBehavior = False
        Me.ListViewLog.View = System.Windows.Forms.View.Details
        '
        'TbSection
        '
        Me.TbSection.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.TbSection.BackColor = System.Drawing.Color.White
        Me.TbSection.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TbSection.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TbSection.Location = New System.Drawing.Point(620, 130)
        Me.TbSection.Margin = New System.Windows.Forms.Padding(0)
        Me.TbSection.MaxLength = 3
        Me.TbSection.Name = "TbSection"
        Me.TbSection.Size = New System.Drawing.Size(60, 26)
        Me.TbSection.TabIndex = 2
        Me.TbSection.WordWrap = False
        '
        'LabSection
        '
        Me.LabSection.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabSection.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.LabSection.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabSection.Location = New System.Drawing.Point(460, 130)
        Me.LabSection.Margin = New System.Windows.Forms.Padding(0)
        Me.LabSection.Name = "LabSection"
        Me.LabSection.Size = New System.Drawing.Size(155, 26)
        Me.LabSection.TabIndex = 633
        Me.LabSection.Text = "their section  (EPA)"
        Me.LabSection.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TbClass
        '
        Me.TbClass.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.TbClass.BackColor = System.Drawing.Color.White
        Me.TbClass.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TbClass.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TbClass.Location = New System.Drawing.Point(380, 128)
        Me.TbClass.Margin = New System.Windows.Forms.Padding(0)
        Me.TbClass.MaxLength = 3
        Me.TbClass.Name = "TbClass"
        Me.TbClass.Size = New System.Drawing.Size(60, 26)
        Me.TbClass.TabIndex = 1
        Me.TbClass.WordWrap = False
        '
        'LabClass
        '
        Me.LabClass.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabClass.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.LabClass.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabClass.Location = New System.Drawing.Point(252, 128)
        Me.LabClass.Margin = New System.Windows.Forms.Padding(0)
        Me.LabClass.Name = "LabClass"
        Me.LabClass.Size = New System.Drawing.Size(126, 26)
        Me.LabClass.TabIndex = 632
        Me.LabClass.Text = "their class  (3A)"
        Me.LabClass.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ButtonResetTime
        '
        Me.ButtonResetTime.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.ButtonResetTime.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.ButtonResetTime.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.ButtonResetTime.Location = New System.Drawing.Point(334, 192)
        Me.ButtonResetTime.Margin = New System.Windows.Forms.Padding(0)
        Me.ButtonResetTime.Name = "ButtonResetTime"
        Me.ButtonResetTime.Size = New System.Drawing.Size(104, 26)
        Me.ButtonResetTime.TabIndex = 634
        Me.ButtonResetTime.TabStop = False
        Me.ButtonResetTime.Text = "update time"
        Me.ButtonResetTime.UseVisualStyleBackColor = False
        '
        'ButtonAdd
        '
        Me.ButtonAdd.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.ButtonAdd.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.ButtonAdd.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonAdd.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.ButtonAdd.Location = New System.Drawing.Point(16, 420)
        Me.ButtonAdd.Margin = New System.Windows.Forms.Padding(0)
        Me.ButtonAdd.Name = "ButtonAdd"
        Me.ButtonAdd.Size = New System.Drawing.Size(56, 26)
        Me.ButtonAdd.TabIndex = 3
        Me.ButtonAdd.TabStop = False
        Me.ButtonAdd.Text = "add"
        Me.ButtonAdd.UseVisualStyleBackColor = False
        '
        'LabTime
        '
        Me.LabTime.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabTime.BackColor = System.Drawing.Color.White
        Me.LabTime.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabTime.Location = New System.Drawing.Point(706, 158)
        Me.LabTime.Margin = New System.Windows.Forms.Padding(0)
        Me.LabTime.Name = "LabTime"
        Me.LabTime.Size = New System.Drawing.Size(58, 26)
        Me.LabTime.TabIndex = 637
        Me.LabTime.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabNaAdr
        '
        Me.LabNaAdr.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabNaAdr.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LabNaAdr.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabNaAdr.Location = New System.Drawing.Point(12, 160)
        Me.LabNaAdr.Margin = New System.Windows.Forms.Padding(0)
        Me.LabNaAdr.Name = "LabNaAdr"
        Me.LabNaAdr.Size = New System.Drawing.Size(668, 26)
        Me.LabNaAdr.TabIndex = 636
        Me.LabNaAdr.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabUtc
        '
        Me.LabUtc.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabUtc.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.LabUtc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabUtc.Location = New System.Drawing.Point(12, 192)
        Me.LabUtc.Margin = New System.Windows.Forms.Padding(0)
        Me.LabUtc.Name = "LabUtc"
        Me.LabUtc.Size = New System.Drawing.Size(132, 26)
        Me.LabUtc.TabIndex = 638
        Me.LabUtc.Text = "UTC  date / time"
        Me.LabUtc.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TbUtcTime
        '
        Me.TbUtcTime.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.TbUtcTime.BackColor = System.Drawing.Color.White
        Me.TbUtcTime.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TbUtcTime.Location = New System.Drawing.Point(255, 192)
        Me.TbUtcTime.Margin = New System.Windows.Forms.Padding(0)
        Me.TbUtcTime.MaxLength = 5
        Me.TbUtcTime.Name = "TbUtcTime"
        Me.TbUtcTime.Size = New System.Drawing.Size(52, 26)
        Me.TbUtcTime.TabIndex = 4
        Me.TbUtcTime.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TbUtcTime.WordWrap = False
        '
        'TbUtcDate
        '
        Me.TbUtcDate.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.TbUtcDate.BackColor = System.Drawing.Color.White
        Me.TbUtcDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TbUtcDate.Location = New System.Drawing.Point(153, 192)
        Me.TbUtcDate.Margin = New System.Windows.Forms.Padding(0)
        Me.TbUtcDate.MaxLength = 10
        Me.TbUtcDate.Name = "TbUtcDate"
        Me.TbUtcDate.Size = New System.Drawing.Size(95, 26)
        Me.TbUtcDate.TabIndex = 3
        Me.TbUtcDate.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TbUtcDate.WordWrap = False
        '
        'TbMyReptToHim
        '
        Me.TbMyReptToHim.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.TbMyReptToHim.BackColor = System.Drawing.Color.White
        Me.TbMyReptToHim.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TbMyReptToHim.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TbMyReptToHim.Location = New System.Drawing.Point(678, 192)
        Me.TbMyReptToHim.Margin = New System.Windows.Forms.Padding(0)
        Me.TbMyReptToHim.MaxLength = 7
        Me.TbMyReptToHim.Name = "TbMyReptToHim"
        Me.TbMyReptToHim.Size = New System.Drawing.Size(86, 26)
        Me.TbMyReptToHim.TabIndex = 5
        Me.TbMyReptToHim.WordWrap = False
        '
        'ChkBoxNatPow
        '
        Me.ChkBoxNatPow.AutoSize = True
        Me.ChkBoxNatPow.Location = New System.Drawing.Point(106, 258)
        Me.ChkBoxNatPow.Name = "ChkBoxNatPow"
        Me.ChkBoxNatPow.Size = New System.Drawing.Size(124, 24)
        Me.ChkBoxNatPow.TabIndex = 644
        Me.ChkBoxNatPow.TabStop = False
        Me.ChkBoxNatPow.Text = "natural power"
        Me.ChkBoxNatPow.UseVisualStyleBackColor = True
        '
        'ChkBoxSat
        '
        Me.ChkBoxSat.AutoSize = True
        Me.ChkBoxSat.Location = New System.Drawing.Point(16, 257)
        Me.ChkBoxSat.Name = "ChkBoxSat"
        Me.ChkBoxSat.Size = New System.Drawing.Size(82, 24)
        Me.ChkBoxSat.TabIndex = 643
        Me.ChkBoxSat.TabStop = False
        Me.ChkBoxSat.Text = "satellite"
        Me.ChkBoxSat.UseVisualStyleBackColor = True
        '
        'TbNotes
        '
        Me.TbNotes.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.TbNotes.BackColor = System.Drawing.Color.White
        Me.TbNotes.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TbNotes.Location = New System.Drawing.Point(73, 226)
        Me.TbNotes.Margin = New System.Windows.Forms.Padding(0)
        Me.TbNotes.MaxLength = 120
        Me.TbNotes.Name = "TbNotes"
        Me.TbNotes.Size = New System.Drawing.Size(433, 26)
        Me.TbNotes.TabIndex = 6
        Me.TbNotes.WordWrap = False
        '
        'LabNotes
        '
        Me.LabNotes.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabNotes.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.LabNotes.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabNotes.Location = New System.Drawing.Point(12, 226)
        Me.LabNotes.Margin = New System.Windows.Forms.Padding(0)
        Me.LabNotes.Name = "LabNotes"
        Me.LabNotes.Size = New System.Drawing.Size(54, 26)
        Me.LabNotes.TabIndex = 646
        Me.LabNotes.Text = "notes"
        Me.LabNotes.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PicBoxUsMap
        '
        Me.PicBoxUsMap.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.PicBoxUsMap.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(229, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.PicBoxUsMap.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PicBoxUsMap.Location = New System.Drawing.Point(14, 312)
        Me.PicBoxUsMap.Margin = New System.Windows.Forms.Padding(0)
        Me.PicBoxUsMap.Name = "PicBoxUsMap"
        Me.PicBoxUsMap.Size = New System.Drawing.Size(174, 97)
        Me.PicBoxUsMap.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicBoxUsMap.TabIndex = 648
        Me.PicBoxUsMap.TabStop = False
        '
        'PicBoxVeMap
        '
        Me.PicBoxVeMap.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.PicBoxVeMap.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PicBoxVeMap.Location = New System.Drawing.Point(202, 312)
        Me.PicBoxVeMap.Margin = New System.Windows.Forms.Padding(0)
        Me.PicBoxVeMap.Name = "PicBoxVeMap"
        Me.PicBoxVeMap.Size = New System.Drawing.Size(174, 97)
        Me.PicBoxVeMap.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicBoxVeMap.TabIndex = 649
        Me.PicBoxVeMap.TabStop = False
        '
        'LabCwN
        '
        Me.LabCwN.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabCwN.BackColor = System.Drawing.Color.White
        Me.LabCwN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabCwN.Location = New System.Drawing.Point(454, 258)
        Me.LabCwN.Margin = New System.Windows.Forms.Padding(0)
        Me.LabCwN.Name = "LabCwN"
        Me.LabCwN.Size = New System.Drawing.Size(52, 26)
        Me.LabCwN.TabIndex = 654
        Me.LabCwN.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabCw
        '
        Me.LabCw.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabCw.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.LabCw.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabCw.Location = New System.Drawing.Point(416, 258)
        Me.LabCw.Margin = New System.Windows.Forms.Padding(0)
        Me.LabCw.Name = "LabCw"
        Me.LabCw.Size = New System.Drawing.Size(36, 26)
        Me.LabCw.TabIndex = 653
        Me.LabCw.Text = " cw"
        Me.LabCw.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabDigN
        '
        Me.LabDigN.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabDigN.BackColor = System.Drawing.Color.White
        Me.LabDigN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabDigN.Location = New System.Drawing.Point(584, 258)
        Me.LabDigN.Margin = New System.Windows.Forms.Padding(0)
        Me.LabDigN.Name = "LabDigN"
        Me.LabDigN.Size = New System.Drawing.Size(52, 26)
        Me.LabDigN.TabIndex = 656
        Me.LabDigN.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabDig
        '
        Me.LabDig.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabDig.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.LabDig.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabDig.Location = New System.Drawing.Point(518, 258)
        Me.LabDig.Margin = New System.Windows.Forms.Padding(0)
        Me.LabDig.Name = "LabDig"
        Me.LabDig.Size = New System.Drawing.Size(60, 26)
        Me.LabDig.TabIndex = 655
        Me.LabDig.Text = " digital"
        Me.LabDig.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabPhoneN
        '
        Me.LabPhoneN.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabPhoneN.BackColor = System.Drawing.Color.White
        Me.LabPhoneN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabPhoneN.Location = New System.Drawing.Point(354, 258)
        Me.LabPhoneN.Margin = New System.Windows.Forms.Padding(0)
        Me.LabPhoneN.Name = "LabPhoneN"
        Me.LabPhoneN.Size = New System.Drawing.Size(54, 26)
        Me.LabPhoneN.TabIndex = 658
        Me.LabPhoneN.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabPhone
        '
        Me.LabPhone.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabPhone.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.LabPhone.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabPhone.Location = New System.Drawing.Point(240, 258)
        Me.LabPhone.Margin = New System.Windows.Forms.Padding(0)
        Me.LabPhone.Name = "LabPhone"
        Me.LabPhone.Size = New System.Drawing.Size(104, 26)
        Me.LabPhone.TabIndex = 657
        Me.LabPhone.Text = " qsos-phone"
        Me.LabPhone.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabTotN
        '
        Me.LabTotN.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabTotN.BackColor = System.Drawing.Color.White
        Me.LabTotN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabTotN.Location = New System.Drawing.Point(706, 258)
        Me.LabTotN.Margin = New System.Windows.Forms.Padding(0)
        Me.LabTotN.Name = "LabTotN"
        Me.LabTotN.Size = New System.Drawing.Size(54, 26)
        Me.LabTotN.TabIndex = 660
        Me.LabTotN.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabTot
        '
        Me.LabTot.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabTot.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.LabTot.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabTot.Location = New System.Drawing.Point(654, 258)
        Me.LabTot.Margin = New System.Windows.Forms.Padding(0)
        Me.LabTot.Name = "LabTot"
        Me.LabTot.Size = New System.Drawing.Size(48, 26)
        Me.LabTot.TabIndex = 659
        Me.LabTot.Text = " total"
        Me.LabTot.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ButtonDel
        '
        Me.ButtonDel.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.ButtonDel.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.ButtonDel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonDel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.ButtonDel.Location = New System.Drawing.Point(202, 422)
        Me.ButtonDel.Margin = New System.Windows.Forms.Padding(0)
        Me.ButtonDel.Name = "ButtonDel"
        Me.ButtonDel.Size = New System.Drawing.Size(66, 26)
        Me.ButtonDel.TabIndex = 662
        Me.ButtonDel.TabStop = False
        Me.ButtonDel.Text = "delete"
        Me.ButtonDel.UseVisualStyleBackColor = False
        '
        'ButtonPrint
        '
        Me.ButtonPrint.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.ButtonPrint.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.ButtonPrint.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonPrint.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.ButtonPrint.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ButtonPrint.Location = New System.Drawing.Point(298, 424)
        Me.ButtonPrint.Margin = New System.Windows.Forms.Padding(0)
        Me.ButtonPrint.Name = "ButtonPrint"
        Me.ButtonPrint.Size = New System.Drawing.Size(230, 26)
        Me.ButtonPrint.TabIndex = 668
        Me.ButtonPrint.TabStop = False
        Me.ButtonPrint.Text = "create the documentation files"
        Me.ButtonPrint.UseVisualStyleBackColor = False
        '
        'TbFreq
        '
        Me.TbFreq.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.TbFreq.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.TbFreq.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TbFreq.Location = New System.Drawing.Point(466, 483)
        Me.TbFreq.Margin = New System.Windows.Forms.Padding(0)
        Me.TbFreq.MaxLength = 12
        Me.TbFreq.Name = "TbFreq"
        Me.TbFreq.Size = New System.Drawing.Size(90, 26)
        Me.TbFreq.TabIndex = 8
        Me.TbFreq.WordWrap = False
        '
        'LabFreq
        '
        Me.LabFreq.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabFreq.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.LabFreq.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabFreq.Location = New System.Drawing.Point(376, 482)
        Me.LabFreq.Margin = New System.Windows.Forms.Padding(0)
        Me.LabFreq.Name = "LabFreq"
        Me.LabFreq.Size = New System.Drawing.Size(86, 26)
        Me.LabFreq.TabIndex = 670
        Me.LabFreq.Text = "frequency"
        Me.LabFreq.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabMode
        '
        Me.LabMode.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabMode.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.LabMode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabMode.Location = New System.Drawing.Point(190, 482)
        Me.LabMode.Margin = New System.Windows.Forms.Padding(0)
        Me.LabMode.Name = "LabMode"
        Me.LabMode.Size = New System.Drawing.Size(54, 26)
        Me.LabMode.TabIndex = 676
        Me.LabMode.Text = "Mode"
        Me.LabMode.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabBand
        '
        Me.LabBand.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabBand.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.LabBand.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabBand.Location = New System.Drawing.Point(16, 482)
        Me.LabBand.Margin = New System.Windows.Forms.Padding(0)
        Me.LabBand.Name = "LabBand"
        Me.LabBand.Size = New System.Drawing.Size(52, 26)
        Me.LabBand.TabIndex = 674
        Me.LabBand.Text = "Band"
        Me.LabBand.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ComboBand
        '
        Me.ComboBand.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.ComboBand.BackColor = System.Drawing.SystemColors.Window
        Me.ComboBand.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBand.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBand.FormattingEnabled = True
        Me.ComboBand.Location = New System.Drawing.Point(71, 482)
        Me.ComboBand.Margin = New System.Windows.Forms.Padding(0)
        Me.ComboBand.MaxDropDownItems = 17
        Me.ComboBand.Name = "ComboBand"
        Me.ComboBand.Size = New System.Drawing.Size(106, 26)
        Me.ComboBand.TabIndex = 673
        Me.ComboBand.TabStop = False
        '
        'LabBot
        '
        Me.LabBot.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabBot.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(229, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.LabBot.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabBot.Location = New System.Drawing.Point(18, 516)
        Me.LabBot.Margin = New System.Windows.Forms.Padding(0)
        Me.LabBot.Name = "LabBot"
        Me.LabBot.Size = New System.Drawing.Size(14, 10)
        Me.LabBot.TabIndex = 677
        '
        'LabMyReptToHim
        '
        Me.LabMyReptToHim.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabMyReptToHim.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.LabMyReptToHim.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabMyReptToHim.Location = New System.Drawing.Point(468, 192)
        Me.LabMyReptToHim.Margin = New System.Windows.Forms.Padding(0)
        Me.LabMyReptToHim.Name = "LabMyReptToHim"
        Me.LabMyReptToHim.Size = New System.Drawing.Size(208, 26)
        Me.LabMyReptToHim.TabIndex = 678
        Me.LabMyReptToHim.Text = "my class and section  (1D MO)"
        Me.LabMyReptToHim.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabBear
        '
        Me.LabBear.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabBear.BackColor = System.Drawing.Color.White
        Me.LabBear.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabBear.Location = New System.Drawing.Point(592, 424)
        Me.LabBear.Margin = New System.Windows.Forms.Padding(0)
        Me.LabBear.Name = "LabBear"
        Me.LabBear.Size = New System.Drawing.Size(172, 26)
        Me.LabBear.TabIndex = 680
        Me.LabBear.Text = "222 WNW"
        Me.LabBear.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TimerOneSec
        '
        Me.TimerOneSec.Interval = 1000
        '
        'PbNoFocus
        '
        Me.PbNoFocus.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PbNoFocus.Location = New System.Drawing.Point(40, 512)
        Me.PbNoFocus.Margin = New System.Windows.Forms.Padding(0)
        Me.PbNoFocus.Name = "PbNoFocus"
        Me.PbNoFocus.Size = New System.Drawing.Size(10, 18)
        Me.PbNoFocus.TabIndex = 684
        Me.PbNoFocus.TabStop = False
        '
        'TbGotaOp
        '
        Me.TbGotaOp.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.TbGotaOp.BackColor = System.Drawing.Color.White
        Me.TbGotaOp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TbGotaOp.Location = New System.Drawing.Point(672, 226)
        Me.TbGotaOp.Margin = New System.Windows.Forms.Padding(0)
        Me.TbGotaOp.MaxLength = 15
        Me.TbGotaOp.Name = "TbGotaOp"
        Me.TbGotaOp.Size = New System.Drawing.Size(90, 26)
        Me.TbGotaOp.TabIndex = 7
        Me.TbGotaOp.WordWrap = False
        '
        'LabGotaOp
        '
        Me.LabGotaOp.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabGotaOp.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.LabGotaOp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabGotaOp.Location = New System.Drawing.Point(540, 226)
        Me.LabGotaOp.Margin = New System.Windows.Forms.Padding(0)
        Me.LabGotaOp.Name = "LabGotaOp"
        Me.LabGotaOp.Size = New System.Drawing.Size(128, 26)
        Me.LabGotaOp.TabIndex = 686
        Me.LabGotaOp.Text = "(gota)  operator"
        Me.LabGotaOp.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabRtEdge
        '
        Me.LabRtEdge.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabRtEdge.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(229, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.LabRtEdge.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabRtEdge.Location = New System.Drawing.Point(766, 2)
        Me.LabRtEdge.Margin = New System.Windows.Forms.Padding(0)
        Me.LabRtEdge.Name = "LabRtEdge"
        Me.LabRtEdge.Size = New System.Drawing.Size(11, 32)
        Me.LabRtEdge.TabIndex = 688
        '
        'TbDummy
        '
        Me.TbDummy.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.TbDummy.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(229, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TbDummy.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TbDummy.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TbDummy.Location = New System.Drawing.Point(180, 506)
        Me.TbDummy.Margin = New System.Windows.Forms.Padding(0)
        Me.TbDummy.MaxLength = 3
        Me.TbDummy.Name = "TbDummy"
        Me.TbDummy.Size = New System.Drawing.Size(18, 26)
        Me.TbDummy.TabIndex = 689
        Me.TbDummy.Text = "X"
        Me.TbDummy.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TbDummy.WordWrap = False
        '
        'ButtonQm
        '
        Me.ButtonQm.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.ButtonQm.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.ButtonQm.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonQm.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.ButtonQm.Location = New System.Drawing.Point(730, 126)
        Me.ButtonQm.Margin = New System.Windows.Forms.Padding(0)
        Me.ButtonQm.Name = "ButtonQm"
        Me.ButtonQm.Size = New System.Drawing.Size(32, 26)
        Me.ButtonQm.TabIndex = 690
        Me.ButtonQm.TabStop = False
        Me.ButtonQm.Text = "?"
        Me.ButtonQm.UseVisualStyleBackColor = False
        '
        'PicBoxWoMap
        '
        Me.PicBoxWoMap.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.PicBoxWoMap.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PicBoxWoMap.Location = New System.Drawing.Point(402, 312)
        Me.PicBoxWoMap.Margin = New System.Windows.Forms.Padding(0)
        Me.PicBoxWoMap.Name = "PicBoxWoMap"
        Me.PicBoxWoMap.Size = New System.Drawing.Size(174, 97)
        Me.PicBoxWoMap.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicBoxWoMap.TabIndex = 691
        Me.PicBoxWoMap.TabStop = False
        '
        'ComboMode
        '
        Me.ComboMode.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.ComboMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboMode.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboMode.FormattingEnabled = True
        Me.ComboMode.Location = New System.Drawing.Point(248, 482)
        Me.ComboMode.Margin = New System.Windows.Forms.Padding(0)
        Me.ComboMode.MaxDropDownItems = 17
        Me.ComboMode.Name = "ComboMode"
        Me.ComboMode.Size = New System.Drawing.Size(94, 26)
        Me.ComboMode.TabIndex = 692
        Me.ComboMode.TabStop = False
        '
        'LabLogName
        '
        Me.LabLogName.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabLogName.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(229, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.LabLogName.Location = New System.Drawing.Point(14, 10)
        Me.LabLogName.Margin = New System.Windows.Forms.Padding(0)
        Me.LabLogName.Name = "LabLogName"
        Me.LabLogName.Size = New System.Drawing.Size(716, 26)
        Me.LabLogName.TabIndex = 694
        Me.LabLogName.Text = "MicroLog-by-N0CALL"
        '
        'PicBoxBandChart
        '
        Me.PicBoxBandChart.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.PicBoxBandChart.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PicBoxBandChart.Location = New System.Drawing.Point(590, 312)
        Me.PicBoxBandChart.Margin = New System.Windows.Forms.Padding(0)
        Me.PicBoxBandChart.Name = "PicBoxBandChart"
        Me.PicBoxBandChart.Size = New System.Drawing.Size(174, 97)
        Me.PicBoxBandChart.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicBoxBandChart.TabIndex = 695
        Me.PicBoxBandChart.TabStop = False
        '
        'ButtonRep
        '
        Me.ButtonRep.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.ButtonRep.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.ButtonRep.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonRep.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.ButtonRep.Location = New System.Drawing.Point(100, 422)
        Me.ButtonRep.Margin = New System.Windows.Forms.Padding(0)
        Me.ButtonRep.Name = "ButtonRep"
        Me.ButtonRep.Padding = New System.Windows.Forms.Padding(5)
        Me.ButtonRep.Size = New System.Drawing.Size(72, 26)
        Me.ButtonRep.TabIndex = 696
        Me.ButtonRep.TabStop = False
        Me.ButtonRep.Text = "replace"
        Me.ButtonRep.UseVisualStyleBackColor = False
        '
        'TbTop
        '
        Me.TbTop.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.TbTop.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(229, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TbTop.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TbTop.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TbTop.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TbTop.Location = New System.Drawing.Point(748, 6)
        Me.TbTop.Margin = New System.Windows.Forms.Padding(0)
        Me.TbTop.MaxLength = 6
        Me.TbTop.Name = "TbTop"
        Me.TbTop.ShortcutsEnabled = False
        Me.TbTop.Size = New System.Drawing.Size(12, 26)
        Me.TbTop.TabIndex = 697
        Me.TbTop.Visible = False
        Me.TbTop.WordWrap = False
        '
        'ButtonDf
        '
        Me.ButtonDf.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.ButtonDf.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.ButtonDf.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonDf.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.ButtonDf.Location = New System.Drawing.Point(534, 426)
        Me.ButtonDf.Margin = New System.Windows.Forms.Padding(0)
        Me.ButtonDf.Name = "ButtonDf"
        Me.ButtonDf.Size = New System.Drawing.Size(28, 26)
        Me.ButtonDf.TabIndex = 698
        Me.ButtonDf.TabStop = False
        Me.ButtonDf.Text = "?"
        Me.ButtonDf.UseVisualStyleBackColor = False
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'LabBlkLine
        '
        Me.LabBlkLine.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabBlkLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.LabBlkLine.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabBlkLine.Location = New System.Drawing.Point(18, 460)
        Me.LabBlkLine.Margin = New System.Windows.Forms.Padding(0)
        Me.LabBlkLine.Name = "LabBlkLine"
        Me.LabBlkLine.Size = New System.Drawing.Size(746, 12)
        Me.LabBlkLine.TabIndex = 699
        '
        'FormFd
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(229, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(778, 533)
        Me.ControlBox = False
        Me.Controls.Add(Me.LabBlkLine)
        Me.Controls.Add(Me.ButtonDf)
        Me.Controls.Add(Me.TbTop)
        Me.Controls.Add(Me.ButtonRep)
        Me.Controls.Add(Me.PicBoxBandChart)
        Me.Controls.Add(Me.LabLogName)
        Me.Controls.Add(Me.ComboMode)
        Me.Controls.Add(Me.PicBoxWoMap)
        Me.Controls.Add(Me.ButtonQm)
        Me.Controls.Add(Me.TbDummy)
        Me.Controls.Add(Me.LabRtEdge)
        Me.Controls.Add(Me.TbGotaOp)
        Me.Controls.Add(Me.LabGotaOp)
        Me.Controls.Add(Me.PbNoFocus)
        Me.Controls.Add(Me.LabBear)
        Me.Controls.Add(Me.LabMyReptToHim)
        Me.Controls.Add(Me.LabBot)
        Me.Controls.Add(Me.LabMode)
        Me.Controls.Add(Me.LabBand)
        Me.Controls.Add(Me.ComboBand)
        Me.Controls.Add(Me.TbFreq)
        Me.Controls.Add(Me.LabFreq)
        Me.Controls.Add(Me.ButtonPrint)
        Me.Controls.Add(Me.ButtonDel)
        Me.Controls.Add(Me.LabTotN)
        Me.Controls.Add(Me.LabTot)
        Me.Controls.Add(Me.LabPhoneN)
        Me.Controls.Add(Me.LabPhone)
        Me.Controls.Add(Me.LabDigN)
        Me.Controls.Add(Me.LabDig)
        Me.Controls.Add(Me.LabCwN)
        Me.Controls.Add(Me.LabCw)
        Me.Controls.Add(Me.PicBoxVeMap)
        Me.Controls.Add(Me.PicBoxUsMap)
        Me.Controls.Add(Me.TbNotes)
        Me.Controls.Add(Me.LabNotes)
        Me.Controls.Add(Me.ChkBoxNatPow)
        Me.Controls.Add(Me.ChkBoxSat)
        Me.Controls.Add(Me.TbMyReptToHim)
        Me.Controls.Add(Me.LabUtc)
        Me.Controls.Add(Me.TbUtcTime)
        Me.Controls.Add(Me.TbUtcDate)
        Me.Controls.Add(Me.LabTime)
        Me.Controls.Add(Me.LabNaAdr)
        Me.Controls.Add(Me.ButtonAdd)
        Me.Controls.Add(Me.ButtonResetTime)
        Me.Controls.Add(Me.TbSection)
        Me.Controls.Add(Me.LabSection)
        Me.Controls.Add(Me.TbClass)
        Me.Controls.Add(Me.LabClass)
        Me.Controls.Add(Me.ListViewLog)
        Me.Controls.Add(Me.LabCall)
        Me.Controls.Add(Me.TbCall)
        Me.Controls.Add(Me.ButtonExit)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "FormFd"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "FormFd"
        CType(Me.PicBoxUsMap, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicBoxVeMap, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PbNoFocus, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicBoxWoMap, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicBoxBandChart, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
