Option Compare Text

Public Class FormRac

  ''' <summary>
  ''' Name of the login text box that last received focus, set by TbLoginUn_GotFocus. KeyPress and
  ''' LostFocus use it to decide which box's text to filter or to copy into QrzUsername or
  ''' QrzPassword.
  ''' </summary>
  Private HadFocus As String
  ''' <summary>
  ''' Request address built in ButtonLoginLogin_Click from the configured base address plus the user
  ''' name, password and agent fields.
  ''' </summary>
  Private QrzUrl As String

#Disable Warning IDE1006 ' Naming Styles
  Private ReturnCode As String
#Enable Warning IDE1006 ' Naming Styles

  ''' <summary>
  ''' Decides which enabled source becomes RacQrzBmaIsPrimary, then saves the path settings. It
  ''' counts the non-empty paths into Ncd, which the caller gets back through ByRef. With none, the
  ''' primary stays empty; with one, that source is taken without asking. With two or three, a pick
  ''' dialog lists them in the fixed order Rac, Bma, Qrz, and the clicked button number selects the
  ''' matching option. Every normal path ends in UpdateTheProgramDefaultsTable("PathsToCommDbs").
  ''' </summary>
  Private Sub ChoosePrimary(ByRef Ncd As Integer)
    Try
      Dim DlgMesBox As New FormPck1
      Dim MsBxNm As String
      Dim MsBx1 As String
      Dim MsBx2 As String
      Dim MsBx3 As String
      Dim OptName1 As String
      Dim OptName2 As String
      Dim OptName3 As String
      Dim Opt1Val As String = ""
      Dim Opt2Val As String = ""
      Dim Opt3Val As String = ""

      ' Cleared first so that the zero-source case saves an empty primary.
      RacQrzBmaIsPrimary = ""

      Dim La1 As Boolean
      Dim La2 As Boolean
      Dim La3 As Boolean
      La1 = False
      La2 = False
      La3 = False

      If PathToRacDb <> "" Then La1 = True
      If PathToBmaDb <> "" Then La2 = True
      If PathToQrzDb <> "" Then La3 = True

      ' Ncd counts the sources; for example Rac and Qrz paths set with Bma empty gives 2.
      Ncd = 0
      If La1 = True Then Ncd = Ncd + 1
      If La2 = True Then Ncd = Ncd + 1
      If La3 = True Then Ncd = Ncd + 1

      ' No source enabled: the empty primary is saved and no dialog is shown.
      If Ncd = 0 Then
        Call UpdateTheProgramDefaultsTable("PathsToCommDbs")
        Exit Sub
      End If

      ' Only one flag can be True here, so the single enabled source becomes primary without a
      ' dialog.
      If Ncd = 1 Then
        If La1 = True Then RacQrzBmaIsPrimary = "Rac"
        If La2 = True Then RacQrzBmaIsPrimary = "Bma"
        If La3 = True Then RacQrzBmaIsPrimary = "Qrz"
        Call UpdateTheProgramDefaultsTable("PathsToCommDbs")
        Exit Sub
      End If

      ' Three sources skip the pair matching below and list all three options.
      If (Ncd = 3) Then GoTo ThreeChoices

      ' Only the two-source case reaches this line, so Ncd is already 2 here.
      Ncd = 2
      OptName1 = ""
      OptName2 = ""
      ' Each pair puts the earlier source in Rac, Bma, Qrz order into option 1. With exactly two
      ' flags set, only one of the three pairings matches. For Bma and Qrz, the La1 block is
      ' skipped and the La2 block sets Bma as 1 and Qrz as 2.
      If La1 = True Then
        If La2 = True Then
          OptName1 = "Radio Amateur Callbook CD"
          Opt1Val = "Rac"
          OptName2 = "Buckmaster's HamCall DVD"
          Opt2Val = "Bma"
        End If
        If La3 = True Then
          OptName1 = "Radio Amateur Callbook CD"
          Opt1Val = "Rac"
          OptName2 = "QRZ websize"
          Opt2Val = "Qrz"
        End If
      End If
      If La2 = True Then
        If La3 = True Then
          OptName1 = "Buckmaster's HamCall DVD"
          Opt1Val = "Bma"
          OptName2 = "QRZ websize"
          Opt2Val = "Qrz"
        End If
      End If

      ' The dialog text has one line per button, separated by a blank line, in the same order as
      ' Opt1Val and Opt2Val.
      MsBx1 = "  Click  1  for  ..  " + OptName1 + vbCrLf + vbCrLf
      MsBx2 = "  Click  2  for  ..  " + OptName2 + vbCrLf
      MsBxNm = MsBx1 + MsBx2
      GoTo FixTheCaption

ThreeChoices:

      Ncd = 3
      OptName1 = "Radio Amateur Callbook CD" : Opt1Val = "Rac"
      OptName2 = "Buckmaster's HamCall DVD" : Opt2Val = "Bma"
      OptName3 = "QRZ websize" : Opt3Val = "Qrz"

      MsBx1 = "  Click  1  for  ..  " + OptName1 + vbCrLf + vbCrLf
      MsBx2 = "  Click  2  for  ..  " + OptName2 + vbCrLf + vbCrLf
      MsBx3 = "  Click  3  for  ..  " + OptName3 + vbCrLf
      MsBxNm = MsBx1 + MsBx2 + MsBx3

FixTheCaption:

      ' The pick dialog is configured and answered only through these shared variables.
      ' MessageBoxResponse is cleared first, so a dialog closed without a choice leaves it empty.
      DispPickMesBoxTitleBar = "  Select which data source will be the primary source of information."
      MessageBoxText = MsBxNm
      DispPickMesBoxNumButtons = Ncd
      MessageBoxResponse = ""

      ' ShowDialog blocks until the pick dialog closes. The instance is then disposed, so a new
      ' one is created on each call.
      DlgMesBox.ShowDialog()
      DlgMesBox.Hide()
      DlgMesBox.Dispose()

      MessageBoxText = ""

      ' Option 1 is the default: any response other than "2" or "3", including an empty one, makes
      ' the first listed source primary. With all three sources enabled and response "3", the
      ' primary becomes "Qrz".
      RacQrzBmaIsPrimary = Opt1Val
      If MessageBoxResponse = "2" Then RacQrzBmaIsPrimary = Opt2Val
      If MessageBoxResponse = "3" Then RacQrzBmaIsPrimary = Opt3Val

      Call UpdateTheProgramDefaultsTable("PathsToCommDbs")
      Exit Sub

    Catch ex As Exception
      Dim ErrMsg As String = ex.Message.ToString
      MessageBoxText = "FormRac  ..  Sub Choose-Primary" + vbCrLf + vbCrLf + ErrMsg
      Call CommonErrorAbortRoutine()
      Exit Sub
    End Try
  End Sub

  ''' <summary>
  ''' Rebuilds the status line from the three path variables in Rac, Bma, Qrz order, joining names
  ''' with "  (and)  ". For example, Rac and Qrz set gives " Already enabled  ..  RAC  (and)  QRZ",
  ''' and no paths gives the text ending in "none". It is called after every enable or disable so
  ''' the line matches the current paths.
  ''' </summary>
  Private Sub DisplayAlreadySelectedLabel()
    LabStatus.Text = " Already enabled  ..  " ' I put a space before "Already".
    Dim AlSl As String = ""
    If PathToRacDb <> "" Then AlSl = "RAC"
    If PathToBmaDb <> "" Then
      If AlSl = "" Then AlSl = "Buckmaster" Else AlSl = AlSl + "  (and)  Buckmaster"
    End If
    If PathToQrzDb <> "" Then
      If AlSl = "" Then AlSl = "QRZ" Else AlSl = AlSl + "  (and)  QRZ"
    End If
    If AlSl = "" Then AlSl = "none"
    LabStatus.Text += AlSl
  End Sub

  ''' <summary>
  ''' Positions and sizes every control from the shared form geometry and screen ratios. The main
  ''' rows are built upward from the bottom edge, and the login panel is placed inside the area
  ''' above the status row. Control widths are multiplied by ScrWidRatio starting from their current
  ''' width, so the result depends on this running once per form instance; in this class only
  ''' FormRac_Load calls it.
  ''' </summary>
  Private Sub ReSizeTheForm()
    Try

      Me.Top = FormTop
      Me.Left = FormLeft
      Me.Width = FormWidth
      Me.Height = FormHeight

      ' Font size steps up with the screen ratios, and both ratios must pass each threshold. 1.25
      ' by 1.25 gives 14, 1.4 by 1.2 gives 14, and 1.4 by 1.4 gives 16.
      Dim FSz As Single = 12
      If ScrWidRatio > 1.16 And ScrHtRatio > 1.16 Then FSz = 14
      If ScrWidRatio > 1.33 And ScrHtRatio > 1.33 Then FSz = 16
      Dim Ft As New Font(TbDummy.Font.Name, FSz, TbDummy.Font.Style, TbDummy.Font.Unit)

      Dim Lw As Integer
      Dim Tp As Integer
      Dim Lf As Integer

      Dim DottedBoxHt As Integer

      ' Lf is the left margin shared by the left-hand column of controls.
      Lf = CInt(12 * ScrWidRatio)

      ' LabRtEdge is docked to the right edge and hidden. Its Left then gives Lw, the right limit
      ' used for right-aligned buttons and full-width panels.
      LabRtEdge.BorderStyle = BorderStyle.None
      LabRtEdge.Width = CInt(12 * ScrWidRatio)
      LabRtEdge.Dock = System.Windows.Forms.DockStyle.Right
      LabRtEdge.Visible = False
      Lw = LabRtEdge.Left

      ' After the new font is applied, TbDummy's height is read as DottedBoxHt. This single-line
      ' height is given to every label, button and text box below.
      TbDummy.Font = Ft
      DottedBoxHt = TbDummy.Height

      LabHint.Top = CInt(4 * ScrHtRatio)
      LabHint.Left = Lf
      LabHint.Font = Ft
      LabHint.Width = Lw - Lf
      LabHint.Height = DottedBoxHt
      LabHint.BorderStyle = BorderStyle.None
      LabHint.Visible = False

      ' LabBot is docked to the bottom and hidden. The status row sits one row height above its
      ' top, and every other row is stacked upward from there.
      LabBot.BorderStyle = BorderStyle.None
      LabBot.Height = CInt(16 * ScrHtRatio)
      LabBot.Dock = System.Windows.Forms.DockStyle.Bottom
      LabBot.Visible = False

      ' The TbDummy & LabBot & PanelNoFoc are place on the form **

      LabStatus.Top = LabBot.Top - DottedBoxHt
      LabStatus.Left = Lf
      LabStatus.Font = Ft
      LabStatus.Width = LabStatus.Width * ScrWidRatio
      LabStatus.Height = DottedBoxHt

      LabSample.Top = LabStatus.Top
      LabSample.Left = LabStatus.Left
      LabSample.Font = Ft
      LabSample.Width = LabStatus.Width
      LabSample.Height = DottedBoxHt
      LabSample.Visible = False

      ButtonQm.Top = LabStatus.Top
      ' Controls in a row are chained left to right, each starting a fixed multiple of
      ' FormColSpace after the previous control's right edge.
      ButtonQm.Left = LabStatus.Left + LabStatus.Width + 2 * FormColSpace
      ButtonQm.Font = Ft
      ButtonQm.Width = ButtonQm.Width * ScrWidRatio
      ButtonQm.Height = DottedBoxHt

      ButtonExit.Font = Ft
      ButtonExit.Top = LabStatus.Top
      ButtonExit.Width = ButtonExit.Width * ScrWidRatio
      ' The button's right edge lands on Lw after its width is scaled.
      ButtonExit.Left = Lw - ButtonExit.Width
      ButtonExit.Height = DottedBoxHt

      ' The TbDummy & LabBot & PanelNoFoc are place on the form **

      TbDummy.Top = LabStatus.Top
      TbDummy.Left = LabStatus.Left
      TbDummy.Visible = False

      PanelNoFoc.Top = LabStatus.Top
      PanelNoFoc.Left = TbDummy.Left + TbDummy.Width + 2
      PanelNoFoc.Visible = False

      LabQrz.Font = Ft
      LabQrz.Height = DottedBoxHt
      ' The Qrz row sits eight row spaces plus one row height above the status row. The Bma and
      ' Rac rows follow upward, two row spaces apart.
      LabQrz.Top = TbDummy.Top - 8 * FormRowSpace - LabQrz.Height
      LabQrz.Left = LabStatus.Left
      LabQrz.Width = LabQrz.Width * ScrWidRatio

      ButtonQrzEn.Top = LabQrz.Top
      ButtonQrzEn.Left = LabQrz.Left + LabQrz.Width + 4 * FormColSpace
      ButtonQrzEn.Font = Ft
      ButtonQrzEn.Width = ButtonQrzEn.Width * ScrWidRatio
      ButtonQrzEn.Height = DottedBoxHt

      ButtonQrzDis.Top = LabQrz.Top
      ButtonQrzDis.Left = ButtonQrzEn.Left + ButtonQrzEn.Width + 4 * FormColSpace
      ButtonQrzDis.Font = Ft
      ButtonQrzDis.Width = ButtonQrzDis.Width * ScrWidRatio
      ButtonQrzDis.Height = DottedBoxHt

      LinkLabQrz.Top = LabQrz.Top
      LinkLabQrz.Left = ButtonQrzDis.Left + ButtonQrzDis.Width + 4 * FormColSpace
      LinkLabQrz.Font = Ft
      LinkLabQrz.Width = LinkLabQrz.Width * ScrWidRatio
      LinkLabQrz.Height = DottedBoxHt

      ButtonQrzAdd.Font = Ft
      ButtonQrzAdd.Top = LabQrz.Top
      ButtonQrzAdd.Width = ButtonQrzAdd.Width * ScrWidRatio
      ButtonQrzAdd.Left = Lw - ButtonQrzAdd.Width
      ButtonQrzAdd.Height = DottedBoxHt

      LabBma.Font = Ft
      LabBma.Height = DottedBoxHt
      LabBma.Top = LabQrz.Top - 2 * FormRowSpace - LabRac.Height
      LabBma.Left = LabStatus.Left
      LabBma.Width = LabBma.Width * ScrWidRatio

      ButtonBmaEn.Top = LabBma.Top
      ButtonBmaEn.Left = LabBma.Left + LabBma.Width + 4 * FormColSpace
      ButtonBmaEn.Font = Ft
      ButtonBmaEn.Width = ButtonBmaEn.Width * ScrWidRatio
      ButtonBmaEn.Height = DottedBoxHt

      ButtonBmaDis.Top = LabBma.Top
      ButtonBmaDis.Left = ButtonBmaEn.Left + ButtonBmaEn.Width + 4 * FormColSpace
      ButtonBmaDis.Font = Ft
      ButtonBmaDis.Width = ButtonBmaDis.Width * ScrWidRatio
      ButtonBmaDis.Height = DottedBoxHt

      LinkLabBma.Top = LabBma.Top
      LinkLabBma.Left = ButtonBmaDis.Left + ButtonBmaDis.Width + 4 * FormColSpace
      LinkLabBma.Font = Ft
      LinkLabBma.Width = LinkLabBma.Width * ScrWidRatio
      LinkLabBma.Height = DottedBoxHt

      ButtonBmaAdd.Font = Ft
      ButtonBmaAdd.Top = LabBma.Top
      ButtonBmaAdd.Width = ButtonBmaAdd.Width * ScrWidRatio
      ButtonBmaAdd.Left = Lw - ButtonBmaAdd.Width
      ButtonBmaAdd.Height = DottedBoxHt

      ' The Rac row copies the Bma row's column positions and widths instead of scaling its own,
      ' which keeps the three source rows aligned.
      LabRac.Top = LabBma.Top - 2 * FormRowSpace - LabRac.Height
      LabRac.Left = LabBma.Left
      LabRac.Font = Ft
      LabRac.Width = LabBma.Width
      LabRac.Height = DottedBoxHt

      ButtonRacEn.Top = LabRac.Top
      ButtonRacEn.Left = ButtonBmaEn.Left
      ButtonRacEn.Font = Ft
      ButtonRacEn.Width = ButtonBmaEn.Width
      ButtonRacEn.Height = DottedBoxHt

      ButtonRacDis.Top = LabRac.Top
      ButtonRacDis.Left = ButtonBmaDis.Left
      ButtonRacDis.Font = Ft
      ButtonRacDis.Width = ButtonBmaDis.Width
      ButtonRacDis.Height = DottedBoxHt

      LinkLabRac.Top = LabRac.Top
      LinkLabRac.Left = LinkLabBma.Left
      LinkLabRac.Font = Ft
      LinkLabRac.Width = LinkLabBma.Width
      LinkLabRac.Height = DottedBoxHt

      ButtonRacAdd.Top = LabRac.Top
      ButtonRacAdd.Left = ButtonBmaAdd.Left
      ButtonRacAdd.Font = Ft
      ButtonRacAdd.Width = ButtonBmaAdd.Width
      ButtonRacAdd.Height = DottedBoxHt

      ' PanelImage spans from near the top of the form down to the bottom of the Qrz row, the area
      ' where the sample image buttons show their picture. PicBoxRbq starts inset inside it and is
      ' re-sized when an image is shown.
      PanelImage.Top = CInt(10 * ScrHtRatio)
      PanelImage.Left = LabStatus.Left
      PanelImage.Width = Lw - LabStatus.Left
      PanelImage.Height = LabQrz.Top + LabQrz.Height - PanelImage.Top
      PanelImage.BorderStyle = BorderStyle.None
      PanelImage.Visible = False

      PicBoxRbq.Top = PanelImage.Top + CInt(20 * ScrHtRatio)
      PicBoxRbq.Left = PanelImage.Left + CInt(10 * ScrWidRatio)
      PicBoxRbq.Width = PanelImage.Width - CInt(20 * ScrWidRatio)
      PicBoxRbq.Height = PanelImage.Height - CInt(40 * ScrHtRatio)
      PicBoxRbq.BorderStyle = BorderStyle.None
      PicBoxRbq.Visible = False

      ' The login panel takes the middle 70 percent of the usable width, with a 15 percent margin
      ' on the left. For example, Lf 12 and Lw 900 give LfAp 888, a Left of 145 and a Width of
      ' 622.
      Dim LfAp As Integer = Lw - Lf

      Lf = Lf + CInt(0.15 * LfAp)
      PanelLogin.Left = Lf
      PanelLogin.Width = CInt(0.7 * LfAp)

      ' Vertically the panel starts 15 percent down the span from the form top to the bottom of
      ' the status row, and covers 60 percent of that span.
      Dim TpAp As Integer = LabStatus.Top + LabStatus.Height - Me.Top
      Tp = Me.Top + CInt(0.15 * TpAp)
      PanelLogin.Top = Tp
      PanelLogin.Height = CInt(0.6 * TpAp)
      PanelLogin.BorderStyle = BorderStyle.FixedSingle
      PanelLogin.Visible = False

      Dim PnIdWd As Integer = PanelLogin.Width
      Dim PnIdHt As Integer = PanelLogin.Height

      ' Login controls are placed relative to PanelLogin: the header near its top and the login
      ' button six row spaces above its bottom edge.
      LabLoginHd.Top = 4 * FormRowSpace
      LabLoginHd.Left = 12 * FormColSpace
      LabLoginHd.Width = PnIdWd - 24 * FormColSpace
      LabLoginHd.Font = Ft
      LabLoginHd.Height = DottedBoxHt
      Dim LbTx As String = "Enter the user name and password you use to access the QRZ website."
      LabLoginHd.Text = LbTx
      LabLoginHd.Visible = True

      ButtonLoginLogin.Font = Ft
      ButtonLoginLogin.Top = PnIdHt - 6 * FormRowSpace
      ButtonLoginLogin.Left = LabLoginHd.Left
      ButtonLoginLogin.Width = ButtonLoginLogin.Width * ScrWidRatio
      ButtonLoginLogin.Height = DottedBoxHt

      Dim Gap As Integer
      Dim BxGp As Integer
      ' The space between the header and the login button is split into fifths, and one fifth goes
      ' above each label. For example, a gap of 200 gives 40.
      Gap = ButtonLoginLogin.Top - (LabLoginHd.Top + LabLoginHd.Height)
      BxGp = CInt(Gap / 5)

      LabLoginUn.Top = LabLoginHd.Top + LabLoginHd.Height + BxGp
      LabLoginUn.Left = LabLoginHd.Left + 8 * FormColSpace
      LabLoginUn.Width = LabLoginUn.Width * ScrWidRatio
      LabLoginUn.Font = Ft
      LabLoginUn.Height = DottedBoxHt

      BxGp = CInt(Gap / 5)

      TbLoginUn.Top = LabLoginUn.Top + LabLoginUn.Height + 2 * FormRowSpace
      TbLoginUn.Left = LabLoginUn.Left
      TbLoginUn.Width = LabLoginHd.Width - 8 * FormColSpace
      TbLoginUn.Font = Ft
      TbLoginUn.Height = DottedBoxHt

      LabLoginPw.Top = TbLoginUn.Top + TbLoginUn.Height + BxGp
      LabLoginPw.Left = LabLoginUn.Left
      LabLoginPw.Width = LabLoginUn.Width
      LabLoginPw.Font = Ft
      LabLoginPw.Height = DottedBoxHt

      TbLoginPw.Top = LabLoginPw.Top + LabLoginPw.Height + 2 * FormRowSpace
      TbLoginPw.Left = TbLoginUn.Left
      TbLoginPw.Width = TbLoginUn.Width
      TbLoginPw.Font = Ft
      TbLoginPw.Height = DottedBoxHt

    Catch ex As Exception
      Dim ErrMsg As String = ex.Message.ToString
      MessageBoxText = "FormRac  ..  Sub ReSize-The-Form" + vbCrLf + vbCrLf + ErrMsg
      Call CommonErrorAbortRoutine()
      Exit Sub
    End Try
  End Sub

  ''' <summary>
  ''' Hides the source rows, the status line and the help button when given "h", and shows them for
  ''' any other value. Under Option Compare Text, "H" also hides. ButtonExit, PanelImage and
  ''' PicBoxRbq are not touched here, so callers set those themselves. The show branch also closes
  ''' PanelLogin.
  ''' </summary>
  Private Sub ShowHideButtons(SorH As String)

    ' Exit button placement is done on the main form **

    If SorH = "h" Then
      LabRtEdge.Visible = False

      LabRac.Visible = False
      LabBma.Visible = False
      LabQrz.Visible = False

      ButtonRacEn.Visible = False
      ButtonBmaEn.Visible = False
      ButtonQrzEn.Visible = False

      ButtonRacDis.Visible = False
      ButtonBmaDis.Visible = False
      ButtonQrzDis.Visible = False

      LinkLabRac.Visible = False
      LinkLabBma.Visible = False
      LinkLabQrz.Visible = False

      ButtonRacAdd.Visible = False
      ButtonBmaAdd.Visible = False
      ButtonQrzAdd.Visible = False

      LabStatus.Visible = False

      ButtonQm.Visible = False

    Else

      PanelLogin.Visible = False

      LabRtEdge.Visible = True

      LabRac.Visible = True
      LabBma.Visible = True
      LabQrz.Visible = True

      ButtonRacEn.Visible = True
      ButtonBmaEn.Visible = True
      ButtonQrzEn.Visible = True

      ButtonRacDis.Visible = True
      ButtonBmaDis.Visible = True
      ButtonQrzDis.Visible = True

      LinkLabRac.Visible = True
      LinkLabBma.Visible = True
      LinkLabQrz.Visible = True

      ButtonRacAdd.Visible = True
      ButtonBmaAdd.Visible = True
      ButtonQrzAdd.Visible = True

      LabStatus.Visible = True

      ButtonQm.Visible = True

    End If

  End Sub

  '-------------------------------------------------------------------------------

  Private Sub ButtonBmaAdd_Click(sender As Object, e As EventArgs) Handles ButtonBmaAdd.Click
    ' Shows a sample record image for the Bma source in place of the source rows. Exit's caption
    ' is changed to one containing "remove", which ButtonExit_Click recognises to take the image
    ' down and restore the rows.
    Try

      ' Exit button placement is done on the main form **

      ShowHideButtons("h")
      PanelImage.Visible = True

      ' Keeps the picture box's current height and derives the width from the fixed factor, then
      ' centres the box in PanelImage. For example, height 420 gives width 594 (420 × 1.41357,
      ' rounded). In a 900 by 500 panel that gives a Top of 40 and a Left of 153.
      Dim Ht As Integer = PicBoxRbq.Height

      Dim ImWd As Integer
      Dim Tp As Integer
      Dim Lf As Integer

      Dim Scale As Double = 1.4135667396061269

      ImWd = PicBoxRbq.Height * Scale

      Tp = (PanelImage.Height - Ht) / 2
      PicBoxRbq.Top = Tp
      Lf = (PanelImage.Width - ImWd) / 2
      PicBoxRbq.Left = Lf
      PicBoxRbq.Width = ImWd
      PicBoxRbq.Height = Ht
      PicBoxRbq.BringToFront()
      PicBoxRbq.Visible = True

      ' The image file is read from PathOfDocImagesDir. A missing or unreadable file throws and
      ' goes to the common abort routine.
      Dim ImgLoc As String = PathOfDocImagesDir + IO.Path.DirectorySeparatorChar + "Bma.jpg"
      Dim Bmap As New Bitmap(ImgLoc)
      Dim FGph As Graphics = Graphics.FromImage(Bmap)
      FGph.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
      PicBoxRbq.Image = Bmap

      LabSample.Text = "This is what a call record looks like on the HamCall DVD"
      LabSample.Visible = True

      ButtonExit.Text = "remove the HamCall image"

      Exit Sub

    Catch ex As Exception
      Dim ErrMsg As String = ex.Message.ToString
      MessageBoxText = "FormRac  ..  Button-Bma-Add-Click" + vbCrLf + vbCrLf + ErrMsg
      Call CommonErrorAbortRoutine()
      Exit Sub
    End Try
  End Sub

  ''' <summary>
  ''' Disables the Bma source by clearing its path and the primary choice. Nothing is saved here;
  ''' the settings are stored when ButtonExit_Click runs ChoosePrimary. Focus is moved to PanelNoFoc
  ''' so no button keeps it.
  ''' </summary>
  Private Sub ButtonBmaDis_Click(sender As Object, e As EventArgs) Handles ButtonBmaDis.Click

    PathToBmaDb = ""
    RacQrzBmaIsPrimary = ""

    ButtonBmaEn.Enabled = True
    ButtonBmaDis.Enabled = False

    Call DisplayAlreadySelectedLabel()

    PanelNoFoc.Select()

  End Sub

  ''' <summary>
  ''' Enables the Bma source through two confirmations: a note dialog that must be answered "yes",
  ''' then a file dialog whose chosen file must end in Ham0 followed by hamcall.dat. Only then is
  ''' PathToBmaDb set to the folder part and the En/Dis pair flipped. Every other outcome leaves the
  ''' settings unchanged and ends at ExitPoint.
  ''' </summary>
  Private Sub ButtonBmaEn_Click(sender As Object, e As EventArgs) Handles ButtonBmaEn.Click
    Try
      Dim FileDlgTxt, Txt1, Txt2 As String

      ' Exit button placement is done on the main form **

      ShowHideButtons("h")
      ' The source rows and Exit are hidden while the modal dialog is up and restored right after
      ' it closes.
      ButtonExit.Visible = False

      Txt1 = "In order to access the Buckmaster's HamCall database" + vbCrLf
      Txt1 = Txt1 + "you must locate the HamCall file called .. hamcall.dat" + vbCrLf + vbCrLf
      Txt1 += "Once you enable Buckmaster, MicroLog will automatically access the HamCall database whenever a call is entered." + vbCrLf + vbCrLf
      Txt1 = Txt1 + "If the HamCall database is already installed," + vbCrLf
      Txt1 = Txt1 + "the file (hamcall.dat) .. is probably in folder .. " + vbCrLf + vbCrLf
      Txt1 = Txt1 + "C:\Ham0" + vbCrLf + vbCrLf
      Txt1 = Txt1 + "To continue .. click the (yes) button." + vbCrLf

      Txt2 = "   Locate the file called .. hamcall.dat"

      MessageBoxText = Txt1
      MessageBoxTitleBar = Txt2
      Call DispWarningOrNoteDialogBox("f", "N", "W", MessageBoxTitleBar, True, False, "cancel")

      ' Exit button placement is done on the main form **

      ShowHideButtons("s")
      ButtonExit.Visible = True

      ' The comparison ignores case under Option Compare Text, so "Yes" also continues.
      If MessageBoxResponse <> "yes" Then GoTo ExitPoint

      ' Exit button placement is done on the main form **

      ShowHideButtons("h")
      ButtonExit.Visible = False

      LabHint.Text = "hamcall.dat  ..  is probably in folder  ..  C:\Ham0"
      LabHint.Visible = True

      Dim FullFileName As String
      Dim SafeFileName As String
      Dim InitialDir As String = "C:\Ham0"
      Dim Test As String

      FileDlgTxt = "  Locate  (and select)  the file called  (hamcall.dat)  ..   then click  (Open)"

      SafeFileName = ""

      With OpenFileDialog1
        .FileName = ""
        .Filter = " dat-files |*.dat"
        .InitialDirectory = InitialDir
        .Title = FileDlgTxt
        .RestoreDirectory = True
      End With

      ' Cancelling the file dialog restores the rows and leaves PathToBmaDb unchanged.
      If OpenFileDialog1.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then
        ShowHideButtons("s")
        ButtonExit.Visible = True
        Me.Refresh()
        GoTo ExitPoint
      End If

      Me.Refresh()
      ShowHideButtons("s")
      ButtonExit.Visible = True

      SafeFileName = OpenFileDialog1.SafeFileName.Trim
      FullFileName = OpenFileDialog1.FileName.Trim

      Test = "Ham0" + IO.Path.DirectorySeparatorChar + "hamcall.dat"
      ' The match covers the full tail, the Ham0 folder plus the file name, with case ignored. A
      ' hamcall.dat file in any other folder is rejected without a message.
      If FullFileName.EndsWith(Test, StringComparison.CurrentCultureIgnoreCase) = False Then GoTo ExitPoint

      ' Removing the file name keeps the folder with its trailing separator, so
      ' "...\Ham0\HAMCALL.DAT" becomes "...\Ham0\". The text compare lets the removal ignore case.
      PathToBmaDb = Replace(FullFileName, "hamcall.dat", "", , , CompareMethod.Text)

      Call DisplayAlreadySelectedLabel()

      ButtonBmaEn.Enabled = False
      ButtonBmaDis.Enabled = True

' Every non-exception path reaches this label, so the hint is hidden whenever the handler returns
' normally.
ExitPoint:
      LabHint.Visible = False
      Exit Sub
    Catch ex As Exception
      Dim ErrMsg As String = ex.Message.ToString
      MessageBoxText = "FormRac  ..  Button-Bma-En-Click" + vbCrLf + vbCrLf + ErrMsg
      Call CommonErrorAbortRoutine()
      Exit Sub
    End Try
  End Sub

  ''' <summary>
  ''' Exit acts on the caption it currently shows. A caption containing "remove" closes the sample
  ''' image, one containing "QRZ" closes the login panel, and any other caption runs ChoosePrimary
  ''' and returns to FormMm. The "remove" test must come first because "remove the QRZ image"
  ''' contains both words and must close the image. FormRac_Load makes this the CancelButton, so Esc
  ''' follows the same rules.
  ''' </summary>
  Private Sub ButtonExit_Click(sender As Object, e As EventArgs) Handles ButtonExit.Click
    Try
      Dim CdVa As Integer
      Dim SgInd As Integer

      ' Set before any branch so that FormMm can tell where it is returning from.
      ReturningToFormMmFrom = "Other-RacBmQrz"

      SgInd = ButtonExit.Text.IndexOf("remove", StringComparison.CurrentCultureIgnoreCase)
      If SgInd >= 0 Then
        PicBoxRbq.Visible = False
        PanelImage.Visible = False
        ShowHideButtons("s")
        LabSample.Visible = False
        ButtonExit.Text = "go back to the main screen"
        Exit Sub
      End If

      SgInd = ButtonExit.Text.IndexOf("QRZ", StringComparison.CurrentCultureIgnoreCase)
      If SgInd >= 0 Then
        PanelLogin.Visible = False
        ShowHideButtons("s")
        ButtonExit.Text = "go back to the main screen"
        Exit Sub
      End If

      ' The rows stay hidden while ChoosePrimary may show its modal pick dialog.
      ShowHideButtons("h")
      ButtonExit.Visible = False

      Call ChoosePrimary(CdVa)

      ShowHideButtons("s")
      ButtonExit.Visible = True

      ' FormMm is shown before this form hides, and is then told it has been returned to.
      FormMm.Show()
      Me.Hide()
      FormMm.ReturningFromAnotherForm()

    Catch ex As Exception
      Dim ErrMsg As String = ex.Message.ToString
      MessageBoxText = "FormRac  ..  Button-Exit-Click" + vbCrLf + vbCrLf + ErrMsg
      Call CommonErrorAbortRoutine()
      Exit Sub
    End Try
  End Sub

  ''' <summary>
  ''' Closes the login panel and restores the source rows and Exit.
  ''' </summary>
  Private Sub ButtonLoginExit_Click(sender As Object, e As EventArgs)
    PanelLogin.Visible = False
    ShowHideButtons("s")
    ButtonExit.Visible = True
  End Sub

  ''' <summary>
  ''' Shows the help text in a modal note dialog while the rows and Exit are hidden. FormRac_Load
  ''' calls it with Nothing arguments to show the help on opening, which works because the arguments
  ''' are never read.
  ''' </summary>
  Private Sub ButtonQm_Click(sender As Object, e As EventArgs) Handles ButtonQm.Click
    ShowHideButtons("h")
    ButtonExit.Visible = False
    Dim MsBxNm, Txt2 As String
    Txt2 = "   Accessing commercial callsign data sources."
    MsBxNm = "To allow MicroLog to access information from the (Radio-Amateur-Callbook CD), or the (Buckmaster-Hamcall DVD), you must already have their CD installed on your computer." + vbCrLf + vbCrLf
    MsBxNm += "Once installed, click the associated (Enable) button and follow the on-screen instructions." + vbCrLf + vbCrLf
    MsBxNm += "To access the QRZ website you must already have a subscription to their services." + vbCrLf + vbCrLf
    MsBxNm += "Once you are a subscriber to their services, click the associated (Enable) button and follow the on-screen instructions." + vbCrLf + vbCrLf
    MsBxNm += "If you are logged onto the QRZ website but get an error message when you try to access the website you will need to log on again by clicking the disable and enable buttons. " + vbCrLf + vbCrLf
    MsBxNm += "To show what information is contained on their callbooks, enter a call, click the (details) button, and then click the (show data) button."
    MessageBoxText = MsBxNm
    MessageBoxTitleBar = Txt2
    Call DispWarningOrNoteDialogBox("f", "N", "N", MessageBoxTitleBar, False, False, "ok")
    ShowHideButtons("s")
    ButtonExit.Visible = True
  End Sub

  ''' <summary>
  ''' Uses the same layout steps as ButtonBmaAdd_Click, but for the Qrz sample image. The "remove"
  ''' caption routes the next Exit click to closing it.
  ''' </summary>
  Private Sub ButtonQrzAdd_Click(sender As Object, e As EventArgs) Handles ButtonQrzAdd.Click
    Try

      ' Exit button placement is done on the main form **

      ShowHideButtons("h")
      PanelImage.Visible = True

      Dim Ht As Integer = PicBoxRbq.Height

      Dim ImWd As Integer
      Dim Tp As Integer
      Dim Lf As Integer

      Dim Scale As Double = 1.4135667396061269

      ImWd = PicBoxRbq.Height * Scale

      Tp = (PanelImage.Height - Ht) / 2
      PicBoxRbq.Top = Tp
      Lf = (PanelImage.Width - ImWd) / 2
      PicBoxRbq.Left = Lf
      PicBoxRbq.Width = ImWd
      PicBoxRbq.Height = Ht
      PicBoxRbq.BringToFront()
      PicBoxRbq.Visible = True

      Dim ImgLoc As String = PathOfDocImagesDir + IO.Path.DirectorySeparatorChar + "Qrz.jpg"
      Dim Bmap As New Bitmap(ImgLoc)
      Dim FGph As Graphics = Graphics.FromImage(Bmap)
      FGph.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
      PicBoxRbq.Image = Bmap

      LabSample.Text = "This is what a call record looks like on the QRZ website"
      LabSample.Visible = True

      ButtonExit.Text = "remove the QRZ image"

      Exit Sub

    Catch ex As Exception
      Dim ErrMsg As String = ex.Message.ToString
      MessageBoxText = "FormRac  ..  Button-Qrz-Add-Click" + vbCrLf + vbCrLf + ErrMsg
      Call CommonErrorAbortRoutine()
      Exit Sub
    End Try
  End Sub

  ''' <summary>
  ''' Unlike the Rac and Bma disable buttons, this also wipes the stored user name, password and
  ''' session key, and saves the settings immediately. Re-enabling the Qrz source afterwards needs a
  ''' fresh login.
  ''' </summary>
  Private Sub ButtonQrzDis_Click(sender As Object, e As EventArgs) Handles ButtonQrzDis.Click

    QrzUsername = ""
    QrzPassword = ""
    QrzWebSessionKey = ""
    PathToQrzDb = ""
    Call UpdateTheProgramDefaultsTable("PathsToCommDbs")

    ButtonQrzEn.Enabled = True
    ButtonQrzDis.Enabled = False

    DisplayAlreadySelectedLabel()

    PanelNoFoc.Select()

  End Sub

  ''' <summary>
  ''' Confirms with a note dialog, then opens the login panel. Stored credentials are cleared, and
  ''' the login button stays disabled until the boxes have text. Exit's caption becomes "cancel QRZ
  ''' logon", so an Exit click closes the panel. The path and the En/Dis buttons change only after
  ''' ButtonLoginLogin_Click obtains a session key.
  ''' </summary>
  Private Sub ButtonQrzEn_Click(sender As Object, e As EventArgs) Handles ButtonQrzEn.Click
    Try
      Dim Txt1, Txt2 As String

      ' Exit button placement is done on the main form **

      ShowHideButtons("h")
      ButtonExit.Visible = False

      Txt1 = "In order to pull data from the QRZ website" + vbCrLf
      Txt1 = Txt1 + "you must be a subscriber to their website services." + vbCrLf + vbCrLf
      Txt1 = Txt1 + "To subscribe to QRZ services " + vbCrLf
      Txt1 = Txt1 + "go to their website .. www.qrz.com." + vbCrLf + vbCrLf
      Txt1 += "Once you enable QRZ lookup, MicroLog will automatically pull data from the QRZ website  whenever a call is entered." + vbCrLf + vbCrLf
      Txt1 += "If you are logged onto the QRZ website but get an error message when you try to access the website you will need to log on again by clicking the disable and enable buttons. " + vbCrLf + vbCrLf
      Txt1 += "To continue .. click the (yes) button." + vbCrLf

      Txt2 = "   Enable access to the QRZ website."

      MessageBoxText = Txt1
      MessageBoxTitleBar = Txt2
      Call DispWarningOrNoteDialogBox("f", "N", "W", MessageBoxTitleBar, True, False, "cancel")

      ' Exit button placement is done on the main form **

      ShowHideButtons("s")
      ButtonExit.Visible = True

      ' Any answer other than "yes" leaves the rows shown and the Qrz settings unchanged.
      If MessageBoxResponse <> "yes" Then Exit Sub
      ShowHideButtons("h")

      QrzPassword = ""
      QrzUsername = ""
      PanelLogin.Visible = True

      Txt1 = "Enter the user name and password you use to access the QRZ website."
      LabLoginHd.Text = Txt1
      LabLoginHd.BackColor = Color.LightYellow

      ButtonLoginLogin.Enabled = False
      ButtonExit.Text = "cancel QRZ logon"

      TbLoginUn.Select()

    Catch ex As Exception
      Dim ErrMsg As String = ex.Message.ToString
      MessageBoxText = "FormRac  ..  Button-Qrz-En-Click" + vbCrLf + vbCrLf + ErrMsg
      Call CommonErrorAbortRoutine()
      Exit Sub
    End Try
  End Sub

  ''' <summary>
  ''' Works like the other sample-image handlers, but for the Rac image with its own width factor.
  ''' For example, height 420 gives width 522.
  ''' </summary>
  Private Sub ButtonRacAdd_Click(sender As Object, e As EventArgs) Handles ButtonRacAdd.Click
    Try

      ' Exit button placement is done on the main form **

      ShowHideButtons("h")
      PanelImage.Visible = True

      Dim Ht As Integer = PicBoxRbq.Height

      Dim ImWd As Integer
      Dim Tp As Integer
      Dim Lf As Integer

      Dim Scale As Double = 1.243421052631579

      ImWd = PicBoxRbq.Height * Scale

      Tp = (PanelImage.Height - Ht) / 2
      PicBoxRbq.Top = Tp
      Lf = (PanelImage.Width - ImWd) / 2
      PicBoxRbq.Left = Lf
      PicBoxRbq.Width = ImWd
      PicBoxRbq.Height = Ht
      PicBoxRbq.BringToFront()
      PicBoxRbq.Visible = True

      Dim ImgLoc As String = PathOfDocImagesDir + IO.Path.DirectorySeparatorChar + "Rac.jpg"
      Dim Bmap As New Bitmap(ImgLoc)
      Dim FGph As Graphics = Graphics.FromImage(Bmap)
      FGph.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
      PicBoxRbq.Image = Bmap

      LabSample.Text = "This is what a call record looks like on the RAC CD"
      LabSample.Visible = True

      ButtonExit.Text = "remove the RAC image"

      Exit Sub

    Catch ex As Exception
      Dim ErrMsg As String = ex.Message.ToString
      MessageBoxText = "FormRac  ..  Button-Rac-Add-Click" + vbCrLf + vbCrLf + ErrMsg
      Call CommonErrorAbortRoutine()
      Exit Sub
    End Try
  End Sub

  ''' <summary>
  ''' Disables the Rac source the same way as the Bma one: the path and the primary are cleared, and
  ''' saving is left to the exit path.
  ''' </summary>
  Private Sub ButtonRacDis_Click(sender As Object, e As EventArgs) Handles ButtonRacDis.Click

    PathToRacDb = ""
    RacQrzBmaIsPrimary = ""

    ButtonRacEn.Enabled = True
    ButtonRacDis.Enabled = False

    Call DisplayAlreadySelectedLabel()

    PanelNoFoc.Select()

  End Sub

  ''' <summary>
  ''' Enables the Rac source through a note dialog and a file dialog. The chosen file must end in
  ''' the expected folder, then data, then thedata.dat, with case ignored; otherwise nothing
  ''' changes.
  ''' </summary>
  Private Sub ButtonRacEn_Click(sender As Object, e As EventArgs) Handles ButtonRacEn.Click
    Try
      Dim FileDlgTxt, Txt1, Txt2 As String

      ' Exit button placement is done on the main form **

      ShowHideButtons("h")
      ButtonExit.Visible = False

      Txt1 = "In order to access the Radio-Amateur-Callbook database," + vbCrLf
      Txt1 = Txt1 + "you must locate the RAC file called .. thedata.dat" + vbCrLf + vbCrLf
      Txt1 += "Once you enable RAC, MicroLog will automatically access the RAC database whenever a call is entered." + vbCrLf + vbCrLf
      Txt1 = Txt1 + "If the RAC database is already installed," + vbCrLf
      Txt1 = Txt1 + "the file (thedata.dat) .. is probably in folder .. " + vbCrLf + vbCrLf
      Txt1 = Txt1 + "C:\ Program Files (x86)\Radio Amateur Callbook\data" + vbCrLf + vbCrLf
      Txt1 = Txt1 + "To continue .. click the (yes) button." + vbCrLf

      Txt2 = "   Locate the file called .. thedata.dat"

      MessageBoxText = Txt1
      MessageBoxTitleBar = Txt2
      Call DispWarningOrNoteDialogBox("f", "N", "W", MessageBoxTitleBar, True, False, "cancel")

      ' Exit button placement is done on the main form **

      ShowHideButtons("s")
      ButtonExit.Visible = True

      If MessageBoxResponse <> "yes" Then GoTo ExitPoint

      ' Exit button placement is done on the main form **

      ShowHideButtons("h")
      ButtonExit.Visible = False

      LabHint.Text = "thedata.dat  ..  is probably in folder  ..  C: \ Program Files \ Radio Amateur Callbook \ data"
      LabHint.Visible = True

      Dim FullFileName As String
      Dim SafeFileName As String
      Dim InitialDir As String = "C:\Program Files\Radio Amateur Callbook\Data"
      Dim Test As String

      FileDlgTxt = "  Locate  (and select)  the file called  (thedata.dat)  ..   then click  (Open)"

      SafeFileName = ""

      With OpenFileDialog1
        .FileName = ""
        .Filter = " dat-files |*.dat"
        .InitialDirectory = InitialDir
        .Title = FileDlgTxt
        .RestoreDirectory = True
      End With

      If OpenFileDialog1.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then
        ShowHideButtons("s")
        ButtonExit.Visible = True
        Me.Refresh()
        GoTo ExitPoint
      End If

      Me.Refresh()
      ShowHideButtons("s")
      ButtonExit.Visible = True

      SafeFileName = OpenFileDialog1.SafeFileName.Trim
      FullFileName = OpenFileDialog1.FileName.Trim

      Test = "Radio Amateur Callbook" + IO.Path.DirectorySeparatorChar + "data" + IO.Path.DirectorySeparatorChar + "thedata.dat"
      If FullFileName.EndsWith(Test, StringComparison.CurrentCultureIgnoreCase) = False Then GoTo ExitPoint

      ' Removes "data" plus separator plus "thedata.dat", so PathToRacDb holds the folder above
      ' data with its trailing separator.
      PathToRacDb = Replace(FullFileName, "data" + IO.Path.DirectorySeparatorChar + "thedata.dat", "", , , CompareMethod.Text)

      Call DisplayAlreadySelectedLabel()

      ButtonRacEn.Enabled = False
      ButtonRacDis.Enabled = True

ExitPoint:
      LabHint.Visible = False
      Exit Sub
    Catch ex As Exception
      Dim ErrMsg As String = ex.Message.ToString
      MessageBoxText = "FormRac  ..  Button-Rac-En-Click" + vbCrLf + vbCrLf + ErrMsg
      Call CommonErrorAbortRoutine()
      Exit Sub
    End Try
  End Sub

  ''' <summary>
  ''' One handler serves the three source link labels and picks the web address from the sender's
  ''' control Name. Any other name leaves the address empty and does nothing. A failure to open the
  ''' address shows a note dialog rather than running the abort routine.
  ''' </summary>
  Private Sub LinkLabRac_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabRac.LinkClicked, LinkLabBma.LinkClicked, LinkLabQrz.LinkClicked
    Try
      Dim UrlTmp As String = ""
      Dim LnkLab As LinkLabel

      LnkLab = CType(sender, LinkLabel)

      If LnkLab.Name = "LinkLabRac" Then UrlTmp = "http://www.callbook.biz"
      If LnkLab.Name = "LinkLabBma" Then UrlTmp = "http://hamcall.net"
      If LnkLab.Name = "LinkLabQrz" Then UrlTmp = "http://www.qrz.com"

      If UrlTmp = "" Then Exit Sub

      Try
        OpenWebAddress(UrlTmp)
      Catch ex As Exception
        Dim MsgTxt As String = "Unable to access the internet."
        MessageBoxText = MsgTxt
        MessageBoxTitleBar = "  Note."
        Call DispWarningOrNoteDialogBox("h", "N", "N", MessageBoxTitleBar, False, False, "ok")
        Exit Try
      End Try

      Exit Sub
    Catch ex As Exception
      Dim ErrMsg As String = ex.Message.ToString
      MessageBoxText = "FormRac  ..  LinkLab-Rac-Clicked" + vbCrLf + vbCrLf + ErrMsg
      Call CommonErrorAbortRoutine()
      Exit Sub
    End Try
  End Sub

  ''' <summary>
  ''' Enter moves focus to the next tab stop, wrapping at the end, and the key press is suppressed.
  ''' Keys typed into child controls reach this handler only when the form's KeyPreview is on.
  ''' </summary>
  Private Sub FormRac_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
    Try
      If e.KeyCode = Keys.Enter Then
        Me.SelectNextControl(Me.ActiveControl, True, True, True, True)
        e.SuppressKeyPress = True
      End If
      Exit Sub
    Catch ex As Exception
      Dim ErrMsg As String = ex.Message.ToString
      MessageBoxText = "FormRac  ..  Form-KeyDown" + vbCrLf + vbCrLf + ErrMsg
      Call CommonErrorAbortRoutine()
      Exit Sub
    End Try

  End Sub

  ''' <summary>
  ''' Closes FormOthr and lays out this form. It then enables exactly one button of each En/Dis
  ''' pair: Enable when that source's path is empty, Disable otherwise. Finally it maps Esc to
  ''' ButtonExit, builds the status line, shows the help dialog once, and parks focus on PanelNoFoc.
  ''' </summary>
  Private Sub FormRac_Load(sender As Object, e As EventArgs) Handles Me.Load
    Try

      Call FormOthr.Close()
      Call FormOthr.Dispose()

      Call ReSizeTheForm()

      Me.Text = "  Allow MicroLog to access commercial ham callsign data sources."

      Me.CancelButton = ButtonExit

      ButtonRacEn.Enabled = False
      ButtonRacDis.Enabled = False

      ButtonBmaEn.Enabled = False
      ButtonBmaDis.Enabled = False

      ButtonQrzEn.Enabled = False
      ButtonQrzDis.Enabled = False

      If PathToRacDb = "" Then
        ButtonRacEn.Enabled = True
      Else
        ButtonRacDis.Enabled = True
      End If

      If PathToBmaDb = "" Then
        ButtonBmaEn.Enabled = True
      Else
        ButtonBmaDis.Enabled = True
      End If

      If PathToQrzDb = "" Then
        ButtonQrzEn.Enabled = True
      Else
        ButtonQrzDis.Enabled = True
      End If

      ReturnCode = ""
      ReturningToFormMmFrom = "Other-RacBmQrz"

      DisplayAlreadySelectedLabel()

      Call ButtonQm_Click(Nothing, Nothing)

      PanelNoFoc.Select()

    Catch ex As Exception
      Dim ErrMsg As String = ex.Message.ToString
      MessageBoxText = "FormRac  ..  Form-Load" + vbCrLf + vbCrLf + ErrMsg
      Call CommonErrorAbortRoutine()
      Exit Sub
    End Try
  End Sub

  ''' <summary>
  ''' Logs in to the configured Qrz address with the typed credentials. When the reply holds a
  ''' non-empty Key element, it stores the user name, password and key in PathToQrzDb, saves the
  ''' settings and flips the Qrz buttons. WebRespErr is set to a stage message before each stage
  ''' runs, so an exception shows the last stage reached in the login header. Only errors raised
  ''' before the first stage go to the common abort routine.
  ''' </summary>
  Private Sub ButtonLoginLogin_Click(sender As Object, e As EventArgs) Handles ButtonLoginLogin.Click

    Dim WebRespErr As String = ""

    Try
      Dim WebReq As System.Net.WebRequest
      Dim WebResp As System.Net.WebResponse
      Dim IncomingDataStream As System.IO.Stream
      Dim ReadDataStream As System.IO.StreamReader
      Dim WdBgIns As Integer
      Dim EndTagIns As Integer

      QrzUsername = TbLoginUn.Text.Trim
      QrzPassword = TbLoginPw.Text.Trim

      ' If either box is empty after trimming, the button is disabled and nothing is sent.
      If QrzUsername.Length < 1 Or QrzPassword.Length < 1 Then
        ButtonLoginLogin.Enabled = False
        Exit Sub
      End If

      DataFromQrzWebSite = ""

      ' The request address is the configured base, followed by username, password and agent
      ' fields separated by semicolons.
      QrzUrl = My.Settings.QrzXmlHttpsUrl + "?username="
      QrzUrl += QrzUsername.Trim
      QrzUrl += ";password="
      QrzUrl += QrzPassword.Trim
      QrzUrl += ";agent=MicroLog"

      WebRespErr = ""

      WebRespErr = "Unable to access the internet"
      My.Computer.Network.Ping(My.Settings.PingHost)

      WebRespErr = "Unable to connect to QRZ"
      ' GetResponse throws when the server is unreachable or returns an HTTP error status; the
      ' catch then shows this stage's message.
      WebReq = System.Net.WebRequest.Create(QrzUrl)
      WebResp = WebReq.GetResponse()

      WebRespErr = "Unable to access the QRZ database"
      IncomingDataStream = WebResp.GetResponseStream()

      WebRespErr = "Unable to process the data retrieved from QRZ"
      ' The whole reply is read as text, and the reader, stream and response are closed before it
      ' is parsed.
      ReadDataStream = New System.IO.StreamReader(IncomingDataStream)
      DataFromQrzWebSite = ReadDataStream.ReadToEnd()
      ReadDataStream.Close()
      IncomingDataStream.Close()
      WebResp.Close()

      ' A reply containing an Error element ends the login and shows that element's text.
      ' "<Error>" is 7 characters, so "<Error>Not found</Error>" at index 0 gives a start of 7, an
      ' end of 16 and the text "Not found". If the closing tag is missing or comes earlier, the
      ' stage message stays in place.
      WdBgIns = DataFromQrzWebSite.IndexOf("<Error>", StringComparison.CurrentCultureIgnoreCase)
      If WdBgIns >= 0 Then
        EndTagIns = DataFromQrzWebSite.IndexOf("</Error>", StringComparison.CurrentCultureIgnoreCase)
        If EndTagIns >= WdBgIns + 7 Then WebRespErr = DataFromQrzWebSite.Substring(WdBgIns + 7, EndTagIns - WdBgIns - 7)
        GoTo PuErMsg
      End If

      If DataFromQrzWebSite.Length < 5 Then GoTo PuErMsg

      ' The Key tag must start at index 10 or later, and "<Key>" is 5 characters. A reply with
      ' "<Key>" at 40 and "</Key>" at 77 yields the 32-character key starting at 45. An empty key
      ' fails the login.
      WdBgIns = DataFromQrzWebSite.IndexOf("<Key>", StringComparison.CurrentCultureIgnoreCase)
      If WdBgIns < 10 Then GoTo PuErMsg

      EndTagIns = DataFromQrzWebSite.IndexOf("</Key>", StringComparison.CurrentCultureIgnoreCase)
      If EndTagIns < WdBgIns + 5 Then GoTo PuErMsg

      QrzWebSessionKey = DataFromQrzWebSite.Substring(WdBgIns + 5, EndTagIns - WdBgIns - 5)
      If QrzWebSessionKey.Length < 1 Then GoTo PuErMsg

      ' The three fields are joined with "~", a character the key-press filter does not let anyone
      ' type into either box.
      PathToQrzDb = QrzUsername + "~" + QrzPassword + "~" + QrzWebSessionKey
      Call UpdateTheProgramDefaultsTable("PathsToCommDbs")

      PanelLogin.Visible = False
      ShowHideButtons("s")

      ButtonQrzEn.Enabled = False
      ButtonQrzDis.Enabled = True

      DisplayAlreadySelectedLabel()

      ButtonExit.Visible = True
      ButtonExit.Text = "go back to the main screen"

      WebRespErr = ""
      Exit Sub

' Every validation failure lands here and is raised as an exception carrying WebRespErr, so it
' shares the catch block's display path.
PuErMsg:

      Throw New Exception(WebRespErr)

    Catch ex As Exception
      ' A non-empty stage message is shown in pink in the login header, and the panel stays open
      ' for another try.
      If WebRespErr <> "" Then
        LabLoginHd.Text = WebRespErr
        LabLoginHd.BackColor = Color.Pink
      Else
        Dim ErrMsg As String = ex.Message.ToString
        MessageBoxText = "FormRac  ..  LinkLab-Rac-Clicked" + vbCrLf + vbCrLf + ErrMsg
        Call CommonErrorAbortRoutine()
      End If
      Exit Sub
    End Try
  End Sub

  ''' <summary>
  ''' Records which login box has focus and resets the header to the instruction text in yellow,
  ''' replacing any earlier pink error.
  ''' </summary>
  Private Sub TbLoginUn_GotFocus(sender As Object, e As EventArgs) Handles TbLoginUn.GotFocus, TbLoginPw.GotFocus

    HadFocus = CType(sender, TextBox).Name
    Dim LbTx As String = "Enter the user name and password you use to access the QRZ website."
    LabLoginHd.Text = LbTx
    LabLoginHd.BackColor = Color.LightYellow

  End Sub

  ''' <summary>
  ''' Up and Down arrows are marked handled in both login boxes.
  ''' </summary>
  Private Sub TbLoginUn_KeyDown(sender As Object, e As KeyEventArgs) Handles TbLoginUn.KeyDown, TbLoginPw.KeyDown
    Try
      If e.KeyCode = Keys.Up Or e.KeyCode = Keys.Down Then e.Handled = True
      Exit Sub
    Catch ex As Exception
      Dim ErrMsg As String = ex.Message.ToString
      MessageBoxText = "FormRac  ..  Textbox-KeyDown" + vbCrLf + vbCrLf + ErrMsg
      Call CommonErrorAbortRoutine()
      Exit Sub
    End Try
  End Sub

  ''' <summary>
  ''' Both boxes accept only letters, digits and the characters "#", "-", "_" and "+", checked with
  ''' case ignored. Backspace passes before any other check. The filter applies only when HadFocus
  ''' names one of the two boxes. The login button is then enabled only if both boxes' current Text
  ''' is non-blank.
  ''' </summary>
  Private Sub TbLoginUn_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TbLoginUn.KeyPress, TbLoginPw.KeyPress
    Try
      Dim Indx As Integer
      Dim OkChar As String
      Dim BadChar As String
      Dim TestLtr As String

      OkChar = "abcdefghijklmnopqrstuvwxyz"
      OkChar += "ABCDEFGHIJKLMNOPQRSTUVWXYZ"
      OkChar += "0123456789"
      OkChar += "#-_+"
      BadChar = "./?=;"

      TestLtr = e.KeyChar.ToString
      If TestLtr = Chr(8) Then Exit Sub ' "Backspace"

      If HadFocus = "TbLoginPw" Then
        Indx = InStr(OkChar, TestLtr, CompareMethod.Text)
        If Indx < 1 Then e.Handled = True
      End If

      If HadFocus = "TbLoginUn" Then
        Indx = InStr(OkChar, TestLtr, CompareMethod.Text)
        If Indx < 1 Then e.Handled = True
      End If

      If TbLoginPw.Text.Trim.Length < 1 Or TbLoginUn.Text.Trim.Length < 1 Then
        ButtonLoginLogin.Enabled = False
      Else
        ButtonLoginLogin.Enabled = True
      End If

      Exit Sub

    Catch ex As Exception
      Dim ErrMsg As String = ex.Message.ToString
      MessageBoxText = "FormRac  ..  TextBoxUn-KeyPress" + vbCrLf + vbCrLf + ErrMsg
      Call CommonErrorAbortRoutine()
      Exit Sub
    End Try
  End Sub

  ''' <summary>
  ''' When either login box loses focus, its trimmed text is copied into QrzPassword or QrzUsername
  ''' according to HadFocus. The header then shows the configured address.
  ''' </summary>
  Private Sub TbLoginPw_LostFocus(sender As Object, e As EventArgs) Handles TbLoginPw.LostFocus, TbLoginUn.LostFocus
    If HadFocus = "TbLoginPw" Then QrzPassword = TbLoginPw.Text.Trim
    If HadFocus = "TbLoginUn" Then QrzUsername = TbLoginUn.Text.Trim
    LabLoginHd.Text = My.Settings.QrzXmlHttpsUrl
  End Sub

End Class
