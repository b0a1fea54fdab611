' Handles the main form's menu commands for the 2D camera view, the XYZ and kinetics graphs,
' post-editing, layouts and file import/export, mostly by forwarding to native functions in
' EVaRT_dll_Declarations or to form-level actions. Display toggles share one path: a menu item's
' checked state is written into m_LayoutManager under a data type and a flag key in the "UI"
' category. The 2D context menu's Opening handler records the clicked camera as the selected one,
' and the single-camera reset commands later act on that selection. File commands configure the
' shared DialogOpen/DialogSave dialogs starting from CurDir(), check their preconditions first,
' and show exceptions in a message box.
Imports CortexTypes
Imports CortexTypes.CortexTypes
Imports CortexDataTypes.CortexDataTypes
Imports System.Runtime.InteropServices
Imports System.Text
Imports DevComponents.DotNetBar
Imports System.Drawing.Imaging

Partial Class MainForm
    Inherits SmartForm

    ''' <summary>
    ''' Runs each time the 2D context menu opens, before any of its items can be clicked, so the
    ''' clicked camera and the software-mask state are current when a command runs.
    ''' </summary>
    Private Sub ContextMenuStrip_TwoD_Opening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip_TwoD.Opening
        ' Converts the screen cursor position into client coordinates of the 2D pane for the
        ' native hit test; a result of -1 is treated below as no camera under the cursor.
        Dim pt As Point = GraphicsControl.GetPaneByDataType(TYPE_2D).PointToClient(Cursor.Position)
        Dim iCamera As Integer
        iCamera = EVaRT_dll_Declarations.TwoDDisplay_GetClickedCamera(pt.X, pt.Y)

        ' Re-reads the software-masks-only setting from the native side on every opening; if this
        ' changes Checked, the CheckedChanged handler further down fires and writes the same value
        ' back.
        ToolStripMenuItem_TwoD_SoftwareMasksOnly.Checked = (EVaRT_dll_Declarations.Eagle_GetSoftwareMasksOnly() <> 0)

        ' The per-camera resets are greyed out when the menu opens over empty space, while the
        ' all-camera resets stay available.
        ResetZoomToolStripMenuItem.Enabled = iCamera <> -1
        ResetGreyscaleRegionToolStripMenuItem.Enabled = iCamera <> -1
        ' Stored even when it is -1, so ResetZoom and ResetGreyscaleRegion, which act on the
        ' selected camera, target exactly the camera that was under the cursor when the menu
        ' opened.
        EVaRT_dll_Declarations.SetSelectedCamera(iCamera)
    End Sub

    Private Sub ToolStripMenuItem_Tools_Sky_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem_Tools_Sky.Click
        Action_PopupSky()
    End Sub

    Private Sub ToolStripMenuItem_Tools_QuickFiles_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem_Tools_QuickFiles.Click
        Action_PopupQuickFiles()
    End Sub

    ''' <summary>
    ''' Toggles between the multi-pane and one-pane layouts. The splitter fractions live in a
    ''' three-element array (indexes 0 to 2), filled either from the live control or from the layout
    ''' manager.
    ''' </summary>
    Public Sub ToolStripMenuItem_Layouts_Toggle_One_Pane_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem_Layouts_Toggle_One_Pane.Click
        Dim fSplitterFractions(2) As Single
        Dim iCurrentPane As Integer
        If Not GraphicsControl.GetOnePane Then
            ' The multi-pane splits are saved before reconfiguring so the other branch can restore
            ' them; without this step the user's splitter positions would be lost on the way back.
            m_LayoutManager.StoreSplits()
            GraphicsControl.GetSplitterFractions(fSplitterFractions)
            iCurrentPane = GraphicsControl.GetSelectedPaneIndex()
            ' Passes the currently selected pane index so the pane the user was working in is the
            ' one kept.
            Call GraphicsControl.ChangePaneConfiguration(GraphicsControl.GetPaneConfig(), fSplitterFractions, CShort(iCurrentPane))
        Else
            ' Restores the splits saved by StoreSplits and reopens with pane 0 selected.
            m_LayoutManager.GetSplits(fSplitterFractions)
            Call GraphicsControl.ChangePaneConfiguration(GraphicsControl.GetPaneConfig(), fSplitterFractions, CShort(0))
            ' After the panes are rebuilt, the greyscale flag is written again when it is on,
            ' using the same write as its CheckedChanged handler; when it is off, nothing is
            ' re-sent.
            If ToolStripMenuItem_TwoD_ShowGreyscaleImage.Checked Then
                m_LayoutManager.SetFlagValue(TYPE_2D, "ShowGreyscaleImage", ToolStripMenuItem_TwoD_ShowGreyscaleImage.Checked, "UI")
            End If
        End If
    End Sub

    Private Sub ToolStripMenuItem_Video_AdjustFrameOffset_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem_Video_AdjustFrameOffset.Click
        SettingsPopup.LoadOrPop(SettingsPopup.TabID.TWOD_PLAYBACK, SettingsPopup.TabID.LAST_SHOWN)
    End Sub

    ''' <summary>
    ''' Loads a calibration file through the native layer, then refreshes every panel that shows
    ''' camera or analog state. A nonzero result is reported to the user, but the refresh sequence
    ''' still runs, so the panels reflect whatever state the native side is left in.
    ''' </summary>
    Private Sub LoadThisCalibration(ByVal str as string)
        Dim iResult As Long
        iResult = EVaRT_dll_Declarations.Calibration_Load(str, 0)

        If Not iResult = 0 Then
            MsgBox("Error loading calibration file: " + str, MsgBoxStyle.OkOnly, Nothing)
        End If

        Call ctlCamerasPanel.RefreshMe()
        Call ctlAnalogPanel.RefreshMe()
        Call ctlLiveModeDashBoard.ctlCameraButtons.RefreshMe()
        Call CalibSettings.RefreshMe()
        Call TrackingSettings.RefreshMe()
        ' Any raw-data source other than SOURCE_E1 makes the live-mode dashboard disconnect after
        ' the load.
        If Not EVaRT_dll_Declarations.RawData_GetSource() = SOURCE_E1 Then
            Call ctlLiveModeDashBoard.Disconnect()
        End If
        Call EventDefPopup.AutoCompileScripts(True)
        ' Selection is reset to camera 0 after each load, whichever camera was selected before.
        Call EVaRT_dll_Declarations.Camera_SetAsSelected(0)
        Call RefreshStatusBar()
        ' Graph redraws are requested only for data types currently displayed; hidden graph panes
        ' are not redrawn.
        If GraphicsControl.DataTypeIsDisplayed(TYPE_ANALOG) Then EVaRT_dll_Declarations.AnalogGraphs_Redraw()
        If GraphicsControl.DataTypeIsDisplayed(TYPE_ADD_GRAPHS) Then EVaRT_dll_Declarations.ADDGraphs_Redraw()
    End Sub

    ''' <summary>
    ''' Follows the same pattern as LoadThisCalibration for a camera setup file, with a shorter
    ''' refresh list: camera buttons, event scripts, camera selection, status bar and visible
    ''' graphs. A nonzero result is reported and the refresh still runs.
    ''' </summary>
    Private Sub LoadThisCameraSetup(ByVal str as string)
        Dim iResult As Long
        iResult = EVaRT_dll_Declarations.CameraSetup_Load(str, 0)

        If Not iResult = 0 Then
            MsgBox("Error loading calibration file: " + str, MsgBoxStyle.OkOnly, Nothing)
        End If

        Call ctlLiveModeDashBoard.ctlCameraButtons.RefreshMe()
        Call EventDefPopup.AutoCompileScripts(True)
        Call EVaRT_dll_Declarations.Camera_SetAsSelected(0)
        Call RefreshStatusBar()
        If GraphicsControl.DataTypeIsDisplayed(TYPE_ANALOG) Then EVaRT_dll_Declarations.AnalogGraphs_Redraw()
        If GraphicsControl.DataTypeIsDisplayed(TYPE_ADD_GRAPHS) Then EVaRT_dll_Declarations.ADDGraphs_Redraw()
    End Sub


    Private Sub ToolStripMenuItem_File_Export_Htr_file_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem_File_Export_Htr_file.Click
        SkeletonOptionsPopup.LoadOrPop(Nothing)
    End Sub

    Private Sub ToolStripMenuItem_File_Convert_anc_file_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem_File_Convert_anc_file.Click
        EVaRT_dll_Declarations.LoadedTracks_ExportAncFile(Nothing)
    End Sub

    Private Sub ToolStripMenuItem_TwoD_DeleteMask_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem_TwoD_DeleteMask.Click
        Action_2DDeleteMask()
    End Sub

    Private Sub ToolStripMenuItem_TwoD_DeleteAllMasks_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem_TwoD_DeleteAllMasks.Click
        EVaRT_dll_Declarations.TwoDDisplay_DeleteAllMasks(1) ' will delete all masks and exclusion masks
        ' Requests a main display redraw right after the deletion so the removed masks stop being
        ' drawn.
        EVaRT_dll_Declarations.MainDisplay_RequestRedraw(-1)
    End Sub

    Private Sub ToolStripMenuItem_TwoD_AutoMask_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem_TwoD_AutoMask.Click
        AutoMaskForm.StartMasking(1, 1)
    End Sub

    Private Sub ToolStripMenuItem_TwoD_SoftwareMasksOnly_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem_TwoD_SoftwareMasksOnly.CheckedChanged
        ' CheckState converts to 0 for Unchecked and 1 for Checked, so the native setting receives
        ' a plain on/off integer; this handler also runs when the Opening handler sets Checked.
        EVaRT_dll_Declarations.Eagle_SetSoftwareMasksOnly(CType(ToolStripMenuItem_TwoD_SoftwareMasksOnly.CheckState, Integer))
    End Sub

    ''' <summary>
    ''' This and the following 2D handlers share one pattern: the item's new Checked state is stored
    ''' in the layout manager under TYPE_2D with a flag key and the "UI" category. Most are hooked
    ''' to CheckedChanged, so they also run when Checked is set from code.
    ''' </summary>
    Private Sub ToolStripMenuItem_TwoD_ShowRawData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem_TwoD_ShowRawData.CheckedChanged
        m_LayoutManager.SetFlagValue(TYPE_2D, "ShowRawData", ToolStripMenuItem_TwoD_ShowRawData.Checked, "UI")
    End Sub

    Private Sub ToolStripMenuItem_TwoD_ShowRawCentroids_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem_TwoD_ShowRawCentroids.CheckedChanged
        m_LayoutManager.SetFlagValue(TYPE_2D, "ShowRawCentroids", ToolStripMenuItem_TwoD_ShowRawCentroids.Checked, "UI")
    End Sub

    Private Sub ToolStripMenuItem_TwoD_ShowCorrectedCentroids_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem_TwoD_ShowCorrectedCentroids.CheckedChanged
        ' The key here is "ShowCentroids", not a name matching the menu item; the layout manager
        ' sees only this key.
        m_LayoutManager.SetFlagValue(TYPE_2D, "ShowCentroids", ToolStripMenuItem_TwoD_ShowCorrectedCentroids.Checked, "UI")
    End Sub

    ''' <summary>
    ''' Hooked to Click rather than CheckedChanged, so this flag is written only when the user
    ''' clicks the item, using the Checked value the item has at that moment, and not when Checked
    ''' is set from code.
    ''' </summary>
    Private Sub ToolStripMenuItem_TwoD_ShowBackCalcCentroids_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem_TwoD_ShowBackCalcCentroids.Click
        m_LayoutManager.SetFlagValue(TYPE_2D, "ShowBackCalcCentroids", ToolStripMenuItem_TwoD_ShowBackCalcCentroids.Checked, "UI")
    End Sub

    Private Sub ToolStripMenuItem_TwoD_ShowNames_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem_TwoD_ShowNames.CheckedChanged
        m_LayoutManager.SetFlagValue(TYPE_2D, "ShowNames", ToolStripMenuItem_TwoD_ShowNames.Checked, "UI")
    End Sub

    Private Sub ToolStripMenuItem_TwoD_ShowNumbers_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem_TwoD_ShowNumbers.CheckedChanged
        m_LayoutManager.SetFlagValue(TYPE_2D, "ShowNumbers", ToolStripMenuItem_TwoD_ShowNumbers.Checked, "UI")
    End Sub

    Private Sub ToolStripMenuItem_TwoD_ShowVolumeFloor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem_TwoD_ShowVolumeFloor.CheckedChanged
        m_LayoutManager.SetFlagValue(TYPE_2D, "ShowVolumeFloor", ToolStripMenuItem_TwoD_ShowVolumeFloor.Checked, "UI")
    End Sub

    Private Sub ToolStripMenuItem_TwoD_ShowPixelInfo_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem_TwoD_ShowPixelInfo.CheckedChanged
        m_LayoutManager.SetFlagValue(TYPE_2D, "ShowPixelInfo", ToolStripMenuItem_TwoD_ShowPixelInfo.Checked, "UI")
    End Sub

    Private Sub ToolStripMenuItem_TwoD_ShowGreyscaleImage_CheckChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem_TwoD_ShowGreyscaleImage.CheckedChanged
        m_LayoutManager.SetFlagValue(TYPE_2D, "ShowGreyscaleImage", ToolStripMenuItem_TwoD_ShowGreyscaleImage.Checked, "UI")
    End Sub

    Private Sub ToolStripMenuItem_XYZ_ZoomFramesIn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem_XYZ_ZoomFramesIn.Click
        ' Each XYZ command posts its name to the status bar before acting.
        SetStatusBarText("ZoomFramesIn", True)
        ZoomFrames_In(50)
    End Sub

    Private Sub ToolStripMenuItem_XYZ_ZoomFramesOut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem_XYZ_ZoomFramesOut.Click
        SetStatusBarText("ZoomFramesOut", True)
        ZoomFrames_Out(50)
    End Sub

    ''' <summary>
    ''' Zooms the XYZ graphs with a first argument of 0 at the cursor position, converted to XYZ
    ''' pane client coordinates, then forces a redraw of that data type.
    ''' </summary>
    Public Sub ToolStripMenuItem_XYZ_UnZoomAmplitude_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem_XYZ_UnZoomAmplitude.Click
        SetStatusBarText("UnZoomAmplitude", True)
        Dim p As Point = GraphicsControl.GetPaneByDataType(TYPE_XYZ_GRAPHS).PointToClient(Cursor.Position)
        Call EVaRT_dll_Declarations.XYZGraphs_Zoom(0, p.X, p.Y)

        RedrawGraphics(TYPE_XYZ_GRAPHS, 0)
    End Sub

    Private Sub ToolStripMenuItem_XYZ_AutoScale_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem_XYZ_AutoScale.Click
        SetStatusBarText("AutoScale", True)
        ' These XYZ toggles flip Checked themselves and then store the result, so the items depend
        ' on this handler for their check state; if the items also toggled on click, the two flips
        ' would cancel and the stored flag would not change.
        ToolStripMenuItem_XYZ_AutoScale.Checked = Not ToolStripMenuItem_XYZ_AutoScale.Checked
        m_LayoutManager.SetFlagValue(TYPE_XYZ_GRAPHS, "AutoScale", ToolStripMenuItem_XYZ_AutoScale.Checked, "UI")
    End Sub

    Private Sub ToolStripMenuItem_XYZ_UniformScale_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem_XYZ_UniformScale.Click
        SetStatusBarText("Uniform Scale", True)
        ToolStripMenuItem_XYZ_UniformScale.Checked = Not ToolStripMenuItem_XYZ_UniformScale.Checked
        m_LayoutManager.SetFlagValue(TYPE_XYZ_GRAPHS, "UniformScale", ToolStripMenuItem_XYZ_UniformScale.Checked, "UI")
    End Sub

    Private Sub ToolStripMenuItem_XYZ_ShowValues_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem_XYZ_ShowValues.Click
        SetStatusBarText("Show Values", True)
        ToolStripMenuItem_XYZ_ShowValues.Checked = Not ToolStripMenuItem_XYZ_ShowValues.Checked
        m_LayoutManager.SetFlagValue(TYPE_XYZ_GRAPHS, "ShowValues", ToolStripMenuItem_XYZ_ShowValues.Checked, "UI")
    End Sub

    ''' <summary>
    ''' Has no Handles clause, so it runs only where it is attached to an event or called directly.
    ''' </summary>
    Public Sub ToolStripMenuItem_XYZ_SelectAll_Named_Data_Click(sender As Object, e As EventArgs)
        Action_SelectAllNamed()
    End Sub

    Private Sub ToolStripMenuItem_XYZ_ShowResiduals_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem_XYZ_ShowResiduals.Click
        SetStatusBarText("Show Residuals", True)
        ToolStripMenuItem_XYZ_ShowResiduals.Checked = Not ToolStripMenuItem_XYZ_ShowResiduals.Checked
        ' Stored under the key "ResidualsCameras", the name the layout manager uses for this
        ' option.
        m_LayoutManager.SetFlagValue(TYPE_XYZ_GRAPHS, "ResidualsCameras", ToolStripMenuItem_XYZ_ShowResiduals.Checked, "UI")
    End Sub

    ''' <summary>
    ''' The post-edit commands from here down to Undo are thin wrappers that each call one PPT_
    ''' routine; their handled events are named PostEdit while the method names say XYZ.
    ''' </summary>
    Private Sub ToolStripMenuItem_XYZ_QuickID_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem_PostEdit_QuickID.Click
        PPT_QuickID()
    End Sub

    Private Sub ToolStripMenuItem_XYZ_MarkerID_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem_PostEdit_MarkerID.Click
        PPT_MarkerID()
    End Sub

    Private Sub ToolStripMenuItem_XYZ_TemplateID_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem_PostEdit_TemplateID.Click
        PPT_Template_ID()
    End Sub

    Private Sub ToolStripMenuItem_XYZ_Rectify_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem_PostEdit_Rectify.Click
        PPT_Rectify()
    End Sub


    Private Sub ToolStripMenuItem_XYZ_HideMarkers_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem_PostEdit_HideMarkers.Click
        PPT_HideMarkers()
    End Sub

    Private Sub ToolStripMenuItem_XYZ_UnhideMarkers_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem_PostEdit_UnhideMarkers.Click
        PPT_UnHideMarkers()
    End Sub

    Private Sub ToolStripMenuItem_XYZ_MakeUnamed_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem_PostEdit_MakeUnnamed.Click
        PPT_MakeUnnamed()
    End Sub

    Private Sub ToolStripMenuItem_XYZ_CreateTemplate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem_PostEdit_CreateTemplate.Click
        PPT_CreateTemplate()
    End Sub


    Private Sub ToolStripMenuItem_XYZ_CutInside_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem_PostEdit_CutInside.Click
        PPT_CutInside()
    End Sub

    Private Sub ToolStripMenuItem_XYZ_CutOutside_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem_PostEdit_CutOutside.Click
        PPT_CutOutside()
    End Sub

    Private Sub ToolStripMenuItem_XYZ_Exchange_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem_PostEdit_Exchange.Click
        PPT_Exchange()
    End Sub

    Private Sub ToolStripMenuItem_XYZ_Smooth_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem_PostEdit_Smooth.Click
        PPT_Smooth()
    End Sub

    Private Sub ToolStripMenuItem_XYZ_Join_Cubic_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem_PostEdit_JoinCubic.Click
        PPT_JoinCubic()
    End Sub

    Private Sub ToolStripMenuItem_XYZ_JoinLinear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem_PostEdit_JoinLinear.Click
        PPT_JoinLinear()
    End Sub

    Private Sub ToolStripMenuItem_XYZ_JoinVirtual_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem_PostEdit_JoinVirtual.Click
        PPT_JoinVirtual()
    End Sub

    Private Sub ToolStripMenuItem_XYZ_Undo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem_PostEdit_Undo.Click
        PPT_Undo()
    End Sub

    Private Sub ToolStripMenuItem_XYZ_Search_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem_PostEdit_Search.Click
        ' ModifierKeys is read at click time: Ctrl+click gives a direction of -1, a plain click
        ' gives 1.
        If (ModifierKeys And Keys.Control) = Keys.Control Then
            PPT_Search(-1) ' search backwards
        Else
            PPT_Search(1)
        End If
    End Sub

    ''' <summary>
    ''' Moves the graphics control between its normal home in PanelMainMiddle and the form itself.
    ''' m_bGraphicsOnly is flipped first and decides the direction, so it must always match where
    ''' the control currently lives; each call reverses the previous one.
    ''' </summary>
    Public Sub ToolStripMenuItem_DataViews_GraphicsOnly_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem_DataViews_GraphicsOnly.Click
        m_bGraphicsOnly = Not m_bGraphicsOnly
        If m_bGraphicsOnly Then
            'move graphics control to form
            PanelVertical.Hide()
            ' The control is detached from the middle panel before it is added to the form's own
            ' controls, so it has a single parent.
            PanelMainMiddle.Controls.Remove(GraphicsControl)
            Controls.Add(GraphicsControl)
            GraphicsControl.Show()
            ' Docking is turned off so the explicit bounds below take effect, placing the control
            ' between the menu strip and the status strip.
            GraphicsControl.Dock = DockStyle.None
            GraphicsControl.Top = MenuStripMainForm.Bottom
            ' Height fills the gap between the strips; for example, a menu strip bottom of 24 and
            ' a status strip top of 700 give a height of 676.
            GraphicsControl.Height = StatusStrip1.Top - GraphicsControl.Top
            GraphicsControl.Width = ClientSize.Width
            ' Anchoring to all four sides keeps that gap filled when the form is resized
            ' afterwards.
            GraphicsControl.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
        Else
            'put graphics control back where it was
            Controls.Remove(GraphicsControl)
            ' Back in the middle panel, the control fills it again, and AdjustLayoutForMode
            ' re-applies the layout once the vertical panel is visible.
            PanelMainMiddle.Controls.Add(GraphicsControl)
            GraphicsControl.Dock = DockStyle.Fill

            PanelVertical.Show()
            AdjustLayoutForMode()
        End If
    End Sub

    Private Sub mnuSkeletonGraphs_UniformScale_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSkeletonGraphs_UniformScale.Click
        ' Kinetics graph toggles follow the same flip-then-store pattern as the XYZ toggles, keyed
        ' under TYPE_KINETICS_GRAPHS.
        mnuSkeletonGraphs_UniformScale.Checked = Not mnuSkeletonGraphs_UniformScale.Checked
        m_LayoutManager.SetFlagValue(TYPE_KINETICS_GRAPHS, "UniformScale", mnuSkeletonGraphs_UniformScale.Checked, "UI")
    End Sub

    Private Sub mnuSkeletonGraphs_ShowValues_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSkeletonGraphs_ShowValues.Click
        mnuSkeletonGraphs_ShowValues.Checked = Not mnuSkeletonGraphs_ShowValues.Checked
        m_LayoutManager.SetFlagValue(TYPE_KINETICS_GRAPHS, "ShowValues", mnuSkeletonGraphs_ShowValues.Checked, "UI")
    End Sub

    Private Sub mnuExportKinetics_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuExportKinetics.Click
        ' Export requires a main marker set; without one, the user is told and nothing else
        ' happens.
        If Not EVaRT_dll_Declarations.MMS_IsSet() Then
            MsgBox("No selected MarkerSet.", MsgBoxStyle.OkOnly, Nothing)
            Exit Sub
        End If

        ' The default file name is built with the "kin" suffix before the license check, ready for
        ' when the dialog opens.
        Dim default_export_rigid_file_name As String = BuildMainMarkerSetExportDataFileName("kin", True)

        Try
            ' A negative result from IsLicensed stops the export before any dialog appears; zero
            ' or above lets it continue.
            If Not EVaRT_dll_Declarations.IsLicensed("KinTools RT") >= 0 Then
                MsgBox("KinTools RT is not licensed. Please contact Examplesoft sales.", MsgBoxStyle.OkOnly, Nothing)
                Exit Sub
            End If
            ' Allow our user to select the name of the capture file.
            DialogSave.Title = My.Resources.strExportKinetics
            DialogSave.Filter = "Kinetics (*.kin)|*.kin"
            DialogSave.FilterIndex = 1
            DialogSave.DefaultExt = ".kin"
            DialogSave.FileName = default_export_rigid_file_name
            DialogSave.InitialDirectory = CurDir()
            DialogSave.OverwritePrompt = True
            DialogSave.RestoreDirectory = True
            DialogSave.InitialDirectory = CurDir()
            ' The result is kept in the form-level m_MyResult field, which other dialog commands
            ' in this class also overwrite.
            m_MyResult = DialogSave.ShowDialog()

            If m_MyResult = DialogResult.Cancel Then
                Return
            End If

            ' Writes the file chosen in the dialog, then refreshes the quick-files list so the new
            ' file can appear there.
            Call EVaRT_dll_Declarations.Kinetics_ExportKineticsFile(DialogSave.FileName)
            frmQuickFiles.RefreshMe()

        Catch exc As Exception
            MessageBox.Show("mnuExportKinetics_Click exception = " + exc.ToString)
        End Try

    End Sub

    ''' <summary>
    ''' Has no Handles clause. Imports a kinetics file chosen by the user, then reports that file's
    ''' directory to DirectoryChanged.
    ''' </summary>
    Private Sub ToolStripMenuItem_ImportKineticsData_Click(sender As Object, e As EventArgs)
        Dim ret As Integer
        Try

            DialogOpen.Title = My.Resources.strImportKineticsFile
            DialogOpen.Filter = "Kinetics Files (*.kin)|*.kin"
            DialogOpen.FilterIndex = 1
            DialogOpen.DefaultExt = ".kin"
            DialogOpen.CheckFileExists = True
            DialogOpen.CheckPathExists = True
            ' RestoreDirectory is False here, unlike the other dialogs in this class, so the
            ' process current directory may follow the dialog's last folder, and later dialogs
            ' that start from CurDir() open there.
            DialogOpen.RestoreDirectory = False
            DialogOpen.FileName = ""
            DialogOpen.InitialDirectory = CurDir()
            If DialogOpen.ShowDialog() = System.Windows.Forms.DialogResult.Cancel Then Exit Sub


            ret = EVaRT_dll_Declarations.Kinetics_ImportKineticsFile(DialogOpen.FileName)

            SetStatusBarText("Loaded: " + DialogOpen.FileName, True)

            ' The native helper writes the directory part of the chosen path into a MAX_PATH-sized
            ' buffer, which is then passed on to DirectoryChanged.
            Dim str As New System.Text.StringBuilder(MAX_PATH)
            Call EVaRT_dll_Declarations.Filename_GetDirectory(DialogOpen.FileName, str)
            DirectoryChanged(str.ToString)
        Catch exc As Exception
            MessageBox.Show("mnuImportKinetics_Click exception = " + exc.ToString)
        End Try

    End Sub

    Private Sub ToolStripMenuItem_File_ImportSkeleton_mod_file_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem_File_ImportSkeleton_mod_file.Click
        Try
            ' Asks for confirmation first because importing replaces the current skeleton
            ' definition; answering No leaves everything unchanged.
            If MsgBox(My.Resources.strThisWillReplaceYourCurrentSkeletonDefinition + " " + My.Resources.strDoYouWishToContinueQ, MsgBoxStyle.YesNo, Nothing) = MsgBoxResult.No Then
                Exit Sub
            End If

            Dim iMS As Integer
            iMS = EVaRT_dll_Declarations.Orion_GetMainMarkerSet(CONTEXT_THIS, 0)

            ' Both a non-negative main marker set index and a set main marker set are required
            ' before the dialog is shown.
            If (iMS < 0) Or Not EVaRT_dll_Declarations.MMS_IsSet() Then
                MsgBox(My.Resources.strNoMarkerSetSelected, MsgBoxStyle.OkOnly, Nothing)
                Exit Sub
            End If

            DialogOpen.Title = My.Resources.strImportMODFile
            DialogOpen.Filter = "Skeleton Definition Files (*.mod)|*.mod"
            DialogOpen.FilterIndex = 1
            DialogOpen.DefaultExt = ".mod"
            DialogOpen.CheckFileExists = True
            DialogOpen.CheckPathExists = True
            DialogOpen.RestoreDirectory = True
            DialogOpen.InitialDirectory = CurDir()

            Dim modfilename As New StringBuilder(260)

            ' Before we load a MOD file, we should see if we have a capture manifest
            Dim cm As CaptureManifest = New CaptureManifest()
            ' The current capture manifest is read before the file dialog opens.
            cm.ReadFromDLLProgModeCurrent()
            DialogOpen.FileName = ""
            m_MyResult = DialogOpen.ShowDialog()

            If m_MyResult = System.Windows.Forms.DialogResult.Cancel Then Exit Sub
            ' The solver reads the chosen MOD file, and the status bar then records its path.
            Call EVaRT_dll_Declarations.Solver_ReadModFile(DialogOpen.FileName)

            SetStatusBarText("Imported MOD File: " & DialogOpen.FileName, True)
        Catch ex As Exception
            MessageBox.Show("LoadCapture menu item exception = " + ex.ToString)
        End Try

    End Sub
    ''' <summary>
    ''' Exports the solver's skeleton model to a MOD file. Only a main marker set index of -1 is
    ''' treated as missing here, and the marker set must also pass the native skeleton-type check.
    ''' </summary>
    Private Sub ToolStripMenuItem_File_ExportSkeletonmodFile_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem_File_ExportSkeletonmodFile.Click
        Dim iIndex As Integer
        iIndex = EVaRT_dll_Declarations.Orion_GetMainMarkerSet(CONTEXT_THIS, 0)

        If iIndex = -1 Then
            MsgBox(My.Resources.strNoMarkerSetSelected, MsgBoxStyle.OkOnly, Nothing)
            Exit Sub
        End If

        If EVaRT_dll_Declarations.MarkerSet_IsCalcium(iIndex) = 0 Then
            MsgBox("Skeleton type is not Calcium", MsgBoxStyle.OkOnly, Nothing)
            Exit Sub
        End If

        Dim strmod As New System.Text.StringBuilder(256)
        Dim ret As Integer

        Try
            DialogSave.Title = My.Resources.strExportSkeletonModel
            ret = EVaRT_dll_Declarations.Filename_ReplaceSuffix(strmod, "mod")
            DialogSave.Filter = "Skeleton Model (*.mod)|*.mod"
            DialogSave.FilterIndex = 1
            DialogSave.DefaultExt = ".mod"
            DialogSave.FileName = strmod.ToString
            DialogSave.OverwritePrompt = True
            DialogSave.RestoreDirectory = True
            DialogSave.InitialDirectory = CurDir()

            Dim current_mod_filename As New StringBuilder(MAX_PATH)

            ' The offered name comes from the marker set's own file name, with its suffix replaced
            ' by mod and then made relative; this assignment replaces the file name set a few
            ' lines above.
            Call EVaRT_dll_Declarations.MarkerSet_GetFilename(iIndex, current_mod_filename)
            EVaRT_dll_Declarations.Filename_ReplaceSuffix(current_mod_filename, "mod")
            DialogSave.FileName = MakeRelative(current_mod_filename.ToString())

            m_MyResult = DialogSave.ShowDialog()
            If m_MyResult = System.Windows.Forms.DialogResult.Cancel Then Exit Sub

            ' A return of 0 from Solver_WriteModFile is treated as failure; the quick-files list
            ' and status bar are updated only on success.
            If EVaRT_dll_Declarations.Solver_WriteModFile(DialogSave.FileName) = 0 Then
                MsgBox("Unable to write MOD file", MsgBoxStyle.OkOnly, Nothing)
                Exit Sub
            End If
            frmQuickFiles.RefreshMe()
            SetStatusBarText("Exported MOD File: " + DialogSave.FileName, True)
        Catch ex As Exception
            MessageBox.Show("ExportSkeletonmodFile menu item exception = " + ex.ToString)
        End Try

    End Sub

    ''' <summary>
    ''' Appends post-capture data to FBX in two steps: the user picks an existing FBX file, then a
    ''' new FBX file to create, and both paths go to Post_ExportFBX.
    ''' </summary>
    Private Sub ToolStripMenuItem_File_AppendToFBX_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem_File_AppendToFBX.Click
        Dim result As DialogResult
        Dim ms_index As Integer
        ' Uses the CAP_POST context, unlike the MOD commands, which use CONTEXT_THIS.
        ms_index = EVaRT_dll_Declarations.Orion_GetMainMarkerSet(CAP_POST, 0)

        If ms_index = -1 Then
            MsgBox(My.Resources.strNoMarkerSetSelected, MsgBoxStyle.OkOnly, Nothing)
            Exit Sub
        End If

        Try
            Dim strSkinFile As New System.Text.StringBuilder(MAX_PATH)

            Dim turn_retarget_back_on_to_show_it As Boolean = False
            ' When the main marker set is not the last slot (MarkerSet_Max - 1) and a retarget
            ' exists, retarget display is switched on only while the skin file name is read, then
            ' switched off again below.
            If ms_index <> EVaRT_dll_Declarations.MarkerSet_Max - 1 AndAlso EVaRT_dll_Declarations.Retarget_Exists <> 0 Then
                turn_retarget_back_on_to_show_it = True
                EVaRT_dll_Declarations.Retarget_SetShowRetarget(1)
            End If

            EVaRT_dll_Declarations.Model_GetSkinFilename(strSkinFile)

            Dim default_dir As String = CurDir()

            ' The open dialog starts in the skin file's directory when a skin file name exists,
            ' and in the current directory otherwise.
            If strSkinFile.ToString.Length > 0 Then
                Dim dir As New StringBuilder(MAX_PATH)
                Call EVaRT_dll_Declarations.Filename_GetDirectory(strSkinFile.ToString, dir)
                default_dir = dir.ToString()
            End If
            If turn_retarget_back_on_to_show_it Then
                EVaRT_dll_Declarations.Retarget_SetShowRetarget(0)
            End If

            DialogOpen.Title = My.Resources.strSelectExistingFBXFileToAppendDataTo
            DialogOpen.Filter = "FBX File (*.fbx)|*.fbx"
            DialogOpen.FilterIndex = 1
            DialogOpen.DefaultExt = ".fbx"
            DialogOpen.FileName = ""

            DialogOpen.RestoreDirectory = True
            DialogOpen.InitialDirectory = default_dir
            DialogOpen.CheckFileExists = True

            result = DialogOpen.ShowDialog()
            If Not (result = Windows.Forms.DialogResult.OK) Then Exit Sub

            Dim modelname As New StringBuilder(260)
            Dim capturename As New StringBuilder(MAX_PATH)
            Dim filename As New StringBuilder(MAX_PATH)

            EVaRT_dll_Declarations.Model_GetName(modelname)
            EVaRT_dll_Declarations.Orion_GetCaptureFilename(CAP_POST, capturename)

            ' The suggested new name is the model name, an underscore and the relative capture
            ' name, with the suffix changed to fbx; for example, model Model1 and capture
            ' walk01.cap give Model1_walk01.fbx if MakeRelative returns the bare file name.
            filename.Append(modelname)
            filename.Append("_")
            filename.Append(MakeRelative(capturename.ToString()))
            EVaRT_dll_Declarations.Filename_ReplaceSuffix(filename, "fbx")

            DialogSave.Title = My.Resources.strSelectNewFBXFileToCreate
            DialogSave.Filter = "FBX File (*.fbx)|*.fbx"
            DialogSave.FilterIndex = 1
            DialogSave.DefaultExt = ".fbx"
            DialogSave.FileName = filename.ToString()
            DialogSave.OverwritePrompt = True
            DialogSave.RestoreDirectory = True
            DialogSave.InitialDirectory = CurDir()
            result = DialogSave.ShowDialog()
            If Not (result = Windows.Forms.DialogResult.OK) Then Exit Sub

            ' The wait cursor is shown during the native export and the previous cursor is put
            ' back afterwards; a nonzero return is reported as failure.
            Dim curCursor As Cursor = Cursor.Current
            Cursor.Current = Cursors.WaitCursor
            Dim iRet As Integer
            iRet = EVaRT_dll_Declarations.Post_ExportFBX(DialogOpen.FileName, DialogSave.FileName)

            Cursor.Current = curCursor
            If iRet <> 0 Then
                MsgBox("Export to FBX file failed. See status log for more information.", MsgBoxStyle.OkOnly, Nothing)
            End If
        Catch ex As Exception
            MessageBox.Show("Append FBX Data menu item exception = " + ex.ToString)
        End Try
    End Sub

    Private Sub SettingsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SettingsToolStripMenuItem.Click
        SettingsPopup.LoadOrPop(SettingsPopup.TabID.LAST_SHOWN, SettingsPopup.TabID.LAST_SHOWN)
    End Sub


    Private Sub ToolStripMenuItemStatusBarEnabled_CheckedChanged(sender As Object, e As EventArgs) Handles ToolStripMenuItemStatusBarEnabled.CheckedChanged
        Try
            ' The form-level flag stores the inverse of the item's check state, and turning
            ' messages off also clears the current status text.
            m_bDisableStatusBarMessages = Not ToolStripMenuItemStatusBarEnabled.Checked
            If m_bDisableStatusBarMessages Then status_MSG.Text = ""
        Catch exc As Exception
            MessageBox.Show("DisableStatusBarMessages_CheckStateChanged")
        End Try
    End Sub

    Private Sub ToolStripMenuItemStatusBarEnabled_Paint(sender As Object, e As PaintEventArgs) Handles ToolStripMenuItemStatusBarEnabled.Paint
        ' Re-syncs the check mark from the flag on every paint, so a change to
        ' m_bDisableStatusBarMessages made elsewhere shows up; assigning an unchanged value does
        ' not raise CheckedChanged again.
        ToolStripMenuItemStatusBarEnabled.Checked = Not m_bDisableStatusBarMessages
    End Sub

    Private Sub ToolStripMenuItemViewStatusBarHistory_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItemViewStatusBarHistory.Click
        StatusBarLogPopup.LoadOrPop(Nothing)
    End Sub

    Private Sub MakeSlideToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MakeSlideToolStripMenuItem.Click
        Presentation_MakeSlide()
    End Sub

    ''' <summary>
    ''' Has no Handles clause; runs the same action as the Tools quick-files menu item.
    ''' </summary>
    Private Sub tsbQuickFiles_Click(sender As Object, e As EventArgs)
        Action_PopupQuickFiles()
    End Sub

    Private Sub ToolStripMenuItem_DataViews_SolverStats_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem_DataViews_SolverStats.Click
        Action_SolverStatsDataView()
    End Sub

    Private Sub ResetZoomToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ResetZoomToolStripMenuItem.Click
        ' Acts on the camera recorded as selected when the 2D context menu opened.
        EVaRT_dll_Declarations.TwoDDisplay_ResetSelectedCameraZoom()
    End Sub

    Private Sub ResetZoomForAllToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ResetZoomForAllToolStripMenuItem.Click
        ' Resets every camera's zoom, whatever the selection.
        EVaRT_dll_Declarations.TwoDDisplay_ResetAllCamerasZoom()
    End Sub

    Private Sub ResetGreyscaleRegionToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ResetGreyscaleRegionToolStripMenuItem.Click
        ' Like the zoom reset, this acts on the camera selected in the Opening handler.
        EVaRT_dll_Declarations.TwoDDisplay_ResetSelectedCameraGreyscaleRegion()
    End Sub

    Private Sub ResetGreyscaleRegionForAllToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ResetGreyscaleRegionForAllToolStripMenuItem.Click
        EVaRT_dll_Declarations.TwoDDisplay_ResetAllCamerasGreyscaleRegion()
    End Sub
End Class
