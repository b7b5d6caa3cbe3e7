<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormStat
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormStat))
        Me.ButtonExit = New System.Windows.Forms.Button()
        Me.LabAward = New System.Windows.Forms.Label()
        Me.ComboAward = New System.Windows.Forms.ComboBox()
        Me.LabBand = New System.Windows.Forms.Label()
        Me.ComboBand = New System.Windows.Forms.ComboBox()
        Me.LabMode = New System.Windows.Forms.Label()
        Me.ComboMode = New System.Windows.Forms.ComboBox()
        Me.LabFilter = New System.Windows.Forms.Label()
        Me.ComboFilter = New System.Windows.Forms.ComboBox()
        Me.LabTotAvX = New System.Windows.Forms.Label()
        Me.LabTotAv = New System.Windows.Forms.Label()
        Me.ButtonPrint = New System.Windows.Forms.Button()
        Me.LabTotWork = New System.Windows.Forms.Label()
        Me.LabTotWorkX = New System.Windows.Forms.Label()
        Me.LabTotConf = New System.Windows.Forms.Label()
        Me.LabTotConfX = New System.Windows.Forms.Label()
        Me.ButtonDisp = New System.Windows.Forms.Button()
        Me.LabWorked = New System.Windows.Forms.Label()
        Me.LabConf = New System.Windows.Forms.Label()
        Me.LabBot = New System.Windows.Forms.Label()
        Me.ListViewStat = New System.Windows.Forms.ListView()
        Me.ListViewWork = New System.Windows.Forms.ListView()
        Me.ListViewConf = New System.Windows.Forms.ListView()
        Me.PbNoFocus = New System.Windows.Forms.PictureBox()
        Me.LabCmC = New System.Windows.Forms.Label()
        Me.PrintDocumentX = New System.Drawing.Printing.PrintDocument()
        Me.FontDialogX = New System.Windows.Forms.FontDialog()
        Me.TbDummy = New System.Windows.Forms.TextBox()
        Me.LabRtEdge = New System.Windows.Forms.Label()
        Me.ButtonQm = New System.Windows.Forms.Button()
        CType(Me.PbNoFocus, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ButtonExit
        '
        Me.ButtonExit.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.ButtonExit.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.ButtonExit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonExit.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.ButtonExit.Location = New System.Drawing.Point(456, 488)
        Me.ButtonExit.Margin = New System.Windows.Forms.Padding(0)
        Me.ButtonExit.Name = "ButtonExit"
        Me.ButtonExit.Size = New System.Drawing.Size(216, 26)
        Me.ButtonExit.TabIndex = 1
        Me.ButtonExit.Text = "go back to the main screen"
        Me.ButtonExit.UseVisualStyleBackColor = False
        '
        'LabAward
        '
        Me.LabAward.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabAward.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.LabAward.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabAward.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabAward.Location = New System.Drawing.Point(10, 406)
        Me.LabAward.Margin = New System.Windows.Forms.Padding(0)
        Me.LabAward.Name = "LabAward"
        Me.LabAward.Size = New System.Drawing.Size(168, 26)
        Me.LabAward.TabIndex = 251
        Me.LabAward.Text = "award"
        '
        'ComboAward
        '
        Me.ComboAward.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.ComboAward.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboAward.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboAward.FormattingEnabled = True
        Me.ComboAward.Items.AddRange(New Object() {"1010 numbers", "arrl sections", "call prefixes  (wpx)", "continents  (wac)", "counties", "countries  (dxcc)", "cq zones  (waz)", "fist numbers", "grids", "islands  (iota)", "itu zones", "qcwa numbers", "states  (was)"})
        Me.ComboAward.Location = New System.Drawing.Point(10, 438)
        Me.ComboAward.Margin = New System.Windows.Forms.Padding(0)
        Me.ComboAward.MaxDropDownItems = 11
        Me.ComboAward.Name = "ComboAward"
        Me.ComboAward.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ComboAward.Size = New System.Drawing.Size(170, 28)
        Me.ComboAward.TabIndex = 250
        '
        'LabBand
        '
        Me.LabBand.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabBand.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.LabBand.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabBand.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabBand.Location = New System.Drawing.Point(190, 408)
        Me.LabBand.Margin = New System.Windows.Forms.Padding(0)
        Me.LabBand.Name = "LabBand"
        Me.LabBand.Size = New System.Drawing.Size(138, 26)
        Me.LabBand.TabIndex = 253
        Me.LabBand.Text = "band"
        '
        'ComboBand
        '
        Me.ComboBand.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.ComboBand.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBand.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBand.FormattingEnabled = True
        Me.ComboBand.Location = New System.Drawing.Point(190, 440)
        Me.ComboBand.Margin = New System.Windows.Forms.Padding(0)
        Me.ComboBand.MaxDropDownItems = 11
        Me.ComboBand.Name = "ComboBand"
        Me.ComboBand.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ComboBand.Size = New System.Drawing.Size(138, 28)
        Me.ComboBand.TabIndex = 252
        '
        'LabMode
        '
        Me.LabMode.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabMode.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.LabMode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabMode.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabMode.Location = New System.Drawing.Point(342, 410)
        Me.LabMode.Margin = New System.Windows.Forms.Padding(0)
        Me.LabMode.Name = "LabMode"
        Me.LabMode.Size = New System.Drawing.Size(154, 26)
        Me.LabMode.TabIndex = 255
        Me.LabMode.Text = "mode"
        '
        'ComboMode
        '
        Me.ComboMode.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.ComboMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboMode.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboMode.FormattingEnabled = True
        Me.ComboMode.Location = New System.Drawing.Point(342, 442)
        Me.ComboMode.Margin = New System.Windows.Forms.Padding(0)
        Me.ComboMode.MaxDropDownItems = 11
        Me.ComboMode.Name = "ComboMode"
        Me.ComboMode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ComboMode.Size = New System.Drawing.Size(156, 28)
        Me.ComboMode.TabIndex = 254
        '
        'LabFilter
        '
        Me.LabFilter.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabFilter.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.LabFilter.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabFilter.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabFilter.Location = New System.Drawing.Point(518, 410)
        Me.LabFilter.Margin = New System.Windows.Forms.Padding(0)
        Me.LabFilter.Name = "LabFilter"
        Me.LabFilter.Size = New System.Drawing.Size(204, 26)
        Me.LabFilter.TabIndex = 257
        Me.LabFilter.Text = "filter"
        '
        'ComboFilter
        '
        Me.ComboFilter.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.ComboFilter.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboFilter.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboFilter.FormattingEnabled = True
        Me.ComboFilter.Items.AddRange(New Object() {"no filters", "confirmed contacts only", "echolink contacts only", "IRLP contacts only", "mobile stations only", "QRP contacts only", "satellite contacts only", "YL contacts only"})
        Me.ComboFilter.Location = New System.Drawing.Point(518, 442)
        Me.ComboFilter.Margin = New System.Windows.Forms.Padding(0)
        Me.ComboFilter.MaxDropDownItems = 11
        Me.ComboFilter.Name = "ComboFilter"
        Me.ComboFilter.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ComboFilter.Size = New System.Drawing.Size(208, 28)
        Me.ComboFilter.TabIndex = 256
        '
        'LabTotAvX
        '
        Me.LabTotAvX.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabTotAvX.BackColor = System.Drawing.SystemColors.Window
        Me.LabTotAvX.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabTotAvX.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabTotAvX.Location = New System.Drawing.Point(96, 368)
        Me.LabTotAvX.Margin = New System.Windows.Forms.Padding(0)
        Me.LabTotAvX.Name = "LabTotAvX"
        Me.LabTotAvX.Size = New System.Drawing.Size(74, 26)
        Me.LabTotAvX.TabIndex = 258
        '
        'LabTotAv
        '
        Me.LabTotAv.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabTotAv.BackColor = System.Drawing.SystemColors.Window
        Me.LabTotAv.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabTotAv.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabTotAv.Location = New System.Drawing.Point(10, 368)
        Me.LabTotAv.Margin = New System.Windows.Forms.Padding(0)
        Me.LabTotAv.Name = "LabTotAv"
        Me.LabTotAv.Size = New System.Drawing.Size(82, 26)
        Me.LabTotAv.TabIndex = 259
        Me.LabTotAv.Text = " available"
        '
        'ButtonPrint
        '
        Me.ButtonPrint.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.ButtonPrint.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.ButtonPrint.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.ButtonPrint.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonPrint.Location = New System.Drawing.Point(192, 492)
        Me.ButtonPrint.Margin = New System.Windows.Forms.Padding(0)
        Me.ButtonPrint.Name = "ButtonPrint"
        Me.ButtonPrint.Size = New System.Drawing.Size(80, 26)
        Me.ButtonPrint.TabIndex = 402
        Me.ButtonPrint.TabStop = False
        Me.ButtonPrint.Text = " print"
        Me.ButtonPrint.UseVisualStyleBackColor = False
        '
        'LabTotWork
        '
        Me.LabTotWork.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabTotWork.BackColor = System.Drawing.SystemColors.Window
        Me.LabTotWork.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabTotWork.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabTotWork.Location = New System.Drawing.Point(190, 370)
        Me.LabTotWork.Margin = New System.Windows.Forms.Padding(0)
        Me.LabTotWork.Name = "LabTotWork"
        Me.LabTotWork.Size = New System.Drawing.Size(68, 26)
        Me.LabTotWork.TabIndex = 404
        Me.LabTotWork.Text = " worked"
        '
        'LabTotWorkX
        '
        Me.LabTotWorkX.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabTotWorkX.BackColor = System.Drawing.SystemColors.Window
        Me.LabTotWorkX.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabTotWorkX.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabTotWorkX.Location = New System.Drawing.Point(268, 370)
        Me.LabTotWorkX.Margin = New System.Windows.Forms.Padding(0)
        Me.LabTotWorkX.Name = "LabTotWorkX"
        Me.LabTotWorkX.Size = New System.Drawing.Size(56, 26)
        Me.LabTotWorkX.TabIndex = 403
        '
        'LabTotConf
        '
        Me.LabTotConf.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabTotConf.BackColor = System.Drawing.SystemColors.Window
        Me.LabTotConf.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabTotConf.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabTotConf.Location = New System.Drawing.Point(346, 370)
        Me.LabTotConf.Margin = New System.Windows.Forms.Padding(0)
        Me.LabTotConf.Name = "LabTotConf"
        Me.LabTotConf.Size = New System.Drawing.Size(88, 26)
        Me.LabTotConf.TabIndex = 406
        Me.LabTotConf.Text = "confirmed"
        '
        'LabTotConfX
        '
        Me.LabTotConfX.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabTotConfX.BackColor = System.Drawing.SystemColors.Window
        Me.LabTotConfX.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabTotConfX.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabTotConfX.Location = New System.Drawing.Point(446, 370)
        Me.LabTotConfX.Margin = New System.Windows.Forms.Padding(0)
        Me.LabTotConfX.Name = "LabTotConfX"
        Me.LabTotConfX.Size = New System.Drawing.Size(60, 26)
        Me.LabTotConfX.TabIndex = 405
        '
        'ButtonDisp
        '
        Me.ButtonDisp.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.ButtonDisp.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.ButtonDisp.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.ButtonDisp.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonDisp.Location = New System.Drawing.Point(10, 492)
        Me.ButtonDisp.Margin = New System.Windows.Forms.Padding(0)
        Me.ButtonDisp.Name = "ButtonDisp"
        Me.ButtonDisp.Size = New System.Drawing.Size(156, 26)
        Me.ButtonDisp.TabIndex = 407
        Me.ButtonDisp.TabStop = False
        Me.ButtonDisp.Text = " display statistics"
        Me.ButtonDisp.UseVisualStyleBackColor = False
        '
        'LabWorked
        '
        Me.LabWorked.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabWorked.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.LabWorked.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabWorked.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabWorked.Location = New System.Drawing.Point(478, 16)
        Me.LabWorked.Margin = New System.Windows.Forms.Padding(0)
        Me.LabWorked.Name = "LabWorked"
        Me.LabWorked.Size = New System.Drawing.Size(290, 26)
        Me.LabWorked.TabIndex = 408
        Me.LabWorked.Text = " stations worked"
        '
        'LabConf
        '
        Me.LabConf.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabConf.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.LabConf.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabConf.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabConf.Location = New System.Drawing.Point(478, 188)
        Me.LabConf.Margin = New System.Windows.Forms.Padding(0)
        Me.LabConf.Name = "LabConf"
        Me.LabConf.Size = New System.Drawing.Size(290, 26)
        Me.LabConf.TabIndex = 409
        Me.LabConf.Text = " stations confirmed"
        '
        'LabBot
        '
        Me.LabBot.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabBot.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(229, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.LabBot.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabBot.Location = New System.Drawing.Point(10, 520)
        Me.LabBot.Margin = New System.Windows.Forms.Padding(0)
        Me.LabBot.Name = "LabBot"
        Me.LabBot.Size = New System.Drawing.Size(64, 10)
        Me.LabBot.TabIndex = 411
        '
        'ListViewStat
        '
        Me.ListViewStat.Activation = System.Windows.Forms.ItemActivation.OneClick
        Me.ListViewStat.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.ListViewStat.BackColor = System.Drawing.SystemColors.Window
        Me.ListViewStat.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ListViewStat.FullRowSelect = True
        Me.ListViewStat.GridLines = True
        Me.ListViewStat.HideSelection = False
        Me.ListViewStat.LabelWrap = False
        Me.ListViewStat.Location = New System.Drawing.Point(8, 12)
        Me.ListViewStat.Margin = New System.Windows.Forms.Padding(0)
        Me.ListViewStat.MultiSelect = False
        Me.ListViewStat.Name = "ListViewStat"
        Me.ListViewStat.Size = New System.Drawing.Size(454, 330)
        Me.ListViewStat.TabIndex = 412
        Me.ListViewStat.TabStop = False
        Me.ListViewStat.UseCompatibleStateImageBehavior = False
        Me.ListViewStat.View = System.Windows.Forms.View.Details
        '
        'ListViewWork
        '
        Me.ListViewWork.Activation = System.Windows.Forms.ItemActivation.OneClick
        Me.ListViewWork.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.ListViewWork.BackColor = System.Drawing.SystemColors.Window
        Me.ListViewWork.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ListViewWork.FullRowSelect = True
        Me.ListViewWork.GridLines = True
        Me.ListViewWork.HideSelection = False
        Me.ListViewWork.LabelWrap = False
        Me.ListViewWork.Location = New System.Drawing.Point(478, 50)
        Me.ListViewWork.Margin = New System.Windows.Forms.Padding(0)
        Me.ListViewWork.MultiSelect = False
        Me.ListViewWork.Name = "ListViewWork"
        Me.ListViewWork.Size = New System.Drawing.Size(290, 126)
        Me.ListViewWork.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.ListViewWork.TabIndex = 413
        Me.ListViewWork.TabStop = False
        Me.ListViewWork.UseCompatibleStateImageBehavior = False
        Me.ListViewWork.View = System.Windows.Forms.View.Details
        '
        'ListViewConf
        '
        Me.ListViewConf.Activation = System.Windows.Forms.ItemActivation.OneClick
        Me.ListViewConf.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.ListViewConf.BackColor = System.Drawing.SystemColors.Window
        Me.ListViewConf.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ListViewConf.FullRowSelect = True
        Me.ListViewConf.GridLines = True
        Me.ListViewConf.HideSelection = False
        Me.ListViewConf.LabelWrap = False
        Me.ListViewConf.Location = New System.Drawing.Point(478, 222)
        Me.ListViewConf.Margin = New System.Windows.Forms.Padding(0)
        Me.ListViewConf.MultiSelect = False
        Me.ListViewConf.Name = "ListViewConf"
        Me.ListViewConf.Size = New System.Drawing.Size(290, 126)
        Me.ListViewConf.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.ListViewConf.TabIndex = 414
        Me.ListViewConf.TabStop = False
        Me.ListViewConf.UseCompatibleStateImageBehavior = False
        Me.ListViewConf.View = System.Windows.Forms.View.Details
        '
        'PbNoFocus
        '
        Me.PbNoFocus.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(229, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.PbNoFocus.Location = New System.Drawing.Point(316, 496)
        Me.PbNoFocus.Margin = New System.Windows.Forms.Padding(0)
        Me.PbNoFocus.Name = "PbNoFocus"
        Me.PbNoFocus.Size = New System.Drawing.Size(10, 18)
        Me.PbNoFocus.TabIndex = 415
        Me.PbNoFocus.TabStop = False
        '
        'LabCmC
        '
        Me.LabCmC.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabCmC.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(229, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.LabCmC.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabCmC.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabCmC.Location = New System.Drawing.Point(596, 372)
        Me.LabCmC.Margin = New System.Windows.Forms.Padding(0)
        Me.LabCmC.Name = "LabCmC"
        Me.LabCmC.Size = New System.Drawing.Size(172, 26)
        Me.LabCmC.TabIndex = 416
        Me.LabCmC.Text = "(c)  means confirmed"
        '
        'PrintDocumentX
        '
        '
        'TbDummy
        '
        Me.TbDummy.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.TbDummy.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(229, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TbDummy.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TbDummy.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TbDummy.Location = New System.Drawing.Point(284, 492)
        Me.TbDummy.Margin = New System.Windows.Forms.Padding(0)
        Me.TbDummy.MaxLength = 3
        Me.TbDummy.Name = "TbDummy"
        Me.TbDummy.Size = New System.Drawing.Size(18, 26)
        Me.TbDummy.TabIndex = 690
        Me.TbDummy.Text = "X"
        Me.TbDummy.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TbDummy.WordWrap = False
        '
        'LabRtEdge
        '
        Me.LabRtEdge.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabRtEdge.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(229, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.LabRtEdge.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabRtEdge.Location = New System.Drawing.Point(768, 12)
        Me.LabRtEdge.Margin = New System.Windows.Forms.Padding(0)
        Me.LabRtEdge.Name = "LabRtEdge"
        Me.LabRtEdge.Size = New System.Drawing.Size(11, 32)
        Me.LabRtEdge.TabIndex = 691
        '
        'ButtonQm
        '
        Me.ButtonQm.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.ButtonQm.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.ButtonQm.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonQm.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.ButtonQm.Location = New System.Drawing.Point(336, 492)
        Me.ButtonQm.Margin = New System.Windows.Forms.Padding(0)
        Me.ButtonQm.Name = "ButtonQm"
        Me.ButtonQm.Size = New System.Drawing.Size(38, 26)
        Me.ButtonQm.TabIndex = 692
        Me.ButtonQm.TabStop = False
        Me.ButtonQm.Text = "?"
        Me.ButtonQm.UseVisualStyleBackColor = False
        '
        'FormStat
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(229, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.CancelButton = Me.ButtonExit
        Me.ClientSize = New System.Drawing.Size(778, 533)
        Me.ControlBox = False
        Me.Controls.Add(Me.ButtonQm)
        Me.Controls.Add(Me.LabRtEdge)
        Me.Controls.Add(Me.TbDummy)
        Me.Controls.Add(Me.LabCmC)
        Me.Controls.Add(Me.PbNoFocus)
        Me.Controls.Add(Me.ListViewConf)
        Me.Controls.Add(Me.ListViewWork)
        Me.Controls.Add(Me.ListViewStat)
        Me.Controls.Add(Me.LabBot)
        Me.Controls.Add(Me.LabConf)
        Me.Controls.Add(Me.LabWorked)
        Me.Controls.Add(Me.ButtonDisp)
        Me.Controls.Add(Me.LabTotConf)
        Me.Controls.Add(Me.LabTotConfX)
        Me.Controls.Add(Me.LabTotWork)
        Me.Controls.Add(Me.LabTotWorkX)
        Me.Controls.Add(Me.ButtonPrint)
        Me.Controls.Add(Me.LabTotAv)
        Me.Controls.Add(Me.LabTotAvX)
        Me.Controls.Add(Me.LabFilter)
        Me.Controls.Add(Me.ComboFilter)
        Me.Controls.Add(Me.LabMode)
        Me.Controls.Add(Me.ComboMode)
        Me.Controls.Add(Me.LabBand)
        Me.Controls.Add(Me.ComboBand)
        Me.Controls.Add(Me.LabAward)
        Me.Controls.Add(Me.ComboAward)
        Me.Controls.Add(Me.ButtonExit)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.MaximizeBox = False
        Me.Name = "FormStat"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "FormStat"
        CType(Me.PbNoFocus, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ButtonExit As System.Windows.Forms.Button
    Friend WithEvents LabAward As System.Windows.Forms.Label
    Friend WithEvents ComboAward As System.Windows.Forms.ComboBox
    Friend WithEvents LabBand As System.Windows.Forms.Label
    Friend WithEvents ComboBand As System.Windows.Forms.ComboBox
    Friend WithEvents LabMode As System.Windows.Forms.Label
    Friend WithEvents ComboMode As System.Windows.Forms.ComboBox
    Friend WithEvents LabFilter As System.Windows.Forms.Label
    Friend WithEvents ComboFilter As System.Windows.Forms.ComboBox
    Friend WithEvents LabTotAvX As System.Windows.Forms.Label
    Friend WithEvents LabTotAv As System.Windows.Forms.Label
    Friend WithEvents ButtonPrint As System.Windows.Forms.Button
    Friend WithEvents LabTotWork As System.Windows.Forms.Label
    Friend WithEvents LabTotWorkX As System.Windows.Forms.Label
    Friend WithEvents LabTotConf As System.Windows.Forms.Label
    Friend WithEvents LabTotConfX As System.Windows.Forms.Label
    Friend WithEvents ButtonDisp As System.Windows.Forms.Button
    Friend WithEvents LabWorked As System.Windows.Forms.Label
    Friend WithEvents LabConf As System.Windows.Forms.Label
    Friend WithEvents LabBot As System.Windows.Forms.Label
    Friend WithEvents ListViewStat As System.Windows.Forms.ListView
    Friend WithEvents ListViewWork As System.Windows.Forms.ListView
    Friend WithEvents ListViewConf As System.Windows.Forms.ListView
    Friend WithEvents PbNoFocus As System.Windows.Forms.PictureBox
    Friend WithEvents LabCmC As System.Windows.Forms.Label
    Friend WithEvents PrintDocumentX As System.Drawing.Printing.PrintDocument
    Friend WithEvents FontDialogX As System.Windows.Forms.FontDialog
    Friend WithEvents TbDummy As System.Windows.Forms.TextBox
    Friend WithEvents LabRtEdge As System.Windows.Forms.Label
    Friend WithEvents ButtonQm As System.Windows.Forms.Button
End Class
