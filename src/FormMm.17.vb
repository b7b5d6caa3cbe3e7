Option Compare Text

Imports System.Data.OleDb
Imports System.Drawing.Imaging
Imports System.Drawing.Bitmap
Imports System.Drawing.Drawing2D

Partial Public Class FormMm
    Inherits System.Windows.Forms.Form

    ' ===================================================================================================================================
    ' =================     FORM LOG - CONTAINS THE MAIN MENU OF THE MICROLOG PROGRAM      ==============================================
    '--   This form allows the user to enter a log Qso and edit the contents by double clicking on a
    '--   line item on a list view listbox at the right of the Form.  Also, from this form you can get
    '--   to all the various data viewing/analysis forms such as working DXCC, CQ/ITU Zones, US States, Maps, Charts,
    '--   Awards, DX Cluster Spots, Courses Calculator, Contests, etc.
    '--   If radios are being used with microlog.  The Form "FormMm" is where any and all state changes
    '--   to the radios can be handled by the radio timer, depending on the radio manufacturer
    ' ===================================================================================================================================



    '   ===================================   Various form-form communications variables    ===========================    


    ''' <summary>
    ''' Handles every change of the mode combobox. With a blank callsign only the log default
    ''' changes; with a callsign the contact's mode changes as well. The Y/N flags collect what has
    ''' to be done, and the steps after ModeComboChangeExit act on them.
    ''' </summary>
    Private Sub ComboMode_SelectedIndexChanged(sender As Object, e As EventArgs) _
        Handles ComboMode.SelectedIndexChanged

        '**** A careless mistake if the user clicks (instead of uparrow/downarrow) in combobox will un-do the arrows ***
        '**** whereby the selected event of arrows would not fire (at least from my vb.net)

        Try
            Dim ModeString As String
            Dim ChgDefaultsYn As String = "N"
            Dim ChgMyModeTextYn As String = "N"
            Dim ChgTheBlowupsYn As String = "N"

            Dim NewModeIndex As Integer
            NewModeIndex = ComboMode.SelectedIndex
            ' SelectedIndex is -1 when nothing is selected, for example after Items.Clear, and
            ' ArrModes(-1) would throw.
            If NewModeIndex < 0 Then Exit Sub                                     ' fixes runtime error on clearing combobox contents

            ModeString = ArrModes(NewModeIndex)                                   ' Mode string like "SSB"


            ' Now have on-hand all the details about what is being entered into the combobox
            '--   Entry-method could be:   Initializing of form , keyboarding entry, table-loaded-myMode, selected-with-arrow

            If TbCall.Text.Trim = "" Then

                ' Going to the exit label rather than leaving still lets the DXCC totals recalc
                ' and the focus move run, but nothing is saved or redrawn.
                If ModeChgBecause = "FormLoad" Then
                    ChgDefaultsYn = "N"
                    ChgMyModeTextYn = "N"
                    ChgTheBlowupsYn = "N"
                    GoTo ModeComboChangeExit
                End If

                ' Picking the mode that is already the default leaves by Exit Sub, so neither the
                ' totals recalc nor the focus move below runs.
                If ModeString = DefMode Then Exit Sub                      ' entering the default has no consequences

                '   ------------------------------------------------------------------------------------------------------------------------
                '   A different mode has been selected, change the defaults table and the blowups and the DXCC totals
                DefMode = ModeString
                DefModeIndex = NewModeIndex
                ChgDefaultsYn = "Y"
                ChgMyModeTextYn = "Y"
                ChgTheBlowupsYn = "Y"
                GoTo ModeComboChangeExit
            End If

            ' With a callsign in TbCall the new mode becomes both the default and the mode of the
            ' contact being entered. If EnteredOrSelected is neither value, no flag is set and
            ' only the totals recalc and focus move run.
            If EnteredOrSelected = "entered" Then
                '   -------------------------   The mode was entered    ---------------------------
                DefMode = ModeString
                DefModeIndex = NewModeIndex
                TempQsoMode = ModeString                                            ' don't clear this (until qso recorded)
                TempQsoModeIndex = NewModeIndex
                ChgTheBlowupsYn = "Y"
                ChgDefaultsYn = "Y"
                ChgMyModeTextYn = "Y"

            ElseIf EnteredOrSelected = "selected" Then
                '   -------------------------   The mode is was selected with up/down arrows ------------
                DefMode = ModeString
                DefModeIndex = NewModeIndex
                TempQsoMode = ModeString                                            ' don't clear this (until qso recorded)
                TempQsoModeIndex = NewModeIndex
                ChgTheBlowupsYn = "Y"
                ChgDefaultsYn = "Y"
                ChgMyModeTextYn = "Y"

            Else
                '   ------------------------------------------------------------------------------------------------------
            End If

ModeComboChangeExit:

            If ChgDefaultsYn = "Y" Then
                CreateUpdRecSetStrForSqlStmt("LogDefaultsTable")
                UpdateTheLogDefaultsTable(FullNameOfCurrentLogOpen)
            End If


            '   ===============================================================================================================
            '   ---------------------- if the type of spot displayed is based upon the mode -----------------------------------


            If ChgTheBlowupsYn = "Y" Then
                If LogDefMmLeftBlowupImage = "Spots" Then DispDxSpots("L")
                If LogDefMmRightBlowupImage = "Spots" Then DispDxSpots("R")
            End If

            ' ===================================================================================================================
            '    ------------------------  DXCC and US States totals by band DEPENDING IF LISTING BY BAND ---------------------

            If LogDefMmTotsByBand = "M" Or LogDefMmTotsByBand = "C" Then ReCalcWasDxccTotals()

            '   --------------------------------------------------------------------------------------------------------------------
            '    ========================================================================================================
            '                ---------------------------  Various Blowups  ----------------------
            If ChgTheBlowupsYn = "Y" Then
                ' Only the maps shown in the left or right blowup are redrawn.
                If LogDefMmLeftBlowupImage = "StWrk" Or LogDefMmRightBlowupImage = "StWrk" Then ModifyUsMapPicBoxes("Ce")
                If LogDefMmLeftBlowupImage = "DxCntry" Or LogDefMmRightBlowupImage = "DxCntry" Then ModifyDxMapPicBoxes("Cet")
            End If


            ' Focus returns to the callsign box only when it is empty; otherwise it goes to TbTop.
            If TbCall.Text.Trim = "" Then TbCall.Select() Else TbTop.Select()

        Catch ex As Exception
            Dim Msg As String = ex.Message.ToString
            Dim Caption As String = "FormMm  ..  Combo-Mode-Selected-Index-Changed" & vbCrLf & vbCrLf & Msg
            MessageBoxText = Caption
            CommonErrorAbortRoutine()
            Exit Sub
        End Try

    End Sub
    ''' <summary>
    ''' Needs KeyPreview = True so keys reach the form before the focused control. Enter and Tab
    ''' both move to the next control in tab order, so Enter moves to the next field like Tab does.
    ''' </summary>
    Private Sub FormMm_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown

        '   ----------------------------------------------------------------------------------------------------------
        '   For the following KeyDowns, need the form 'Keypreview' = True in property-events
        Try

            '   This is otherwise done for each textbox as they arise, but here if you do that the arrow key moves
            '   onto the next textbox ... rendering the text selection to lost (and this annoys me) KEEP

            If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Tab Then SelectNextControl(ActiveControl, True, True, True, True)

            ' Ctrl+C copies the whole callsign, untrimmed, whichever control has focus and
            ' whatever text is selected. With a blank callsign the clipboard is left alone.
            If e.KeyCode = Keys.C And e.Control And TbCall.Text.Trim <> "" Then       ' user wants callsign copied
                Clipboard.SetDataObject(TbCall.Text)
            End If

        Catch ex As Exception
            Dim Msg As String = ex.Message.ToString
            Dim Caption As String = "FormMm  ..  KeyDown" & vbCrLf & vbCrLf & Msg
            MessageBoxText = Caption
            CommonErrorAbortRoutine()
            Exit Sub
        End Try

    End Sub
    Private Sub FormMm_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Me.KeyPress

        Dim KeyChar As String = e.KeyChar.ToString


        ' Ix and Iy are form-level and shared with the image processing; this overwrites them with
        ' the red dot position.
        Ix = RedDotDxMapWoLeft
        Iy = RedDotDxMapWoTop

    End Sub
    Private Sub FormMm_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Dim CaptionToShow As String = ""


        Try
            '   - - - - - - - - - - - - - - - - - - - - - - - - - - - -
            ' Turn off timer & show formMm
            TimerOneSec.Enabled = False               ' otherwise clock ticks load the computer down
            ' The form is shown and sized before the loading steps below, so it is already on
            ' screen while they run.
            Show()
            ReSizeTheForm()

            Refresh()
            '   - - - - - - - - - - - - - - - - - - - - - - - - - - - -
            '   If returning from a sub-form to formMm (say by closing it)
            If ReturningToFormMmFrom <> "" Then ReturningFromAnotherForm()

            '   - - - - - - - - - - - - - - - - - - - - - - - - - - - -
            '   Set the TabStops Order including for the dxcc totals (which can change/scroll)
            '   - - - - - - - - - - - - - - - - - - - - - - - - - - - -
            '   Set the tab stops
            SetTabOrder()

            ' The lookup arrays below are filled only if this flag is still N after
            ' DetermineTypeOfRun; it is set to Y once they are filled.
            OthsDbArraysFilledYn = "N"
            DetermineTypeOfRun()

            If OthsDbArraysFilledYn = "N" Then
                '   Find-suffix2State
                '   Dx-Regions table
                '   Dx-Alias
                '   Dx-Entities
                '   UsStateMults
                '   CqItuZones table
                FillStateNameEtcArrays()                            '   called from a few other routines
                OthsDbArraysFilledYn = "Y"
            End If


            '   ------------------------------------------------------------------------------------------------------------------------
            '    Ensure that sun/moon quarter-phases etc tables up to date
            '   - - - - - - - - - - - - - - - - - - - - - - - - - - - -
            BuildSunsAltAndTransitTables()                               ' contains qso-count which changes

            '   - - - - - - - - - - - - - - - - - - - - - - - - - - - -
            '   Defaults from the OthersDb
            '   - - - - - - - - - - - - - - - - - - - - - - - - - - - -
            '   Pick up 4 tiny vars only - full info is gotten for the defaults log within this routine that feeds
            '   into the display of Formmm
            GetProgramDefaultsFromOthDb()          '   contains many variables

            '   - - - - - - - - - - - - - - - - - - - - - - - - - - - -
            '   Put the current log into var
            ExtractLogNameFromFullName(FullNameOfCurrentLogOpen, OpenLogLongName, OpenLogShortName)

            '   - - - - - - - - - - - - - - - - - - - - - - - - - - - -
            '   Create strings to be used in the update statements (the pwd check has already been done)
            '   Read the defaults table for this current log, dump content, update any defaults for this log's name
            '   (mostly for the case of creation of a brand new log) then re-dump the table 
            '----   Check that LogDefaultsTable has current log's name, and if not, create it ---------
            ReadTheLogDefaultsRecord(FullNameOfCurrentLogOpen)

            '   - - - - - - - - - - - - - - - - - - - - - - - - - - - -
            ' Create the listview columns and set their widths (applies to the QsoListView control on form-mm)
            ClearQsoRelatedVars()
            ClearQsoRelatedFormBoxes()
            CreateListViewColumns()
            ' ---------     Get the number of Db records currently in the log (qsos completed)
            SqlString = "SELECT count(*) FROM HamLogTable"
            ' The count lands in NumDbRecordsFound. The connection is closed and disposed before
            ' that value is read, so no connection stays open for the rest of the load.
            CreateConnectionToDb(FullNameOfCurrentLogOpen, SqlString, "count", "N")
            DbConnection.Close()                                                  ' immediately close
            DbConnection.Dispose()
            NumberOfRecordsInLog = CInt(NumDbRecordsFound)

            LoadLogRecsIntoListBox("all")                                        ' loads log Qso-records

            ' If this is a new install, then put up a message that the user probably wants to customize the various defaults
            If NumQsosWorked < 1 Then DispSetDefaultsMes()

            '   - - - - - - - - - - - - - - - - - - - - - - - - - - - -
            ' Calculate the dates and times
            InsertDatesAndTimes()

            '   - - - - - - - - - - - - - - - - - - - - - - - - - - - -
            '   ----------------------------------------   BAND   -------------------------------------
            Dim ByteTemp As Integer
            Dim ItemTemp As String

            '---- Load the band combobox
            ComboBand.Items.Clear()
            For ByteTemp = 0 To NumberOfBands - 1
                ItemTemp = ArrBandsLong(ByteTemp).Trim
                ComboBand.Items.Add(ItemTemp)
            Next

            '   ----------------------------------------   MODE   -------------------------------------
            '---- Load the mode combobox
            ComboMode.Items.Clear()
            ' Items are added in ArrModes order, so a combobox index is also an ArrModes index.
            ' The mode handler relies on this when it reads ArrModes(SelectedIndex).
            For ByteTemp = 0 To NumberOfModes - 1
                ItemTemp = ArrModes(ByteTemp).Trim
                ComboMode.Items.Add(ItemTemp)
            Next

            ' The band flag is set only for this one assignment, so the band change event can tell
            ' loading apart from a user pick.
            BandChgBecause = "FormLoad"
            ' DefBandIndex must lie between 0 and NumberOfBands - 1, and DefModeIndex likewise for
            ' modes. An out-of-range index makes the assignment throw, and the load ends in the
            ' catch with the timer still off.
            ComboBand.SelectedIndex = DefBandIndex
            BandChgBecause = ""
            ComboBand.Enabled = True
            TbFreq.Enabled = True

            ' ModeChgBecause is "FormLoad" only while this assignment runs. With a blank callsign
            ' the mode handler then saves nothing and redraws nothing, so loading the saved
            ' default mode does not write it back. It is cleared at once so later changes count as
            ' user changes.
            ModeChgBecause = "FormLoad"
            ComboMode.SelectedIndex = DefModeIndex
            ModeChgBecause = ""
            ComboMode.Enabled = True

            ListViewLeftDxSpots.Visible = False
            ListViewLeftDxSpots.Enabled = False
            ListViewLeftDxSpots.Refresh()

            PicBoxLeftBlowUpInside.Visible = False                                ' Contains the GL or blowUp image
            PicBoxLeftBlowUpInside.Refresh()

            PicBoxRightBlowUpInside.Visible = False                               ' Contains the GL or dx world blowUp image
            PicBoxRightBlowUpInside.Refresh()

            ' -----------------------------------------------------------------------------------------------------
            '               Display the blowup and image files on form-mm (left and right)
            '   In case of new-install or 3p2-upgrade zap any blowUp defaults (not sure can predict anything)
            ' -----------------------------------------------------------------------------------------------------
            BitMapAtlantis = New Bitmap(Image.FromFile(PathOfDocImagesDir & IO.Path.DirectorySeparatorChar & "DxMapAtlantis.jpg"))
            BitMapSouthPole = New Bitmap(Image.FromFile(PathOfDocImagesDir & IO.Path.DirectorySeparatorChar & "UsMapSouthPole.jpg"))
            BitMapGLMap = New Bitmap(Image.FromFile(PathOfDocImagesDir & IO.Path.DirectorySeparatorChar & "MmGreyLineMap.jpg"))            ' need this one for each move of Dx from home
            BitMapGLMapB4 = New Bitmap(Image.FromFile(PathOfDocImagesDir & IO.Path.DirectorySeparatorChar & "MmGreyLineMap.jpg"))          ' Needed to generate the GL image

            ' For a new user or an upgrade the saved blowup choices are replaced with Clear before
            ' DispBlowupImages reads them.
            If TypeOfRun = "New-User" Or TypeOfRun = "Upgrade-From-Old-Program" Then
                LogDefMmLeftBlowupImage = "Clear"
                LogDefMmRightBlowupImage = "Clear"
            End If

            BandChart2Disp = DefBand

            DispBlowupImages()

            '---- Load the two picture boxes used to display some of the blowups with images
            ' Load reads the file at once; Mono's ImageLocation takes the path as a web address.
            PicBoxStWk.Load(PathOfDocImagesDir & IO.Path.DirectorySeparatorChar & "MmPicBoxStWrk.jpg")
            PicBoxGrLnMap.Load(PathOfDocImagesDir & IO.Path.DirectorySeparatorChar & "MmPicBoxGrLnMap.jpg")
            PicBoxDxSpots.Load(PathOfDocImagesDir & IO.Path.DirectorySeparatorChar & "MmPicBoxSpots.jpg")
            PicBoxSun.Load(PathOfDocImagesDir & IO.Path.DirectorySeparatorChar & "MmPicBoxSun.jpg")
            PicBoxBandChart.Load(PathOfDocImagesDir & IO.Path.DirectorySeparatorChar & "MmPicBoxBandCht.jpg")
            PicBoxMap.Load(PathOfDocImagesDir & IO.Path.DirectorySeparatorChar & "MmPicBoxMap.jpg")
            PicBoxMyBooks.Load(PathOfDocImagesDir & IO.Path.DirectorySeparatorChar & "MmPicBoxMyBooks.jpg")
            PicBoxClear.Load(PathOfDocImagesDir & IO.Path.DirectorySeparatorChar & "MmClearImage.jpg")                 '   mullet changes to clear image on radio timer tick

            EnableDisableCommandButtons(False, False, False, False, True, True, True, True, "Q")

            MmDisplayedTimeMm = ""

            '   Worry first that the formMm does it dispTime routine
            TimerOneSec.Enabled = True
            TbCall.Select()
            Refresh()



        Catch ex As Exception
            Dim Msg As String = ex.Message.ToString
            If CaptionToShow <> "" Then Msg = CaptionToShow
            Dim Caption As String = "FormMm  ..  Form-Load" & vbCrLf & vbCrLf & Msg
            MessageBoxText = Caption
            CommonErrorAbortRoutine()
            Exit Sub
        End Try

    End Sub
End Class
