<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormRigI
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormRigI))
        Me.ButtonExit = New System.Windows.Forms.Button()
        Me.LabBot = New System.Windows.Forms.Label()
        Me.PanelNoFoc = New System.Windows.Forms.Panel()
        Me.LabTypeRadio = New System.Windows.Forms.Label()
        Me.ComboTypeRadio = New System.Windows.Forms.ComboBox()
        Me.LabComPort = New System.Windows.Forms.Label()
        Me.LabBaud = New System.Windows.Forms.Label()
        Me.LabParity = New System.Windows.Forms.Label()
        Me.LabDataBits = New System.Windows.Forms.Label()
        Me.LabStopBits = New System.Windows.Forms.Label()
        Me.LabRadAdr = New System.Windows.Forms.Label()
        Me.PanelComm = New System.Windows.Forms.Panel()
        Me.RadButCom9 = New System.Windows.Forms.RadioButton()
        Me.RadButCom8 = New System.Windows.Forms.RadioButton()
        Me.RadButCom7 = New System.Windows.Forms.RadioButton()
        Me.RadButCom6 = New System.Windows.Forms.RadioButton()
        Me.RadButCom5 = New System.Windows.Forms.RadioButton()
        Me.RadButCom4 = New System.Windows.Forms.RadioButton()
        Me.RadButCom3 = New System.Windows.Forms.RadioButton()
        Me.RadButCom2 = New System.Windows.Forms.RadioButton()
        Me.RadButCom1 = New System.Windows.Forms.RadioButton()
        Me.PanelBaud = New System.Windows.Forms.Panel()
        Me.RadButB38400 = New System.Windows.Forms.RadioButton()
        Me.RadButB57600 = New System.Windows.Forms.RadioButton()
        Me.RadButB19200 = New System.Windows.Forms.RadioButton()
        Me.RadButB9600 = New System.Windows.Forms.RadioButton()
        Me.RadButB4800 = New System.Windows.Forms.RadioButton()
        Me.RadButB2400 = New System.Windows.Forms.RadioButton()
        Me.RadButB1200 = New System.Windows.Forms.RadioButton()
        Me.PanelParity = New System.Windows.Forms.Panel()
        Me.RadButPn = New System.Windows.Forms.RadioButton()
        Me.RadButPe = New System.Windows.Forms.RadioButton()
        Me.RadButPo = New System.Windows.Forms.RadioButton()
        Me.PanelDataBits = New System.Windows.Forms.Panel()
        Me.RadButDb8 = New System.Windows.Forms.RadioButton()
        Me.RadButDb7 = New System.Windows.Forms.RadioButton()
        Me.PanelStopBits = New System.Windows.Forms.Panel()
        Me.RadButSb2 = New System.Windows.Forms.RadioButton()
        Me.RadButSb1 = New System.Windows.Forms.RadioButton()
        Me.TbRadAdr = New System.Windows.Forms.TextBox()
        Me.RadButEnable = New System.Windows.Forms.RadioButton()
        Me.RadButDisable = New System.Windows.Forms.RadioButton()
        Me.LabFreq = New System.Windows.Forms.Label()
        Me.LabMode = New System.Windows.Forms.Label()
        Me.ButtonTest = New System.Windows.Forms.Button()
        Me.ButtonQm = New System.Windows.Forms.Button()
        Me.ButtonTyRad = New System.Windows.Forms.Button()
        Me.SerialPort1 = New System.IO.Ports.SerialPort(Me.components)
        Me.TimerOneSec = New System.Windows.Forms.Timer(Me.components)
        Me.LabHexEx = New System.Windows.Forms.Label()
        Me.TbDummy = New System.Windows.Forms.TextBox()
        Me.LabRtEdge = New System.Windows.Forms.Label()
        Me.PanelComm.SuspendLayout()
        Me.PanelBaud.SuspendLayout()
        Me.PanelParity.SuspendLayout()
        Me.PanelDataBits.SuspendLayout()
        Me.PanelStopBits.SuspendLayout()
        Me.SuspendLayout()
        '
        'ButtonExit
        '
        Me.ButtonExit.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.ButtonExit.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.ButtonExit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonExit.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.ButtonExit.Location = New System.Drawing.Point(570, 472)
        Me.ButtonExit.Margin = New System.Windows.Forms.Padding(0)
        Me.ButtonExit.Name = "ButtonExit"
        Me.ButtonExit.Size = New System.Drawing.Size(194, 26)
        Me.ButtonExit.TabIndex = 28
        Me.ButtonExit.TabStop = False
        Me.ButtonExit.Text = "go back to main screen"
        Me.ButtonExit.UseVisualStyleBackColor = False
        '
        'LabBot
        '
        Me.LabBot.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabBot.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(229, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.LabBot.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabBot.Location = New System.Drawing.Point(8, 516)
        Me.LabBot.Margin = New System.Windows.Forms.Padding(0)
        Me.LabBot.Name = "LabBot"
        Me.LabBot.Size = New System.Drawing.Size(64, 10)
        Me.LabBot.TabIndex = 598
        '
        'PanelNoFoc
        '
        Me.PanelNoFoc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelNoFoc.Location = New System.Drawing.Point(84, 516)
        Me.PanelNoFoc.Name = "PanelNoFoc"
        Me.PanelNoFoc.Size = New System.Drawing.Size(16, 10)
        Me.PanelNoFoc.TabIndex = 599
        '
        'LabTypeRadio
        '
        Me.LabTypeRadio.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabTypeRadio.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LabTypeRadio.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabTypeRadio.Location = New System.Drawing.Point(18, 22)
        Me.LabTypeRadio.Margin = New System.Windows.Forms.Padding(0)
        Me.LabTypeRadio.Name = "LabTypeRadio"
        Me.LabTypeRadio.Size = New System.Drawing.Size(116, 26)
        Me.LabTypeRadio.TabIndex = 601
        Me.LabTypeRadio.Text = " Type of radio"
        '
        'ComboTypeRadio
        '
        Me.ComboTypeRadio.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.ComboTypeRadio.BackColor = System.Drawing.SystemColors.Window
        Me.ComboTypeRadio.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboTypeRadio.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.ComboTypeRadio.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboTypeRadio.FormattingEnabled = True
        Me.ComboTypeRadio.Items.AddRange(New Object() {"", "DZKit Sienna", "Icom", "Kenwood", "Elecraft", "Flex", "TenTec Orion", "Yaesu  FT-847", "Yaesu  FT-857", "Yaesu  FT-857-D", "Yaesu  FT-897", "Yaesu  FT-897-D", "Yaesu  FT-950", "Yaesu  FT-1000-MP", "Yaesu  FTdx-101", "Yaesu  FTdx-5000"})
        Me.ComboTypeRadio.Location = New System.Drawing.Point(148, 22)
        Me.ComboTypeRadio.Margin = New System.Windows.Forms.Padding(0)
        Me.ComboTypeRadio.MaxDropDownItems = 5
        Me.ComboTypeRadio.Name = "ComboTypeRadio"
        Me.ComboTypeRadio.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ComboTypeRadio.Size = New System.Drawing.Size(282, 26)
        Me.ComboTypeRadio.TabIndex = 600
        Me.ComboTypeRadio.TabStop = False
        '
        'LabComPort
        '
        Me.LabComPort.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabComPort.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LabComPort.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabComPort.Location = New System.Drawing.Point(18, 72)
        Me.LabComPort.Margin = New System.Windows.Forms.Padding(0)
        Me.LabComPort.Name = "LabComPort"
        Me.LabComPort.Size = New System.Drawing.Size(116, 26)
        Me.LabComPort.TabIndex = 602
        Me.LabComPort.Text = " Comm port"
        '
        'LabBaud
        '
        Me.LabBaud.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabBaud.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LabBaud.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabBaud.Location = New System.Drawing.Point(18, 126)
        Me.LabBaud.Margin = New System.Windows.Forms.Padding(0)
        Me.LabBaud.Name = "LabBaud"
        Me.LabBaud.Size = New System.Drawing.Size(116, 26)
        Me.LabBaud.TabIndex = 603
        Me.LabBaud.Text = " Baud rate"
        '
        'LabParity
        '
        Me.LabParity.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabParity.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LabParity.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabParity.Location = New System.Drawing.Point(22, 188)
        Me.LabParity.Margin = New System.Windows.Forms.Padding(0)
        Me.LabParity.Name = "LabParity"
        Me.LabParity.Size = New System.Drawing.Size(112, 26)
        Me.LabParity.TabIndex = 604
        Me.LabParity.Text = " Parity"
        '
        'LabDataBits
        '
        Me.LabDataBits.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabDataBits.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LabDataBits.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabDataBits.Location = New System.Drawing.Point(22, 242)
        Me.LabDataBits.Margin = New System.Windows.Forms.Padding(0)
        Me.LabDataBits.Name = "LabDataBits"
        Me.LabDataBits.Size = New System.Drawing.Size(110, 26)
        Me.LabDataBits.TabIndex = 605
        Me.LabDataBits.Text = " Data bits"
        '
        'LabStopBits
        '
        Me.LabStopBits.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabStopBits.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LabStopBits.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabStopBits.Location = New System.Drawing.Point(24, 298)
        Me.LabStopBits.Margin = New System.Windows.Forms.Padding(0)
        Me.LabStopBits.Name = "LabStopBits"
        Me.LabStopBits.Size = New System.Drawing.Size(110, 26)
        Me.LabStopBits.TabIndex = 606
        Me.LabStopBits.Text = " Stop bits"
        '
        'LabRadAdr
        '
        Me.LabRadAdr.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabRadAdr.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LabRadAdr.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabRadAdr.Location = New System.Drawing.Point(22, 366)
        Me.LabRadAdr.Margin = New System.Windows.Forms.Padding(0)
        Me.LabRadAdr.Name = "LabRadAdr"
        Me.LabRadAdr.Size = New System.Drawing.Size(226, 26)
        Me.LabRadAdr.TabIndex = 607
        Me.LabRadAdr.Text = " radio's address  (icom only)"
        '
        'PanelComm
        '
        Me.PanelComm.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelComm.Controls.Add(Me.RadButCom9)
        Me.PanelComm.Controls.Add(Me.RadButCom8)
        Me.PanelComm.Controls.Add(Me.RadButCom7)
        Me.PanelComm.Controls.Add(Me.RadButCom6)
        Me.PanelComm.Controls.Add(Me.RadButCom5)
        Me.PanelComm.Controls.Add(Me.RadButCom4)
        Me.PanelComm.Controls.Add(Me.RadButCom3)
        Me.PanelComm.Controls.Add(Me.RadButCom2)
        Me.PanelComm.Controls.Add(Me.RadButCom1)
        Me.PanelComm.Location = New System.Drawing.Point(148, 66)
        Me.PanelComm.Name = "PanelComm"
        Me.PanelComm.Size = New System.Drawing.Size(498, 36)
        Me.PanelComm.TabIndex = 613
        '
        'RadButCom9
        '
        Me.RadButCom9.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.RadButCom9.AutoSize = True
        Me.RadButCom9.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RadButCom9.Location = New System.Drawing.Point(396, 6)
        Me.RadButCom9.Margin = New System.Windows.Forms.Padding(0)
        Me.RadButCom9.Name = "RadButCom9"
        Me.RadButCom9.Size = New System.Drawing.Size(35, 24)
        Me.RadButCom9.TabIndex = 24
        Me.RadButCom9.Text = "9"
        Me.RadButCom9.UseVisualStyleBackColor = True
        '
        'RadButCom8
        '
        Me.RadButCom8.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.RadButCom8.AutoSize = True
        Me.RadButCom8.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RadButCom8.Location = New System.Drawing.Point(346, 6)
        Me.RadButCom8.Margin = New System.Windows.Forms.Padding(0)
        Me.RadButCom8.Name = "RadButCom8"
        Me.RadButCom8.Size = New System.Drawing.Size(35, 24)
        Me.RadButCom8.TabIndex = 23
        Me.RadButCom8.Text = "8"
        Me.RadButCom8.UseVisualStyleBackColor = True
        '
        'RadButCom7
        '
        Me.RadButCom7.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.RadButCom7.AutoSize = True
        Me.RadButCom7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RadButCom7.Location = New System.Drawing.Point(298, 6)
        Me.RadButCom7.Margin = New System.Windows.Forms.Padding(0)
        Me.RadButCom7.Name = "RadButCom7"
        Me.RadButCom7.Size = New System.Drawing.Size(35, 24)
        Me.RadButCom7.TabIndex = 22
        Me.RadButCom7.Text = "7"
        Me.RadButCom7.UseVisualStyleBackColor = True
        '
        'RadButCom6
        '
        Me.RadButCom6.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.RadButCom6.AutoSize = True
        Me.RadButCom6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RadButCom6.Location = New System.Drawing.Point(246, 6)
        Me.RadButCom6.Margin = New System.Windows.Forms.Padding(0)
        Me.RadButCom6.Name = "RadButCom6"
        Me.RadButCom6.Size = New System.Drawing.Size(35, 24)
        Me.RadButCom6.TabIndex = 21
        Me.RadButCom6.Text = "6"
        Me.RadButCom6.UseVisualStyleBackColor = True
        '
        'RadButCom5
        '
        Me.RadButCom5.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.RadButCom5.AutoSize = True
        Me.RadButCom5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RadButCom5.Location = New System.Drawing.Point(200, 5)
        Me.RadButCom5.Margin = New System.Windows.Forms.Padding(0)
        Me.RadButCom5.Name = "RadButCom5"
        Me.RadButCom5.Size = New System.Drawing.Size(35, 24)
        Me.RadButCom5.TabIndex = 20
        Me.RadButCom5.Text = "5"
        Me.RadButCom5.UseVisualStyleBackColor = True
        '
        'RadButCom4
        '
        Me.RadButCom4.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.RadButCom4.AutoSize = True
        Me.RadButCom4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RadButCom4.Location = New System.Drawing.Point(154, 6)
        Me.RadButCom4.Margin = New System.Windows.Forms.Padding(0)
        Me.RadButCom4.Name = "RadButCom4"
        Me.RadButCom4.Size = New System.Drawing.Size(35, 24)
        Me.RadButCom4.TabIndex = 19
        Me.RadButCom4.Text = "4"
        Me.RadButCom4.UseVisualStyleBackColor = True
        '
        'RadButCom3
        '
        Me.RadButCom3.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.RadButCom3.AutoSize = True
        Me.RadButCom3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RadButCom3.Location = New System.Drawing.Point(106, 6)
        Me.RadButCom3.Margin = New System.Windows.Forms.Padding(0)
        Me.RadButCom3.Name = "RadButCom3"
        Me.RadButCom3.Size = New System.Drawing.Size(35, 24)
        Me.RadButCom3.TabIndex = 18
        Me.RadButCom3.Text = "3"
        Me.RadButCom3.UseVisualStyleBackColor = True
        '
        'RadButCom2
        '
        Me.RadButCom2.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.RadButCom2.AutoSize = True
        Me.RadButCom2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RadButCom2.Location = New System.Drawing.Point(60, 6)
        Me.RadButCom2.Margin = New System.Windows.Forms.Padding(0)
        Me.RadButCom2.Name = "RadButCom2"
        Me.RadButCom2.Size = New System.Drawing.Size(35, 24)
        Me.RadButCom2.TabIndex = 17
        Me.RadButCom2.Text = "2"
        Me.RadButCom2.UseVisualStyleBackColor = True
        '
        'RadButCom1
        '
        Me.RadButCom1.AutoSize = True
        Me.RadButCom1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RadButCom1.Location = New System.Drawing.Point(12, 6)
        Me.RadButCom1.Margin = New System.Windows.Forms.Padding(0)
        Me.RadButCom1.Name = "RadButCom1"
        Me.RadButCom1.Size = New System.Drawing.Size(35, 24)
        Me.RadButCom1.TabIndex = 16
        Me.RadButCom1.Text = "1"
        Me.RadButCom1.UseVisualStyleBackColor = True
        '
        'PanelBaud
        '
        Me.PanelBaud.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelBaud.Controls.Add(Me.RadButB38400)
        Me.PanelBaud.Controls.Add(Me.RadButB57600)
        Me.PanelBaud.Controls.Add(Me.RadButB19200)
        Me.PanelBaud.Controls.Add(Me.RadButB9600)
        Me.PanelBaud.Controls.Add(Me.RadButB4800)
        Me.PanelBaud.Controls.Add(Me.RadButB2400)
        Me.PanelBaud.Controls.Add(Me.RadButB1200)
        Me.PanelBaud.Location = New System.Drawing.Point(150, 122)
        Me.PanelBaud.Name = "PanelBaud"
        Me.PanelBaud.Size = New System.Drawing.Size(564, 36)
        Me.PanelBaud.TabIndex = 614
        '
        'RadButB38400
        '
        Me.RadButB38400.AutoSize = True
        Me.RadButB38400.Location = New System.Drawing.Point(366, 6)
        Me.RadButB38400.Name = "RadButB38400"
        Me.RadButB38400.Size = New System.Drawing.Size(72, 24)
        Me.RadButB38400.TabIndex = 22
        Me.RadButB38400.TabStop = True
        Me.RadButB38400.Text = "38400"
        Me.RadButB38400.UseVisualStyleBackColor = True
        '
        'RadButB57600
        '
        Me.RadButB57600.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.RadButB57600.AutoSize = True
        Me.RadButB57600.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RadButB57600.Location = New System.Drawing.Point(447, 6)
        Me.RadButB57600.Margin = New System.Windows.Forms.Padding(0)
        Me.RadButB57600.Name = "RadButB57600"
        Me.RadButB57600.Size = New System.Drawing.Size(71, 24)
        Me.RadButB57600.TabIndex = 21
        Me.RadButB57600.Text = "57600"
        Me.RadButB57600.UseVisualStyleBackColor = True
        '
        'RadButB19200
        '
        Me.RadButB19200.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.RadButB19200.AutoSize = True
        Me.RadButB19200.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RadButB19200.Location = New System.Drawing.Point(289, 5)
        Me.RadButB19200.Margin = New System.Windows.Forms.Padding(0)
        Me.RadButB19200.Name = "RadButB19200"
        Me.RadButB19200.Size = New System.Drawing.Size(71, 24)
        Me.RadButB19200.TabIndex = 20
        Me.RadButB19200.Text = "19200"
        Me.RadButB19200.UseVisualStyleBackColor = True
        '
        'RadButB9600
        '
        Me.RadButB9600.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.RadButB9600.AutoSize = True
        Me.RadButB9600.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RadButB9600.Location = New System.Drawing.Point(219, 6)
        Me.RadButB9600.Margin = New System.Windows.Forms.Padding(0)
        Me.RadButB9600.Name = "RadButB9600"
        Me.RadButB9600.Size = New System.Drawing.Size(62, 24)
        Me.RadButB9600.TabIndex = 19
        Me.RadButB9600.Text = "9600"
        Me.RadButB9600.UseVisualStyleBackColor = True
        '
        'RadButB4800
        '
        Me.RadButB4800.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.RadButB4800.AutoSize = True
        Me.RadButB4800.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RadButB4800.Location = New System.Drawing.Point(149, 6)
        Me.RadButB4800.Margin = New System.Windows.Forms.Padding(0)
        Me.RadButB4800.Name = "RadButB4800"
        Me.RadButB4800.Size = New System.Drawing.Size(62, 24)
        Me.RadButB4800.TabIndex = 18
        Me.RadButB4800.Text = "4800"
        Me.RadButB4800.UseVisualStyleBackColor = True
        '
        'RadButB2400
        '
        Me.RadButB2400.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.RadButB2400.AutoSize = True
        Me.RadButB2400.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RadButB2400.Location = New System.Drawing.Point(81, 6)
        Me.RadButB2400.Margin = New System.Windows.Forms.Padding(0)
        Me.RadButB2400.Name = "RadButB2400"
        Me.RadButB2400.Size = New System.Drawing.Size(62, 24)
        Me.RadButB2400.TabIndex = 17
        Me.RadButB2400.Text = "2400"
        Me.RadButB2400.UseVisualStyleBackColor = True
        '
        'RadButB1200
        '
        Me.RadButB1200.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.RadButB1200.AutoSize = True
        Me.RadButB1200.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RadButB1200.Location = New System.Drawing.Point(11, 6)
        Me.RadButB1200.Margin = New System.Windows.Forms.Padding(0)
        Me.RadButB1200.Name = "RadButB1200"
        Me.RadButB1200.Size = New System.Drawing.Size(62, 24)
        Me.RadButB1200.TabIndex = 16
        Me.RadButB1200.Text = "1200"
        Me.RadButB1200.UseVisualStyleBackColor = True
        '
        'PanelParity
        '
        Me.PanelParity.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelParity.Controls.Add(Me.RadButPn)
        Me.PanelParity.Controls.Add(Me.RadButPe)
        Me.PanelParity.Controls.Add(Me.RadButPo)
        Me.PanelParity.Location = New System.Drawing.Point(150, 180)
        Me.PanelParity.Name = "PanelParity"
        Me.PanelParity.Size = New System.Drawing.Size(246, 36)
        Me.PanelParity.TabIndex = 615
        '
        'RadButPn
        '
        Me.RadButPn.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.RadButPn.AutoSize = True
        Me.RadButPn.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RadButPn.Location = New System.Drawing.Point(151, 6)
        Me.RadButPn.Margin = New System.Windows.Forms.Padding(0)
        Me.RadButPn.Name = "RadButPn"
        Me.RadButPn.Size = New System.Drawing.Size(64, 24)
        Me.RadButPn.TabIndex = 19
        Me.RadButPn.Text = "None"
        Me.RadButPn.UseVisualStyleBackColor = True
        '
        'RadButPe
        '
        Me.RadButPe.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.RadButPe.AutoSize = True
        Me.RadButPe.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RadButPe.Location = New System.Drawing.Point(79, 6)
        Me.RadButPe.Margin = New System.Windows.Forms.Padding(0)
        Me.RadButPe.Name = "RadButPe"
        Me.RadButPe.Size = New System.Drawing.Size(62, 24)
        Me.RadButPe.TabIndex = 18
        Me.RadButPe.Text = "Even"
        Me.RadButPe.UseVisualStyleBackColor = True
        '
        'RadButPo
        '
        Me.RadButPo.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.RadButPo.AutoSize = True
        Me.RadButPo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RadButPo.Location = New System.Drawing.Point(15, 6)
        Me.RadButPo.Margin = New System.Windows.Forms.Padding(0)
        Me.RadButPo.Name = "RadButPo"
        Me.RadButPo.Size = New System.Drawing.Size(56, 24)
        Me.RadButPo.TabIndex = 17
        Me.RadButPo.Text = "Odd"
        Me.RadButPo.UseVisualStyleBackColor = True
        '
        'PanelDataBits
        '
        Me.PanelDataBits.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelDataBits.Controls.Add(Me.RadButDb8)
        Me.PanelDataBits.Controls.Add(Me.RadButDb7)
        Me.PanelDataBits.Location = New System.Drawing.Point(152, 236)
        Me.PanelDataBits.Name = "PanelDataBits"
        Me.PanelDataBits.Size = New System.Drawing.Size(136, 36)
        Me.PanelDataBits.TabIndex = 616
        '
        'RadButDb8
        '
        Me.RadButDb8.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.RadButDb8.AutoSize = True
        Me.RadButDb8.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RadButDb8.Location = New System.Drawing.Point(80, 4)
        Me.RadButDb8.Margin = New System.Windows.Forms.Padding(0)
        Me.RadButDb8.Name = "RadButDb8"
        Me.RadButDb8.Size = New System.Drawing.Size(35, 24)
        Me.RadButDb8.TabIndex = 18
        Me.RadButDb8.Text = "8"
        Me.RadButDb8.UseVisualStyleBackColor = True
        '
        'RadButDb7
        '
        Me.RadButDb7.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.RadButDb7.AutoSize = True
        Me.RadButDb7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RadButDb7.Location = New System.Drawing.Point(29, 4)
        Me.RadButDb7.Margin = New System.Windows.Forms.Padding(0)
        Me.RadButDb7.Name = "RadButDb7"
        Me.RadButDb7.Size = New System.Drawing.Size(35, 24)
        Me.RadButDb7.TabIndex = 17
        Me.RadButDb7.Text = "7"
        Me.RadButDb7.UseVisualStyleBackColor = True
        '
        'PanelStopBits
        '
        Me.PanelStopBits.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelStopBits.Controls.Add(Me.RadButSb2)
        Me.PanelStopBits.Controls.Add(Me.RadButSb1)
        Me.PanelStopBits.Location = New System.Drawing.Point(154, 296)
        Me.PanelStopBits.Name = "PanelStopBits"
        Me.PanelStopBits.Size = New System.Drawing.Size(136, 36)
        Me.PanelStopBits.TabIndex = 617
        '
        'RadButSb2
        '
        Me.RadButSb2.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.RadButSb2.AutoSize = True
        Me.RadButSb2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RadButSb2.Location = New System.Drawing.Point(71, 4)
        Me.RadButSb2.Margin = New System.Windows.Forms.Padding(0)
        Me.RadButSb2.Name = "RadButSb2"
        Me.RadButSb2.Size = New System.Drawing.Size(35, 24)
        Me.RadButSb2.TabIndex = 18
        Me.RadButSb2.Text = "2"
        Me.RadButSb2.UseVisualStyleBackColor = True
        '
        'RadButSb1
        '
        Me.RadButSb1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.RadButSb1.AutoSize = True
        Me.RadButSb1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RadButSb1.Location = New System.Drawing.Point(27, 4)
        Me.RadButSb1.Margin = New System.Windows.Forms.Padding(0)
        Me.RadButSb1.Name = "RadButSb1"
        Me.RadButSb1.Size = New System.Drawing.Size(35, 24)
        Me.RadButSb1.TabIndex = 17
        Me.RadButSb1.Text = "1"
        Me.RadButSb1.UseVisualStyleBackColor = True
        '
        'TbRadAdr
        '
        Me.TbRadAdr.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.TbRadAdr.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TbRadAdr.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TbRadAdr.Location = New System.Drawing.Point(258, 366)
        Me.TbRadAdr.Margin = New System.Windows.Forms.Padding(0)
        Me.TbRadAdr.MaxLength = 4
        Me.TbRadAdr.Name = "TbRadAdr"
        Me.TbRadAdr.Size = New System.Drawing.Size(74, 26)
        Me.TbRadAdr.TabIndex = 618
        Me.TbRadAdr.WordWrap = False
        '
        'RadButEnable
        '
        Me.RadButEnable.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.RadButEnable.AutoSize = True
        Me.RadButEnable.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RadButEnable.Location = New System.Drawing.Point(24, 426)
        Me.RadButEnable.Margin = New System.Windows.Forms.Padding(0)
        Me.RadButEnable.Name = "RadButEnable"
        Me.RadButEnable.Size = New System.Drawing.Size(161, 24)
        Me.RadButEnable.TabIndex = 619
        Me.RadButEnable.Text = "enable rig interface"
        Me.RadButEnable.UseVisualStyleBackColor = True
        '
        'RadButDisable
        '
        Me.RadButDisable.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.RadButDisable.AutoSize = True
        Me.RadButDisable.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RadButDisable.Location = New System.Drawing.Point(238, 428)
        Me.RadButDisable.Margin = New System.Windows.Forms.Padding(0)
        Me.RadButDisable.Name = "RadButDisable"
        Me.RadButDisable.Size = New System.Drawing.Size(163, 24)
        Me.RadButDisable.TabIndex = 620
        Me.RadButDisable.Text = "disable rig interface"
        Me.RadButDisable.UseVisualStyleBackColor = True
        '
        'LabFreq
        '
        Me.LabFreq.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabFreq.BackColor = System.Drawing.SystemColors.Window
        Me.LabFreq.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabFreq.Location = New System.Drawing.Point(150, 470)
        Me.LabFreq.Margin = New System.Windows.Forms.Padding(0)
        Me.LabFreq.Name = "LabFreq"
        Me.LabFreq.Size = New System.Drawing.Size(182, 26)
        Me.LabFreq.TabIndex = 622
        Me.LabFreq.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabMode
        '
        Me.LabMode.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabMode.BackColor = System.Drawing.SystemColors.Window
        Me.LabMode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabMode.Location = New System.Drawing.Point(342, 470)
        Me.LabMode.Margin = New System.Windows.Forms.Padding(0)
        Me.LabMode.Name = "LabMode"
        Me.LabMode.Size = New System.Drawing.Size(126, 26)
        Me.LabMode.TabIndex = 623
        Me.LabMode.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ButtonTest
        '
        Me.ButtonTest.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.ButtonTest.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.ButtonTest.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.ButtonTest.Location = New System.Drawing.Point(20, 468)
        Me.ButtonTest.Margin = New System.Windows.Forms.Padding(0)
        Me.ButtonTest.Name = "ButtonTest"
        Me.ButtonTest.Size = New System.Drawing.Size(120, 26)
        Me.ButtonTest.TabIndex = 624
        Me.ButtonTest.TabStop = False
        Me.ButtonTest.Text = "See if it works"
        Me.ButtonTest.UseVisualStyleBackColor = False
        '
        'ButtonQm
        '
        Me.ButtonQm.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.ButtonQm.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.ButtonQm.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonQm.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.ButtonQm.Location = New System.Drawing.Point(492, 470)
        Me.ButtonQm.Margin = New System.Windows.Forms.Padding(0)
        Me.ButtonQm.Name = "ButtonQm"
        Me.ButtonQm.Size = New System.Drawing.Size(38, 26)
        Me.ButtonQm.TabIndex = 625
        Me.ButtonQm.TabStop = False
        Me.ButtonQm.Text = "?"
        Me.ButtonQm.UseVisualStyleBackColor = False
        '
        'ButtonTyRad
        '
        Me.ButtonTyRad.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.ButtonTyRad.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.ButtonTyRad.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonTyRad.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.ButtonTyRad.Location = New System.Drawing.Point(442, 22)
        Me.ButtonTyRad.Margin = New System.Windows.Forms.Padding(0)
        Me.ButtonTyRad.Name = "ButtonTyRad"
        Me.ButtonTyRad.Size = New System.Drawing.Size(38, 26)
        Me.ButtonTyRad.TabIndex = 626
        Me.ButtonTyRad.TabStop = False
        Me.ButtonTyRad.Text = "?"
        Me.ButtonTyRad.UseVisualStyleBackColor = False
        '
        'SerialPort1
        '
        Me.SerialPort1.BaudRate = 1200
        Me.SerialPort1.DtrEnable = True
        Me.SerialPort1.PortName = "COM3"
        Me.SerialPort1.RtsEnable = True
        Me.SerialPort1.WriteTimeout = 1000
        '
        'TimerOneSec
        '
        Me.TimerOneSec.Interval = 1000
        '
        'LabHexEx
        '
        Me.LabHexEx.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabHexEx.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(229, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.LabHexEx.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabHexEx.Location = New System.Drawing.Point(394, 368)
        Me.LabHexEx.Margin = New System.Windows.Forms.Padding(0)
        Me.LabHexEx.Name = "LabHexEx"
        Me.LabHexEx.Size = New System.Drawing.Size(128, 26)
        Me.LabHexEx.TabIndex = 627
        Me.LabHexEx.Text = "for example:  5E"
        '
        'TbDummy
        '
        Me.TbDummy.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.TbDummy.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(229, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TbDummy.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TbDummy.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TbDummy.Location = New System.Drawing.Point(538, 470)
        Me.TbDummy.Margin = New System.Windows.Forms.Padding(0)
        Me.TbDummy.MaxLength = 3
        Me.TbDummy.Name = "TbDummy"
        Me.TbDummy.Size = New System.Drawing.Size(18, 26)
        Me.TbDummy.TabIndex = 718
        Me.TbDummy.Text = "X"
        Me.TbDummy.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TbDummy.WordWrap = False
        '
        'LabRtEdge
        '
        Me.LabRtEdge.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabRtEdge.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(229, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.LabRtEdge.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabRtEdge.Location = New System.Drawing.Point(762, 4)
        Me.LabRtEdge.Margin = New System.Windows.Forms.Padding(0)
        Me.LabRtEdge.Name = "LabRtEdge"
        Me.LabRtEdge.Size = New System.Drawing.Size(11, 32)
        Me.LabRtEdge.TabIndex = 719
        '
        'FormRigI
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(229, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.CancelButton = Me.ButtonExit
        Me.ClientSize = New System.Drawing.Size(778, 533)
        Me.ControlBox = False
        Me.Controls.Add(Me.LabRtEdge)
        Me.Controls.Add(Me.TbDummy)
        Me.Controls.Add(Me.LabHexEx)
        Me.Controls.Add(Me.ButtonTyRad)
        Me.Controls.Add(Me.ButtonQm)
        Me.Controls.Add(Me.ButtonTest)
        Me.Controls.Add(Me.LabMode)
        Me.Controls.Add(Me.LabFreq)
        Me.Controls.Add(Me.RadButDisable)
        Me.Controls.Add(Me.RadButEnable)
        Me.Controls.Add(Me.TbRadAdr)
        Me.Controls.Add(Me.PanelStopBits)
        Me.Controls.Add(Me.PanelDataBits)
        Me.Controls.Add(Me.PanelParity)
        Me.Controls.Add(Me.PanelBaud)
        Me.Controls.Add(Me.PanelComm)
        Me.Controls.Add(Me.LabRadAdr)
        Me.Controls.Add(Me.LabStopBits)
        Me.Controls.Add(Me.LabDataBits)
        Me.Controls.Add(Me.LabParity)
        Me.Controls.Add(Me.LabBaud)
        Me.Controls.Add(Me.LabComPort)
        Me.Controls.Add(Me.LabTypeRadio)
        Me.Controls.Add(Me.ComboTypeRadio)
        Me.Controls.Add(Me.PanelNoFoc)
        Me.Controls.Add(Me.LabBot)
        Me.Controls.Add(Me.ButtonExit)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.MaximizeBox = False
        Me.Name = "FormRigI"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "FormRigI"
        Me.PanelComm.ResumeLayout(False)
        Me.PanelComm.PerformLayout()
        Me.PanelBaud.ResumeLayout(False)
        Me.PanelBaud.PerformLayout()
        Me.PanelParity.ResumeLayout(False)
        Me.PanelParity.PerformLayout()
        Me.PanelDataBits.ResumeLayout(False)
        Me.PanelDataBits.PerformLayout()
        Me.PanelStopBits.ResumeLayout(False)
        Me.PanelStopBits.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents ButtonExit As Button
    Friend WithEvents LabBot As Label
    Friend WithEvents PanelNoFoc As Panel
    Friend WithEvents LabTypeRadio As Label
    Friend WithEvents ComboTypeRadio As ComboBox
    Friend WithEvents LabComPort As Label
    Friend WithEvents LabBaud As Label
    Friend WithEvents LabParity As Label
    Friend WithEvents LabDataBits As Label
    Friend WithEvents LabStopBits As Label
    Friend WithEvents LabRadAdr As Label
    Friend WithEvents PanelComm As Panel
    Friend WithEvents RadButCom9 As RadioButton
    Friend WithEvents RadButCom8 As RadioButton
    Friend WithEvents RadButCom7 As RadioButton
    Friend WithEvents RadButCom6 As RadioButton
    Friend WithEvents RadButCom5 As RadioButton
    Friend WithEvents RadButCom4 As RadioButton
    Friend WithEvents RadButCom3 As RadioButton
    Friend WithEvents RadButCom2 As RadioButton
    Friend WithEvents RadButCom1 As RadioButton
    Friend WithEvents PanelBaud As Panel
    Friend WithEvents RadButB1200 As RadioButton
    Friend WithEvents RadButB4800 As RadioButton
    Friend WithEvents RadButB2400 As RadioButton
    Friend WithEvents RadButB57600 As RadioButton
    Friend WithEvents RadButB19200 As RadioButton
    Friend WithEvents RadButB9600 As RadioButton
    Friend WithEvents PanelParity As Panel
    Friend WithEvents RadButPn As RadioButton
    Friend WithEvents RadButPe As RadioButton
    Friend WithEvents RadButPo As RadioButton
    Friend WithEvents PanelDataBits As Panel
    Friend WithEvents RadButDb8 As RadioButton
    Friend WithEvents RadButDb7 As RadioButton
    Friend WithEvents PanelStopBits As Panel
    Friend WithEvents RadButSb2 As RadioButton
    Friend WithEvents RadButSb1 As RadioButton
    Friend WithEvents TbRadAdr As TextBox
    Friend WithEvents RadButEnable As RadioButton
    Friend WithEvents RadButDisable As RadioButton
    Friend WithEvents LabFreq As Label
    Friend WithEvents LabMode As Label
    Friend WithEvents ButtonTest As Button
    Friend WithEvents ButtonQm As Button
    Friend WithEvents ButtonTyRad As Button
    Friend WithEvents SerialPort1 As System.IO.Ports.SerialPort
    Friend WithEvents TimerOneSec As Timer
    Friend WithEvents LabHexEx As Label
    Friend WithEvents RadButB38400 As RadioButton
    Friend WithEvents TbDummy As TextBox
    Friend WithEvents LabRtEdge As Label
End Class
