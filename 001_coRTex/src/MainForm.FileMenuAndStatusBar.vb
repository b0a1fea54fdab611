' Handles the main form's File, Tools, Video, Data View and Help menu events, and keeps the status
' bar. Most handlers forward to an action routine or pop up a form. DropDownOpening and
' context-menu Opening handlers recompute enabled states, labels and shortcut text each time a
' menu opens. The ANC import, ANB save and SIMM export handlers configure the shared DialogOpen
' and DialogSave controls before showing them. Auto thresholding and greyscale automasking run in
' two phases that share m_cachedGSModes: a start routine caches each camera's greyscale view mode
' and requests snapshots, and a finish routine restores the cached modes. SetStatusBarText numbers
' and timestamps every message, and StatusBarLog_Finish moves the log file into the user files
' folder.
Option Compare Text

Imports System.IO
Imports System.Text

Partial Friend Class MainForm

    Inherits SmartForm


    Private Sub CaptureListManagerToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CaptureListManagerToolStripMenuItem.Click
        CaptureListManager.LoadOrPop()
    End Sub

    Private Sub DumpSolverLogToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DumpSolverLogToolStripMenuItem.Click
        System_DumpSolverLog()
    End Sub

    Private Sub SolverLogsOnOffToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SolverLogsOnOffToolStripMenuItem.Click
        System_ToggleSolverLogEnabled()
    End Sub

    Private Sub ForcePlateConfigurationToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ForcePlateConfigurationToolStripMenuItem.Click
        ForcePlateConfigPopup.LoadOrPop()
    End Sub

    Private Sub ToolStripMenuItem_Video_ShowDeviceSettings_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem_Video_ShowDeviceSettings.Click
        DisplaySettingsForSelectedReferenceVideo()
    End Sub

    ''' <summary>
    ''' Asks ViewVideo_GetPropertiesSettingsType how the selected reference video's properties can
    ''' be edited, and decides whether the video must be stopped first. It then opens the device
    ''' settings, or exits with a message when the value is not 1, 2 or 3.
    ''' </summary>
    Public Sub DisplaySettingsForSelectedReferenceVideo()
        Dim nPropState As Integer = ViewVideo_GetPropertiesSettingsType()

        Dim sMessage As String
        Dim bStopVideoFlag As Boolean = False

        ' Value 1 opens settings without stopping, 2 lets the user choose, 3 always stops, and any
        ' other value, including 0 or a negative number, ends the method before
        ' ViewVideo_ShowDeviceSettings is reached.
        Select Case nPropState
            Case 1
                ' Do not need to stop the video and reconnect to the device
                bStopVideoFlag = False
            Case 2

                sMessage = My.Resources.Resources.strSpecialPropertiesOfThisDeviceRequireTurningOffTheVideo + " " + vbCrLf + vbCrLf
                sMessage += My.Resources.Resources.strSpecialPropertiesPart2 + vbCrLf + vbCrLf
                sMessage += My.Resources.Resources.strSpecialPropertiesPart3 + vbCrLf
                sMessage += My.Resources.Resources.strSpecialPropertiesPart4 + " " + vbCrLf
                sMessage += My.Resources.Resources.strSpecialPropertiesPart5 + " "

                Dim nResult As Integer = MsgBox(sMessage, MsgBoxStyle.YesNo, My.Resources.Resources.strEditDeviceVideoProperties)
                ' Only a No answer sets the stop flag; Yes leaves it False, so the settings open
                ' with the video still running.
                bStopVideoFlag = CBool(IIf(nResult = vbNo, True, False))

            ' No choice is offered here; the message is informational and the flag is forced to
            ' True.
            Case 3
                sMessage = My.Resources.Resources.strThisVideoDeviceRequiresDisconnecting
                MsgBox(sMessage, MsgBoxStyle.Information)
                bStopVideoFlag = True

            Case Else 'Not applicable
                MsgBox(My.Resources.Resources.strPropertiesCannotBeSetForThisVideoDevice, MsgBoxStyle.Information)
                Exit Sub
        End Select

        ' Receives the flag chosen above, so cases 1 and 2 (Yes) pass False and cases 2 (No) and 3
        ' pass True.
        ViewVideo_ShowDeviceSettings(bStopVideoFlag)
    End Sub

    Private Sub ContextMenuStripVideo_Opening(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStripVideo.Opening
        ' The settings item is enabled only when the play mode is 0, the properties type is
        ' positive and the program is in LIVEMODE; every other combination disables it. This keeps
        ' the item consistent with the Case Else exit in DisplaySettingsForSelectedReferenceVideo.
        If LoadedTracks_GetPlayMode() = 0 Then
            Dim nPropState As Integer = ViewVideo_GetPropertiesSettingsType()
            If nPropState > 0 And g_ProgramMode = LIVEMODE Then
                ToolStripMenuItem_Video_ShowDeviceSettings.Enabled = True
            Else
                ToolStripMenuItem_Video_ShowDeviceSettings.Enabled = False
            End If
        Else
            ToolStripMenuItem_Video_ShowDeviceSettings.Enabled = False
        End If
    End Sub

    Private Sub ResetZoomToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem_Video_ResetZoom.Click
        ViewVideo_ResetZoom()
    End Sub


    ''' <summary>
    ''' Opens Windows Explorer on a folder. A missing folder produces a status bar message instead
    ''' of an error dialog, and any exception from starting the process is reported in a message
    ''' box.
    ''' </summary>
    Sub ExploreDir(dir As String)
        Try
            ' An unset environment variable gives Nothing here, which Directory.Exists reports as
            ' absent, so the MAC_DIR handler falls into this branch rather than starting Explorer.
            If Not Directory.Exists(dir) Then
                SetStatusBarText(dir + " does not exist. Can not open it.")
                Exit Sub
            End If

            Process.Start("explorer.exe", dir)
        Catch ex As Exception
            MessageBox.Show("Unable to open Windows Explorer in dir: " + dir)
        End Try
    End Sub

    Private Sub CurDirToolStripMenuItem_Click(sender As Object, e As EventArgs)
        ExploreDir(CurDir())
    End Sub

    Private Sub ExeDirToolStripMenuItem_Click(sender As Object, e As EventArgs)
        ExploreDir(My.Application.Info.DirectoryPath)
    End Sub

    Private Sub MacDirToolStripMenuItem_Click(sender As Object, e As EventArgs)
        ExploreDir(Environment.GetEnvironmentVariable("MAC_DIR"))
    End Sub

    Private Sub UserFilesToolStripMenuItem_Click(sender As Object, e As EventArgs)
        ExploreDir(g_UserFilesDir)
    End Sub

    Private Sub SamplesToolStripMenuItem_Click(sender As Object, e As EventArgs)
        ExploreDir(g_SamplesDir)
    End Sub

    Private Sub TutorialsToolStripMenuItem_Click_1(sender As Object, e As EventArgs)
        ExploreDir(g_TutorialsDir)
    End Sub

    Private Sub ColorVideoCalibrationToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ColorVideoCalibrationToolStripMenuItem.Click
        Action_PopupReferenceVideoCalib()
    End Sub

    Private Sub mnuLoadCapture_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuLoadCapture.Click
        ' Close the menu to avoid multiple pop-ups
        FileToolStripMenuItem.HideDropDown()
        mnuLoadCapture_Action()
    End Sub

    Private Sub mnuSaveCapture_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSaveCapture.Click
        mnuSaveCapture_Action()
    End Sub

    Private Sub mnuSaveCaptureAs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSaveCaptureAs.Click
        ' Close the menu to avoid multiple pop-ups
        FileToolStripMenuItem.HideDropDown()
        mnuSaveCaptureAs_Action(Nothing)
    End Sub

    Private Sub mnuPackageCapture_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPackageCapture.Click
        mnuPackageCapture_Action(True)
    End Sub

    Private Sub mnuEventEditor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEventEditor.Click
        Action_PopupEventTimeLine()
    End Sub

    Private Sub mnuEventDefiner_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEventDefiner.Click
        Action_PopupEventEditor()
    End Sub

    Private Sub MarkerSetOverviewToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MarkerSetOverviewToolStripMenuItem.Click
        LoadedMarkerSetsOverviewPopup.LoadOrPop()
    End Sub

    Private Sub CustomDataToolStripMenuItem_Click(sender As Object, e As EventArgs)
        ' The form is only shown when hidden, so repeated clicks do not call Show again; the main
        ' form is passed as its owner.
        If Not (GraphScriptManager.Visible) Then
            GraphScriptManager.Show(Me)
        End If
    End Sub

    Private Sub MainForm_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' The quick-files window is raised before the startup option runs, so anything the startup
        ' option opens can appear above it.
        If frmQuickFiles.Visible = True Then frmQuickFiles.BringToFront()

        ExecuteStartupOption()
    End Sub

    Private Sub mnuLoadSetup_Click(sender As Object, e As EventArgs) Handles mnuLoadSetup.Click
        LoadSetup()
    End Sub

    Private Sub mnuSaveSetup_Click(sender As Object, e As EventArgs) Handles mnuSaveSetup.Click
        SaveSetup()
    End Sub

    Private Sub mnuSaveSetupAs_Click(sender As Object, e As EventArgs) Handles mnuSaveSetupAs.Click
        SaveSetupAs()
    End Sub


    Private Sub mnuLoadSystemSetup_Click(sender As Object, e As EventArgs) Handles mnuLoadSystemSetup.Click
        LoadSystemSetup()
    End Sub

    Private Sub mnuSaveSystemSetup_Click(sender As Object, e As EventArgs) Handles mnuSaveSystemSetup.Click
        SaveSystemSetup()
    End Sub

    Private Sub mnuNewMarkerSet_Click(sender As Object, e As EventArgs) Handles mnuNewMarkerSet.Click
        NewMarkerSet()
    End Sub

    Private Sub mnuAddMarkerSet_Click(sender As Object, e As EventArgs) Handles mnuAddMarkerSet.Click
        AddMarkerSets()
    End Sub

    Private Sub mnuRemoveMarkerSet_Click(sender As Object, e As EventArgs) Handles mnuRemoveMarkerSet.Click
        RemoveMainMarkerSet()
    End Sub

    Private Sub mnuReplaceMarkerSet_Click(sender As Object, e As EventArgs) Handles mnuReplaceMarkerSet.Click
        ReplaceMainMarkerSet(Nothing)
    End Sub

    Private Sub mnuSaveMarkerSet_Click(sender As Object, e As EventArgs) Handles mnuSaveMarkerSet.Click
        SaveMainMarkerSet()
    End Sub

    Private Sub mnuSaveMarkerSetAs_Click(sender As Object, e As EventArgs) Handles mnuSaveMarkerSetAs.Click
        SaveMainMarkerSetAs()
    End Sub

    Private Sub mnuSaveAllMarkerSets_Click(sender As Object, e As EventArgs) Handles mnuSaveAllMarkerSets.Click
        SaveAllMarkerSets()
    End Sub

    Private Sub ToolStripMenuItem_File_DropDownOpening(sender As Object, e As EventArgs) Handles FileToolStripMenuItem.DropDownOpening
        ' A negative ID means no main marker set exists; zero or more is treated as a valid set
        ' whose name can be read.
        Dim mainIDToSave As Integer = Orion_GetMainMarkerSet(CONTEXT_THIS, 0)
        Dim bMainMarkerSetExists As Boolean = (mainIDToSave >= 0)
        ' Or does not short-circuit, so both the real-time check and the dashboard's playing check
        ' are evaluated each time the menu opens.
        Dim bIsLiveOrPlaying As Boolean = IsRealTime() Or ctlPostProcessDashBoard.IsPlaying()
        mnuSaveMarkerSet.Enabled = bMainMarkerSetExists
        mnuSaveMarkerSetAs.Enabled = bMainMarkerSetExists
        ' Saving stays allowed during live capture or playback, but removing or replacing the main
        ' marker set is allowed only when neither is running.
        mnuRemoveMarkerSet.Enabled = bMainMarkerSetExists And Not bIsLiveOrPlaying
        mnuReplaceMarkerSet.Enabled = bMainMarkerSetExists And Not bIsLiveOrPlaying
        Dim sMarkerSetName As String = ""

        If bMainMarkerSetExists Then
            ' This reserves 256 characters for the marker set name.
            Dim sb As New StringBuilder(256)
            Call Orion_GetMarkerSetName(CONTEXT_THIS, mainIDToSave, sb)
            ' The name is wrapped in double quotes for the menu labels; with no main set it stays
            ' empty, so each label becomes its base text plus a trailing space.
            sMarkerSetName = """" & sb.ToString + """"
        End If

        mnuSaveMarkerSet.Text = My.Resources.Resources.strSaveMarkerSet + " " + sMarkerSetName
        ' For a set named Walk, this label becomes the save text, a space, "Walk" in quotes, then
        ' the strAsdotdotdot suffix.
        mnuSaveMarkerSetAs.Text = My.Resources.Resources.strSaveMarkerSet + " " + sMarkerSetName + My.Resources.Resources.strAsdotdotdot
        mnuRemoveMarkerSet.Text = My.Resources.Resources.strRemoveMarkerSet + " " + sMarkerSetName
        mnuReplaceMarkerSet.Text = My.Resources.Resources.strReplacemarkerSet + " " + sMarkerSetName
    End Sub

    Private Sub ExportSIMMMotionFileToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExportSIMMMotionFileToolStripMenuItem.Click
        DialogSave.Title = My.Resources.Resources.strExportSIMMMotionFile
        DialogSave.Filter = "SIMM Motion Files|*.mot"
        DialogSave.FilterIndex = 1
        DialogSave.DefaultExt = ".mot"
        DialogSave.OverwritePrompt = True
        DialogSave.CheckPathExists = True
        DialogSave.RestoreDirectory = True
        ' The dialog opens in the process's current directory, while RestoreDirectory puts that
        ' directory back after the dialog closes.
        DialogSave.InitialDirectory = CurDir()

        Dim Result As DialogResult = DialogSave.ShowDialog()
        If Result = DialogResult.OK Then
            ' A nonzero return from the solver export is the only failure signal checked; a
            ' cancelled dialog skips the export with no message.
            Dim nResult As Int32 = Solver_ExportMotionFile(DialogSave.FileName)
            If nResult <> 0 Then
                MsgBox("Exporting SIMM Motion File failed.")
            End If
        End If

    End Sub

    Private Sub mnuReplaceTracks_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuReplaceTracks.Click
        mnuReplaceTracks_Action()
    End Sub


    Private Sub mnuCloseCapture_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCloseCapture.Click
        mnuCloseCapture_Action()
    End Sub

    Private Sub mnuDrawCycles_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuUserGraphs_DrawCycles.Click
        ' Toggle state of the menu item
        mnuUserGraphs_DrawCycles.Checked = Not mnuUserGraphs_DrawCycles.Checked
        ' Set the value in the flag
        m_LayoutManager.SetFlagValue(TYPE_PRESENTATION_GRAPHS, "DrawCycles", mnuUserGraphs_DrawCycles.Checked, "UI")
    End Sub

    Private Sub ImportLegacyDataToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImportLegacyDataToolStripMenuItem.Click
        mnuImportLegacyData_Action()
    End Sub

    Private Sub mnuLoadCaptureLive_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuLoadCaptureLive.Click
        mnuLoadCaptureLive_Action()
    End Sub

    Private Sub PrintToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuUserGraphs_Print.Click
        g_GraphProperties.PrintGraphPage()
    End Sub

    Private Sub mnuFile_ImportAncFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFile_ImportAncFile.Click
        Try
            ' settings for the file open dialog.
            DialogOpen.Title = My.Resources.Resources.strImportANCFile
            DialogOpen.Filter = "Analog Data (*.anc)|*.anc"
            DialogOpen.FilterIndex = 1
            DialogOpen.DefaultExt = ".anc"
            DialogOpen.CheckFileExists = True
            DialogOpen.CheckPathExists = True
            DialogOpen.RestoreDirectory = True
            DialogOpen.InitialDirectory = CurDir()
            ' The manifest supplies a suggested file name, so the dialog can open with the
            ' capture's analog file already named.
            Dim myManifest As New CaptureManifest
            myManifest.ReadFromDLLProgModeCurrent()
            Dim sbFileName As New System.Text.StringBuilder
            ' With no ANB name in the manifest the builder stays empty, and the dialog opens with
            ' no default file name.
            If myManifest.AnbFileName <> "" Then
                ' Need to call Filename_ReplaceSuffix() to convert ANB filename 
                ' read from manifest to a *.anc filename
                sbFileName.Append(myManifest.AnbFileName)
                Filename_ReplaceSuffix(sbFileName, "anc")
            End If
            ' set default filename
            DialogOpen.FileName = sbFileName.ToString()

            ' show the open file dialog
            m_MyResult = DialogOpen.ShowDialog()
            ' Cancel leaves without importing, refreshing or redrawing; any other result continues
            ' to the import.
            If m_MyResult = Windows.Forms.DialogResult.Cancel Then Exit Sub

            ' A nonzero return is treated as failure. The analog panel refresh and redraw below
            ' still run after the error message.
            If LoadedTracks_ImportAncFile(DialogOpen.FileName) <> 0 Then
                MsgBox("Error loading ANC file", MsgBoxStyle.Critical)
            Else
                SetStatusBarText("Loaded ANC file: " + DialogOpen.FileName)
            End If

            ' Populate the Analog Channel Table
            Dim my_ctlAnalogPanel As AnalogControl = ctlAnalogPanel
            ' The panel is refreshed so its channel table matches whatever the import call left
            ' loaded.
            my_ctlAnalogPanel.RefreshMe()

            ' Redraw Graphics after loading the header
            RedrawGraphics(TYPE_ANALOG, 0)

        Catch ex As Exception
            MessageBox.Show("LoadCapture menu item exception = " + ex.ToString)
        End Try
    End Sub

    Private Sub mnuTools_ReplaceLoadedAnalogSetup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuTools_ReplaceLoadedAnalogSetup.Click
        LoadedAnalog_ReplaceSetup()
        SetStatusBarText("Replaced Loaded Analog Setup")
    End Sub

    Private Sub SaveAnalogDataAsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveAnalogDataAsToolStripMenuItem.Click
        Dim anbFileName As String

        ' The directory buffer starts with room for 256 characters.
        Dim sbAnbFileName As New Text.StringBuilder(256)

        Try
            ' settings for the file save dialog.
            Dim myManifest As New CaptureManifest
            ' The ANB file name comes from the post-processing manifest read; a Nothing value
            ' means there is no analog data to save.
            myManifest.ReadFromDLLPost()
            anbFileName = myManifest.AnbFileName

            If IsNothing(anbFileName) Then
                MsgBox("No analog data is loaded")
                Exit Sub
            End If

            ' The directory part of the current ANB path fills the buffer and becomes the dialog's
            ' starting folder, with the full existing name as the default file name.
            Filename_GetDirectory(anbFileName, sbAnbFileName)

            DialogSave.Title = My.Resources.Resources.strSaveAnalogData
            DialogSave.Filter = "Analog Data (*.anb)|*.anb"
            DialogSave.FilterIndex = 1
            DialogSave.DefaultExt = ".anb"
            DialogSave.FileName = anbFileName
            DialogSave.InitialDirectory = sbAnbFileName.ToString()
            DialogSave.RestoreDirectory = True
            DialogSave.AddExtension = True

            ' now we actually show the dialog
            m_MyResult = DialogSave.ShowDialog()
            If m_MyResult = Windows.Forms.DialogResult.Cancel Then Exit Sub

            ' Only runs after a non-Cancel dialog result; the chosen path receives all frames of
            ' the loaded analog data.
            Post_WriteAnbFile_AllFrames(DialogSave.FileName)
        Catch ex As Exception
            MessageBox.Show("SaveAnalogDataAsToolStripMenuItem exception thrown = " + ex.ToString)
        End Try

    End Sub

    Private Sub MyComputerMenuItem_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs)
        'Opens File Explorer in Overview mode to default file browser location.
        ExploreDir(CurDir())
    End Sub

    Private Sub mnuMergeCaptures_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuMergeCaptures.Click
        mnuMergeCapture_Action()
    End Sub

    Private Sub DataViewToolStripMenuItem_DropDownOpening(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DataViewToolStripMenuItem.DropDownOpening
        ' MenuItems and Tasks are parallel arrays of 11 entries each, so entry i of one must match
        ' entry i of the other. Reordering or inserting in only one array would show a menu item
        ' with another view's shortcut.
        Dim MenuItems() As ToolStripMenuItem = New ToolStripMenuItem() {ToolStripMenuItem_Dataviews_ColorVideo, ToolStripMenuItem_DataViews_2D_Display, ToolStripMenuItem_DataViews_3D_Display, ToolStripMenuItem_DataViews_XYZGraph, ToolStripMenuItem_DataViews_AnalogDisplay, ToolStripMenuItem_DataViews_SkeletonGraphs _
                                                       , ToolStripMenuItem_DataViews_AnalysisGraphs, ToolStripMenuItem_DataViews_DocView, ToolStripMenuItem_DataViews_WebView, ToolStripMenuItem_DataViews_PresentationGraphs, ToolStripMenuItem_DataViews_EmptyView}
        Dim Tasks() As HotKeyTask = New HotKeyTask() {HotKeyTask.VideoData, HotKeyTask.TwoDData, HotKeyTask.ThreeDData, HotKeyTask.XYZData, HotKeyTask.AnalogData, HotKeyTask.HTRData, HotKeyTask.AnalysisData, HotKeyTask.DocData, _
                                                      HotKeyTask.WebData, HotKeyTask.PresGraphData, HotKeyTask.EmptyData}

        Dim foundHotKey As HotKey
        Dim hotKeyModifiers As Keys
        For i As Integer = 0 To Tasks.Length - 1
            ' Tasks that are not user assignable are skipped, and their menu items keep whatever
            ' shortcut text they already have.
            If Not Tasks(i).IsUserAssignable Then Continue For

            foundHotKey = Nothing
            ' When a hot key is bound, its key and modifiers are formatted into the item's
            ' displayed shortcut; for example, a binding for XYZData updates MenuItems(3).
            If g_HotKeysForm.FindHotKeyByTask(Tasks(i), foundHotKey, hotKeyModifiers) Then
                MenuItems(i).ShortcutKeyDisplayString = g_HotKeysForm.MakeHotKeyString(foundHotKey, hotKeyModifiers)
            Else
                ' Clearing the text removes a stale shortcut left on the item after a binding has
                ' been deleted.
                MenuItems(i).ShortcutKeyDisplayString = ""
            End If


        Next
    End Sub

    ''' <summary>
    ''' Clears the property grid's selection before installing a new EMGGraph, so the grid does not
    ''' keep showing an object from an earlier edit.
    ''' </summary>
    Private Sub ToolStripMenuItemSetEMGProperties_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' deselect all objects
        EMGAnalogGraphProperties.PropertyGrid1.SelectedObject = Nothing
        ' load the menu options appropriate for text annotations
        EMGAnalogGraphProperties.SetCurrentGraph(New EMGGraph)
        EMGAnalogGraphProperties.LoadOrPop()
    End Sub

    Private Sub ToolStripMenuItemSetEMGPageProperties_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' deselect all objects
        EMGAnalogGraphProperties.PropertyGrid1.SelectedObject = Nothing
        ' load the menu options appropriate for text annotations
        EMGAnalogGraphProperties.SetCurrentGraph(New EMGGraphPage)
        EMGAnalogGraphProperties.LoadOrPop()
    End Sub


    Private Sub ToolStripMenuItemEMGActiveChannelsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        AnalogPopup.LoadOrPop()
    End Sub

    Private Sub ToolStripMenuItemDeleteEMGGraph_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        AnalogGraphs_RemoveCurrentGraph()
    End Sub


    Private Sub AddPageToolStripMenuItem_Click1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddPageToolStripMenuItem.Click
        AnalogGraphs_AddPage()
    End Sub

    Private Sub RemovePageToolStripMenuItem_Click1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RemovePageToolStripMenuItem.Click
        ' Removing a page is followed by an explicit redraw of the analog graphs.
        AnalogGraphs_RemoveCurrentPage()
        AnalogGraphs_Redraw()
    End Sub

    Private Sub ShiftChannelsToolStripMenuItem_Click1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShiftChannelsToolStripMenuItem.Click
        AnalogUserSyncDialog.LoadOrPop()
    End Sub


    Private Sub FPGADateToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FPGADateToolStripMenuItem.Click
    End Sub

    Private Sub ShowSnapshotsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowSnapshotsToolStripMenuItem.Click
        ' Passes the item's Checked state as it stands when the click handler runs.
        TwoDDisplay_SetShowSnapshots(ShowSnapshotsToolStripMenuItem.Checked)
    End Sub

    Private Sub TakeSnapshotsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TakeSnapshotsToolStripMenuItem.Click
        TwoDDisplay_TakeSnapshots(1, 0)
    End Sub


    Private Sub ShowGridToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ShowGridToolStripMenuItem.Click
        ' Stores the item's current checked state as the 2D ShowGrid flag in the UI category of
        ' the layout manager.
        m_LayoutManager.SetFlagValue(TYPE_2D, "ShowGrid", ShowGridToolStripMenuItem.Checked, "UI")
    End Sub

    Private Sub GridSizeToolStripTextBox_KeyUp(sender As Object, e As KeyEventArgs) Handles GridSizeToolStripTextBox.KeyUp
        ' The value is validated only when Enter is released; other keystrokes leave the grid size
        ' unchanged.
        If e.KeyCode = Keys.Enter Then
            Dim nGridSize As Integer = -1
            Dim sGridSize As String = GridSizeToolStripTextBox.Text
            ' A failed parse sets nGridSize to 0, which falls below the range, so non-numeric text
            ' such as abc is rejected along with 0 or 150, while 25 is stored.
            Integer.TryParse(sGridSize, nGridSize)
            If nGridSize < 1 OrElse nGridSize > 100 Then
                MsgBox("Invalid Value. Enter an integer in the range [1,100].")
            Else
                m_LayoutManager.SetFlagValue(TYPE_2D, "GridSize", nGridSize, "UI")
            End If
        End If
    End Sub

    Private Sub mnuReportABug_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuReportABug.Click
        BugReporter.ShowDialog()
    End Sub

    Private Sub mnuLicenses_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuLicenses.Click
        LicenseInfoForm.LoadOrPop()
    End Sub

    Private Sub CalciumQuickStartGuideToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        PdfHelp("Calcium.pdf")
    End Sub

    Private Sub SkeletonBuilderQuickStartGuideToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        PdfHelp("SkeletonBuilder.pdf")
    End Sub

    Private Sub KinToolsRTUserssManualToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        PdfHelp("KintoolsRT.pdf")
    End Sub

    Private Sub MotionComposerToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        PdfHelp("MotionComposer.pdf")
    End Sub

    Private Sub LiveModeTabsHelpButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles LiveModeTabsHelpButton.Click
        Action_Help()
    End Sub

    Private Sub PPTabsHelpButton_Click(sender As Object, e As EventArgs) Handles PanelHelp_Post_Button.Click
        Action_Help()
    End Sub

    Private Sub ToolStripMenuItem_TwoD_AutoExtendMasks_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem_TwoD_AutoExtendMasks.Click
        AutoMaskForm.StartMasking(0, 1)
    End Sub

    Private Sub ToolStripMenuItem_TwoD_AutoThreshold_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem_TwoD_AutoThreshold.Click

        ' Starts the first phase of auto thresholding. The flag stays set after a successful
        ' snapshot request and is cleared here only when the snapshot call fails.
        m_bAutoThresholding = True

        ' Save the current GSViz mode for each camera
        Dim nNumCameras As Integer = Project_GetNumberOfCameras()
        ' Resizes the cache to one slot per camera; with zero cameras it becomes empty, and
        ' neither loop here nor in AutoThreshold runs.
        ReDim m_cachedGSModes(nNumCameras - 1)

        For cam = 0 To nNumCameras - 1
            m_cachedGSModes(cam) = Raptor_GetGSVizMode(cam)
        Next

        ' Every camera's mode is cached before this switch to mode 0, so AutoThreshold can put
        ' back the earlier values.
        Raptor_SetGSVizMode(0, -1)
        ' The three snapshot calls in this file pass (1, 0), (0, 0) and (0, 1) and differ only in
        ' those arguments.
        Dim ret As Integer = TwoDDisplay_TakeSnapshots(0, 0)

        If ret <> 0 Then
            m_bAutoThresholding = False
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Completes the thresholding phase begun by the auto-threshold click. It relies on
    ''' m_cachedGSModes still holding the values saved there, then refreshes the cameras panel and
    ''' replays the cached modes.
    ''' </summary>
    Private Sub AutoThreshold()
        Cameras_AutoThreshold()
        SetStatusBarText("Automatic thresholding complete.")
        ctlCamerasPanel.RefreshMe()

        For cam = 0 To m_cachedGSModes.Length - 1
            Raptor_SetGSVizMode(m_cachedGSModes(cam), -1)
        Next

    End Sub

    ''' <summary>
    ''' Same caching and mode switch as the auto-threshold start, but for greyscale automasking.
    ''' Returns False and clears m_bGSAutoMasking if the snapshot request fails, and True otherwise.
    ''' </summary>
    Public Function StartGreyscaleAutoMask() As Boolean

        m_bGSAutoMasking = True

        ' Save the current GSViz mode for each camera
        Dim nNumCameras As Integer = Project_GetNumberOfCameras()
        ' Shares m_cachedGSModes with the thresholding path, so starting either operation
        ' overwrites modes cached by the other.
        ReDim m_cachedGSModes(nNumCameras - 1)

        For cam = 0 To nNumCameras - 1
            m_cachedGSModes(cam) = Raptor_GetGSVizMode(cam)
        Next

        Raptor_SetGSVizMode(0, -1)
        Dim nRet As Integer = TwoDDisplay_TakeSnapshots(0, 1)
        If nRet <> 0 Then
            m_bGSAutoMasking = False
            Return False
        End If

        Return True
    End Function

    ''' <summary>
    ''' Completes greyscale automasking. It restores the cached view modes, hides AutoMaskForm and
    ''' sets the greyscale image display to the menu item's checked state.
    ''' </summary>
    Private Sub AutoMaskGS()
        Cameras_GSAutoMask()
        SetStatusBarText("Greyscale Automasking complete.")
        ctlCamerasPanel.RefreshMe()
        For cam = 0 To m_cachedGSModes.Length - 1
            Raptor_SetGSVizMode(m_cachedGSModes(cam), -1)
        Next

        AutoMaskForm.Visible = False

        ' turn on greyscale image
        Eagle_ShowImage(ToolStripMenuItem_TwoD_ShowGreyscaleImage.Checked)
    End Sub

    Private Sub PanelVertical_Layout(sender As Object, e As LayoutEventArgs) Handles PanelVertical.Layout
        ' Force the live mode dashboard to expand all the way to the left edge
        ctlLiveModeDashBoard.Width = PanelVertical.Width
    End Sub

    Private Sub DumpDirectShowFIlterListToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DumpDirectShowFIlterListToolStripMenuItem.Click
        ' Each filter name goes to the status bar in turn. Only the last stays visible, but every
        ' line gets its own number and is logged when logging is on.
        Dim nFilterCount As Integer = ViewVideo_GetFilterCount(1)

        For n As Integer = 0 To nFilterCount - 1
            ' A fresh 1024-character buffer is used for each filter, so a shorter name cannot keep
            ' text from the previous one.
            Dim Name As New StringBuilder(1024)
            ViewVideo_GetFilterName(n, Name)
            SetStatusBarText(Name.ToString())
        Next
    End Sub


    ''' <summary>
    ''' Running count of SetStatusBarText calls, shown as the "(n)" prefix on each message.
    ''' </summary>
    Dim fp As Integer

    ''' <summary>
    ''' Builds "(count) HH:MM:SS - text" and puts it on the status bar. By default it also calls
    ''' SaveStatusBarLog, and it copies the line to the log popup when that popup is visible.
    ''' </summary>
    Public Sub SetStatusBarText(ByVal txt As String, Optional bSaveToLog As Boolean = True)

        Try
            ' The counter goes up before the disabled check, so suppressed messages still use
            ' numbers; two suppressed calls followed by a shown one display "(3)". The Integer
            ' counter has no wrap handling.
            fp += 1
            If (bDisableStatusBarMessages = True) Then Exit Sub

            Dim strHour As String
            Dim strMinute As String
            Dim strSecond As String
            Dim strTime As String

            strHour = Date.Now.Hour.ToString
            ' Single-digit parts get a leading zero, so 9 hours, 5 minutes and 3 seconds become
            ' 09:05:03.
            If strHour.Length < 2 Then
                strHour = "0" + strHour
            End If
            strMinute = Date.Now.Minute.ToString
            If strMinute.Length < 2 Then
                strMinute = "0" + strMinute
            End If
            strSecond = Date.Now.Second.ToString
            If strSecond.Length < 2 Then
                strSecond = "0" + strSecond
            End If
            strTime = strHour & ":" & strMinute & ":" & strSecond
            ' When the date option is on, the short date of the current culture is put before the
            ' time.
            If g_OutputDateToStatusLog = True Then strTime = Date.Now.Date.ToShortDateString + " " + strTime

            status_MSG.Text = "(" + CStr(fp) + ") " + strTime + " - " + txt

            ' Passing False shows the message without calling SaveStatusBarLog.
            If bSaveToLog Then
                SaveStatusBarLog()
            End If

            If StatusBarLogPopup.Visible Then
                StatusBarLogPopup.AddLine(status_MSG.Text)
            End If


        Catch ex As Exception
            ' Errors are reported in a message box instead of the status bar.
            MessageBox.Show("SetStatuBarText exception = " + ex.ToString)
        End Try

    End Sub

    ''' <summary>
    ''' Builds a month-day-year_hour-minute-second string with two-digit month, day and time parts
    ''' (for example 5 becomes 05) and an unpadded year, using only hyphens and an underscore as
    ''' separators.
    ''' </summary>
    Private Function MyDateTime() As String
        Dim d, m, y As String
        Dim hr, min, sec As String
        Dim res As String

        d = Date.Now.Date.Day.ToString
        If d.Length < 2 Then d = "0" + d
        m = Date.Now.Date.Month.ToString
        If m.Length < 2 Then m = "0" + m
        y = Date.Now.Date.Year.ToString

        hr = Date.Now.Hour.ToString
        If hr.Length < 2 Then hr = "0" + hr
        min = Date.Now.Minute.ToString
        If min.Length < 2 Then min = "0" + min
        sec = Date.Now.Second.ToString
        If sec.Length < 2 Then sec = "0" + sec

        res = m + "-" + d + "-" + y + "_" + hr + "-" + min + "-" + sec

        Return res
    End Function

    Private Sub StatusBarLog_Finish()

        Try

            '
            ' Replace status bar log file 
            ' (this is done at shutdown due to the potential for endless message recursion
            ' if problems arise.)
            ' 
            Dim sLogFile As String = g_UserFilesDir + "\System\StatusBarLog.txt"

            ' Nothing happens when the current log file does not exist, so an empty session leaves
            ' the previous StatusBarLog.txt in place.
            If File.Exists(g_StatusBarLog_FileName) Then
                ' The old file is deleted first because File.Move throws when the destination
                ' already exists. Any failure here is swallowed without a message.
                If File.Exists(sLogFile) Then File.Delete(sLogFile)
                File.Move(g_StatusBarLog_FileName, sLogFile)
            End If

        Catch ex As Exception

        End Try

    End Sub

End Class
