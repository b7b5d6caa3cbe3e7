<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormOthr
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.ButtonDispCountries = New System.Windows.Forms.Button()
        Me.ButtonDispGridMaps = New System.Windows.Forms.Button()
        Me.ButtonDispLog = New System.Windows.Forms.Button()
        Me.ButtonPrtQ = New System.Windows.Forms.Button()
        Me.ButtonSearch = New System.Windows.Forms.Button()
        Me.ButtonRac = New System.Windows.Forms.Button()
        Me.ButtonRigI = New System.Windows.Forms.Button()
        Me.ButtonFieldDay = New System.Windows.Forms.Button()
        Me.ButtonNuCb = New System.Windows.Forms.Button()
        Me.ButtonNewLog = New System.Windows.Forms.Button()
        Me.ButtonDiffLog = New System.Windows.Forms.Button()
        Me.ButtonExit = New System.Windows.Forms.Button()
        Me.LabNewLogName = New System.Windows.Forms.Label()
        Me.TbNewLogName = New System.Windows.Forms.TextBox()
        Me.LabConvLog = New System.Windows.Forms.Label()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.SuspendLayout()
        '
        'ButtonDispCountries
        '
        Me.ButtonDispCountries.Location = New System.Drawing.Point(20, 20)
        Me.ButtonDispCountries.Name = "ButtonDispCountries"
        Me.ButtonDispCountries.Size = New System.Drawing.Size(260, 32)
        Me.ButtonDispCountries.TabIndex = 0
        Me.ButtonDispCountries.Text = "display countries"
        Me.ButtonDispCountries.UseVisualStyleBackColor = True
        '
        'ButtonDispGridMaps
        '
        Me.ButtonDispGridMaps.Location = New System.Drawing.Point(20, 60)
        Me.ButtonDispGridMaps.Name = "ButtonDispGridMaps"
        Me.ButtonDispGridMaps.Size = New System.Drawing.Size(260, 32)
        Me.ButtonDispGridMaps.TabIndex = 1
        Me.ButtonDispGridMaps.Text = "display grid maps"
        Me.ButtonDispGridMaps.UseVisualStyleBackColor = True
        '
        'ButtonDispLog
        '
        Me.ButtonDispLog.Location = New System.Drawing.Point(20, 100)
        Me.ButtonDispLog.Name = "ButtonDispLog"
        Me.ButtonDispLog.Size = New System.Drawing.Size(260, 32)
        Me.ButtonDispLog.TabIndex = 2
        Me.ButtonDispLog.Text = "display / print the log"
        Me.ButtonDispLog.UseVisualStyleBackColor = True
        '
        'ButtonPrtQ
        '
        Me.ButtonPrtQ.Location = New System.Drawing.Point(20, 140)
        Me.ButtonPrtQ.Name = "ButtonPrtQ"
        Me.ButtonPrtQ.Size = New System.Drawing.Size(260, 32)
        Me.ButtonPrtQ.TabIndex = 3
        Me.ButtonPrtQ.Text = "print / export / flag QSLs"
        Me.ButtonPrtQ.UseVisualStyleBackColor = True
        '
        'ButtonSearch
        '
        Me.ButtonSearch.Location = New System.Drawing.Point(20, 180)
        Me.ButtonSearch.Name = "ButtonSearch"
        Me.ButtonSearch.Size = New System.Drawing.Size(260, 32)
        Me.ButtonSearch.TabIndex = 4
        Me.ButtonSearch.Text = "search the callbooks"
        Me.ButtonSearch.UseVisualStyleBackColor = True
        '
        'ButtonRac
        '
        Me.ButtonRac.Location = New System.Drawing.Point(20, 220)
        Me.ButtonRac.Name = "ButtonRac"
        Me.ButtonRac.Size = New System.Drawing.Size(260, 32)
        Me.ButtonRac.TabIndex = 5
        Me.ButtonRac.Text = "callbook sources"
        Me.ButtonRac.UseVisualStyleBackColor = True
        '
        'ButtonRigI
        '
        Me.ButtonRigI.Location = New System.Drawing.Point(20, 260)
        Me.ButtonRigI.Name = "ButtonRigI"
        Me.ButtonRigI.Size = New System.Drawing.Size(260, 32)
        Me.ButtonRigI.TabIndex = 6
        Me.ButtonRigI.Text = "rig interface"
        Me.ButtonRigI.UseVisualStyleBackColor = True
        '
        'ButtonFieldDay
        '
        Me.ButtonFieldDay.Location = New System.Drawing.Point(20, 300)
        Me.ButtonFieldDay.Name = "ButtonFieldDay"
        Me.ButtonFieldDay.Size = New System.Drawing.Size(260, 32)
        Me.ButtonFieldDay.TabIndex = 7
        Me.ButtonFieldDay.Text = "field day"
        Me.ButtonFieldDay.UseVisualStyleBackColor = True
        '
        'ButtonNuCb
        '
        Me.ButtonNuCb.Location = New System.Drawing.Point(20, 340)
        Me.ButtonNuCb.Name = "ButtonNuCb"
        Me.ButtonNuCb.Size = New System.Drawing.Size(260, 32)
        Me.ButtonNuCb.TabIndex = 8
        Me.ButtonNuCb.Text = "rebuild US / VE callbook"
        Me.ButtonNuCb.UseVisualStyleBackColor = True
        '
        'ButtonNewLog
        '
        Me.ButtonNewLog.Location = New System.Drawing.Point(20, 380)
        Me.ButtonNewLog.Name = "ButtonNewLog"
        Me.ButtonNewLog.Size = New System.Drawing.Size(260, 32)
        Me.ButtonNewLog.TabIndex = 9
        Me.ButtonNewLog.Text = "new log"
        Me.ButtonNewLog.UseVisualStyleBackColor = True
        '
        'ButtonDiffLog
        '
        Me.ButtonDiffLog.Location = New System.Drawing.Point(20, 420)
        Me.ButtonDiffLog.Name = "ButtonDiffLog"
        Me.ButtonDiffLog.Size = New System.Drawing.Size(260, 32)
        Me.ButtonDiffLog.TabIndex = 10
        Me.ButtonDiffLog.Text = "open a different log"
        Me.ButtonDiffLog.UseVisualStyleBackColor = True
        '
        'ButtonExit
        '
        Me.ButtonExit.Location = New System.Drawing.Point(20, 460)
        Me.ButtonExit.Name = "ButtonExit"
        Me.ButtonExit.Size = New System.Drawing.Size(260, 32)
        Me.ButtonExit.TabIndex = 11
        Me.ButtonExit.Text = "go back"
        Me.ButtonExit.UseVisualStyleBackColor = True
        '
        'LabNewLogName
        '
        Me.LabNewLogName.Location = New System.Drawing.Point(300, 380)
        Me.LabNewLogName.Name = "LabNewLogName"
        Me.LabNewLogName.Size = New System.Drawing.Size(120, 32)
        Me.LabNewLogName.Text = "new log name"
        Me.LabNewLogName.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TbNewLogName
        '
        Me.TbNewLogName.Location = New System.Drawing.Point(430, 384)
        Me.TbNewLogName.MaxLength = 40
        Me.TbNewLogName.Name = "TbNewLogName"
        Me.TbNewLogName.Size = New System.Drawing.Size(200, 26)
        Me.TbNewLogName.TabIndex = 20
        '
        'LabConvLog
        '
        Me.LabConvLog.ForeColor = System.Drawing.Color.Red
        Me.LabConvLog.Location = New System.Drawing.Point(300, 420)
        Me.LabConvLog.Name = "LabConvLog"
        Me.LabConvLog.Size = New System.Drawing.Size(330, 60)
        Me.LabConvLog.Visible = False
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = ""
        '
        'FormOthr
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(229, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(660, 510)
        Me.Controls.Add(Me.ButtonDispCountries)
        Me.Controls.Add(Me.ButtonDispGridMaps)
        Me.Controls.Add(Me.ButtonDispLog)
        Me.Controls.Add(Me.ButtonPrtQ)
        Me.Controls.Add(Me.ButtonSearch)
        Me.Controls.Add(Me.ButtonRac)
        Me.Controls.Add(Me.ButtonRigI)
        Me.Controls.Add(Me.ButtonFieldDay)
        Me.Controls.Add(Me.ButtonNuCb)
        Me.Controls.Add(Me.ButtonNewLog)
        Me.Controls.Add(Me.ButtonDiffLog)
        Me.Controls.Add(Me.ButtonExit)
        Me.Controls.Add(Me.LabNewLogName)
        Me.Controls.Add(Me.TbNewLogName)
        Me.Controls.Add(Me.LabConvLog)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "FormOthr"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "FormOthr"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents ButtonDispCountries As System.Windows.Forms.Button
    Friend WithEvents ButtonDispGridMaps As System.Windows.Forms.Button
    Friend WithEvents ButtonDispLog As System.Windows.Forms.Button
    Friend WithEvents ButtonPrtQ As System.Windows.Forms.Button
    Friend WithEvents ButtonSearch As System.Windows.Forms.Button
    Friend WithEvents ButtonRac As System.Windows.Forms.Button
    Friend WithEvents ButtonRigI As System.Windows.Forms.Button
    Friend WithEvents ButtonFieldDay As System.Windows.Forms.Button
    Friend WithEvents ButtonNuCb As System.Windows.Forms.Button
    Friend WithEvents ButtonNewLog As System.Windows.Forms.Button
    Friend WithEvents ButtonDiffLog As System.Windows.Forms.Button
    Friend WithEvents ButtonExit As System.Windows.Forms.Button
    Friend WithEvents LabNewLogName As System.Windows.Forms.Label
    Friend WithEvents TbNewLogName As System.Windows.Forms.TextBox
    Friend WithEvents LabConvLog As System.Windows.Forms.Label
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
End Class
