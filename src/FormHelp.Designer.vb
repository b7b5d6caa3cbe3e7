<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormHelp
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormHelp))
        Me.ButtonExit = New System.Windows.Forms.Button()
        Me.TbNotes = New System.Windows.Forms.TextBox()
        Me.LabBot = New System.Windows.Forms.Label()
        Me.PanelNoFoc = New System.Windows.Forms.Panel()
        Me.ComboHelp = New System.Windows.Forms.ComboBox()
        Me.ButtonPrint = New System.Windows.Forms.Button()
        Me.FontDialogX = New System.Windows.Forms.FontDialog()
        Me.PrintDocumentX = New System.Drawing.Printing.PrintDocument()
        Me.LabRtEdge = New System.Windows.Forms.Label()
        Me.TbDummy = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'ButtonExit
        '
        Me.ButtonExit.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.ButtonExit.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.ButtonExit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonExit.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.ButtonExit.Location = New System.Drawing.Point(550, 494)
        Me.ButtonExit.Margin = New System.Windows.Forms.Padding(0)
        Me.ButtonExit.Name = "ButtonExit"
        Me.ButtonExit.Size = New System.Drawing.Size(214, 26)
        Me.ButtonExit.TabIndex = 418
        Me.ButtonExit.TabStop = False
        Me.ButtonExit.Text = "go back to the main screen"
        Me.ButtonExit.UseVisualStyleBackColor = False
        '
        'TbNotes
        '
        Me.TbNotes.AcceptsReturn = True
        Me.TbNotes.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.TbNotes.BackColor = System.Drawing.SystemColors.Window
        Me.TbNotes.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TbNotes.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TbNotes.Location = New System.Drawing.Point(14, 52)
        Me.TbNotes.Margin = New System.Windows.Forms.Padding(0)
        Me.TbNotes.MaxLength = 10
        Me.TbNotes.Multiline = True
        Me.TbNotes.Name = "TbNotes"
        Me.TbNotes.ReadOnly = True
        Me.TbNotes.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TbNotes.Size = New System.Drawing.Size(746, 20)
        Me.TbNotes.TabIndex = 419
        Me.TbNotes.TabStop = False
        Me.TbNotes.WordWrap = False
        '
        'LabBot
        '
        Me.LabBot.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabBot.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(229, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.LabBot.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabBot.Location = New System.Drawing.Point(16, 516)
        Me.LabBot.Margin = New System.Windows.Forms.Padding(0)
        Me.LabBot.Name = "LabBot"
        Me.LabBot.Size = New System.Drawing.Size(64, 10)
        Me.LabBot.TabIndex = 490
        '
        'PanelNoFoc
        '
        Me.PanelNoFoc.Location = New System.Drawing.Point(154, 478)
        Me.PanelNoFoc.Name = "PanelNoFoc"
        Me.PanelNoFoc.Size = New System.Drawing.Size(16, 10)
        Me.PanelNoFoc.TabIndex = 600
        '
        'ComboHelp
        '
        Me.ComboHelp.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.ComboHelp.DropDownHeight = 200
        Me.ComboHelp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboHelp.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboHelp.FormattingEnabled = True
        Me.ComboHelp.IntegralHeight = False
        Me.ComboHelp.Items.AddRange(New Object() {" Choose a help topic  (000)", " Allow MicroLog to access commercial callbooks  (140)", " Adding or Changing records  (035)", " Backup your logs to a flash drive  (150)", " Contacting TORREREX  (175)", " Create a second log  (080)", " Display a list of countries, islands, etc.  (065)", " Display a map of grids, ITU-zones, etc.  (070)", " Display, print, or search your log  (075)", " Export your log to a Logbook-of-The-World (LoTW) file  (115)", " Export your log to an (ADIF) file  (120)", " Export your log to an (ASCII) comma-delimited file  (125)", " Field-Day screens  (160)", " Flag a group of records as QSL sent  (110)", " Getting help  (020)", " Import an (ADIF) file into your log  (130)", " Import the (QSOs-confirmed) file downloaded from LoTW  (132)", " Installing MicroLog  (010)", " Interface MicroLog with the radio  (145)", " Merge another log into the current log  (090)", " Navigating the program  (015)", " Networking, sort of  (180)", " Print mailing labels or QSL labels  (100)", " Print QSL cards  (105)", " QRZ - Allow MicroLog to access the QRZ website database (172)", " Questions and Answers  (175)", " Restore your logs from a flash drive  (155)", " Search the built-in (US/Canadian) callbook  (135)", " Setting up your first Log  (030)", " Switch to a different log  (085)", " System requirements  (005)", " The (main) screen  (035)", " The (awards) screen  (050)", " The (details) screen  (045)", " The (other-stuff) screen  (055)", " The (setup) screen  (025)", " Un-merge a log from the current log  (095)", " Updating the MicroLog program  (165)", " Updating the built-in (US/Canadian) callbook  (170)", " Adding records to the built-in (DX) callbook  (171)"})
        Me.ComboHelp.Location = New System.Drawing.Point(14, 12)
        Me.ComboHelp.Margin = New System.Windows.Forms.Padding(0)
        Me.ComboHelp.MaxDropDownItems = 15
        Me.ComboHelp.Name = "ComboHelp"
        Me.ComboHelp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ComboHelp.Size = New System.Drawing.Size(510, 28)
        Me.ComboHelp.TabIndex = 601
        '
        'ButtonPrint
        '
        Me.ButtonPrint.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.ButtonPrint.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.ButtonPrint.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.ButtonPrint.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonPrint.Location = New System.Drawing.Point(14, 472)
        Me.ButtonPrint.Margin = New System.Windows.Forms.Padding(0)
        Me.ButtonPrint.Name = "ButtonPrint"
        Me.ButtonPrint.Size = New System.Drawing.Size(88, 26)
        Me.ButtonPrint.TabIndex = 602
        Me.ButtonPrint.TabStop = False
        Me.ButtonPrint.Text = "print"
        Me.ButtonPrint.UseVisualStyleBackColor = False
        '
        'PrintDocumentX
        '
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
        Me.LabRtEdge.TabIndex = 654
        '
        'TbDummy
        '
        Me.TbDummy.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.TbDummy.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(229, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TbDummy.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TbDummy.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TbDummy.Location = New System.Drawing.Point(118, 472)
        Me.TbDummy.Margin = New System.Windows.Forms.Padding(0)
        Me.TbDummy.MaxLength = 3
        Me.TbDummy.Name = "TbDummy"
        Me.TbDummy.Size = New System.Drawing.Size(18, 26)
        Me.TbDummy.TabIndex = 653
        Me.TbDummy.Text = "X"
        Me.TbDummy.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TbDummy.WordWrap = False
        '
        'FormHelp
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(229, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.CancelButton = Me.ButtonExit
        Me.ClientSize = New System.Drawing.Size(778, 533)
        Me.ControlBox = False
        Me.Controls.Add(Me.LabRtEdge)
        Me.Controls.Add(Me.TbDummy)
        Me.Controls.Add(Me.ButtonPrint)
        Me.Controls.Add(Me.ComboHelp)
        Me.Controls.Add(Me.PanelNoFoc)
        Me.Controls.Add(Me.LabBot)
        Me.Controls.Add(Me.TbNotes)
        Me.Controls.Add(Me.ButtonExit)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.MaximizeBox = False
        Me.Name = "FormHelp"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "FormHelp"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents ButtonExit As Button
    Friend WithEvents TbNotes As TextBox
    Friend WithEvents LabBot As Label
    Friend WithEvents PanelNoFoc As Panel
    Friend WithEvents ComboHelp As ComboBox
    Friend WithEvents ButtonPrint As Button
    Friend WithEvents FontDialogX As FontDialog
    Friend WithEvents PrintDocumentX As Printing.PrintDocument
    Friend WithEvents LabRtEdge As Label
    Friend WithEvents TbDummy As TextBox
End Class
