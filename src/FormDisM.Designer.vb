<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormDisM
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormDisM))
        Me.ButtonExit = New System.Windows.Forms.Button()
        Me.PicBoxMap = New System.Windows.Forms.PictureBox()
        Me.LabBot = New System.Windows.Forms.Label()
        Me.RadButUsGr = New System.Windows.Forms.RadioButton()
        Me.RadButItu = New System.Windows.Forms.RadioButton()
        Me.RadButWoGr = New System.Windows.Forms.RadioButton()
        Me.RadButItuR = New System.Windows.Forms.RadioButton()
        Me.RadButCont = New System.Windows.Forms.RadioButton()
        Me.RadButCqWaz = New System.Windows.Forms.RadioButton()
        Me.TbDummy = New System.Windows.Forms.TextBox()
        Me.LabRtEdge = New System.Windows.Forms.Label()
        CType(Me.PicBoxMap, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ButtonExit
        '
        Me.ButtonExit.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.ButtonExit.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.ButtonExit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonExit.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.ButtonExit.Location = New System.Drawing.Point(546, 494)
        Me.ButtonExit.Margin = New System.Windows.Forms.Padding(0)
        Me.ButtonExit.Name = "ButtonExit"
        Me.ButtonExit.Size = New System.Drawing.Size(219, 26)
        Me.ButtonExit.TabIndex = 491
        Me.ButtonExit.TabStop = False
        Me.ButtonExit.Text = "go back to the main screen"
        Me.ButtonExit.UseVisualStyleBackColor = False
        '
        'PicBoxMap
        '
        Me.PicBoxMap.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.PicBoxMap.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PicBoxMap.Location = New System.Drawing.Point(16, 44)
        Me.PicBoxMap.Margin = New System.Windows.Forms.Padding(0)
        Me.PicBoxMap.Name = "PicBoxMap"
        Me.PicBoxMap.Size = New System.Drawing.Size(502, 240)
        Me.PicBoxMap.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicBoxMap.TabIndex = 494
        Me.PicBoxMap.TabStop = False
        '
        'LabBot
        '
        Me.LabBot.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabBot.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(229, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.LabBot.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabBot.Location = New System.Drawing.Point(8, 520)
        Me.LabBot.Margin = New System.Windows.Forms.Padding(0)
        Me.LabBot.Name = "LabBot"
        Me.LabBot.Size = New System.Drawing.Size(64, 10)
        Me.LabBot.TabIndex = 495
        '
        'RadButUsGr
        '
        Me.RadButUsGr.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.RadButUsGr.AutoSize = True
        Me.RadButUsGr.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RadButUsGr.Location = New System.Drawing.Point(16, 458)
        Me.RadButUsGr.Margin = New System.Windows.Forms.Padding(0)
        Me.RadButUsGr.Name = "RadButUsGr"
        Me.RadButUsGr.Size = New System.Drawing.Size(91, 24)
        Me.RadButUsGr.TabIndex = 497
        Me.RadButUsGr.Text = "US  grids"
        Me.RadButUsGr.UseVisualStyleBackColor = True
        '
        'RadButItu
        '
        Me.RadButItu.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.RadButItu.AutoSize = True
        Me.RadButItu.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RadButItu.Location = New System.Drawing.Point(16, 494)
        Me.RadButItu.Margin = New System.Windows.Forms.Padding(0)
        Me.RadButItu.Name = "RadButItu"
        Me.RadButItu.Size = New System.Drawing.Size(103, 24)
        Me.RadButItu.TabIndex = 498
        Me.RadButItu.Text = "ITU  zones"
        Me.RadButItu.UseVisualStyleBackColor = True
        '
        'RadButWoGr
        '
        Me.RadButWoGr.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.RadButWoGr.AutoSize = True
        Me.RadButWoGr.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RadButWoGr.Location = New System.Drawing.Point(174, 458)
        Me.RadButWoGr.Margin = New System.Windows.Forms.Padding(0)
        Me.RadButWoGr.Name = "RadButWoGr"
        Me.RadButWoGr.Size = New System.Drawing.Size(101, 24)
        Me.RadButWoGr.TabIndex = 499
        Me.RadButWoGr.Text = "world grids"
        Me.RadButWoGr.UseVisualStyleBackColor = True
        '
        'RadButItuR
        '
        Me.RadButItuR.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.RadButItuR.AutoSize = True
        Me.RadButItuR.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RadButItuR.Location = New System.Drawing.Point(176, 494)
        Me.RadButItuR.Margin = New System.Windows.Forms.Padding(0)
        Me.RadButItuR.Name = "RadButItuR"
        Me.RadButItuR.Size = New System.Drawing.Size(112, 24)
        Me.RadButItuR.TabIndex = 500
        Me.RadButItuR.Text = "ITU  regions"
        Me.RadButItuR.UseVisualStyleBackColor = True
        '
        'RadButCont
        '
        Me.RadButCont.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.RadButCont.AutoSize = True
        Me.RadButCont.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RadButCont.Location = New System.Drawing.Point(338, 458)
        Me.RadButCont.Margin = New System.Windows.Forms.Padding(0)
        Me.RadButCont.Name = "RadButCont"
        Me.RadButCont.Size = New System.Drawing.Size(100, 24)
        Me.RadButCont.TabIndex = 501
        Me.RadButCont.Text = "continents"
        Me.RadButCont.UseVisualStyleBackColor = True
        '
        'RadButCqWaz
        '
        Me.RadButCqWaz.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.RadButCqWaz.AutoSize = True
        Me.RadButCqWaz.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RadButCqWaz.Location = New System.Drawing.Point(338, 494)
        Me.RadButCqWaz.Margin = New System.Windows.Forms.Padding(0)
        Me.RadButCqWaz.Name = "RadButCqWaz"
        Me.RadButCqWaz.Size = New System.Drawing.Size(146, 24)
        Me.RadButCqWaz.TabIndex = 502
        Me.RadButCqWaz.Text = "CQ  (waz)  zones"
        Me.RadButCqWaz.UseVisualStyleBackColor = True
        '
        'TbDummy
        '
        Me.TbDummy.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.TbDummy.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(229, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TbDummy.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TbDummy.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TbDummy.Location = New System.Drawing.Point(498, 494)
        Me.TbDummy.Margin = New System.Windows.Forms.Padding(0)
        Me.TbDummy.MaxLength = 3
        Me.TbDummy.Name = "TbDummy"
        Me.TbDummy.Size = New System.Drawing.Size(18, 26)
        Me.TbDummy.TabIndex = 503
        Me.TbDummy.Text = "X"
        Me.TbDummy.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TbDummy.WordWrap = False
        '
        'LabRtEdge
        '
        Me.LabRtEdge.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabRtEdge.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(229, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.LabRtEdge.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabRtEdge.Location = New System.Drawing.Point(760, 10)
        Me.LabRtEdge.Margin = New System.Windows.Forms.Padding(0)
        Me.LabRtEdge.Name = "LabRtEdge"
        Me.LabRtEdge.Size = New System.Drawing.Size(11, 32)
        Me.LabRtEdge.TabIndex = 652
        '
        'FormDisM
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(229, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.CancelButton = Me.ButtonExit
        Me.ClientSize = New System.Drawing.Size(778, 533)
        Me.ControlBox = False
        Me.Controls.Add(Me.LabRtEdge)
        Me.Controls.Add(Me.TbDummy)
        Me.Controls.Add(Me.RadButCqWaz)
        Me.Controls.Add(Me.RadButCont)
        Me.Controls.Add(Me.RadButItuR)
        Me.Controls.Add(Me.RadButWoGr)
        Me.Controls.Add(Me.RadButItu)
        Me.Controls.Add(Me.RadButUsGr)
        Me.Controls.Add(Me.LabBot)
        Me.Controls.Add(Me.PicBoxMap)
        Me.Controls.Add(Me.ButtonExit)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.MaximizeBox = False
        Me.Name = "FormDisM"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "FormDisM"
        CType(Me.PicBoxMap, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents ButtonExit As Button
    Friend WithEvents PicBoxMap As PictureBox
    Friend WithEvents LabBot As Label
    Friend WithEvents RadButUsGr As RadioButton
    Friend WithEvents RadButItu As RadioButton
    Friend WithEvents RadButWoGr As RadioButton
    Friend WithEvents RadButItuR As RadioButton
    Friend WithEvents RadButCont As RadioButton
    Friend WithEvents RadButCqWaz As RadioButton
    Friend WithEvents TbDummy As TextBox
    Friend WithEvents LabRtEdge As Label
End Class
