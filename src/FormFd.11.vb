' Runs the field-day logging form. Load fills the log list and the band and mode lists, selects
' the saved defaults and shows the band chart. The band, mode and check-box handlers each pick one
' of two paths from the call-sign box. With a call typed, a change applies to the record being
' entered (per-record Temp values). With the box empty, it changes the log defaults and writes
' them with CreateUpdRecSetStrForSqlStmt then UpdateTheLogDefaultsTable. Load sets BandChgBecause,
' ModeChgBecause and FormLoading around its own control changes so the handlers it triggers skip
' those writes.
Option Compare Text
Option Explicit On

Partial Public Class FormFd
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Set to 30 in Load, just before the one-second timer is re-enabled.
    ''' </summary>
    Dim NumTimerSpotSecs As Integer
    ''' <summary>
    ''' Set to 15 * 60 = 900 seconds in Load.
    ''' </summary>
    Dim NumTimerGLsecs As Integer
    ''' <summary>
    ''' Stays "Y" from the start of Load until setup is done, so check-box events raised by Load
    ''' itself do not write the LogDefaultsTable.
    ''' </summary>
    Dim FormLoading As String    ' "Y" when form is loading
    '----------------------------------------------------------

    Private Sub ComboBand_SelectedIndexChanged(sender As Object, e As EventArgs) _
                                                          Handles ComboBand.SelectedIndexChanged
        Try
            Dim NewlySelComboBandIndex As Integer
            Dim NewlySelBand As String
            Dim NewlySelBandChartFileNameWithExt As String
            Dim ChgFdBandYn As String
            Dim UpdLogDefaultsTblYn As String

            ' SelectedIndex is -1 when nothing is selected, for example after Items.Clear in Load,
            ' so the handler leaves before indexing ArrBands.
            NewlySelComboBandIndex = ComboBand.SelectedIndex
            If NewlySelComboBandIndex < 0 Then GoTo exit_lab

            ' ArrBands must share its index order with ArrBandsLong, which Load uses to fill the
            ' list, and with ArrBandCharts, used below for the chart file.
            NewlySelBand = ArrBands(NewlySelComboBandIndex)
            ' Runs on every valid selection, with the new band and the still-current mode, even
            ' when the change is later ignored.
            BlackOutForm(NewlySelBand, DefMode)
            ChgFdBandYn = "N"
            UpdLogDefaultsTblYn = "N"
            ' A non-empty call means a record is being typed, so control skips the defaults branch
            ' and falls to the EnteredOrSelected checks.
            If TbCall.Text.Trim <> "" Then
                '  user is in the process of entering / updating a log record
            Else
                ' user is not in the process of entering a new log record

                If BandChgBecause = "FormLoad" Then
                    ' When Load selects the default band, both flags stay "N", so nothing is
                    ' written and no chart is loaded here; Load loads the chart itself afterwards.
                    ChgFdBandYn = "N"
                    UpdLogDefaultsTblYn = "N"
                    GoTo CkModeXXX
                End If
                If NewlySelBand = DefBand Then
                    '   default band not being changed
                    GoTo exit_lab
                Else
                    DefBand = NewlySelBand
                    DefBandIndex = NewlySelComboBandIndex

                    ' Without rig control the stored and shown frequency are cleared, so a
                    ' frequency from the old band is not kept; with rig control they are left
                    ' alone.
                    If RigContEnabledYn <> "Y" Then
                        DefFreq = ""
                        TbFreq.Text = ""
                    End If
                    ChgFdBandYn = "Y"
                    UpdLogDefaultsTblYn = "Y"
                    ' Skips the per-record branch, which applies only while a call is being
                    ' entered.
                    GoTo CkModeXXX
                End If
            End If

            ' "entered" is tested first, so a "cancel" value in BandChgBecause has no effect when
            ' EnteredOrSelected is "entered". The "entered" and "selected" branches do the same
            ' work: they update both the defaults and the Temp values of the record.
            If EnteredOrSelected = "entered" Then
                DefBand = NewlySelBand
                DefBandIndex = NewlySelComboBandIndex
                TempFdBand = NewlySelBand
                TempFdBandIndex = NewlySelComboBandIndex
                If RigContEnabledYn <> "Y" Then
                    DefFreq = ""
                    TempFdFreq = ""
                    TbFreq.Text = ""
                End If
                ChgFdBandYn = "Y"
                UpdLogDefaultsTblYn = "Y"
            Else
                ' With "cancel", or with any other value of EnteredOrSelected, both flags stay "N"
                ' and the band change is neither stored nor charted.
                If BandChgBecause = "cancel" Then
                    ChgFdBandYn = "N"
                    UpdLogDefaultsTblYn = "N"
                Else
                    If EnteredOrSelected = "selected" Then
                        DefBand = NewlySelBand
                        DefBandIndex = NewlySelComboBandIndex
                        TempFdBand = NewlySelBand
                        TempFdBandIndex = NewlySelComboBandIndex
                        If RigContEnabledYn <> "Y" Then
                            DefFreq = ""
                            TempFdFreq = ""
                            TbFreq.Text = ""
                        End If
                        ChgFdBandYn = "Y"
                        UpdLogDefaultsTblYn = "Y"
                    Else
                        '   program error
                    End If
                End If
            End If

CkModeXXX:
            '  now go try updating the log-defaults-table record in the current log
            If UpdLogDefaultsTblYn = "Y" Then
                ' The set string is built just before the update. Every handler in this file that
                ' writes defaults keeps this call order.
                CreateUpdRecSetStrForSqlStmt("LogDefaultsTable")
                UpdateTheLogDefaultsTable(FullNameOfCurrentLogOpen)
            End If

            If ChgFdBandYn = "Y" Then
                ' The path is the images directory, a separator and the chart file name at the
                ' same index as the selected band.
                NewlySelBandChartFileNameWithExt = PathOfDocImagesDir & IO.Path.DirectorySeparatorChar & ArrBandCharts(NewlySelComboBandIndex)
                ' The old bitmap is kept until the new one is loaded and shown. If new Bitmap
                ' throws, BitMapFdBand is unchanged and the old image is never disposed.
                Dim OldBitMapFdBand As Bitmap = BitMapFdBand
                BitMapFdBand = New Bitmap(NewlySelBandChartFileNameWithExt)
                DispBandChart()
                If OldBitMapFdBand IsNot Nothing Then OldBitMapFdBand.Dispose()
            Else
            End If

exit_lab:
            ' Every path that does not throw, including the early exits, ends by moving focus to
            ' TbTop.
            TbTop.Select()

        Catch ex As Exception
            ' Sets MessageBoxText, naming this handler, before the common abort routine is called.
            MessageBoxText = "FormFd  ..  Combo-Band-Selected-Index-Changed" & vbNewLine & vbNewLine & ex.Message.ToString
            CommonErrorAbortRoutine()
        End Try

    End Sub
    ''' <summary>
    ''' Follows the same decision structure as the band handler but has no chart to reload. During
    ''' Load it exits straight away instead of jumping to the write.
    ''' </summary>
    Private Sub ComboMode_SelectedIndexChanged(sender As Object, e As EventArgs) _
        Handles ComboMode.SelectedIndexChanged
        Try
            Dim NewlySelComboModeIndex As Integer
            Dim NewlySelMode As String
            Dim UpdLogDefaultsTblYn As String

            NewlySelComboModeIndex = ComboMode.SelectedIndex
            ' A -1 index means no item is selected, so the handler returns before indexing
            ' ArrModes.
            If NewlySelComboModeIndex < 0 Then GoTo exit_lab

            NewlySelMode = ArrModes(NewlySelComboModeIndex)
            ' Called with the current default band and the newly chosen mode.
            BlackOutForm(DefBand, NewlySelMode)
            UpdLogDefaultsTblYn = "N"
            If TbCall.Text.Trim <> "" Then
                '  user is in the process of entering / updating a log record
            Else
                ' user is not in the process of entering a new log record

                If ModeChgBecause = "FormLoad" Then
                    GoTo exit_lab
                End If
                If NewlySelMode = DefMode Then
                    ' Re-selecting the current default mode writes nothing.
                    GoTo exit_lab
                Else
                    DefMode = NewlySelMode
                    DefModeIndex = NewlySelComboModeIndex
                    UpdLogDefaultsTblYn = "Y"
                    GoTo CkBothYny
                End If
            End If

            ' As in the band handler, "entered" and "selected" behave the same. "cancel", or an
            ' unexpected value, leaves the flag "N".
            If EnteredOrSelected = "entered" Then
                DefMode = NewlySelMode
                DefModeIndex = NewlySelComboModeIndex
                TempFdMode = NewlySelMode
                TempFdModeIndex = NewlySelComboModeIndex
                UpdLogDefaultsTblYn = "Y"
            Else
                If ModeChgBecause = "cancel" Then
                    UpdLogDefaultsTblYn = "N"
                Else
                    If EnteredOrSelected = "selected" Then
                        DefMode = NewlySelMode
                        DefModeIndex = NewlySelComboModeIndex
                        TempFdMode = NewlySelMode
                        TempFdModeIndex = NewlySelComboModeIndex
                        UpdLogDefaultsTblYn = "Y"
                    Else
                        '   program error
                    End If
                End If
            End If

            '  now go try updating the log-defaults-table record in the current log

CkBothYny:
            If UpdLogDefaultsTblYn = "Y" Then
                CreateUpdRecSetStrForSqlStmt("LogDefaultsTable")
                UpdateTheLogDefaultsTable(FullNameOfCurrentLogOpen)
            End If

exit_lab:
            TbTop.Select()

        Catch ex As Exception
            MessageBoxText = "FormFd  ..  Combo-Mode-Selected-Index-Changed" & vbNewLine & vbNewLine & ex.Message.ToString
            CommonErrorAbortRoutine()
        End Try

    End Sub

    Private Sub FormFd_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        '   this lets the [Enter] key act as the [Tab] key
        Try
            ' Enter and Tab both move focus forward through tab-stop controls, including nested
            ' ones, and wrap past the last one.
            If e.KeyCode = Keys.Return Or e.KeyCode = Keys.Tab Then
                SelectNextControl(ActiveControl, True, True, True, True)
            End If
        Catch ex As Exception
            MessageBoxText = "FormFd  ..  KeyDown" & vbNewLine & vbNewLine & ex.Message.ToString
            CommonErrorAbortRoutine()
        End Try
    End Sub
    Private Sub FormFd_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        Dim CtrlSetTextBoxStr As String
        Dim PressedKeyChar As Char
        Dim CtrlS_Held_Down_Yn As Boolean
        Dim AltGrS_Held_Down_Yn As Boolean
        Dim WinS_Held_Down_Yn As Boolean
        Dim PressedKeyCharIsF1_Yn As Boolean
        Dim PressedKeyCharIsF2_Yn As Boolean
        Dim PressedKeyCharIsF3_Yn As Boolean
        Dim PressedKeyCharIsF4_Yn As Boolean
        Dim PressedKeyCharIsF5_Yn As Boolean
        Dim PressedKeyCharIsF6_Yn As Boolean
        Dim PressedKeyCharIsF7_Yn As Boolean
        Dim PressedKeyCharIsF8_Yn As Boolean
        Dim PressedKeyCharIsCtrlA_Yn As Boolean
        Dim PressedKeyCharIsCtrlD_Yn As Boolean
        Dim PressedKeyCharIsCtrlN_Yn As Boolean
        Dim PressedKeyCharIsCtrlS_Yn As Boolean
        Dim PressedKeyCharIsAltGrREk_Yn As Boolean
        Dim PressedKeyCharIsCtrlDownArrow_Yn As Boolean
        Dim PressedKeyCharIsCtrlUpArrow_Yn As Boolean
        Dim PressedKeyCharIsCtrlJ_Yn As Boolean
        Dim PressedKeyCharIsEscape_Yn As Boolean
    End Sub
    Private Sub FormFd_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            Dim TempBand As String
            Dim LoopCtr As Integer
            Dim PathAndFileNameWithExt As String

            ' FormOthr is closed and disposed before this form sets itself up.
            FormOthr.Close()
            FormOthr.Dispose()
            ' The one-second timer stays off during setup and is turned back on only after its
            ' counters are set further down.
            TimerOneSec.Enabled = False
            FormLoading = "Y"
            ReSizeTheForm()
            DispLogNameAtTop()
            CreateListViewColumns()

            ReCalcPhCwDigTotals()
            ' The wait message is shown only for more than 400 records. For example, 401 shows it
            ' and 400 does not. The same test at the hide step keeps show and hide paired.
            NumberOfRecordsInLog = FdNumWorked
            If NumberOfRecordsInLog > 400 Then
                DispLogLoadWaitMessage("load", "show")
            End If
            LoadLogRecsIntoListBox("all")
            ' The call box is cleared before the check boxes and combos are set, so their handlers
            ' take the defaults path rather than the per-record path.
            TbCall.Text = ""
            TbClass.Text = ""
            TbSection.Text = ""
            InsertDatesAndTimes()
            TbMyReptToHim.Text = FdDefMyReptToHim
            TbNotes.Text = ""
            TbGotaOp.Text = FdDefGotaOp

            ' Setting CheckState raises CheckedChanged only if the state actually changes. The
            ' handler then copies the same value back to the default, and because FormLoading is
            ' "Y" it writes nothing.
            If ModSubs.FdDefSat = "Y" Then
                ChkBoxSat.CheckState = CheckState.Checked
            Else
                ChkBoxSat.CheckState = CheckState.Unchecked
            End If

            If ModSubs.FdDefNatPow = "Y" Then
                ChkBoxNatPow.CheckState = CheckState.Checked
            Else
                ChkBoxNatPow.CheckState = CheckState.Unchecked
            End If
            ModifyUsMapPicBox("paint")
            ModifyVeMapPicBox("paint")
            ModifyWoMapPicBox("paint")
            ButtonAdd.Enabled = False
            ButtonAdd.Text = ""
            ButtonRep.Enabled = False
            ButtonRep.Text = ""
            ButtonDel.Enabled = False
            ButtonDel.Text = ""
            LabBear.Text = ""

            If NumberOfRecordsInLog > 400 Then
                DispLogLoadWaitMessage("load", "hide")
            End If

            '  set up the band combo box list
            '   first ComboBands then ComboModes followed by loading band chart
            ComboBand.Items.Clear()
            ' The list shows the long band names, while the band handler reads ArrBands at the
            ' selected index, so both arrays must stay in the same order.
            For LoopCtr = 0 To NumberOfBands - 1
                TempBand = ArrBandsLong(LoopCtr).Trim
                ComboBand.Items.Add(TempBand)
            Next
            ComboMode.Items.Clear()
            For LoopCtr = 0 To NumberOfModes - 1
                TempBand = ArrModes(LoopCtr).Trim
                ComboMode.Items.Add(TempBand)
            Next

            '  enter default band
            BandChgBecause = "FormLoad"
            ' Setting SelectedIndex runs the band handler at once with BandChgBecause =
            ' "FormLoad". Resetting the value afterwards makes later user selections go through
            ' the normal path.
            ComboBand.SelectedIndex = ModSubs.DefBandIndex
            BandChgBecause = ""
            TbFreq.Text = DefFreq
            ' With rig control on, band and frequency cannot be edited on the form.
            If RigContEnabledYn <> "Y" Then
                ComboBand.Enabled = True
                TbFreq.Enabled = True
            Else
                ComboBand.Enabled = False
                TbFreq.Enabled = False
            End If

            '  enter current mode
            ModeChgBecause = "FormLoad"
            ' The same guard is used as for the band: ModeChgBecause = "FormLoad" makes the mode
            ' handler exit without writing.
            ComboMode.SelectedIndex = DefModeIndex
            ModeChgBecause = ""
            If RigContEnabledYn <> "Y" Then
                ComboMode.Enabled = True
            Else
                ComboMode.Enabled = False
            End If
            '  load the appropriate band graphic file image 
            PathAndFileNameWithExt = PathOfDocImagesDir & IO.Path.DirectorySeparatorChar & ArrBandCharts(DefBandIndex)
            BitMapFdBand = New Bitmap(PathAndFileNameWithExt)
            DispBandChart()

            MmDisplayedTimeMm = ""
            NumTimerSpotSecs = 30
            NumTimerGLsecs = 15 * 60
            TimerOneSec.Enabled = True
            ' From here on, check-box changes with an empty call are saved to the
            ' LogDefaultsTable.
            FormLoading = "N"
            TbCall.Select()
            ModSubs.ReturningToFormMmFrom = "Other-Field-Day"

            GoTo exit_lab
        Catch ex As Exception
            MessageBoxText = "FormFd  ..  Form-Load" & vbNewLine & vbNewLine & ex.Message.ToString
            CommonErrorAbortRoutine()
        End Try
' Both the normal path, by way of the GoTo, and the error path end here.
exit_lab:
    End Sub

    Private Sub ChkBoxNatPow_CheckChanged(sender As Object, e As EventArgs) Handles ChkBoxNatPow.CheckedChanged
        Try
            ' While a call is typed, only the per-record Temp value changes: "Y" when checked and
            ' an empty string when unchecked. The default is left untouched.
            If TbCall.Text.Trim = "" Then
            Else
                If ChkBoxNatPow.CheckState = CheckState.Checked Then
                    TempFdNatPow = "Y"
                Else
                    TempFdNatPow = ""
                End If
                GoTo exit_lab
            End If

            If ChkBoxNatPow.CheckState = CheckState.Checked Then
                ' With no call typed, the default becomes "Y" or "N" and is written unless Load is
                ' still running.
                FdDefNatPow = "Y"
            Else
                FdDefNatPow = "N"
            End If
            '   first check if FormLoading - if Y then don't try to update the LogDefaults table
            If FormLoading = "Y" Then
            Else
                CreateUpdRecSetStrForSqlStmt("LogDefaultsTable")
                UpdateTheLogDefaultsTable(FullNameOfCurrentLogOpen)
            End If
exit_lab:
        Catch ex As Exception
            MessageBoxText = "FormFd  ..  ChkBox-Natural_Power_CheckChanged" & vbNewLine & vbNewLine & ex.Message.ToString
            CommonErrorAbortRoutine()
        End Try
    End Sub
    Private Sub ChkBoxSat_CheckChanged(sender As Object, e As EventArgs) Handles ChkBoxSat.CheckedChanged
        Try
            ' Same two paths as the natural-power box: Temp value "Y" or empty while a call is
            ' typed, otherwise default "Y" or "N".
            If TbCall.Text.Trim = "" Then
            Else
                If ChkBoxSat.CheckState = CheckState.Checked Then
                    TempFdSat = "Y"
                Else
                    TempFdSat = ""
                End If
                GoTo exit_lab
            End If

            If ChkBoxSat.CheckState = CheckState.Checked Then
                FdDefSat = "Y"
            Else
                FdDefSat = "N"
            End If
            '   first check if FormLoading - if Y then don't try to update the LogDefaults table
            If FormLoading = "Y" Then
            Else
                ' Skipped while FormLoading is "Y", so Load's own CheckState assignments do not
                ' write the table.
                CreateUpdRecSetStrForSqlStmt("LogDefaultsTable")
                UpdateTheLogDefaultsTable(FullNameOfCurrentLogOpen)
            End If

exit_lab:
        Catch ex As Exception
            MessageBoxText = "FormFd  ..  ChkBox-Sat_CheckChanged" & vbNewLine & vbNewLine & ex.Message.ToString
            CommonErrorAbortRoutine()
        End Try
    End Sub

End Class
