<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormSrch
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormSrch))
        Me.ListViewLog = New System.Windows.Forms.ListView()
        Me.LabBot = New System.Windows.Forms.Label()
        Me.TbLastName = New System.Windows.Forms.TextBox()
        Me.LabLastName = New System.Windows.Forms.Label()
        Me.TbCity = New System.Windows.Forms.TextBox()
        Me.LabCity = New System.Windows.Forms.Label()
        Me.TbCounty = New System.Windows.Forms.TextBox()
        Me.LabCounty = New System.Windows.Forms.Label()
        Me.ComboState = New System.Windows.Forms.ComboBox()
        Me.LabState = New System.Windows.Forms.Label()
        Me.TbPrevCall = New System.Windows.Forms.TextBox()
        Me.LabPrevCall = New System.Windows.Forms.Label()
        Me.TbGrid = New System.Windows.Forms.TextBox()
        Me.LabGrid = New System.Windows.Forms.Label()
        Me.LabTypeStation = New System.Windows.Forms.Label()
        Me.ComboTypeStation = New System.Windows.Forms.ComboBox()
        Me.TbZip = New System.Windows.Forms.TextBox()
        Me.LabZip = New System.Windows.Forms.Label()
        Me.ButtonDisp = New System.Windows.Forms.Button()
        Me.LabDone = New System.Windows.Forms.Label()
        Me.PanelNoFoc = New System.Windows.Forms.Panel()
        Me.ButtonExit = New System.Windows.Forms.Button()
        Me.ButtonQm = New System.Windows.Forms.Button()
        Me.LabClass = New System.Windows.Forms.Label()
        Me.ComboClass = New System.Windows.Forms.ComboBox()
        Me.ComboCountry = New System.Windows.Forms.ComboBox()
        Me.LabCountry = New System.Windows.Forms.Label()
        Me.LabCountyH = New System.Windows.Forms.Label()
        Me.LabGridH = New System.Windows.Forms.Label()
        Me.LabHint = New System.Windows.Forms.Label()
        Me.TbDummy = New System.Windows.Forms.TextBox()
        Me.LabRtEdge = New System.Windows.Forms.Label()
        Me.SuspendLayout()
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
        Me.ListViewLog.Location = New System.Drawing.Point(562, 432)
        Me.ListViewLog.Margin = New System.Windows.Forms.Padding(0)
        Me.ListViewLog.MultiSelect = False
        Me.ListViewLog.Name = "ListViewLog"
        Me.ListViewLog.Size = New System.Drawing.Size(202, 60)
        Me.ListViewLog.TabIndex = 591
        Me.ListViewLog.TabStop = False
        Me.ListViewLog.UseCompatibleStateImageBehavior = False
        Me.ListViewLog.View = System.Windows.Forms.View.Details
        '
        'LabBot
        '
        Me.LabBot.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabBot.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(229, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.LabBot.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabBot.Location = New System.Drawing.Point(8, 518)
        Me.LabBot.Margin = New System.Windows.Forms.Padding(0)
        Me.LabBot.Name = "LabBot"
        Me.LabBot.Size = New System.Drawing.Size(64, 10)
        Me.LabBot.TabIndex = 602
        '
        'TbLastName
        '
        Me.TbLastName.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.TbLastName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TbLastName.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TbLastName.Location = New System.Drawing.Point(232, 64)
        Me.TbLastName.Margin = New System.Windows.Forms.Padding(0)
        Me.TbLastName.MaxLength = 50
        Me.TbLastName.Name = "TbLastName"
        Me.TbLastName.Size = New System.Drawing.Size(242, 26)
        Me.TbLastName.TabIndex = 0
        Me.TbLastName.WordWrap = False
        '
        'LabLastName
        '
        Me.LabLastName.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabLastName.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.LabLastName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabLastName.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabLastName.Location = New System.Drawing.Point(48, 64)
        Me.LabLastName.Margin = New System.Windows.Forms.Padding(0)
        Me.LabLastName.Name = "LabLastName"
        Me.LabLastName.Size = New System.Drawing.Size(178, 26)
        Me.LabLastName.TabIndex = 605
        Me.LabLastName.Text = " last name"
        '
        'TbCity
        '
        Me.TbCity.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.TbCity.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TbCity.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TbCity.Location = New System.Drawing.Point(234, 106)
        Me.TbCity.Margin = New System.Windows.Forms.Padding(0)
        Me.TbCity.MaxLength = 30
        Me.TbCity.Name = "TbCity"
        Me.TbCity.Size = New System.Drawing.Size(242, 26)
        Me.TbCity.TabIndex = 1
        Me.TbCity.WordWrap = False
        '
        'LabCity
        '
        Me.LabCity.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabCity.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.LabCity.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabCity.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabCity.Location = New System.Drawing.Point(48, 106)
        Me.LabCity.Margin = New System.Windows.Forms.Padding(0)
        Me.LabCity.Name = "LabCity"
        Me.LabCity.Size = New System.Drawing.Size(178, 26)
        Me.LabCity.TabIndex = 607
        Me.LabCity.Text = " city  (home location)"
        '
        'TbCounty
        '
        Me.TbCounty.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.TbCounty.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TbCounty.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TbCounty.Location = New System.Drawing.Point(234, 140)
        Me.TbCounty.Margin = New System.Windows.Forms.Padding(0)
        Me.TbCounty.MaxLength = 20
        Me.TbCounty.Name = "TbCounty"
        Me.TbCounty.Size = New System.Drawing.Size(242, 26)
        Me.TbCounty.TabIndex = 2
        Me.TbCounty.WordWrap = False
        '
        'LabCounty
        '
        Me.LabCounty.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabCounty.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.LabCounty.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabCounty.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabCounty.Location = New System.Drawing.Point(48, 142)
        Me.LabCounty.Margin = New System.Windows.Forms.Padding(0)
        Me.LabCounty.Name = "LabCounty"
        Me.LabCounty.Size = New System.Drawing.Size(178, 26)
        Me.LabCounty.TabIndex = 609
        Me.LabCounty.Text = " county  (US only)"
        '
        'ComboState
        '
        Me.ComboState.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.ComboState.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboState.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboState.FormattingEnabled = True
        Me.ComboState.Location = New System.Drawing.Point(234, 180)
        Me.ComboState.Margin = New System.Windows.Forms.Padding(0)
        Me.ComboState.MaxDropDownItems = 10
        Me.ComboState.Name = "ComboState"
        Me.ComboState.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ComboState.Size = New System.Drawing.Size(240, 28)
        Me.ComboState.Sorted = True
        Me.ComboState.TabIndex = 3
        '
        'LabState
        '
        Me.LabState.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabState.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.LabState.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabState.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabState.Location = New System.Drawing.Point(48, 180)
        Me.LabState.Margin = New System.Windows.Forms.Padding(0)
        Me.LabState.Name = "LabState"
        Me.LabState.Size = New System.Drawing.Size(178, 26)
        Me.LabState.TabIndex = 611
        Me.LabState.Text = " state  (US/Canada)"
        '
        'TbPrevCall
        '
        Me.TbPrevCall.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.TbPrevCall.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TbPrevCall.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TbPrevCall.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TbPrevCall.Location = New System.Drawing.Point(234, 430)
        Me.TbPrevCall.Margin = New System.Windows.Forms.Padding(0)
        Me.TbPrevCall.MaxLength = 6
        Me.TbPrevCall.Name = "TbPrevCall"
        Me.TbPrevCall.Size = New System.Drawing.Size(92, 26)
        Me.TbPrevCall.TabIndex = 9
        Me.TbPrevCall.WordWrap = False
        '
        'LabPrevCall
        '
        Me.LabPrevCall.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabPrevCall.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.LabPrevCall.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabPrevCall.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabPrevCall.Location = New System.Drawing.Point(48, 430)
        Me.LabPrevCall.Margin = New System.Windows.Forms.Padding(0)
        Me.LabPrevCall.Name = "LabPrevCall"
        Me.LabPrevCall.Size = New System.Drawing.Size(176, 26)
        Me.LabPrevCall.TabIndex = 613
        Me.LabPrevCall.Text = " previous call"
        '
        'TbGrid
        '
        Me.TbGrid.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.TbGrid.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TbGrid.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TbGrid.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TbGrid.Location = New System.Drawing.Point(236, 304)
        Me.TbGrid.Margin = New System.Windows.Forms.Padding(0)
        Me.TbGrid.MaxLength = 6
        Me.TbGrid.Name = "TbGrid"
        Me.TbGrid.Size = New System.Drawing.Size(84, 26)
        Me.TbGrid.TabIndex = 6
        Me.TbGrid.WordWrap = False
        '
        'LabGrid
        '
        Me.LabGrid.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabGrid.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.LabGrid.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabGrid.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabGrid.Location = New System.Drawing.Point(46, 304)
        Me.LabGrid.Margin = New System.Windows.Forms.Padding(0)
        Me.LabGrid.Name = "LabGrid"
        Me.LabGrid.Size = New System.Drawing.Size(182, 26)
        Me.LabGrid.TabIndex = 616
        Me.LabGrid.Text = " grid square"
        '
        'LabTypeStation
        '
        Me.LabTypeStation.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabTypeStation.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.LabTypeStation.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabTypeStation.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabTypeStation.Location = New System.Drawing.Point(46, 384)
        Me.LabTypeStation.Margin = New System.Windows.Forms.Padding(0)
        Me.LabTypeStation.Name = "LabTypeStation"
        Me.LabTypeStation.Size = New System.Drawing.Size(178, 26)
        Me.LabTypeStation.TabIndex = 618
        Me.LabTypeStation.Text = " type station  (US/Canada)"
        '
        'ComboTypeStation
        '
        Me.ComboTypeStation.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.ComboTypeStation.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboTypeStation.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboTypeStation.FormattingEnabled = True
        Me.ComboTypeStation.Items.AddRange(New Object() {"", "club", "individual", "military", "RACES"})
        Me.ComboTypeStation.Location = New System.Drawing.Point(232, 384)
        Me.ComboTypeStation.Margin = New System.Windows.Forms.Padding(0)
        Me.ComboTypeStation.MaxDropDownItems = 7
        Me.ComboTypeStation.Name = "ComboTypeStation"
        Me.ComboTypeStation.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ComboTypeStation.Size = New System.Drawing.Size(152, 28)
        Me.ComboTypeStation.TabIndex = 8
        '
        'TbZip
        '
        Me.TbZip.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.TbZip.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TbZip.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TbZip.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TbZip.Location = New System.Drawing.Point(234, 216)
        Me.TbZip.Margin = New System.Windows.Forms.Padding(0)
        Me.TbZip.MaxLength = 10
        Me.TbZip.Name = "TbZip"
        Me.TbZip.Size = New System.Drawing.Size(116, 26)
        Me.TbZip.TabIndex = 4
        Me.TbZip.WordWrap = False
        '
        'LabZip
        '
        Me.LabZip.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabZip.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.LabZip.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabZip.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabZip.Location = New System.Drawing.Point(48, 216)
        Me.LabZip.Margin = New System.Windows.Forms.Padding(0)
        Me.LabZip.Name = "LabZip"
        Me.LabZip.Size = New System.Drawing.Size(178, 26)
        Me.LabZip.TabIndex = 620
        Me.LabZip.Text = " zip code  (US/Canada)"
        '
        'ButtonDisp
        '
        Me.ButtonDisp.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.ButtonDisp.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.ButtonDisp.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.ButtonDisp.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonDisp.Location = New System.Drawing.Point(8, 478)
        Me.ButtonDisp.Margin = New System.Windows.Forms.Padding(0)
        Me.ButtonDisp.Name = "ButtonDisp"
        Me.ButtonDisp.Size = New System.Drawing.Size(200, 26)
        Me.ButtonDisp.TabIndex = 621
        Me.ButtonDisp.TabStop = False
        Me.ButtonDisp.Text = "Display the search results"
        Me.ButtonDisp.UseVisualStyleBackColor = False
        '
        'LabDone
        '
        Me.LabDone.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabDone.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.LabDone.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabDone.Location = New System.Drawing.Point(214, 478)
        Me.LabDone.Margin = New System.Windows.Forms.Padding(0)
        Me.LabDone.Name = "LabDone"
        Me.LabDone.Size = New System.Drawing.Size(184, 26)
        Me.LabDone.TabIndex = 622
        Me.LabDone.Text = "records found  ..  xxxxx"
        Me.LabDone.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PanelNoFoc
        '
        Me.PanelNoFoc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelNoFoc.Location = New System.Drawing.Point(372, 440)
        Me.PanelNoFoc.Name = "PanelNoFoc"
        Me.PanelNoFoc.Size = New System.Drawing.Size(12, 8)
        Me.PanelNoFoc.TabIndex = 623
        Me.PanelNoFoc.TabStop = True
        '
        'ButtonExit
        '
        Me.ButtonExit.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.ButtonExit.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.ButtonExit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonExit.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.ButtonExit.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonExit.Location = New System.Drawing.Point(552, 496)
        Me.ButtonExit.Margin = New System.Windows.Forms.Padding(0)
        Me.ButtonExit.Name = "ButtonExit"
        Me.ButtonExit.Size = New System.Drawing.Size(216, 26)
        Me.ButtonExit.TabIndex = 624
        Me.ButtonExit.TabStop = False
        Me.ButtonExit.Text = "go back to the main screen"
        Me.ButtonExit.UseVisualStyleBackColor = False
        '
        'ButtonQm
        '
        Me.ButtonQm.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.ButtonQm.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.ButtonQm.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.ButtonQm.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonQm.Location = New System.Drawing.Point(512, 496)
        Me.ButtonQm.Margin = New System.Windows.Forms.Padding(0)
        Me.ButtonQm.Name = "ButtonQm"
        Me.ButtonQm.Size = New System.Drawing.Size(29, 26)
        Me.ButtonQm.TabIndex = 625
        Me.ButtonQm.TabStop = False
        Me.ButtonQm.Text = "?"
        Me.ButtonQm.UseVisualStyleBackColor = False
        '
        'LabClass
        '
        Me.LabClass.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabClass.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.LabClass.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabClass.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabClass.Location = New System.Drawing.Point(46, 350)
        Me.LabClass.Margin = New System.Windows.Forms.Padding(0)
        Me.LabClass.Name = "LabClass"
        Me.LabClass.Size = New System.Drawing.Size(178, 26)
        Me.LabClass.TabIndex = 627
        Me.LabClass.Text = "class  (US/Canada)"
        '
        'ComboClass
        '
        Me.ComboClass.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.ComboClass.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboClass.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboClass.FormattingEnabled = True
        Me.ComboClass.Items.AddRange(New Object() {"", "Novice", "Tech", "Tech Plus", "General", "Advanced", "Extra", "VE basic", "VE 5 wpm", "VE 12 wpm", "VE advanced", "VE basic-honors"})
        Me.ComboClass.Location = New System.Drawing.Point(232, 350)
        Me.ComboClass.Margin = New System.Windows.Forms.Padding(0)
        Me.ComboClass.MaxDropDownItems = 11
        Me.ComboClass.Name = "ComboClass"
        Me.ComboClass.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ComboClass.Size = New System.Drawing.Size(152, 28)
        Me.ComboClass.TabIndex = 7
        '
        'ComboCountry
        '
        Me.ComboCountry.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.ComboCountry.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboCountry.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboCountry.FormattingEnabled = True
        Me.ComboCountry.Location = New System.Drawing.Point(234, 252)
        Me.ComboCountry.Margin = New System.Windows.Forms.Padding(0)
        Me.ComboCountry.MaxDropDownItems = 10
        Me.ComboCountry.Name = "ComboCountry"
        Me.ComboCountry.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ComboCountry.Size = New System.Drawing.Size(372, 28)
        Me.ComboCountry.Sorted = True
        Me.ComboCountry.TabIndex = 5
        '
        'LabCountry
        '
        Me.LabCountry.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabCountry.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.LabCountry.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabCountry.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabCountry.Location = New System.Drawing.Point(50, 252)
        Me.LabCountry.Margin = New System.Windows.Forms.Padding(0)
        Me.LabCountry.Name = "LabCountry"
        Me.LabCountry.Size = New System.Drawing.Size(176, 26)
        Me.LabCountry.TabIndex = 629
        Me.LabCountry.Text = " country"
        '
        'LabCountyH
        '
        Me.LabCountyH.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabCountyH.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(229, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.LabCountyH.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabCountyH.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabCountyH.Location = New System.Drawing.Point(490, 140)
        Me.LabCountyH.Margin = New System.Windows.Forms.Padding(0)
        Me.LabCountyH.Name = "LabCountyH"
        Me.LabCountyH.Size = New System.Drawing.Size(178, 26)
        Me.LabCountyH.TabIndex = 630
        Me.LabCountyH.Text = " also requires the state"
        '
        'LabGridH
        '
        Me.LabGridH.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabGridH.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(229, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.LabGridH.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabGridH.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabGridH.Location = New System.Drawing.Point(328, 304)
        Me.LabGridH.Margin = New System.Windows.Forms.Padding(0)
        Me.LabGridH.Name = "LabGridH"
        Me.LabGridH.Size = New System.Drawing.Size(276, 26)
        Me.LabGridH.TabIndex = 631
        Me.LabGridH.Text = "for example .. EM37 (or) EM37AB"
        '
        'LabHint
        '
        Me.LabHint.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabHint.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.LabHint.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabHint.Location = New System.Drawing.Point(46, 12)
        Me.LabHint.Margin = New System.Windows.Forms.Padding(0)
        Me.LabHint.Name = "LabHint"
        Me.LabHint.Size = New System.Drawing.Size(582, 26)
        Me.LabHint.TabIndex = 590
        Me.LabHint.Text = " Specify which callbook records to search for .. then click (display-search-resul" &
    "ts) "
        '
        'TbDummy
        '
        Me.TbDummy.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.TbDummy.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(229, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TbDummy.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TbDummy.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TbDummy.Location = New System.Drawing.Point(346, 432)
        Me.TbDummy.Margin = New System.Windows.Forms.Padding(0)
        Me.TbDummy.MaxLength = 3
        Me.TbDummy.Name = "TbDummy"
        Me.TbDummy.Size = New System.Drawing.Size(18, 26)
        Me.TbDummy.TabIndex = 632
        Me.TbDummy.Text = "X"
        Me.TbDummy.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TbDummy.WordWrap = False
        '
        'LabRtEdge
        '
        Me.LabRtEdge.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabRtEdge.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(229, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.LabRtEdge.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabRtEdge.Location = New System.Drawing.Point(764, 10)
        Me.LabRtEdge.Margin = New System.Windows.Forms.Padding(0)
        Me.LabRtEdge.Name = "LabRtEdge"
        Me.LabRtEdge.Size = New System.Drawing.Size(11, 32)
        Me.LabRtEdge.TabIndex = 652
        '
        'FormSrch
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(229, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.CancelButton = Me.ButtonExit
        Me.ClientSize = New System.Drawing.Size(778, 533)
        Me.ControlBox = False
        Me.Controls.Add(Me.LabRtEdge)
        Me.Controls.Add(Me.TbDummy)
        Me.Controls.Add(Me.LabGridH)
        Me.Controls.Add(Me.LabCountyH)
        Me.Controls.Add(Me.ComboCountry)
        Me.Controls.Add(Me.LabCountry)
        Me.Controls.Add(Me.LabClass)
        Me.Controls.Add(Me.ComboClass)
        Me.Controls.Add(Me.ButtonQm)
        Me.Controls.Add(Me.ButtonExit)
        Me.Controls.Add(Me.PanelNoFoc)
        Me.Controls.Add(Me.LabDone)
        Me.Controls.Add(Me.ButtonDisp)
        Me.Controls.Add(Me.TbZip)
        Me.Controls.Add(Me.LabZip)
        Me.Controls.Add(Me.LabTypeStation)
        Me.Controls.Add(Me.ComboTypeStation)
        Me.Controls.Add(Me.TbGrid)
        Me.Controls.Add(Me.LabGrid)
        Me.Controls.Add(Me.TbPrevCall)
        Me.Controls.Add(Me.LabPrevCall)
        Me.Controls.Add(Me.ComboState)
        Me.Controls.Add(Me.LabState)
        Me.Controls.Add(Me.TbCounty)
        Me.Controls.Add(Me.LabCounty)
        Me.Controls.Add(Me.TbCity)
        Me.Controls.Add(Me.LabCity)
        Me.Controls.Add(Me.TbLastName)
        Me.Controls.Add(Me.LabLastName)
        Me.Controls.Add(Me.LabBot)
        Me.Controls.Add(Me.ListViewLog)
        Me.Controls.Add(Me.LabHint)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "FormSrch"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "FormSrch"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents ListViewLog As System.Windows.Forms.ListView
    Friend WithEvents LabBot As System.Windows.Forms.Label
    Friend WithEvents TbLastName As System.Windows.Forms.TextBox
    Friend WithEvents LabLastName As System.Windows.Forms.Label
    Friend WithEvents TbCity As System.Windows.Forms.TextBox
    Friend WithEvents LabCity As System.Windows.Forms.Label
    Friend WithEvents TbCounty As System.Windows.Forms.TextBox
    Friend WithEvents LabCounty As System.Windows.Forms.Label
    Friend WithEvents ComboState As System.Windows.Forms.ComboBox
    Friend WithEvents LabState As System.Windows.Forms.Label
    Friend WithEvents TbPrevCall As System.Windows.Forms.TextBox
    Friend WithEvents LabPrevCall As System.Windows.Forms.Label
    Friend WithEvents TbGrid As System.Windows.Forms.TextBox
    Friend WithEvents LabGrid As System.Windows.Forms.Label
    Friend WithEvents LabTypeStation As System.Windows.Forms.Label
    Friend WithEvents ComboTypeStation As System.Windows.Forms.ComboBox
    Friend WithEvents TbZip As System.Windows.Forms.TextBox
    Friend WithEvents LabZip As System.Windows.Forms.Label
    Friend WithEvents ButtonDisp As System.Windows.Forms.Button
    Friend WithEvents LabDone As System.Windows.Forms.Label
    Friend WithEvents PanelNoFoc As System.Windows.Forms.Panel
    Friend WithEvents ButtonExit As System.Windows.Forms.Button
    Friend WithEvents ButtonQm As System.Windows.Forms.Button
    Friend WithEvents LabClass As System.Windows.Forms.Label
    Friend WithEvents ComboClass As System.Windows.Forms.ComboBox
    Friend WithEvents ComboCountry As System.Windows.Forms.ComboBox
    Friend WithEvents LabCountry As System.Windows.Forms.Label
    Friend WithEvents LabCountyH As System.Windows.Forms.Label
    Friend WithEvents LabGridH As System.Windows.Forms.Label
    Friend WithEvents LabHint As System.Windows.Forms.Label
    Friend WithEvents TbDummy As System.Windows.Forms.TextBox
    Friend WithEvents LabRtEdge As System.Windows.Forms.Label
End Class
