Partial Class FormPrtQ
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormPrtQ))
        Me.ButtonExit = New System.Windows.Forms.Button()
        Me.ListViewLog = New System.Windows.Forms.ListView()
        Me.LabHint = New System.Windows.Forms.Label()
        Me.LabBot = New System.Windows.Forms.Label()
        Me.TbMLstart = New System.Windows.Forms.TextBox()
        Me.LabMLstart = New System.Windows.Forms.Label()
        Me.PanelML = New System.Windows.Forms.Panel()
        Me.LabPanBot = New System.Windows.Forms.Label()
        Me.LabPanRtEdge = New System.Windows.Forms.Label()
        Me.PanelLabSheet = New System.Windows.Forms.Panel()
        Me.LabMLb3 = New System.Windows.Forms.Label()
        Me.LabMLc3 = New System.Windows.Forms.Label()
        Me.LabMLa3 = New System.Windows.Forms.Label()
        Me.LabML30 = New System.Windows.Forms.Label()
        Me.LabML6 = New System.Windows.Forms.Label()
        Me.LabML5 = New System.Windows.Forms.Label()
        Me.LabMLSdown = New System.Windows.Forms.Label()
        Me.LabMLc2 = New System.Windows.Forms.Label()
        Me.LabMLb2 = New System.Windows.Forms.Label()
        Me.LabMLa2 = New System.Windows.Forms.Label()
        Me.LabML1 = New System.Windows.Forms.Label()
        Me.LabMLb1 = New System.Windows.Forms.Label()
        Me.LabML2 = New System.Windows.Forms.Label()
        Me.LabML28 = New System.Windows.Forms.Label()
        Me.LabMLc1 = New System.Windows.Forms.Label()
        Me.LabML3 = New System.Windows.Forms.Label()
        Me.LabMLa1 = New System.Windows.Forms.Label()
        Me.LabML29 = New System.Windows.Forms.Label()
        Me.LabML4 = New System.Windows.Forms.Label()
        Me.ButtonMLexit = New System.Windows.Forms.Button()
        Me.RadButMLsetMar = New System.Windows.Forms.RadioButton()
        Me.RadButMLprtTest = New System.Windows.Forms.RadioButton()
        Me.TbMLdown = New System.Windows.Forms.TextBox()
        Me.LabMLdown = New System.Windows.Forms.Label()
        Me.ButtonQm = New System.Windows.Forms.Button()
        Me.FontDialogX = New System.Windows.Forms.FontDialog()
        Me.PrintDocumentX = New System.Drawing.Printing.PrintDocument()
        Me.TbNotes = New System.Windows.Forms.TextBox()
        Me.ComboTask = New System.Windows.Forms.ComboBox()
        Me.ButtonSelAll = New System.Windows.Forms.Button()
        Me.LabDone = New System.Windows.Forms.Label()
        Me.PanelNoFoc = New System.Windows.Forms.Panel()
        Me.PanelSrqc = New System.Windows.Forms.Panel()
        Me.LabSrqcRtEdge = New System.Windows.Forms.Label()
        Me.LabSrqcBot = New System.Windows.Forms.Label()
        Me.LabSrqcS = New System.Windows.Forms.Label()
        Me.ButtonSrqcExit = New System.Windows.Forms.Button()
        Me.TbSrqcFld = New System.Windows.Forms.TextBox()
        Me.LabSrqcCe = New System.Windows.Forms.Label()
        Me.LabSrqcML = New System.Windows.Forms.Label()
        Me.LabSrqcC = New System.Windows.Forms.Label()
        Me.LabSrqcQ = New System.Windows.Forms.Label()
        Me.LabSrqcR = New System.Windows.Forms.Label()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.TbDummy = New System.Windows.Forms.TextBox()
        Me.TbNotesOuter = New System.Windows.Forms.TextBox()
        Me.LabRtEdge = New System.Windows.Forms.Label()
        Me.PanelML.SuspendLayout()
        Me.PanelLabSheet.SuspendLayout()
        Me.PanelSrqc.SuspendLayout()
        Me.SuspendLayout()
        '
        'ButtonExit
        '
        Me.ButtonExit.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.ButtonExit.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.ButtonExit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonExit.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.ButtonExit.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonExit.Location = New System.Drawing.Point(554, 486)
        Me.ButtonExit.Margin = New System.Windows.Forms.Padding(0)
        Me.ButtonExit.Name = "ButtonExit"
        Me.ButtonExit.Size = New System.Drawing.Size(208, 26)
        Me.ButtonExit.TabIndex = 497
        Me.ButtonExit.TabStop = False
        Me.ButtonExit.Text = "go back to the main screen"
        Me.ButtonExit.UseVisualStyleBackColor = False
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
        Me.ListViewLog.Location = New System.Drawing.Point(10, 44)
        Me.ListViewLog.Margin = New System.Windows.Forms.Padding(0)
        Me.ListViewLog.Name = "ListViewLog"
        Me.ListViewLog.Size = New System.Drawing.Size(754, 394)
        Me.ListViewLog.TabIndex = 588
        Me.ListViewLog.TabStop = False
        Me.ListViewLog.UseCompatibleStateImageBehavior = False
        Me.ListViewLog.View = System.Windows.Forms.View.Details
        '
        'LabHint
        '
        Me.LabHint.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabHint.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.LabHint.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabHint.Location = New System.Drawing.Point(9, 4)
        Me.LabHint.Margin = New System.Windows.Forms.Padding(0)
        Me.LabHint.Name = "LabHint"
        Me.LabHint.Size = New System.Drawing.Size(756, 26)
        Me.LabHint.TabIndex = 589
        Me.LabHint.Text = "  Select one or more records,  then click one of the buttons at the bottom."
        '
        'LabBot
        '
        Me.LabBot.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabBot.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(229, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.LabBot.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabBot.Location = New System.Drawing.Point(6, 516)
        Me.LabBot.Margin = New System.Windows.Forms.Padding(0)
        Me.LabBot.Name = "LabBot"
        Me.LabBot.Size = New System.Drawing.Size(64, 10)
        Me.LabBot.TabIndex = 596
        '
        'TbMLstart
        '
        Me.TbMLstart.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.TbMLstart.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TbMLstart.Location = New System.Drawing.Point(300, 85)
        Me.TbMLstart.Margin = New System.Windows.Forms.Padding(0)
        Me.TbMLstart.MaxLength = 2
        Me.TbMLstart.Name = "TbMLstart"
        Me.TbMLstart.Size = New System.Drawing.Size(49, 26)
        Me.TbMLstart.TabIndex = 15
        Me.TbMLstart.WordWrap = False
        '
        'LabMLstart
        '
        Me.LabMLstart.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabMLstart.BackColor = System.Drawing.SystemColors.Window
        Me.LabMLstart.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabMLstart.Location = New System.Drawing.Point(-34, 47)
        Me.LabMLstart.Name = "LabMLstart"
        Me.LabMLstart.Padding = New System.Windows.Forms.Padding(5)
        Me.LabMLstart.Size = New System.Drawing.Size(313, 98)
        Me.LabMLstart.TabIndex = 14
        '
        'PanelML
        '
        Me.PanelML.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.PanelML.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelML.Controls.Add(Me.LabPanBot)
        Me.PanelML.Controls.Add(Me.LabPanRtEdge)
        Me.PanelML.Controls.Add(Me.PanelLabSheet)
        Me.PanelML.Controls.Add(Me.ButtonMLexit)
        Me.PanelML.Controls.Add(Me.RadButMLsetMar)
        Me.PanelML.Controls.Add(Me.RadButMLprtTest)
        Me.PanelML.Controls.Add(Me.TbMLstart)
        Me.PanelML.Controls.Add(Me.LabMLstart)
        Me.PanelML.Controls.Add(Me.TbMLdown)
        Me.PanelML.Controls.Add(Me.LabMLdown)
        Me.PanelML.Location = New System.Drawing.Point(510, 483)
        Me.PanelML.Name = "PanelML"
        Me.PanelML.Size = New System.Drawing.Size(17, 43)
        Me.PanelML.TabIndex = 597
        '
        'LabPanBot
        '
        Me.LabPanBot.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabPanBot.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.LabPanBot.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabPanBot.Location = New System.Drawing.Point(299, 198)
        Me.LabPanBot.Margin = New System.Windows.Forms.Padding(0)
        Me.LabPanBot.Name = "LabPanBot"
        Me.LabPanBot.Size = New System.Drawing.Size(64, 10)
        Me.LabPanBot.TabIndex = 652
        '
        'LabPanRtEdge
        '
        Me.LabPanRtEdge.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabPanRtEdge.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.LabPanRtEdge.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabPanRtEdge.Location = New System.Drawing.Point(351, -170)
        Me.LabPanRtEdge.Margin = New System.Windows.Forms.Padding(0)
        Me.LabPanRtEdge.Name = "LabPanRtEdge"
        Me.LabPanRtEdge.Size = New System.Drawing.Size(11, 32)
        Me.LabPanRtEdge.TabIndex = 651
        '
        'PanelLabSheet
        '
        Me.PanelLabSheet.BackColor = System.Drawing.Color.Silver
        Me.PanelLabSheet.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelLabSheet.Controls.Add(Me.LabMLb3)
        Me.PanelLabSheet.Controls.Add(Me.LabMLc3)
        Me.PanelLabSheet.Controls.Add(Me.LabMLa3)
        Me.PanelLabSheet.Controls.Add(Me.LabML30)
        Me.PanelLabSheet.Controls.Add(Me.LabML6)
        Me.PanelLabSheet.Controls.Add(Me.LabML5)
        Me.PanelLabSheet.Controls.Add(Me.LabMLSdown)
        Me.PanelLabSheet.Controls.Add(Me.LabMLc2)
        Me.PanelLabSheet.Controls.Add(Me.LabMLb2)
        Me.PanelLabSheet.Controls.Add(Me.LabMLa2)
        Me.PanelLabSheet.Controls.Add(Me.LabML1)
        Me.PanelLabSheet.Controls.Add(Me.LabMLb1)
        Me.PanelLabSheet.Controls.Add(Me.LabML2)
        Me.PanelLabSheet.Controls.Add(Me.LabML28)
        Me.PanelLabSheet.Controls.Add(Me.LabMLc1)
        Me.PanelLabSheet.Controls.Add(Me.LabML3)
        Me.PanelLabSheet.Controls.Add(Me.LabMLa1)
        Me.PanelLabSheet.Controls.Add(Me.LabML29)
        Me.PanelLabSheet.Controls.Add(Me.LabML4)
        Me.PanelLabSheet.Location = New System.Drawing.Point(18, 22)
        Me.PanelLabSheet.Name = "PanelLabSheet"
        Me.PanelLabSheet.Size = New System.Drawing.Size(267, 265)
        Me.PanelLabSheet.TabIndex = 601
        '
        'LabMLb3
        '
        Me.LabMLb3.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabMLb3.BackColor = System.Drawing.Color.Silver
        Me.LabMLb3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabMLb3.Location = New System.Drawing.Point(181, 149)
        Me.LabMLb3.Name = "LabMLb3"
        Me.LabMLb3.Size = New System.Drawing.Size(70, 26)
        Me.LabMLb3.TabIndex = 29
        Me.LabMLb3.Text = ":"
        Me.LabMLb3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabMLc3
        '
        Me.LabMLc3.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabMLc3.BackColor = System.Drawing.Color.Silver
        Me.LabMLc3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabMLc3.Location = New System.Drawing.Point(181, 175)
        Me.LabMLc3.Name = "LabMLc3"
        Me.LabMLc3.Size = New System.Drawing.Size(70, 26)
        Me.LabMLc3.TabIndex = 28
        Me.LabMLc3.Text = ":"
        Me.LabMLc3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabMLa3
        '
        Me.LabMLa3.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabMLa3.BackColor = System.Drawing.Color.Silver
        Me.LabMLa3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabMLa3.Location = New System.Drawing.Point(181, 122)
        Me.LabMLa3.Name = "LabMLa3"
        Me.LabMLa3.Size = New System.Drawing.Size(70, 26)
        Me.LabMLa3.TabIndex = 27
        Me.LabMLa3.Text = ":"
        Me.LabMLa3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabML30
        '
        Me.LabML30.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabML30.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.LabML30.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabML30.Location = New System.Drawing.Point(181, 209)
        Me.LabML30.Name = "LabML30"
        Me.LabML30.Size = New System.Drawing.Size(70, 26)
        Me.LabML30.TabIndex = 26
        Me.LabML30.Text = "30"
        Me.LabML30.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabML6
        '
        Me.LabML6.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabML6.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.LabML6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabML6.Location = New System.Drawing.Point(181, 88)
        Me.LabML6.Name = "LabML6"
        Me.LabML6.Size = New System.Drawing.Size(70, 26)
        Me.LabML6.TabIndex = 25
        Me.LabML6.Text = "6"
        Me.LabML6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabML5
        '
        Me.LabML5.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabML5.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.LabML5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabML5.Location = New System.Drawing.Point(99, 88)
        Me.LabML5.Name = "LabML5"
        Me.LabML5.Size = New System.Drawing.Size(70, 26)
        Me.LabML5.TabIndex = 24
        Me.LabML5.Text = "5"
        Me.LabML5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabMLSdown
        '
        Me.LabMLSdown.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabMLSdown.BackColor = System.Drawing.Color.Silver
        Me.LabMLSdown.Location = New System.Drawing.Point(85, 12)
        Me.LabMLSdown.Name = "LabMLSdown"
        Me.LabMLSdown.Size = New System.Drawing.Size(84, 26)
        Me.LabMLSdown.TabIndex = 23
        Me.LabMLSdown.Text = "down"
        Me.LabMLSdown.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabMLc2
        '
        Me.LabMLc2.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabMLc2.BackColor = System.Drawing.Color.Silver
        Me.LabMLc2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabMLc2.Location = New System.Drawing.Point(99, 177)
        Me.LabMLc2.Name = "LabMLc2"
        Me.LabMLc2.Size = New System.Drawing.Size(70, 26)
        Me.LabMLc2.TabIndex = 22
        Me.LabMLc2.Text = ":"
        Me.LabMLc2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabMLb2
        '
        Me.LabMLb2.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabMLb2.BackColor = System.Drawing.Color.Silver
        Me.LabMLb2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabMLb2.Location = New System.Drawing.Point(99, 150)
        Me.LabMLb2.Name = "LabMLb2"
        Me.LabMLb2.Size = New System.Drawing.Size(70, 26)
        Me.LabMLb2.TabIndex = 21
        Me.LabMLb2.Text = ":"
        Me.LabMLb2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabMLa2
        '
        Me.LabMLa2.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabMLa2.BackColor = System.Drawing.Color.Silver
        Me.LabMLa2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabMLa2.Location = New System.Drawing.Point(99, 122)
        Me.LabMLa2.Name = "LabMLa2"
        Me.LabMLa2.Size = New System.Drawing.Size(70, 26)
        Me.LabMLa2.TabIndex = 20
        Me.LabMLa2.Text = ":"
        Me.LabMLa2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabML1
        '
        Me.LabML1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabML1.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.LabML1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabML1.Location = New System.Drawing.Point(17, 56)
        Me.LabML1.Name = "LabML1"
        Me.LabML1.Size = New System.Drawing.Size(70, 26)
        Me.LabML1.TabIndex = 10
        Me.LabML1.Text = "1"
        Me.LabML1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabMLb1
        '
        Me.LabMLb1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabMLb1.BackColor = System.Drawing.Color.Silver
        Me.LabMLb1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabMLb1.Location = New System.Drawing.Point(16, 148)
        Me.LabMLb1.Name = "LabMLb1"
        Me.LabMLb1.Size = New System.Drawing.Size(70, 26)
        Me.LabMLb1.TabIndex = 17
        Me.LabMLb1.Text = ":"
        Me.LabMLb1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabML2
        '
        Me.LabML2.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabML2.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.LabML2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabML2.Location = New System.Drawing.Point(99, 56)
        Me.LabML2.Name = "LabML2"
        Me.LabML2.Size = New System.Drawing.Size(70, 26)
        Me.LabML2.TabIndex = 12
        Me.LabML2.Text = "2"
        Me.LabML2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabML28
        '
        Me.LabML28.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabML28.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.LabML28.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabML28.Location = New System.Drawing.Point(16, 209)
        Me.LabML28.Name = "LabML28"
        Me.LabML28.Size = New System.Drawing.Size(70, 26)
        Me.LabML28.TabIndex = 18
        Me.LabML28.Text = "28"
        Me.LabML28.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabMLc1
        '
        Me.LabMLc1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabMLc1.BackColor = System.Drawing.Color.Silver
        Me.LabMLc1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabMLc1.Location = New System.Drawing.Point(16, 174)
        Me.LabMLc1.Name = "LabMLc1"
        Me.LabMLc1.Size = New System.Drawing.Size(70, 26)
        Me.LabMLc1.TabIndex = 16
        Me.LabMLc1.Text = ":"
        Me.LabMLc1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabML3
        '
        Me.LabML3.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabML3.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.LabML3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabML3.Location = New System.Drawing.Point(181, 56)
        Me.LabML3.Name = "LabML3"
        Me.LabML3.Size = New System.Drawing.Size(70, 26)
        Me.LabML3.TabIndex = 13
        Me.LabML3.Text = "3"
        Me.LabML3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabMLa1
        '
        Me.LabMLa1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabMLa1.BackColor = System.Drawing.Color.Silver
        Me.LabMLa1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabMLa1.Location = New System.Drawing.Point(16, 121)
        Me.LabMLa1.Name = "LabMLa1"
        Me.LabMLa1.Size = New System.Drawing.Size(70, 26)
        Me.LabMLa1.TabIndex = 15
        Me.LabMLa1.Text = ":"
        Me.LabMLa1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabML29
        '
        Me.LabML29.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabML29.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.LabML29.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabML29.Location = New System.Drawing.Point(99, 209)
        Me.LabML29.Name = "LabML29"
        Me.LabML29.Size = New System.Drawing.Size(70, 26)
        Me.LabML29.TabIndex = 19
        Me.LabML29.Text = "29"
        Me.LabML29.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabML4
        '
        Me.LabML4.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabML4.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.LabML4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabML4.Location = New System.Drawing.Point(17, 88)
        Me.LabML4.Name = "LabML4"
        Me.LabML4.Size = New System.Drawing.Size(70, 26)
        Me.LabML4.TabIndex = 14
        Me.LabML4.Text = "4"
        Me.LabML4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ButtonMLexit
        '
        Me.ButtonMLexit.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.ButtonMLexit.Location = New System.Drawing.Point(18, 401)
        Me.ButtonMLexit.Name = "ButtonMLexit"
        Me.ButtonMLexit.Size = New System.Drawing.Size(188, 40)
        Me.ButtonMLexit.TabIndex = 600
        Me.ButtonMLexit.TabStop = False
        Me.ButtonMLexit.Text = "continue  /  go back"
        Me.ButtonMLexit.UseVisualStyleBackColor = False
        '
        'RadButMLsetMar
        '
        Me.RadButMLsetMar.AutoSize = True
        Me.RadButMLsetMar.Location = New System.Drawing.Point(324, 88)
        Me.RadButMLsetMar.Name = "RadButMLsetMar"
        Me.RadButMLsetMar.Size = New System.Drawing.Size(380, 24)
        Me.RadButMLsetMar.TabIndex = 599
        Me.RadButMLsetMar.Text = "set the printer margin,  but do not print a test page"
        Me.RadButMLsetMar.UseVisualStyleBackColor = True
        '
        'RadButMLprtTest
        '
        Me.RadButMLprtTest.AutoSize = True
        Me.RadButMLprtTest.Location = New System.Drawing.Point(324, 44)
        Me.RadButMLprtTest.Name = "RadButMLprtTest"
        Me.RadButMLprtTest.Size = New System.Drawing.Size(335, 24)
        Me.RadButMLprtTest.TabIndex = 598
        Me.RadButMLprtTest.Text = "set the printer margin,  and print a test page"
        Me.RadButMLprtTest.UseVisualStyleBackColor = True
        '
        'TbMLdown
        '
        Me.TbMLdown.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.TbMLdown.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TbMLdown.Location = New System.Drawing.Point(300, -38)
        Me.TbMLdown.Margin = New System.Windows.Forms.Padding(0)
        Me.TbMLdown.MaxLength = 4
        Me.TbMLdown.Name = "TbMLdown"
        Me.TbMLdown.Size = New System.Drawing.Size(46, 26)
        Me.TbMLdown.TabIndex = 13
        Me.TbMLdown.WordWrap = False
        '
        'LabMLdown
        '
        Me.LabMLdown.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabMLdown.BackColor = System.Drawing.SystemColors.Window
        Me.LabMLdown.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabMLdown.Location = New System.Drawing.Point(-33, -62)
        Me.LabMLdown.Name = "LabMLdown"
        Me.LabMLdown.Padding = New System.Windows.Forms.Padding(5)
        Me.LabMLdown.Size = New System.Drawing.Size(312, 70)
        Me.LabMLdown.TabIndex = 12
        '
        'ButtonQm
        '
        Me.ButtonQm.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.ButtonQm.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.ButtonQm.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.ButtonQm.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonQm.Location = New System.Drawing.Point(734, 452)
        Me.ButtonQm.Margin = New System.Windows.Forms.Padding(0)
        Me.ButtonQm.Name = "ButtonQm"
        Me.ButtonQm.Size = New System.Drawing.Size(29, 26)
        Me.ButtonQm.TabIndex = 598
        Me.ButtonQm.TabStop = False
        Me.ButtonQm.Text = "?"
        Me.ButtonQm.UseVisualStyleBackColor = False
        '
        'TbNotes
        '
        Me.TbNotes.BackColor = System.Drawing.SystemColors.Window
        Me.TbNotes.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TbNotes.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TbNotes.Location = New System.Drawing.Point(306, 457)
        Me.TbNotes.Multiline = True
        Me.TbNotes.Name = "TbNotes"
        Me.TbNotes.ReadOnly = True
        Me.TbNotes.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TbNotes.Size = New System.Drawing.Size(42, 10)
        Me.TbNotes.TabIndex = 599
        Me.TbNotes.TabStop = False
        '
        'ComboTask
        '
        Me.ComboTask.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.ComboTask.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboTask.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboTask.FormattingEnabled = True
        Me.ComboTask.Items.AddRange(New Object() {" choose a task", " export the selected records to an (adi) file", " export the selected records to an (ascii) text file", " export the selected records to an (LoTW) file", " flag the selected records as qsl sent or received", " print mailing labels for the selected records", " print qsl cards for the selected records", " print qsl labels for the selected records", " set printer margins for labels"})
        Me.ComboTask.Location = New System.Drawing.Point(8, 484)
        Me.ComboTask.Margin = New System.Windows.Forms.Padding(0)
        Me.ComboTask.MaxDropDownItems = 11
        Me.ComboTask.Name = "ComboTask"
        Me.ComboTask.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ComboTask.Size = New System.Drawing.Size(386, 28)
        Me.ComboTask.TabIndex = 600
        '
        'ButtonSelAll
        '
        Me.ButtonSelAll.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.ButtonSelAll.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.ButtonSelAll.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.ButtonSelAll.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonSelAll.Location = New System.Drawing.Point(10, 452)
        Me.ButtonSelAll.Margin = New System.Windows.Forms.Padding(0)
        Me.ButtonSelAll.Name = "ButtonSelAll"
        Me.ButtonSelAll.Size = New System.Drawing.Size(140, 26)
        Me.ButtonSelAll.TabIndex = 601
        Me.ButtonSelAll.TabStop = False
        Me.ButtonSelAll.Text = "select all records"
        Me.ButtonSelAll.UseVisualStyleBackColor = False
        '
        'LabDone
        '
        Me.LabDone.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabDone.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.LabDone.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabDone.Location = New System.Drawing.Point(406, 486)
        Me.LabDone.Margin = New System.Windows.Forms.Padding(0)
        Me.LabDone.Name = "LabDone"
        Me.LabDone.Size = New System.Drawing.Size(72, 26)
        Me.LabDone.TabIndex = 602
        Me.LabDone.Text = "finished"
        Me.LabDone.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PanelNoFoc
        '
        Me.PanelNoFoc.Location = New System.Drawing.Point(354, 457)
        Me.PanelNoFoc.Name = "PanelNoFoc"
        Me.PanelNoFoc.Size = New System.Drawing.Size(26, 18)
        Me.PanelNoFoc.TabIndex = 603
        Me.PanelNoFoc.TabStop = True
        '
        'PanelSrqc
        '
        Me.PanelSrqc.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.PanelSrqc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelSrqc.Controls.Add(Me.LabSrqcRtEdge)
        Me.PanelSrqc.Controls.Add(Me.LabSrqcBot)
        Me.PanelSrqc.Controls.Add(Me.LabSrqcS)
        Me.PanelSrqc.Controls.Add(Me.ButtonSrqcExit)
        Me.PanelSrqc.Controls.Add(Me.TbSrqcFld)
        Me.PanelSrqc.Controls.Add(Me.LabSrqcCe)
        Me.PanelSrqc.Controls.Add(Me.LabSrqcML)
        Me.PanelSrqc.Controls.Add(Me.LabSrqcC)
        Me.PanelSrqc.Controls.Add(Me.LabSrqcQ)
        Me.PanelSrqc.Controls.Add(Me.LabSrqcR)
        Me.PanelSrqc.Location = New System.Drawing.Point(132, 74)
        Me.PanelSrqc.Name = "PanelSrqc"
        Me.PanelSrqc.Size = New System.Drawing.Size(547, 331)
        Me.PanelSrqc.TabIndex = 604
        '
        'LabSrqcRtEdge
        '
        Me.LabSrqcRtEdge.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabSrqcRtEdge.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.LabSrqcRtEdge.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabSrqcRtEdge.Location = New System.Drawing.Point(514, 312)
        Me.LabSrqcRtEdge.Margin = New System.Windows.Forms.Padding(0)
        Me.LabSrqcRtEdge.Name = "LabSrqcRtEdge"
        Me.LabSrqcRtEdge.Size = New System.Drawing.Size(11, 32)
        Me.LabSrqcRtEdge.TabIndex = 651
        '
        'LabSrqcBot
        '
        Me.LabSrqcBot.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabSrqcBot.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.LabSrqcBot.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabSrqcBot.Location = New System.Drawing.Point(24, 330)
        Me.LabSrqcBot.Margin = New System.Windows.Forms.Padding(0)
        Me.LabSrqcBot.Name = "LabSrqcBot"
        Me.LabSrqcBot.Size = New System.Drawing.Size(64, 10)
        Me.LabSrqcBot.TabIndex = 597
        '
        'LabSrqcS
        '
        Me.LabSrqcS.AutoSize = True
        Me.LabSrqcS.Location = New System.Drawing.Point(42, 46)
        Me.LabSrqcS.Name = "LabSrqcS"
        Me.LabSrqcS.Size = New System.Drawing.Size(363, 20)
        Me.LabSrqcS.TabIndex = 8
        Me.LabSrqcS.Text = "Enter S .. to flag the selected records as .. qsl sent"
        '
        'ButtonSrqcExit
        '
        Me.ButtonSrqcExit.Location = New System.Drawing.Point(412, 268)
        Me.ButtonSrqcExit.Name = "ButtonSrqcExit"
        Me.ButtonSrqcExit.Size = New System.Drawing.Size(86, 28)
        Me.ButtonSrqcExit.TabIndex = 7
        Me.ButtonSrqcExit.Text = "cancel"
        Me.ButtonSrqcExit.UseVisualStyleBackColor = True
        '
        'TbSrqcFld
        '
        Me.TbSrqcFld.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TbSrqcFld.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TbSrqcFld.Location = New System.Drawing.Point(48, 270)
        Me.TbSrqcFld.MaxLength = 4
        Me.TbSrqcFld.Name = "TbSrqcFld"
        Me.TbSrqcFld.Size = New System.Drawing.Size(80, 26)
        Me.TbSrqcFld.TabIndex = 6
        Me.TbSrqcFld.TabStop = False
        Me.TbSrqcFld.WordWrap = False
        '
        'LabSrqcCe
        '
        Me.LabSrqcCe.AutoSize = True
        Me.LabSrqcCe.Location = New System.Drawing.Point(44, 232)
        Me.LabSrqcCe.Name = "LabSrqcCe"
        Me.LabSrqcCe.Size = New System.Drawing.Size(514, 20)
        Me.LabSrqcCe.TabIndex = 5
        Me.LabSrqcCe.Text = "Enter a minus sign (-) .. to reset the qsl fields in the log records to blanks"
        '
        'LabSrqcML
        '
        Me.LabSrqcML.AutoSize = True
        Me.LabSrqcML.Location = New System.Drawing.Point(44, 188)
        Me.LabSrqcML.Name = "LabSrqcML"
        Me.LabSrqcML.Size = New System.Drawing.Size(381, 20)
        Me.LabSrqcML.TabIndex = 4
        Me.LabSrqcML.Text = "You can enter multiple letters .. such as .. SR or SRC"
        '
        'LabSrqcC
        '
        Me.LabSrqcC.AutoSize = True
        Me.LabSrqcC.Location = New System.Drawing.Point(44, 140)
        Me.LabSrqcC.Name = "LabSrqcC"
        Me.LabSrqcC.Size = New System.Drawing.Size(408, 20)
        Me.LabSrqcC.TabIndex = 3
        Me.LabSrqcC.Text = "Enter C .. to flag the selected records as .. qso confirmed"
        '
        'LabSrqcQ
        '
        Me.LabSrqcQ.AutoSize = True
        Me.LabSrqcQ.Location = New System.Drawing.Point(44, 110)
        Me.LabSrqcQ.Name = "LabSrqcQ"
        Me.LabSrqcQ.Size = New System.Drawing.Size(502, 20)
        Me.LabSrqcQ.TabIndex = 2
        Me.LabSrqcQ.Text = "Enter Q .. to flag the selected records as .. qso confirmation requested"
        '
        'LabSrqcR
        '
        Me.LabSrqcR.AutoSize = True
        Me.LabSrqcR.Location = New System.Drawing.Point(44, 80)
        Me.LabSrqcR.Name = "LabSrqcR"
        Me.LabSrqcR.Size = New System.Drawing.Size(392, 20)
        Me.LabSrqcR.TabIndex = 1
        Me.LabSrqcR.Text = "Enter R .. to flag the selected records as .. qsl received"
        '
        'TbDummy
        '
        Me.TbDummy.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.TbDummy.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(229, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TbDummy.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TbDummy.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TbDummy.Location = New System.Drawing.Point(168, 452)
        Me.TbDummy.Margin = New System.Windows.Forms.Padding(0)
        Me.TbDummy.MaxLength = 3
        Me.TbDummy.Name = "TbDummy"
        Me.TbDummy.Size = New System.Drawing.Size(18, 26)
        Me.TbDummy.TabIndex = 605
        Me.TbDummy.Text = "X"
        Me.TbDummy.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TbDummy.WordWrap = False
        '
        'TbNotesOuter
        '
        Me.TbNotesOuter.BackColor = System.Drawing.SystemColors.Window
        Me.TbNotesOuter.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TbNotesOuter.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TbNotesOuter.Location = New System.Drawing.Point(232, 453)
        Me.TbNotesOuter.Multiline = True
        Me.TbNotesOuter.Name = "TbNotesOuter"
        Me.TbNotesOuter.ReadOnly = True
        Me.TbNotesOuter.Size = New System.Drawing.Size(66, 26)
        Me.TbNotesOuter.TabIndex = 648
        Me.TbNotesOuter.TabStop = False
        '
        'LabRtEdge
        '
        Me.LabRtEdge.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabRtEdge.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(229, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.LabRtEdge.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabRtEdge.Location = New System.Drawing.Point(766, 4)
        Me.LabRtEdge.Margin = New System.Windows.Forms.Padding(0)
        Me.LabRtEdge.Name = "LabRtEdge"
        Me.LabRtEdge.Size = New System.Drawing.Size(11, 32)
        Me.LabRtEdge.TabIndex = 650
        '
        'FormPrtQ
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(229, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.CancelButton = Me.ButtonExit
        Me.ClientSize = New System.Drawing.Size(778, 533)
        Me.ControlBox = False
        Me.Controls.Add(Me.LabRtEdge)
        Me.Controls.Add(Me.PanelML)
        Me.Controls.Add(Me.TbNotesOuter)
        Me.Controls.Add(Me.TbDummy)
        Me.Controls.Add(Me.PanelSrqc)
        Me.Controls.Add(Me.PanelNoFoc)
        Me.Controls.Add(Me.LabDone)
        Me.Controls.Add(Me.ButtonSelAll)
        Me.Controls.Add(Me.ComboTask)
        Me.Controls.Add(Me.TbNotes)
        Me.Controls.Add(Me.LabHint)
        Me.Controls.Add(Me.ButtonQm)
        Me.Controls.Add(Me.LabBot)
        Me.Controls.Add(Me.ListViewLog)
        Me.Controls.Add(Me.ButtonExit)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.MaximizeBox = False
        Me.Name = "FormPrtQ"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "FormPrtQ"
        Me.PanelML.ResumeLayout(False)
        Me.PanelML.PerformLayout()
        Me.PanelLabSheet.ResumeLayout(False)
        Me.PanelSrqc.ResumeLayout(False)
        Me.PanelSrqc.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
