<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormMesB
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormMesB))
        Me.ButtonCancel = New System.Windows.Forms.Button()
        Me.LabTb = New System.Windows.Forms.Label()
        Me.ButtonYes = New System.Windows.Forms.Button()
        Me.ButtonNo = New System.Windows.Forms.Button()
        Me.LabEmNoFoc = New System.Windows.Forms.Label()
        Me.LabBot = New System.Windows.Forms.Label()
        Me.TbDummy = New System.Windows.Forms.TextBox()
        Me.TbMesOuter = New System.Windows.Forms.TextBox()
        Me.TbMes = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'ButtonCancel
        '
        Me.ButtonCancel.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.ButtonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonCancel.Location = New System.Drawing.Point(482, 274)
        Me.ButtonCancel.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(80, 26)
        Me.ButtonCancel.TabIndex = 0
        Me.ButtonCancel.Text = "cancel"
        Me.ButtonCancel.UseVisualStyleBackColor = False
        '
        'LabTb
        '
        Me.LabTb.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.LabTb.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabTb.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabTb.ForeColor = System.Drawing.Color.Black
        Me.LabTb.Location = New System.Drawing.Point(8, 6)
        Me.LabTb.Name = "LabTb"
        Me.LabTb.Size = New System.Drawing.Size(576, 26)
        Me.LabTb.TabIndex = 25
        Me.LabTb.Text = "  Message !"
        Me.LabTb.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ButtonYes
        '
        Me.ButtonYes.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.ButtonYes.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonYes.Location = New System.Drawing.Point(14, 272)
        Me.ButtonYes.Name = "ButtonYes"
        Me.ButtonYes.Size = New System.Drawing.Size(55, 26)
        Me.ButtonYes.TabIndex = 8
        Me.ButtonYes.TabStop = False
        Me.ButtonYes.Text = "&yes"
        Me.ButtonYes.UseVisualStyleBackColor = False
        '
        'ButtonNo
        '
        Me.ButtonNo.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.ButtonNo.Location = New System.Drawing.Point(156, 272)
        Me.ButtonNo.Name = "ButtonNo"
        Me.ButtonNo.Size = New System.Drawing.Size(55, 26)
        Me.ButtonNo.TabIndex = 31
        Me.ButtonNo.TabStop = False
        Me.ButtonNo.Text = "&no"
        Me.ButtonNo.UseVisualStyleBackColor = False
        '
        'LabEmNoFoc
        '
        Me.LabEmNoFoc.AutoSize = True
        Me.LabEmNoFoc.Location = New System.Drawing.Point(418, 278)
        Me.LabEmNoFoc.Name = "LabEmNoFoc"
        Me.LabEmNoFoc.Size = New System.Drawing.Size(0, 20)
        Me.LabEmNoFoc.TabIndex = 33
        '
        'LabBot
        '
        Me.LabBot.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabBot.BackColor = System.Drawing.Color.Black
        Me.LabBot.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabBot.Location = New System.Drawing.Point(412, 284)
        Me.LabBot.Margin = New System.Windows.Forms.Padding(0)
        Me.LabBot.Name = "LabBot"
        Me.LabBot.Size = New System.Drawing.Size(48, 10)
        Me.LabBot.TabIndex = 667
        '
        'TbDummy
        '
        Me.TbDummy.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.TbDummy.BackColor = System.Drawing.Color.Black
        Me.TbDummy.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TbDummy.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TbDummy.Location = New System.Drawing.Point(86, 274)
        Me.TbDummy.Margin = New System.Windows.Forms.Padding(0)
        Me.TbDummy.MaxLength = 3
        Me.TbDummy.Name = "TbDummy"
        Me.TbDummy.Size = New System.Drawing.Size(18, 26)
        Me.TbDummy.TabIndex = 668
        Me.TbDummy.WordWrap = False
        '
        'TbMesOuter
        '
        Me.TbMesOuter.BackColor = System.Drawing.SystemColors.Window
        Me.TbMesOuter.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TbMesOuter.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TbMesOuter.Location = New System.Drawing.Point(12, 38)
        Me.TbMesOuter.Multiline = True
        Me.TbMesOuter.Name = "TbMesOuter"
        Me.TbMesOuter.ReadOnly = True
        Me.TbMesOuter.Size = New System.Drawing.Size(568, 218)
        Me.TbMesOuter.TabIndex = 670
        Me.TbMesOuter.TabStop = False
        '
        'TbMes
        '
        Me.TbMes.BackColor = System.Drawing.SystemColors.Window
        Me.TbMes.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TbMes.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TbMes.Location = New System.Drawing.Point(250, 273)
        Me.TbMes.Margin = New System.Windows.Forms.Padding(3, 3, 50, 3)
        Me.TbMes.Multiline = True
        Me.TbMes.Name = "TbMes"
        Me.TbMes.ReadOnly = True
        Me.TbMes.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TbMes.Size = New System.Drawing.Size(54, 26)
        Me.TbMes.TabIndex = 669
        Me.TbMes.TabStop = False
        '
        'FormMesB
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.Blue
        Me.CancelButton = Me.ButtonCancel
        Me.ClientSize = New System.Drawing.Size(594, 317)
        Me.ControlBox = False
        Me.Controls.Add(Me.TbMesOuter)
        Me.Controls.Add(Me.TbMes)
        Me.Controls.Add(Me.TbDummy)
        Me.Controls.Add(Me.LabBot)
        Me.Controls.Add(Me.LabEmNoFoc)
        Me.Controls.Add(Me.ButtonNo)
        Me.Controls.Add(Me.ButtonYes)
        Me.Controls.Add(Me.LabTb)
        Me.Controls.Add(Me.ButtonCancel)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormMesB"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents ButtonCancel As Button
    Friend WithEvents LabTb As Label
    Friend WithEvents ButtonYes As Button
    Friend WithEvents ButtonNo As Button
    Friend WithEvents LabEmNoFoc As Label
    Friend WithEvents LabBot As Label
    Friend WithEvents TbDummy As TextBox
    Friend WithEvents TbMesOuter As TextBox
    Friend WithEvents TbMes As TextBox
End Class
