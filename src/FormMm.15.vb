Option Compare Text
Option Explicit On

Imports System.Data.OleDb
Imports System.Math
Imports System.Threading


Partial Public Class FormMm
    Inherits System.Windows.Forms.Form


    Public Sub ReturningFromAnotherForm()
        Try
            ' This subroutine merely performs some house-keeping.  When user "comes back" to FormMm, this subroutine
            '   gets called (via a simulated "FormActivated" because FormActivated event does not cause this subroutine
            '   to be called automatically!).  Then, this subroutine reloads the contents of the ListBox and Stats Box,
            '   as well as re-display QsoBandCategory-Change and QsoModeCategory-Change, then re-draws the Contact Box.
            '   BUT this subroutine may only be called when user is RETURNING to ShowOnly, ShowAndUpdate, or ShowAndUse.
            '   See the subroutine specified as "ByVal sender As Object, ByVal e As System.EventArgs Handles Me.Activated"
            '   for information regarding a bit less of the "house-keeping".
            ' When returning from FormDet, FormStat, FormSetu, FormSelF, FormHelp, FormOthr, FormDisC, FromDisM, FormDisL,
            '   FormPrtQ, FormQcrd, FormFmtQ, FormEmlQ, FormIadi, FormIlot, FormSrch, FormFd, FormNuCb, FormNuDx, the 
            '   "house-keeping" performed in this subroutine is N E C E S S A R Y because FormMm.ShowDialog (i.e. the
            '   ability to poll CurrentSelectedItemIndex sub-routine) was not used in these cases.
            Dim TempPic As String, TempGrey As String, LogToOpen As String
            LogToOpen = ""
            TempGrey = ""
            ' Each tag closes and disposes the child form it came from, and several tags share one
            ' form (FormOthr, FormPrtQ, FormSelF). Option Compare Text makes every tag comparison
            ' in this file case-insensitive.
            If ReturningToFormMmFrom = "Details" Or ReturningToFormMmFrom = "Details-Abort" Or
               ReturningToFormMmFrom = "Details-Post" Or ReturningToFormMmFrom = "Change-Abort" Or
               ReturningToFormMmFrom = "Change-Post" Then FormDet.Close() : FormDet.Dispose()
            If ReturningToFormMmFrom = "Statistics" Then FormStat.Close() : FormStat.Dispose()
            If ReturningToFormMmFrom = "Setup" Then FormSetu.Close() : FormSetu.Dispose()
            If ReturningToFormMmFrom = "Setup-FormMm-Log-Columns" Then FormSelF.Close() : FormSelF.Dispose()
            If ReturningToFormMmFrom = "Help" Then FormHelp.Close() : FormHelp.Dispose()
            If ReturningToFormMmFrom = "Other" Or ReturningToFormMmFrom = "Other-Contact" Or
               ReturningToFormMmFrom = "Other-Callbook-Info" Then FormOthr.Close() : FormOthr.Dispose()
            If ReturningToFormMmFrom = "Other-Disp-Countries" Then FormDisC.Close() : FormDisC.Dispose()
            If ReturningToFormMmFrom = "Other-Disp-Grid-Maps" Then FormDisM.Close() : FormDisM.Dispose()
            If ReturningToFormMmFrom = "Other-Disp-Log" Then FormSelF.Close() : FormSelF.Dispose()
            If ReturningToFormMmFrom = "Other-New-Log" Or ReturningToFormMmFrom = "Other-Diff-Log" Or
               ReturningToFormMmFrom = "Other-Merge-Log" Or ReturningToFormMmFrom = "Other-UnMerge-Log" Then FormOthr.Close() : FormOthr.Dispose()
            If ReturningToFormMmFrom = "Other-FormPrtQ" Or ReturningToFormMmFrom = "Other-Print-Mail-Labs" Or
               ReturningToFormMmFrom = "Other-Print-Qsl-Labs" Or ReturningToFormMmFrom = "Other-Flag-Qsls" Then FormPrtQ.Close() : FormPrtQ.Dispose()
            If ReturningToFormMmFrom = "Other-Print-Qsl-Cards" Then FormQcrd.Close() : FormQcrd.Dispose()
            If ReturningToFormMmFrom = "Other-Export-Adi" Or ReturningToFormMmFrom = "Other-Export-Ascii" Or
               ReturningToFormMmFrom = "Other-Export-Lotw" Then FormPrtQ.Close() : FormPrtQ.Dispose()
            If ReturningToFormMmFrom = "Other-Import-Adi" Or ReturningToFormMmFrom = "Other-Import-Lotw" Then FormOthr.Close() : FormOthr.Dispose()
            If ReturningToFormMmFrom = "Other-Search" Then FormSrch.Close() : FormSrch.Dispose()
            If ReturningToFormMmFrom = "Other-RacBmQrz" Then FormRac.Close() : FormRac.Dispose()
            If ReturningToFormMmFrom = "Other-Rig-Interface" Then FormRigI.Close() : FormRigI.Dispose()
            If ReturningToFormMmFrom = "Other-Backup-Logs" Or ReturningToFormMmFrom = "Other-Restore-Logs" Then FormOthr.Close() : FormOthr.Dispose()
            If ReturningToFormMmFrom = "Other-Field-Day" Then FormFd.Close() : FormFd.Dispose()
            If ReturningToFormMmFrom = "Other-Rebuild-UsVeCb" Then FormNuCb.Close() : FormNuCb.Dispose()
            If ReturningToFormMmFrom = "Other-Rebuild-DxCb" Then FormNuDx.Close() : FormNuDx.Dispose()
            ' Returns fall into one of four groups. An empty tag does nothing here. View-only
            ' returns need no reload. Posting a contact only redraws the name and address.
            ' Everything else reloads the log and its defaults. Other-Diff-Log with no log chosen,
            ' and a rebuild whose done flag is not "yes", count as view-only.
            If ReturningToFormMmFrom = "" Then
                ' Not returning from any other form, so there is nothing to re-synchronize here.
            ElseIf ReturningToFormMmFrom = "Details" Or ReturningToFormMmFrom = "Details-Abort" Or
                   ReturningToFormMmFrom = "Change-Abort" Or ReturningToFormMmFrom = "Statistics" Or ReturningToFormMmFrom = "Help" Or
                   ReturningToFormMmFrom = "Other" Or ReturningToFormMmFrom = "Other-Contact" Or ReturningToFormMmFrom = "Other-Callbook-Info" Or
                   ReturningToFormMmFrom = "Other-Disp-Countries" Or
                   ReturningToFormMmFrom = "Other-Disp-Grid-Maps" Or ReturningToFormMmFrom = "Other-Disp-Log" Or
                   (ReturningToFormMmFrom = "Other-Diff-Log" And FormMmLogToLoad = "") Or ReturningToFormMmFrom = "Other-FormPrtQ" Or
                   ReturningToFormMmFrom = "Other-Print-Mail-Labs" Or ReturningToFormMmFrom = "Other-Print-Qsl-Cards" Or
                   ReturningToFormMmFrom = "Other-Print-Qsl-Labs" Or ReturningToFormMmFrom = "Other-Export-Adi" Or
                   ReturningToFormMmFrom = "Other-Export-Ascii" Or ReturningToFormMmFrom = "Other-Export-Lotw" Or
                   ReturningToFormMmFrom = "Other-Search" Or ReturningToFormMmFrom = "Other-Backup-Logs" Or
                   ReturningToFormMmFrom = "Other-Restore-Logs" Or (ReturningToFormMmFrom = "Other-Rebuild-UsVeCb" And RebuildUsVeDoneYn <> "yes") Or
                   (ReturningToFormMmFrom = "Other-Rebuild-DxCb" And RebuildDxCbDoneYn <> "yes") Then
            ElseIf ReturningToFormMmFrom = "Details-Post" Or ReturningToFormMmFrom = "Change-Post" Then
                ' After a post only the name and address are redrawn; the list and totals are not
                ' reloaded on this path.
                Call DispNameAddrInContactBox()
            Else
                ' For all other cases, pick up information about the content of the Command Line based upon cases concerning
                '   "re-creating" new instances of FormMm that replace the formerly open instance of FormMm.  This is NECES-
                '   -sary because the instance of FormMm that will be returned to is a "re-created" (a pseudo-clone) of "FormM'
                '   and not really FORE in itself.
                '   ON e technical aspect of a VB program is that, unlike in the past, no matter how hard a VB programmer tries
                '   to retain data from an earlier instance of a object (of "Form".  "Box", etc.), when the earlier instance is
                '   exited, the later instance does not retain any of the data posted to the object for the earlier instances.
                '   Once the Form (but not a Box) is exited, no data is preserved.  Other forms that are written to preserve
                '   data for longer periods of time (and pass it between Forms used by multiple users) are not good for the
                '   objectives of "Micro Log".  Yet, for "Micro Log", FormMm needs to pass certain choices made by the user on
                '   one pass for multiple future uses, such as knowledge having to do with Band and Mode choices, files to
                '   open, and so on.  So, the "re-creation of FormMm that is only a pseudo-clone of the earlier instance of
                '   FormMm.  Thus, changes made to environmental variables that were selected or entered when FormMm was being
                '   "re-created"  versus when FormMm was created must be re-synchronized in this subroutine (i.e. this is the
                '   ONLY subroutine executed when returning to FormMm when returning to FormMm is done by exit from an instance
                '   of another form!).  Note that some synchronization is done by the forms that activate other instances of
                '   FormMm to be open (e.g. by FormDet when user changes QsoCall, QsoBand and/or QsoMode) and/or by the FormMm
                '   subroutines that get executed when a new instance of FormMm opens, with processing information in a later
                '   instance rather than an earlier one (e.g. by "CreateNewLogDb" and/or "OpenExistingLogFileForm".
                If ReturningToFormMmFrom = "Setup" Then
                    ' To ensure that the contents of Recent Used Log Names (i.e. the LogNameFifteen Combo Box Entries) are not
                    '   changed when FormSetup is exited (an otherwise indicator that some Log of "OtherLogs" was to be opened
                    '   is NOT properly processed), the variable "CloseFormSelF" is defined to pass that knowledge.
                    CloseFormSelF = "N"
                    FullNameOfLog = FullNameOfCurrentLogOpen : LogToOpen = FullNameOfCurrentLogOpen
                ElseIf ReturningToFormMmFrom = "Setup-FormMm-Log-Columns" Then
                    FullNameOfLog = FullNameOfCurrentLogOpen : LogToOpen = FullNameOfCurrentLogOpen
                ElseIf ReturningToFormMmFrom = "Other-New-Log" Then
                    ' The current log switches to the new name before the file exists. CopyFile
                    ' here does not overwrite, so an existing file of that name raises an error
                    ' that the Catch block reports.
                    FullNameOfCurrentLogOpen = FullNameOfNextLogToOpen
                    FullNameOfLog = FullNameOfNextLogToOpen : LogToOpen = FullNameOfNextLogToOpen
                    ' A new Log is being created and opened, so User requested to create a new Log that presently does not
                    '   exist.  So, copy the Skeleton Log to a new Log file
                    My.Computer.FileSystem.CopyFile(FullNameOfProgDirSkelLog, FullNameOfNextLogToOpen)
                    ' The new log is a copy of the skeleton log, so its version is taken as the
                    ' program's latest.
                    LogVerNum$ = LatestVersionOfTheProgram
                ElseIf ReturningToFormMmFrom = "Other-Diff-Log" Then
                    ' Reached only when FormMmLogToLoad is non-empty; the empty case was treated
                    ' as view-only above.
                    FullNameOfCurrentLogOpen = FormMmLogToLoad
                    FullNameOfLog = FormMmLogToLoad : LogToOpen = FullNameOfCurrentLogOpen
                    LogVerNum$ = LatestVersionOfTheProgram
                ElseIf ReturningToFormMmFrom = "Other-Merge-Log" Then
                    ' Log was recently added to an existing Log by "MergeTwoLogsInOne".  In the case of the Log to which
                    '   the Merged Log was added, the rec sets in the current Log (e.g. in FormMm) contain recs from both
                    '   Logs, and the number of recs also supports recs from both Logs.  But, Log Details of the Added to
                    '   Log are inaccurate (Open/Created Dates, Comments, Call-Sign, etc.), so the FormMm values are
                    '   asynchronous and will get corrected on User Exit of FormMm.
                    FullNameOfLog = FullNameOfCurrentLogOpen : LogToOpen = FullNameOfCurrentLogOpen
                ElseIf ReturningToFormMmFrom = "Other-UnMerge-Log" Then
                    ' Log was recently UnMerged by "UnMergeMergedLog".  In the case of the Log that was UnMerged (CU), the
                    '   rec sets in the current Log (e.g. in FormMm) contain only those recs left after the UnMerging, and
                    '   the count of the number of recs in the UnMerged Log (CU) is correct.
                    FullNameOfLog = FullNameOfCurrentLogOpen : LogToOpen = FullNameOfCurrentLogOpen
                ElseIf ReturningToFormMmFrom = "Other-Print-Qsl-Cards" Then
                    FullNameOfLog = FullNameOfCurrentLogOpen : LogToOpen = FullNameOfCurrentLogOpen
                ElseIf ReturningToFormMmFrom = "Other-Flag-Qsls" Then
                    FullNameOfLog = FullNameOfCurrentLogOpen : LogToOpen = FullNameOfCurrentLogOpen
                ElseIf ReturningToFormMmFrom = "Other-Import-Adi" Then
                    FullNameOfLog = FullNameOfCurrentLogOpen : LogToOpen = FullNameOfCurrentLogOpen
                ElseIf ReturningToFormMmFrom = "Other-Import-Lotw" Then
                    FullNameOfLog = FullNameOfCurrentLogOpen : LogToOpen = FullNameOfCurrentLogOpen
                ElseIf ReturningToFormMmFrom = "Other-RacBmQrz" Then
                    FullNameOfLog = FullNameOfCurrentLogOpen : LogToOpen = FullNameOfCurrentLogOpen
                ElseIf ReturningToFormMmFrom = "Other-Rig-Interface" Then
                    FullNameOfLog = FullNameOfCurrentLogOpen : LogToOpen = FullNameOfCurrentLogOpen
                ElseIf ReturningToFormMmFrom = "Other-Field-Day" Then
                    FullNameOfLog = FullNameOfCurrentLogOpen : LogToOpen = FullNameOfCurrentLogOpen
                ElseIf ReturningToFormMmFrom = "Other-Rebuild-UsVeCb" Then
                    FullNameOfLog = FullNameOfCurrentLogOpen : LogToOpen = FullNameOfCurrentLogOpen
                ElseIf ReturningToFormMmFrom = "Other-Rebuild-DxCb" Then
                    FullNameOfLog = FullNameOfCurrentLogOpen : LogToOpen = FullNameOfCurrentLogOpen
                End If

                ' Update selected record elements in the ProgramDefaults Table and its arrays in the already open Log Db,
                '   then select all the updated chosen defaults, and 
                '   Re-run the Form-Mm Load routine and other processing stuff 
                Call ExtractLogNameFromFullName(LogToOpen, OpenLogLongName, OpenLogShortName)
                Call UpdateTheProgramDefaultsTable("FullNameOfLog")
                Call UpdateTheProgramDefaultsTable("PathsToCommDbs")
                Call GetProgramDefaultsFromOthDb()
                ' RigContEnabledYn is saved here, after the program defaults are reloaded, and put
                ' back at the end of this branch. The reloaded value is kept, and any change made
                ' to it by the log reload or panel drawing in between is undone.
                TempPic = RigContEnabledYn
                Call CreateUpdRecSetStrForSqlStmt("LogDefaultsTable")
                ' Every tag handled in the Else branch sets LogToOpen equal to
                ' FullNameOfCurrentLogOpen, so this write and the read on the next line refer to
                ' the same log.
                Call UpdateTheLogDefaultsTable(FullNameOfCurrentLogOpen)
                Call ReadTheLogDefaultsRecord(LogToOpen)
                ' Contact fields are cleared before the list is rebuilt, so nothing from the
                ' previous log stays in the contact box.
                Call ClearQsoRelatedVars()
                Call ClearQsoRelatedFormBoxes()
                Call DispLogNameAtTop()
                ' Columns are created before records are loaded into them.
                Call CreateListViewColumns()
                Call GetNunRecsInCurLogDb(LogToOpen)
                Call LoadLogRecsIntoListBox("all")
                Call InsertDatesAndTimes()
                ' Totals are recalculated after the records are loaded, because they are counted
                ' from the reloaded log.
                Call ReCalcWasDxccTotals()
                ' The tag stays "FormLoad" only while the saved default is selected. It is cleared
                ' straight after, so later selections are not mistaken for a load.
                BandChgBecause = "FormLoad" : ComboBand.SelectedIndex = DefBandIndex : BandChgBecause = ""
                ModeChgBecause = "FormLoad" : ComboMode.SelectedIndex = DefModeIndex : ModeChgBecause = ""
                ComboMode.Enabled = True
                ' All four panels are hidden first, then only the side whose setting names a known
                ' image is redrawn. Any other setting value leaves that side hidden.
                ListViewLeftDxSpots.Visible = False : ListViewLeftDxSpots.Enabled = False : ListViewLeftDxSpots.Refresh()
                ListViewRightDxSpots.Visible = False : ListViewRightDxSpots.Enabled = False : ListViewRightDxSpots.Refresh()
                PicBoxLeftBlowUpInside.Visible = False : PicBoxLeftBlowUpInside.Enabled = False : PicBoxLeftBlowUpInside.Refresh()
                PicBoxRightBlowUpInside.Visible = False : PicBoxRightBlowUpInside.Enabled = False : PicBoxRightBlowUpInside.Refresh()
                ' Left and right are tested independently, so both sides may show the same image.
                If LogDefMmLeftBlowupImage = "StWrk" Then Call DispStWrkMapOnForm("L")
                If LogDefMmRightBlowupImage = "StWrk" Then Call DispStWrkMapOnForm("R")
                If LogDefMmLeftBlowupImage = "Spots" Then Call DispDxSpots("L")
                If LogDefMmRightBlowupImage = "Spots" Then Call DispDxSpots("R")
                If LogDefMmLeftBlowupImage = "Band" Then Call DispBandChart("L")
                If LogDefMmRightBlowupImage = "Band" Then Call DispBandChart("R")
                If LogDefMmLeftBlowupImage = "Books" Then Call DispMyBooks("L")
                If LogDefMmRightBlowupImage = "Books" Then Call DispMyBooks("R")
                If LogDefMmLeftBlowupImage = "GrLine" Then Call DispGreyLineMapOnForm("L")
                If LogDefMmRightBlowupImage = "GrLine" Then Call DispGreyLineMapOnForm("R")
                If LogDefMmLeftBlowupImage = "Solar" Then Call DispSolarMapOnForm("L")
                If LogDefMmRightBlowupImage = "Solar" Then Call DispSolarMapOnForm("R")
                If LogDefMmLeftBlowupImage = "DxCntry" Then Call DispDxCountryMapOnForm("L")
                If LogDefMmRightBlowupImage = "DxCntry" Then Call DispDxCountryMapOnForm("R")
                If LogDefMmLeftBlowupImage = "Clear" Then Call DispPicBoxHelpMes("L")
                If LogDefMmRightBlowupImage = "Clear" Then Call DispPicBoxHelpMes("R")
                RigContEnabledYn = TempPic
            End If

            Me.Refresh()
            ' The one-second timer is re-enabled only after the reload has finished.
            TimerOneSec.Enabled = True
            ' Clearing the tag makes a later activation skip the close-and-reload work. If an
            ' exception is raised above, this line is not reached and the tag stays set.
            ReturningToFormMmFrom = ""
            ' Focus returns to the call-sign box for the next contact.
            TbCall.Select()

        Catch ex As Exception
            ' If error occurs . . .
            Dim EM As String = ex.Message.ToString()
            ' The routine name is put in the message so the failing step can be identified.
            MessageBoxText = "FormMm  ..  Re-Create-Form-Mm" &
                   vbNewLine & vbNewLine & EM
            Call CommonErrorAbortRoutine()
        End Try
    End Sub



    ''' <summary>
    ''' Brings ComboBand, TbFreq and, for some rigs, ComboMode into line with a frequency reading
    ''' from the rig. Nothing changes when the reading has no valid band.
    ''' </summary>
    Private Sub RigContCheckResponseForFreq()
        Try
            Dim FreqFromCp As String = "",
                FreqBand As String = "",
                FreqMode As String = "",
                BandIx As Integer = -1,
                ModeIx As Integer
            Call RigContExtractFreqFromCpData(FreqFromCp, FreqMode, FreqBand, BandIx)
            ' The extracted FreqFromCp may be longer than the Freq box needs!  So, reduce size:
            If FreqFromCp.Length > 12 Then FreqFromCp = FreqFromCp.Substring(0, 12)
            ' BandIx starts at -1, so a response that yields no band exits here before BandIx is
            ' used as a list index.
            If BandIx < 0 Or BandIx >= NumberOfBands Then Exit Sub
            ' The band is handled before the frequency on purpose. Any frequency change caused by
            ' selecting the band is overwritten below by the rig's own reading whenever the two
            ' differ.
            If FreqBand <> DefBand Then
                ' Sometimes a successful Freq request was made of the Rig just before the user manually went from Band to
                '   Band, Mode to Mode, or Freq to Freq on the box that is normally generated by the RigProsesor.  When a
                '   new Band has been selected, generate a Band change, which will tell the Rig a new frequency.  Note that
                '   the Band change will automatically generate a QsoFreq change that will tell the Rig a new Mode (as appro-
                '   priate), so don't do a change of Mode here based on a mismatch gotten on an obsolete Freq request!
                BandChgBecause = "Ri-Bc"
                ' Selecting the band while the tag is "Ri-Bc" marks the change as coming from a
                ' rig reading rather than from the screen.
                ComboBand.SelectedIndex = BandIx
                BandChgBecause = ""
            End If
            ' The trimmed box text is compared, so surrounding spaces alone never cause a rewrite.
            ' When a rewrite happens, DefFreq, TempQsoFreq and the box all receive the same value.
            If FreqFromCp <> TbFreq.Text.Trim Then
                DefFreq = FreqFromCp
                TempQsoFreq = FreqFromCp
                TbFreq.Text = FreqFromCp
            End If
            ' Only these rig types have their mode taken from the frequency response. The names
            ' have two spaces after "Yaesu" and must match that spacing exactly.
            If RigContRigType = "Yaesu  FT-897-D" Or RigContRigType = "Yaesu  FT-1000-MP" Or
               RigContRigType = "Yaesu  FTdx-101" Or RigContRigType = "Yaesu  FTdx-5000" Then
                If FreqMode <> DefMode Then
                    Call IndexOfRowXinArrayX(ArrModes, FreqMode, ModeIx)
                    ModeChgBecause = "Ri-Mc"
                    ' The mode is set while the tag is "Ri-Mc" so the change is marked as coming
                    ' from the rig.
                    ComboMode.SelectedIndex = ModeIx
                    ModeChgBecause = ""
                End If
            End If
        Catch ex As Exception
            ' If error occurs . . .
            Dim EM As String = ex.Message.ToString()
            MessageBoxText = "FormMm  ..  Rig-Cont-Check-Response-For-Freq" &
                   vbNewLine & vbNewLine & EM
            Call CommonErrorAbortRoutine()
        End Try
    End Sub

    ''' <summary>
    ''' Brings ComboMode into line with a mode reading from the rig, using the same tag convention
    ''' as the band change.
    ''' </summary>
    Private Sub RigContCheckResponseForMode()
        Try
            Dim ModeFromCp As String = "",
                ModeIx As Integer = -1
            Call RigContExtractModeFromCpData(ModeFromCp, ModeIx)
            ' ModeIx starts at -1, so an unrecognised mode leaves ComboMode unchanged.
            If ModeIx < 0 Or ModeIx >= NumberOfModes Then Exit Sub
            ' Sometimes a successful Freq request was made of the Rig just before the user manually went from Mode to Mode.
            '   When a new Mode has been selected, generate a Mode Change, which will tell the Rig a new Mode.
            If ModeFromCp <> DefMode Then
                ModeChgBecause = "Ri-Mc"
                ComboMode.SelectedIndex = ModeIx
                ModeChgBecause = ""
            End If
        Catch ex As Exception
            ' If error occurs . . .
            Dim EM As String = ex.Message.ToString()
            MessageBoxText = "FormMm  ..  Rig-Cont-Check-Response-For-Mode" &
                   vbNewLine & vbNewLine & EM
            Call CommonErrorAbortRoutine()
        End Try
    End Sub

End Class
