<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormPck1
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormPck1))
        Me.ButtonCancel = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.LabTb = New System.Windows.Forms.Label()
        Me.LabMes = New System.Windows.Forms.Label()
        Me.PbNoFocus = New System.Windows.Forms.PictureBox()
        Me.TbDummy = New System.Windows.Forms.TextBox()
        Me.LabBot = New System.Windows.Forms.Label()
        Me.LabMesOuter = New System.Windows.Forms.Label()
        CType(Me.PbNoFocus, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ButtonCancel
        '
        Me.ButtonCancel.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.ButtonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonCancel.Location = New System.Drawing.Point(410, 232)
        Me.ButtonCancel.Margin = New System.Windows.Forms.Padding(6, 8, 6, 8)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(84, 28)
        Me.ButtonCancel.TabIndex = 1
        Me.ButtonCancel.TabStop = False
        Me.ButtonCancel.Text = "cancel"
        Me.ButtonCancel.UseVisualStyleBackColor = False
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Button1.Location = New System.Drawing.Point(14, 232)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(42, 28)
        Me.Button1.TabIndex = 32
        Me.Button1.TabStop = False
        Me.Button1.Text = "1"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Button2.Location = New System.Drawing.Point(64, 232)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(42, 28)
        Me.Button2.TabIndex = 33
        Me.Button2.TabStop = False
        Me.Button2.Text = "2"
        Me.Button2.UseVisualStyleBackColor = False
        '
        'Button3
        '
        Me.Button3.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Button3.Location = New System.Drawing.Point(114, 232)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(42, 28)
        Me.Button3.TabIndex = 34
        Me.Button3.TabStop = False
        Me.Button3.Text = "3"
        Me.Button3.UseVisualStyleBackColor = False
        '
        'Button4
        '
        Me.Button4.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Button4.Location = New System.Drawing.Point(164, 232)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(42, 28)
        Me.Button4.TabIndex = 35
        Me.Button4.TabStop = False
        Me.Button4.Text = "4"
        Me.Button4.UseVisualStyleBackColor = False
        '
        'Button5
        '
        Me.Button5.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Button5.Location = New System.Drawing.Point(214, 232)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(42, 28)
        Me.Button5.TabIndex = 36
        Me.Button5.TabStop = False
        Me.Button5.Text = "5"
        Me.Button5.UseVisualStyleBackColor = False
        '
        'Button6
        '
        Me.Button6.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Button6.Location = New System.Drawing.Point(266, 232)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(42, 28)
        Me.Button6.TabIndex = 37
        Me.Button6.TabStop = False
        Me.Button6.Text = "6"
        Me.Button6.UseVisualStyleBackColor = False
        '
        'LabTb
        '
        Me.LabTb.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(229, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.LabTb.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabTb.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabTb.ForeColor = System.Drawing.Color.Black
        Me.LabTb.Location = New System.Drawing.Point(14, 8)
        Me.LabTb.Name = "LabTb"
        Me.LabTb.Size = New System.Drawing.Size(480, 26)
        Me.LabTb.TabIndex = 39
        Me.LabTb.Text = "  Pick a country .. "
        Me.LabTb.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabMes
        '
        Me.LabMes.BackColor = System.Drawing.Color.White
        Me.LabMes.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabMes.Location = New System.Drawing.Point(16, 44)
        Me.LabMes.Name = "LabMes"
        Me.LabMes.Size = New System.Drawing.Size(478, 168)
        Me.LabMes.TabIndex = 40
        '
        'PbNoFocus
        '
        Me.PbNoFocus.BackColor = System.Drawing.Color.Black
        Me.PbNoFocus.Location = New System.Drawing.Point(328, 232)
        Me.PbNoFocus.Name = "PbNoFocus"
        Me.PbNoFocus.Size = New System.Drawing.Size(13, 26)
        Me.PbNoFocus.TabIndex = 41
        Me.PbNoFocus.TabStop = False
        '
        'TbDummy
        '
        Me.TbDummy.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.TbDummy.BackColor = System.Drawing.Color.Gray
        Me.TbDummy.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TbDummy.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TbDummy.Location = New System.Drawing.Point(348, 232)
        Me.TbDummy.Margin = New System.Windows.Forms.Padding(0)
        Me.TbDummy.MaxLength = 3
        Me.TbDummy.Name = "TbDummy"
        Me.TbDummy.Size = New System.Drawing.Size(18, 26)
        Me.TbDummy.TabIndex = 669
        Me.TbDummy.Text = "X"
        Me.TbDummy.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TbDummy.WordWrap = False
        '
        'LabBot
        '
        Me.LabBot.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabBot.BackColor = System.Drawing.Color.Black
        Me.LabBot.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabBot.Location = New System.Drawing.Point(334, 218)
        Me.LabBot.Margin = New System.Windows.Forms.Padding(0)
        Me.LabBot.Name = "LabBot"
        Me.LabBot.Size = New System.Drawing.Size(25, 10)
        Me.LabBot.TabIndex = 670
        '
        'LabMesOuter
        '
        Me.LabMesOuter.BackColor = System.Drawing.Color.White
        Me.LabMesOuter.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabMesOuter.Location = New System.Drawing.Point(374, 230)
        Me.LabMesOuter.Name = "LabMesOuter"
        Me.LabMesOuter.Size = New System.Drawing.Size(23, 26)
        Me.LabMesOuter.TabIndex = 671
        '
        'FormPck1
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.Black
        Me.CancelButton = Me.ButtonCancel
        Me.ClientSize = New System.Drawing.Size(514, 272)
        Me.ControlBox = False
        Me.Controls.Add(Me.LabMesOuter)
        Me.Controls.Add(Me.LabBot)
        Me.Controls.Add(Me.TbDummy)
        Me.Controls.Add(Me.PbNoFocus)
        Me.Controls.Add(Me.LabMes)
        Me.Controls.Add(Me.LabTb)
        Me.Controls.Add(Me.Button6)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.ButtonCancel)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormPck1"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        CType(Me.PbNoFocus, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ButtonCancel As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents LabTb As System.Windows.Forms.Label
    Friend WithEvents LabMes As System.Windows.Forms.Label
    Friend WithEvents PbNoFocus As PictureBox
    Friend WithEvents TbDummy As TextBox
    Friend WithEvents LabBot As Label
    Friend WithEvents LabMesOuter As Label
End Class
