<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormMm
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer

    Friend WithEvents ListViewLeftDxSpots As ListView
    Friend WithEvents TimerOneSec As Timer
    Friend WithEvents OpenFileDialog1 As OpenFileDialog
    Friend WithEvents ListView2 As ListView
    Friend WithEvents SerialPort1 As IO.Ports.SerialPort
    Friend WithEvents LabBot As Label
    Friend WithEvents LabDup As Label
    Friend WithEvents LabBearX As Label
    Friend WithEvents ButtonHelp As Button
    Friend WithEvents TbFreq As TextBox
    Friend WithEvents LabFreq As Label
    Friend WithEvents LabQsosX As Label
    Friend WithEvents LabArrlX As Label
    Friend WithEvents LabQsos As Label
    Friend WithEvents LabArrl As Label
    Friend WithEvents LabWacX As Label
    Friend WithEvents LabGridX As Label
    Friend WithEvents LabWac As Label
    Friend WithEvents LabGrid As Label
    Friend WithEvents LabWazX As Label
    Friend WithEvents LabWaz As Label
    Friend WithEvents LabItuX As Label
    Friend WithEvents LabCountyX As Label
    Friend WithEvents LabItu As Label
    Friend WithEvents LabCounty As Label
    Friend WithEvents LabWpxX As Label
    Friend WithEvents LabDxccX As Label
    Friend WithEvents LabWasX As Label
    Friend WithEvents LabWpx As Label
    Friend WithEvents LabDxcc As Label
    Friend WithEvents ComboMode As ComboBox
    Friend WithEvents ComboBand As ComboBox
    Friend WithEvents LabWas As Label
    Friend WithEvents ButtonQuit As Button
    Friend WithEvents ButtonOther As Button
    Friend WithEvents ButtonSetup As Button
    Friend WithEvents ButtonAwards As Button
    Friend WithEvents ButtonDetail As Button
    Friend WithEvents ButtonDel As Button
    Friend WithEvents ButtonAdd As Button
    Friend WithEvents LabCall As Label
    Friend WithEvents TbMyReptToThem As TextBox
    Friend WithEvents LabMyReptToThem As Label
    Friend WithEvents TbTheirReptToMe As TextBox
    Friend WithEvents LabTheirReptToMe As Label
    Friend WithEvents LabTime As Label
    Friend WithEvents TbNotes As TextBox
    Friend WithEvents LabNotes As Label
    Friend WithEvents LabLogName As Label
    Friend WithEvents ButtonResetTime As Button
    Friend WithEvents LabLocal As Label
    Friend WithEvents LabUtc As Label
    Friend WithEvents TbLocTime As TextBox
    Friend WithEvents TbLocDate As TextBox
    Friend WithEvents TbUtcTime As TextBox
    Friend WithEvents TbUtcDate As TextBox
    Friend WithEvents TbCall As TextBox
    Friend WithEvents ListView1 As ListView
    Friend WithEvents LabRtEdge As Label
    Friend WithEvents PicBoxLeftBlowUp As PictureBox
    Friend WithEvents PicBoxSun As PictureBox
    Friend WithEvents PicBoxBandChart As PictureBox
    Friend WithEvents PicBoxMap As PictureBox
    Friend WithEvents PicBoxMyBooks As PictureBox
    Friend WithEvents PicBoxClear As PictureBox
    Friend WithEvents LabBand As Label
    Friend WithEvents LabMode As Label
    Friend WithEvents LabBear As Label
    Friend WithEvents PicBoxDxSpots As PictureBox
    Friend WithEvents PicBoxRightBlowUp As PictureBox
    Friend WithEvents PicBoxStWk As PictureBox
    Friend WithEvents PicBoxLeftBlowUpInside As PictureBox
    Friend WithEvents PicBoxRightBlowUpInside As PictureBox
    Friend WithEvents ListViewRightDxSpots As ListView
    Friend WithEvents LabNaAdr As Label
    Friend WithEvents PicBoxGrLnMap As PictureBox
    Friend WithEvents ButtonQ2 As Button
    Friend WithEvents ButtonQ1 As Button
    Friend WithEvents ButtonRep As Button
    Friend WithEvents TbTop As TextBox
    Friend WithEvents LabBlkLine As Label
    Friend WithEvents LabXmtrLocL As Label
    Friend WithEvents LabXmtrLocR As Label

    Private PrevDxMap As Image
    Private BitMapDxMap As Bitmap
    Private BitMapUsMap As Bitmap
    Private BitMapVeMap As Bitmap
    Private BitMapGLMapB4 As Bitmap
    Private BitMapGLMap As Bitmap
    Private GraphicDxMap As Graphics
    Private GraphicUsMap As Graphics
    Private GraphicGLMap As Graphics
    Private GraphicVeMap As Graphics
    Private BitMapAtlantis As Bitmap
    Private BitMapSouthPole As Bitmap
    Private BitMap4LeftPicBox As Bitmap
    Private BitMap4RightPicBox As Bitmap
    Private BandChgRdUsX As Integer
    Private BandChgRdUsY As Integer
    Private BandChgRdStX As Integer
    Private BandChgRdStY As Integer
    Private BandChgRdDiam As Integer
    Private BandChgRdVeX As Integer
    Private BandChgRdVeY As Integer
    Private BandChgRdVeStX As Integer
    Private BandChgRdVeStY As Integer
    Private BandChgRdVeDiam As Integer
    Private BugFix As Integer
    Private IndexOfSelectedRow As Integer
    Private Iy As Integer
    Private ListViewColToSort As Integer
    Private LnLf As String
    Private LnSf As String
    Private NewRedDotTopLb As Integer
    Private NewRedDotLeftLb As Integer
    Private NumGLmapPts As Integer
    Private NumWmDxccPts As Integer
    Private RdStX As Integer
    Private RdStY As Integer
    Private RdVeX As Integer
    Private RdVeY As Integer
    Private RedDotDxMapCntryTop As Integer
    Private RedDotDxMapCntryLeft As Integer
    Private RedDotDxMapWoTop As Integer
    Private RedDotDxMapWoLeft As Integer
    Private RedDotGLMapTop As Integer
    Private RedDotGLMapLeft As Integer
    Private RedDotLocUsMapTop As Integer
    Private RedDotLocUsMapLeft As Integer
    Private RedDotLocGLMapTop As Integer
    Private RedDotLocGLMapLeft As Integer
    Private RedDotStMapXpix As Integer
    Private RedDotStMapYpix As Integer
    Private RedDotUsMapStTop As Integer
    Private RedDotUsMapStLeft As Integer
    Private RedDotUsMapUsTop As Integer
    Private RedDotUsMapUsLeft As Integer
    Private RedDotUsMapXpix As Integer
    Private RedDotUsMapYpix As Integer
    Private RedDotVeMapStTop As Integer
    Private RedDotVeMapStLeft As Integer
    Private RedDotVeMapVeTop As Integer
    Private RedDotVeMapVeLeft As Integer
    Private RedDotVeMapXpix As Integer
    Private RedDotVeMapYpix As Integer
    Private SunDotTop As Integer
    Private SunDotLeft As Integer
    Private WoMapTop As Integer
    Private WoMapLeft As Integer
    Private WoMapWid As Integer
    Private WoMapHt As Integer
    Private Rx4test As Single
    Private Ry4test As Single
    Private AddingRecordYn As String
    Private BandChgBecause As String
    Private BandChart2Disp As String
    Private LeftOrRightPicBox As String
    Private ModeChgBecause As String
    Private PicBoxIm As String
    Private QrzUrl As String
    Private TbCallPrevValue As String
    Private TitleBarLine As String
    Private TitBarAw As String
End Class
