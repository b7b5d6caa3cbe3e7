<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormQcrd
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormQcrd))
        Me.ButtonExit = New System.Windows.Forms.Button()
        Me.LabBot = New System.Windows.Forms.Label()
        Me.PanelNoFoc = New System.Windows.Forms.Panel()
        Me.FontDialogX = New System.Windows.Forms.FontDialog()
        Me.PrintDocumentX = New System.Drawing.Printing.PrintDocument()
        Me.ButtonQm = New System.Windows.Forms.Button()
        Me.ButtonSetMargin = New System.Windows.Forms.Button()
        Me.ButtonPrtQslCds = New System.Windows.Forms.Button()
        Me.LabDone = New System.Windows.Forms.Label()
        Me.PicBoxX = New System.Windows.Forms.PictureBox()
        Me.LabHisCall = New System.Windows.Forms.Label()
        Me.LabMo = New System.Windows.Forms.Label()
        Me.LabYyyy = New System.Windows.Forms.Label()
        Me.LabDa = New System.Windows.Forms.Label()
        Me.LabMode = New System.Windows.Forms.Label()
        Me.LabBa = New System.Windows.Forms.Label()
        Me.LabTime = New System.Windows.Forms.Label()
        Me.LabRst = New System.Windows.Forms.Label()
        Me.LabRstX = New System.Windows.Forms.Label()
        Me.LabTimeX = New System.Windows.Forms.Label()
        Me.LabBaX = New System.Windows.Forms.Label()
        Me.LabModeX = New System.Windows.Forms.Label()
        Me.LabDaX = New System.Windows.Forms.Label()
        Me.LabYyyyX = New System.Windows.Forms.Label()
        Me.LabMoX = New System.Windows.Forms.Label()
        Me.LabHisCallX = New System.Windows.Forms.Label()
        Me.LabPseQsl = New System.Windows.Forms.Label()
        Me.TbName = New System.Windows.Forms.TextBox()
        Me.TbCsz = New System.Windows.Forms.TextBox()
        Me.TbAddr = New System.Windows.Forms.TextBox()
        Me.TbL1 = New System.Windows.Forms.TextBox()
        Me.TbL5 = New System.Windows.Forms.TextBox()
        Me.TbL4 = New System.Windows.Forms.TextBox()
        Me.TbL3 = New System.Windows.Forms.TextBox()
        Me.TbL2 = New System.Windows.Forms.TextBox()
        Me.TbMyCall = New System.Windows.Forms.TextBox()
        Me.LabQslTnx = New System.Windows.Forms.Label()
        Me.LabQslDash = New System.Windows.Forms.Label()
        Me.PanelSm = New System.Windows.Forms.Panel()
        Me.ButtonSmExitX = New System.Windows.Forms.Button()
        Me.LabPanBot = New System.Windows.Forms.Label()
        Me.LabPanRtEdge = New System.Windows.Forms.Label()
        Me.RadButSmSetMar = New System.Windows.Forms.RadioButton()
        Me.RadButSmPrtTest = New System.Windows.Forms.RadioButton()
        Me.TbSmStart = New System.Windows.Forms.TextBox()
        Me.LabSmStart = New System.Windows.Forms.Label()
        Me.TbSmOver = New System.Windows.Forms.TextBox()
        Me.TbSmDown = New System.Windows.Forms.TextBox()
        Me.LabSmOver = New System.Windows.Forms.Label()
        Me.LabSmDown = New System.Windows.Forms.Label()
        Me.PanelSmDo = New System.Windows.Forms.Panel()
        Me.LabSmC4 = New System.Windows.Forms.Label()
        Me.LabSmC3 = New System.Windows.Forms.Label()
        Me.LabSmC2 = New System.Windows.Forms.Label()
        Me.LabSmC1 = New System.Windows.Forms.Label()
        Me.LabSmO = New System.Windows.Forms.Label()
        Me.LabSmD = New System.Windows.Forms.Label()
        Me.LabRtEdge = New System.Windows.Forms.Label()
        Me.TbDummy = New System.Windows.Forms.TextBox()
        CType(Me.PicBoxX, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelSm.SuspendLayout()
        Me.PanelSmDo.SuspendLayout()
        Me.SuspendLayout()
        '
        'ButtonExit
        '
        Me.ButtonExit.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.ButtonExit.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.ButtonExit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonExit.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.ButtonExit.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonExit.Location = New System.Drawing.Point(556, 498)
        Me.ButtonExit.Margin = New System.Windows.Forms.Padding(0)
        Me.ButtonExit.Name = "ButtonExit"
        Me.ButtonExit.Size = New System.Drawing.Size(208, 26)
        Me.ButtonExit.TabIndex = 498
        Me.ButtonExit.TabStop = False
        Me.ButtonExit.Text = "go back to previous screen"
        Me.ButtonExit.UseVisualStyleBackColor = False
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
        Me.LabBot.TabIndex = 597
        '
        'PanelNoFoc
        '
        Me.PanelNoFoc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelNoFoc.Location = New System.Drawing.Point(240, 508)
        Me.PanelNoFoc.Name = "PanelNoFoc"
        Me.PanelNoFoc.Size = New System.Drawing.Size(12, 8)
        Me.PanelNoFoc.TabIndex = 607
        Me.PanelNoFoc.TabStop = True
        '
        'FontDialogX
        '
        '
        'PrintDocumentX
        '
        '
        'ButtonQm
        '
        Me.ButtonQm.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.ButtonQm.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.ButtonQm.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.ButtonQm.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonQm.Location = New System.Drawing.Point(386, 496)
        Me.ButtonQm.Margin = New System.Windows.Forms.Padding(0)
        Me.ButtonQm.Name = "ButtonQm"
        Me.ButtonQm.Size = New System.Drawing.Size(29, 26)
        Me.ButtonQm.TabIndex = 609
        Me.ButtonQm.TabStop = False
        Me.ButtonQm.Text = "?"
        Me.ButtonQm.UseVisualStyleBackColor = False
        '
        'ButtonSetMargin
        '
        Me.ButtonSetMargin.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.ButtonSetMargin.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.ButtonSetMargin.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.ButtonSetMargin.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonSetMargin.Location = New System.Drawing.Point(12, 468)
        Me.ButtonSetMargin.Margin = New System.Windows.Forms.Padding(0)
        Me.ButtonSetMargin.Name = "ButtonSetMargin"
        Me.ButtonSetMargin.Size = New System.Drawing.Size(298, 26)
        Me.ButtonSetMargin.TabIndex = 610
        Me.ButtonSetMargin.TabStop = False
        Me.ButtonSetMargin.Text = "set printer margins - print a test sheet"
        Me.ButtonSetMargin.UseVisualStyleBackColor = False
        '
        'ButtonPrtQslCds
        '
        Me.ButtonPrtQslCds.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.ButtonPrtQslCds.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.ButtonPrtQslCds.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.ButtonPrtQslCds.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonPrtQslCds.Location = New System.Drawing.Point(344, 466)
        Me.ButtonPrtQslCds.Margin = New System.Windows.Forms.Padding(0)
        Me.ButtonPrtQslCds.Name = "ButtonPrtQslCds"
        Me.ButtonPrtQslCds.Size = New System.Drawing.Size(118, 26)
        Me.ButtonPrtQslCds.TabIndex = 611
        Me.ButtonPrtQslCds.TabStop = False
        Me.ButtonPrtQslCds.Text = "print qsl cards"
        Me.ButtonPrtQslCds.UseVisualStyleBackColor = False
        '
        'LabDone
        '
        Me.LabDone.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabDone.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.LabDone.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabDone.Location = New System.Drawing.Point(118, 500)
        Me.LabDone.Margin = New System.Windows.Forms.Padding(0)
        Me.LabDone.Name = "LabDone"
        Me.LabDone.Size = New System.Drawing.Size(78, 26)
        Me.LabDone.TabIndex = 612
        Me.LabDone.Text = "finished"
        Me.LabDone.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PicBoxX
        '
        Me.PicBoxX.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.PicBoxX.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PicBoxX.Location = New System.Drawing.Point(32, 16)
        Me.PicBoxX.Margin = New System.Windows.Forms.Padding(0)
        Me.PicBoxX.Name = "PicBoxX"
        Me.PicBoxX.Size = New System.Drawing.Size(74, 74)
        Me.PicBoxX.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicBoxX.TabIndex = 613
        Me.PicBoxX.TabStop = False
        '
        'LabHisCall
        '
        Me.LabHisCall.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabHisCall.BackColor = System.Drawing.Color.White
        Me.LabHisCall.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabHisCall.Location = New System.Drawing.Point(182, 310)
        Me.LabHisCall.Margin = New System.Windows.Forms.Padding(0)
        Me.LabHisCall.Name = "LabHisCall"
        Me.LabHisCall.Size = New System.Drawing.Size(140, 26)
        Me.LabHisCall.TabIndex = 624
        Me.LabHisCall.Text = "station"
        Me.LabHisCall.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabMo
        '
        Me.LabMo.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabMo.BackColor = System.Drawing.Color.White
        Me.LabMo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabMo.Location = New System.Drawing.Point(336, 310)
        Me.LabMo.Margin = New System.Windows.Forms.Padding(0)
        Me.LabMo.Name = "LabMo"
        Me.LabMo.Size = New System.Drawing.Size(36, 26)
        Me.LabMo.TabIndex = 625
        Me.LabMo.Text = "mo"
        Me.LabMo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabYyyy
        '
        Me.LabYyyy.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabYyyy.BackColor = System.Drawing.Color.White
        Me.LabYyyy.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabYyyy.Location = New System.Drawing.Point(414, 310)
        Me.LabYyyy.Margin = New System.Windows.Forms.Padding(0)
        Me.LabYyyy.Name = "LabYyyy"
        Me.LabYyyy.Size = New System.Drawing.Size(48, 26)
        Me.LabYyyy.TabIndex = 626
        Me.LabYyyy.Text = "year"
        Me.LabYyyy.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabDa
        '
        Me.LabDa.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabDa.BackColor = System.Drawing.Color.White
        Me.LabDa.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabDa.Location = New System.Drawing.Point(374, 310)
        Me.LabDa.Margin = New System.Windows.Forms.Padding(0)
        Me.LabDa.Name = "LabDa"
        Me.LabDa.Size = New System.Drawing.Size(36, 26)
        Me.LabDa.TabIndex = 627
        Me.LabDa.Text = "day"
        Me.LabDa.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabMode
        '
        Me.LabMode.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabMode.BackColor = System.Drawing.Color.White
        Me.LabMode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabMode.Location = New System.Drawing.Point(596, 310)
        Me.LabMode.Margin = New System.Windows.Forms.Padding(0)
        Me.LabMode.Name = "LabMode"
        Me.LabMode.Size = New System.Drawing.Size(78, 26)
        Me.LabMode.TabIndex = 628
        Me.LabMode.Text = "mode"
        Me.LabMode.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabBa
        '
        Me.LabBa.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabBa.BackColor = System.Drawing.Color.White
        Me.LabBa.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabBa.Location = New System.Drawing.Point(534, 310)
        Me.LabBa.Margin = New System.Windows.Forms.Padding(0)
        Me.LabBa.Name = "LabBa"
        Me.LabBa.Size = New System.Drawing.Size(54, 26)
        Me.LabBa.TabIndex = 629
        Me.LabBa.Text = "band"
        Me.LabBa.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabTime
        '
        Me.LabTime.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabTime.BackColor = System.Drawing.Color.White
        Me.LabTime.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabTime.Location = New System.Drawing.Point(472, 310)
        Me.LabTime.Margin = New System.Windows.Forms.Padding(0)
        Me.LabTime.Name = "LabTime"
        Me.LabTime.Size = New System.Drawing.Size(56, 26)
        Me.LabTime.TabIndex = 630
        Me.LabTime.Text = "utc"
        Me.LabTime.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabRst
        '
        Me.LabRst.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabRst.BackColor = System.Drawing.Color.White
        Me.LabRst.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabRst.Location = New System.Drawing.Point(684, 310)
        Me.LabRst.Margin = New System.Windows.Forms.Padding(0)
        Me.LabRst.Name = "LabRst"
        Me.LabRst.Size = New System.Drawing.Size(44, 26)
        Me.LabRst.TabIndex = 631
        Me.LabRst.Text = "rst"
        Me.LabRst.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabRstX
        '
        Me.LabRstX.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabRstX.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.LabRstX.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabRstX.Location = New System.Drawing.Point(684, 338)
        Me.LabRstX.Margin = New System.Windows.Forms.Padding(0)
        Me.LabRstX.Name = "LabRstX"
        Me.LabRstX.Size = New System.Drawing.Size(44, 26)
        Me.LabRstX.TabIndex = 639
        Me.LabRstX.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabTimeX
        '
        Me.LabTimeX.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabTimeX.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.LabTimeX.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabTimeX.Location = New System.Drawing.Point(472, 338)
        Me.LabTimeX.Margin = New System.Windows.Forms.Padding(0)
        Me.LabTimeX.Name = "LabTimeX"
        Me.LabTimeX.Size = New System.Drawing.Size(56, 26)
        Me.LabTimeX.TabIndex = 638
        Me.LabTimeX.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabBaX
        '
        Me.LabBaX.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabBaX.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.LabBaX.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabBaX.Location = New System.Drawing.Point(534, 338)
        Me.LabBaX.Margin = New System.Windows.Forms.Padding(0)
        Me.LabBaX.Name = "LabBaX"
        Me.LabBaX.Size = New System.Drawing.Size(54, 26)
        Me.LabBaX.TabIndex = 637
        Me.LabBaX.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabModeX
        '
        Me.LabModeX.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabModeX.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.LabModeX.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabModeX.Location = New System.Drawing.Point(596, 338)
        Me.LabModeX.Margin = New System.Windows.Forms.Padding(0)
        Me.LabModeX.Name = "LabModeX"
        Me.LabModeX.Size = New System.Drawing.Size(78, 26)
        Me.LabModeX.TabIndex = 636
        Me.LabModeX.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabDaX
        '
        Me.LabDaX.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabDaX.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.LabDaX.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabDaX.Location = New System.Drawing.Point(374, 338)
        Me.LabDaX.Margin = New System.Windows.Forms.Padding(0)
        Me.LabDaX.Name = "LabDaX"
        Me.LabDaX.Size = New System.Drawing.Size(36, 26)
        Me.LabDaX.TabIndex = 635
        Me.LabDaX.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabYyyyX
        '
        Me.LabYyyyX.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabYyyyX.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.LabYyyyX.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabYyyyX.Location = New System.Drawing.Point(414, 338)
        Me.LabYyyyX.Margin = New System.Windows.Forms.Padding(0)
        Me.LabYyyyX.Name = "LabYyyyX"
        Me.LabYyyyX.Size = New System.Drawing.Size(48, 26)
        Me.LabYyyyX.TabIndex = 634
        Me.LabYyyyX.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabMoX
        '
        Me.LabMoX.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabMoX.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.LabMoX.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabMoX.Location = New System.Drawing.Point(336, 338)
        Me.LabMoX.Margin = New System.Windows.Forms.Padding(0)
        Me.LabMoX.Name = "LabMoX"
        Me.LabMoX.Size = New System.Drawing.Size(36, 26)
        Me.LabMoX.TabIndex = 633
        Me.LabMoX.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabHisCallX
        '
        Me.LabHisCallX.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabHisCallX.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.LabHisCallX.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabHisCallX.Location = New System.Drawing.Point(182, 338)
        Me.LabHisCallX.Margin = New System.Windows.Forms.Padding(0)
        Me.LabHisCallX.Name = "LabHisCallX"
        Me.LabHisCallX.Size = New System.Drawing.Size(140, 26)
        Me.LabHisCallX.TabIndex = 632
        Me.LabHisCallX.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabPseQsl
        '
        Me.LabPseQsl.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabPseQsl.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(229, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.LabPseQsl.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabPseQsl.Location = New System.Drawing.Point(182, 382)
        Me.LabPseQsl.Margin = New System.Windows.Forms.Padding(0)
        Me.LabPseQsl.Name = "LabPseQsl"
        Me.LabPseQsl.Size = New System.Drawing.Size(84, 26)
        Me.LabPseQsl.TabIndex = 641
        Me.LabPseQsl.Text = "PSE QSL"
        Me.LabPseQsl.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TbName
        '
        Me.TbName.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.TbName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TbName.Location = New System.Drawing.Point(182, 8)
        Me.TbName.Margin = New System.Windows.Forms.Padding(0)
        Me.TbName.MaxLength = 32
        Me.TbName.Name = "TbName"
        Me.TbName.Size = New System.Drawing.Size(560, 26)
        Me.TbName.TabIndex = 0
        Me.TbName.WordWrap = False
        '
        'TbCsz
        '
        Me.TbCsz.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.TbCsz.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TbCsz.Location = New System.Drawing.Point(182, 66)
        Me.TbCsz.Margin = New System.Windows.Forms.Padding(0)
        Me.TbCsz.MaxLength = 32
        Me.TbCsz.Name = "TbCsz"
        Me.TbCsz.Size = New System.Drawing.Size(560, 26)
        Me.TbCsz.TabIndex = 2
        Me.TbCsz.WordWrap = False
        '
        'TbAddr
        '
        Me.TbAddr.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.TbAddr.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TbAddr.Location = New System.Drawing.Point(182, 36)
        Me.TbAddr.Margin = New System.Windows.Forms.Padding(0)
        Me.TbAddr.MaxLength = 32
        Me.TbAddr.Name = "TbAddr"
        Me.TbAddr.Size = New System.Drawing.Size(560, 26)
        Me.TbAddr.TabIndex = 1
        Me.TbAddr.WordWrap = False
        '
        'TbL1
        '
        Me.TbL1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.TbL1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TbL1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TbL1.Location = New System.Drawing.Point(222, 114)
        Me.TbL1.Margin = New System.Windows.Forms.Padding(0)
        Me.TbL1.MaxLength = 32
        Me.TbL1.Name = "TbL1"
        Me.TbL1.Size = New System.Drawing.Size(462, 26)
        Me.TbL1.TabIndex = 3
        Me.TbL1.WordWrap = False
        '
        'TbL5
        '
        Me.TbL5.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.TbL5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TbL5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TbL5.Location = New System.Drawing.Point(222, 244)
        Me.TbL5.Margin = New System.Windows.Forms.Padding(0)
        Me.TbL5.MaxLength = 32
        Me.TbL5.Name = "TbL5"
        Me.TbL5.Size = New System.Drawing.Size(462, 26)
        Me.TbL5.TabIndex = 7
        Me.TbL5.WordWrap = False
        '
        'TbL4
        '
        Me.TbL4.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.TbL4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TbL4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TbL4.Location = New System.Drawing.Point(222, 212)
        Me.TbL4.Margin = New System.Windows.Forms.Padding(0)
        Me.TbL4.MaxLength = 32
        Me.TbL4.Name = "TbL4"
        Me.TbL4.Size = New System.Drawing.Size(462, 26)
        Me.TbL4.TabIndex = 6
        Me.TbL4.WordWrap = False
        '
        'TbL3
        '
        Me.TbL3.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.TbL3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TbL3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TbL3.Location = New System.Drawing.Point(222, 180)
        Me.TbL3.Margin = New System.Windows.Forms.Padding(0)
        Me.TbL3.MaxLength = 32
        Me.TbL3.Name = "TbL3"
        Me.TbL3.Size = New System.Drawing.Size(462, 26)
        Me.TbL3.TabIndex = 5
        Me.TbL3.WordWrap = False
        '
        'TbL2
        '
        Me.TbL2.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.TbL2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TbL2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TbL2.Location = New System.Drawing.Point(222, 146)
        Me.TbL2.Margin = New System.Windows.Forms.Padding(0)
        Me.TbL2.MaxLength = 32
        Me.TbL2.Name = "TbL2"
        Me.TbL2.Size = New System.Drawing.Size(462, 26)
        Me.TbL2.TabIndex = 4
        Me.TbL2.WordWrap = False
        '
        'TbMyCall
        '
        Me.TbMyCall.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.TbMyCall.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TbMyCall.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TbMyCall.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TbMyCall.Location = New System.Drawing.Point(10, 104)
        Me.TbMyCall.Margin = New System.Windows.Forms.Padding(0)
        Me.TbMyCall.MaxLength = 10
        Me.TbMyCall.Name = "TbMyCall"
        Me.TbMyCall.Size = New System.Drawing.Size(122, 26)
        Me.TbMyCall.TabIndex = 643
        Me.TbMyCall.TabStop = False
        Me.TbMyCall.Text = "MYCALL"
        Me.TbMyCall.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TbMyCall.WordWrap = False
        '
        'LabQslTnx
        '
        Me.LabQslTnx.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabQslTnx.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(229, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.LabQslTnx.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabQslTnx.Location = New System.Drawing.Point(646, 382)
        Me.LabQslTnx.Margin = New System.Windows.Forms.Padding(0)
        Me.LabQslTnx.Name = "LabQslTnx"
        Me.LabQslTnx.Size = New System.Drawing.Size(80, 26)
        Me.LabQslTnx.TabIndex = 644
        Me.LabQslTnx.Text = "TNX QSL"
        Me.LabQslTnx.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabQslDash
        '
        Me.LabQslDash.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabQslDash.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(229, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.LabQslDash.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabQslDash.Location = New System.Drawing.Point(274, 382)
        Me.LabQslDash.Margin = New System.Windows.Forms.Padding(0)
        Me.LabQslDash.Name = "LabQslDash"
        Me.LabQslDash.Size = New System.Drawing.Size(362, 26)
        Me.LabQslDash.TabIndex = 645
        Me.LabQslDash.Text = "________________________________________"
        Me.LabQslDash.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PanelSm
        '
        Me.PanelSm.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.PanelSm.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelSm.Controls.Add(Me.ButtonSmExitX)
        Me.PanelSm.Controls.Add(Me.LabPanBot)
        Me.PanelSm.Controls.Add(Me.LabPanRtEdge)
        Me.PanelSm.Controls.Add(Me.RadButSmSetMar)
        Me.PanelSm.Controls.Add(Me.RadButSmPrtTest)
        Me.PanelSm.Controls.Add(Me.TbSmStart)
        Me.PanelSm.Controls.Add(Me.LabSmStart)
        Me.PanelSm.Controls.Add(Me.TbSmOver)
        Me.PanelSm.Controls.Add(Me.TbSmDown)
        Me.PanelSm.Controls.Add(Me.LabSmOver)
        Me.PanelSm.Controls.Add(Me.LabSmDown)
        Me.PanelSm.Controls.Add(Me.PanelSmDo)
        Me.PanelSm.Location = New System.Drawing.Point(15, 8)
        Me.PanelSm.Name = "PanelSm"
        Me.PanelSm.Size = New System.Drawing.Size(237, 248)
        Me.PanelSm.TabIndex = 646
        '
        'ButtonSmExitX
        '
        Me.ButtonSmExitX.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.ButtonSmExitX.Location = New System.Drawing.Point(16, 449)
        Me.ButtonSmExitX.Name = "ButtonSmExitX"
        Me.ButtonSmExitX.Size = New System.Drawing.Size(154, 34)
        Me.ButtonSmExitX.TabIndex = 652
        Me.ButtonSmExitX.TabStop = False
        Me.ButtonSmExitX.Text = "continue / go back"
        Me.ButtonSmExitX.UseVisualStyleBackColor = False
        '
        'LabPanBot
        '
        Me.LabPanBot.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabPanBot.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.LabPanBot.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabPanBot.Location = New System.Drawing.Point(-235, 334)
        Me.LabPanBot.Margin = New System.Windows.Forms.Padding(0)
        Me.LabPanBot.Name = "LabPanBot"
        Me.LabPanBot.Size = New System.Drawing.Size(64, 10)
        Me.LabPanBot.TabIndex = 651
        '
        'LabPanRtEdge
        '
        Me.LabPanRtEdge.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabPanRtEdge.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.LabPanRtEdge.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabPanRtEdge.Location = New System.Drawing.Point(459, -98)
        Me.LabPanRtEdge.Margin = New System.Windows.Forms.Padding(0)
        Me.LabPanRtEdge.Name = "LabPanRtEdge"
        Me.LabPanRtEdge.Size = New System.Drawing.Size(11, 32)
        Me.LabPanRtEdge.TabIndex = 650
        '
        'RadButSmSetMar
        '
        Me.RadButSmSetMar.AutoSize = True
        Me.RadButSmSetMar.Location = New System.Drawing.Point(316, 76)
        Me.RadButSmSetMar.Name = "RadButSmSetMar"
        Me.RadButSmSetMar.Size = New System.Drawing.Size(380, 24)
        Me.RadButSmSetMar.TabIndex = 11
        Me.RadButSmSetMar.Text = "set the printer margin,  but do not print a test page"
        Me.RadButSmSetMar.UseVisualStyleBackColor = True
        '
        'RadButSmPrtTest
        '
        Me.RadButSmPrtTest.AutoSize = True
        Me.RadButSmPrtTest.Location = New System.Drawing.Point(316, 34)
        Me.RadButSmPrtTest.Name = "RadButSmPrtTest"
        Me.RadButSmPrtTest.Size = New System.Drawing.Size(335, 24)
        Me.RadButSmPrtTest.TabIndex = 10
        Me.RadButSmPrtTest.Text = "set the printer margin,  and print a test page"
        Me.RadButSmPrtTest.UseVisualStyleBackColor = True
        '
        'TbSmStart
        '
        Me.TbSmStart.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TbSmStart.Location = New System.Drawing.Point(664, 358)
        Me.TbSmStart.MaxLength = 1
        Me.TbSmStart.Name = "TbSmStart"
        Me.TbSmStart.Size = New System.Drawing.Size(42, 26)
        Me.TbSmStart.TabIndex = 8
        Me.TbSmStart.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'LabSmStart
        '
        Me.LabSmStart.BackColor = System.Drawing.SystemColors.Window
        Me.LabSmStart.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabSmStart.Location = New System.Drawing.Point(242, 342)
        Me.LabSmStart.Name = "LabSmStart"
        Me.LabSmStart.Size = New System.Drawing.Size(412, 84)
        Me.LabSmStart.TabIndex = 7
        '
        'TbSmOver
        '
        Me.TbSmOver.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TbSmOver.Location = New System.Drawing.Point(666, 254)
        Me.TbSmOver.MaxLength = 4
        Me.TbSmOver.Name = "TbSmOver"
        Me.TbSmOver.Size = New System.Drawing.Size(42, 26)
        Me.TbSmOver.TabIndex = 6
        '
        'TbSmDown
        '
        Me.TbSmDown.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TbSmDown.Location = New System.Drawing.Point(666, 160)
        Me.TbSmDown.MaxLength = 4
        Me.TbSmDown.Name = "TbSmDown"
        Me.TbSmDown.Size = New System.Drawing.Size(42, 26)
        Me.TbSmDown.TabIndex = 5
        '
        'LabSmOver
        '
        Me.LabSmOver.BackColor = System.Drawing.SystemColors.Window
        Me.LabSmOver.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabSmOver.Location = New System.Drawing.Point(242, 232)
        Me.LabSmOver.Name = "LabSmOver"
        Me.LabSmOver.Size = New System.Drawing.Size(412, 86)
        Me.LabSmOver.TabIndex = 4
        '
        'LabSmDown
        '
        Me.LabSmDown.BackColor = System.Drawing.SystemColors.Window
        Me.LabSmDown.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabSmDown.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabSmDown.Location = New System.Drawing.Point(242, 131)
        Me.LabSmDown.Name = "LabSmDown"
        Me.LabSmDown.Size = New System.Drawing.Size(412, 86)
        Me.LabSmDown.TabIndex = 3
        '
        'PanelSmDo
        '
        Me.PanelSmDo.BackColor = System.Drawing.Color.Silver
        Me.PanelSmDo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelSmDo.Controls.Add(Me.LabSmC4)
        Me.PanelSmDo.Controls.Add(Me.LabSmC3)
        Me.PanelSmDo.Controls.Add(Me.LabSmC2)
        Me.PanelSmDo.Controls.Add(Me.LabSmC1)
        Me.PanelSmDo.Controls.Add(Me.LabSmO)
        Me.PanelSmDo.Controls.Add(Me.LabSmD)
        Me.PanelSmDo.Location = New System.Drawing.Point(16, 8)
        Me.PanelSmDo.Name = "PanelSmDo"
        Me.PanelSmDo.Size = New System.Drawing.Size(206, 224)
        Me.PanelSmDo.TabIndex = 0
        '
        'LabSmC4
        '
        Me.LabSmC4.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.LabSmC4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabSmC4.Location = New System.Drawing.Point(126, 126)
        Me.LabSmC4.Name = "LabSmC4"
        Me.LabSmC4.Size = New System.Drawing.Size(55, 78)
        Me.LabSmC4.TabIndex = 5
        Me.LabSmC4.Text = "4"
        Me.LabSmC4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabSmC3
        '
        Me.LabSmC3.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.LabSmC3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabSmC3.Location = New System.Drawing.Point(62, 128)
        Me.LabSmC3.Name = "LabSmC3"
        Me.LabSmC3.Size = New System.Drawing.Size(55, 76)
        Me.LabSmC3.TabIndex = 4
        Me.LabSmC3.Text = "3"
        Me.LabSmC3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabSmC2
        '
        Me.LabSmC2.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.LabSmC2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabSmC2.Location = New System.Drawing.Point(126, 40)
        Me.LabSmC2.Name = "LabSmC2"
        Me.LabSmC2.Size = New System.Drawing.Size(55, 76)
        Me.LabSmC2.TabIndex = 3
        Me.LabSmC2.Text = "2"
        Me.LabSmC2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabSmC1
        '
        Me.LabSmC1.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.LabSmC1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabSmC1.Location = New System.Drawing.Point(59, 41)
        Me.LabSmC1.Name = "LabSmC1"
        Me.LabSmC1.Size = New System.Drawing.Size(55, 74)
        Me.LabSmC1.TabIndex = 2
        Me.LabSmC1.Text = "1"
        Me.LabSmC1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabSmO
        '
        Me.LabSmO.AutoSize = True
        Me.LabSmO.Location = New System.Drawing.Point(14, 106)
        Me.LabSmO.Name = "LabSmO"
        Me.LabSmO.Size = New System.Drawing.Size(39, 20)
        Me.LabSmO.TabIndex = 1
        Me.LabSmO.Text = "over"
        '
        'LabSmD
        '
        Me.LabSmD.AutoSize = True
        Me.LabSmD.BackColor = System.Drawing.Color.Silver
        Me.LabSmD.Location = New System.Drawing.Point(96, 12)
        Me.LabSmD.Name = "LabSmD"
        Me.LabSmD.Size = New System.Drawing.Size(47, 20)
        Me.LabSmD.TabIndex = 0
        Me.LabSmD.Text = "down"
        '
        'LabRtEdge
        '
        Me.LabRtEdge.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabRtEdge.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(229, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.LabRtEdge.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabRtEdge.Location = New System.Drawing.Point(764, 4)
        Me.LabRtEdge.Margin = New System.Windows.Forms.Padding(0)
        Me.LabRtEdge.Name = "LabRtEdge"
        Me.LabRtEdge.Size = New System.Drawing.Size(11, 32)
        Me.LabRtEdge.TabIndex = 649
        '
        'TbDummy
        '
        Me.TbDummy.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.TbDummy.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(229, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TbDummy.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TbDummy.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TbDummy.Location = New System.Drawing.Point(428, 496)
        Me.TbDummy.Margin = New System.Windows.Forms.Padding(0)
        Me.TbDummy.MaxLength = 3
        Me.TbDummy.Name = "TbDummy"
        Me.TbDummy.Size = New System.Drawing.Size(18, 26)
        Me.TbDummy.TabIndex = 718
        Me.TbDummy.Text = "X"
        Me.TbDummy.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TbDummy.WordWrap = False
        '
        'FormQcrd
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(229, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.CancelButton = Me.ButtonExit
        Me.ClientSize = New System.Drawing.Size(778, 533)
        Me.ControlBox = False
        Me.Controls.Add(Me.TbDummy)
        Me.Controls.Add(Me.LabRtEdge)
        Me.Controls.Add(Me.PanelSm)
        Me.Controls.Add(Me.LabQslDash)
        Me.Controls.Add(Me.LabQslTnx)
        Me.Controls.Add(Me.TbMyCall)
        Me.Controls.Add(Me.TbL2)
        Me.Controls.Add(Me.TbL3)
        Me.Controls.Add(Me.TbL4)
        Me.Controls.Add(Me.TbL5)
        Me.Controls.Add(Me.TbL1)
        Me.Controls.Add(Me.TbAddr)
        Me.Controls.Add(Me.TbCsz)
        Me.Controls.Add(Me.TbName)
        Me.Controls.Add(Me.LabPseQsl)
        Me.Controls.Add(Me.LabRstX)
        Me.Controls.Add(Me.LabTimeX)
        Me.Controls.Add(Me.LabBaX)
        Me.Controls.Add(Me.LabModeX)
        Me.Controls.Add(Me.LabDaX)
        Me.Controls.Add(Me.LabYyyyX)
        Me.Controls.Add(Me.LabMoX)
        Me.Controls.Add(Me.LabHisCallX)
        Me.Controls.Add(Me.LabRst)
        Me.Controls.Add(Me.LabTime)
        Me.Controls.Add(Me.LabBa)
        Me.Controls.Add(Me.LabMode)
        Me.Controls.Add(Me.LabDa)
        Me.Controls.Add(Me.LabYyyy)
        Me.Controls.Add(Me.LabMo)
        Me.Controls.Add(Me.LabHisCall)
        Me.Controls.Add(Me.PicBoxX)
        Me.Controls.Add(Me.LabDone)
        Me.Controls.Add(Me.ButtonPrtQslCds)
        Me.Controls.Add(Me.ButtonSetMargin)
        Me.Controls.Add(Me.ButtonQm)
        Me.Controls.Add(Me.PanelNoFoc)
        Me.Controls.Add(Me.LabBot)
        Me.Controls.Add(Me.ButtonExit)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.MaximizeBox = False
        Me.Name = "FormQcrd"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "FormQcrd"
        CType(Me.PicBoxX, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelSm.ResumeLayout(False)
        Me.PanelSm.PerformLayout()
        Me.PanelSmDo.ResumeLayout(False)
        Me.PanelSmDo.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ButtonExit As System.Windows.Forms.Button
    Friend WithEvents LabBot As System.Windows.Forms.Label
    Friend WithEvents PanelNoFoc As System.Windows.Forms.Panel
    Friend WithEvents FontDialogX As FontDialog
    Friend WithEvents PrintDocumentX As Printing.PrintDocument
    Friend WithEvents ButtonQm As Button
    Friend WithEvents ButtonSetMargin As Button
    Friend WithEvents ButtonPrtQslCds As Button
    Friend WithEvents LabDone As Label
    Friend WithEvents PicBoxX As PictureBox
    Friend WithEvents LabHisCall As Label
    Friend WithEvents LabMo As Label
    Friend WithEvents LabYyyy As Label
    Friend WithEvents LabDa As Label
    Friend WithEvents LabMode As Label
    Friend WithEvents LabBa As Label
    Friend WithEvents LabTime As Label
    Friend WithEvents LabRst As Label
    Friend WithEvents LabRstX As Label
    Friend WithEvents LabTimeX As Label
    Friend WithEvents LabBaX As Label
    Friend WithEvents LabModeX As Label
    Friend WithEvents LabDaX As Label
    Friend WithEvents LabYyyyX As Label
    Friend WithEvents LabMoX As Label
    Friend WithEvents LabHisCallX As Label
    Friend WithEvents LabPseQsl As Label
    Friend WithEvents TbName As TextBox
    Friend WithEvents TbCsz As TextBox
    Friend WithEvents TbAddr As TextBox
    Friend WithEvents TbL1 As TextBox
    Friend WithEvents TbL5 As TextBox
    Friend WithEvents TbL4 As TextBox
    Friend WithEvents TbL3 As TextBox
    Friend WithEvents TbL2 As TextBox
    Friend WithEvents TbMyCall As TextBox
    Friend WithEvents LabQslTnx As Label
    Friend WithEvents LabQslDash As Label
    Friend WithEvents PanelSm As Panel
    Friend WithEvents PanelSmDo As Panel
    Friend WithEvents LabSmD As Label
    Friend WithEvents LabSmC4 As Label
    Friend WithEvents LabSmC3 As Label
    Friend WithEvents LabSmC2 As Label
    Friend WithEvents LabSmC1 As Label
    Friend WithEvents LabSmO As Label
    Friend WithEvents LabSmDown As Label
    Friend WithEvents TbSmDown As TextBox
    Friend WithEvents LabSmOver As Label
    Friend WithEvents TbSmStart As TextBox
    Friend WithEvents LabSmStart As Label
    Friend WithEvents TbSmOver As TextBox
    Friend WithEvents RadButSmSetMar As RadioButton
    Friend WithEvents RadButSmPrtTest As RadioButton
    Friend WithEvents LabRtEdge As Label
    Friend WithEvents TbDummy As TextBox
    Friend WithEvents LabPanRtEdge As Label
    Friend WithEvents LabPanBot As Label
    Friend WithEvents ButtonSmExitX As Button
End Class
