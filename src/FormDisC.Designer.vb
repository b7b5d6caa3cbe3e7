<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormDisC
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
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormDisC))
    Me.ListViewX = New System.Windows.Forms.ListView()
    Me.LabTotAv = New System.Windows.Forms.Label()
    Me.LabTotAvX = New System.Windows.Forms.Label()
    Me.ButtonExit = New System.Windows.Forms.Button()
    Me.LabBot = New System.Windows.Forms.Label()
    Me.RadButDxcc = New System.Windows.Forms.RadioButton()
    Me.RadButIota = New System.Windows.Forms.RadioButton()
    Me.RadButAs = New System.Windows.Forms.RadioButton()
    Me.PanelNoFocus = New System.Windows.Forms.Panel()
    Me.TbDummy = New System.Windows.Forms.TextBox()
    Me.LabRtEdge = New System.Windows.Forms.Label()
    Me.SuspendLayout()
    '
    'ListViewX
    '
    Me.ListViewX.Anchor = System.Windows.Forms.AnchorStyles.None
    Me.ListViewX.BackColor = System.Drawing.SystemColors.Window
    Me.ListViewX.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.ListViewX.FullRowSelect = True
    Me.ListViewX.GridLines = True
    Me.ListViewX.LabelWrap = False
    Me.ListViewX.Location = New System.Drawing.Point(12, 18)
    Me.ListViewX.Margin = New System.Windows.Forms.Padding(0)
    Me.ListViewX.MultiSelect = False
    Me.ListViewX.Name = "ListViewX"
    Me.ListViewX.Size = New System.Drawing.Size(746, 426)
    Me.ListViewX.TabIndex = 413
    Me.ListViewX.TabStop = False
    Me.ListViewX.UseCompatibleStateImageBehavior = False
    Me.ListViewX.View = System.Windows.Forms.View.Details
    '
    'LabTotAv
    '
    Me.LabTotAv.Anchor = System.Windows.Forms.AnchorStyles.None
    Me.LabTotAv.BackColor = System.Drawing.SystemColors.Window
    Me.LabTotAv.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.LabTotAv.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.LabTotAv.Location = New System.Drawing.Point(566, 458)
    Me.LabTotAv.Margin = New System.Windows.Forms.Padding(0)
    Me.LabTotAv.Name = "LabTotAv"
    Me.LabTotAv.Size = New System.Drawing.Size(114, 26)
    Me.LabTotAv.TabIndex = 416
    Me.LabTotAv.Text = " total available"
    '
    'LabTotAvX
    '
    Me.LabTotAvX.Anchor = System.Windows.Forms.AnchorStyles.None
    Me.LabTotAvX.BackColor = System.Drawing.SystemColors.Window
    Me.LabTotAvX.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.LabTotAvX.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.LabTotAvX.Location = New System.Drawing.Point(684, 458)
    Me.LabTotAvX.Margin = New System.Windows.Forms.Padding(0)
    Me.LabTotAvX.Name = "LabTotAvX"
    Me.LabTotAvX.Size = New System.Drawing.Size(74, 26)
    Me.LabTotAvX.TabIndex = 415
    '
    'ButtonExit
    '
    Me.ButtonExit.Anchor = System.Windows.Forms.AnchorStyles.None
    Me.ButtonExit.BackColor = System.Drawing.SystemColors.ButtonFace
    Me.ButtonExit.DialogResult = System.Windows.Forms.DialogResult.Cancel
    Me.ButtonExit.FlatStyle = System.Windows.Forms.FlatStyle.System
    Me.ButtonExit.Location = New System.Drawing.Point(552, 500)
    Me.ButtonExit.Margin = New System.Windows.Forms.Padding(0)
    Me.ButtonExit.Name = "ButtonExit"
    Me.ButtonExit.Size = New System.Drawing.Size(210, 26)
    Me.ButtonExit.TabIndex = 417
    Me.ButtonExit.TabStop = False
    Me.ButtonExit.Text = "go back to the main screen"
    Me.ButtonExit.UseVisualStyleBackColor = False
    '
    'LabBot
    '
    Me.LabBot.Anchor = System.Windows.Forms.AnchorStyles.None
    Me.LabBot.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(229, Byte), Integer), CType(CType(255, Byte), Integer))
    Me.LabBot.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.LabBot.Location = New System.Drawing.Point(14, 520)
    Me.LabBot.Margin = New System.Windows.Forms.Padding(0)
    Me.LabBot.Name = "LabBot"
    Me.LabBot.Size = New System.Drawing.Size(64, 10)
    Me.LabBot.TabIndex = 489
    '
    'RadButDxcc
    '
    Me.RadButDxcc.Anchor = System.Windows.Forms.AnchorStyles.None
    Me.RadButDxcc.AutoSize = True
    Me.RadButDxcc.FlatStyle = System.Windows.Forms.FlatStyle.Flat
    Me.RadButDxcc.Location = New System.Drawing.Point(16, 464)
    Me.RadButDxcc.Margin = New System.Windows.Forms.Padding(0)
    Me.RadButDxcc.Name = "RadButDxcc"
    Me.RadButDxcc.Size = New System.Drawing.Size(144, 24)
    Me.RadButDxcc.TabIndex = 491
    Me.RadButDxcc.Text = "DXCC  countries"
    Me.RadButDxcc.UseVisualStyleBackColor = True
    '
    'RadButIota
    '
    Me.RadButIota.Anchor = System.Windows.Forms.AnchorStyles.None
    Me.RadButIota.AutoSize = True
    Me.RadButIota.FlatStyle = System.Windows.Forms.FlatStyle.Flat
    Me.RadButIota.Location = New System.Drawing.Point(358, 464)
    Me.RadButIota.Margin = New System.Windows.Forms.Padding(0)
    Me.RadButIota.Name = "RadButIota"
    Me.RadButIota.Size = New System.Drawing.Size(120, 24)
    Me.RadButIota.TabIndex = 493
    Me.RadButIota.Text = "IOTA  islands"
    Me.RadButIota.UseVisualStyleBackColor = True
    '
    'RadButAs
    '
    Me.RadButAs.Anchor = System.Windows.Forms.AnchorStyles.None
    Me.RadButAs.AutoSize = True
    Me.RadButAs.FlatStyle = System.Windows.Forms.FlatStyle.Flat
    Me.RadButAs.Location = New System.Drawing.Point(186, 464)
    Me.RadButAs.Margin = New System.Windows.Forms.Padding(0)
    Me.RadButAs.Name = "RadButAs"
    Me.RadButAs.Size = New System.Drawing.Size(137, 24)
    Me.RadButAs.TabIndex = 495
    Me.RadButAs.Text = "ARRL  sections"
    Me.RadButAs.UseVisualStyleBackColor = True
    '
    'PanelNoFocus
    '
    Me.PanelNoFocus.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.PanelNoFocus.Location = New System.Drawing.Point(506, 466)
    Me.PanelNoFocus.Name = "PanelNoFocus"
    Me.PanelNoFocus.Size = New System.Drawing.Size(14, 14)
    Me.PanelNoFocus.TabIndex = 496
    Me.PanelNoFocus.TabStop = True
    '
    'TbDummy
    '
    Me.TbDummy.Anchor = System.Windows.Forms.AnchorStyles.None
    Me.TbDummy.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(229, Byte), Integer), CType(CType(255, Byte), Integer))
    Me.TbDummy.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.TbDummy.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
    Me.TbDummy.Location = New System.Drawing.Point(524, 500)
    Me.TbDummy.Margin = New System.Windows.Forms.Padding(0)
    Me.TbDummy.MaxLength = 3
    Me.TbDummy.Name = "TbDummy"
    Me.TbDummy.Size = New System.Drawing.Size(18, 26)
    Me.TbDummy.TabIndex = 504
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
    Me.LabRtEdge.TabIndex = 651
    '
    'FormDisC
    '
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
    Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(229, Byte), Integer), CType(CType(255, Byte), Integer))
    Me.CancelButton = Me.ButtonExit
    Me.ClientSize = New System.Drawing.Size(778, 533)
    Me.ControlBox = False
    Me.Controls.Add(Me.LabRtEdge)
    Me.Controls.Add(Me.TbDummy)
    Me.Controls.Add(Me.PanelNoFocus)
    Me.Controls.Add(Me.RadButAs)
    Me.Controls.Add(Me.RadButIota)
    Me.Controls.Add(Me.RadButDxcc)
    Me.Controls.Add(Me.LabBot)
    Me.Controls.Add(Me.ButtonExit)
    Me.Controls.Add(Me.LabTotAv)
    Me.Controls.Add(Me.LabTotAvX)
    Me.Controls.Add(Me.ListViewX)
    Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
    Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
    Me.KeyPreview = True
    Me.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
    Me.MaximizeBox = False
    Me.Name = "FormDisC"
    Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
    Me.Text = "FormDisC"
    Me.ResumeLayout(False)
    Me.PerformLayout()

End Sub

    Friend WithEvents ListViewX As ListView
    Friend WithEvents LabTotAv As Label
    Friend WithEvents LabTotAvX As Label
    Friend WithEvents ButtonExit As Button
    Friend WithEvents LabBot As Label
    Friend WithEvents RadButDxcc As RadioButton
    Friend WithEvents RadButIota As RadioButton
    Friend WithEvents RadButAs As RadioButton
    Friend WithEvents PanelNoFocus As Panel
    Friend WithEvents TbDummy As TextBox
    Friend WithEvents LabRtEdge As Label
End Class
