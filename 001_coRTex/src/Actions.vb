Option Compare Text

''' <summary>
''' Command entry points for hotkeys, menus and scripted workflows. Each Public Action_ member
''' performs one user command. Members that take arguments carry ParameterName attributes, which
''' give each argument a label and one of the type-name strings declared below. Several
''' parameterized actions take an integer position into one of the string lists this module exposes,
''' not a DLL index.
''' </summary>
Module Actions
    ''' <summary>
    ''' One workflow instance is fetched when the module first loads; every PauseExecution call in
    ''' this module uses it.
    ''' </summary>
    Private m_workflowControlInstance As WorkflowControl = WorkflowControl.GetWorkflowInstance
    Private SkyFunctions As New Sky.swCortex()
    Private OrionObjectsFunctions As New OrionObjects()
    ''' <summary>
    ''' These strings are the full type names used in the ParameterName attributes below.
    ''' </summary>
    Private Const SystemString As String = "System.String"
    Private Const SystemBool As String = "System.Boolean"
    Private Const SystemInt32 As String = "System.Int32"

    Function Action_None()
        'Some functions need to show the correct control based on current mode.

        Return Nothing
    End Function
    Public Sub Action_VideoDataView()
        Try
            SetCurrentPaneType(TYPE_AVI, Nothing)
            EVaRT_dll_Declarations.MainDisplay_RequestRedraw(-1)
        Catch ex As Exception
            MessageBox.Show("ToolStripMenuColorVideo exception thrown = " + ex.ToString)
        End Try
    End Sub
    Public Sub Action_2DDataView()
        SetCurrentPaneType(TYPE_2D, Nothing)
        MainForm.RedrawGraphics(TYPE_2D, 0)

        ' The layout flag is written only when the menu item is checked; unchecked leaves the
        ' stored flag as it was.
        If MainForm.ToolStripMenuItem_TwoD_ShowGreyscaleImage.Checked = True Then
            'our code to turn that property to true
            m_LayoutManager.SetFlagValue(TYPE_2D, "ShowGreyscaleImage", MainForm.ToolStripMenuItem_TwoD_ShowGreyscaleImage.Checked, "UI")
        End If
    End Sub

    Public Sub Action_3DDataView(type3d As int32)
        Try
            ' The sign of the pane type carries the model-pose choice: with Model Pose checked the
            ' type is negated. For example, perspective (30) becomes -30 and the minus-Z ortho
            ' view (35) becomes -35.
            Dim nUseModelPose As Integer = IIf(frm3DPopup.cbModelPose.Checked, -1, 1)

            SetCurrentPaneType(nUseModelPose * type3d, "Current")
            ' Viewing parameters are reset after the pane type changes and before the redraw, so
            ' the new projection starts from its default view instead of inheriting the previous
            ' camera.
            EVaRT_dll_Declarations.MainDisplay_ResetViewingParameters()
            MainForm.RedrawGraphics(0, 0)

        Catch ex As Exception
            MessageBox.Show("ToolStripMenuItem3DDisplay exception = " + ex.ToString)
        End Try
    End Sub

    Public Sub Action_3DPerspectiveDataView()
        ' Perspective uses 30. The plus-axis ortho views use the even numbers 32, 34 and 36, and
        ' the minus-axis views the odd numbers 31, 33 and 35. The reference camera uses 37 and the
        ' camera view uses 38.
        Action_3DDataView(30)
    End Sub

    Public Sub Action_3DOrthoPXDataView()
        Action_3DDataView(32)
    End Sub

    Public Sub Action_3DOrthoPYDataView()
        Action_3DDataView(34)
    End Sub

    Public Sub Action_3DOrthoPZDataView()
        Action_3DDataView(36)
    End Sub

    Public Sub Action_3DOrthoMXDataView()
        Action_3DDataView(31)
    End Sub
    Public Sub Action_3DOrthoMYDataView()
        Action_3DDataView(33)
    End Sub

    Public Sub Action_3DOrthoMZDataView()
        Action_3DDataView(35)
    End Sub

    Public Sub Action_3DRefCamera()
        Action_3DDataView(37)
    End Sub

    Public Sub Action_3DCamera()
        Action_3DDataView(38)
    End Sub


    Public Sub Action_ADDDataView()
        Try
            SetCurrentPaneType(TYPE_ADD_GRAPHS, Nothing)
            MainForm.RedrawGraphics(0, 0)
        Catch ex As Exception
            MessageBox.Show("ADDGraphsToolStripMenuItem_Click exception thrown = " + ex.ToString)
        End Try
    End Sub
    Public Sub Action_XYZDataView()
        Try
            bDisplayedDataInvalid = True
            SetCurrentPaneType(TYPE_XYZ_GRAPHS, Nothing)
            MainForm.RedrawGraphics(0, 0)
        Catch ex As Exception
            MessageBox.Show("XYZGraphToolStripMenuItem_Click exception thrown = " + ex.ToString)
        End Try
    End Sub
    Public Sub Action_AnalogDataView()
        Try
            SetCurrentPaneType(TYPE_ANALOG, Nothing)
            MainForm.RedrawGraphics(0, 0)
        Catch ex As Exception
            MessageBox.Show("AnalogGraphsToolStripMenuItem_Click")
        End Try
    End Sub
    Public Sub Action_HTRDataView()
        Try
            SetCurrentPaneType(TYPE_KINETICS_GRAPHS, Nothing)
            MainForm.RedrawGraphics(0, 0)
        Catch ex As Exception
            MessageBox.Show("ToolStripMenuItem_DataView_skeletonGraphs_Click" + ex.ToString)
        End Try
    End Sub
    Public Sub Action_PresentationDataView()
        Try
            SetCurrentPaneType(TYPE_PRESENTATION_GRAPHS, Nothing)
            MainForm.RedrawGraphics(0, 0)
        Catch ex As Exception
            MessageBox.Show("ToolStripMenuItem_DataView_presenationGraphs_Click")
        End Try
    End Sub
    Public Sub Action_SolverStatsDataView()
        Try
            SetCurrentPaneType(TYPE_SOLVERSTATS_GRAPHS, Nothing)
            MainForm.RedrawGraphics(0, 0)
        Catch ex As Exception
            MessageBox.Show("ToolStripMenuItem_DataView_SolverStats_Graphs_Click")
        End Try
    End Sub

    Public Sub Action_AnalysisDataView()
        Try
            ' The analysis form is loaded or shown before the pane switches to type 10.
            AnalysisForm.LoadOrPop(Nothing)
            SetCurrentPaneType(TYPE_ANALYSIS_GRAPHS, Nothing)
            MainForm.RedrawGraphics(0, 0)
        Catch ex As Exception
            MessageBox.Show("MenuAnalysis Graphs exception")
        End Try
    End Sub
    Public Sub Action_DocDataView()
        SetCurrentPaneType(TYPE_DOC, Nothing)
        MainForm.RedrawGraphics(0, 0)
    End Sub
    Public Sub Action_WebDataView()
        SetCurrentPaneType(TYPE_WEB, Nothing)
        MainForm.RedrawGraphics(0, 0)
    End Sub
    Public Sub Action_EmptyDataView()
        SetCurrentPaneType(TYPE_EMPTY, Nothing)
        MainForm.RedrawGraphics(0, 0)
    End Sub
    Public Sub Action_AsyncDeviceDataView()
        SetCurrentPaneType(TYPE_ADD_GRAPHS, Nothing)
        MainForm.RedrawGraphics(0, 0)
    End Sub
    Public Sub Action_SkyDataView()
        SetCurrentPaneType(TYPE_SKY, Nothing)
        MainForm.RedrawGraphics(0, 0)
    End Sub
    ''' <summary>
    ''' Binds a data type to one pane. If the pane already shows that type, nothing changes and the
    ''' invalid-data flag is not touched. If a single-instance type is shown in another pane, that
    ''' other pane is unbound first, so the type moves instead of being duplicated. The target pane
    ''' is always unbound before it is rebound.
    ''' </summary>
    Public Sub SetPaneType(pane As Integer, type As Integer, typeEx As String)
        Dim nIndex As Integer
        Dim bClearExistingTypeIfDisplayed As Boolean

        ' Only types that are not major type 3 and are not the document, web or empty views are
        ' limited to one pane. Those other types may be shown in several panes at once and are
        ' never pulled from another pane.
        bClearExistingTypeIfDisplayed = (GetMajorType(type) <> TYPE_3D) AndAlso (type <> TYPE_DOC) AndAlso (type <> TYPE_WEB) AndAlso (type <> TYPE_EMPTY)

        'First, unbind the specified pane
        If (MainForm.GraphicsControl.DataTypeIsDisplayed(type) = True) Then
            'Give it up if it already displays this type
            If (MainForm.GraphicsControl.GetPaneDataType(pane) = type) Then
                Exit Sub

            Else
                If (bClearExistingTypeIfDisplayed = True) Then
                    'Unbind any other pane specifying the same type
                    nIndex = MainForm.GraphicsControl.GetIndexOfDataType(type)
                    ' The pane that gave up the type is left unbound, not swapped to the target
                    ' pane's old type.
                    MainForm.GraphicsControl.UnbindPaneByIndex(nIndex)
                End If
            End If
        End If

        ' Unbinding comes before BindPane so the pane's previous binding is released before the
        ' new type takes its place.
        MainForm.GraphicsControl.UnbindPaneByIndex(pane)

        MainForm.GraphicsControl.BindPane(pane, type, Nothing, "")

        ' reset global flag to show data
        bDisplayedDataInvalid = True
    End Sub
    ''' <summary>
    ''' Always acts on the pane that is currently selected. Every data-view action goes through
    ''' here, so the target depends on which pane the user last selected.
    ''' </summary>
    Private Sub SetCurrentPaneType(type As Integer, typeEx As String)
        SetPaneType(MainForm.GraphicsControl.GetSelectedPaneIndex, type, typeEx)
    End Sub

    ''' <summary>
    ''' Returns the UI to plain frame selection and clears every selection state: property
    ''' selections, gizmos, the backdrop rectangle and the event selection. The redraw comes last so
    ''' it shows the cleared state.
    ''' </summary>
    Public Sub Action_EscapeKeyHandler()
        MainForm.ctlSelectFrames.m_SelectFrames(MainForm.ctlSelectFrames.m_iSelectFramesButton).Checked = True
        MainForm.ctlCaptureOutline.ClearPropertySelection()
        CameraSettings.ClearPropertySelection()
        EVaRT_dll_Declarations.GizmoManager_DisableAllGizmos()       ' unselect and hide all gizmos.
        EVaRT_dll_Declarations.Backdrop_DeleteRect()
        EVaRT_dll_Declarations.Events_SetEventSelection(-1, -1)
        EVaRT_dll_Declarations.MainDisplay_RequestRedraw(-1)
    End Sub
    Public Sub Action_ToggleRecord()
        MainForm.ctlLiveModeDashBoard.Record_Toggle()
    End Sub
    Public Sub Action_StartRecord()
        MainForm.ctlLiveModeDashBoard.Record_Start()
    End Sub
    Public Sub Action_StopRecord()
        MainForm.ctlLiveModeDashBoard.Record_Stop()
    End Sub
    ''' <summary>
    ''' Calls the button's click handler directly so the hotkey does exactly what the button does.
    ''' </summary>
    Public Sub Action_ResetIDs()
        'Same code as the button.
        MainForm.ctlLiveModeDashBoard.ResetIdsButton_Click(MainForm.ctlLiveModeDashBoard.ResetIdsButton, New System.EventArgs())
    End Sub
    Public Sub Action_TimeZoomBackwardFrames()
        SetStatusBarText("HotKeys TimeZoom_Backward_Frames", True)
        ' Indices 0 to 3 of m_SelectFrames are backward, forward, current and visible frames, per
        ' the four actions here.
        MainForm.ctlSelectFrames.m_SelectFrames(0).Checked = True
    End Sub
    Public Sub Action_TimeZoomForwardFrames()
        SetStatusBarText("HotKeys TimeZoom_Forward_Frames", True)
        MainForm.ctlSelectFrames.m_SelectFrames(1).Checked = True
    End Sub
    Public Sub Action_TimeZoomCurrentFrame()
        SetStatusBarText("HotKeys TimeZoom_Current_Frame", True)
        MainForm.ctlSelectFrames.m_SelectFrames(2).Checked = True
    End Sub
    Public Sub Action_TimeZoomVisibleFrames()
        SetStatusBarText("HotKeys TimeZoom_Visible_Frames", True)
        MainForm.ctlSelectFrames.m_SelectFrames(3).Checked = True
    End Sub
    ''' <summary>
    ''' The full frame range is set first, and then the visible-frames mode is chosen, so "visible"
    ''' covers every frame. Outside post mode the range step does nothing and only the mode is set.
    ''' </summary>
    Public Sub Action_TimeZoomAllFrames()
        SetStatusBarText("HotKeys TimeZoom_All_Frames", True)
        Action_ZoomFramesAll()
        Action_TimeZoomVisibleFrames()
    End Sub
    Public Sub Action_CenterSelection()
        EVaRT_dll_Declarations.MainDisplay_CenterSelection()
        MainForm.RedrawGraphics(TYPE_3D, 0)
        EVaRT_dll_Declarations.MainDisplay_RequestRedraw(-1)
    End Sub
    Public Sub Action_KeepCentered()
        'This will handle the Toggle
        frm3DPopup.CheckKeepCentered.Checked = Not frm3DPopup.CheckKeepCentered.Checked
    End Sub
    ''' <summary>
    ''' Toggles selection. If any marker is unselected, all are selected. Only when every marker is
    ''' already selected are all deselected. Virtual markers are included only after they have been
    ''' calculated, and their indices follow the real markers: 40 markers plus 5 virtual markers
    ''' gives indices 0 to 44. With no markers both loops are empty and SelectionChanged is still
    ''' raised.
    ''' </summary>
    Public Sub Action_SelectAllNamed()
        Dim iSelect, i, iTotalObjects As Integer
        SetStatusBarText("SelectAll Named Data", True)

        'Select All markers
        iTotalObjects = EVaRT_dll_Declarations.Model_GetNumberOfMarkers

        ' Without this, virtual markers are ignored both when testing for "all selected" and when
        ' setting the selection.
        If EVaRT_dll_Declarations.Post_bVMsHaveBeenCalculated(-99) Then iTotalObjects += EVaRT_dll_Declarations.Model_GetNumberOfVMarkers()

        For iSelect = 0 To (iTotalObjects - 1)
            'Is anything here not selected? (if so then the behavior is to select all)
            If EVaRT_dll_Declarations.Marker_IsSelected(iSelect) = 0 Then

                For i = 0 To (iTotalObjects - 1)
                    EVaRT_dll_Declarations.Marker_SetSelected(i, 1)
                Next i
                MainForm.SelectionChanged()
                ' Leaving here keeps the deselect loop below from undoing the select-all.
                Exit Sub
            End If
        Next iSelect

        'Everything was selected so UnSelect all

        For iSelect = 0 To (iTotalObjects - 1)
            EVaRT_dll_Declarations.Marker_SetSelected(iSelect, 0)
        Next iSelect
        MainForm.SelectionChanged()
    End Sub
    Public Sub Action_NextItem()
        MainForm.ctlCaptureOutline.SelectNextItem()
    End Sub
    Public Sub Action_PrevItem()
        MainForm.ctlCaptureOutline.SelectPrevItem()
    End Sub
    Public Sub Action_SelectAllItems()
        MainForm.ctlCaptureOutline.SelectAllItems()
    End Sub
    Public Sub Action_SelectAllOrNoneItems()
        MainForm.ctlCaptureOutline.SelectAllOrNoneItems()
    End Sub
    ''' <summary>
    ''' The search records iSel as the 1-based position of the highest selected marker. Passing iSel
    ''' to the 0-based Marker_SetAsSelected therefore selects the following marker. For example, if
    ''' marker index 4 is selected, iSel is 5 and index 5 becomes selected. When several markers are
    ''' selected, only the highest one decides the step.
    ''' </summary>
    Public Sub Action_NextMarker()
        ' hit Ctrl+M key to select next marker
        Dim iSel, iMark, iNumMarkers As Integer

        iSel = -1
        iNumMarkers = EVaRT_dll_Declarations.Model_GetNumberOfMarkers

        If EVaRT_dll_Declarations.Post_bVMsHaveBeenCalculated(-99) Then iNumMarkers += EVaRT_dll_Declarations.Model_GetNumberOfVMarkers()

        'Find selected marker, if possible
        For iMark = 1 To iNumMarkers
            ' Later matches overwrite earlier ones, so iSel ends on the highest selected index,
            ' not the first.
            If EVaRT_dll_Declarations.Marker_IsSelected(iMark - 1) Then iSel = iMark
        Next iMark
        If iSel = -1 Then
            ' nothing selected, select 1st marker
            If iNumMarkers > 0 Then EVaRT_dll_Declarations.Marker_SetAsSelected(0)
        Else
            ' increment to next marker, if possible
            If iSel < iNumMarkers Then
                ' iSel < iNumMarkers means a following marker exists. With 10 markers and index 9
                ' selected, iSel is 10 and the wrap branch selects index 0.
                EVaRT_dll_Declarations.Marker_SetAsSelected(iSel)
            Else
                ' at last marker, wrap around and select 1st marker
                EVaRT_dll_Declarations.Marker_SetAsSelected(0)
            End If
        End If
        ' Raised even when nothing changed, for example when there are no markers at all.
        MainForm.SelectionChanged()
    End Sub
    ''' <summary>
    ''' Uses the same 1-based iSel as Action_NextMarker. The previous 0-based index is iSel - 2. For
    ''' example, if index 4 is selected, iSel is 5 and index 3 becomes selected. If index 0 is
    ''' selected, iSel is 1 and the selection wraps to the last marker, iNumMarkers - 1.
    ''' </summary>
    Public Sub Action_PrevMarker()
        ' hit Alt+M key to select prev marker
        Dim iSel, iMark, iNumMarkers As Integer

        iSel = -1
        iNumMarkers = EVaRT_dll_Declarations.Model_GetNumberOfMarkers

        If EVaRT_dll_Declarations.Post_bVMsHaveBeenCalculated(-99) Then iNumMarkers += EVaRT_dll_Declarations.Model_GetNumberOfVMarkers()

        'Find selected marker, if possible
        For iMark = 1 To iNumMarkers
            If EVaRT_dll_Declarations.Marker_IsSelected(iMark - 1) Then iSel = iMark
        Next iMark
        If iSel = -1 Then
            ' nothing selected, select 1st marker
            If iNumMarkers > 0 Then EVaRT_dll_Declarations.Marker_SetAsSelected(0)
        Else
            ' decrement to prev marker, if possible
            If iSel > 1 Then
                EVaRT_dll_Declarations.Marker_SetAsSelected(iSel - 2)
            Else
                ' at 1st marker, wrap around and select last marker
                EVaRT_dll_Declarations.Marker_SetAsSelected(iNumMarkers - 1)
            End If
        End If
        MainForm.SelectionChanged()
    End Sub
    Public Sub Action_NextCamera()
        ' hit Alt+C key to select next camera
        Dim i As Integer

        ' Selection starts from the DLL's current camera, not from any UI state. The event below
        ' lets camera listeners update.
        i = NextCamera(EVaRT_dll_Declarations.Camera_GetCurrent)
        EVaRT_dll_Declarations.Camera_SetAsSelected(i)
        Events.RaiseOnSelectedCamerasChanged()
    End Sub
    Public Sub Action_NextInsightCamera()
        ' hit Ctrl+C key to select next Insight camera
        'Action 0.2.3   This is checked in the Action Functions
        Action_NextCamera()
    End Sub
    Public Sub Action_PrevCamera()
        ' hit Alt+C key to select prev camera
        Dim i As Integer
        i = PrevCamera(EVaRT_dll_Declarations.Camera_GetCurrent)
        EVaRT_dll_Declarations.Camera_SetAsSelected(i)
        Events.RaiseOnSelectedCamerasChanged()
    End Sub
    Public Sub Action_PrevInsightCamera()
        'hit Ctrl+Alt+C key to select prev Insight camera
        'Action 0.2.3   This is checked in the Action Functions
        Action_PrevCamera()
    End Sub
    ''' <summary>
    ''' Wraps forward. With 6 cameras, stepping from camera 5 gives 0. With no cameras it returns 0.
    ''' </summary>
    Private Function NextCamera(iNextFrom As Integer) As Integer
        Dim iNext, iNumCameras As Integer

        iNext = iNextFrom + 1
        iNumCameras = EVaRT_dll_Declarations.Project_GetNumberOfCameras
        If iNext >= iNumCameras Then iNext = 0

        NextCamera = iNext
    End Function
    ''' <summary>
    ''' Steps at most once per camera, so it ends even when no camera reports bInsight, and then
    ''' returns -1. After a full cycle the starting camera itself is the last one tested, so it can
    ''' be returned when it is the only Insight camera.
    ''' </summary>
    Private Function NextInsightCamera(iNextFrom As Integer) As Integer
        Dim iNext, i, iNumCameras As Integer
        Dim CamCaps As DataTypes.sCameraCapabilities

        iNumCameras = EVaRT_dll_Declarations.Project_GetNumberOfCameras
        iNext = iNextFrom
        For i = 0 To iNumCameras - 1
            iNext = NextCamera(iNext)
            If Not iNext = -1 Then
                EVaRT_dll_Declarations.Camera_GetCapabilities(iNext, CamCaps)
                If CamCaps.bInsight Then
                    NextInsightCamera = iNext
                    Exit Function
                End If
            End If
        Next i
        NextInsightCamera = -1
    End Function
    ''' <summary>
    ''' Wraps backward. From camera 0 with 6 cameras it gives 5. With no cameras the wrap yields -1.
    ''' </summary>
    Private Function PrevCamera(iPrevFrom As Integer) As Integer
        Dim iPrev, iNumCameras As Integer

        iPrev = iPrevFrom - 1
        iNumCameras = EVaRT_dll_Declarations.Project_GetNumberOfCameras
        If iPrev < 0 Then iPrev = iNumCameras - 1

        PrevCamera = iPrev
    End Function
    ''' <summary>
    ''' Same bounded search as NextInsightCamera, stepping backward. The -1 check skips the value
    ''' PrevCamera yields when there are no cameras.
    ''' </summary>
    Private Function PrevInsightCamera(iPrevFrom As Integer) As Integer
        Dim iPrev, i, iNumCameras As Integer
        Dim CamCaps As DataTypes.sCameraCapabilities

        iNumCameras = EVaRT_dll_Declarations.Project_GetNumberOfCameras
        iPrev = iPrevFrom
        For i = 0 To iNumCameras - 1
            iPrev = PrevCamera(iPrev)
            If Not iPrev = -1 Then
                EVaRT_dll_Declarations.Camera_GetCapabilities(iPrev, CamCaps)
                If CamCaps.bInsight Then
                    PrevInsightCamera = iPrev
                    Exit Function
                End If
            End If
        Next i

        PrevInsightCamera = -1
    End Function
    ''' <summary>
    ''' All cameras are selected, and each of the three views that shows camera selection is
    ''' refreshed.
    ''' </summary>
    Public Sub Action_AllCameras()
        Dim iTotal, i As Integer

        iTotal = EVaRT_dll_Declarations.Project_GetNumberOfCameras
        For i = 0 To iTotal - 1
            EVaRT_dll_Declarations.Camera_SetSelected(i, 1)
        Next i
        MainForm.ctlLiveModeDashBoard.ctlCameraButtons.RefreshMe()
        MainForm.ctlCamerasPanel.RefreshMe()
        SettingsPopup.RefreshMe()
    End Sub
    Public Sub Action_ToggleFocus()
        ' bring up "Toggle Insight Focus" dialog
        SetStatusBarText("Toggle Insight Focus", True)
        InsightControl.Insight_Toggle()

        ' update gui
        MainForm.ctlLiveModeDashBoard.ctlCameraButtons.RefreshMe()
        MainForm.ctlCamerasPanel.RefreshMe()
        SettingsPopup.RefreshMe()
        MainForm.RedrawGraphics(TYPE_2D, 0)
    End Sub
    Public Sub Action_SetFocusingCamera()
        ' bring up "Set Focus Camera" dialog
        SetStatusBarText("Set Focusing Camera", True)
        InsightControl.Insight_SetCamera()
    End Sub
    Public Sub Action_StartFocusing()
        ' bring up "Start Focusing" dialog
        SetStatusBarText("Start Insight Focusing", True)
        InsightControl.Insight_StartFocusing()
    End Sub
    Public Sub Action_NextMarkerSet()
        Action_StepMainMarkerSet(1)
    End Sub
    Public Sub Action_PrevMarkerSet()
        Action_StepMainMarkerSet(-1)
    End Sub
    ''' <summary>
    ''' Only the sign of iDir is used, so any positive value steps forward by exactly one set and
    ''' any negative value steps back by one. If there is no main set the result is 0 in either
    ''' direction. Both ends wrap: with 3 sets, stepping +1 from set 2 gives 0, and stepping -1 from
    ''' set 0 gives 2. With no marker sets the index still resolves to 0 and is passed on.
    ''' </summary>
    Public Sub Action_StepMainMarkerSet(iDir As Integer)

        Dim iMainSet, iNumMS, iNextMS As Integer

        iNumMS = EVaRT_dll_Declarations.Orion_GetNumberOfMarkerSets(CONTEXT_THIS)
        iMainSet = EVaRT_dll_Declarations.Orion_GetMainMarkerSet(CONTEXT_THIS, 0)

        'If there is a main markerset, start there, otherwise start from the first markerset or last, depending on the direction    
        If iMainSet < 0 Then
            iNextMS = 0
        Else
            ' An iDir of 0 gives Math.Sign 0, so the current main set is set again unchanged.
            iNextMS = iMainSet + (1 * Math.Sign(iDir))
        End If

        'can i go to the next marker set, or do I need to wrap around?
        If iNextMS >= iNumMS Then
            iNextMS = 0
        ElseIf iNextMS < 0 Then
            iNextMS = iNumMS - 1
        End If

        EVaRT_dll_Declarations.Orion_SetMainMarkerSet(CONTEXT_THIS, iNextMS)

        Events.RaiseOnMainMarkerSetChanged()

    End Sub
    Public Sub Action_Unzoom()
        SetStatusBarText("HotKeys UnzoomVert", True)
        If MainForm.GraphicsControl.DataTypeIsDisplayed(TYPE_XYZ_GRAPHS) = True Then
            MainForm.ToolStripMenuItem_XYZ_UnZoomAmplitude_Click(MainForm.ToolStripMenuItem_XYZ_UnZoomAmplitude, New EventArgs())
        End If
    End Sub
    Public Sub Action_ZoomFramesIn()
        SetStatusBarText("HotKeys Zoom_Frames_In", True)
        ' Ignored outside post mode.
        If g_ProgramMode = POSTPROCESSMODE Then MainForm.ZoomFrames_In(85)
    End Sub
    Public Sub Action_ZoomFramesOut()
        SetStatusBarText("HotKeys Zoom_Frames_Out", True)
        ' Ignored outside post mode.
        If g_ProgramMode = POSTPROCESSMODE Then MainForm.ZoomFrames_Out(15)
    End Sub
    ''' <summary>
    ''' The high frame is count - 1; for example, 1000 frames gives 0 to 999. When no frames are
    ''' loaded the count gives -1, and the range is left alone.
    ''' </summary>
    Public Sub Action_ZoomFramesAll()
        Dim highFrame As Integer
        SetStatusBarText("Zoom_Frames_All", True)
        If g_ProgramMode = POSTPROCESSMODE Then
            highFrame = EVaRT_dll_Declarations.LoadedTracks_GetNumberOfFrames() - 1
            If highFrame >= 0 Then
                EVaRT_dll_Declarations.LoadedTracks_SetLowFrame(0)
                EVaRT_dll_Declarations.LoadedTracks_SetHighFrame(highFrame)
                MainForm.ctlPostProcessDashBoard.ManageTimeZoomFrames()
                CreateTemplatePopup.RefreshMe()
            End If
        End If
    End Sub
    Public Sub Action_Help()
        PanelHelp.LoadOrPop()
    End Sub
    Public Sub Action_ZoomAll()
        EVaRT_dll_Declarations.MainDisplay_ZoomAll()
    End Sub
    Public Sub Action_ZoomSelected()
        ' hit Ctrl+Z key to zoom to selected markers
        EVaRT_dll_Declarations.MainDisplay_ZoomToSelected()
    End Sub
    Public Sub Action_UnzoomSelected()
        ' hit Alt+Z key to show all markers again
        EVaRT_dll_Declarations.MainDisplay_UnzoomToSelected()

    End Sub
    Public Sub Action_Show2dRawData()
        ToggleToolStripMenuItem(MainForm.ToolStripMenuItem_TwoD_ShowRawData)
    End Sub
    Public Sub Action_Show2dRawCent()
        ToggleToolStripMenuItem(MainForm.ToolStripMenuItem_TwoD_ShowRawCentroids)
    End Sub
    Public Sub Action_Show2dCorrCent()
        ToggleToolStripMenuItem(MainForm.ToolStripMenuItem_TwoD_ShowCorrectedCentroids)
    End Sub
    Public Sub Action_Show2dNames()
        ToggleToolStripMenuItem(MainForm.ToolStripMenuItem_TwoD_ShowNames)
    End Sub
    Public Sub Action_Show2dNumbers()
        ToggleToolStripMenuItem(MainForm.ToolStripMenuItem_TwoD_ShowNumbers)
    End Sub
    Public Sub Action_Show2dFloor()
        ToggleToolStripMenuItem(MainForm.ToolStripMenuItem_TwoD_ShowVolumeFloor)
    End Sub
    Public Sub Action_Show2dGreyscale()
        ToggleToolStripMenuItem(MainForm.ToolStripMenuItem_TwoD_ShowGreyscaleImage)
    End Sub
    ''' <summary>
    ''' Only the checked state changes here; whatever the control does on a change runs from its own
    ''' handlers.
    ''' </summary>
    Private Sub ToggleCheckState(cb As System.Windows.Forms.CheckBox)
        cb.Checked = Not cb.Checked
    End Sub
    Private Sub ToggleToolStripMenuItem(mi As System.Windows.Forms.ToolStripMenuItem)
        mi.Checked = Not mi.Checked
    End Sub
    Public Sub Action_Show3dMarkers()
        ToggleCheckState(frm3DPopup.CheckMarkers)
    End Sub
    Public Sub Action_Show3dLinks()
        ToggleCheckState(frm3DPopup.CheckLinks)
    End Sub
    Public Sub Action_Show3dMarkerSetNames()
        ToggleCheckState(frm3DPopup.CheckMarkerSetNames)
    End Sub
    Public Sub Action_Show3dMarkerNumbers()
        ToggleCheckState(frm3DPopup.CheckMarkerNumbers)
    End Sub
    Public Sub Action_Show3dMarkerNames()
        ToggleCheckState(frm3DPopup.CheckMarkerNames)
    End Sub
    Public Sub Action_Show3dTrajectory()
        ToggleCheckState(frm3DPopup.CheckTrajectories)
    End Sub
    Public Sub Action_Show3dVirtualMarkers()
        ToggleCheckState(frm3DPopup.CheckVirtualMarkers)
    End Sub
    Public Sub Action_Show3dUnnamedMarkers()
        ToggleCheckState(frm3DPopup.CheckUnnamedMarkers)
    End Sub
    Public Sub Action_Show3dSkeleton()
        ToggleCheckState(frm3DPopup.CheckSkeleton)
    End Sub
    Public Sub Action_Show3dSkin()
        ToggleCheckState(frm3DPopup.CheckSkin)
    End Sub
    Public Sub Action_Show3dSkeletonAxes()
        ToggleCheckState(frm3DPopup.CheckSkeletonAxes)
    End Sub
    Public Sub Action_Show3dForces()
        ToggleCheckState(frm3DPopup.CheckForces)
    End Sub
    Public Sub Action_Show3dBackCalc()
        ToggleCheckState(frm3DPopup.CheckBackCalcMarkers)
    End Sub
    Public Sub Action_Show3dModelPose()
        ToggleCheckState(frm3DPopup.cbModelPose)
    End Sub
    ''' <summary>
    ''' Live and post mode use different dashboards; the backward action below always uses the post
    ''' dashboard.
    ''' </summary>
    Public Sub Action_PlayForward()
        ' hit Alt+right arrow key to go forward
        If g_ProgramMode = LIVEMODE Then
            MainForm.ctlLiveModeDashBoard.Play_Hotkey()
        Else
            MainForm.ctlPostProcessDashBoard.PlayForward_HotKey()
        End If
    End Sub
    Public Sub Action_PlayBackward()
        MainForm.ctlPostProcessDashBoard.PlayBackward_HotKey()
    End Sub
    ''' <summary>
    ''' In post mode the step is made only while the frame number is below the frame count, and the
    ''' previous-frame action only while it is above 0.
    ''' </summary>
    Public Sub Action_NextFrame()
        If g_ProgramMode = LIVEMODE Then
            MainForm.ctlLiveModeDashBoard.NextFrame_HotKey()
        Else
            ' only next frame if not at end yet
            If (EVaRT_dll_Declarations.LoadedTracks_GetFrameNumber() < EVaRT_dll_Declarations.LoadedTracks_GetNumberOfFrames()) Then MainForm.ctlPostProcessDashBoard.NextFrame_HotKey()
        End If
    End Sub
    Public Sub Action_PrevFrame()
        If g_ProgramMode = LIVEMODE Then
            MainForm.ctlLiveModeDashBoard.PrevFrame_HotKey()
        Else
            ' only prev frame if not at beginning yet
            If (EVaRT_dll_Declarations.LoadedTracks_GetFrameNumber() > 0) Then MainForm.ctlPostProcessDashBoard.PrevFrame_HotKey()
        End If
    End Sub
    Public Sub Action_FirstFrame()
        MainForm.ctlPostProcessDashBoard.FirstFrame_HotKey()
    End Sub
    Public Sub Action_LastFrame()
        MainForm.ctlPostProcessDashBoard.LastFrame_HotKey()
    End Sub
    Public Sub Action_ToggleOnePane()
        MainForm.ToolStripMenuItem_Layouts_Toggle_One_Pane_Click(MainForm.ToolStripMenuItem_Layouts_Toggle_One_Pane, New EventArgs())
    End Sub
    Public Sub Action_GraphicsOnly()
        MainForm.ToolStripMenuItem_DataViews_GraphicsOnly_Click(MainForm.ToolStripMenuItem_DataViews_GraphicsOnly, New EventArgs())
    End Sub
    Public Sub Action_2DDeleteMask()
        EVaRT_dll_Declarations.TwoDDisplay_DeleteMask()
    End Sub
    Public Sub Action_PopupSettings()
        SettingsPopup.LoadOrPop(SettingsPopup.TabID.LAST_SHOWN, SettingsPopup.TabID.LAST_SHOWN)
    End Sub
    Public Sub Action_PopupHotKeys()
        g_HotKeysForm.LoadOrPop(Nothing)
    End Sub
    Public Sub Action_PopupSky()
        frmSky.SkyForm_Show("")
    End Sub

    Public Sub Action_PopupTimeLines()
        TimeLinesForm.LoadOrPop(Nothing)
    End Sub
    ''' <summary>
    ''' Initializer runs before LoadOrPop; with index -1 the form opens to add a new one at the end.
    ''' </summary>
    Public Sub Action_PopupVMDef()
        VMdefnForm.Initializer(VMdefnForm.Actions.Editing, -1)
        VMdefnForm.LoadOrPop(Nothing)
    End Sub
    ''' <summary>
    ''' The workflow is paused before the dialog opens. The corvid dialog is used when the main
    ''' marker set is a corvid one.
    ''' </summary>
    Public Sub Action_PopupNewSubject()

        'Can we really do this while capturing? Looks like PauseExecution only affects Kals and what not.
        m_workflowControlInstance.PauseExecution()

        ' bring up the new subject dialog
        'when a corvid markerset type is the main markerset, bring up the corvid new subject dialog, not the skeletal one
        If EVaRT_dll_Declarations.Corvid_MainMarkerSetIs() Then
            NewSubject_Corvid_Popup.LoadOrPop(Nothing)
        Else
            NewSubject.LoadOrPop(Nothing)
        End If
    End Sub
    Public Sub Action_PopupPackageCapture()
        'Put up package dialog
        PackageCaptureDialog.LoadOrPop(Nothing)
    End Sub
    Public Sub Action_PopupExportOptionsForm()
        ' also bring up format declaration when "Set export format" is clicked...Let's see what comes next...
        ExportOptionsForm.LoadOrPop(Nothing)
    End Sub
    Public Sub Action_PopupImportLegacyData()
        'bring up Legacy to EVaRT data dialog
        LegacyDataDialog.LoadOrPop(Nothing)
    End Sub

    Public Sub Action_ExportHTRPopup()
        ' bring up HTR export options popup and make settings available to Exports                
        SkeletonOptionsPopup.LoadOrPop(Nothing)
    End Sub

    ''' <summary>
    ''' The export dialog is shown in a loop. If the capture has more than one marker set and no
    ''' label-prefix option is chosen, the user is asked whether to pick one, and a Yes shows the
    ''' dialog again. The current directory is saved first and restored on both the cancel path and
    ''' the normal path, because the dialog can change it.
    ''' </summary>
    Public Sub Action_ExportC3DPopup()
        Dim iRetVal, iRetVal2, iResults As Integer
        Dim BaseFolder As String

        ' Exporting needs a loaded post capture, so the check comes before any dialog is shown.
        If EVaRT_dll_Declarations.Orion_Post_CaptureIsLoaded() = 0 Then
            MsgBox("No capture loaded", MsgBoxStyle.OkOnly, Nothing)
            Exit Sub
        End If

        ' bring up "Export C3D File" dialog            
        ' copy EVaRT cap filename into upload dialog (but use c3d suffix)
        C3DExportDialog.FileName = CurDir() + System.IO.Path.DirectorySeparatorChar + BuildCaptureExportFileName("c3d", True)
        ' bring up "Export C3D File" dialog              
        BaseFolder = CurDir()
        Try
            Do
                iRetVal = C3DExportDialog.LoadOrPop(MainForm)
                If iRetVal = DialogResult.Cancel Then
                    ' return user to user files folder
                    Environment.CurrentDirectory = BaseFolder
                    Exit Sub
                End If

                ' Morph only works if the C3D file header contains a list of marker names in the various segments.
                ' If the user chose to name the markers according to their MarkerSet we must ensure that all 
                ' markers are assigned to the right segment.
                If (EVaRT_dll_Declarations.Orion_GetNumberOfMarkerSets(CAP_POST) > 1) AndAlso (C3DExportDialog.LabelPrefixOption = 0) Then
                    ' Warn the user in case they want to use the Morph software.
                    iRetVal2 = MsgBox("In order for the MarkerSets in this capture to remain separated you must select a Marker Name prefix option. Do you want to do this now?", MsgBoxStyle.YesNo, "Do you want to select a prefix option?")
                    ' 6 is the Yes result (vbYes), so Continue Do shows the export dialog again.
                    ' Any other answer falls through to Exit Do and exports as chosen.
                    If iRetVal2 = 6 Then
                        Continue Do
                    End If
                End If
                ' get out of do loop
                Exit Do

            Loop
            ' return user to user files folder
            Environment.CurrentDirectory = BaseFolder

            ' Wait cursor is shown only while the DLL writes the file. A non-zero result from
            ' Export_C3D_File is reported as failure.
            Cursor.Current = Cursors.WaitCursor
            iResults = EVaRT_dll_Declarations.Export_C3D_File(C3DExportDialog.FileName, C3DExportDialog.LongNamesOption, C3DExportDialog.LabelPrefixOption, C3DExportDialog.DescPrefixOption, C3DExportDialog.GetExportFlags(), C3DExportDialog.UnnamedOption, C3DExportDialog.TimecodeOption, C3DExportDialog.VirtualOption)
            Cursor.Current = Cursors.Default

            ' was error successful?
            If iResults Then
                ' if file already here, a dialog has shown                      
                MsgBox("C3D export failed", MsgBoxStyle.OkOnly, Nothing)
            End If

        Catch ex As Exception
            MessageBox.Show("Export C3D menu item exception = " + ex.ToString)
        End Try

    End Sub
    ''' <summary>
    ''' The manifest is read again so the video file name reflects the DLL's current live state.
    ''' Without a video file name there is nothing to take the default name from, so the action
    ''' stops. The suggested name is that file name with a crc suffix, reduced by Filename_GetName.
    ''' </summary>
    Public Sub Action_ExportCRCFile()
        Dim strFilename, strOutputDir As String
        Dim eFilterIndex As Short
        Dim filename As New System.Text.StringBuilder()
        Dim filedirectory As New System.Text.StringBuilder(256)
        Dim outputdirectory As New System.Text.StringBuilder(256)
        Dim savecrcDlg As New SaveFileDialog
        Dim dlgResult As DialogResult
        Dim m_captureManifest As New CaptureManifest()

        ' lets try to read manifest, in case it differs
        m_captureManifest.ReadFromDLLLive()

        ' bring up "Export CRC File" dialog
        If m_captureManifest.VCFileName = "" Then
            MsgBox("No video files loaded", MsgBoxStyle.OkOnly, Nothing)
            Exit Sub
        End If

        ' copy EVaRT live_cap.ccf filename into download dialog (but use crc suffix)
        filename.Append(m_captureManifest.VCFileName)
        EVaRT_dll_Declarations.Filename_ReplaceSuffix(filename, "crc")
        EVaRT_dll_Declarations.Filename_GetName(filename.ToString(), filedirectory)

        ' bring up "Export CRC File" dialog
        savecrcDlg.Title = "Export CRC File"
        savecrcDlg.Filter = "Lens Corrected Centroid Files (*.crc)|*.crc|Raw Centroid Files (*.crc)|*.crc"
        savecrcDlg.FilterIndex = 1
        savecrcDlg.DefaultExt = ".crc"
        savecrcDlg.FileName = filedirectory.ToString()

        ' use special directory specified in extras menu (if option is checked for this task)                      
        If ExportOptionsForm.m_Options.bUseExportDir = True Then
            savecrcDlg.InitialDirectory = MainForm.ExportsDir
        Else
            savecrcDlg.InitialDirectory = CurDir()
        End If

        savecrcDlg.OverwritePrompt = True
        savecrcDlg.RestoreDirectory = False
        dlgResult = savecrcDlg.ShowDialog()

        If dlgResult = DialogResult.Cancel Then
            Exit Sub
        End If

        ' copy filename into string that we can pass to DLL
        strFilename = savecrcDlg.FileName

        ' select .crc option
        eFilterIndex = savecrcDlg.FilterIndex

        ' FilterIndex is 1-based. Index 1, the lens-corrected filter, maps to 1; any other index,
        ' including the raw filter at 2, maps to 0.
        If eFilterIndex = 1 Then
            eFilterIndex = 1 'CORRECT  
        Else
            eFilterIndex = 0 'RAW
        End If

        EVaRT_dll_Declarations.ExportCentroidData(strFilename, eFilterIndex)
        ' save export directory for next time.
        EVaRT_dll_Declarations.Filename_GetDirectory(strFilename, outputdirectory)
        ' The folder of the saved file is always stored as ExportsDir, whether or not the
        ' export-directory option is set.
        strOutputDir = outputdirectory.ToString
        ' remember directory that we saved file in for next time (unless option is checked for this task)            
        MainForm.ExportsDir = strOutputDir

    End Sub
    ''' <summary>
    ''' Requires a main marker set and a KinTools RT licence. A negative IsLicensed result counts as
    ''' unlicensed. The default name comes from the main marker set with a kin suffix.
    ''' </summary>
    Public Sub Action_ExportKINFile()
        Dim strFilename As String
        ' EVARTDev-3900 Display error message when there are no markersets
        If Not EVaRT_dll_Declarations.MMS_IsSet() Then
            MsgBox("No selected MarkerSet.", MsgBoxStyle.OkOnly, Nothing)
            Exit Sub
        End If

        ' bring up "Export KIN File" dialog
        ' copy EVaRT kin filename into download dialog (but use kin suffix)
        strFilename = BuildMainMarkerSetExportDataFileName("kin", True)

        Dim ekfile As New SaveFileDialog

        Try
            'should be licensed
            If EVaRT_dll_Declarations.IsLicensed("KinTools RT") < 0 Then
                MsgBox("KinTools RT is not licensed. Please contact Contoso sales.", MsgBoxStyle.OkOnly, Nothing)
                Exit Sub
            End If

            ekfile.Title = My.Resources.strExportKinetics
            ekfile.Filter = "Kinetics (*.kin)|*.kin"
            ekfile.FilterIndex = 1
            ekfile.DefaultExt = ".kin"
            ' passing non RT file names are OK but the GUI strips out the path info
            ekfile.FileName = strFilename
            ekfile.InitialDirectory = CurDir()
            ekfile.OverwritePrompt = True
            ekfile.RestoreDirectory = True
            ekfile.InitialDirectory = CurDir()

            Dim dlgResult As DialogResult
            dlgResult = ekfile.ShowDialog()

            If dlgResult = DialogResult.Cancel Then Exit Sub

            EVaRT_dll_Declarations.Kinetics_ExportKineticsFile(ekfile.FileName)
            frmQuickFiles.RefreshMe()
        Catch ex As Exception
            MessageBox.Show("mnuExportKinetics_Click exception = " + ex.ToString)
        Finally

        End Try

    End Sub
    ''' <summary>
    ''' The folder of a successful save is remembered in ExportsDir for the next export.
    ''' </summary>
    Public Sub Action_ExportForcesFile()
        Dim strFilename As String
        Dim strDirectory As New System.Text.StringBuilder(MAX_PATH)

        Try
            strFilename = BuildCaptureExportFileName("forces", True)

            ' bring up "Export our file" dialog
            Dim saveFileDialog As New SaveFileDialog

            saveFileDialog.Title = My.Resources.strExportForcesFile
            saveFileDialog.Filter = "Forces Files (*.forces)|*.forces"
            saveFileDialog.FilterIndex = 1
            saveFileDialog.DefaultExt = ".forces"
            saveFileDialog.FileName = strFilename

            ' use special directory specified in extras menu (if option is checked for this task)
            If ExportOptionsForm.m_Options.bUseExportDir = True Then
                saveFileDialog.InitialDirectory = MainForm.ExportsDir
            Else
                saveFileDialog.InitialDirectory = CurDir()
            End If
            saveFileDialog.OverwritePrompt = True
            saveFileDialog.RestoreDirectory = True
            Dim results As DialogResult = saveFileDialog.ShowDialog()
            If results = DialogResult.Cancel Then
                Exit Sub
            End If

            EVaRT_dll_Declarations.Export_Forces_File(saveFileDialog.FileName)

            ' remember where we saved it
            EVaRT_dll_Declarations.Filename_GetDirectory(saveFileDialog.FileName, strDirectory)
            MainForm.ExportsDir = strDirectory.ToString

        Catch ex As Exception
            MessageBox.Show("Export Forces exception thrown = " + ex.ToString)
        End Try
    End Sub
    ''' <summary>
    ''' The default name is the capture filename after Filename_RemoveSuffix, with ".add.csv"
    ''' appended. A loaded post capture is required first.
    ''' </summary>
    Public Sub Action_ExportAsyncDeviceData()
        ' bring up  EVaRT Export Async Device Data dialog
        Dim savecsvDlg As New SaveFileDialog
        Dim dlgResult As DialogResult
        Dim strFilename As New System.Text.StringBuilder(256)


        If EVaRT_dll_Declarations.Orion_Post_CaptureIsLoaded() = 0 Then
            MsgBox("No capture loaded", MsgBoxStyle.OkOnly, Nothing)
            Exit Sub
        End If

        EVaRT_dll_Declarations.Orion_GetCaptureFilename(CAP_POST, strFilename)
        EVaRT_dll_Declarations.Filename_RemoveSuffix(strFilename)
        strFilename.Append(".add.csv")

        ' bring up  EVaRT Export Async Device Data dialog
        savecsvDlg.Title = My.Resources.strExportAsyncDeviceData
        savecsvDlg.Filter = "Comma separated values (*.csv)|*.csv"
        savecsvDlg.FilterIndex = 1
        savecsvDlg.DefaultExt = ".csv"
        savecsvDlg.FileName = strFilename.ToString
        savecsvDlg.InitialDirectory = CurDir()
        savecsvDlg.RestoreDirectory = True
        savecsvDlg.AddExtension = True

        dlgResult = savecsvDlg.ShowDialog()

        If (dlgResult = DialogResult.Cancel) Then
            Exit Sub
        End If

        EVaRT_dll_Declarations.ADD_ExportAsyncDataFilesForCapture(savecsvDlg.FileName)

    End Sub
    ''' <summary>
    ''' vbNullString is Nothing, so the DLL receives no file name and chooses the target itself.
    ''' </summary>
    Public Sub Action_ExportANCFile()
        ' bring up "Export ANC Files" dialog
        EVaRT_dll_Declarations.LoadedTracks_ExportAncFile(vbNullString)
    End Sub
    Public Sub Action_ExportSIMMFile()
        ' bring up "Export SIMM File" dialog
        Dim saveFileDialog As New SaveFileDialog
        Dim results As DialogResult

        saveFileDialog.Title = My.Resources.strExportSIMMMotionFile
        saveFileDialog.Filter = "SIMM Motion Files|*.mot"
        saveFileDialog.FilterIndex = 1
        saveFileDialog.DefaultExt = ".mot"
        saveFileDialog.OverwritePrompt = True
        saveFileDialog.CheckPathExists = True
        saveFileDialog.RestoreDirectory = True
        saveFileDialog.InitialDirectory = CurDir()
        results = saveFileDialog.ShowDialog()

        If results = DialogResult.OK Then
            Dim iStatus As Integer
            iStatus = EVaRT_dll_Declarations.Solver_ExportMotionFile(saveFileDialog.FileName)
            ' Any non-zero status from the solver counts as failure.
            If iStatus Then
                MsgBox("Exporting SIMM Motion File failed.", MsgBoxStyle.OkOnly, Nothing)
            End If
        End If
    End Sub
    Public Sub Action_ExportMODFile()
        ' bring up "Export MOD File" dialog
        Dim iMSIndex As Integer

        iMSIndex = EVaRT_dll_Declarations.Orion_GetMainMarkerSet(CONTEXT_THIS, 0)
        ' -1 means there is no main marker set on the live side; no dialog is shown then.
        If iMSIndex = -1 Then
            ' in case there is no main MarkerSet on Live side
            ' display error message box
            MsgBox(My.Resources.strNoMarkerSetSelected, MsgBoxStyle.OkOnly, Nothing)
        Else
            Dim filename As New System.Text.StringBuilder(256)
            Try
                Dim savemodDlg As New SaveFileDialog
                Dim fnlen As Integer
                Dim dlgResult As DialogResult

                ' bring up "Export MOD File" dialog
                savemodDlg.Title = My.Resources.strExportSkeletonModel

                ' copy .cap filename into download dialog (but use mod suffix)
                fnlen = EVaRT_dll_Declarations.Filename_ReplaceSuffix(filename, "mod")
                savemodDlg.Filter = "Skeleton Model (*.mod)|*.mod"
                savemodDlg.FilterIndex = 1
                savemodDlg.DefaultExt = ".mod"
                savemodDlg.FileName = filename.ToString()
                savemodDlg.OverwritePrompt = True
                savemodDlg.RestoreDirectory = True
                savemodDlg.InitialDirectory = CurDir()

                ' copy .cap filename into download dialog (but use mod suffix)
                Dim sMODFilename As New System.Text.StringBuilder(MAX_PATH)

                Dim manifest As New CaptureManifest()

                manifest.ReadFromDLLProgModeCurrent()

                ' The last marker-set slot takes its default name from the model name plus ".mod".
                ' Every other slot uses the project file name recorded in the manifest at that
                ' index, with its suffix replaced by mod.
                If iMSIndex = EVaRT_dll_Declarations.MarkerSet_Max() - 1 Then
                    EVaRT_dll_Declarations.Model_GetName(sMODFilename)
                    sMODFilename.Append(".mod")

                    savemodDlg.FileName = sMODFilename.ToString()

                Else

                    sMODFilename.Append(manifest.MarkerSetFiles(iMSIndex).PrjFileName)
                    ' We want to use the markerset model name in the export mod file dialog, not the markerset file.
                    EVaRT_dll_Declarations.Filename_ReplaceSuffix(sMODFilename, "mod")

                    savemodDlg.FileName = MakeRelative(sMODFilename.ToString)
                End If

                dlgResult = savemodDlg.ShowDialog()
                If dlgResult = DialogResult.Cancel Then
                    Exit Sub
                End If

                EVaRT_dll_Declarations.Solver_WriteModFile(savemodDlg.FileName)
                frmQuickFiles.RefreshMe()
                SetStatusBarText("Exported MOD File: " + savemodDlg.FileName, True)

            Catch ex As Exception
                MessageBox.Show("ExportSkeletonmodFile menu item exception = " + ex.ToString)
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Two dialogs are used: first an existing FBX file, which must exist, to take data from; then
    ''' a new FBX file to write. Nothing is exported unless both return OK, and a non-zero
    ''' Post_ExportFBX status is reported as failure.
    ''' </summary>
    Public Sub Action_AppendSkeletonDataToFBX()
        Dim dlgResult As DialogResult
        Dim exportFBXDlg As New SaveFileDialog
        Dim appendFBXDlg As New OpenFileDialog
        Dim iMSIndex As Integer

        ' check if a main markerset is set
        iMSIndex = EVaRT_dll_Declarations.Orion_GetMainMarkerSet(CAP_POST, 0)
        If iMSIndex = -1 Then
            'no markerset is set as main so display error message box            
            MsgBox(My.Resources.strNoMarkerSetSelected, MsgBoxStyle.OkOnly, Nothing)
        Else
            Try
                ' bring up "Export FBX File" dialog
                'Bit of an appoach for now, this is a lot more involved
                'If the main marker set has a retarget applied, disable that that retarget, and re-enable it when done.
                Dim sFilename As New System.Text.StringBuilder(MAX_PATH)
                Dim bNeedsFixing As Boolean = False
                If (iMSIndex <> (EVaRT_dll_Declarations.MarkerSet_Max() - 1)) AndAlso (EVaRT_dll_Declarations.Retarget_Exists() <> 0) Then
                    bNeedsFixing = True
                    EVaRT_dll_Declarations.Retarget_SetShowRetarget(1)

                End If
                EVaRT_dll_Declarations.Model_GetSkinFilename(sFilename)
                Dim defaultDirectory As String = CurDir()
                ' An empty skin filename keeps the current directory as the start folder for the
                ' append dialog.
                If sFilename.ToString.Length > 0 Then
                    Dim skinPath As New System.Text.StringBuilder(MAX_PATH)
                    ' get skin location
                    EVaRT_dll_Declarations.Filename_GetDirectory(sFilename.ToString, skinPath)
                    ' use skin location if it exists
                    defaultDirectory = skinPath.ToString
                End If
                If bNeedsFixing Then
                    EVaRT_dll_Declarations.Retarget_SetShowRetarget(0)

                End If
                appendFBXDlg.Title = My.Resources.strSelectExistingFBXFileToAppendDataTo
                appendFBXDlg.Filter = "FBX File (*.fbx)|*.fbx"
                appendFBXDlg.FilterIndex = 1
                appendFBXDlg.DefaultExt = ".fbx"
                appendFBXDlg.FileName = ""
                appendFBXDlg.RestoreDirectory = True
                ' use location of skin if it exists otherwise use program capture folder
                appendFBXDlg.InitialDirectory = defaultDirectory
                appendFBXDlg.CheckFileExists = True

                dlgResult = appendFBXDlg.ShowDialog()

                If dlgResult <> DialogResult.OK Then
                    Exit Sub
                End If

                'suggest a filename
                Dim sModelName As New System.Text.StringBuilder(260)
                Dim sCaptureFile As New System.Text.StringBuilder(MAX_PATH)
                Dim sSuggestedFileName As New System.Text.StringBuilder(MAX_PATH)

                EVaRT_dll_Declarations.Model_GetName(sModelName)
                EVaRT_dll_Declarations.Orion_GetCaptureFilename(CAP_POST, sCaptureFile)

                ' Suggested name is the model name, an underscore, then the capture filename made
                ' relative, with its suffix replaced by fbx.
                sSuggestedFileName.Append(sModelName)
                sSuggestedFileName.Append("_")
                sSuggestedFileName.Append(MakeRelative(sCaptureFile.ToString))

                EVaRT_dll_Declarations.Filename_ReplaceSuffix(sSuggestedFileName, "fbx")

                exportFBXDlg.Title = My.Resources.strSelectNewFBXFileToCreate
                exportFBXDlg.Filter = "FBX File (*.fbx)|*.fbx"
                exportFBXDlg.FilterIndex = 1
                exportFBXDlg.DefaultExt = ".fbx"
                exportFBXDlg.FileName = sSuggestedFileName.ToString
                exportFBXDlg.OverwritePrompt = True
                exportFBXDlg.RestoreDirectory = True
                exportFBXDlg.InitialDirectory = CurDir()

                dlgResult = exportFBXDlg.ShowDialog()

                If dlgResult <> DialogResult.OK Then
                    Exit Sub
                End If

                Dim oldCursor As System.Windows.Forms.Cursor
                ' The previous cursor is saved and restored, not reset to the default, so a
                ' caller's cursor survives the export.
                oldCursor = Cursor.Current
                Cursor.Current = Cursors.WaitCursor

                Dim fbxstatus As Integer
                fbxstatus = EVaRT_dll_Declarations.Post_ExportFBX(appendFBXDlg.FileName, exportFBXDlg.FileName)

                Cursor.Current = oldCursor

                ' was error successful?
                If (fbxstatus) Then
                    ' if file already here, a dialog has shown                      
                    MsgBox("Export to FBX file failed. See status log for more information.", MsgBoxStyle.OkOnly, Nothing)
                End If

            Catch ex As Exception
                MessageBox.Show("Append FBX Data menu item exception = " + ex.ToString)
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Import runs in three stages: pick the file, have the DLL read its header into the import
    ''' structure, then show the options dialog. The file is imported only if all three succeed.
    ''' </summary>
    Public Sub Action_ImportC3DFile()
        ' bring up "Import C3D File" dialog
        Dim c3dDialog As New OpenFileDialog

        c3dDialog.Title = My.Resources.strImportC3DFile
        c3dDialog.Filter = "C3D Files|*.c3d"
        c3dDialog.FilterIndex = 1
        c3dDialog.DefaultExt = ".c3d"
        c3dDialog.FileName = ""
        c3dDialog.InitialDirectory = CurDir()
        c3dDialog.CheckFileExists = True
        c3dDialog.CheckPathExists = True
        c3dDialog.RestoreDirectory = False

        Dim dlgResult As DialogResult = c3dDialog.ShowDialog()

        If dlgResult = DialogResult.Cancel Then
            Exit Sub
        End If

        'Check the C3D File for errors and warnings of import
        Dim c3dData As DataTypes.structC3DImportData = C3DImportDialog.ImportData

        'probably want to pass back the structure too.
        Dim cb As Integer = System.Runtime.InteropServices.Marshal.SizeOf(c3dData)
        ' The structure is copied into unmanaged memory so the DLL can fill it. It is read back
        ' with PtrToStructure below, and the memory is freed before the error check, so the early
        ' exit on a bad file does not keep the block.
        Dim ptr As IntPtr = System.Runtime.InteropServices.Marshal.AllocHGlobal(cb)
        System.Runtime.InteropServices.Marshal.StructureToPtr(c3dData, ptr, True)

        Dim ErrorValue As Integer
        ErrorValue = EVaRT_dll_Declarations.C3D_GetInfoForImportDialog(c3dDialog.FileName, ptr)

        ' The structure is copied back from the unmanaged block, so the DLL's changes are kept
        ' only if this read happens before FreeHGlobal.
        c3dData = DirectCast(System.Runtime.InteropServices.Marshal.PtrToStructure(ptr, GetType(DataTypes.structC3DImportData)), DataTypes.structC3DImportData)
        System.Runtime.InteropServices.Marshal.FreeHGlobal(ptr)

        'if the C3D file has errors, display an warning message with the error message for the user to close the C3D file and try again.
        If (ErrorValue) Then
            ' if there is a error in the file, a dialog has shown                      
            MsgBox("C3D import failed. See status log for more information.", MsgBoxStyle.OkOnly, Nothing)
            Exit Sub
        Else : C3DImportDialog.ImportData = c3dData
        End If

        'Display the dialog for options to import the C3D file.
        dlgResult = C3DImportDialog.LoadOrPopDialog()

        If dlgResult = DialogResult.Cancel Then Exit Sub

        ' The import uses the dialog's ImportData after the user has edited the options, not the
        ' values read from the file.
        MainForm.ImportC3DFile(c3dDialog.FileName, C3DImportDialog.ImportData)

    End Sub
    ''' <summary>
    ''' The default file name is the manifest's ANB file name with an anc suffix; when there is none
    ''' the name stays empty. A non-zero import result is reported as an error.
    ''' </summary>
    Public Sub Action_ImportANCFile()

        'Scenarios:
        'During POST. can laod one ANC file, if no Capture has ever been set, or if the captures match
        'When a capture is not installed, it still needs a VDF.
        '    If a multi appliance system, the VDF comes from the appliance the analog is hooked up to.

        ' bring up "Import ANC File" dialog

        Try

            Dim ancDlg As New OpenFileDialog
            Dim dlgResult As DialogResult

            ancDlg.Title = My.Resources.strImportANCFile
            ancDlg.Filter = "Analog Data (*.anc)|*.anc"
            ancDlg.FilterIndex = 1
            ancDlg.DefaultExt = ".anc"
            ancDlg.CheckFileExists = True
            ancDlg.CheckPathExists = True
            ancDlg.RestoreDirectory = True

            ' What if don't have a cap loaded this time, but the ANC is the last used?
            ' Perhaps the original behavior is best. Just set the  original ANC location:
            ancDlg.InitialDirectory = CurDir()

            Dim man As New CaptureManifest()
            man.ReadFromDLLProgModeCurrent()

            Dim sFilename As New System.Text.StringBuilder()
            If man.AnbFileName <> "" Then
                sFilename.Append(man.AnbFileName)
                EVaRT_dll_Declarations.Filename_ReplaceSuffix(sFilename, "anc")
            End If

            ancDlg.FileName = sFilename.ToString

            'Not possible for the ANC to be loaded without a CAP file first loaded unless it is a live session.
            'Code no longer supports that, so we are safe.
            'BUT If the capture file is live, it uses the markeset rather than VDF
            dlgResult = ancDlg.ShowDialog()

            If dlgResult = DialogResult.Cancel Then
                Exit Sub
            End If

            If EVaRT_dll_Declarations.LoadedTracks_ImportAncFile(ancDlg.FileName) Then
                MsgBox("Error loading ANC file", MsgBoxStyle.Critical, Nothing)
            Else
                SetStatusBarText("Loaded ANC file: " + ancDlg.FileName, True)
            End If

            'Analog Tracks will have loaded.
            MainForm.ctlAnalogPanel.RefreshMe()

            MainForm.RedrawGraphics(TYPE_ANALOG, 0)

        Catch ex As Exception
            MessageBox.Show("LoadCapture menu item exception = " + ex.ToString)
        End Try
    End Sub
    ''' <summary>
    ''' Confirmation comes before any checks, so the user is asked even when there is no main marker
    ''' set. Both a non-negative main-set index and MMS_IsSet are required before the file dialog
    ''' opens.
    ''' </summary>
    Public Sub Action_ImportMODFile()
        ' bring up "Import MOD File" dialog
        Try
            ' warning message whether to proceed
            If MsgBox(My.Resources.strThisWillReplaceYourCurrentSkeletonDefinition + " " + _
                           My.Resources.strDoYouWishToContinueQ, MsgBoxStyle.YesNo, Nothing) = MsgBoxResult.No Then
                Exit Sub
            End If

            Dim iMSIndex As Integer

            iMSIndex = EVaRT_dll_Declarations.Orion_GetMainMarkerSet(CONTEXT_THIS, 0)

            If iMSIndex < 0 Or Not EVaRT_dll_Declarations.MMS_IsSet() Then
                MsgBox(My.Resources.strNoMarkerSetSelected, MsgBoxStyle.OkOnly, Nothing)
                Exit Sub
            End If

            Dim modDialog As New OpenFileDialog

            modDialog.Title = My.Resources.strImportMODFile
            modDialog.Filter = "Skeleton Definition Files (*.mod)|*.mod"
            modDialog.FilterIndex = 1
            modDialog.DefaultExt = ".mod"
            modDialog.CheckFileExists = True
            modDialog.CheckPathExists = True
            modDialog.RestoreDirectory = True
            modDialog.InitialDirectory = CurDir()

            Dim modFilename As New System.Text.StringBuilder(MAX_PATH)
            Dim manifest As New CaptureManifest()
            Dim dlgResult As DialogResult

            manifest.ReadFromDLLProgModeCurrent()

            modDialog.FileName = ""
            dlgResult = modDialog.ShowDialog()
            If dlgResult = DialogResult.Cancel Then
                Exit Sub
            End If

            EVaRT_dll_Declarations.Solver_ReadModFile(modDialog.FileName)

            SetStatusBarText("Imported MOD File: " + modDialog.FileName, True)

        Catch ex As Exception
            MessageBox.Show("LoadCapture menu item exception = " + ex.ToString)
        End Try

    End Sub
    Public Sub Action_CreateSkeletonFromSkin()
        If EVaRT_dll_Declarations.Skeleton_CreateFromSkin() Then
            MsgBox("Creating the skeleton failed." & vbCrLf & "See status log for more information.", MsgBoxStyle.OkOnly, Nothing)
        End If
    End Sub
    Public Sub Action_CreateOrthotrakSkeleton()
        'Pop up a dialog to create the orthotrak model.
        CreateOrthotrakModelForm.LoadOrPop(Nothing)
    End Sub
    Public Sub Action_ImportSkeletonFromHTRFile()
        ' bring up "Import HTR File" dialog
        Dim dlgResult As DialogResult

        Try
            Dim htrdialog As New OpenFileDialog

            htrdialog.Title = My.Resources.strConvertHTRFile
            htrdialog.Filter = "HTR Files|*.htr"
            htrdialog.FilterIndex = 1
            htrdialog.DefaultExt = ".htr"
            htrdialog.FileName = ""
            htrdialog.CheckFileExists = True
            htrdialog.CheckPathExists = True
            htrdialog.RestoreDirectory = True
            htrdialog.InitialDirectory = CurDir()

            dlgResult = htrdialog.ShowDialog()

            If dlgResult = DialogResult.Cancel Then
                Exit Sub
            End If

            ' it causes a restart, so we can skip
            EVaRT_dll_Declarations.Calcium_CreateFromHTRFile(htrdialog.FileName)

        Catch ex As Exception
            MessageBox.Show("Errror in CreateSkeletonFromHtrFile")
        End Try

    End Sub
    Public Sub Action_UpdateSkeletonFromHTRFile()
        ' bring up "Import HTR File" dialog
        Dim dlgResult As DialogResult

        Try


            Dim htrdialog As New OpenFileDialog

            htrdialog.Title = My.Resources.strConvertHTRFile
            htrdialog.Filter = "HTR Files|*.htr"
            htrdialog.FilterIndex = 1
            htrdialog.DefaultExt = ".htr"
            htrdialog.FileName = ""
            htrdialog.CheckFileExists = True
            htrdialog.CheckPathExists = True
            htrdialog.RestoreDirectory = True
            htrdialog.InitialDirectory = CurDir()

            dlgResult = htrdialog.ShowDialog()

            If dlgResult = DialogResult.Cancel Then
                Exit Sub
            End If

            'Update an existing skeleton. AllMarkers (in the future, only main)

            ' import filename into string that we can pass to DLL
            EVaRT_dll_Declarations.Calcium_UpdateFromHTRFile(htrdialog.FileName)

        Catch ex As Exception
            MessageBox.Show("Errror in CreateSkeletonFromHtrFile")
        End Try


    End Sub


    Public Sub Action_PopupForcePlateForces()
        ' bring up Force Plate Force popup dialog from menu
        ForcesForm.LoadOrPop(Nothing)
        ForcesForm.RefreshMe()
    End Sub
    Public Sub Action_PopupMassModelEditor()
        'first we need to make the dialog invisible
        MassModelEditor.Visible = False

        'then we need to load or Pop
        MassModelEditor.LoadOrPop(Nothing)

    End Sub
    Public Sub Action_PopupColors()
        ' bring up "Colors" dialog from menu
        ColorsForm.LoadOrPop(Nothing)
    End Sub
    ''' <summary>
    ''' The workflow is paused before QuickFiles opens. If opening fails, the form is hidden and the
    ''' error is shown in the status bar instead of a message box.
    ''' </summary>
    Public Sub Action_PopupQuickFiles()
        Try
            m_workflowControlInstance.PauseExecution()
            frmQuickFiles.LoadOrPop(Nothing)
        Catch ex As Exception
            frmQuickFiles.Hide()
            SetStatusBarText("Opening QuickFiles failed: " + ex.Message, True)
        End Try
    End Sub
    Public Sub Action_PopupForcePlateEditor()
        ' bring up Force Plate Settings dialog
        ' Note: to support new style Gemini configuration, this dialog replaces the old calibration wizard for plate editing        
        ForcePlateConfigPopup.LoadOrPop(Nothing)
    End Sub
    ''' <summary>
    ''' The idealized lens and the stationary flag are both set before the wizard loads, so it
    ''' starts in the stationary reference-video state.
    ''' </summary>
    Public Sub Action_PopupReferenceVideoCalib()
        'Launch into the calibration wizard
        ' Are there restrictions on when this can launch?

        'Workflow
        m_workflowControlInstance.PauseExecution()

        'Select reference tool
        EVaRT_dll_Declarations.CamTrackCal_SetIdealizedLens(1)                           ' LENS_IDEALIZED

        CamTrackCal_Wizard.m_bStationary = True                   ' tell the wizard that it is a stationary reference video session            

        ' bring up the reference video camera calibration dialog
        CamTrackCal_Wizard.LoadOrPop_Stationary(Nothing)
    End Sub
    Public Sub Action_PopupEventEditor()
        ' bring up "Event Editor" dialog
        EventDefPopup.LoadOrPop(Nothing)
    End Sub
    Public Sub Action_PopupEventTimeLine()
        EventGraphsPopup.LoadOrPop(Nothing)
        Action_PauseWorkflow()
    End Sub
    Public Sub Action_PopupCalibrationWizard()
        'Workflow
        m_workflowControlInstance.PauseExecution()

        CalWiz.LoadOrPop(Nothing)
    End Sub
    Public Sub Action_CamTrakAddFrame()
        CamTrackCal_Wizard.AddFrame(True, True)
    End Sub
    ''' <summary>
    ''' -1 is passed as the plate argument. The 3D and results views are redrawn because both show
    ''' force data.
    ''' </summary>
    Public Sub Action_ZeroForcePlates()
        'Jump in POST or LIVE to this capability. This can be very long in POST
        'This can move into the Controls code. RIght now here.
        EVaRT_dll_Declarations.ForcePlates_StoreForcePlateOffsets(-1)
        EVaRT_dll_Declarations.MainDisplay_RequestRedrawType(TYPE_3D)
        EVaRT_dll_Declarations.MainDisplay_RequestRedrawType(TYPE_PRESENTATION_GRAPHS)
    End Sub
    Public Sub Action_PauseWorkflow()

        'Suspend all running processes. This can be clicked in any mode (yes, even live) 
        '(ANy chance someone will run cortex for testing while restarting?)
        'It is making a broader assumption that this is the only thing running (e.g. a system transition)
        'It should only affect the running mode (ie OperationalMode.Post)
        m_workflowControlInstance.PauseExecution()

    End Sub

    ''' <summary>
    ''' Cancel in the first dialog leaves everything as it was. When a live capture is loaded, the
    ''' user may save its marker sets, and a cancel there also stops before anything is closed.
    ''' After that point all marker sets are removed, the manifest is cleared, and raw data is set
    ''' to source 0 before the close-capture step runs.
    ''' </summary>
    Public Sub Action_NewSession()
        Dim iRetVal As Integer

        ' bring up "New Session" dialog              
        iRetVal = NewSession_Popup.ShowDialog(MainForm)
        MainForm.TakeFocus()
        If (iRetVal = DialogResult.Cancel) Then
            ' fill have to leave LIVE mode so that
            ' we don't screw up OK/Cancel in following dialog
            Exit Sub
        End If

        ' now that we are here user wants to close capture and pref.  
        ' only query user about SaveCap if running EVaRT LIVE
        ' lets also close down the capture in Post mode
        If EVaRT_dll_Declarations.Orion_Live_CaptureIsLoaded() = 1 Then
            ' Runs before the capture is closed so the marker sets can still be saved.
            iRetVal = MarkerSetTools.QuerySaveLiveModeMarkerSets(False)

            If iRetVal = DialogResult.Cancel Then
                ' user canceled
                Exit Sub
            End If

            ' close any loaded capture
            EVaRT_dll_Declarations.Orion_Live_CloseCapture(0)
            ' The dashboard's trial name is cleared together with the live capture so it does not
            ' show the closed capture.
            MainForm.ctlLiveModeDashBoard.TrialName = ""
        End If

        ' clear markers, markersets
        EVaRT_dll_Declarations.Orion_RemoveAllMarkerSets(CAP_LIVE)

        'reset the manifest so that pathing gets reset
        Dim captureManifest As New CaptureManifest()
        captureManifest.Clear()
        ' set DLL back into Live mode
        EVaRT_dll_Declarations.RawData_SetSource(0)

        'update the last setup file
        MainForm.mnuCloseCapture_Action()

    End Sub
    Public Sub Action_PopupLoadSetup()
        MainForm.LoadSetup()
    End Sub
    Public Sub Action_LoadSystemSetup()
        MainForm.LoadSystemSetup()
    End Sub
    Public Sub Action_SaveSetup()
        MainForm.SaveSetup()
    End Sub
    Public Sub Action_PopupSaveSetupAs()
        MainForm.SaveSetupAs()
    End Sub
    Public Sub Action_SaveCapture()
        'Same as SaveSetup
        SkyFunctions.swCapture_Save()
    End Sub

    ''' <summary>
    ''' Loading, list refresh, script registration and redraw must run in this order, so the
    ''' registered scripts come from the graphs just loaded.
    ''' </summary>
    Public Sub Action_PopupLoadGraphsFile()
        Dim graphsDialog As New OpenFileDialog
        Dim savefolder As String = ""
        ' bring up "Load Graphs File" dialog
        graphsDialog.Title = My.Resources.strLoadYourGraphDefinition
        graphsDialog.Filter = "Graph Definition Files (*.graphs)|*.graphs"
        graphsDialog.FilterIndex = 1
        graphsDialog.DefaultExt = ".graphs"
        graphsDialog.CheckFileExists = True
        graphsDialog.CheckPathExists = True
        graphsDialog.RestoreDirectory = True

        ' make dialog default to [User Files Dir]/Graphs
        ' unless last loaded graph file is not default.

        If savefolder = "UserGraphs.graphs" OrElse StrLen(savefolder) = 0 Then
            graphsDialog.InitialDirectory = g_UserFilesDir + "\Graphs"
            graphsDialog.FileName = savefolder
        Else
            Try
                ' make assumption this can fail because it is a full path name from 5.1 or earlier
                graphsDialog.InitialDirectory = System.IO.Path.GetDirectoryName(savefolder)
                graphsDialog.FileName = System.IO.Path.GetFileName(savefolder)
            Catch
                graphsDialog.InitialDirectory = g_UserFilesDir + "\Graphs"
                graphsDialog.FileName = savefolder
            End Try
        End If
        graphsDialog.FileName = savefolder

        Dim dlgResult As DialogResult = graphsDialog.ShowDialog()
        If dlgResult = DialogResult.Cancel Then
            Exit Sub
        End If

        'graphs will get drawn again in Property window, after user hit okay button
        ' import filename into string that we can pass to DLL
        EVaRT_dll_Declarations.UserGraphs_Load(graphsDialog.FileName)

        ' refresh list of scripts (especially if they were loaded from vdf file)
        GraphProperties.RefreshMe()

        ' register scripts that can be run
        GraphProperties.RegisterScripts()

        'Calculate and display the data.
        MainForm.RedrawGraphics(TYPE_PRESENTATION_GRAPHS, 0)
    End Sub

    ''' <summary>
    ''' BioFeedback Events
    ''' </summary>
    Public Property BioFeedEvents() As String()
        Get
            Return _BioFeedEvents
        End Get
        Set(ByVal value As String())
            _BioFeedEvents = value
        End Set
    End Property
    Private _BioFeedEvents() As String
    ''' <summary>
    ''' An event value of -1 is ignored.
    ''' </summary>
    <ParameterName("Event Name", SystemInt32)> _
    <ParameterName("Frame Number", SystemInt32)> _
    Public Sub Action_SetEventOnFrame(EventName As Integer, FrameNumber As Integer)
        If EventName = -1 Then Exit Sub

        'Set an event on a given frame directly 
        EVaRT_dll_Declarations.Events_AddEventInstance_Context(EventName, FrameNumber)

    End Sub
    <ParameterName("Event Name", SystemInt32)> _
    Public Sub Action_SetEventOnCurrentFrame(EventName As Integer)
        'Find the current frame and set it.        
        Dim CurrFrame As Integer

        CurrFrame = EVaRT_dll_Declarations.LoadedTracks_GetFrameNumber()
        ' The frame number is read before the -1 check, but nothing is written for -1.
        If EventName = -1 Then Exit Sub
        EVaRT_dll_Declarations.Events_AddEventInstance_Context(EventName, CurrFrame)

    End Sub

    ''' <summary>
    ''' Discovery is skipped while playing back; a non-zero result is reported as failure.
    ''' </summary>
    Public Sub Action_AutoDiscoverAllEvents()
        Dim iRetVal As Integer
        If Post_IsPlayingBack() Then Exit Sub
        iRetVal = EVaRT_dll_Declarations.Events_Post_AutoDiscoverEvents()
        If iRetVal Then MsgBox("Could not auto-discover events.", MsgBoxStyle.OkOnly, Nothing)

    End Sub

    Private _ForcePlateZeroingOptions() As String = {"No Zeroing", "Autozero with First Frame", "Manually Zero with Button", "Multi-Frame Average", "Multi-Frame Maximum"}

    ''' <summary>
    ''' Zeroing Options  0 -3 
    ''' </summary>
    Public ReadOnly Property ForcePlateZeroingOptions() As String()
        Get
            Return _ForcePlateZeroingOptions
        End Get
    End Property
    ''' <summary>
    ''' The zeroing mode is set before the offsets are stored, so the store uses the new mode.
    ''' </summary>
    <ParameterName("Zeroing Option", SystemInt32)> _
    Public Sub Action_ZeroForcePlateWithOption(iOption As Integer)
        'Set the value
        EVaRT_dll_Declarations.ForcePlates_SetAutozero(iOption)
        'Zero the plates
        EVaRT_dll_Declarations.ForcePlates_StoreForcePlateOffsets(-1)

        'Refresh the UI 
        If My.Forms.m_ForcesForm IsNot Nothing Then
            ForcesForm.RefreshMe()
        End If

        'redraw
        EVaRT_dll_Declarations.MainDisplay_RequestRedrawType(TYPE_3D)
        EVaRT_dll_Declarations.MainDisplay_RequestRedrawType(TYPE_PRESENTATION_GRAPHS)

    End Sub
    ''' <summary>
    ''' The chosen position is cast straight to GraphicsDisplay.PaneConfiguration, so the order of
    ''' this list must match that enum's values, 0 through 7.
    ''' </summary>
    Private _DataViewLayoutOptions() As String = {"Single Pane", "Top Bottom", "Left Right", "Split Top", "Split Bottom", "Split Left", "Split Right", "Four Panes"}
    Public ReadOnly Property DataViewLayoutOptions() As String()
        Get
            Return _DataViewLayoutOptions
        End Get
    End Property

    <ParameterName("Layout Choice", SystemInt32)> _
    Public Sub Action_SetPaneLayout(Layout_0Thru7 As Integer)
        ' No range check is made; an integer outside the enum is still cast and passed on.
        MainForm.GraphicsControl.ChangePaneConfiguration(CType(Layout_0Thru7, GraphicsDisplay.PaneConfiguration), Nothing, 0)
    End Sub

    <ParameterName("Pane Index (1-4)", SystemInt32)> _
    Public Sub Action_SelectPane(iPane As Integer)
        MainForm.GraphicsControl.SetSelectedPaneIndex(iPane)
    End Sub
    ''' <summary>
    ''' If the first name is rejected, one more attempt is made with "_0" appended. The retry result
    ''' is not checked.
    ''' </summary>
    <ParameterName("Capture Name", SystemString)> _
    Public Sub Action_SetCaptureName(CaptureName As String)

        'Set a capture as file name

        If SkyFunctions.swOutput_SetCaptureName(CaptureName) = False Then
            'try again, maybe with a _1 at the end. 
            SetStatusBarText("Setting capture name failed. Attempting with number appended.", True)
            SkyFunctions.swOutput_SetCaptureName(CaptureName + "_0")
        End If

    End Sub

    ''' <summary>
    ''' The text box is updated too, so the dashboard shows the duration set by script.
    ''' </summary>
    <ParameterName("Duration of Capture", SystemInt32)> _
    Public Sub Action_SetDuration(Duration As Integer)
        SkyFunctions.swSetSave_Duration(Duration)
        MainForm.ctlLiveModeDashBoard.CaptureDurationTextBox.SetText(Duration.ToString)
    End Sub
    ''' <summary>
    ''' Enable Disable Tracking
    ''' </summary>
    ''' <param name="bEnabled"></param>
    <ParameterName("Enabled", SystemBool)> _
    Public Sub Action_SetTrackingEnabled(bEnabled As Boolean)
        'Enabled is passed in.
        EVaRT_dll_Declarations.Threads_SetTracking(CInt(bEnabled))
        ' Threads_SetTracking above is passed CInt(bEnabled), which is -1 for True and 0 for
        ' False. The check boxes are refreshed after the DLL call so they show the state just set.
        ' The identifying, skeleton, event-detection and VM-fill setters follow the same order.
        MainForm.ctlLiveModeDashBoard.RefreshCheckBoxes()
    End Sub
    ''' <summary>
    ''' Enables/Disables Identification. ONLY WORKS IN LIVE MODE
    ''' </summary>
    ''' <param name="bEnabled"></param>
    <ParameterName("Enabled", SystemBool)> _
    Public Sub Action_SetIdentifyingEnabled(bEnabled As Boolean)
        'Enabled is passed in.
        EVaRT_dll_Declarations.Threads_SetIdentifying(CInt(bEnabled))
        MainForm.ctlLiveModeDashBoard.RefreshCheckBoxes()
    End Sub
    ''' <summary>
    ''' Enables/Disables Skeleton
    ''' </summary>
    ''' <param name="bEnabled"></param>
    <ParameterName("Enabled", SystemBool)> _
    Public Sub Action_SetSkeletonEnabled(bEnabled As Boolean)
        'Enabled is passed in.
        EVaRT_dll_Declarations.Threads_SetCalcSkeleton(CInt(bEnabled))
        MainForm.ctlLiveModeDashBoard.RefreshCheckBoxes()
    End Sub
    ''' <summary>
    ''' Enables/Disables Event Detection
    ''' </summary>
    ''' <param name="bEnabled"></param>
    <ParameterName("Enabled", SystemBool)> _
    Public Sub Action_SetDetectEventsEnabled(bEnabled As Boolean)
        'Enabled is passed in.
        EVaRT_dll_Declarations.Threads_SetDetectEvents(CInt(bEnabled))
        MainForm.ctlLiveModeDashBoard.RefreshCheckBoxes()
    End Sub
    ' Adding this capability to enable / disable VM FILL
    ''' <summary>
    ''' Enables/Disables VMFill
    ''' </summary>
    ''' <param name="bEnabled"></param>
    <ParameterName("Enabled", SystemBool)> _
    Public Sub Action_SetUseVMFill(bEnabled As Boolean)
        EVaRT_dll_Declarations.Streaming_UseVMFill(CInt(bEnabled))
        MainForm.ctlLiveModeDashBoard.RefreshCheckBoxes()
    End Sub
    <ParameterName("Enabled", SystemBool)> _
    Public Sub Action_SetSave_ANB(TrueOrFalse As Boolean)
        ' CInt(True) is -1 in Visual Basic, so the Sky setter receives -1 when enabled and 0 when
        ' disabled, never 1. Every SetSave action below converts the same way.
        SkyFunctions.swSetSave_ANB(CInt(TrueOrFalse))   'new
    End Sub
    <ParameterName("Enabled", SystemBool)> _
    Public Sub Action_SetSave_AVI(TrueOrFalse As Boolean)
        SkyFunctions.swSetSave_AVI(CInt(TrueOrFalse))   'new
    End Sub
    <ParameterName("Enabled", SystemBool)> _
    Public Sub Action_SetSave_CGV(TrueOrFalse As Boolean)
        SkyFunctions.swSetSave_CGV(CInt(TrueOrFalse))   'new
    End Sub
    <ParameterName("Enabled", SystemBool)> _
    Public Sub Action_SetSave_EVT(TrueOrFalse As Boolean)
        SkyFunctions.swSetSave_EVT(CInt(TrueOrFalse))   'new
    End Sub
    <ParameterName("Enabled", SystemBool)> _
    Public Sub Action_SetSave_TRB(TrueOrFalse As Boolean)
        SkyFunctions.swSetSave_TRB(CInt(TrueOrFalse))   'new
    End Sub
    <ParameterName("Enabled", SystemBool)> _
    Public Sub Action_SetSave_TRC(TrueOrFalse As Boolean)
        SkyFunctions.swSetSave_TRC(CInt(TrueOrFalse))   'new
    End Sub
    <ParameterName("Enabled", SystemBool)> _
    Public Sub Action_SetSave_WAV(TrueOrFalse As Boolean)
        SkyFunctions.swSetSave_WAV(CInt(TrueOrFalse))   'new
    End Sub
    ''' <summary>
    ''' Unlike the other SetSave actions, this only sets the dashboard's record-skeleton flag;
    ''' nothing is sent to Sky.
    ''' </summary>
    <ParameterName("Enabled", SystemBool)> _
    Public Sub Action_SetSave_GTR(TrueOrFalse As Boolean)
        'Not supported in .cc as data files.
        'no function needed here, just a flag
        MainForm.ctlLiveModeDashBoard.m_RecordSettings.Record_Skeleton = TrueOrFalse 'Carry this here?
    End Sub

    <ParameterName("Enabled", SystemBool)> _
    Public Sub Action_SetShowCamerasEnabled(bEnabled As Boolean)
        'Set the boolean
        SkyFunctions.swMainDisplay_SetDrawingCameras(bEnabled)
    End Sub
    <ParameterName("Enabled", SystemBool)> _
    Public Sub Action_SetShowCameraRaysEnabled(bEnabled As Boolean)
        'Set the boolean
        SkyFunctions.swMainDisplay_SetDrawingCameraRays(bEnabled)
    End Sub
    <ParameterName("Enabled", SystemBool)> _
    Public Sub Action_SetShowCameraFieldOfViewEnabled(bEnabled As Boolean)
        'Set the boolean
        SkyFunctions.swMainDisplay_SetDrawingFieldOfView(bEnabled)
    End Sub
    <ParameterName("Depth Of Field", SystemInt32)> _
    Public Sub Action_SetCameraDepthOfField(iDepth As Integer)
        SkyFunctions.swMainDisplay_SetDrawingFieldOfViewDepth(iDepth)
    End Sub
    <ParameterName("Enabled", SystemBool)> _
    Public Sub Action_SetShowStudioCameraEnabled(bEnabled As Boolean)
        'Set the boolean
        'mlayoutmanager has to be set
        m_LayoutManager.SetFlagValue(TYPE_3D, "ShowStudioCameraFieldOfView", bEnabled, "UI")
    End Sub
    <ParameterName("Depth Of Field", SystemInt32)> _
    Public Sub Action_SetStudioCameraDepthOfField(iDepth As Integer)
        SkyFunctions.swMainDisplay_SetStudioCamDrawingFieldOfViewDepth(iDepth)
    End Sub
    <ParameterName("Enabled", SystemBool)> _
    Public Sub Action_SetDrawingCameraCoverageEnabled(bEnabled As Boolean)

        SkyFunctions.swMainDisplay_SetDrawingCameraCoverage(bEnabled)
    End Sub
    <ParameterName("Min. Number of Cameras", SystemInt32)> _
    Public Sub Action_ShowCameraCoverageMinCameras(iNumCams As Integer)
        SkyFunctions.swMainDisplay_ShowCameraCoverageMinCameras(iNumCams)
    End Sub
    <ParameterName("Enabled", SystemBool)> _
    Public Sub Action_SetDrawingFloorEnabled(bEnabled As Boolean)
        'Set the boolean
        SkyFunctions.swMainDisplay_SetDrawingFloor(bEnabled)
    End Sub
    <ParameterName("Enabled", SystemBool)> _
    Public Sub Action_SetDrawingVolumeEnabled(bEnabled As Boolean)
        'Set the boolean
        SkyFunctions.swMainDisplay_SetDrawingCaptureVolume(bEnabled)
    End Sub
    <ParameterName("Enabled", SystemBool)> _
    Public Sub Action_SetDrawingSceneEnabled(bEnabled As Boolean)
        'Set the boolean
        SkyFunctions.swMainDisplay_ShowScene(bEnabled)
    End Sub
    ''' <summary>
    ''' Only names ending in .fbx or .dae are accepted, in any letter case; other names are ignored
    ''' without a message. A Nothing path throws at EndsWith. Path symbols are removed before the
    ''' name reaches the DLL.
    ''' </summary>
    <ParameterName("Scene File (fbx or dae)", SystemString)> _
    Public Sub Action_SetSceneFile(strSceneFile As String)

        If strSceneFile.EndsWith(".fbx", True, Nothing) Or strSceneFile.EndsWith(".dae", True, Nothing) Then
            EVaRT_dll_Declarations.SceneControl_SetFile(RemovePathSymbols(strSceneFile))
        End If

    End Sub
    ''' <summary>
    ''' " Scene Translation" | "Translate the origin of the scene"
    ''' </summary>
    ''' <param name="strOrigin">"(1.0, 2.0, 3.0)", "strXYZ"</param>
    <ParameterName("New Origin (X,Y,Z)", SystemString)> _
    Public Sub Action_ChangeSceneOrigin(strOrigin As String)
        ' Three elements, indices 0 to 2. StringToTriple must fill all three, or a message is
        ' shown and the origin stays unchanged.
        Dim m_SceneOffset(2) As Double

        ' remove parens
        Dim delimeters() As Char = {"("c, ")"c}
        strOrigin = strOrigin.Trim(delimeters)
        ' read three values
        If (Not StringToTriple(strOrigin, m_SceneOffset)) Then
            MsgBox("Invalid translation string", MsgBoxStyle.OkOnly, Nothing)
            Exit Sub
        End If

        EVaRT_dll_Declarations.SceneControl_SetOrigin(m_SceneOffset(0), m_SceneOffset(1), m_SceneOffset(2))

    End Sub
    ''' <summary>
    ''' "Scene Orientation" | "Rotate the scene in 3D"
    ''' </summary>
    ''' <param name="strOrientation"></param>
    <ParameterName("New Orientation (X,Y,Z)", SystemString)> _
    Public Sub Action_ChangeSceneOrientation(strOrientation As String)
        ' Same three-element layout and failure handling as the origin action.
        Dim m_SceneOrientation(2) As Double

        ' remove parens
        Dim delimeters() As Char = {"("c, ")"c}
        strOrientation = strOrientation.Trim(delimeters)
        ' read three values
        If (Not StringToTriple(strOrientation, m_SceneOrientation)) Then
            MsgBox("Invalid orientation string", MsgBoxStyle.OkOnly, Nothing)
            Exit Sub
        End If

        EVaRT_dll_Declarations.SceneControl_SetOrientation(m_SceneOrientation(0), m_SceneOrientation(1), m_SceneOrientation(2))

    End Sub
    <ParameterName("Enabled", SystemBool)> _
    Public Sub Action_SetLinearVelocityEnabled(bEnabled As Boolean)
        'Set the boolean
        m_LayoutManager.SetFlagValue(TYPE_3D, "ShowSegCOMLinearVel", bEnabled, "UI")

    End Sub
    <ParameterName("Enabled", SystemBool)> _
    Public Sub Action_SetLinearAccelerationEnabled(bEnabled As Boolean)
        'Set the boolean
        m_LayoutManager.SetFlagValue(TYPE_3D, "ShowSegCOMLinearAcc", bEnabled, "UI")
    End Sub
    <ParameterName("Enabled", SystemBool)> _
    Public Sub Action_SetAngularVelocityEnabled(bEnabled As Boolean)
        'Set the boolean
        m_LayoutManager.SetFlagValue(TYPE_3D, "ShowSegCOMAngularVel", bEnabled, "UI")
    End Sub
    <ParameterName("Enabled", SystemBool)> _
    Public Sub Action_SetAngularAccelerationEnabled(bEnabled As Boolean)
        'Set the boolean
        m_LayoutManager.SetFlagValue(TYPE_3D, "ShowSegCOMAngularAcc", bEnabled, "UI")
    End Sub
    <ParameterName("Enabled", SystemBool)> _
    Public Sub Action_SetGravityVectorEnabled(bEnabled As Boolean)
        'Set the boolean
        m_LayoutManager.SetFlagValue(TYPE_3D, "ShowSegCOMGravityVector", bEnabled, "UI")
    End Sub
    <ParameterName("Enabled", SystemBool)> _
    Public Sub Action_SetJointForcesEnabled(bEnabled As Boolean)
        'Set the boolean
        m_LayoutManager.SetFlagValue(TYPE_3D, "ShowJointForces", bEnabled, "UI")
    End Sub
    <ParameterName("Enabled", SystemBool)> _
    Public Sub Action_SetJointMomentsEnabled(bEnabled As Boolean)
        'Set the boolean
        m_LayoutManager.SetFlagValue(TYPE_3D, "ShowJointMoments", bEnabled, "UI")
    End Sub
    <ParameterName("Enabled", SystemBool)> _
    Public Sub Action_SetGlobalCOMEnabled(bEnabled As Boolean)
        'Set the boolean
        m_LayoutManager.SetFlagValue(TYPE_3D, "ShowGlobalCOM", bEnabled, "UI")
    End Sub
    <ParameterName("Enabled", SystemBool)> _
    Public Sub Action_SetForcesEnabled(bEnabled As Boolean)
        'Set the boolean
        m_LayoutManager.SetFlagValue(TYPE_3D, "ShowForces", bEnabled, "UI")
    End Sub
    ''' <summary>
    ''' The scale arrives as text.
    ''' </summary>
    <ParameterName("Scale (mm/N)", SystemString)> _
    Public Sub Action_SetForceVectorScale(iScale As String)
        ' Implicit conversion to Single uses the current culture. Text that is not a number throws
        ' InvalidCastException, which is not caught here. The same value is then stored in the
        ' layout flags and pushed to the DLL before the redraw, so both agree.
        Dim scale As Single = iScale
        m_LayoutManager.SetFlagValue(TYPE_3D, "ForceVectorScale", scale, "UI")
        EVaRT_dll_Declarations.MainDisplay_SetForceFactor(scale)
        EVaRT_dll_Declarations.MainDisplay_RequestRedraw(-1)
    End Sub

    <ParameterName("Enabled", SystemBool)> _
    Public Sub Action_SetForcePlateMomentsEnabled(bEnabled As Boolean)
        'Set the boolean
        m_LayoutManager.SetFlagValue(TYPE_3D, "ShowForceplateMoments", bEnabled, "UI")
    End Sub
    <ParameterName("Enabled", SystemBool)> _
    Public Sub Action_SetForcePlateNumbersEnabled(bEnabled As Boolean)
        'Set the boolean
        m_LayoutManager.SetFlagValue(TYPE_3D, "ShowForceplateNumbers", bEnabled, "UI")
    End Sub
    ''' <summary>
    ''' The incoming index is 1-based and converted to 0-based. An input of 0 is left at 0, so 0 and
    ''' 1 both select the first set. An input of 3 selects index 2.
    ''' </summary>
    <ParameterName("Markerset Index", SystemInt32)> _
    Public Sub Action_SelectMarkersetByIndex(iMSIndex As Integer)
        'Set the Marker set
        If iMSIndex > 0 Then iMSIndex -= 1
        SkyFunctions.swCapture_SetMainMarkerset(iMSIndex, True)
        Events.RaiseOnMainMarkerSetChanged()
    End Sub
    ''' <summary>
    ''' iMarkerset is a position in CurrentMarkerSetList. Values at or past the capture's marker-set
    ''' count are ignored without a message.
    ''' </summary>
    <ParameterName("Markerset Name", SystemInt32)> _
    Public Sub Action_SelectMarkersetByName(iMarkerset As Integer)
        If iMarkerset < EVaRT_dll_Declarations.Orion_GetNumberOfMarkerSets(CONTEXT_THIS) Then
            ' get 0 based index for DLL
            Dim iMSIndex As Integer
            iMSIndex = EVaRT_dll_Declarations.Orion_FindMarkerSetIndexByName(CONTEXT_THIS, CurrentMarkerSetList(iMarkerset))
            SkyFunctions.swCapture_SetMainMarkerset(iMSIndex, True)
        End If
    End Sub

    ''' <summary>
    ''' Same 1-based to 0-based conversion as the marker-set action: 1 and 0 both select marker 0,
    ''' and 5 selects marker 4.
    ''' </summary>
    <ParameterName("Marker Index", SystemInt32)> _
    Public Sub Action_SelectMarkerByIndex(iMarker As Integer)
        'This is an ordinal value (zero or 1 based?)
        'Set the marker
        If iMarker > 0 Then iMarker -= 1
        SkyFunctions.swMarker_SetAsSelected(iMarker)
    End Sub
    ''' <summary>
    ''' Unlike Action_SelectMarkerByIndex, the value is passed unchanged, because it is a list
    ''' position from the name combo and is already 0-based.
    ''' </summary>
    <ParameterName("Marker Name", SystemInt32)> _
    Public Sub Action_SelectMarkerByName(iMarker As Integer)
        'take care in bind event hdlr, possible list change 
        'sets wrong name
        SkyFunctions.swMarker_SetAsSelected(iMarker)
        'Refresh the tree.
        MainForm.ctlCaptureOutline.RefreshMe()
    End Sub

    ''' <summary>
    ''' iMarkerSet is a position in LocalMarkerSetList, which holds bare file names from the current
    ''' directory, so the list must be built before this runs.
    ''' </summary>
    <ParameterName("MarkerSet", SystemInt32)> _
    Public Sub Action_LoadLocalMarkerset(iMarkerSet As Integer)
        'Get the name from selected combo list index, call existing function.
        'We have an index into the names; need to look up the filename.
        Dim strFilename As String = LocalMarkerSetList(iMarkerSet)
        OrionObjectsFunctions.LoadMarkersetByName(strFilename)
        MainForm.ctlMainMarkerSetSelector.RefreshMe()
    End Sub
    <ParameterName("Replacement MarkerSet", SystemInt32)> _
    Public Sub Action_ReplaceMainMarkerset(iMarkerSet As Integer)
        'Get the name from selected combo list index, call existing function.
        'this works differently, that adds a new markerset; this one replaces the main corvid markerset
        'We have an index into the names; need to look up the filename.
        Dim strFilename As String = LocalMarkerSetList(iMarkerSet)

        ' The path is built from the current directory, the same folder UpdateLocalMarkerSetList
        ' scans.
        MarkerSetTools.ReplaceMainMarkerSet(CurDir() + System.IO.Path.DirectorySeparatorChar + strFilename)
    End Sub
    <ParameterName("MarkerSet", SystemInt32)> _
    Public Sub Action_RemoveMarkerSet(iMarkerSet As Integer)
        If iMarkerSet < EVaRT_dll_Declarations.Orion_GetNumberOfMarkerSets(CONTEXT_THIS) Then
            ' get 0 based index for DLL
            Dim iMSIndex As Integer
            iMSIndex = EVaRT_dll_Declarations.Orion_FindMarkerSetIndexByName(CONTEXT_THIS, CurrentMarkerSetList(iMarkerSet))

            ' -1 from the name lookup cancels without a message.
            If iMSIndex = -1 Then
                ' cancel operation if somehow we can't find the selected MarkerSet
                Exit Sub
            End If

            MarkerSetTools.RemoveMarkerSet(iMSIndex)
        End If
    End Sub
    Public Sub Action_RemoveSelectedMarkerSet()
        MarkerSetTools.RemoveMainMarkerSet()
    End Sub

    ''' <summary>
    ''' Marker List
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property MarkerList() As String()
        Get
            Return _MarkerList
        End Get
        Set(ByVal value As String())
            _MarkerList = value
        End Set
    End Property
    Private _MarkerList() As String
    ''' <summary>
    ''' Segment List
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property SegmentList() As String()
        Get
            Return _SegmentList
        End Get
        Set(ByVal value As String())
            _SegmentList = value
        End Set
    End Property
    Private _SegmentList() As String
    ''' <summary>
    ''' Current MarkerSet List
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property CurrentMarkerSetList() As String()
        Get
            Return _CurrentMarkerSetList
        End Get
        Set(ByVal value As String())
            _CurrentMarkerSetList = value
        End Set
    End Property
    Private _CurrentMarkerSetList() As String
    ''' <summary>
    ''' Local MarkerSet List
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property LocalMarkerSetList() As String()
        Get
            Return _LocalMarkerSetList
        End Get
        Set(ByVal value As String())
            _LocalMarkerSetList = value
        End Set
    End Property
    Private _LocalMarkerSetList() As String

    ''' <summary>
    ''' System MarkerSet List
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property SystemMarkerSetList() As String()
        Get
            Return _SystemMarkerSetList
        End Get
        Set(ByVal value As String())
            _SystemMarkerSetList = value
        End Set
    End Property
    Private _SystemMarkerSetList() As String
    ''' <summary>
    ''' When there are no events the previous list is kept, not cleared.
    ''' </summary>
    Public Sub UpdateBioEventList()
        Dim iCount As Integer = EVaRT_dll_Declarations.Events_GetNumberOfEvents()
        If iCount > 0 Then
            ReDim BioFeedEvents(iCount - 1)
            For i As Integer = 0 To iCount - 1
                ' get event name
                Dim o As Object = Nothing
                EVaRT_dll_Declarations.Events_GetEventProperty(i, "Name", o)
                BioFeedEvents(i) = CStr(o)
            Next i
        End If
    End Sub
    ''' <summary>
    ''' Pupulates the BioFeed Marker List with values 
    ''' </summary>
    Public Sub UpdateMarkerList()
        Dim iMarker As Integer
        'Gotta figure if a is set
        If EVaRT_dll_Declarations.Orion_GetMainMarkerSet(CONTEXT_THIS, 0) = -1 Then Exit Sub

        iMarker = EVaRT_dll_Declarations.Model_GetNumberOfMarkers
        ReDim MarkerList(iMarker - 1)
        Dim MarkerName As New System.Text.StringBuilder
        Dim i As Integer
        For i = 0 To iMarker - 1
            EVaRT_dll_Declarations.Model_GetMarkerName(i, MarkerName)
            MarkerList(i) = MarkerName.ToString
        Next i
    End Sub
    ''' <summary>
    ''' Pupulates the BioFeed Segment List with values
    ''' </summary>
    Public Sub UpdateSegmentList()
        Dim iSegment As Integer
        'Gotta figure if a is set
        If EVaRT_dll_Declarations.Orion_GetMainMarkerSet(CONTEXT_THIS, 0) = -1 Then Exit Sub

        iSegment = EVaRT_dll_Declarations.ModelControl_GetNumberOfSegments
        ' The count is used as upper bound, so the array has one trailing slot beyond the names,
        ' which stays Nothing.
        ReDim SegmentList(iSegment)
        Dim SegmentName As New System.Text.StringBuilder
        Dim i As Integer
        For i = 0 To iSegment - 1
            EVaRT_dll_Declarations.ModelControl_GetSegmentName(i, SegmentName)
            SegmentList(i) = SegmentName.ToString
        Next

    End Sub
    ''' <summary>
    ''' Populates the List of MarkerSets that are in the currently active capture file. 
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub UpdateCurrentMarkerSetList()
        Dim iTotalMarkerSets, i As Integer
        iTotalMarkerSets = EVaRT_dll_Declarations.Orion_GetNumberOfMarkerSets(CONTEXT_THIS)
        ReDim CurrentMarkerSetList(iTotalMarkerSets - 1)

        Dim MarkerSetName As New System.Text.StringBuilder
        For i = 0 To iTotalMarkerSets - 1
            EVaRT_dll_Declarations.Orion_GetMarkerSetName(CONTEXT_THIS, i, MarkerSetName)
            CurrentMarkerSetList(i) = MarkerSetName.ToString
        Next

    End Sub
    ''' <summary>
    ''' A  list that contains the MarkerSets in the current folder. 
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub UpdateLocalMarkerSetList()
        ' get files from user files folder
        ' these should've been installed during installation
        Try

            Dim d As New System.IO.DirectoryInfo(CurDir())

            Dim aryFi() As IO.FileInfo
            Dim fi As IO.FileInfo

            Dim iNumMarkerSets As Integer = 0
            Dim iIndex As Integer = 0

            ' GetFiles returns files in no guaranteed order. Action_LoadLocalMarkerset and
            ' Action_ReplaceMainMarkerset read positions in this list.
            ' A rebuild between choosing an entry and running the action can therefore make the
            ' same index name a different file.
            aryFi = d.GetFiles()
            For Each fi In aryFi
                ' Option Compare Text at the top of the file makes this = comparison
                ' case-insensitive, so files ending in .MARS or .Prop are counted too. The filling
                ' loop below repeats the same test. Both tests must stay identical, or the count
                ' and the filled entries drift apart.
                If (fi.Extension = ".mars") Or (fi.Extension = ".prop") Then
                    iNumMarkerSets += 1
                End If
            Next

            ' ReDim takes the upper bound, not the length, so the list gets iNumMarkerSets + 1
            ' slots. The iIndex guard fills only the first iNumMarkerSets, and the last slot stays
            ' Nothing. With three matching files the list has four entries and the fourth is
            ' Nothing.
            ReDim LocalMarkerSetList(iNumMarkerSets)

            For j As Integer = 0 To aryFi.Length - 1
                If (aryFi(j).Extension = ".mars") Or (aryFi(j).Extension = ".prop") Then
                    If iIndex < iNumMarkerSets Then
                        LocalMarkerSetList(iIndex) = aryFi(j).Name
                        iIndex += 1
                    End If
                End If
            Next

            'Refresh the control.
            MainForm.ctlMainMarkerSetSelector.RefreshMe()

        Catch ex As Exception
            MsgBox("Error refreshing the local markerset lists: " + ex.Message, MsgBoxStyle.OkOnly, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' A list that contains MarkerSets in in user files ;\UserFiles\SystemObjects
    ''' folder. MarkerSets in this folder an be loaded into Orion
    ''' ''' </summary>
    ''' <remarks></remarks>
    Public Sub UpdateSystemMarkerSetList()
        ' get files from user files folder
        ' these should've been installed during installation
        Try
            Dim uFilesDir As String = g_UserFilesDir + "\SystemObjects"
            Dim d As New System.IO.DirectoryInfo(uFilesDir)

            Dim aryFi() As IO.FileInfo
            Dim fi As IO.FileInfo

            Dim iNumMarkerSets As Integer = 0
            Dim iIndex As Integer = 0

            aryFi = d.GetFiles()
            ' Extension checks here are also case-insensitive because of Option Compare Text, and
            ' must match the test in the filling loop below.
            For Each fi In aryFi
                If (fi.Extension = ".mars") Or (fi.Extension = ".prop") Then
                    iNumMarkerSets += 1
                End If
            Next

            ' As in the local list, ReDim uses the count as upper bound, so one extra trailing
            ' slot stays Nothing. Unlike the local list, this one does not refresh any control
            ' afterwards.
            ReDim SystemMarkerSetList(iNumMarkerSets)

            For j As Integer = 0 To aryFi.Length - 1
                If (aryFi(j).Extension = ".mars") Or (aryFi(j).Extension = ".prop") Then
                    If iIndex < iNumMarkerSets Then
                        SystemMarkerSetList(iIndex) = aryFi(j).Name
                        iIndex += 1
                    End If
                End If
            Next


        Catch ex As Exception
            MsgBox("Error refreshing the local markerset lists: " + ex.Message, MsgBoxStyle.OkOnly, Nothing)
        End Try

    End Sub
    ''' <summary>
    ''' So actions like  "SelectCaptureControlTab", can offer a Select Tab Parameter
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property ActionsEnumConverter() As System.ComponentModel.EnumConverter
        Get
            Return _ActionsEnumConverter
        End Get
        Set(ByVal value As System.ComponentModel.EnumConverter)
            _ActionsEnumConverter = value
        End Set
    End Property
    Private _ActionsEnumConverter As System.ComponentModel.EnumConverter = New System.ComponentModel.EnumConverter(GetType(String))
    ''' <summary>
    ''' Selection order should match Enum. The visible text will match this combo as well
    ''' </summary>
    Public ReadOnly Property CaptureControlTabs() As String()
        Get
            Return _CaptureControlTabs
        End Get
    End Property
    ''' <summary>
    ''' Every entry, with its spaces removed, must be a member name of CaptureControlTab.
    ''' </summary>
    Private _CaptureControlTabs As String() = {"Markers", "VMarkers", "Links", "Segments", "Rigid Subsets", "UMarkers"}

    <ParameterName("Select Tab", SystemString)> _
    Public Sub Action_SelectCaptureControlTab(iTab As Integer)

        'Mapping is needed from the Action combo a raw number to the enum values
        'so leverage the console's save/load code:

        Dim strTab As String = CaptureControlTabs(iTab)
        ' remove spaces so the text matches the enum member names
        strTab = strTab.Replace(" ", "")
        ' The combo position picks text from CaptureControlTabs, which is mapped to the enum by
        ' name, not by position. Spaces are removed, so "Rigid Subsets" becomes RigidSubsets,
        ' which is 21. Enum.Parse is case-sensitive here, so the list text must match the member
        ' names exactly apart from spaces. An unknown name throws ArgumentException and an
        ' out-of-range iTab throws IndexOutOfRangeException.
        Dim enumTab As CaptureControlTab = CType([Enum].Parse(GetType(CaptureControlTab), strTab), CaptureControlTab)

        MainForm.ctlCaptureOutline.SetSelectedType(enumTab)

    End Sub
    ''' <summary>
    ''' The values are not consecutive (RigidSubsets is 21, UMarkers is 7), so a tab's position in
    ''' CaptureControlTabs never equals its value. The mapping goes through the member names only.
    ''' </summary>
    Public Enum CaptureControlTab
        Markers = 1
        VMarkers = 2
        Links = 3
        Segments = 4  'not in the UI?
        RigidSubsets = 21
        UMarkers = 7
    End Enum
    ''' <summary>
    ''' iMarkerset is a position in SystemMarkerSetList.
    ''' </summary>
    <ParameterName("Markerset Name", SystemInt32)> _
    Public Sub Action_CopyMarkersetFromSysObjectsByName(iMarkerset As Integer)

        'take care in bind event hdlr, possible list change 
        'sets wrong name
        Dim strMarkerSetName As String = SystemMarkerSetList(iMarkerset)
        OrionObjectsFunctions.CopyMarkersetByNameToLocalDirectory(strMarkerSetName)
        OrionObjectsFunctions.RefreshMe()
    End Sub

    <ParameterName("Markerset Name", SystemString)> _
    Public Sub Action_SaveMarkerset(strName As String)
        OrionObjectsFunctions.SaveMarkersetByName(strName)
    End Sub

    ''' <summary>
    ''' LiveMode Actions
    ''' </summary>
    <ParameterName("Capture File", SystemString)> _
    Public Sub Action_LoadCapture(strCaptureFile As String)
        ' load said capture
        'Lots to it

        ' Case 1: "New Setup" resets and starts in LIVE
        ' Then loads a CAP and it should be read from it to set the VDF. This supported by string below that does this.

        SkyFunctions.swCapture_Load(strCaptureFile, True, False)
    End Sub
    <ParameterName("Capture File", SystemString)> _
    Public Sub Action_LoadCaptureLive(strCaptureFile As String)
        ' load said capture while in LIVE mode (originally from livesession menu item)

        SkyFunctions.swCapture_LoadLive(strCaptureFile, True)
    End Sub
    <ParameterName("Project File", SystemString)> _
    Public Sub Action_ExportProject(strFilename As String)
        'This action exports the project to a file

        SkyFunctions.swExport_Project(strFilename)

    End Sub
    <ParameterName("File Name", SystemString)> _
    <ParameterName("Zip Package", SystemBool)> _
    Public Sub Action_Package(strFilename As String, bZip As Boolean)

        'grab status of zip flag from KallDirector
        SkyFunctions.swCapture_Package(strFilename, bZip)

    End Sub
    <ParameterName("File Name", SystemString)> _
    Public Sub Action_Trim(strFilename As String)
        'Look in KallDirector to see if the file should be trimmed.
        '5.2 This is only used internal to Package, and this same thing happens anyway.
        '    (It is also automatic, not selectable.)
        SkyFunctions.swCapture_Trim(strFilename)
    End Sub

    <ParameterName("File Name", SystemString)> _
    Public Sub Action_LoadEventDefs(strFilename As String)
        'We can get info from the console code.
        MainForm.mnuLoadEventDefinitions(strFilename)
    End Sub
    <ParameterName("Enabled", SystemBool)> _
    Public Sub Action_SetShow3dMarkers(bEnabled As Boolean)
        frm3DPopup.CheckMarkers.Checked = bEnabled
    End Sub
    <ParameterName("Enabled", SystemBool)> _
    Public Sub Action_SetShow3dLinks(bEnabled As Boolean)
        frm3DPopup.CheckLinks.Checked = bEnabled
    End Sub
    <ParameterName("Enabled", SystemBool)> _
    Public Sub Action_SetShow3dMarkerSetNames(bEnabled As Boolean)
        frm3DPopup.CheckMarkerSetNames.Checked = bEnabled 'or checked
    End Sub
    <ParameterName("Enabled", SystemBool)> _
    Public Sub Action_SetShow3dMarkerNumbers(bEnabled As Boolean)
        frm3DPopup.CheckMarkerNumbers.Checked = bEnabled
    End Sub
    <ParameterName("Enabled", SystemBool)> _
    Public Sub Action_SetShow3dMarkerNames(bEnabled As Boolean)
        frm3DPopup.CheckMarkerNames.Checked = bEnabled
    End Sub
    <ParameterName("Enabled", SystemBool)> _
    Public Sub Action_SetShow3dTrajectory(bEnabled As Boolean)
        frm3DPopup.CheckTrajectories.Checked = bEnabled
    End Sub
    <ParameterName("Enabled", SystemBool)> _
    Public Sub Action_SetShow3dVirtualMarkers(bEnabled As Boolean)
        frm3DPopup.CheckVirtualMarkers.Checked = bEnabled
    End Sub
    <ParameterName("Enabled", SystemBool)> _
    Public Sub Action_SetShow3dUnnamedMarkers(bEnabled As Boolean)
        frm3DPopup.CheckUnnamedMarkers.Checked = bEnabled
    End Sub
    <ParameterName("Enabled", SystemBool)> _
    Public Sub Action_SetShow3dSkeleton(bEnabled As Boolean)
        frm3DPopup.CheckSkeleton.Checked = bEnabled
    End Sub
    <ParameterName("Enabled", SystemBool)> _
    Public Sub Action_SetShow3dSkin(bEnabled As Boolean)
        frm3DPopup.CheckSkin.Checked = bEnabled
    End Sub
    <ParameterName("Enabled", SystemBool)> _
    Public Sub Action_SetShow3dSkeletonAxes(bEnabled As Boolean)
        frm3DPopup.CheckSkeletonAxes.Checked = bEnabled
    End Sub
    <ParameterName("Enabled", SystemBool)> _
    Public Sub Action_SetShow3dForces(bEnabled As Boolean)
        frm3DPopup.CheckForces.Checked = bEnabled
    End Sub
    <ParameterName("Enabled", SystemBool)> _
    Public Sub Action_SetShow3dBackCalc(bEnabled As Boolean)
        frm3DPopup.CheckBackCalcMarkers.Checked = bEnabled
    End Sub
    <ParameterName("Enabled", SystemBool)> _
    Public Sub Action_SetShow3dModelPose(bEnabled As Boolean)
        frm3DPopup.cbModelPose.Checked = bEnabled
    End Sub
    <ParameterName("Enabled", SystemBool)> _
    Public Sub Action_SetShowViewKeepCentered(bEnabled As Boolean)
        frm3DPopup.CheckKeepCentered.Checked = bEnabled
    End Sub
    <ParameterName("Enabled", SystemBool)> _
    Public Sub Action_SetShowViewMirrored(bEnabled As Boolean)
        frm3DPopup.CheckMirrored.Checked = bEnabled
    End Sub
    <ParameterName("Enabled", SystemBool)> _
    Public Sub Action_SetShowViewAutoRotate(bEnabled As Boolean)
        frm3DPopup.CheckAutoRotate.Checked = bEnabled
    End Sub
    <ParameterName("Enabled", SystemBool)> _
    Public Sub Action_SetShowViewRelativeViewing(bEnabled As Boolean)
        frm3DPopup.CheckRelativeViewing.Checked = bEnabled
    End Sub
    ''' <summary>
    ''' The other two offsets are read first and written back unchanged, so only one axis changes.
    ''' Integer offsets widen to Single on the call.
    ''' </summary>
    <ParameterName("Segment", SystemInt32)> _
    <ParameterName("Rx", SystemInt32)> _
    Public Sub Action_SetSegmentXOffset(iSegment As Integer, xOff As Integer) 'This may take more pieces. In Calwiz, its rx, ry, rz, shr, shl, prnt
        'Join the values together again to call the DLL function. This DLL function should be used many other places in the UI

        Dim x, y, z As Single
        EVaRT_dll_Declarations.Segro_GetSegmentOffsets(iSegment, x, y, z)

        EVaRT_dll_Declarations.Segro_SetSegmentOffsets(iSegment, xOff, y, z)
    End Sub

    <ParameterName("Segment", SystemInt32)> _
    <ParameterName("Ry", SystemInt32)> _
    Public Sub Action_SetSegmentYOffset(iSegment As Integer, yOff As Integer)
        ' Same read-then-write pattern as the X offset, keeping X and Z.
        Dim x, y, z As Single
        EVaRT_dll_Declarations.Segro_GetSegmentOffsets(iSegment, x, y, z)

        EVaRT_dll_Declarations.Segro_SetSegmentOffsets(iSegment, x, yOff, z)
    End Sub
    <ParameterName("Segment", SystemInt32)> _
    <ParameterName("Rz", SystemInt32)> _
    Public Sub Action_SetSegmentZOffset(iSegment As Integer, zOff As Integer)
        ' Same read-then-write pattern, keeping X and Y.
        Dim x, y, z As Single
        EVaRT_dll_Declarations.Segro_GetSegmentOffsets(iSegment, x, y, z)

        EVaRT_dll_Declarations.Segro_SetSegmentOffsets(iSegment, x, y, zOff)
    End Sub
    ''' <summary>
    ''' The DLL returns the multiplier it actually applied, which may differ from the request; the
    ''' text box shows the returned value.
    ''' </summary>
    <ParameterName("Multiple of Frame Rate", SystemInt32)> _
    Public Sub Action_SetAnalogRateMultiplier(iMultiple As Integer)
        ' Normally the Analog rate is equal to the frame rate.
        ' However, many times the board used to gather analog input data can gather data at a much faster data rate.
        ' Here we allow the user to select a lower faster rate at a multiple of the frame rate.

        iMultiple = EVaRT_dll_Declarations.Analog_SetSampleRate2(1, iMultiple)
        MainForm.ctlAnalogPanel.MyTextEdit_SampleRateMultiple.SetText(CStr(iMultiple))
        MainForm.RefreshStatusBar()
    End Sub
    ''' <summary>
    ''' Order matters. The shutter speed is read before the frame rate changes so a forced shutter
    ''' change can be detected afterwards. The DLL returns the rate it actually applied, and that
    ''' value is shown. The current analog setting is then applied again, and if the DLL cannot keep
    ''' it the multiplier falls back to 1 with a message. On any exception the text box is reset to
    ''' the DLL's current frame rate.
    ''' </summary>
    <ParameterName("Frame Rate", SystemInt32)> _
    Public Sub Action_SetFrameRate(iFrameRate As Integer)


        'The _SetValue is Shared for the set function.
        'Developer note. This function was previously named Action_SetCameraFrameRate.
        'This code used to call the Gemini code for all connected cameras now this function
        'calls the Eagle_SetFrameRate function. Strictly speaking that should be a DLL function 
        'since we want Gemini code to be independent from Cortex, but I haven't come across 
        'the Gemini headers yet to create  suitable function headers so at the moment for simplicity
        'we will use the Eagle_SetFrameRate funtion

        'I left the existing call to Action_SetCameraFrameRate(iCameraFrameRate) to prevent
        'any changes to existing code.
        '
        ' maybe could do something with set camera frame rate for each camera -
        ' 	could send a string that would be camera information

        ' this also gets called from the BF
        'Origionally we had Action_SetCameraFrameRate, there was an alternative method for setting cameraframe rates 
        'which was replaced by a visual slider, SetFrameRate is being called from that sliders event handler but still needs to work with the BF

        'Having said that you want to ,make sure this call is as efficent as possible as it will be used on a frame by 
        'frame basis in Live Mode if you change parameters within custom events

        Dim frame_rate As Single
        Dim iBitRate, iSampleRate, iSetSampleRate, iShutterSpeed, iSetShutterSpeed As Integer

        Try
            frame_rate = iFrameRate
            iShutterSpeed = EVaRT_dll_Declarations.Eagle_GetShutterSpeed()
            'Now we have a single for the  frame rate
            frame_rate = EVaRT_dll_Declarations.Eagle_SetFrameRate(frame_rate)

            MainForm.RefreshStatusBar()
            MainForm.ctlCamerasPanel.MyTextEditEagleFrameRate.SetText(CStr(frame_rate))

            'then add sampleRate code as before
            EVaRT_dll_Declarations.Analog_GetSampleRate2(iBitRate, iSampleRate)
            iSetSampleRate = EVaRT_dll_Declarations.Analog_SetSampleRate2(1, iSampleRate)

            ' A different return means the DLL could not keep the previous analog rate at the new
            ' frame rate.
            If Not iSetSampleRate = iSampleRate Then
                MsgBox("The Analog Sample Rate is too high." + vbCr + _
                       "It is being modified to match the camera rate.", MsgBoxStyle.OkOnly, Nothing)
                EVaRT_dll_Declarations.Analog_SetSampleRate2(1, 1)
            End If

            MainForm.ctlAnalogPanel.RefreshMe()
            MainForm.RefreshStatusBar()

            iSetShutterSpeed = EVaRT_dll_Declarations.Eagle_GetShutterSpeed()

            ' Compares the shutter speed before and after, so the message appears only when
            ' setting the frame rate changed it.
            If Not iShutterSpeed = iSetShutterSpeed Then
                MsgBox("The shutter speed has been changed to enable this frame rate", MsgBoxStyle.OkOnly, Nothing)
            End If

            ' redraw 2D and 3D views because masks may've changed, camera rays, FOV may need to be redrawn
            EVaRT_dll_Declarations.MainDisplay_RequestRedraw(-1)

        Catch ex As Exception
            MessageBox.Show("EagleFrameRateText_Change event exception thrown " + ex.ToString)
            'reset the value in the textbox to the dll value
            MainForm.ctlCamerasPanel.MyTextEditEagleFrameRate.SetText(CStr(EVaRT_dll_Declarations.Eagle_GetFrameRate()))
        End Try


    End Sub

    Public Sub Action_ExportGraphDataFileRange()
        GraphProperties.SaveGraphData(True)

    End Sub
    Public Sub Action_ExportGraphDataFile()
        GraphProperties.SaveGraphData(False)
    End Sub
    ''' <summary>
    ''' The file is located relative to the executable's folder, not the current directory.
    ''' m_DescFilename is set before loading, the scripts are registered after the refresh, and
    ''' errors go to the console only. The batting and pitching actions below follow the same steps.
    ''' </summary>
    Public Sub Action_LoadGaitGraphsFile()
        Try
            Dim gaitgraphfn As String = IO.Path.GetDirectoryName(Application.ExecutablePath) + "\Applications\Gait\Gait.graphs"

            g_GraphProperties.m_DescFilename = gaitgraphfn

            ' import filename into string that we can pass to DLL
            EVaRT_dll_Declarations.UserGraphs_Load(gaitgraphfn)

            ' refresh list of scripts (especially if they were loaded from vdf file)
            GraphProperties.RefreshMe()

            ' register scripts that can be run
            GraphProperties.RegisterScripts()

            ' force Post mode graph redraw
            MainForm.RedrawGraphics(TYPE_PRESENTATION_GRAPHS, 0)

        Catch ex As Exception
            Console.Write(ex.ToString)
        End Try
    End Sub
    Public Sub Action_LoadBatGraphsFile()
        Try
            Dim batgraphfn As String = IO.Path.GetDirectoryName(Application.ExecutablePath) + "\Applications\BattingTrak\baseballswing.graphs"

            g_GraphProperties.m_DescFilename = batgraphfn

            ' import filename into string that we can pass to DLL
            EVaRT_dll_Declarations.UserGraphs_Load(batgraphfn)

            ' refresh list of scripts (especially if they were loaded from vdf file)
            GraphProperties.RefreshMe()

            ' register scripts that can be run
            GraphProperties.RegisterScripts()

            ' force Post mode graph redraw
            MainForm.RedrawGraphics(TYPE_PRESENTATION_GRAPHS, 0)

        Catch ex As Exception
            Console.Write(ex.ToString)
        End Try
    End Sub
    Public Sub Action_LoadPitchGraphsFile()
        Try
            Dim pitchgraphfn As String = IO.Path.GetDirectoryName(Application.ExecutablePath) + "\Applications\PitchTrak\pitching.graphs"
            g_GraphProperties.m_DescFilename = pitchgraphfn

            ' import filename into string that we can pass to DLL
            EVaRT_dll_Declarations.UserGraphs_Load(pitchgraphfn)

            ' refresh list of scripts (especially if they were loaded from vdf file)
            GraphProperties.RefreshMe()

            ' register scripts that can be run
            GraphProperties.RegisterScripts()

            ' force Post mode graph redraw
            MainForm.RedrawGraphics(TYPE_PRESENTATION_GRAPHS, 0)

        Catch ex As Exception
            Console.Write(ex.ToString)
        End Try

    End Sub
    ''' <summary>
    ''' Connect to All the available cameras 
    ''' </summary>
    Public Sub Action_ConnectToCameras()
        MainForm.ctlLiveModeDashBoard.ConnectToCameras()
    End Sub

End Module
