' Fills the form's left or right blow-up picture panel with a books picture, a downloaded solar
' image, a states-worked map or a grey-line map, and stores the chosen image name in the log
' defaults table through ModSubs. It also builds the name and address line for the contact box,
' shows the setup reminder dialog, sets the command buttons' enabled state and captions, and pulls
' one tagged field out of the text held in ModSubs.DataFromQrzWebSite. Panel routines take "L" for
' the left panel; any other value selects the right one. Most errors set ModSubs.MessageBoxText
' and then call CommonErrorAbortRoutine. Option Compare Text makes every "=" and "<>" string test
' in this file case-insensitive, so "l" also selects the left panel.
Option Compare Text

Imports System.Data.OleDb
Imports System.Math

Imports System.Net
Imports System.IO
Imports System.Drawing.Drawing2D

Partial Public Class FormMm
    Inherits System.Windows.Forms.Form

  ''' <summary>
  ''' Shows the books picture in one panel and saves "Books" as that side's default, so the same
  ''' picture is chosen again later.
  ''' </summary>
  Private Sub DispMyBooks(ByVal LorR As String)

    Try

      ' The transmitter location label is shown only by the states-worked map routine, so it is
      ' hidden here.
      If LorR = "L" Then Me.LabXmtrLocL.Visible = False
      If LorR <> "L" Then Me.LabXmtrLocR.Visible = False

      If LorR = "L" Then
        ' The inner box is inset 20 pixels on every side, e.g. an outer box 400 wide at Left 100
        ' gives an inner box 360 wide at Left 120.
        Me.PicBoxLeftBlowUpInside.Width = Me.PicBoxLeftBlowUp.Width - 40
        Me.PicBoxLeftBlowUpInside.Left = Me.PicBoxLeftBlowUp.Left + 20
        Me.PicBoxLeftBlowUpInside.Height = Me.PicBoxLeftBlowUp.Height - 40
        Me.PicBoxLeftBlowUpInside.Top = Me.PicBoxLeftBlowUp.Top + 20
        Me.PicBoxLeftBlowUpInside.BackColor = Color.Black
        Me.PicBoxLeftBlowUpInside.Visible = True
      End If

      If LorR <> "L" Then
        Me.PicBoxRightBlowUpInside.Width = Me.PicBoxRightBlowUp.Width - 40
        Me.PicBoxRightBlowUpInside.Left = Me.PicBoxRightBlowUp.Left + 20
        Me.PicBoxRightBlowUpInside.Height = Me.PicBoxRightBlowUp.Height - 40
        Me.PicBoxRightBlowUpInside.Top = Me.PicBoxRightBlowUp.Top + 20
        Me.PicBoxRightBlowUpInside.BackColor = Color.Black
        Me.PicBoxRightBlowUpInside.Visible = True
      End If

      ' A fresh bitmap is read from the document images folder on each call; a missing file goes
      ' to the Catch below.
      Dim BitMapShack As New Bitmap(ModSubs.PathOfDocImagesDir & IO.Path.DirectorySeparatorChar & "MmMyBooks.jpg")
      Dim Gr3 As Graphics = Graphics.FromImage(BitMapShack)
      Gr3.InterpolationMode = InterpolationMode.HighQualityBicubic '.. this is the interpolation mode
      Gr3.Dispose()

      If LorR = "L" Then
        Me.PicBoxLeftBlowUpInside.Image = BitMapShack
        ModSubs.LogDefMmLeftBlowupImage = "Books"
        ' The same pair of calls follows every change of panel choice in this file: first the
        ' record string is created for "LogDefaultsTable", then the table of the currently open
        ' log is updated.
        ModSubs.CreateUpdRecSetStrForSqlStmt("LogDefaultsTable")
        ModSubs.UpdateTheLogDefaultsTable(ModSubs.FullNameOfCurrentLogOpen)
      End If

      If LorR <> "L" Then
        Me.PicBoxRightBlowUpInside.Image = BitMapShack
        ModSubs.LogDefMmRightBlowupImage = "Books"
        ModSubs.CreateUpdRecSetStrForSqlStmt("LogDefaultsTable")
        ModSubs.UpdateTheLogDefaultsTable(ModSubs.FullNameOfCurrentLogOpen)
      End If

      ' Both panels are refreshed whichever side changed.
      Me.PicBoxLeftBlowUpInside.Refresh()
      Me.PicBoxRightBlowUpInside.Refresh()

    Catch exErr As Exception
      Dim StrExErr As String = exErr.Message.ToString
      ModSubs.MessageBoxText = "FormMm  ..  Disp-MyBooks-Image" & vbCrLf & vbCrLf & StrExErr
      ModSubs.CommonErrorAbortRoutine()
    End Try

  End Sub

  ''' <summary>
  ''' Builds the name, home location and country text for the contact box, shows at most 150
  ''' characters of it, and keeps the full text in ModSubs.NameCityStateCntry.
  ''' </summary>
  Private Sub DispNameAddrInContactBox()

    Try
      Dim StrTemp As String = ""

      ' ButtonRep shows "replace" only when EnableDisableCommandButtons enabled it, so the caption
      ' works as a state flag here.
      If ButtonRep.Text <> "replace" Then

        ' The empty Then branch falls through to the home-field build below; only an add from a
        ' Rac primary record that is in that database can take the DX shortcut.
        If ModSubs.FormDetAddOrChg = "Details" OrElse
            ModSubs.FormDetAddOrChg = "Change" OrElse
            ModSubs.RacQrzBmaIsPrimary <> "Rac" OrElse
            ModSubs.RecInRacDbYn <> "Y" Then '.. in these cases display the "home" call sign info from the form or from the log entry

        Else  '.. disp the Rac name addr info

          ' For a DX record the stored name and address field is used as is, and the jump skips
          ' every home-location field.
          If ModSubs.RacDbFieldArray(22).ToUpper = "DX" Then
            StrTemp = ModSubs.RacRecNameAddrField
            GoTo end1
          End If

        End If

      End If

      ' Club stations get no first name, so their text starts with the last name, if there is one.
      If ModSubs.FirstName <> "" And ModSubs.TypeStation <> "club" Then StrTemp = ModSubs.FirstName
      If ModSubs.LastName <> "" Then
        If StrTemp <> "" Then StrTemp += " "
        StrTemp += ModSubs.LastName
      End If

      ' Example: first "Ann", last "Lee", not portable, city "Reno", state "NV", country "USA"
      ' gives "Ann Lee .. (home location) .. Reno .. NV .. USA".
      If Not OperatingPortable And StrTemp <> "" Then StrTemp += " .. (home location)"

      If ModSubs.CityHomeLoc <> "" Then
        If StrTemp <> "" Then StrTemp += " .. "
        StrTemp += ModSubs.CityHomeLoc
      End If

      If ModSubs.StateCodeHomeLoc <> "" Then
        If StrTemp <> "" Then StrTemp += " .. "
        StrTemp += ModSubs.StateCodeHomeLoc
      End If

      '.. if we have a call that is in the rac db but has no name addr ..
      '   and we have one here that is to a fc .. 
      '   then display it
      If StrTemp = "" And ModSubs.RacQrzBmaIsPrimary = "Rac" And ModSubs.RacRecFcNameAddr <> "" Then
        ' Used only when name, city and state are all empty, and before the country is added, so
        ' the country still follows it.
        StrTemp = ModSubs.RacRecFcNameAddr
      End If

      If ModSubs.CountryHomeLoc <> "" Then
        If StrTemp <> "" Then StrTemp += " .. "
        StrTemp += ModSubs.CountryHomeLoc
      End If

      If ModSubs.OperatingPortable Then
        If StrTemp <> "" Then StrTemp += " .. "
        StrTemp += "(portable)  "
        ' The transmitter country follows "(portable)  " with no " .. " separator.
        If ModSubs.CountryXmtrLoc <> "" Then StrTemp += ModSubs.CountryXmtrLoc
      End If

end1:

      ' The label gets a leading space and is cut to 150 characters, but the shared field below
      ' keeps the whole string.
      If StrTemp.Length <= 150 Then
        Me.LabNaAdr.Text = " " & StrTemp
      Else
        Me.LabNaAdr.Text = " " & StrTemp.Substring(0, 150)
      End If

      ModSubs.NameCityStateCntry = StrTemp

    Catch exErr As Exception
      Dim StrExErr As String = exErr.Message.ToString
      ModSubs.MessageBoxText = "FormMm  ..  Disp-Name-Addr-In-Contact-Box" & vbCrLf & vbCrLf & StrExErr
      ModSubs.CommonErrorAbortRoutine()
    End Try

  End Sub

  ''' <summary>
  ''' Shows a note about the setup button, the displayed-fields chooser and rebuilding the
  ''' callbooks, with MessageBoxText and the title set before the dialog call.
  ''' </summary>
  Private Sub DispSetDefaultsMes()

    Dim LngMes As String = "To set your program defaults and verify the time difference, click the (setup) button." & vbCrLf & vbCrLf &
        "The button in the lower-left corner of the setup screen lets you choose which fields you want to display in your log." & vbCrLf & vbCrLf &
        "Note .. You can rebuild the US/Canadian callbooks at any time by clicking the (other-stuff) button  and then the (rebuild us/ve callbook) button .. You can also add dx records to the foreign dx callbook by clicking the (add recs to dx callbook) button."

    Dim PicBoxLeft As String
    Dim TitleBarText As String = ""
    PicBoxLeft = "h"

    TitleBarText = "   Set your program defaults .. And verify the difference between your time And (UTC) time."

    ModSubs.MessageBoxText = LngMes
    ModSubs.MessageBoxTitleBar = TitleBarText
    ModSubs.DispWarningOrNoteDialogBox(PicBoxLeft, "N", "W", ModSubs.MessageBoxTitleBar, False, False, "ok")

  End Sub

  ''' <summary>
  ''' Downloads the solar image into one panel; the panel layout and the saved default are done
  ''' before the download, so they stay even when it fails.
  ''' </summary>
  Private Sub DispSolarMapOnForm(ByVal LorR As String)

    Try

      Dim ImageMain As Image
      Dim ThePicBoxTop As Integer
      Dim ScaleFactor As Single = 1.794

      If LorR = "L" Then Me.LabXmtrLocL.Visible = False
      If LorR <> "L" Then Me.LabXmtrLocR.Visible = False

      If LorR = "L" Then
        PicBoxLeftBlowUpInside.Width = (PicBoxLeftBlowUp.Width - 20)
        ' Width is 20 pixels less than the outer box and height keeps a 3.129 ratio, centred
        ' vertically: an outer box 400 by 300 gives 380 by 121 (380/3.129 rounded), and a top
        ' offset of (300-121)/2 = 89.5, which rounds to 90 when stored in an Integer.
        PicBoxLeftBlowUpInside.Height = PicBoxLeftBlowUpInside.Width / 3.129  '.. was 3.259
        PicBoxLeftBlowUpInside.Left = PicBoxLeftBlowUp.Left + 10
        ThePicBoxTop = (PicBoxLeftBlowUp.Height - PicBoxLeftBlowUpInside.Height) / 2
        PicBoxLeftBlowUpInside.Top = PicBoxLeftBlowUp.Top + ThePicBoxTop
        PicBoxLeftBlowUpInside.Visible = True
      End If

      If LorR <> "L" Then
        PicBoxRightBlowUpInside.Width = (PicBoxRightBlowUp.Width - 20)
        PicBoxRightBlowUpInside.Height = PicBoxRightBlowUpInside.Width / 3.129  '.. was 3.259
        PicBoxRightBlowUpInside.Left = PicBoxRightBlowUp.Left + 10
        ThePicBoxTop = (PicBoxRightBlowUp.Height - PicBoxRightBlowUpInside.Height) / 2
        PicBoxRightBlowUpInside.Top = PicBoxRightBlowUp.Top + ThePicBoxTop
        PicBoxRightBlowUpInside.Visible = True
      End If

      If LorR = "L" Then
        ModSubs.LogDefMmLeftBlowupImage = "Solar"
        ModSubs.CreateUpdRecSetStrForSqlStmt("LogDefaultsTable")
        ModSubs.UpdateTheLogDefaultsTable(ModSubs.FullNameOfCurrentLogOpen)
        SecondsSinceLastSolarDisplay = 999
      End If

      If LorR <> "L" Then
        ModSubs.LogDefMmRightBlowupImage = "Solar"
        ModSubs.CreateUpdRecSetStrForSqlStmt("LogDefaultsTable")
        ModSubs.UpdateTheLogDefaultsTable(ModSubs.FullNameOfCurrentLogOpen)
        SecondsSinceLastSolarDisplay = 999
      End If

      ImageMain = Nothing

      ' The download runs while the form waits; a network error or bytes that are not an image go
      ' to the Catch, which shows the no-data picture instead of aborting.
      ImageMain = New Bitmap(New MemoryStream((New WebClient().DownloadData(My.Settings.SolarImageUrl))))

      If LorR = "L" Then
        PicBoxLeftBlowUpInside.Image = ImageMain
      End If

      If LorR <> "L" Then
        PicBoxRightBlowUpInside.Image = ImageMain
      End If

      PicBoxLeftBlowUpInside.Refresh()
      PicBoxRightBlowUpInside.Refresh()

    Catch

      Dim ImageNoSig As Image

      ' This Catch has no handler of its own, so if the no-data file cannot be loaded the
      ' exception goes to the caller.
      ImageNoSig = Image.FromFile(ModSubs.PathOfDocImagesDir & IO.Path.DirectorySeparatorChar & "MmSolarNoData.jpg")

      If LorR = "L" Then
        PicBoxLeftBlowUpInside.Image = ImageNoSig
        PicBoxLeftBlowUpInside.Refresh()
      End If

      If LorR <> "L" Then
        PicBoxRightBlowUpInside.Image = ImageNoSig
        PicBoxRightBlowUpInside.Refresh()
      End If

    End Try

  End Sub

  ''' <summary>
  ''' Shows the states-worked map, sized to the panel height and centred across, with the
  ''' transmitter location label placed over its left edge.
  ''' </summary>
  Private Sub DispStWrkMapOnForm(ByVal LorR As String)

    Try

      Dim TempInt1 As Integer

      If LorR = "L" Then
        PicBoxLeftBlowUpInside.Height = PicBoxLeftBlowUp.Height - 40
        PicBoxLeftBlowUpInside.Top = PicBoxLeftBlowUp.Top + 20
        ' Height is 40 pixels less than the outer box and width is 2.534 times height: an outer
        ' box 600 by 240 gives 200 high and 507 wide, and a left offset of (600-507)/2 = 46.5,
        ' stored as 46 because an Integer takes the even neighbour.
        PicBoxLeftBlowUpInside.Width = (PicBoxLeftBlowUpInside.Height * 2.534)  '.. was 2.552)
        TempInt1 = (PicBoxLeftBlowUp.Width - PicBoxLeftBlowUpInside.Width) / 2
        PicBoxLeftBlowUpInside.Left = PicBoxLeftBlowUp.Left + TempInt1
        PicBoxLeftBlowUpInside.Visible = True
        ' The label sits 8 pixels inside the map's left edge, so it moves with the centred map.
        LabXmtrLocL.Left = PicBoxLeftBlowUpInside.Left + 8
        LabXmtrLocL.Visible = True
      End If

      If LorR <> "L" Then
        PicBoxRightBlowUpInside.Height = PicBoxRightBlowUp.Height - 40
        PicBoxRightBlowUpInside.Top = PicBoxRightBlowUp.Top + 20
        PicBoxRightBlowUpInside.Width = (PicBoxRightBlowUpInside.Height * 2.534)  '.. was 2.544)
        TempInt1 = (PicBoxRightBlowUp.Width - PicBoxRightBlowUpInside.Width) / 2
        PicBoxRightBlowUpInside.Left = PicBoxRightBlowUp.Left + TempInt1
        PicBoxRightBlowUpInside.Visible = True
        PicBoxRightBlowUpInside.Refresh()
        LabXmtrLocR.Left = PicBoxRightBlowUpInside.Left + 8
        LabXmtrLocR.Visible = True
      End If

      If LorR = "L" Then
        ModSubs.LogDefMmLeftBlowupImage = "StWrk"
        ModSubs.CreateUpdRecSetStrForSqlStmt("LogDefaultsTable")
        ModSubs.UpdateTheLogDefaultsTable(ModSubs.FullNameOfCurrentLogOpen)
      End If

      If LorR <> "L" Then
        ModSubs.LogDefMmRightBlowupImage = "StWrk"
        ModSubs.CreateUpdRecSetStrForSqlStmt("LogDefaultsTable")
        ModSubs.UpdateTheLogDefaultsTable(ModSubs.FullNameOfCurrentLogOpen)
      End If

      If LorR = "L" Then
        PicBoxLeftBlowUpInside.Image = BitMapSouthPole
        ModSubs.DxMapDisplayed = ModSubs.PathOfDocImagesDir & IO.Path.DirectorySeparatorChar & "UsMapSouthPole.jpg"
      End If
      ' Only "R" assigns the right image, while the layout above uses any value other than "L".
      If LorR = "R" Then
        PicBoxRightBlowUpInside.Image = BitMapSouthPole
        ModSubs.DxMapDisplayed = ModSubs.PathOfDocImagesDir & IO.Path.DirectorySeparatorChar & "UsMapSouthPole.jpg"
      End If

      ' Called after the image and ModSubs.DxMapDisplayed are set, and before the final refreshes.
      Call Me.ModifyUsMapPicBoxes("paint")

      PicBoxLeftBlowUpInside.Refresh()
      LabXmtrLocL.Refresh()
      PicBoxRightBlowUpInside.Refresh()
      LabXmtrLocR.Refresh()

    Catch exErr As Exception

      Dim StrExErr As String = exErr.Message.ToString
      ModSubs.MessageBoxText = "FormMm  ..  Disp-States-Worked-Map-On-Form" & vbCrLf & vbCrLf & StrExErr
      ModSubs.CommonErrorAbortRoutine()

    End Try

  End Sub

  ''' <summary>
  ''' Reloads the grey-line map and, when either panel is set to "GrLine", darkens the listed points
  ''' and draws the sun on it.
  ''' </summary>
  Private Sub DrawGreyLineMap()

    Dim STempColor As Color
    Dim DarkColor As Color
    Dim RCol As Byte
    Dim GCol As Byte
    Dim BCol As Byte
    Dim RNew As Integer
    Dim GNew As Integer
    Dim BNew As Integer
    Dim XPos As Integer
    Dim YPos As Integer
    Dim I As Integer
    Dim X As Integer
    Dim Y As Integer

    Try

      Dim BitMapGL As New Bitmap(ModSubs.PathOfDocImagesDir & IO.Path.DirectorySeparatorChar & "MmGreyLineMap.jpg")

      Dim GrGL As Graphics = Graphics.FromImage(BitMapGL)

      If ModSubs.LogDefMmLeftBlowupImage = "GrLine" Or
              ModSubs.LogDefMmRightBlowupImage = "GrLine" Then

        GrGL.InterpolationMode = InterpolationMode.HighQualityBicubic '.. this is the interpolation mode

        If ModSubs.LogDefMmLeftBlowupImage = "GrLine" Then PicBoxLeftBlowUpInside.Image = BitMapGL
        If ModSubs.LogDefMmRightBlowupImage = "GrLine" Then PicBoxRightBlowUpInside.Image = BitMapGL

        ' The point arrays are read from index 1 through NumGLmapPts.
        For I = 1 To NumGLmapPts

          X = ArrGLmapPixelX(I)

          ' Points with X or Y of 0 or less, or past the bitmap edge, are skipped, so GetPixel and
          ' SetPixel never go out of range.
          If X < 1 Or X >= BitMapGL.Width Then Continue For

          Y = ArrGLmapPixelY(I)

          If Y < 1 Or Y >= BitMapGL.Height Then Continue For

          STempColor = BitMapGL.GetPixel(X, Y)

          If STempColor = Color.Black Then Continue For

          RCol = STempColor.R
          GCol = STempColor.G
          BCol = STempColor.B

          RNew = RCol
          GNew = GCol
          BNew = BCol

          ' Each channel is cut to 70 percent and rounded when stored, e.g. (200,150,100) becomes
          ' (140,105,70) and 255 becomes 178.
          RNew = RNew * 0.7
          GNew = GNew * 0.7
          BNew = BNew * 0.7

          DarkColor = Color.FromArgb(RNew, GNew, BNew)

          BitMapGL.SetPixel(X, Y, DarkColor)

        Next I

        If ModSubs.LogDefMmLeftBlowupImage = "GrLine" Then PicBoxLeftBlowUpInside.Image = BitMapGL
        If ModSubs.LogDefMmRightBlowupImage = "GrLine" Then PicBoxRightBlowUpInside.Image = BitMapGL

        '.. draw the sun

        YPos = SunDotTop
        XPos = SunDotLeft

        ' A 32-pixel firebrick disc with a 24-pixel yellow disc on top, both centred on the sun
        ' position, leaves a 4-pixel red ring; it is drawn on the bitmap the panels already show,
        ' so the refresh below displays it.
        GrGL.FillEllipse(Brushes.Firebrick, XPos - 16, YPos - 16, 32, 32)
        GrGL.FillEllipse(Brushes.Yellow, XPos - 12, YPos - 12, 24, 24)

      End If

      ' Only the Graphics object is released; the bitmap stays in use by the panels.
      GrGL.Dispose()

      PicBoxLeftBlowUpInside.Refresh()
      PicBoxRightBlowUpInside.Refresh()

    Catch exErr As Exception

      Dim StrExErr As String = exErr.Message.ToString
      ModSubs.MessageBoxText = "FormMm  ..  Draw-GreyLine" & vbCrLf & vbCrLf & StrExErr
      ModSubs.CommonErrorAbortRoutine()

    End Try

  End Sub

  ''' <summary>
  ''' Each button's Enabled flag comes from its argument, and a disabled button also loses its
  ''' caption; CbQuit is not used by this code.
  ''' </summary>
  Private Sub EnableDisableCommandButtons(ByVal CbAdd As Boolean, ByVal CbRep As Boolean, ByVal CbDel As Boolean, ByVal CbDet As Boolean, ByVal CbAwd As Boolean, ByVal CbSet As Boolean, ByVal CbHlp As Boolean, ByVal CbOth As Boolean, ByVal CbQuit As String)
    Try

      ButtonAdd.Enabled = CbAdd
      If CbAdd = True Then ButtonAdd.Text = "add to log"
      If CbAdd = False Then ButtonAdd.Text = ""

      ButtonRep.Enabled = CbRep
      If CbRep = True Then ButtonRep.Text = "replace"
      If CbRep = False Then ButtonRep.Text = ""

      ButtonDel.Enabled = CbDel
      If CbDel = True Then ButtonDel.Text = "delete"
      If CbDel = False Then ButtonDel.Text = ""

      ButtonDetail.Enabled = CbDet
      If CbDet = True Then ButtonDetail.Text = "details"
      If CbDet = False Then ButtonDetail.Text = ""

      ButtonAwards.Enabled = CbAwd
      If CbAwd = True Then ButtonAwards.Text = "awards"
      If CbAwd = False Then ButtonAwards.Text = ""

      ButtonSetup.Enabled = CbSet
      If CbSet = True Then ButtonSetup.Text = "setup"
      If CbSet = False Then ButtonSetup.Text = ""

      ButtonHelp.Enabled = CbHlp
      If CbHlp = True Then ButtonHelp.Text = "help"
      If CbHlp = False Then ButtonHelp.Text = ""

      ButtonOther.Enabled = CbOth
      If CbOth = True Then ButtonOther.Text = "other stuff"
      If CbOth = False Then ButtonOther.Text = ""

    Catch exErr As Exception
      Dim StrExErr As String = exErr.Message.ToString
      ModSubs.MessageBoxText = "FormMm  ..  Enable-Disable-Command-Buttons" & vbCrLf & vbCrLf & StrExErr
      ModSubs.CommonErrorAbortRoutine()

    End Try

  End Sub

  ''' <summary>
  ''' Sets Fld to the trimmed text between the first "&lt;FldName&gt;" and the first
  ''' "&lt;/FldName&gt;" in ModSubs.DataFromQrzWebSite, matched case-insensitively, or leaves it
  ''' empty when either tag is missing.
  ''' </summary>
  Private Sub ExtractQrzField(ByVal FldName As String, ByRef Fld As String)

    ' Cleared first, so every early exit returns an empty field.
    Fld = ""

    Dim OpenI As Integer
    Dim CloseI As Integer
    Dim FldNameLen As Integer = FldName.Length
    Dim DataStartPos As Integer
    Dim StTempString As String  '.. added mar 3 2021

    '.. extract the open tag and the close tag and check that the close tag does not end before the beginning

    StTempString = "<" & FldName.Trim & ">"  '.. apr 7 2021
    OpenI = ModSubs.DataFromQrzWebSite.IndexOf(StTempString, StringComparison.CurrentCultureIgnoreCase)  '.. apr 7 2021
    If OpenI < 0 Then Exit Sub  '.. apr 7 2021
    '.. if open tag is not found then we get a (-1) in variable OpenI 

    StTempString = "</" & FldName.Trim & ">"  '.. apr 7 2021
    CloseI = ModSubs.DataFromQrzWebSite.IndexOf(StTempString, StringComparison.CurrentCultureIgnoreCase)  '.. apr 7 2021
    ' A missing close tag gives -1, and any position below the length of an open tag at index 0
    ' plus one cannot follow that tag, so both cases exit.
    If CloseI < (FldNameLen + 3) Then Exit Sub
    '.. if close tag is not found then we get a (-1) in variable CloseI 

    '.. extract the data

    DataStartPos = OpenI + FldNameLen + 2
    ' Example: FldName "fname" with "<fname>" at index 10 starts the data at 10+5+2 = 17; " Ann "
    ' before the close tag becomes "Ann". The method has no Try, so a Substring exception goes to
    ' the caller.
    Fld = ModSubs.DataFromQrzWebSite.Substring(DataStartPos, CloseI - DataStartPos)
    Fld = Fld.Trim  '.. remove all leading and trailing whitespace

  End Sub


End Class
