Partial Class FormMm
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormMm))
        Me.ListViewLeftDxSpots = New System.Windows.Forms.ListView()
        Me.TimerOneSec = New System.Windows.Forms.Timer(Me.components)
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.ListView2 = New System.Windows.Forms.ListView()
        Me.SerialPort1 = New System.IO.Ports.SerialPort(Me.components)
        Me.LabBot = New System.Windows.Forms.Label()
        Me.LabDup = New System.Windows.Forms.Label()
        Me.LabBearX = New System.Windows.Forms.Label()
        Me.ButtonHelp = New System.Windows.Forms.Button()
        Me.TbFreq = New System.Windows.Forms.TextBox()
        Me.LabFreq = New System.Windows.Forms.Label()
        Me.LabQsosX = New System.Windows.Forms.Label()
        Me.LabArrlX = New System.Windows.Forms.Label()
        Me.LabQsos = New System.Windows.Forms.Label()
        Me.LabArrl = New System.Windows.Forms.Label()
        Me.LabWacX = New System.Windows.Forms.Label()
        Me.LabGridX = New System.Windows.Forms.Label()
        Me.LabWac = New System.Windows.Forms.Label()
        Me.LabGrid = New System.Windows.Forms.Label()
        Me.LabWazX = New System.Windows.Forms.Label()
        Me.LabWaz = New System.Windows.Forms.Label()
        Me.LabItuX = New System.Windows.Forms.Label()
        Me.LabCountyX = New System.Windows.Forms.Label()
        Me.LabItu = New System.Windows.Forms.Label()
        Me.LabCounty = New System.Windows.Forms.Label()
        Me.LabWpxX = New System.Windows.Forms.Label()
        Me.LabDxccX = New System.Windows.Forms.Label()
        Me.LabWasX = New System.Windows.Forms.Label()
        Me.LabWpx = New System.Windows.Forms.Label()
        Me.LabDxcc = New System.Windows.Forms.Label()
        Me.ComboMode = New System.Windows.Forms.ComboBox()
        Me.ComboBand = New System.Windows.Forms.ComboBox()
        Me.LabWas = New System.Windows.Forms.Label()
        Me.ButtonQuit = New System.Windows.Forms.Button()
        Me.ButtonOther = New System.Windows.Forms.Button()
        Me.ButtonSetup = New System.Windows.Forms.Button()
        Me.ButtonAwards = New System.Windows.Forms.Button()
        Me.ButtonDetail = New System.Windows.Forms.Button()
        Me.ButtonDel = New System.Windows.Forms.Button()
        Me.ButtonAdd = New System.Windows.Forms.Button()
        Me.LabCall = New System.Windows.Forms.Label()
        Me.TbMyReptToThem = New System.Windows.Forms.TextBox()
        Me.LabMyReptToThem = New System.Windows.Forms.Label()
        Me.TbTheirReptToMe = New System.Windows.Forms.TextBox()
        Me.LabTheirReptToMe = New System.Windows.Forms.Label()
        Me.LabTime = New System.Windows.Forms.Label()
        Me.TbNotes = New System.Windows.Forms.TextBox()
        Me.LabNotes = New System.Windows.Forms.Label()
        Me.LabLogName = New System.Windows.Forms.Label()
        Me.ButtonResetTime = New System.Windows.Forms.Button()
        Me.LabLocal = New System.Windows.Forms.Label()
        Me.LabUtc = New System.Windows.Forms.Label()
        Me.TbLocTime = New System.Windows.Forms.TextBox()
        Me.TbLocDate = New System.Windows.Forms.TextBox()
        Me.TbUtcTime = New System.Windows.Forms.TextBox()
        Me.TbUtcDate = New System.Windows.Forms.TextBox()
        Me.TbCall = New System.Windows.Forms.TextBox()
        Me.ListView1 = New System.Windows.Forms.ListView()
        Me.LabRtEdge = New System.Windows.Forms.Label()
        Me.PicBoxLeftBlowUp = New System.Windows.Forms.PictureBox()
        Me.PicBoxSun = New System.Windows.Forms.PictureBox()
        Me.PicBoxBandChart = New System.Windows.Forms.PictureBox()
        Me.PicBoxMap = New System.Windows.Forms.PictureBox()
        Me.PicBoxMyBooks = New System.Windows.Forms.PictureBox()
        Me.PicBoxClear = New System.Windows.Forms.PictureBox()
        Me.LabBand = New System.Windows.Forms.Label()
        Me.LabMode = New System.Windows.Forms.Label()
        Me.LabBear = New System.Windows.Forms.Label()
        Me.PicBoxDxSpots = New System.Windows.Forms.PictureBox()
        Me.PicBoxRightBlowUp = New System.Windows.Forms.PictureBox()
        Me.PicBoxStWk = New System.Windows.Forms.PictureBox()
        Me.PicBoxLeftBlowUpInside = New System.Windows.Forms.PictureBox()
        Me.PicBoxRightBlowUpInside = New System.Windows.Forms.PictureBox()
        Me.ListViewRightDxSpots = New System.Windows.Forms.ListView()
        Me.LabNaAdr = New System.Windows.Forms.Label()
        Me.PicBoxGrLnMap = New System.Windows.Forms.PictureBox()
        Me.ButtonQ2 = New System.Windows.Forms.Button()
        Me.ButtonQ1 = New System.Windows.Forms.Button()
        Me.ButtonRep = New System.Windows.Forms.Button()
        Me.TbTop = New System.Windows.Forms.TextBox()
        Me.LabBlkLine = New System.Windows.Forms.Label()
        Me.LabXmtrLocL = New System.Windows.Forms.Label()
        Me.LabXmtrLocR = New System.Windows.Forms.Label()
        CType(Me.PicBoxLeftBlowUp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicBoxSun, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicBoxBandChart, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicBoxMap, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicBoxMyBooks, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicBoxClear, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicBoxDxSpots, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicBoxRightBlowUp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicBoxStWk, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicBoxLeftBlowUpInside, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicBoxRightBlowUpInside, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicBoxGrLnMap, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()

        'ListViewLeftDxSpots
        Me.ListViewLeftDxSpots.BackColor = System.Drawing.Color.Wheat
        Me.ListViewLeftDxSpots.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ListViewLeftDxSpots.Enabled = False
        Me.ListViewLeftDxSpots.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListViewLeftDxSpots.FullRowSelect = True
        Me.ListViewLeftDxSpots.GridLines = True
        Me.ListViewLeftDxSpots.HideSelection = False
        Me.ListViewLeftDxSpots.LabelWrap = False
        Me.ListViewLeftDxSpots.Location = New System.Drawing.Point(762, 284)
        Me.ListViewLeftDxSpots.Margin = New System.Windows.Forms.Padding(0)
        Me.ListViewLeftDxSpots.MultiSelect = False
        Me.ListViewLeftDxSpots.Name = "ListViewLeftDxSpots"
        Me.ListViewLeftDxSpots.Size = New System.Drawing.Size(10, 16)
        Me.ListViewLeftDxSpots.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.ListViewLeftDxSpots.TabIndex = 83
        Me.ListViewLeftDxSpots.TabStop = False
        Me.ListViewLeftDxSpots.UseCompatibleStateImageBehavior = False
        Me.ListViewLeftDxSpots.View = System.Windows.Forms.View.Details

        'TimerOneSec
        Me.TimerOneSec.Interval = 1000

        'OpenFileDialog1
        Me.OpenFileDialog1.AddExtension = False
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        Me.OpenFileDialog1.Filter = "Logs|Log"
        Me.OpenFileDialog1.InitialDirectory = "C:\Program Files\MicroLog-By-KX9ZZ"
        Me.OpenFileDialog1.Title = "Select the Log to Open"

        'ListView2
        Me.ListView2.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.ListView2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.ListView2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ListView2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListView2.FullRowSelect = True
        Me.ListView2.GridLines = True
        Me.ListView2.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.ListView2.HideSelection = False
        Me.ListView2.LabelWrap = False
        Me.ListView2.Location = New System.Drawing.Point(762, 256)
        Me.ListView2.Margin = New System.Windows.Forms.Padding(0)
        Me.ListView2.MultiSelect = False
        Me.ListView2.Name = "ListView2"
        Me.ListView2.Size = New System.Drawing.Size(10, 16)
        Me.ListView2.Sorting = System.Windows.Forms.SortOrder.Descending
        Me.ListView2.TabIndex = 93
        Me.ListView2.TabStop = False
        Me.ListView2.UseCompatibleStateImageBehavior = False
        Me.ListView2.View = System.Windows.Forms.View.Details

        'SerialPort1
        Me.SerialPort1.BaudRate = 1200
        Me.SerialPort1.DtrEnable = True
        Me.SerialPort1.PortName = "COM3"
        Me.SerialPort1.RtsEnable = True
        Me.SerialPort1.WriteTimeout = 1000

        'LabBot
        Me.LabBot.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabBot.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(229, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.LabBot.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabBot.Location = New System.Drawing.Point(686, 518)
        Me.LabBot.Margin = New System.Windows.Forms.Padding(0)
        Me.LabBot.Name = "LabBot"
        Me.LabBot.Size = New System.Drawing.Size(64, 10)
        Me.LabBot.TabIndex = 249

        'LabDup
        Me.LabDup.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabDup.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.LabDup.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabDup.Location = New System.Drawing.Point(648, 193)
        Me.LabDup.Margin = New System.Windows.Forms.Padding(0)
        Me.LabDup.Name = "LabDup"
        Me.LabDup.Size = New System.Drawing.Size(105, 26)
        Me.LabDup.TabIndex = 242
        Me.LabDup.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

        'LabBearX
        Me.LabBearX.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabBearX.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.LabBearX.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabBearX.Location = New System.Drawing.Point(600, 334)
        Me.LabBearX.Margin = New System.Windows.Forms.Padding(0)
        Me.LabBearX.Name = "LabBearX"
        Me.LabBearX.Size = New System.Drawing.Size(148, 26)
        Me.LabBearX.TabIndex = 243
        Me.LabBearX.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

        'ButtonHelp
        Me.ButtonHelp.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.ButtonHelp.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.ButtonHelp.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.ButtonHelp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ButtonHelp.Location = New System.Drawing.Point(516, 224)
        Me.ButtonHelp.Margin = New System.Windows.Forms.Padding(0)
        Me.ButtonHelp.Name = "ButtonHelp"
        Me.ButtonHelp.Size = New System.Drawing.Size(44, 26)
        Me.ButtonHelp.TabIndex = 246
        Me.ButtonHelp.TabStop = False
        Me.ButtonHelp.Text = "help"
        Me.ButtonHelp.UseVisualStyleBackColor = False

        'TbFreq
        Me.TbFreq.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.TbFreq.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.TbFreq.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TbFreq.Location = New System.Drawing.Point(420, 334)
        Me.TbFreq.Margin = New System.Windows.Forms.Padding(0)
        Me.TbFreq.MaxLength = 12
        Me.TbFreq.Name = "TbFreq"
        Me.TbFreq.Size = New System.Drawing.Size(104, 26)
        Me.TbFreq.TabIndex = 5
        Me.TbFreq.WordWrap = False

        'LabFreq
        Me.LabFreq.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabFreq.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.LabFreq.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabFreq.Location = New System.Drawing.Point(368, 334)
        Me.LabFreq.Margin = New System.Windows.Forms.Padding(0)
        Me.LabFreq.Name = "LabFreq"
        Me.LabFreq.Size = New System.Drawing.Size(50, 26)
        Me.LabFreq.TabIndex = 240
        Me.LabFreq.Text = "freq"

        'LabQsosX
        Me.LabQsosX.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabQsosX.BackColor = System.Drawing.Color.White
        Me.LabQsosX.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabQsosX.Location = New System.Drawing.Point(690, 282)
        Me.LabQsosX.Margin = New System.Windows.Forms.Padding(0)
        Me.LabQsosX.Name = "LabQsosX"
        Me.LabQsosX.Size = New System.Drawing.Size(58, 26)
        Me.LabQsosX.TabIndex = 239
        Me.LabQsosX.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

        'LabArrlX
        Me.LabArrlX.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabArrlX.BackColor = System.Drawing.Color.White
        Me.LabArrlX.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabArrlX.Location = New System.Drawing.Point(284, 284)
        Me.LabArrlX.Margin = New System.Windows.Forms.Padding(0)
        Me.LabArrlX.Name = "LabArrlX"
        Me.LabArrlX.Size = New System.Drawing.Size(42, 26)
        Me.LabArrlX.TabIndex = 238
        Me.LabArrlX.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

        'LabQsos
        Me.LabQsos.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabQsos.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.LabQsos.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabQsos.Location = New System.Drawing.Point(642, 282)
        Me.LabQsos.Margin = New System.Windows.Forms.Padding(0)
        Me.LabQsos.Name = "LabQsos"
        Me.LabQsos.Size = New System.Drawing.Size(47, 26)
        Me.LabQsos.TabIndex = 237
        Me.LabQsos.Text = "qsos"

        'LabArrl
        Me.LabArrl.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabArrl.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.LabArrl.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabArrl.Location = New System.Drawing.Point(180, 284)
        Me.LabArrl.Margin = New System.Windows.Forms.Padding(0)
        Me.LabArrl.Name = "LabArrl"
        Me.LabArrl.Size = New System.Drawing.Size(96, 26)
        Me.LabArrl.TabIndex = 236
        Me.LabArrl.Text = "arrl sections"

        'LabWacX
        Me.LabWacX.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabWacX.BackColor = System.Drawing.Color.White
        Me.LabWacX.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabWacX.Location = New System.Drawing.Point(582, 282)
        Me.LabWacX.Margin = New System.Windows.Forms.Padding(0)
        Me.LabWacX.Name = "LabWacX"
        Me.LabWacX.Size = New System.Drawing.Size(36, 26)
        Me.LabWacX.TabIndex = 235
        Me.LabWacX.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

        'LabGridX
        Me.LabGridX.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabGridX.BackColor = System.Drawing.Color.White
        Me.LabGridX.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabGridX.Location = New System.Drawing.Point(690, 252)
        Me.LabGridX.Margin = New System.Windows.Forms.Padding(0)
        Me.LabGridX.Name = "LabGridX"
        Me.LabGridX.Size = New System.Drawing.Size(58, 26)
        Me.LabGridX.TabIndex = 234
        Me.LabGridX.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

        'LabWac
        Me.LabWac.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabWac.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.LabWac.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabWac.Location = New System.Drawing.Point(496, 284)
        Me.LabWac.Margin = New System.Windows.Forms.Padding(0)
        Me.LabWac.Name = "LabWac"
        Me.LabWac.Size = New System.Drawing.Size(78, 26)
        Me.LabWac.TabIndex = 233
        Me.LabWac.Text = "continents"

        'LabGrid
        Me.LabGrid.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabGrid.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.LabGrid.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabGrid.Location = New System.Drawing.Point(642, 252)
        Me.LabGrid.Margin = New System.Windows.Forms.Padding(0)
        Me.LabGrid.Name = "LabGrid"
        Me.LabGrid.Size = New System.Drawing.Size(47, 26)
        Me.LabGrid.TabIndex = 232
        Me.LabGrid.Text = "grids"

        'LabWazX
        Me.LabWazX.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabWazX.BackColor = System.Drawing.Color.White
        Me.LabWazX.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabWazX.Location = New System.Drawing.Point(582, 252)
        Me.LabWazX.Margin = New System.Windows.Forms.Padding(0)
        Me.LabWazX.Name = "LabWazX"
        Me.LabWazX.Size = New System.Drawing.Size(36, 26)
        Me.LabWazX.TabIndex = 227
        Me.LabWazX.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

        'LabWaz
        Me.LabWaz.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabWaz.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.LabWaz.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabWaz.Location = New System.Drawing.Point(494, 252)
        Me.LabWaz.Margin = New System.Windows.Forms.Padding(0)
        Me.LabWaz.Name = "LabWaz"
        Me.LabWaz.Size = New System.Drawing.Size(80, 26)
        Me.LabWaz.TabIndex = 225
        Me.LabWaz.Text = "cq zones"

        'LabItuX
        Me.LabItuX.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabItuX.BackColor = System.Drawing.Color.White
        Me.LabItuX.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabItuX.Location = New System.Drawing.Point(434, 252)
        Me.LabItuX.Margin = New System.Windows.Forms.Padding(0)
        Me.LabItuX.Name = "LabItuX"
        Me.LabItuX.Size = New System.Drawing.Size(42, 26)
        Me.LabItuX.TabIndex = 223
        Me.LabItuX.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

        'LabCountyX
        Me.LabCountyX.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabCountyX.BackColor = System.Drawing.Color.White
        Me.LabCountyX.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabCountyX.Location = New System.Drawing.Point(128, 282)
        Me.LabCountyX.Margin = New System.Windows.Forms.Padding(0)
        Me.LabCountyX.Name = "LabCountyX"
        Me.LabCountyX.Size = New System.Drawing.Size(42, 26)
        Me.LabCountyX.TabIndex = 222
        Me.LabCountyX.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

        'LabItu
        Me.LabItu.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabItu.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.LabItu.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabItu.Location = New System.Drawing.Point(350, 252)
        Me.LabItu.Margin = New System.Windows.Forms.Padding(0)
        Me.LabItu.Name = "LabItu"
        Me.LabItu.Size = New System.Drawing.Size(78, 26)
        Me.LabItu.TabIndex = 221
        Me.LabItu.Text = "itu zones"

        'LabCounty
        Me.LabCounty.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabCounty.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.LabCounty.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabCounty.Location = New System.Drawing.Point(10, 282)
        Me.LabCounty.Margin = New System.Windows.Forms.Padding(0)
        Me.LabCounty.Name = "LabCounty"
        Me.LabCounty.Size = New System.Drawing.Size(116, 28)
        Me.LabCounty.TabIndex = 220
        Me.LabCounty.Text = "counties (us)"

        'LabWpxX
        Me.LabWpxX.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabWpxX.BackColor = System.Drawing.Color.White
        Me.LabWpxX.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabWpxX.Location = New System.Drawing.Point(434, 282)
        Me.LabWpxX.Margin = New System.Windows.Forms.Padding(0)
        Me.LabWpxX.Name = "LabWpxX"
        Me.LabWpxX.Size = New System.Drawing.Size(42, 28)
        Me.LabWpxX.TabIndex = 219
        Me.LabWpxX.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

        'LabDxccX
        Me.LabDxccX.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabDxccX.BackColor = System.Drawing.Color.White
        Me.LabDxccX.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabDxccX.Location = New System.Drawing.Point(284, 252)
        Me.LabDxccX.Margin = New System.Windows.Forms.Padding(0)
        Me.LabDxccX.Name = "LabDxccX"
        Me.LabDxccX.Size = New System.Drawing.Size(42, 26)
        Me.LabDxccX.TabIndex = 218
        Me.LabDxccX.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

        'LabWasX
        Me.LabWasX.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabWasX.BackColor = System.Drawing.Color.White
        Me.LabWasX.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabWasX.Location = New System.Drawing.Point(128, 252)
        Me.LabWasX.Margin = New System.Windows.Forms.Padding(0)
        Me.LabWasX.Name = "LabWasX"
        Me.LabWasX.Size = New System.Drawing.Size(42, 26)
        Me.LabWasX.TabIndex = 216
        Me.LabWasX.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

        'LabWpx
        Me.LabWpx.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabWpx.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.LabWpx.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabWpx.Location = New System.Drawing.Point(350, 282)
        Me.LabWpx.Margin = New System.Windows.Forms.Padding(0)
        Me.LabWpx.Name = "LabWpx"
        Me.LabWpx.Size = New System.Drawing.Size(78, 28)
        Me.LabWpx.TabIndex = 215
        Me.LabWpx.Text = "prefixes"

        'LabDxcc
        Me.LabDxcc.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabDxcc.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.LabDxcc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabDxcc.Location = New System.Drawing.Point(180, 252)
        Me.LabDxcc.Margin = New System.Windows.Forms.Padding(0)
        Me.LabDxcc.Name = "LabDxcc"
        Me.LabDxcc.Size = New System.Drawing.Size(98, 28)
        Me.LabDxcc.TabIndex = 214
        Me.LabDxcc.Text = "countries"

        'ComboMode
        Me.ComboMode.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.ComboMode.CausesValidation = False
        Me.ComboMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboMode.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboMode.FormattingEnabled = True
        Me.ComboMode.Location = New System.Drawing.Point(240, 334)
        Me.ComboMode.Margin = New System.Windows.Forms.Padding(0)
        Me.ComboMode.MaxDropDownItems = 40
        Me.ComboMode.Name = "ComboMode"
        Me.ComboMode.Size = New System.Drawing.Size(122, 26)
        Me.ComboMode.TabIndex = 212
        Me.ComboMode.TabStop = False

        'ComboBand
        Me.ComboBand.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.ComboBand.CausesValidation = False
        Me.ComboBand.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBand.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBand.FormattingEnabled = True
        Me.ComboBand.Location = New System.Drawing.Point(74, 334)
        Me.ComboBand.Margin = New System.Windows.Forms.Padding(0)
        Me.ComboBand.MaxDropDownItems = 17
        Me.ComboBand.Name = "ComboBand"
        Me.ComboBand.Size = New System.Drawing.Size(102, 26)
        Me.ComboBand.TabIndex = 210
        Me.ComboBand.TabStop = False

        'LabWas
        Me.LabWas.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabWas.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.LabWas.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabWas.Location = New System.Drawing.Point(10, 252)
        Me.LabWas.Margin = New System.Windows.Forms.Padding(0)
        Me.LabWas.Name = "LabWas"
        Me.LabWas.Size = New System.Drawing.Size(114, 26)
        Me.LabWas.TabIndex = 178
        Me.LabWas.Text = "states worked"

        'ButtonQuit
        Me.ButtonQuit.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.ButtonQuit.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.ButtonQuit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonQuit.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.ButtonQuit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ButtonQuit.Location = New System.Drawing.Point(672, 224)
        Me.ButtonQuit.Margin = New System.Windows.Forms.Padding(0)
        Me.ButtonQuit.Name = "ButtonQuit"
        Me.ButtonQuit.Size = New System.Drawing.Size(82, 26)
        Me.ButtonQuit.TabIndex = 206
        Me.ButtonQuit.TabStop = False
        Me.ButtonQuit.Text = "shut down"
        Me.ButtonQuit.UseVisualStyleBackColor = False

        'ButtonOther
        Me.ButtonOther.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.ButtonOther.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.ButtonOther.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.ButtonOther.Location = New System.Drawing.Point(576, 224)
        Me.ButtonOther.Margin = New System.Windows.Forms.Padding(0)
        Me.ButtonOther.Name = "ButtonOther"
        Me.ButtonOther.Size = New System.Drawing.Size(86, 26)
        Me.ButtonOther.TabIndex = 205
        Me.ButtonOther.TabStop = False
        Me.ButtonOther.Text = "other stuff"
        Me.ButtonOther.UseVisualStyleBackColor = False

        'ButtonSetup
        Me.ButtonSetup.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.ButtonSetup.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.ButtonSetup.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.ButtonSetup.Location = New System.Drawing.Point(446, 224)
        Me.ButtonSetup.Margin = New System.Windows.Forms.Padding(0)
        Me.ButtonSetup.Name = "ButtonSetup"
        Me.ButtonSetup.Size = New System.Drawing.Size(52, 26)
        Me.ButtonSetup.TabIndex = 204
        Me.ButtonSetup.TabStop = False
        Me.ButtonSetup.Text = "setup"
        Me.ButtonSetup.UseVisualStyleBackColor = False

        'ButtonAwards
        Me.ButtonAwards.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.ButtonAwards.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.ButtonAwards.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.ButtonAwards.Location = New System.Drawing.Point(360, 224)
        Me.ButtonAwards.Margin = New System.Windows.Forms.Padding(0)
        Me.ButtonAwards.Name = "ButtonAwards"
        Me.ButtonAwards.Size = New System.Drawing.Size(68, 26)
        Me.ButtonAwards.TabIndex = 203
        Me.ButtonAwards.TabStop = False
        Me.ButtonAwards.Text = "awards"
        Me.ButtonAwards.UseVisualStyleBackColor = False

        'ButtonDetail
        Me.ButtonDetail.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.ButtonDetail.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.ButtonDetail.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.ButtonDetail.Location = New System.Drawing.Point(278, 222)
        Me.ButtonDetail.Margin = New System.Windows.Forms.Padding(0)
        Me.ButtonDetail.Name = "ButtonDetail"
        Me.ButtonDetail.Size = New System.Drawing.Size(58, 26)
        Me.ButtonDetail.TabIndex = 202
        Me.ButtonDetail.TabStop = False
        Me.ButtonDetail.Text = "details"
        Me.ButtonDetail.UseVisualStyleBackColor = False

        'ButtonDel
        Me.ButtonDel.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.ButtonDel.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.ButtonDel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.ButtonDel.Location = New System.Drawing.Point(200, 220)
        Me.ButtonDel.Margin = New System.Windows.Forms.Padding(0)
        Me.ButtonDel.Name = "ButtonDel"
        Me.ButtonDel.Size = New System.Drawing.Size(56, 26)
        Me.ButtonDel.TabIndex = 200
        Me.ButtonDel.TabStop = False
        Me.ButtonDel.Text = "delete"
        Me.ButtonDel.UseVisualStyleBackColor = False

        'ButtonAdd
        Me.ButtonAdd.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.ButtonAdd.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.ButtonAdd.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.ButtonAdd.Location = New System.Drawing.Point(12, 218)
        Me.ButtonAdd.Margin = New System.Windows.Forms.Padding(0)
        Me.ButtonAdd.Name = "ButtonAdd"
        Me.ButtonAdd.Size = New System.Drawing.Size(82, 26)
        Me.ButtonAdd.TabIndex = 198
        Me.ButtonAdd.TabStop = False
        Me.ButtonAdd.Text = "&add to log"
        Me.ButtonAdd.UseVisualStyleBackColor = False

        'LabCall
        Me.LabCall.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabCall.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.LabCall.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabCall.Location = New System.Drawing.Point(11, 94)
        Me.LabCall.Margin = New System.Windows.Forms.Padding(0)
        Me.LabCall.Name = "LabCall"
        Me.LabCall.Size = New System.Drawing.Size(37, 26)
        Me.LabCall.TabIndex = 197
        Me.LabCall.Text = "call"

        'TbMyReptToThem
        Me.TbMyReptToThem.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.TbMyReptToThem.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TbMyReptToThem.Location = New System.Drawing.Point(466, 190)
        Me.TbMyReptToThem.Margin = New System.Windows.Forms.Padding(0)
        Me.TbMyReptToThem.MaxLength = 20
        Me.TbMyReptToThem.Name = "TbMyReptToThem"
        Me.TbMyReptToThem.Size = New System.Drawing.Size(154, 26)
        Me.TbMyReptToThem.TabIndex = 4
        Me.TbMyReptToThem.WordWrap = False

        'LabMyReptToThem
        Me.LabMyReptToThem.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabMyReptToThem.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.LabMyReptToThem.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabMyReptToThem.Location = New System.Drawing.Point(322, 190)
        Me.LabMyReptToThem.Margin = New System.Windows.Forms.Padding(0)
        Me.LabMyReptToThem.Name = "LabMyReptToThem"
        Me.LabMyReptToThem.Size = New System.Drawing.Size(140, 26)
        Me.LabMyReptToThem.TabIndex = 196
        Me.LabMyReptToThem.Text = "my report to them"

        'TbTheirReptToMe
        Me.TbTheirReptToMe.AcceptsReturn = True
        Me.TbTheirReptToMe.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.TbTheirReptToMe.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TbTheirReptToMe.Location = New System.Drawing.Point(150, 189)
        Me.TbTheirReptToMe.Margin = New System.Windows.Forms.Padding(0)
        Me.TbTheirReptToMe.MaxLength = 20
        Me.TbTheirReptToMe.Name = "TbTheirReptToMe"
        Me.TbTheirReptToMe.Size = New System.Drawing.Size(154, 26)
        Me.TbTheirReptToMe.TabIndex = 3
        Me.TbTheirReptToMe.WordWrap = False

        'LabTheirReptToMe
        Me.LabTheirReptToMe.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabTheirReptToMe.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.LabTheirReptToMe.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabTheirReptToMe.Location = New System.Drawing.Point(10, 189)
        Me.LabTheirReptToMe.Margin = New System.Windows.Forms.Padding(0)
        Me.LabTheirReptToMe.Name = "LabTheirReptToMe"
        Me.LabTheirReptToMe.Size = New System.Drawing.Size(136, 26)
        Me.LabTheirReptToMe.TabIndex = 195
        Me.LabTheirReptToMe.Text = "their report to me"

        'LabTime
        Me.LabTime.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabTime.BackColor = System.Drawing.Color.White
        Me.LabTime.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabTime.Location = New System.Drawing.Point(706, 157)
        Me.LabTime.Margin = New System.Windows.Forms.Padding(0)
        Me.LabTime.Name = "LabTime"
        Me.LabTime.Size = New System.Drawing.Size(58, 26)
        Me.LabTime.TabIndex = 193
        Me.LabTime.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

        'TbNotes
        Me.TbNotes.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.TbNotes.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TbNotes.Location = New System.Drawing.Point(72, 157)
        Me.TbNotes.Margin = New System.Windows.Forms.Padding(0)
        Me.TbNotes.MaxLength = 120
        Me.TbNotes.Multiline = True
        Me.TbNotes.Name = "TbNotes"
        Me.TbNotes.Size = New System.Drawing.Size(626, 26)
        Me.TbNotes.TabIndex = 2
        Me.TbNotes.WordWrap = False

        'LabNotes
        Me.LabNotes.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabNotes.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.LabNotes.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabNotes.Location = New System.Drawing.Point(11, 157)
        Me.LabNotes.Margin = New System.Windows.Forms.Padding(0)
        Me.LabNotes.Name = "LabNotes"
        Me.LabNotes.Size = New System.Drawing.Size(54, 26)
        Me.LabNotes.TabIndex = 192
        Me.LabNotes.Text = "notes"

        'LabLogName
        Me.LabLogName.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabLogName.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(229, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.LabLogName.Location = New System.Drawing.Point(12, 6)
        Me.LabLogName.Margin = New System.Windows.Forms.Padding(0)
        Me.LabLogName.Name = "LabLogName"
        Me.LabLogName.Size = New System.Drawing.Size(698, 26)
        Me.LabLogName.TabIndex = 191

        'ButtonResetTime
        Me.ButtonResetTime.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.ButtonResetTime.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.ButtonResetTime.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.ButtonResetTime.FlatAppearance.BorderSize = 0
        Me.ButtonResetTime.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.ButtonResetTime.Location = New System.Drawing.Point(667, 94)
        Me.ButtonResetTime.Margin = New System.Windows.Forms.Padding(0)
        Me.ButtonResetTime.Name = "ButtonResetTime"
        Me.ButtonResetTime.Size = New System.Drawing.Size(95, 26)
        Me.ButtonResetTime.TabIndex = 190
        Me.ButtonResetTime.TabStop = False
        Me.ButtonResetTime.Text = "update time"
        Me.ButtonResetTime.UseVisualStyleBackColor = False

        'LabLocal
        Me.LabLocal.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabLocal.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.LabLocal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabLocal.Location = New System.Drawing.Point(428, 93)
        Me.LabLocal.Margin = New System.Windows.Forms.Padding(0)
        Me.LabLocal.Name = "LabLocal"
        Me.LabLocal.Size = New System.Drawing.Size(52, 26)
        Me.LabLocal.TabIndex = 189
        Me.LabLocal.Text = "Local"

        'LabUtc
        Me.LabUtc.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabUtc.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.LabUtc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabUtc.Location = New System.Drawing.Point(188, 93)
        Me.LabUtc.Margin = New System.Windows.Forms.Padding(0)
        Me.LabUtc.Name = "LabUtc"
        Me.LabUtc.Size = New System.Drawing.Size(34, 26)
        Me.LabUtc.TabIndex = 177
        Me.LabUtc.Text = "utc"

        'TbLocTime
        Me.TbLocTime.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.TbLocTime.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TbLocTime.Location = New System.Drawing.Point(578, 92)
        Me.TbLocTime.Margin = New System.Windows.Forms.Padding(0)
        Me.TbLocTime.MaxLength = 5
        Me.TbLocTime.Name = "TbLocTime"
        Me.TbLocTime.Size = New System.Drawing.Size(52, 26)
        Me.TbLocTime.TabIndex = 184
        Me.TbLocTime.TabStop = False
        Me.TbLocTime.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TbLocTime.WordWrap = False

        'TbLocDate
        Me.TbLocDate.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.TbLocDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TbLocDate.Location = New System.Drawing.Point(482, 93)
        Me.TbLocDate.Margin = New System.Windows.Forms.Padding(0)
        Me.TbLocDate.MaxLength = 13
        Me.TbLocDate.Name = "TbLocDate"
        Me.TbLocDate.Size = New System.Drawing.Size(90, 26)
        Me.TbLocDate.TabIndex = 183
        Me.TbLocDate.TabStop = False
        Me.TbLocDate.Text = "1999-12-31"
        Me.TbLocDate.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TbLocDate.WordWrap = False

        'TbUtcTime
        Me.TbUtcTime.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.TbUtcTime.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TbUtcTime.Location = New System.Drawing.Point(320, 94)
        Me.TbUtcTime.Margin = New System.Windows.Forms.Padding(0)
        Me.TbUtcTime.MaxLength = 5
        Me.TbUtcTime.Name = "TbUtcTime"
        Me.TbUtcTime.Size = New System.Drawing.Size(52, 26)
        Me.TbUtcTime.TabIndex = 185
        Me.TbUtcTime.TabStop = False
        Me.TbUtcTime.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TbUtcTime.WordWrap = False

        'TbUtcDate
        Me.TbUtcDate.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.TbUtcDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TbUtcDate.Location = New System.Drawing.Point(224, 93)
        Me.TbUtcDate.Margin = New System.Windows.Forms.Padding(0)
        Me.TbUtcDate.MaxLength = 10
        Me.TbUtcDate.Name = "TbUtcDate"
        Me.TbUtcDate.Size = New System.Drawing.Size(90, 26)
        Me.TbUtcDate.TabIndex = 184
        Me.TbUtcDate.TabStop = False
        Me.TbUtcDate.Text = "1999-12-31"
        Me.TbUtcDate.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TbUtcDate.WordWrap = False

        'TbCall
        Me.TbCall.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.TbCall.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TbCall.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TbCall.Location = New System.Drawing.Point(52, 94)
        Me.TbCall.Margin = New System.Windows.Forms.Padding(0)
        Me.TbCall.MaxLength = 16
        Me.TbCall.Name = "TbCall"
        Me.TbCall.Size = New System.Drawing.Size(128, 26)
        Me.TbCall.TabIndex = 1
        Me.TbCall.WordWrap = False

        'ListView1
        Me.ListView1.Activation = System.Windows.Forms.ItemActivation.OneClick
        Me.ListView1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.ListView1.BackColor = System.Drawing.Color.Wheat
        Me.ListView1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ListView1.FullRowSelect = True
        Me.ListView1.GridLines = True
        Me.ListView1.HideSelection = False
        Me.ListView1.LabelWrap = False
        Me.ListView1.Location = New System.Drawing.Point(11, 40)
        Me.ListView1.Margin = New System.Windows.Forms.Padding(0)
        Me.ListView1.MultiSelect = False
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(756, 44)
        Me.ListView1.Sorting = System.Windows.Forms.SortOrder.Descending
        Me.ListView1.TabIndex = 182
        Me.ListView1.TabStop = False
        Me.ListView1.UseCompatibleStateImageBehavior = False
        Me.ListView1.View = System.Windows.Forms.View.Details

        'LabRtEdge
        Me.LabRtEdge.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabRtEdge.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LabRtEdge.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabRtEdge.Location = New System.Drawing.Point(764, 200)
        Me.LabRtEdge.Margin = New System.Windows.Forms.Padding(0)
        Me.LabRtEdge.Name = "LabRtEdge"
        Me.LabRtEdge.Size = New System.Drawing.Size(11, 32)
        Me.LabRtEdge.TabIndex = 650

        'PicBoxLeftBlowUp
        Me.PicBoxLeftBlowUp.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.PicBoxLeftBlowUp.BackColor = System.Drawing.Color.Black
        Me.PicBoxLeftBlowUp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PicBoxLeftBlowUp.Location = New System.Drawing.Point(120, 368)
        Me.PicBoxLeftBlowUp.Margin = New System.Windows.Forms.Padding(0)
        Me.PicBoxLeftBlowUp.Name = "PicBoxLeftBlowUp"
        Me.PicBoxLeftBlowUp.Size = New System.Drawing.Size(270, 158)
        Me.PicBoxLeftBlowUp.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicBoxLeftBlowUp.TabIndex = 651
        Me.PicBoxLeftBlowUp.TabStop = False

        'PicBoxSun
        Me.PicBoxSun.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.PicBoxSun.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.PicBoxSun.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PicBoxSun.Location = New System.Drawing.Point(716, 408)
        Me.PicBoxSun.Margin = New System.Windows.Forms.Padding(0)
        Me.PicBoxSun.Name = "PicBoxSun"
        Me.PicBoxSun.Size = New System.Drawing.Size(52, 30)
        Me.PicBoxSun.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicBoxSun.TabIndex = 652
        Me.PicBoxSun.TabStop = False

        'PicBoxBandChart
        Me.PicBoxBandChart.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.PicBoxBandChart.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.PicBoxBandChart.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PicBoxBandChart.Location = New System.Drawing.Point(14, 448)
        Me.PicBoxBandChart.Margin = New System.Windows.Forms.Padding(0)
        Me.PicBoxBandChart.Name = "PicBoxBandChart"
        Me.PicBoxBandChart.Size = New System.Drawing.Size(52, 30)
        Me.PicBoxBandChart.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicBoxBandChart.TabIndex = 653
        Me.PicBoxBandChart.TabStop = False

        'PicBoxMap
        Me.PicBoxMap.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.PicBoxMap.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.PicBoxMap.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PicBoxMap.Location = New System.Drawing.Point(716, 444)
        Me.PicBoxMap.Margin = New System.Windows.Forms.Padding(0)
        Me.PicBoxMap.Name = "PicBoxMap"
        Me.PicBoxMap.Size = New System.Drawing.Size(52, 30)
        Me.PicBoxMap.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicBoxMap.TabIndex = 654
        Me.PicBoxMap.TabStop = False

        'PicBoxMyBooks
        Me.PicBoxMyBooks.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.PicBoxMyBooks.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.PicBoxMyBooks.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PicBoxMyBooks.Location = New System.Drawing.Point(12, 492)
        Me.PicBoxMyBooks.Margin = New System.Windows.Forms.Padding(0)
        Me.PicBoxMyBooks.Name = "PicBoxMyBooks"
        Me.PicBoxMyBooks.Size = New System.Drawing.Size(52, 30)
        Me.PicBoxMyBooks.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicBoxMyBooks.TabIndex = 655
        Me.PicBoxMyBooks.TabStop = False

        'PicBoxClear
        Me.PicBoxClear.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.PicBoxClear.BackColor = System.Drawing.Color.Black
        Me.PicBoxClear.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PicBoxClear.Location = New System.Drawing.Point(716, 480)
        Me.PicBoxClear.Margin = New System.Windows.Forms.Padding(0)
        Me.PicBoxClear.Name = "PicBoxClear"
        Me.PicBoxClear.Size = New System.Drawing.Size(52, 30)
        Me.PicBoxClear.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicBoxClear.TabIndex = 656
        Me.PicBoxClear.TabStop = False

        'LabBand
        Me.LabBand.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabBand.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.LabBand.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabBand.Location = New System.Drawing.Point(14, 334)
        Me.LabBand.Margin = New System.Windows.Forms.Padding(0)
        Me.LabBand.Name = "LabBand"
        Me.LabBand.Size = New System.Drawing.Size(54, 26)
        Me.LabBand.TabIndex = 669
        Me.LabBand.Text = "band"

        'LabMode
        Me.LabMode.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabMode.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.LabMode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabMode.Location = New System.Drawing.Point(188, 334)
        Me.LabMode.Margin = New System.Windows.Forms.Padding(0)
        Me.LabMode.Name = "LabMode"
        Me.LabMode.Size = New System.Drawing.Size(52, 26)
        Me.LabMode.TabIndex = 670
        Me.LabMode.Text = "mode"

        'LabBear
        Me.LabBear.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabBear.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.LabBear.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabBear.Location = New System.Drawing.Point(530, 334)
        Me.LabBear.Margin = New System.Windows.Forms.Padding(0)
        Me.LabBear.Name = "LabBear"
        Me.LabBear.Size = New System.Drawing.Size(66, 26)
        Me.LabBear.TabIndex = 674
        Me.LabBear.Text = "bearing"

        'PicBoxDxSpots
        Me.PicBoxDxSpots.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.PicBoxDxSpots.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.PicBoxDxSpots.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PicBoxDxSpots.Location = New System.Drawing.Point(14, 408)
        Me.PicBoxDxSpots.Margin = New System.Windows.Forms.Padding(0)
        Me.PicBoxDxSpots.Name = "PicBoxDxSpots"
        Me.PicBoxDxSpots.Size = New System.Drawing.Size(52, 30)
        Me.PicBoxDxSpots.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicBoxDxSpots.TabIndex = 675
        Me.PicBoxDxSpots.TabStop = False

        'PicBoxRightBlowUp
        Me.PicBoxRightBlowUp.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.PicBoxRightBlowUp.BackColor = System.Drawing.Color.Black
        Me.PicBoxRightBlowUp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PicBoxRightBlowUp.Location = New System.Drawing.Point(398, 368)
        Me.PicBoxRightBlowUp.Margin = New System.Windows.Forms.Padding(0)
        Me.PicBoxRightBlowUp.Name = "PicBoxRightBlowUp"
        Me.PicBoxRightBlowUp.Size = New System.Drawing.Size(270, 158)
        Me.PicBoxRightBlowUp.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicBoxRightBlowUp.TabIndex = 676
        Me.PicBoxRightBlowUp.TabStop = False
        Me.PicBoxRightBlowUp.WaitOnLoad = True

        'PicBoxStWk
        Me.PicBoxStWk.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.PicBoxStWk.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.PicBoxStWk.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PicBoxStWk.Location = New System.Drawing.Point(14, 368)
        Me.PicBoxStWk.Margin = New System.Windows.Forms.Padding(0)
        Me.PicBoxStWk.Name = "PicBoxStWk"
        Me.PicBoxStWk.Size = New System.Drawing.Size(54, 30)
        Me.PicBoxStWk.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicBoxStWk.TabIndex = 677
        Me.PicBoxStWk.TabStop = False

        'PicBoxLeftBlowUpInside
        Me.PicBoxLeftBlowUpInside.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.PicBoxLeftBlowUpInside.BackColor = System.Drawing.Color.Black
        Me.PicBoxLeftBlowUpInside.Location = New System.Drawing.Point(770, 4)
        Me.PicBoxLeftBlowUpInside.Margin = New System.Windows.Forms.Padding(0)
        Me.PicBoxLeftBlowUpInside.Name = "PicBoxLeftBlowUpInside"
        Me.PicBoxLeftBlowUpInside.Size = New System.Drawing.Size(10, 30)
        Me.PicBoxLeftBlowUpInside.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicBoxLeftBlowUpInside.TabIndex = 681
        Me.PicBoxLeftBlowUpInside.TabStop = False

        'PicBoxRightBlowUpInside
        Me.PicBoxRightBlowUpInside.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.PicBoxRightBlowUpInside.BackColor = System.Drawing.Color.Black
        Me.PicBoxRightBlowUpInside.Location = New System.Drawing.Point(770, 46)
        Me.PicBoxRightBlowUpInside.Margin = New System.Windows.Forms.Padding(0)
        Me.PicBoxRightBlowUpInside.Name = "PicBoxRightBlowUpInside"
        Me.PicBoxRightBlowUpInside.Size = New System.Drawing.Size(10, 30)
        Me.PicBoxRightBlowUpInside.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicBoxRightBlowUpInside.TabIndex = 682
        Me.PicBoxRightBlowUpInside.TabStop = False

        'ListViewRightDxSpots
        Me.ListViewRightDxSpots.BackColor = System.Drawing.Color.Wheat
        Me.ListViewRightDxSpots.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ListViewRightDxSpots.Enabled = False
        Me.ListViewRightDxSpots.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListViewRightDxSpots.FullRowSelect = True
        Me.ListViewRightDxSpots.GridLines = True
        Me.ListViewRightDxSpots.HideSelection = False
        Me.ListViewRightDxSpots.LabelWrap = False
        Me.ListViewRightDxSpots.Location = New System.Drawing.Point(762, 338)
        Me.ListViewRightDxSpots.Margin = New System.Windows.Forms.Padding(0)
        Me.ListViewRightDxSpots.MultiSelect = False
        Me.ListViewRightDxSpots.Name = "ListViewRightDxSpots"
        Me.ListViewRightDxSpots.Size = New System.Drawing.Size(10, 16)
        Me.ListViewRightDxSpots.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.ListViewRightDxSpots.TabIndex = 683
        Me.ListViewRightDxSpots.TabStop = False
        Me.ListViewRightDxSpots.UseCompatibleStateImageBehavior = False
        Me.ListViewRightDxSpots.View = System.Windows.Forms.View.Details

        'LabNaAdr
        Me.LabNaAdr.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabNaAdr.BackColor = System.Drawing.Color.Wheat
        Me.LabNaAdr.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabNaAdr.Location = New System.Drawing.Point(10, 124)
        Me.LabNaAdr.Margin = New System.Windows.Forms.Padding(0)
        Me.LabNaAdr.Name = "LabNaAdr"
        Me.LabNaAdr.Size = New System.Drawing.Size(754, 26)
        Me.LabNaAdr.TabIndex = 684

        'PicBoxGrLnMap
        Me.PicBoxGrLnMap.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.PicBoxGrLnMap.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.PicBoxGrLnMap.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PicBoxGrLnMap.Location = New System.Drawing.Point(716, 370)
        Me.PicBoxGrLnMap.Margin = New System.Windows.Forms.Padding(0)
        Me.PicBoxGrLnMap.Name = "PicBoxGrLnMap"
        Me.PicBoxGrLnMap.Size = New System.Drawing.Size(52, 30)
        Me.PicBoxGrLnMap.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicBoxGrLnMap.TabIndex = 685
        Me.PicBoxGrLnMap.TabStop = False

        'ButtonQ2
        Me.ButtonQ2.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.ButtonQ2.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.ButtonQ2.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonQ2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.ButtonQ2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ButtonQ2.Location = New System.Drawing.Point(398, 92)
        Me.ButtonQ2.Margin = New System.Windows.Forms.Padding(0)
        Me.ButtonQ2.Name = "ButtonQ2"
        Me.ButtonQ2.Size = New System.Drawing.Size(20, 26)
        Me.ButtonQ2.TabIndex = 686
        Me.ButtonQ2.TabStop = False
        Me.ButtonQ2.Text = "?"
        Me.ButtonQ2.UseVisualStyleBackColor = False

        'ButtonQ1
        Me.ButtonQ1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.ButtonQ1.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.ButtonQ1.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonQ1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.ButtonQ1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ButtonQ1.Location = New System.Drawing.Point(740, 6)
        Me.ButtonQ1.Margin = New System.Windows.Forms.Padding(0)
        Me.ButtonQ1.Name = "ButtonQ1"
        Me.ButtonQ1.Size = New System.Drawing.Size(26, 26)
        Me.ButtonQ1.TabIndex = 687
        Me.ButtonQ1.TabStop = False
        Me.ButtonQ1.Text = "?"
        Me.ButtonQ1.UseVisualStyleBackColor = False

        'ButtonRep
        Me.ButtonRep.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.ButtonRep.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.ButtonRep.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.ButtonRep.Location = New System.Drawing.Point(120, 220)
        Me.ButtonRep.Margin = New System.Windows.Forms.Padding(0)
        Me.ButtonRep.Name = "ButtonRep"
        Me.ButtonRep.Padding = New System.Windows.Forms.Padding(5)
        Me.ButtonRep.Size = New System.Drawing.Size(62, 26)
        Me.ButtonRep.TabIndex = 688
        Me.ButtonRep.TabStop = False
        Me.ButtonRep.Text = "replace"
        Me.ButtonRep.UseVisualStyleBackColor = False

        'TbTop
        Me.TbTop.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.TbTop.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(229, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TbTop.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TbTop.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TbTop.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TbTop.Location = New System.Drawing.Point(718, 8)
        Me.TbTop.Margin = New System.Windows.Forms.Padding(0)
        Me.TbTop.MaxLength = 6
        Me.TbTop.Name = "TbTop"
        Me.TbTop.ShortcutsEnabled = False
        Me.TbTop.Size = New System.Drawing.Size(12, 26)
        Me.TbTop.TabIndex = 0
        Me.TbTop.Visible = False
        Me.TbTop.WordWrap = False

        'LabBlkLine
        Me.LabBlkLine.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabBlkLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.LabBlkLine.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabBlkLine.Location = New System.Drawing.Point(12, 316)
        Me.LabBlkLine.Margin = New System.Windows.Forms.Padding(0)
        Me.LabBlkLine.Name = "LabBlkLine"
        Me.LabBlkLine.Size = New System.Drawing.Size(756, 12)
        Me.LabBlkLine.TabIndex = 689

        'LabXmtrLocL
        Me.LabXmtrLocL.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabXmtrLocL.BackColor = System.Drawing.Color.Black
        Me.LabXmtrLocL.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabXmtrLocL.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabXmtrLocL.ForeColor = System.Drawing.Color.White
        Me.LabXmtrLocL.Location = New System.Drawing.Point(126, 496)
        Me.LabXmtrLocL.Margin = New System.Windows.Forms.Padding(0)
        Me.LabXmtrLocL.Name = "LabXmtrLocL"
        Me.LabXmtrLocL.Size = New System.Drawing.Size(114, 26)
        Me.LabXmtrLocL.TabIndex = 690
        Me.LabXmtrLocL.Text = "Xmtr location"
        Me.LabXmtrLocL.TextAlign = System.Drawing.ContentAlignment.MiddleLeft

        'LabXmtrLocR
        Me.LabXmtrLocR.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabXmtrLocR.BackColor = System.Drawing.Color.Black
        Me.LabXmtrLocR.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabXmtrLocR.ForeColor = System.Drawing.Color.White
        Me.LabXmtrLocR.Location = New System.Drawing.Point(402, 496)
        Me.LabXmtrLocR.Margin = New System.Windows.Forms.Padding(0)
        Me.LabXmtrLocR.Name = "LabXmtrLocR"
        Me.LabXmtrLocR.Size = New System.Drawing.Size(105, 26)
        Me.LabXmtrLocR.TabIndex = 691
        Me.LabXmtrLocR.Text = "Xmtr location"
        Me.LabXmtrLocR.TextAlign = System.Drawing.ContentAlignment.MiddleLeft

        'FormMm
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(229, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.CancelButton = Me.ButtonQuit
        Me.ClientSize = New System.Drawing.Size(778, 533)
        Me.Controls.Add(Me.LabXmtrLocR)
        Me.Controls.Add(Me.LabXmtrLocL)
        Me.Controls.Add(Me.LabBlkLine)
        Me.Controls.Add(Me.TbTop)
        Me.Controls.Add(Me.ButtonRep)
        Me.Controls.Add(Me.ButtonQ1)
        Me.Controls.Add(Me.ButtonQ2)
        Me.Controls.Add(Me.PicBoxGrLnMap)
        Me.Controls.Add(Me.LabNaAdr)
        Me.Controls.Add(Me.ListViewRightDxSpots)
        Me.Controls.Add(Me.PicBoxRightBlowUpInside)
        Me.Controls.Add(Me.PicBoxLeftBlowUpInside)
        Me.Controls.Add(Me.PicBoxStWk)
        Me.Controls.Add(Me.PicBoxRightBlowUp)
        Me.Controls.Add(Me.PicBoxDxSpots)
        Me.Controls.Add(Me.LabBear)
        Me.Controls.Add(Me.LabMode)
        Me.Controls.Add(Me.LabBand)
        Me.Controls.Add(Me.PicBoxClear)
        Me.Controls.Add(Me.PicBoxMyBooks)
        Me.Controls.Add(Me.PicBoxMap)
        Me.Controls.Add(Me.PicBoxBandChart)
        Me.Controls.Add(Me.PicBoxSun)
        Me.Controls.Add(Me.PicBoxLeftBlowUp)
        Me.Controls.Add(Me.LabRtEdge)
        Me.Controls.Add(Me.LabBot)
        Me.Controls.Add(Me.LabDup)
        Me.Controls.Add(Me.LabBearX)
        Me.Controls.Add(Me.ButtonHelp)
        Me.Controls.Add(Me.TbFreq)
        Me.Controls.Add(Me.LabFreq)
        Me.Controls.Add(Me.LabQsosX)
        Me.Controls.Add(Me.LabArrlX)
        Me.Controls.Add(Me.LabQsos)
        Me.Controls.Add(Me.LabArrl)
        Me.Controls.Add(Me.LabWacX)
        Me.Controls.Add(Me.LabGridX)
        Me.Controls.Add(Me.LabWac)
        Me.Controls.Add(Me.LabGrid)
        Me.Controls.Add(Me.LabWazX)
        Me.Controls.Add(Me.LabWaz)
        Me.Controls.Add(Me.LabItuX)
        Me.Controls.Add(Me.LabCountyX)
        Me.Controls.Add(Me.LabItu)
        Me.Controls.Add(Me.LabCounty)
        Me.Controls.Add(Me.LabWpxX)
        Me.Controls.Add(Me.LabDxccX)
        Me.Controls.Add(Me.LabWasX)
        Me.Controls.Add(Me.LabWpx)
        Me.Controls.Add(Me.LabDxcc)
        Me.Controls.Add(Me.ComboMode)
        Me.Controls.Add(Me.ComboBand)
        Me.Controls.Add(Me.LabWas)
        Me.Controls.Add(Me.ButtonQuit)
        Me.Controls.Add(Me.ButtonOther)
        Me.Controls.Add(Me.ButtonSetup)
        Me.Controls.Add(Me.ButtonAwards)
        Me.Controls.Add(Me.ButtonDetail)
        Me.Controls.Add(Me.ButtonDel)
        Me.Controls.Add(Me.ButtonAdd)
        Me.Controls.Add(Me.LabCall)
        Me.Controls.Add(Me.TbMyReptToThem)
        Me.Controls.Add(Me.LabMyReptToThem)
        Me.Controls.Add(Me.TbTheirReptToMe)
        Me.Controls.Add(Me.LabTheirReptToMe)
        Me.Controls.Add(Me.LabTime)
        Me.Controls.Add(Me.TbNotes)
        Me.Controls.Add(Me.LabNotes)
        Me.Controls.Add(Me.LabLogName)
        Me.Controls.Add(Me.ButtonResetTime)
        Me.Controls.Add(Me.LabLocal)
        Me.Controls.Add(Me.LabUtc)
        Me.Controls.Add(Me.TbLocTime)
        Me.Controls.Add(Me.TbLocDate)
        Me.Controls.Add(Me.TbUtcTime)
        Me.Controls.Add(Me.TbUtcDate)
        Me.Controls.Add(Me.TbCall)
        Me.Controls.Add(Me.ListView1)
        Me.Controls.Add(Me.ListView2)
        Me.Controls.Add(Me.ListViewLeftDxSpots)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.MaximizeBox = False
        Me.Name = "FormMm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "MicroLog  ..  Free Logging Program from KX9ZZ"
        CType(Me.PicBoxLeftBlowUp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicBoxSun, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicBoxBandChart, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicBoxMap, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicBoxMyBooks, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicBoxClear, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicBoxDxSpots, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicBoxRightBlowUp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicBoxStWk, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicBoxLeftBlowUpInside, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicBoxRightBlowUpInside, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicBoxGrLnMap, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
