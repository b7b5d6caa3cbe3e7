<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormPrtQ
    Inherits System.Windows.Forms.Form

    Private Arr5160PrtLabs(31, 5) As String
    Private Arr5161PrtLabs(21, 5) As String
    Private NumLabsToPrt As Integer
    Private PrtLabIndex As Integer
    Private CollectionOfColIndexes As Collection
    Private CollectionOfColNames As Collection
    Private CourierFontExists As Boolean
    Private FormBeingLoaded As Boolean
    Private HadFocus As String
    Private Label5160or5161 As String
    Private MLmarginDown As Double = 0.5
    Private MLstartLabel As Integer = 1
    Private NewFont As Font
    Private NewQslValues As String
    Private NumProcessed As Long
    Private NumPrtLines As Integer
    Private NumPrtCols As Integer
    Private PrtTestSheet As Boolean
    Private PrintingQslLabels As Boolean
    Private ReturnCode As String
    Private SavedValueOfHintBox As String
    Private SetMarginLabsOrQslCds As String
    Private TbHt As Integer
    Private WhatToPrint As String

    Public Sub New()
        InitializeComponent()
    End Sub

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

    Friend WithEvents ButtonExit As Button
    Friend WithEvents ListViewLog As ListView
    Friend WithEvents LabHint As Label
    Friend WithEvents LabBot As Label
    Friend WithEvents LabMLdown As Label
    Friend WithEvents TbMLdown As TextBox
    Friend WithEvents TbMLstart As TextBox
    Friend WithEvents LabMLstart As Label
    Friend WithEvents PanelML As Panel
    Friend WithEvents LabML29 As Label
    Friend WithEvents LabML28 As Label
    Friend WithEvents LabMLb1 As Label
    Friend WithEvents LabMLc1 As Label
    Friend WithEvents LabMLa1 As Label
    Friend WithEvents LabML4 As Label
    Friend WithEvents LabML3 As Label
    Friend WithEvents LabML2 As Label
    Friend WithEvents LabML1 As Label
    Friend WithEvents ButtonQm As Button
    Friend WithEvents FontDialogX As FontDialog
    Friend WithEvents PrintDocumentX As System.Drawing.Printing.PrintDocument
    Friend WithEvents TbNotes As TextBox
    Friend WithEvents ComboTask As ComboBox
    Friend WithEvents ButtonSelAll As Button
    Friend WithEvents LabDone As Label
    Friend WithEvents PanelNoFoc As Panel
    Friend WithEvents PanelSrqc As Panel
    Friend WithEvents LabSrqcML As Label
    Friend WithEvents LabSrqcC As Label
    Friend WithEvents LabSrqcQ As Label
    Friend WithEvents LabSrqcR As Label
    Friend WithEvents TbSrqcFld As TextBox
    Friend WithEvents LabSrqcCe As Label
    Friend WithEvents ButtonSrqcExit As Button
    Friend WithEvents FolderBrowserDialog1 As FolderBrowserDialog
    Friend WithEvents LabSrqcS As Label
    Friend WithEvents TbDummy As TextBox
    Friend WithEvents RadButMLprtTest As RadioButton
    Friend WithEvents RadButMLsetMar As RadioButton
    Friend WithEvents ButtonMLexit As Button
    Friend WithEvents PanelLabSheet As Panel
    Friend WithEvents LabMLa2 As Label
    Friend WithEvents LabMLc2 As Label
    Friend WithEvents LabMLb2 As Label
    Friend WithEvents TbNotesOuter As TextBox
    Friend WithEvents LabRtEdge As Label
    Friend WithEvents LabPanRtEdge As Label
    Friend WithEvents LabPanBot As Label
    Friend WithEvents LabMLSdown As Label
    Friend WithEvents LabSrqcBot As Label
    Friend WithEvents LabSrqcRtEdge As Label
    Friend WithEvents LabMLb3 As Label
    Friend WithEvents LabMLc3 As Label
    Friend WithEvents LabMLa3 As Label
    Friend WithEvents LabML30 As Label
    Friend WithEvents LabML6 As Label
    Friend WithEvents LabML5 As Label
End Class
