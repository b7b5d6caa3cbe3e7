<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FormRac
  Inherits System.Windows.Forms.Form

  'Form overrides dispose to clean up the component list.
  <System.Diagnostics.DebuggerNonUserCode()>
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
  <System.Diagnostics.DebuggerStepThrough()>
  Private Sub InitializeComponent()
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormRac))
    Me.ButtonExit = New System.Windows.Forms.Button()
    Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
    Me.ButtonRacEn = New System.Windows.Forms.Button()
    Me.LabRac = New System.Windows.Forms.Label()
    Me.ButtonRacDis = New System.Windows.Forms.Button()
    Me.ButtonBmaDis = New System.Windows.Forms.Button()
    Me.ButtonBmaEn = New System.Windows.Forms.Button()
    Me.LabBma = New System.Windows.Forms.Label()
    Me.LinkLabRac = New System.Windows.Forms.LinkLabel()
    Me.LinkLabBma = New System.Windows.Forms.LinkLabel()
    Me.ButtonRacAdd = New System.Windows.Forms.Button()
    Me.ButtonBmaAdd = New System.Windows.Forms.Button()
    Me.LabStatus = New System.Windows.Forms.Label()
    Me.ButtonQm = New System.Windows.Forms.Button()
    Me.LabBot = New System.Windows.Forms.Label()
    Me.PanelNoFoc = New System.Windows.Forms.Panel()
    Me.LabHint = New System.Windows.Forms.Label()
    Me.TbDummy = New System.Windows.Forms.TextBox()
    Me.LabRtEdge = New System.Windows.Forms.Label()
    Me.ButtonQrzAdd = New System.Windows.Forms.Button()
    Me.LinkLabQrz = New System.Windows.Forms.LinkLabel()
    Me.ButtonQrzDis = New System.Windows.Forms.Button()
    Me.ButtonQrzEn = New System.Windows.Forms.Button()
    Me.LabQrz = New System.Windows.Forms.Label()
    Me.PanelImage = New System.Windows.Forms.Panel()
    Me.PicBoxRbq = New System.Windows.Forms.PictureBox()
    Me.PanelLogin = New System.Windows.Forms.Panel()
    Me.ButtonLoginLogin = New System.Windows.Forms.Button()
    Me.TbLoginPw = New System.Windows.Forms.TextBox()
    Me.TbLoginUn = New System.Windows.Forms.TextBox()
    Me.LabLoginPw = New System.Windows.Forms.Label()
    Me.LabLoginUn = New System.Windows.Forms.Label()
    Me.LabLoginHd = New System.Windows.Forms.Label()
    Me.TbSrqcFld = New System.Windows.Forms.TextBox()
    Me.LabSample = New System.Windows.Forms.Label()
    Me.PanelImage.SuspendLayout()
    CType(Me.PicBoxRbq, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.PanelLogin.SuspendLayout()
    Me.SuspendLayout()
    '
    'ButtonExit
    '
    Me.ButtonExit.Anchor = System.Windows.Forms.AnchorStyles.None
    Me.ButtonExit.BackColor = System.Drawing.SystemColors.ButtonFace
    Me.ButtonExit.DialogResult = System.Windows.Forms.DialogResult.Cancel
    Me.ButtonExit.FlatStyle = System.Windows.Forms.FlatStyle.System
    Me.ButtonExit.Location = New System.Drawing.Point(555, 541)
    Me.ButtonExit.Margin = New System.Windows.Forms.Padding(0)
    Me.ButtonExit.Name = "ButtonExit"
    Me.ButtonExit.Size = New System.Drawing.Size(217, 26)
    Me.ButtonExit.TabIndex = 2
    Me.ButtonExit.TabStop = False
    Me.ButtonExit.Text = "go back to the main screen"
    Me.ButtonExit.UseVisualStyleBackColor = False
    '
    'OpenFileDialog1
    '
    Me.OpenFileDialog1.FileName = "OpenFileDialog1"
    '
    'ButtonRacEn
    '
    Me.ButtonRacEn.Anchor = System.Windows.Forms.AnchorStyles.None
    Me.ButtonRacEn.BackColor = System.Drawing.SystemColors.ButtonFace
    Me.ButtonRacEn.DialogResult = System.Windows.Forms.DialogResult.Cancel
    Me.ButtonRacEn.FlatStyle = System.Windows.Forms.FlatStyle.System
    Me.ButtonRacEn.Location = New System.Drawing.Point(325, 367)
    Me.ButtonRacEn.Margin = New System.Windows.Forms.Padding(0)
    Me.ButtonRacEn.Name = "ButtonRacEn"
    Me.ButtonRacEn.Size = New System.Drawing.Size(90, 26)
    Me.ButtonRacEn.TabIndex = 20
    Me.ButtonRacEn.TabStop = False
    Me.ButtonRacEn.Text = "Enable"
    Me.ButtonRacEn.UseVisualStyleBackColor = False
    '
    'LabRac
    '
    Me.LabRac.Anchor = System.Windows.Forms.AnchorStyles.None
    Me.LabRac.BackColor = System.Drawing.SystemColors.Window
    Me.LabRac.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.LabRac.Location = New System.Drawing.Point(42, 368)
    Me.LabRac.Margin = New System.Windows.Forms.Padding(0)
    Me.LabRac.Name = "LabRac"
    Me.LabRac.Size = New System.Drawing.Size(271, 26)
    Me.LabRac.TabIndex = 21
    Me.LabRac.Text = " Radio Amateur Callbook  database"
    Me.LabRac.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'ButtonRacDis
    '
    Me.ButtonRacDis.Anchor = System.Windows.Forms.AnchorStyles.None
    Me.ButtonRacDis.BackColor = System.Drawing.SystemColors.ButtonFace
    Me.ButtonRacDis.DialogResult = System.Windows.Forms.DialogResult.Cancel
    Me.ButtonRacDis.FlatStyle = System.Windows.Forms.FlatStyle.System
    Me.ButtonRacDis.Location = New System.Drawing.Point(427, 367)
    Me.ButtonRacDis.Margin = New System.Windows.Forms.Padding(0)
    Me.ButtonRacDis.Name = "ButtonRacDis"
    Me.ButtonRacDis.Size = New System.Drawing.Size(90, 26)
    Me.ButtonRacDis.TabIndex = 19
    Me.ButtonRacDis.TabStop = False
    Me.ButtonRacDis.Text = "Disable"
    Me.ButtonRacDis.UseVisualStyleBackColor = False
    '
    'ButtonBmaDis
    '
    Me.ButtonBmaDis.Anchor = System.Windows.Forms.AnchorStyles.None
    Me.ButtonBmaDis.BackColor = System.Drawing.SystemColors.ButtonFace
    Me.ButtonBmaDis.DialogResult = System.Windows.Forms.DialogResult.Cancel
    Me.ButtonBmaDis.FlatStyle = System.Windows.Forms.FlatStyle.System
    Me.ButtonBmaDis.Location = New System.Drawing.Point(426, 402)
    Me.ButtonBmaDis.Margin = New System.Windows.Forms.Padding(0)
    Me.ButtonBmaDis.Name = "ButtonBmaDis"
    Me.ButtonBmaDis.Size = New System.Drawing.Size(90, 26)
    Me.ButtonBmaDis.TabIndex = 14
    Me.ButtonBmaDis.TabStop = False
    Me.ButtonBmaDis.Text = "Disable"
    Me.ButtonBmaDis.UseVisualStyleBackColor = False
    '
    'ButtonBmaEn
    '
    Me.ButtonBmaEn.Anchor = System.Windows.Forms.AnchorStyles.None
    Me.ButtonBmaEn.BackColor = System.Drawing.SystemColors.ButtonFace
    Me.ButtonBmaEn.DialogResult = System.Windows.Forms.DialogResult.Cancel
    Me.ButtonBmaEn.FlatStyle = System.Windows.Forms.FlatStyle.System
    Me.ButtonBmaEn.Location = New System.Drawing.Point(324, 402)
    Me.ButtonBmaEn.Margin = New System.Windows.Forms.Padding(0)
    Me.ButtonBmaEn.Name = "ButtonBmaEn"
    Me.ButtonBmaEn.Size = New System.Drawing.Size(90, 26)
    Me.ButtonBmaEn.TabIndex = 15
    Me.ButtonBmaEn.TabStop = False
    Me.ButtonBmaEn.Text = "Enable"
    Me.ButtonBmaEn.UseVisualStyleBackColor = False
    '
    'LabBma
    '
    Me.LabBma.Anchor = System.Windows.Forms.AnchorStyles.None
    Me.LabBma.BackColor = System.Drawing.SystemColors.Window
    Me.LabBma.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.LabBma.Location = New System.Drawing.Point(41, 403)
    Me.LabBma.Margin = New System.Windows.Forms.Padding(0)
    Me.LabBma.Name = "LabBma"
    Me.LabBma.Size = New System.Drawing.Size(272, 26)
    Me.LabBma.TabIndex = 16
    Me.LabBma.Text = " Buckmaster's HamCall  database"
    Me.LabBma.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'LinkLabRac
    '
    Me.LinkLabRac.AutoSize = True
    Me.LinkLabRac.Location = New System.Drawing.Point(532, 370)
    Me.LinkLabRac.Name = "LinkLabRac"
    Me.LinkLabRac.Size = New System.Drawing.Size(105, 20)
    Me.LinkLabRac.TabIndex = 18
    Me.LinkLabRac.TabStop = True
    Me.LinkLabRac.Text = "RAC  website"
    Me.LinkLabRac.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'LinkLabBma
    '
    Me.LinkLabBma.AutoSize = True
    Me.LinkLabBma.Location = New System.Drawing.Point(532, 406)
    Me.LinkLabBma.Name = "LinkLabBma"
    Me.LinkLabBma.Size = New System.Drawing.Size(156, 20)
    Me.LinkLabBma.TabIndex = 13
    Me.LinkLabBma.TabStop = True
    Me.LinkLabBma.Text = "Buckmaster  website"
    Me.LinkLabBma.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'ButtonRacAdd
    '
    Me.ButtonRacAdd.Anchor = System.Windows.Forms.AnchorStyles.None
    Me.ButtonRacAdd.BackColor = System.Drawing.SystemColors.ButtonFace
    Me.ButtonRacAdd.DialogResult = System.Windows.Forms.DialogResult.Cancel
    Me.ButtonRacAdd.FlatStyle = System.Windows.Forms.FlatStyle.System
    Me.ButtonRacAdd.Location = New System.Drawing.Point(711, 371)
    Me.ButtonRacAdd.Margin = New System.Windows.Forms.Padding(0)
    Me.ButtonRacAdd.Name = "ButtonRacAdd"
    Me.ButtonRacAdd.Size = New System.Drawing.Size(38, 26)
    Me.ButtonRacAdd.TabIndex = 17
    Me.ButtonRacAdd.TabStop = False
    Me.ButtonRacAdd.Text = "$"
    Me.ButtonRacAdd.UseVisualStyleBackColor = False
    '
    'ButtonBmaAdd
    '
    Me.ButtonBmaAdd.Anchor = System.Windows.Forms.AnchorStyles.None
    Me.ButtonBmaAdd.BackColor = System.Drawing.SystemColors.ButtonFace
    Me.ButtonBmaAdd.DialogResult = System.Windows.Forms.DialogResult.Cancel
    Me.ButtonBmaAdd.FlatStyle = System.Windows.Forms.FlatStyle.System
    Me.ButtonBmaAdd.Location = New System.Drawing.Point(711, 407)
    Me.ButtonBmaAdd.Margin = New System.Windows.Forms.Padding(0)
    Me.ButtonBmaAdd.Name = "ButtonBmaAdd"
    Me.ButtonBmaAdd.Size = New System.Drawing.Size(38, 26)
    Me.ButtonBmaAdd.TabIndex = 12
    Me.ButtonBmaAdd.TabStop = False
    Me.ButtonBmaAdd.Text = "$"
    Me.ButtonBmaAdd.UseVisualStyleBackColor = False
    '
    'LabStatus
    '
    Me.LabStatus.Anchor = System.Windows.Forms.AnchorStyles.None
    Me.LabStatus.BackColor = System.Drawing.SystemColors.Window
    Me.LabStatus.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.LabStatus.Location = New System.Drawing.Point(29, 541)
    Me.LabStatus.Margin = New System.Windows.Forms.Padding(0)
    Me.LabStatus.Name = "LabStatus"
    Me.LabStatus.Size = New System.Drawing.Size(426, 26)
    Me.LabStatus.TabIndex = 4
    Me.LabStatus.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'ButtonQm
    '
    Me.ButtonQm.Anchor = System.Windows.Forms.AnchorStyles.None
    Me.ButtonQm.BackColor = System.Drawing.SystemColors.ButtonFace
    Me.ButtonQm.DialogResult = System.Windows.Forms.DialogResult.Cancel
    Me.ButtonQm.FlatStyle = System.Windows.Forms.FlatStyle.System
    Me.ButtonQm.Location = New System.Drawing.Point(487, 541)
    Me.ButtonQm.Margin = New System.Windows.Forms.Padding(0)
    Me.ButtonQm.Name = "ButtonQm"
    Me.ButtonQm.Size = New System.Drawing.Size(38, 26)
    Me.ButtonQm.TabIndex = 3
    Me.ButtonQm.TabStop = False
    Me.ButtonQm.Text = "?"
    Me.ButtonQm.UseVisualStyleBackColor = False
    '
    'LabBot
    '
    Me.LabBot.Anchor = System.Windows.Forms.AnchorStyles.None
    Me.LabBot.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(229, Byte), Integer), CType(CType(255, Byte), Integer))
    Me.LabBot.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.LabBot.Location = New System.Drawing.Point(29, 571)
    Me.LabBot.Margin = New System.Windows.Forms.Padding(0)
    Me.LabBot.Name = "LabBot"
    Me.LabBot.Size = New System.Drawing.Size(64, 10)
    Me.LabBot.TabIndex = 1
    '
    'PanelNoFoc
    '
    Me.PanelNoFoc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.PanelNoFoc.Location = New System.Drawing.Point(94, 518)
    Me.PanelNoFoc.Name = "PanelNoFoc"
    Me.PanelNoFoc.Size = New System.Drawing.Size(16, 10)
    Me.PanelNoFoc.TabIndex = 0
    '
    'LabHint
    '
    Me.LabHint.Anchor = System.Windows.Forms.AnchorStyles.None
    Me.LabHint.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(229, Byte), Integer), CType(CType(255, Byte), Integer))
    Me.LabHint.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.LabHint.Location = New System.Drawing.Point(33, 65)
    Me.LabHint.Margin = New System.Windows.Forms.Padding(0)
    Me.LabHint.Name = "LabHint"
    Me.LabHint.Size = New System.Drawing.Size(724, 26)
    Me.LabHint.TabIndex = 24
    Me.LabHint.Text = "(thedata.dat)  is probably in folder  ..  C: \ Program Files \ Radio Amateur Call" &
    "book \ data"
    Me.LabHint.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    '
    'TbDummy
    '
    Me.TbDummy.Anchor = System.Windows.Forms.AnchorStyles.None
    Me.TbDummy.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(229, Byte), Integer), CType(CType(255, Byte), Integer))
    Me.TbDummy.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.TbDummy.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
    Me.TbDummy.Location = New System.Drawing.Point(28, 503)
    Me.TbDummy.Margin = New System.Windows.Forms.Padding(0)
    Me.TbDummy.MaxLength = 3
    Me.TbDummy.Name = "TbDummy"
    Me.TbDummy.Size = New System.Drawing.Size(18, 26)
    Me.TbDummy.TabIndex = 5
    Me.TbDummy.Text = "X"
    Me.TbDummy.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    Me.TbDummy.WordWrap = False
    '
    'LabRtEdge
    '
    Me.LabRtEdge.Anchor = System.Windows.Forms.AnchorStyles.None
    Me.LabRtEdge.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(229, Byte), Integer), CType(CType(255, Byte), Integer))
    Me.LabRtEdge.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.LabRtEdge.Location = New System.Drawing.Point(773, 61)
    Me.LabRtEdge.Margin = New System.Windows.Forms.Padding(0)
    Me.LabRtEdge.Name = "LabRtEdge"
    Me.LabRtEdge.Size = New System.Drawing.Size(11, 31)
    Me.LabRtEdge.TabIndex = 23
    '
    'ButtonQrzAdd
    '
    Me.ButtonQrzAdd.Anchor = System.Windows.Forms.AnchorStyles.None
    Me.ButtonQrzAdd.BackColor = System.Drawing.SystemColors.ButtonFace
    Me.ButtonQrzAdd.DialogResult = System.Windows.Forms.DialogResult.Cancel
    Me.ButtonQrzAdd.FlatStyle = System.Windows.Forms.FlatStyle.System
    Me.ButtonQrzAdd.Location = New System.Drawing.Point(711, 445)
    Me.ButtonQrzAdd.Margin = New System.Windows.Forms.Padding(0)
    Me.ButtonQrzAdd.Name = "ButtonQrzAdd"
    Me.ButtonQrzAdd.Size = New System.Drawing.Size(38, 26)
    Me.ButtonQrzAdd.TabIndex = 7
    Me.ButtonQrzAdd.TabStop = False
    Me.ButtonQrzAdd.Text = "$"
    Me.ButtonQrzAdd.UseVisualStyleBackColor = False
    '
    'LinkLabQrz
    '
    Me.LinkLabQrz.AutoSize = True
    Me.LinkLabQrz.Location = New System.Drawing.Point(532, 444)
    Me.LinkLabQrz.Name = "LinkLabQrz"
    Me.LinkLabQrz.Size = New System.Drawing.Size(105, 20)
    Me.LinkLabQrz.TabIndex = 8
    Me.LinkLabQrz.TabStop = True
    Me.LinkLabQrz.Text = "QRZ  website"
    Me.LinkLabQrz.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'ButtonQrzDis
    '
    Me.ButtonQrzDis.Anchor = System.Windows.Forms.AnchorStyles.None
    Me.ButtonQrzDis.BackColor = System.Drawing.SystemColors.ButtonFace
    Me.ButtonQrzDis.DialogResult = System.Windows.Forms.DialogResult.Cancel
    Me.ButtonQrzDis.FlatStyle = System.Windows.Forms.FlatStyle.System
    Me.ButtonQrzDis.Location = New System.Drawing.Point(426, 440)
    Me.ButtonQrzDis.Margin = New System.Windows.Forms.Padding(0)
    Me.ButtonQrzDis.Name = "ButtonQrzDis"
    Me.ButtonQrzDis.Size = New System.Drawing.Size(90, 26)
    Me.ButtonQrzDis.TabIndex = 9
    Me.ButtonQrzDis.TabStop = False
    Me.ButtonQrzDis.Text = "Disable"
    Me.ButtonQrzDis.UseVisualStyleBackColor = False
    '
    'ButtonQrzEn
    '
    Me.ButtonQrzEn.Anchor = System.Windows.Forms.AnchorStyles.None
    Me.ButtonQrzEn.BackColor = System.Drawing.SystemColors.ButtonFace
    Me.ButtonQrzEn.DialogResult = System.Windows.Forms.DialogResult.Cancel
    Me.ButtonQrzEn.FlatStyle = System.Windows.Forms.FlatStyle.System
    Me.ButtonQrzEn.Location = New System.Drawing.Point(324, 440)
    Me.ButtonQrzEn.Margin = New System.Windows.Forms.Padding(0)
    Me.ButtonQrzEn.Name = "ButtonQrzEn"
    Me.ButtonQrzEn.Size = New System.Drawing.Size(90, 26)
    Me.ButtonQrzEn.TabIndex = 10
    Me.ButtonQrzEn.TabStop = False
    Me.ButtonQrzEn.Text = "Enable"
    Me.ButtonQrzEn.UseVisualStyleBackColor = False
    '
    'LabQrz
    '
    Me.LabQrz.Anchor = System.Windows.Forms.AnchorStyles.None
    Me.LabQrz.BackColor = System.Drawing.SystemColors.Window
    Me.LabQrz.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.LabQrz.Location = New System.Drawing.Point(41, 441)
    Me.LabQrz.Margin = New System.Windows.Forms.Padding(0)
    Me.LabQrz.Name = "LabQrz"
    Me.LabQrz.Size = New System.Drawing.Size(272, 26)
    Me.LabQrz.TabIndex = 11
    Me.LabQrz.Text = " QRZ website lookup"
    Me.LabQrz.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'PanelImage
    '
    Me.PanelImage.BackColor = System.Drawing.Color.Black
    Me.PanelImage.Controls.Add(Me.PicBoxRbq)
    Me.PanelImage.Location = New System.Drawing.Point(36, 104)
    Me.PanelImage.Name = "PanelImage"
    Me.PanelImage.Size = New System.Drawing.Size(240, 182)
    Me.PanelImage.TabIndex = 25
    '
    'PicBoxRbq
    '
    Me.PicBoxRbq.Anchor = System.Windows.Forms.AnchorStyles.None
    Me.PicBoxRbq.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.PicBoxRbq.Location = New System.Drawing.Point(58, 18)
    Me.PicBoxRbq.Margin = New System.Windows.Forms.Padding(0)
    Me.PicBoxRbq.Name = "PicBoxRbq"
    Me.PicBoxRbq.Size = New System.Drawing.Size(130, 146)
    Me.PicBoxRbq.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
    Me.PicBoxRbq.TabIndex = 614
    Me.PicBoxRbq.TabStop = False
    '
    'PanelLogin
    '
    Me.PanelLogin.BackColor = System.Drawing.SystemColors.Highlight
    Me.PanelLogin.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.PanelLogin.Controls.Add(Me.ButtonLoginLogin)
    Me.PanelLogin.Controls.Add(Me.TbLoginPw)
    Me.PanelLogin.Controls.Add(Me.TbLoginUn)
    Me.PanelLogin.Controls.Add(Me.LabLoginPw)
    Me.PanelLogin.Controls.Add(Me.LabLoginUn)
    Me.PanelLogin.Controls.Add(Me.LabLoginHd)
    Me.PanelLogin.Controls.Add(Me.TbSrqcFld)
    Me.PanelLogin.Location = New System.Drawing.Point(302, 108)
    Me.PanelLogin.Name = "PanelLogin"
    Me.PanelLogin.Size = New System.Drawing.Size(415, 182)
    Me.PanelLogin.TabIndex = 647
    '
    'ButtonLoginLogin
    '
    Me.ButtonLoginLogin.Anchor = System.Windows.Forms.AnchorStyles.None
    Me.ButtonLoginLogin.BackColor = System.Drawing.SystemColors.ButtonFace
    Me.ButtonLoginLogin.FlatStyle = System.Windows.Forms.FlatStyle.System
    Me.ButtonLoginLogin.Location = New System.Drawing.Point(21, 142)
    Me.ButtonLoginLogin.Name = "ButtonLoginLogin"
    Me.ButtonLoginLogin.Size = New System.Drawing.Size(66, 26)
    Me.ButtonLoginLogin.TabIndex = 662
    Me.ButtonLoginLogin.TabStop = False
    Me.ButtonLoginLogin.Text = "Login"
    Me.ButtonLoginLogin.UseVisualStyleBackColor = False
    '
    'TbLoginPw
    '
    Me.TbLoginPw.Anchor = System.Windows.Forms.AnchorStyles.None
    Me.TbLoginPw.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.TbLoginPw.Location = New System.Drawing.Point(392, 91)
    Me.TbLoginPw.MaxLength = 60
    Me.TbLoginPw.Name = "TbLoginPw"
    Me.TbLoginPw.Size = New System.Drawing.Size(16, 26)
    Me.TbLoginPw.TabIndex = 660
    Me.TbLoginPw.WordWrap = False
    '
    'TbLoginUn
    '
    Me.TbLoginUn.Anchor = System.Windows.Forms.AnchorStyles.None
    Me.TbLoginUn.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.TbLoginUn.Location = New System.Drawing.Point(392, 49)
    Me.TbLoginUn.MaxLength = 56
    Me.TbLoginUn.Name = "TbLoginUn"
    Me.TbLoginUn.Size = New System.Drawing.Size(17, 26)
    Me.TbLoginUn.TabIndex = 659
    Me.TbLoginUn.WordWrap = False
    '
    'LabLoginPw
    '
    Me.LabLoginPw.Anchor = System.Windows.Forms.AnchorStyles.None
    Me.LabLoginPw.BackColor = System.Drawing.SystemColors.Info
    Me.LabLoginPw.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.LabLoginPw.Location = New System.Drawing.Point(21, 91)
    Me.LabLoginPw.Name = "LabLoginPw"
    Me.LabLoginPw.Size = New System.Drawing.Size(365, 25)
    Me.LabLoginPw.TabIndex = 658
    Me.LabLoginPw.Text = "Enter your QRZ password  (paste may not work)"
    Me.LabLoginPw.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'LabLoginUn
    '
    Me.LabLoginUn.Anchor = System.Windows.Forms.AnchorStyles.None
    Me.LabLoginUn.BackColor = System.Drawing.SystemColors.Info
    Me.LabLoginUn.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.LabLoginUn.Location = New System.Drawing.Point(21, 50)
    Me.LabLoginUn.Name = "LabLoginUn"
    Me.LabLoginUn.Size = New System.Drawing.Size(365, 25)
    Me.LabLoginUn.TabIndex = 657
    Me.LabLoginUn.Text = "Enter your QRZ username"
    Me.LabLoginUn.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'LabLoginHd
    '
    Me.LabLoginHd.Anchor = System.Windows.Forms.AnchorStyles.None
    Me.LabLoginHd.BackColor = System.Drawing.SystemColors.Info
    Me.LabLoginHd.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.LabLoginHd.Location = New System.Drawing.Point(22, 12)
    Me.LabLoginHd.Name = "LabLoginHd"
    Me.LabLoginHd.Size = New System.Drawing.Size(363, 26)
    Me.LabLoginHd.TabIndex = 656
    Me.LabLoginHd.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    '
    'TbSrqcFld
    '
    Me.TbSrqcFld.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.TbSrqcFld.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
    Me.TbSrqcFld.Location = New System.Drawing.Point(-106, 200)
    Me.TbSrqcFld.MaxLength = 4
    Me.TbSrqcFld.Name = "TbSrqcFld"
    Me.TbSrqcFld.Size = New System.Drawing.Size(80, 26)
    Me.TbSrqcFld.TabIndex = 655
    Me.TbSrqcFld.TabStop = False
    Me.TbSrqcFld.WordWrap = False
    '
    'LabSample
    '
    Me.LabSample.Anchor = System.Windows.Forms.AnchorStyles.None
    Me.LabSample.BackColor = System.Drawing.SystemColors.Window
    Me.LabSample.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.LabSample.Location = New System.Drawing.Point(30, 590)
    Me.LabSample.Margin = New System.Windows.Forms.Padding(0)
    Me.LabSample.Name = "LabSample"
    Me.LabSample.Size = New System.Drawing.Size(426, 26)
    Me.LabSample.TabIndex = 648
    Me.LabSample.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'FormRac
    '
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
    Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(229, Byte), Integer), CType(CType(255, Byte), Integer))
    Me.CancelButton = Me.ButtonExit
    Me.ClientSize = New System.Drawing.Size(800, 639)
    Me.ControlBox = False
    Me.Controls.Add(Me.LabSample)
    Me.Controls.Add(Me.PanelLogin)
    Me.Controls.Add(Me.PanelImage)
    Me.Controls.Add(Me.ButtonQrzAdd)
    Me.Controls.Add(Me.LinkLabQrz)
    Me.Controls.Add(Me.ButtonQrzDis)
    Me.Controls.Add(Me.ButtonQrzEn)
    Me.Controls.Add(Me.LabQrz)
    Me.Controls.Add(Me.LabRtEdge)
    Me.Controls.Add(Me.TbDummy)
    Me.Controls.Add(Me.LabHint)
    Me.Controls.Add(Me.PanelNoFoc)
    Me.Controls.Add(Me.LabBot)
    Me.Controls.Add(Me.ButtonQm)
    Me.Controls.Add(Me.LabStatus)
    Me.Controls.Add(Me.ButtonBmaAdd)
    Me.Controls.Add(Me.ButtonRacAdd)
    Me.Controls.Add(Me.LinkLabBma)
    Me.Controls.Add(Me.LinkLabRac)
    Me.Controls.Add(Me.ButtonBmaDis)
    Me.Controls.Add(Me.ButtonBmaEn)
    Me.Controls.Add(Me.LabBma)
    Me.Controls.Add(Me.ButtonRacDis)
    Me.Controls.Add(Me.ButtonRacEn)
    Me.Controls.Add(Me.LabRac)
    Me.Controls.Add(Me.ButtonExit)
    Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
    Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
    Me.KeyPreview = True
    Me.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
    Me.MaximizeBox = False
    Me.Name = "FormRac"
    Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
    Me.PanelImage.ResumeLayout(False)
    CType(Me.PicBoxRbq, System.ComponentModel.ISupportInitialize).EndInit()
    Me.PanelLogin.ResumeLayout(False)
    Me.PanelLogin.PerformLayout()
    Me.ResumeLayout(False)
    Me.PerformLayout()

  End Sub

  Friend WithEvents ButtonExit As Button
  Friend WithEvents OpenFileDialog1 As OpenFileDialog
  Friend WithEvents ButtonRacEn As Button
  Friend WithEvents LabRac As Label
  Friend WithEvents ButtonRacDis As Button
  Friend WithEvents ButtonBmaDis As Button
  Friend WithEvents ButtonBmaEn As Button
  Friend WithEvents LabBma As Label
  Friend WithEvents LinkLabRac As LinkLabel
  Friend WithEvents LinkLabBma As LinkLabel
  Friend WithEvents ButtonRacAdd As Button
  Friend WithEvents ButtonBmaAdd As Button
  Friend WithEvents LabStatus As Label
  Friend WithEvents ButtonQm As Button
  Friend WithEvents LabBot As Label
  Friend WithEvents PanelNoFoc As Panel
  Friend WithEvents LabHint As Label
  Friend WithEvents TbDummy As TextBox
  Friend WithEvents LabRtEdge As Label
  Friend WithEvents ButtonQrzAdd As Button
  Friend WithEvents LinkLabQrz As LinkLabel
  Friend WithEvents ButtonQrzDis As Button
  Friend WithEvents ButtonQrzEn As Button
  Friend WithEvents LabQrz As Label
  Friend WithEvents PanelImage As Panel
  Friend WithEvents PicBoxRbq As PictureBox
  Friend WithEvents PanelLogin As Panel
  Friend WithEvents TbSrqcFld As TextBox
  Friend WithEvents LabLoginHd As Label
  Friend WithEvents LabLoginUn As Label
  Friend WithEvents LabLoginPw As Label
  Friend WithEvents TbLoginPw As TextBox
  Friend WithEvents TbLoginUn As TextBox
  Friend WithEvents ButtonLoginLogin As Button
  Friend WithEvents LabSample As Label
End Class
