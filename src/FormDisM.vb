Option Explicit On
Option Strict On

Imports System.Drawing
Imports System.Drawing.Drawing2D

Public Class FormDisM

    Dim MapWid As Integer
    Dim MapHt As Integer
    Dim MapAreaTop As Integer
    Dim MapAreaBot As Integer
    Dim MapAreaLeft As Integer
    Dim MapAreaRt As Integer
    Dim MapAreaWid As Integer
    Dim MapAreaHt As Integer

    Private Sub DisplayTheMap()
        Try
            'display the specified map in the picture box.

            'disable native picture scaling -- i.e. set the picture box to the maximum size then  
            ' proceed to scale it manually

            'put the appropriate image in the picture box

            Dim BzChoice As String = ""
            Dim aPicWid, aPicHt As Integer
            Dim PicScaleFraction As Double

            'select the correct image
            If RadButUsGr.Checked = True Then
                BzChoice = "UsGr.jpg"
            ElseIf RadButWoGr.Checked = True Then
                BzChoice = "WoGr.jpg"
            ElseIf RadButCont.Checked = True Then
                BzChoice = "Cont.jpg"
            ElseIf RadButItu.Checked = True Then
                BzChoice = "Itu.jpg"
            ElseIf RadButItuR.Checked = True Then
                BzChoice = "ItuR.jpg"
            ElseIf RadButCqWaz.Checked = True Then
                BzChoice = "CqWaz.jpg"
            Else
                ' With no button checked, the screen returns to the main screen.
                ButtonExit_Click(Nothing, Nothing)
            End If

            'read the image in
            BzChoice = PathOfDocImagesDir & IO.Path.DirectorySeparatorChar & BzChoice
            ' A missing or unreadable file throws here and is reported by the handler below.
            Dim imgMap As New Bitmap(BzChoice)

            'determine scaling to be used and set the size of the image box
            If imgMap.Height > MapAreaHt And imgMap.Height * MapAreaWid >= imgMap.Width * MapAreaHt Then 'image height exceeds the map area height -- max out the height
                PicBoxMap.Top = MapAreaTop
                PicBoxMap.Height = MapAreaHt
                ' In VB the / operator divides in floating point even for integers, so the
                ' fraction is not cut to zero.
                PicScaleFraction = MapAreaHt / imgMap.Height
                aPicWid = CInt(imgMap.Width * PicScaleFraction)
                Dim Adj As Integer = CInt((MapAreaWid - aPicWid) / 2)
                PicBoxMap.Left = MapAreaLeft + Adj
                PicBoxMap.Width = aPicWid
            Else
                ' Reached when the image height fits the map area or the image is wider in proportion.
                If imgMap.Width > MapAreaWid Then 'image width exceeds the map area width -- max out the width
                    PicBoxMap.Left = MapAreaLeft
                    PicBoxMap.Width = MapAreaWid
                    PicScaleFraction = MapAreaWid / imgMap.Width
                    aPicHt = CInt(imgMap.Height * PicScaleFraction)
                    Dim Adj = CInt((MapAreaHt - aPicHt) / 2)
                    PicBoxMap.Top = MapAreaTop + Adj
                    PicBoxMap.Height = aPicHt
                Else
                    ' An image smaller both ways fills the whole area; the box stretches it, as
                    ' set in the designer.
                    PicBoxMap.Left = MapAreaLeft
                    PicBoxMap.Width = MapAreaWid
                    PicBoxMap.Top = MapAreaTop
                    PicBoxMap.Height = MapAreaHt
                End If
            End If

            'draw the image into the picture box
            Dim gGr As Graphics = Graphics.FromImage(imgMap)
            gGr.InterpolationMode = InterpolationMode.HighQualityBicubic
            PicBoxMap.Image = imgMap

        Catch ex As Exception

            Dim errMsg As String = ex.Message.ToString
            MessageBoxText = "FormDisM  ..  Display-The-Map" & vbCrLf & vbCrLf & errMsg
            CommonErrorAbortRoutine()
            Exit Sub

        End Try
    End Sub
    Private Sub ReSizeTheForm()

        Try
            'get the form to the approximate correct size.  font sizes will not be exactly 
            ' right, but at least all the fields will be visible on the form.
            Me.Top = FormTop
            Me.Left = FormLeft
            Me.Width = FormWidth
            Me.Height = FormHeight

            'select the font size to be used for the form
            Dim aFont As Font

            'select an initial font size and then find the largest font size which fits on the screen
            Dim aFontSize As Single = 12
            ' The later test wins, e.g. width ratio 1.4 and height ratio 1.2 give 14.
            If ScrWidRatio > 1.16 And ScrHtRatio > 1.16 Then aFontSize = 14
            If ScrWidRatio > 1.33 And ScrHtRatio > 1.33 Then aFontSize = 16

            'create the font to be used
            aFont = New Font(TbDummy.Font.Name, aFontSize, TbDummy.Font.Style, TbDummy.Font.Unit)

            'column 1 left spaces

            Dim LeftEdge As Integer = CInt(12 * ScrWidRatio)

            'module labels
            LabRtEdge.BorderStyle = BorderStyle.None
            LabRtEdge.Width = CInt(12 * ScrWidRatio)
            LabRtEdge.Dock = DockStyle.Right
            LabRtEdge.Visible = False

            ' Read only after docking, which places the label against the right side of the client
            ' area, so its Left marks the usable right edge.
            Dim RightEdge As Integer = LabRtEdge.Left

            TbDummy.Font = aFont
            ' The text box height follows its font, so this becomes the row height for every
            ' button on the form.
            Dim ButHt As Integer = TbDummy.Height

            '--------------------------  bottom label  ---------------------------

            LabBot.BorderStyle = BorderStyle.None
            LabBot.Height = CInt(16 * ScrHtRatio)
            ' Docking to the bottom sets LabBot.Top, which the bottom row of buttons is measured
            ' from.
            LabBot.Dock = DockStyle.Bottom
            LabBot.Visible = False

            RadButItu.Top = LabBot.Top - ButHt
            RadButItu.Left = LeftEdge + FormColSpace
            RadButItu.Font = aFont
            RadButItu.Width = CInt(RadButItu.Width * ScrWidRatio)
            RadButItu.Height = ButHt

            RadButItuR.Top = RadButItu.Top
            RadButItuR.Left = RadButItu.Left + RadButItu.Width + 14 * FormColSpace
            RadButItuR.Font = aFont
            RadButItuR.Width = CInt(RadButItuR.Width * ScrWidRatio)
            RadButItuR.Height = ButHt

            RadButCqWaz.Top = RadButItu.Top
            RadButCqWaz.Left = RadButItuR.Left + RadButItuR.Width + 14 * FormColSpace
            RadButCqWaz.Font = aFont
            RadButCqWaz.Width = CInt(RadButCqWaz.Width * ScrWidRatio)
            RadButCqWaz.Height = ButHt

            TbDummy.Top = RadButItu.Top
            TbDummy.Left = RadButCqWaz.Left + RadButCqWaz.Width + 2 * FormColSpace
            TbDummy.Visible = False

            ButtonExit.Font = aFont
            ButtonExit.Top = RadButItu.Top
            ButtonExit.Width = CInt(ButtonExit.Width * ScrWidRatio)
            ButtonExit.Left = RightEdge - ButtonExit.Width
            ButtonExit.Height = ButHt

            '---------------------------------------------------------------------------------------------

            RadButUsGr.Font = aFont
            RadButUsGr.Height = ButHt
            ' The upper row sits two row spaces above the lower row.
            RadButUsGr.Top = RadButItu.Top - 2 * FormRowSpace - RadButUsGr.Height

            ' Upper-row buttons share the left edges of the lower-row buttons so the two rows form
            ' columns.
            RadButUsGr.Left = RadButItu.Left
            RadButUsGr.Width = CInt(RadButUsGr.Width * ScrWidRatio)

            RadButWoGr.Top = RadButUsGr.Top
            RadButWoGr.Left = RadButItuR.Left
            RadButWoGr.Font = aFont
            RadButWoGr.Width = CInt(RadButWoGr.Width * ScrWidRatio)
            RadButWoGr.Height = ButHt

            RadButCont.Top = RadButUsGr.Top
            RadButCont.Left = RadButCqWaz.Left
            RadButCont.Font = aFont
            RadButCont.Width = CInt(RadButCont.Width * ScrWidRatio)
            RadButCont.Height = ButHt

            'define the map area
            MapAreaTop = CInt(16 * ScrHtRatio)
            ' The map area stops 16 scaled pixels above the upper row of buttons.
            MapAreaBot = RadButUsGr.Top - CInt(16 * ScrHtRatio)
            MapAreaHt = MapAreaBot - MapAreaTop

            MapAreaLeft = LeftEdge
            MapAreaRt = RightEdge
            MapAreaWid = RightEdge - LeftEdge

        Catch ex As Exception

            Dim errMsg As String = ex.Message.ToString
            MessageBoxText = "FormDisM  ..  ReSize-The-Form" & vbCrLf & vbCrLf & errMsg
            CommonErrorAbortRoutine()
            Exit Sub

        End Try
    End Sub
    Private Sub ButtonExit_Click(sender As Object, e As EventArgs) Handles ButtonExit.Click
        Try
            ' Set before the main screen is told it is being returned to.
            ReturningToFormMmFrom = "Other-Disp-Grid-Maps"
            FormMm.Show()
            Me.Hide()
            FormMm.ReturningFromAnotherForm()
        Catch ex As Exception
            Dim errMsg As String = ex.Message.ToString
            MessageBoxText = "FormDisM  ..  Button-Exit-Click" & vbCrLf & vbCrLf & errMsg
            CommonErrorAbortRoutine()
            Exit Sub
        End Try
    End Sub

    Private Sub FormDisM_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Try
            If e.KeyCode = Keys.Enter Then
                ' Enter moves focus like Tab; KeyPreview on the form lets it see the key before
                ' the control does.
                Me.SelectNextControl(Me.ActiveControl, True, True, True, True)
                e.SuppressKeyPress = True
            End If
        Catch ex As Exception
            Dim errMsg As String = ex.Message.ToString
            MessageBoxText = "FormDisM  ..  Form-KeyDown" & vbCrLf & vbCrLf & errMsg
            CommonErrorAbortRoutine()
        End Try
    End Sub
    Private Sub FormDisM_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' This must run before any map is shown, because it sets the map area fields; until
            ' then they are all zero.
            ReSizeTheForm()
            'make sure that the Others form is off the screen and cannot be seen.
            FormOthr.Close()
            FormOthr.Dispose()
            Me.Text = TitleBarCaption
            ' The button starts unchecked, so checking it here raises CheckedChanged, which
            ' already displays the map once before the explicit call below.
            RadButUsGr.Checked = True
            DisplayTheMap()
            Me.Select()
        Catch ex As Exception
            Dim errMsg As String = ex.Message.ToString
            MessageBoxText = "FormDisM  ..  Form-Load" & vbCrLf & vbCrLf & errMsg
            CommonErrorAbortRoutine()
        End Try
    End Sub

    Private Sub RadButUsGr_CheckedChanged(sender As Object, e As EventArgs) Handles _
        RadButUsGr.CheckedChanged, RadButWoGr.CheckedChanged,
        RadButCont.CheckedChanged, RadButItu.CheckedChanged,
        RadButItuR.CheckedChanged, RadButCqWaz.CheckedChanged
        ' Each change of choice raises CheckedChanged for both the button being cleared and the
        ' button being set, so the map is loaded more than once per change.
        DisplayTheMap()
        Me.Select()
    End Sub
End Class
