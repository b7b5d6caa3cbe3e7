<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormNuCb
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormNuCb))
        Me.ButtonExit = New System.Windows.Forms.Button()
        Me.LabRunDt = New System.Windows.Forms.Label()
        Me.LabStartTi = New System.Windows.Forms.Label()
        Me.LabEndTi = New System.Windows.Forms.Label()
        Me.LabRpt1 = New System.Windows.Forms.Label()
        Me.LabRpt1Et = New System.Windows.Forms.Label()
        Me.LabRpt2Et = New System.Windows.Forms.Label()
        Me.LabRpt2 = New System.Windows.Forms.Label()
        Me.LabHdEt = New System.Windows.Forms.Label()
        Me.LabHd = New System.Windows.Forms.Label()
        Me.LabEnEt = New System.Windows.Forms.Label()
        Me.LabEn = New System.Windows.Forms.Label()
        Me.LabAmEt = New System.Windows.Forms.Label()
        Me.LabAm = New System.Windows.Forms.Label()
        Me.LabFinalEt = New System.Windows.Forms.Label()
        Me.LabFinal = New System.Windows.Forms.Label()
        Me.LabRpt1V = New System.Windows.Forms.Label()
        Me.LabRpt2V = New System.Windows.Forms.Label()
        Me.LabHdV = New System.Windows.Forms.Label()
        Me.LabEnV = New System.Windows.Forms.Label()
        Me.LabAmV = New System.Windows.Forms.Label()
        Me.LabFinalX = New System.Windows.Forms.Label()
        Me.LabTotCv = New System.Windows.Forms.Label()
        Me.LabTotC = New System.Windows.Forms.Label()
        Me.LabTotUv = New System.Windows.Forms.Label()
        Me.LabTotU = New System.Windows.Forms.Label()
        Me.LabTotV = New System.Windows.Forms.Label()
        Me.LabTot = New System.Windows.Forms.Label()
        Me.PanelNoFoc = New System.Windows.Forms.Panel()
        Me.LabBot = New System.Windows.Forms.Label()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.LabDone = New System.Windows.Forms.Label()
        Me.ButtonStart = New System.Windows.Forms.Button()
        Me.LabExpDtV = New System.Windows.Forms.Label()
        Me.LabExpDtEt = New System.Windows.Forms.Label()
        Me.LabExpDt = New System.Windows.Forms.Label()
        Me.TbDummy = New System.Windows.Forms.TextBox()
        Me.LabRtEdge = New System.Windows.Forms.Label()
        Me.ButtonQm = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'ButtonExit
        '
        Me.ButtonExit.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.ButtonExit.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.ButtonExit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonExit.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.ButtonExit.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonExit.Location = New System.Drawing.Point(550, 490)
        Me.ButtonExit.Margin = New System.Windows.Forms.Padding(0)
        Me.ButtonExit.Name = "ButtonExit"
        Me.ButtonExit.Size = New System.Drawing.Size(208, 26)
        Me.ButtonExit.TabIndex = 625
        Me.ButtonExit.TabStop = False
        Me.ButtonExit.Text = "go back to the main screen"
        Me.ButtonExit.UseVisualStyleBackColor = False
        '
        'LabRunDt
        '
        Me.LabRunDt.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabRunDt.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(229, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.LabRunDt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabRunDt.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabRunDt.Location = New System.Drawing.Point(14, 16)
        Me.LabRunDt.Margin = New System.Windows.Forms.Padding(0)
        Me.LabRunDt.Name = "LabRunDt"
        Me.LabRunDt.Size = New System.Drawing.Size(188, 26)
        Me.LabRunDt.TabIndex = 631
        Me.LabRunDt.Text = "Run date  =  "
        '
        'LabStartTi
        '
        Me.LabStartTi.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabStartTi.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.LabStartTi.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabStartTi.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabStartTi.Location = New System.Drawing.Point(298, 18)
        Me.LabStartTi.Margin = New System.Windows.Forms.Padding(0)
        Me.LabStartTi.Name = "LabStartTi"
        Me.LabStartTi.Size = New System.Drawing.Size(150, 26)
        Me.LabStartTi.TabIndex = 632
        Me.LabStartTi.Text = " start time  ..  "
        Me.LabStartTi.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LabEndTi
        '
        Me.LabEndTi.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabEndTi.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.LabEndTi.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabEndTi.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabEndTi.Location = New System.Drawing.Point(618, 20)
        Me.LabEndTi.Margin = New System.Windows.Forms.Padding(0)
        Me.LabEndTi.Name = "LabEndTi"
        Me.LabEndTi.Size = New System.Drawing.Size(138, 26)
        Me.LabEndTi.TabIndex = 633
        Me.LabEndTi.Text = " finished ..  "
        Me.LabEndTi.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LabRpt1
        '
        Me.LabRpt1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabRpt1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.LabRpt1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabRpt1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabRpt1.Location = New System.Drawing.Point(14, 132)
        Me.LabRpt1.Margin = New System.Windows.Forms.Padding(0)
        Me.LabRpt1.Name = "LabRpt1"
        Me.LabRpt1.Size = New System.Drawing.Size(448, 26)
        Me.LabRpt1.TabIndex = 635
        Me.LabRpt1.Text = " Validating the  Canadian  (amateur.txt)  file."
        '
        'LabRpt1Et
        '
        Me.LabRpt1Et.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabRpt1Et.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.LabRpt1Et.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabRpt1Et.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabRpt1Et.Location = New System.Drawing.Point(620, 132)
        Me.LabRpt1Et.Margin = New System.Windows.Forms.Padding(0)
        Me.LabRpt1Et.Name = "LabRpt1Et"
        Me.LabRpt1Et.Size = New System.Drawing.Size(138, 26)
        Me.LabRpt1Et.TabIndex = 636
        Me.LabRpt1Et.Text = " finished ..  "
        '
        'LabRpt2Et
        '
        Me.LabRpt2Et.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabRpt2Et.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.LabRpt2Et.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabRpt2Et.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabRpt2Et.Location = New System.Drawing.Point(620, 166)
        Me.LabRpt2Et.Margin = New System.Windows.Forms.Padding(0)
        Me.LabRpt2Et.Name = "LabRpt2Et"
        Me.LabRpt2Et.Size = New System.Drawing.Size(138, 26)
        Me.LabRpt2Et.TabIndex = 639
        Me.LabRpt2Et.Text = " finished ..  "
        '
        'LabRpt2
        '
        Me.LabRpt2.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabRpt2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.LabRpt2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabRpt2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabRpt2.Location = New System.Drawing.Point(14, 166)
        Me.LabRpt2.Margin = New System.Windows.Forms.Padding(0)
        Me.LabRpt2.Name = "LabRpt2"
        Me.LabRpt2.Size = New System.Drawing.Size(446, 26)
        Me.LabRpt2.TabIndex = 638
        Me.LabRpt2.Text = " Loading the  (amateur.txt)  file into the callbook database."
        '
        'LabHdEt
        '
        Me.LabHdEt.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabHdEt.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.LabHdEt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabHdEt.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabHdEt.Location = New System.Drawing.Point(620, 226)
        Me.LabHdEt.Margin = New System.Windows.Forms.Padding(0)
        Me.LabHdEt.Name = "LabHdEt"
        Me.LabHdEt.Size = New System.Drawing.Size(138, 26)
        Me.LabHdEt.TabIndex = 642
        Me.LabHdEt.Text = " finished ..  "
        '
        'LabHd
        '
        Me.LabHd.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabHd.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.LabHd.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabHd.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabHd.Location = New System.Drawing.Point(14, 226)
        Me.LabHd.Margin = New System.Windows.Forms.Padding(0)
        Me.LabHd.Name = "LabHd"
        Me.LabHd.Size = New System.Drawing.Size(446, 26)
        Me.LabHd.TabIndex = 641
        Me.LabHd.Text = " Loading the  FCC  (HD.DAT)  file into the database."
        '
        'LabEnEt
        '
        Me.LabEnEt.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabEnEt.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.LabEnEt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabEnEt.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabEnEt.Location = New System.Drawing.Point(620, 302)
        Me.LabEnEt.Margin = New System.Windows.Forms.Padding(0)
        Me.LabEnEt.Name = "LabEnEt"
        Me.LabEnEt.Size = New System.Drawing.Size(136, 26)
        Me.LabEnEt.TabIndex = 645
        Me.LabEnEt.Text = " finished ..  "
        '
        'LabEn
        '
        Me.LabEn.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabEn.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.LabEn.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabEn.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabEn.Location = New System.Drawing.Point(12, 302)
        Me.LabEn.Margin = New System.Windows.Forms.Padding(0)
        Me.LabEn.Name = "LabEn"
        Me.LabEn.Size = New System.Drawing.Size(448, 26)
        Me.LabEn.TabIndex = 644
        Me.LabEn.Text = " Loading the  FCC  (EN.DAT)  file into the database."
        '
        'LabAmEt
        '
        Me.LabAmEt.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabAmEt.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.LabAmEt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabAmEt.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabAmEt.Location = New System.Drawing.Point(620, 262)
        Me.LabAmEt.Margin = New System.Windows.Forms.Padding(0)
        Me.LabAmEt.Name = "LabAmEt"
        Me.LabAmEt.Size = New System.Drawing.Size(136, 26)
        Me.LabAmEt.TabIndex = 648
        Me.LabAmEt.Text = " finished ..  "
        '
        'LabAm
        '
        Me.LabAm.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabAm.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.LabAm.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabAm.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabAm.Location = New System.Drawing.Point(12, 262)
        Me.LabAm.Margin = New System.Windows.Forms.Padding(0)
        Me.LabAm.Name = "LabAm"
        Me.LabAm.Size = New System.Drawing.Size(450, 26)
        Me.LabAm.TabIndex = 647
        Me.LabAm.Text = " Loading the  FCC  (AM.DAT)  file into the database."
        '
        'LabFinalEt
        '
        Me.LabFinalEt.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabFinalEt.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.LabFinalEt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabFinalEt.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabFinalEt.Location = New System.Drawing.Point(622, 372)
        Me.LabFinalEt.Margin = New System.Windows.Forms.Padding(0)
        Me.LabFinalEt.Name = "LabFinalEt"
        Me.LabFinalEt.Size = New System.Drawing.Size(134, 26)
        Me.LabFinalEt.TabIndex = 651
        Me.LabFinalEt.Text = " finished ..  "
        '
        'LabFinal
        '
        Me.LabFinal.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabFinal.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.LabFinal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabFinal.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabFinal.Location = New System.Drawing.Point(8, 372)
        Me.LabFinal.Margin = New System.Windows.Forms.Padding(0)
        Me.LabFinal.Name = "LabFinal"
        Me.LabFinal.Size = New System.Drawing.Size(454, 26)
        Me.LabFinal.TabIndex = 650
        Me.LabFinal.Text = " Final processing    (hopefully 4 easy steps)."
        '
        'LabRpt1V
        '
        Me.LabRpt1V.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabRpt1V.BackColor = System.Drawing.Color.White
        Me.LabRpt1V.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabRpt1V.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabRpt1V.Location = New System.Drawing.Point(486, 134)
        Me.LabRpt1V.Margin = New System.Windows.Forms.Padding(0)
        Me.LabRpt1V.Name = "LabRpt1V"
        Me.LabRpt1V.Size = New System.Drawing.Size(100, 26)
        Me.LabRpt1V.TabIndex = 652
        Me.LabRpt1V.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LabRpt2V
        '
        Me.LabRpt2V.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabRpt2V.BackColor = System.Drawing.Color.White
        Me.LabRpt2V.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabRpt2V.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabRpt2V.Location = New System.Drawing.Point(486, 168)
        Me.LabRpt2V.Margin = New System.Windows.Forms.Padding(0)
        Me.LabRpt2V.Name = "LabRpt2V"
        Me.LabRpt2V.Size = New System.Drawing.Size(102, 26)
        Me.LabRpt2V.TabIndex = 653
        Me.LabRpt2V.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LabHdV
        '
        Me.LabHdV.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabHdV.BackColor = System.Drawing.Color.White
        Me.LabHdV.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabHdV.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabHdV.Location = New System.Drawing.Point(486, 228)
        Me.LabHdV.Margin = New System.Windows.Forms.Padding(0)
        Me.LabHdV.Name = "LabHdV"
        Me.LabHdV.Size = New System.Drawing.Size(102, 26)
        Me.LabHdV.TabIndex = 654
        Me.LabHdV.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LabEnV
        '
        Me.LabEnV.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabEnV.BackColor = System.Drawing.Color.White
        Me.LabEnV.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabEnV.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabEnV.Location = New System.Drawing.Point(484, 304)
        Me.LabEnV.Margin = New System.Windows.Forms.Padding(0)
        Me.LabEnV.Name = "LabEnV"
        Me.LabEnV.Size = New System.Drawing.Size(102, 26)
        Me.LabEnV.TabIndex = 655
        Me.LabEnV.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LabAmV
        '
        Me.LabAmV.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabAmV.BackColor = System.Drawing.Color.White
        Me.LabAmV.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabAmV.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabAmV.Location = New System.Drawing.Point(486, 264)
        Me.LabAmV.Margin = New System.Windows.Forms.Padding(0)
        Me.LabAmV.Name = "LabAmV"
        Me.LabAmV.Size = New System.Drawing.Size(100, 26)
        Me.LabAmV.TabIndex = 656
        Me.LabAmV.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LabFinalX
        '
        Me.LabFinalX.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabFinalX.BackColor = System.Drawing.Color.White
        Me.LabFinalX.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabFinalX.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabFinalX.Location = New System.Drawing.Point(482, 374)
        Me.LabFinalX.Margin = New System.Windows.Forms.Padding(0)
        Me.LabFinalX.Name = "LabFinalX"
        Me.LabFinalX.Size = New System.Drawing.Size(106, 26)
        Me.LabFinalX.TabIndex = 657
        Me.LabFinalX.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabTotCv
        '
        Me.LabTotCv.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabTotCv.BackColor = System.Drawing.Color.White
        Me.LabTotCv.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabTotCv.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabTotCv.Location = New System.Drawing.Point(150, 412)
        Me.LabTotCv.Margin = New System.Windows.Forms.Padding(0)
        Me.LabTotCv.Name = "LabTotCv"
        Me.LabTotCv.Size = New System.Drawing.Size(96, 26)
        Me.LabTotCv.TabIndex = 659
        Me.LabTotCv.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LabTotC
        '
        Me.LabTotC.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabTotC.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.LabTotC.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabTotC.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabTotC.Location = New System.Drawing.Point(12, 412)
        Me.LabTotC.Margin = New System.Windows.Forms.Padding(0)
        Me.LabTotC.Name = "LabTotC"
        Me.LabTotC.Size = New System.Drawing.Size(124, 26)
        Me.LabTotC.TabIndex = 658
        Me.LabTotC.Text = " Canadian calls"
        '
        'LabTotUv
        '
        Me.LabTotUv.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabTotUv.BackColor = System.Drawing.Color.White
        Me.LabTotUv.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabTotUv.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabTotUv.Location = New System.Drawing.Point(382, 412)
        Me.LabTotUv.Margin = New System.Windows.Forms.Padding(0)
        Me.LabTotUv.Name = "LabTotUv"
        Me.LabTotUv.Size = New System.Drawing.Size(96, 26)
        Me.LabTotUv.TabIndex = 661
        Me.LabTotUv.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LabTotU
        '
        Me.LabTotU.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabTotU.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.LabTotU.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabTotU.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabTotU.Location = New System.Drawing.Point(290, 412)
        Me.LabTotU.Margin = New System.Windows.Forms.Padding(0)
        Me.LabTotU.Name = "LabTotU"
        Me.LabTotU.Size = New System.Drawing.Size(80, 26)
        Me.LabTotU.TabIndex = 660
        Me.LabTotU.Text = " US calls"
        '
        'LabTotV
        '
        Me.LabTotV.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabTotV.BackColor = System.Drawing.Color.White
        Me.LabTotV.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabTotV.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabTotV.Location = New System.Drawing.Point(660, 414)
        Me.LabTotV.Margin = New System.Windows.Forms.Padding(0)
        Me.LabTotV.Name = "LabTotV"
        Me.LabTotV.Size = New System.Drawing.Size(96, 26)
        Me.LabTotV.TabIndex = 663
        Me.LabTotV.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LabTot
        '
        Me.LabTot.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabTot.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.LabTot.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabTot.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabTot.Location = New System.Drawing.Point(560, 414)
        Me.LabTot.Margin = New System.Windows.Forms.Padding(0)
        Me.LabTot.Name = "LabTot"
        Me.LabTot.Size = New System.Drawing.Size(92, 26)
        Me.LabTot.TabIndex = 662
        Me.LabTot.Text = " Total calls"
        '
        'PanelNoFoc
        '
        Me.PanelNoFoc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelNoFoc.Location = New System.Drawing.Point(426, 504)
        Me.PanelNoFoc.Name = "PanelNoFoc"
        Me.PanelNoFoc.Size = New System.Drawing.Size(12, 8)
        Me.PanelNoFoc.TabIndex = 665
        Me.PanelNoFoc.TabStop = True
        '
        'LabBot
        '
        Me.LabBot.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabBot.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(229, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.LabBot.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabBot.Location = New System.Drawing.Point(104, 502)
        Me.LabBot.Margin = New System.Windows.Forms.Padding(0)
        Me.LabBot.Name = "LabBot"
        Me.LabBot.Size = New System.Drawing.Size(48, 10)
        Me.LabBot.TabIndex = 666
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'LabDone
        '
        Me.LabDone.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabDone.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LabDone.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabDone.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabDone.Location = New System.Drawing.Point(198, 496)
        Me.LabDone.Margin = New System.Windows.Forms.Padding(0)
        Me.LabDone.Name = "LabDone"
        Me.LabDone.Size = New System.Drawing.Size(172, 26)
        Me.LabDone.TabIndex = 668
        Me.LabDone.Text = "Working"
        Me.LabDone.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'ButtonStart
        '
        Me.ButtonStart.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.ButtonStart.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.ButtonStart.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.ButtonStart.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonStart.Location = New System.Drawing.Point(14, 494)
        Me.ButtonStart.Margin = New System.Windows.Forms.Padding(0)
        Me.ButtonStart.Name = "ButtonStart"
        Me.ButtonStart.Size = New System.Drawing.Size(84, 26)
        Me.ButtonStart.TabIndex = 670
        Me.ButtonStart.TabStop = False
        Me.ButtonStart.Text = "Start"
        Me.ButtonStart.UseVisualStyleBackColor = False
        '
        'LabExpDtV
        '
        Me.LabExpDtV.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabExpDtV.BackColor = System.Drawing.Color.White
        Me.LabExpDtV.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabExpDtV.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabExpDtV.Location = New System.Drawing.Point(486, 78)
        Me.LabExpDtV.Margin = New System.Windows.Forms.Padding(0)
        Me.LabExpDtV.Name = "LabExpDtV"
        Me.LabExpDtV.Size = New System.Drawing.Size(100, 26)
        Me.LabExpDtV.TabIndex = 673
        Me.LabExpDtV.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LabExpDtEt
        '
        Me.LabExpDtEt.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabExpDtEt.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.LabExpDtEt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabExpDtEt.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabExpDtEt.Location = New System.Drawing.Point(620, 76)
        Me.LabExpDtEt.Margin = New System.Windows.Forms.Padding(0)
        Me.LabExpDtEt.Name = "LabExpDtEt"
        Me.LabExpDtEt.Size = New System.Drawing.Size(138, 26)
        Me.LabExpDtEt.TabIndex = 672
        Me.LabExpDtEt.Text = " finished ..  "
        '
        'LabExpDt
        '
        Me.LabExpDt.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabExpDt.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.LabExpDt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabExpDt.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabExpDt.Location = New System.Drawing.Point(16, 76)
        Me.LabExpDt.Margin = New System.Windows.Forms.Padding(0)
        Me.LabExpDt.Name = "LabExpDt"
        Me.LabExpDt.Size = New System.Drawing.Size(446, 26)
        Me.LabExpDt.TabIndex = 674
        Me.LabExpDt.Text = " Pre-processing           (percent done)"
        '
        'TbDummy
        '
        Me.TbDummy.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.TbDummy.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(229, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TbDummy.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TbDummy.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TbDummy.Location = New System.Drawing.Point(398, 496)
        Me.TbDummy.Margin = New System.Windows.Forms.Padding(0)
        Me.TbDummy.MaxLength = 3
        Me.TbDummy.Name = "TbDummy"
        Me.TbDummy.Size = New System.Drawing.Size(18, 26)
        Me.TbDummy.TabIndex = 719
        Me.TbDummy.Text = "X"
        Me.TbDummy.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TbDummy.WordWrap = False
        '
        'LabRtEdge
        '
        Me.LabRtEdge.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabRtEdge.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(229, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.LabRtEdge.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabRtEdge.Location = New System.Drawing.Point(762, 8)
        Me.LabRtEdge.Margin = New System.Windows.Forms.Padding(0)
        Me.LabRtEdge.Name = "LabRtEdge"
        Me.LabRtEdge.Size = New System.Drawing.Size(11, 32)
        Me.LabRtEdge.TabIndex = 718
        '
        'ButtonQm
        '
        Me.ButtonQm.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.ButtonQm.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.ButtonQm.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.ButtonQm.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonQm.Location = New System.Drawing.Point(510, 20)
        Me.ButtonQm.Margin = New System.Windows.Forms.Padding(0)
        Me.ButtonQm.Name = "ButtonQm"
        Me.ButtonQm.Size = New System.Drawing.Size(42, 26)
        Me.ButtonQm.TabIndex = 720
        Me.ButtonQm.TabStop = False
        Me.ButtonQm.Text = "?"
        Me.ButtonQm.UseVisualStyleBackColor = False
        '
        'FormNuCb
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(229, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.CancelButton = Me.ButtonExit
        Me.ClientSize = New System.Drawing.Size(778, 533)
        Me.ControlBox = False
        Me.Controls.Add(Me.ButtonQm)
        Me.Controls.Add(Me.TbDummy)
        Me.Controls.Add(Me.LabRtEdge)
        Me.Controls.Add(Me.LabExpDt)
        Me.Controls.Add(Me.LabExpDtV)
        Me.Controls.Add(Me.LabExpDtEt)
        Me.Controls.Add(Me.ButtonStart)
        Me.Controls.Add(Me.LabDone)
        Me.Controls.Add(Me.LabBot)
        Me.Controls.Add(Me.PanelNoFoc)
        Me.Controls.Add(Me.LabTotV)
        Me.Controls.Add(Me.LabTot)
        Me.Controls.Add(Me.LabTotUv)
        Me.Controls.Add(Me.LabTotU)
        Me.Controls.Add(Me.LabTotCv)
        Me.Controls.Add(Me.LabTotC)
        Me.Controls.Add(Me.LabFinalX)
        Me.Controls.Add(Me.LabAmV)
        Me.Controls.Add(Me.LabEnV)
        Me.Controls.Add(Me.LabHdV)
        Me.Controls.Add(Me.LabRpt2V)
        Me.Controls.Add(Me.LabRpt1V)
        Me.Controls.Add(Me.LabFinalEt)
        Me.Controls.Add(Me.LabFinal)
        Me.Controls.Add(Me.LabAmEt)
        Me.Controls.Add(Me.LabAm)
        Me.Controls.Add(Me.LabEnEt)
        Me.Controls.Add(Me.LabEn)
        Me.Controls.Add(Me.LabHdEt)
        Me.Controls.Add(Me.LabHd)
        Me.Controls.Add(Me.LabRpt2Et)
        Me.Controls.Add(Me.LabRpt2)
        Me.Controls.Add(Me.LabRpt1Et)
        Me.Controls.Add(Me.LabRpt1)
        Me.Controls.Add(Me.LabEndTi)
        Me.Controls.Add(Me.LabStartTi)
        Me.Controls.Add(Me.LabRunDt)
        Me.Controls.Add(Me.ButtonExit)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "FormNuCb"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "FormNuCb"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents ButtonExit As Button
    Friend WithEvents LabRunDt As Label
    Friend WithEvents LabStartTi As Label
    Friend WithEvents LabEndTi As Label
    Friend WithEvents LabRpt1 As Label
    Friend WithEvents LabRpt1Et As Label
    Friend WithEvents LabRpt2Et As Label
    Friend WithEvents LabRpt2 As Label
    Friend WithEvents LabHdEt As Label
    Friend WithEvents LabHd As Label
    Friend WithEvents LabEnEt As Label
    Friend WithEvents LabEn As Label
    Friend WithEvents LabAmEt As Label
    Friend WithEvents LabAm As Label
    Friend WithEvents LabFinalEt As Label
    Friend WithEvents LabFinal As Label
    Friend WithEvents LabRpt1V As Label
    Friend WithEvents LabRpt2V As Label
    Friend WithEvents LabHdV As Label
    Friend WithEvents LabEnV As Label
    Friend WithEvents LabAmV As Label
    Friend WithEvents LabFinalX As Label
    Friend WithEvents LabTotCv As Label
    Friend WithEvents LabTotC As Label
    Friend WithEvents LabTotUv As Label
    Friend WithEvents LabTotU As Label
    Friend WithEvents LabTotV As Label
    Friend WithEvents LabTot As Label
    Friend WithEvents PanelNoFoc As Panel
    Friend WithEvents LabBot As Label
    Friend WithEvents OpenFileDialog1 As OpenFileDialog
    Friend WithEvents LabDone As Label
    Friend WithEvents ButtonStart As Button
    Friend WithEvents LabExpDtV As Label
    Friend WithEvents LabExpDtEt As Label
    Friend WithEvents LabExpDt As Label
    Friend WithEvents TbDummy As TextBox
    Friend WithEvents LabRtEdge As Label
    Friend WithEvents ButtonQm As Button
End Class
