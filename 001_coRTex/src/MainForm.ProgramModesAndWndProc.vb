Option Compare Text

Imports System.Text
Imports coRTex.GlobalScope
Imports DevComponents.DotNetBar

Partial Friend Class MainForm
    Inherits SmartForm               'The base class

#Region "====== PUBLIC VARIABLES ======"
    'Public variables ====================================================================

    Public Shared m_StartupProgramMode As Integer = 0

#End Region

#Region "====== PROGRAM MODES ======"
    'Program modes =============================================================================================
    '
    '       1 = Live mode
    '       2 = Post Processing mode
    '       3 = Presentation mode
    '
    'See SetProgramMode() below for more information.
    '

    Public Sub SetProgramMode(ByVal ProgramMode As Integer)

        ' Same mode: nothing is hidden, rebuilt or raised.
        If (ProgramMode = g_ProgramMode) Then
            Return
        End If

        ' Captured before g_ProgramMode is overwritten, so it tells whether the previous mode was
        ' presentation (3).
        Dim PlayerMode As Boolean = (g_ProgramMode = PRESENTATIONMODE)

        Try
            'Remember to re-set all new graphics information after changing modes here!
            GraphicsDisplay_Misc.DisableGraphics()

            ' Must pair with ResumeLayout below and in the catch, or the form stays suspended.
            Me.SuspendLayout()

            'Modes changed
            g_ProgramMode = ProgramMode

            'Hide or show the Live floater Form depending on the program mode
            If (ProgramMode <> LIVEMODE) Then
                g_LiveFloater.Hide()
            Else
                g_LiveFloater.Show()
            End If

            'Hide or show the Post floater Form depending on the program mode
            If (ProgramMode <> POSTPROCESSMODE) Then
                g_PostFloater.Hide()
            Else
                g_PostFloater.Show()
                If PlayerMode Then
                    ' Presentation leaves post selection at 0 with only the composer tab. Index 1
                    ' is the composer in the rebuilt post bar (X panel is 0), so the composer
                    ' stays selected after leaving presentation.
                    m_iSelectedControl(1) = 1
                End If
            End If

            'Hide the composer
            g_ComposerFloater.Hide()

            m_ProgramModeSwitch.RefreshMe(g_ProgramMode)

            NewSubject.RefreshMe()

            AdjustLayoutForMode()

            m_LayoutManager.RestoreLayout(-1)

            ctlMainMarkerSetSelector.RefreshFreezeThaw()

            Me.ResumeLayout()

            ' Runs after ResumeLayout so the video window is fitted to final sizes before graphics
            ' are re-enabled.
            ViewVideo_RefitWindow()
            GraphicsDisplay_Misc.EnableGraphics()

            RefreshStatusBar()              'Re-enables status bar as necessary

            ' Raised last, once the new layout is visible and graphics are enabled.
            coRTex.Events.RaiseOnProgramModeChanged(g_ProgramMode)

        Catch ex As Exception
            ' g_ProgramMode keeps the new value here. Layout and graphics are resumed so the form
            ' is not left frozen.
            MessageBox.Show("SetProgramMode: " + ex.ToString)
            Me.ResumeLayout()
            GraphicsDisplay_Misc.EnableGraphics()
        End Try

    End Sub

    'Program modes =====================================================================
    'See also SetProgramMode() above for many more comments.
    Public Sub AdjustLayoutForMode()

        ' Any other mode value changes no visibility, and the capture menu items below are
        ' disabled.
        Select Case g_ProgramMode

            Case LIVEMODE
                'Live mode setup

                'Make sure everything is on the screen that should be!
                Me.MenuStripMainForm.Show()
                Me.PanelTop.Show()
                Me.SplitMainLeft.Show()
                ' Removing a control the collection does not hold does nothing, so this is safe on
                ' the first entry into live mode.
                Me.PanelMainMiddle.Controls.Remove(GlobalScope.PresentationControl1)

                MainDisplay_ShowingLiveData()

                Me.PPToolStrip.RequestVisible(False)
                Me.LiveToolStrip.RequestVisible(True)

                ' Paused before hiding so post playback does not continue behind the live layout.
                Me.ctlPostProcessDashBoard.Pause()
                Me.ctlPostProcessDashBoard.Hide()
                Me.ctlSelectFrames.Hide()

                ' move the live splitter back
                ExpandableSplitterManager.RestoreFromInfo("LiveSplit")

                'Make sure proper tab is selected and active tab bars are shown
                UpdateLiveTabs()

                'Show the appropriate dashboards
                Me.ctlLiveModeDashBoard.Width = Me.PanelVertical.Width
                Me.ctlLiveModeDashBoard.Show()

                'Tear off tab panels
                Me.LiveModeTabs_TearoffPanel.Show()
                Me.PPTabs_TearoffPanel.Hide()

                ' hide the return to cortex button
                Me.btnReturnToCortex.Hide()

            Case GlobalScope.POSTPROCESSMODE
                'Post Processing mode setup
                Me.MenuStripMainForm.Show()
                Me.PanelTop.Show()
                Me.SplitMainLeft.Show()
                Me.PanelMainMiddle.Controls.Remove(GlobalScope.PresentationControl1)

                'Make sure everything is on the screen that should be!
                MainDisplay_ShowingLoadedTracks()

                PPToolStrip.RequestVisible(True)
                LiveToolStrip.RequestVisible(False)

                Me.ctlLiveModeDashBoard.Hide()

                ' move the post splitter back
                ExpandableSplitterManager.RestoreFromInfo("PostSplit")

                'Make sure proper tab is selected and active tab bars are shown
                UpdatePostTabs()

                Me.ctlSelectFrames.Show()
                Me.ctlPostProcessDashBoard.Show()

                'Tear off tab panels
                Me.LiveModeTabs_TearoffPanel.Hide()
                Me.PPTabs_TearoffPanel.Show()

                ' hide the return to cortex button
                Me.btnReturnToCortex.Hide()

            Case PRESENTATIONMODE
                'Presentation mode setup

                'Make sure everything is on the screen that should be!
                MainDisplay_ShowingLoadedTracks()

                PPToolStrip.RequestVisible(False)

                Me.ctlLiveModeDashBoard.Hide()
                Me.ctlPostProcessDashBoard.Show()           'Use the same post dashboard for both

                Me.MenuStripMainForm.Hide()
                Me.PanelTop.Hide()                          'Now OK because Presentation layout takes place of main form
                Me.SplitMainLeft.Hide()
                Me.btnReturnToCortex.Show()

                Me.SplitMainLeft.Expanded = False

                'The PresentationControl is docked on
                'the form, rather than independent to the form
                Me.PanelMainMiddle.Controls.Add(GlobalScope.PresentationControl1, 0, 0)
                If (PLAYER_MODE_STANDALONE) Then
                    ' Order matters: each button takes the previous Left of its neighbour before
                    ' that neighbour moves, shifting them one slot to replace the removed return
                    ' button.
                    GlobalScope.PresentationControl1.btnTemplate.Left = GlobalScope.PresentationControl1.ButtonNextFrame.Left
                    GlobalScope.PresentationControl1.ButtonNextFrame.Left = GlobalScope.PresentationControl1.ButtonPrevFrame.Left
                    GlobalScope.PresentationControl1.ButtonPrevFrame.Left = GlobalScope.PresentationControl1.buttonReturn.Left
                    GlobalScope.PresentationControl1.Controls.Remove(GlobalScope.PresentationControl1.buttonReturn)
                End If

                GlobalScope.PresentationControl1.Dock = DockStyle.Fill
                'Buttons are no longer children of Presentation Control; they are moved to slide panel
                GlobalScope.PresentationControl1.RemoveSlideButtons()
                GlobalScope.PresentationControl1.AddSlideButtons()
                GlobalScope.PresentationControl1.BringToFront()
                GlobalScope.PresentationControl1.Refresh()

                GlobalScope.PresentationControl1.Show()

                'Force the analysis display form to update
                AnalysisForm.RefreshMe()

                UpdatePresTabs()

        End Select

        ' Saving, packaging, trimming and closing a capture are enabled only in post mode, not in
        ' presentation.
        Dim PostProcessMode As Boolean = (g_ProgramMode = GlobalScope.POSTPROCESSMODE)

        Me.mnuSaveCapture.Enabled = PostProcessMode
        Me.mnuSaveCaptureAs.Enabled = PostProcessMode
        Me.mnuPackageCapture.Enabled = PostProcessMode
        Me.mnuTrimCaptureWithOptions.Enabled = PostProcessMode
        Me.mnuCloseCapture.Enabled = PostProcessMode

        Me.ctlMainMarkerSetSelector.RefreshMe()

        Me.ctlCaptureOutline.RefreshMe()

        Me.ctlLoadCaptureHelper.RefreshMe()

        TrackingObjectsForm.OrionObjects1.RefreshMe()

        RefreshCaption()

    End Sub

#End Region

    ' ============================================================================================
    '       Method To Update The Live / PostProcessing / Presentation Tab Bars
    '       This one method updates all of them so they jive
    ' ============================================================================================
    Public Sub UpdatePanelTabs()
        'Update all three tab bars here so that they match each other
        ' The bar of the active mode is rebuilt last so it keeps the shared panels. UpdatePresTabs
        ' rebuilds PPTabs too, so it runs only in presentation mode.
        If (g_ProgramMode = LIVEMODE) Then
            UpdatePostTabs()
            UpdateLiveTabs()
        Else
            UpdateLiveTabs()
            UpdatePostTabs()
            If (g_ProgramMode = PRESENTATIONMODE) Then
                UpdatePresTabs()
            End If
        End If
    End Sub

    ' ============================================================================================
    '       Method To Update The Live Tab Bar (Needs To Be An Object For Plugins)
    ' ============================================================================================
    Public Sub UpdateLiveTabs()
        Try
            ' Read before the tabs are cleared and written back after they are re-added, so
            ' anything that changes it during the rebuild is overwritten.
            Dim SelectedTab As Integer = m_iSelectedControl(0)

            ' Clears only TabItems; panels stay in Controls, hence the Contains check in
            ' MakePanelAvailable.
            Me.LiveModeTabs.Tabs.Clear()                    'Remove all the tabs

            MakePanelAvailable(LiveModeTabs, ctlCamerasPanel, My.Resources.strCamerasTab)                'Cameras
            MakePanelAvailable(LiveModeTabs, ctlAnalogPanel, My.Resources.strAnalogTab)                  'Analog
            MakePanelAvailable(LiveModeTabs, ctlDevicesPanel, My.Resources.strDevicesTab)                'Devices
            ' The licence decides whether this tab exists, so later tab indices shift by one and a
            ' saved index may then select a different panel.
            If IsCameraTrackerLicensed() Then
                MakePanelAvailable(LiveModeTabs, ctlCameraTrackerPanel, My.Resources.strCamTrakTab)

            End If
            MakePanelAvailable(LiveModeTabs, ctlWorkflowPanel, "Workflow")

            'Add Panels from plugins
            Dim PluginPanel As cPlugin

            ' Enabled plugin panels are appended after the built-in tabs in GetPanelPlugins order;
            ' disabled ones are detached and hidden.
            For Each PluginPanel In m_PluginManager.GetPanelPlugins()
                If (m_PluginManager.GetPluginEnabledForLive(PluginPanel.Name)) Then
                    MakePanelAvailable(LiveModeTabs, PluginPanel.Instance, PluginPanel.Name)
                Else
                    MakePanelUnavailable(LiveModeTabs, PluginPanel.Instance)
                End If
            Next

            m_iSelectedControl(0) = SelectedTab

            ' An out-of-range index falls back to the first tab. Example: index 6 with 5 tabs
            ' becomes 0. Negative values are not checked.
            If (m_iSelectedControl(0) >= LiveModeTabs.Tabs.Count) Then
                m_iSelectedControl(0) = 0
            End If

            LiveModeTabs.SelectedTabIndex = CInt(m_iSelectedControl(0))
            LiveModeTabs.Refresh()
            PanelHelp.RefreshMe()
        Catch ex As Exception
            MessageBox.Show("UpdateLiveTabs Error: " + ex.ToString)
            ' Restores the state SetProgramMode suspended, so a failure there does not leave
            ' layout suspended or graphics off.
            Me.ResumeLayout()
            GraphicsDisplay_Misc.EnableGraphics()
        End Try

    End Sub

    ' ============================================================================================
    '       Method To Update The Post Processing Tab Bar (Needs To Be An Object For Plugins)
    ' ============================================================================================
    Public Sub UpdatePostTabs()
        Try

            Dim SelectedTab As Integer = m_iSelectedControl(1)

            Me.PPTabs.Tabs.Clear()                       'Rebuild tabs

            ' The X panel is always index 0 and the composer index 1, which SetProgramMode relies
            ' on when leaving presentation.
            MakePanelAvailable(PPTabs, ctlXPanel, My.Resources.strXTab)

            MakePanelAvailable(PPTabs, ctlMotionComposer, My.Resources.strComposerTab)                 'Composer
            If IsCameraTrackerLicensed() Then
                MakePanelAvailable(PPTabs, ctlCameraTrackerPanel, My.Resources.strCamTrakTab)

            End If

            MakePanelAvailable(PPTabs, ctlWorkflowPanel, "Workflow")

            ' Mode 1 is used for post; UpdatePresTabs sets 2.
            ctlMotionComposer.SetMode(1)

            'Add Post Processing Panels from plugins
            Dim PluginPanel As cPlugin

            For Each PluginPanel In m_PluginManager.GetPanelPlugins()
                If (m_PluginManager.GetPluginEnabledForPost(PluginPanel.Name)) Then
                    MakePanelAvailable(PPTabs, PluginPanel.Instance, PluginPanel.Name)
                Else
                    MakePanelUnavailable(PPTabs, PluginPanel.Instance)
                End If
            Next

            'Now that everything is added, restore selected tab
            m_iSelectedControl(1) = SelectedTab

            If (m_iSelectedControl(1) >= PPTabs.Tabs.Count) Then
                m_iSelectedControl(1) = 0
            End If

            PPTabs.SelectedTabIndex = CInt(m_iSelectedControl(1))
            PPTabs.Refresh()
            PanelHelp.RefreshMe()
        Catch ex As Exception
            MessageBox.Show("UpdatePostTabs Error: " + ex.ToString)
            Me.ResumeLayout()
            GraphicsDisplay_Misc.EnableGraphics()
        End Try
    End Sub

    ' ============================================================================================
    '       Method To Update The Presentation Tab Bar (Needs To Be An Object For Plugins)
    ' ============================================================================================
    Public Sub UpdatePresTabs()
        Try
            ' Presentation reuses PPTabs, discarding the post tabs; the selected index is not
            ' saved and always resets to 0.
            Me.PPTabs.Tabs.Clear()

            MakePanelAvailable(PPTabs, ctlMotionComposer, My.Resources.strComposerTab)
            ctlMotionComposer.SetMode(2)

            'Now that everything is added, select the first tab
            m_iSelectedControl(1) = 0

            PPTabs.SelectedTabIndex = CInt(m_iSelectedControl(1))
            PPTabs.Refresh()

            PanelHelp.RefreshMe()
        Catch ex As Exception
            MessageBox.Show("UpdatePresTabs Error: " + ex.ToString)
            Me.ResumeLayout()
            GraphicsDisplay_Misc.EnableGraphics()
        End Try
    End Sub

    ' ============================================================================================
    '       Method To Add Panel Control To Cortex Tab Bar
    ' ============================================================================================
    Private Sub MakePanelAvailable(ByVal Tabs As DevComponents.DotNetBar.TabControl, ByVal panel As UserControl, ByVal PanelName As String)
        Dim ti As TabItem
        ti = New TabItem()
        ti.Text = PanelName
        'Don't display "AssistantPanel" in the tabs!
        If PanelName = "AssistantPanel" Then ti.Text = My.Resources.strAssistantPanelTab
        Tabs.Tabs.Add(ti)
        ' The same UserControl can be offered on both LiveModeTabs and PPTabs (camera tracker,
        ' workflow). A control has one parent, so adding it here moves it away from the other tab
        ' control. The last bar rebuilt keeps it.
        If Not Tabs.Controls.Contains(panel) Then
            Tabs.Controls.Add(panel)
        End If
        ti.AttachedControl = panel
        panel.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        panel.Dock = DockStyle.Fill
        ' Undoes the hiding done by MakePanelUnavailable.
        panel.Visible = True
    End Sub

    ' ============================================================================================
    '       Method To Remove Panel Control From Cortex Tab Bar
    ' ============================================================================================
    Private Sub MakePanelUnavailable(ByVal Tabs As DevComponents.DotNetBar.TabControl, ByVal panel As UserControl)
        If Tabs.Controls.Contains(panel) Then
            Tabs.Controls.Remove(panel)
        End If
        ' Hidden even when the panel was not a child of this tab control.
        panel.Visible = False
    End Sub

    ' ============================================================================================
    '   Default_Data_Directory
    '       Returns the default data directory
    ' ============================================================================================
    Public ReadOnly Property DefaultDataDirectory() As String
        Get
            ' The Data folder at the root of the current drive (C:\Data on Windows, /Data under Mono);
            ' no setting is read.
            Return System.IO.Path.GetFullPath("\Data")
        End Get
    End Property

    ' ============================================================================================
    '   Main
    ' ============================================================================================
    Public Sub Main(ByVal cmdArgs() As String)
        MessageBox.Show("main")
    End Sub

    ' ============================================================================================
    '   WndProc:
    '           This handles the program's window messages
    ' ============================================================================================
    Protected Overrides Sub WndProc(ByRef m As Message)

        Try
            ' Handled before the g_bInit check so splash progress shows during startup. Handling
            ' does not return here, so the message continues below.
            If (m.Msg = WM_SPLASH_SUBSTATUS) Then
                Dim sMsgText As New StringBuilder(256)
                If (m.LParam <> IntPtr.Zero) Then
                    'Convert the C++ string to a VB.NET string
                    ConvertToString(m.LParam, sMsgText)
                    'Report the status of the program load progress.
                    SplashScreen.SetLoadSubStatus(sMsgText.ToString)
                End If
            End If

            'It's possible we're sending messages to ourselves before we've initialized so protect vars.
            If (g_bInit = False) Then
                ' Before init only WM_STRING reaches the handlers below; every other message, WM_SPLASH_SUBSTATUS
                ' included, goes straight to the base class.
                If (m.Msg = WM_STRING) Then      'Not sure this really needs to be here, so make sure, before removing!
                    ' do nothing
                Else
                    MyBase.WndProc(m)
                    Return
                End If
            End If

            'If we're closing, ignore all messages
            If (m_bExiting) Then
                ' While exiting, custom messages are not acted on, only passed to the base class.
                MyBase.WndProc(m)
                Return
            End If

            ' Check the update request for application control
            If (ApplicationControl.GetCurrentApplication() <> ApplicationControl.Applications.Cortex) Then
                ' ApplicationControl sees the message first, but handling continues below as well.
                ApplicationControl.HandleWndProc(m)
            End If

            'Handle messages here
            Select Case (m.Msg)
                'Catch and ignore scroll from the C++ that's coming in.
                Case 1048        'Mouse wheel causes this message.
                    'do nothing

                Case 1047
                    ' When the updating of datadispatcher is finished
                    PostProcessTools.PPT_UpdateDisplays()

                Case WM_REQUEST_REDRAW  ' Function: this is trying to trigger redrawgraphics from the c++
                    ' Coalesces redraw requests: one WM_DO_REDRAW is posted per (WParam, LParam) pair
                    ' until that WM_DO_REDRAW clears the flag. Both values index m_bWaitingForRedraw, so
                    ' they must lie within its bounds or the outer catch reports the exception.
                    If (m_bWaitingForRedraw(CInt(m.WParam), CInt(m.LParam)) = False) Then
                        'Rebuild geometry then redraw
                        m_bWaitingForRedraw(CInt(m.WParam), CInt(m.LParam)) = True
                        PostMessage(Me.Handle, WM_DO_REDRAW, CInt(m.WParam), CInt(m.LParam))
                    End If

                Case WM_DO_REDRAW  ' Function: redraws the graphics
                    ' Reached when a redraw arrives while DoEvents is pumping. The flag is cleared
                    ' and the redraw dropped, so a later WM_REQUEST_REDRAW can queue a new one.
                    If (bInDoEvents = True) Then
                        ' make sure only ONE call to DOEVENTS IS made at any one time...
                        m_bWaitingForRedraw(CInt(m.WParam), CInt(m.LParam)) = False
                        Return
                    End If

                    ' lParam 1 does no RedrawGraphics here. It only manages selected frames and
                    ' pumps messages, but the event below is still raised.
                    If (m.LParam = New IntPtr(REASON_FRAMECHANGED)) Then      ' lParam = 1
                        'Done here to keep Windows responsive - presence of messages will keep main message
                        'handler processing messages, not just redraw, and rebuilding geometry can get very slow.
                        Me.ctlPostProcessDashBoard.ManageSelectedFrames()

                        If (bInDoEvents = False) Then           'If this already while in the event loop, don't recurse
                            bInDoEvents = True
                            Application.DoEvents()
                            bInDoEvents = False
                        End If

                    Else
                        If ((m.LParam = New IntPtr(REASON_LIVEFRAMECHANGED)) OrElse (m.LParam = New IntPtr(REASON_GREYSCALE))) Then     'lParam is 8 OR 9
                            If (bInDoEvents = False) Then           'If this already while in the event loop, don't recurse
                                bInDoEvents = True
                                Application.DoEvents()
                                bInDoEvents = False
                            End If
                        ElseIf m.LParam = New IntPtr(REASON_DISPLAYEDDATAINVALID) Then
                            bDisplayedDataInvalid = True
                        End If

                        'If you want to speed up redraw when window resized set these cautiously!
                        RedrawGraphics(m.WParam, CInt(m.LParam))
                    End If

                    coRTex.Events.RaiseOnDoRedrawGraphics(CInt(m.WParam), CInt(m.LParam))

                    ' Cleared last, so a WM_REQUEST_REDRAW for this pair arriving during the DoEvents above
                    ' does not post a duplicate.
                    m_bWaitingForRedraw(CInt(m.WParam), CInt(m.LParam)) = False

                Case WM_STRING  ' Takes the status text and writes it into the status bar
                    If (Type.GetType("Mono.Runtime") IsNot Nothing) Then
                        ' Under Mono, 1025 is WinForms's own mouse-enter message, whose parameters
                        ' hold no text (no engine message reaches Mono's queue): the base class has it.
                        MyBase.WndProc(m)
                    ElseIf (m_bDisableStatusBarMessages = False) Then
                        Dim sMsgText As New StringBuilder(256)
                        ConvertToString(m.LParam, sMsgText)

                        Dim bTempAddToStack As Boolean = True
                        ' WParam 1 shows the text without pushing it onto the status stack; any
                        ' other value pushes it.
                        If (m.WParam = New IntPtr(1)) Then bTempAddToStack = False

                        SetStatusBarText(sMsgText.ToString, bTempAddToStack)        ' Default to adding to stack
                        coRTex.Events.RaiseOnStatusBarUpdate(sMsgText.ToString)
                    End If
                Case WM_BEEP     ' Error message
                    If (m_bDisableStatusBarMessages = False) Then
                        Dim sMsgText As New StringBuilder(256)
                        If (SystemSettings.QuietMode = False) Then Beep()    'Don't annoy when running camtest - makes it harder to diagnose faults
                        If (m.LParam <> IntPtr.Zero) Then
                            ConvertToString(m.LParam, sMsgText)
                            SetStatusBarText(sMsgText.ToString, True)        'These are errors so always add to stack.
                        End If
                    End If
                    'Live Mode Toggles
                Case WM_START      'Event Function: When Live button on LiveModeDashboard is clicked
                    Me.ctlLiveModeDashBoard.Play_Start()      'Change ButtonPlay to ButtonPause image
                    m_PluginManager.SendMessageToPlugins("Start", "LiveMode", Nothing)

                Case WM_STOP
                    Me.ctlLiveModeDashBoard.Play_Stop()       'Change ButtonPlay to ButtonPause image
                    ' Stopping live also ends calibration collection: wand first, refinement only
                    ' when the wand is not collecting.
                    If CalWand_IsCollecting() Then
                        CalWand_StopCollecting()
                    ElseIf (CalRefine_IsCollecting() <> 0) Then
                        CalRefine_StopCollecting()
                    End If

                Case WM_POST_FORWARD
                    If (Me.ctlPostProcessDashBoard.IsPlayingForward = False) Then
                        Me.ctlPostProcessDashBoard.PlayForward_HotKey()
                    End If
                Case WM_POST_BACKWARD
                    If (Me.ctlPostProcessDashBoard.IsPlayingBackward = False) Then
                        Me.ctlPostProcessDashBoard.PlayBackward_HotKey()
                    End If
                Case WM_POST_PAUSE
                    Me.ctlPostProcessDashBoard.Pause()

                Case WM_STOPPED      ' Stopped live
                    Thaw()                                                          'Make sure this goes first, since it makes sure SetStatusBarText() works.
                    Me.ctlLiveModeDashBoard.Play_Stopped()                          'Change ButtonPause to ButtonPlay image
                    coRTex.Events.RaiseOnStoppedLive()

                    SetStatusBarText("Stopped", True)
                    m_PluginManager.SendMessageToPlugins("Stop", "", Nothing)
                    SoundManager.ReturnSoundsToDefault()
                    Cursor.Current = Cursors.Default


                    'Live Recording Toggle
                Case WM_START_RECORD        'Sent as a result of RECL command. This only toggles the recording pause/play image
                    Me.ctlLiveModeDashBoard.Record_Start()

                Case WM_STOP_RECORD         'Sent as a result of RECL command
                    Me.ctlLiveModeDashBoard.Record_Stop()

                Case WM_RECORDING_COMPLETED       ' Stopped record
                    If (SystemSettings.QuietMode = False) Then Beep()
                    WaveFile_Play("RecordDone.wav")                                 'Play the Instant Reply wave.
                    Me.ctlLiveModeDashBoard.Record_Stopped()
                    SetStatusBarText("Recording Completed", True)
                    Cursor.Current = Cursors.Default                                'no more wait cursor

                    'Calibration messages
                Case WM_NEW_CALIBRATION       ' Function: from C++ Declarations, directed to the CalWiz
                    'wParam contains which type of calibration we have completed
                    '   ========================================================================
                    '   Apparently wParam = 1 is only hit when we
                    '   are opening a wwd file from a calibration folder.
                    '   OR when doing a mocap to backdrop switchover.  We then call
                    '   "PossiblySaveAsSystemCal" from the call back from the switchover call.
                    '   ========================================================================
                    If (m.WParam = New IntPtr(1)) Then
                        'Can get here when loading a calibration file from the calibration directory.
                        If (ApplicationControl.GetCurrentApplication() = ApplicationControl.Applications.Cortex) Then
                            PossiblySaveAsSystemCal()
                        End If

                    ElseIf (m.WParam = New IntPtr(WP_CAL_REFINE_CANCEL)) Then
                        'User pressed Start to begin a refinement.
                        If (CalWiz.Visible) Then
                            CalWiz.CalRefineCancel()
                        End If

                    ElseIf (m.WParam = New IntPtr(WP_CAL_DO_REFRESH)) Then
                        'This will break if two message queued up: some not refreshed.
                        m_bWaitingForCalDoRefresh = False

                        'Iterations can be initiated by the user via the Start Cal button.
                        ctlLiveModeDashBoard.ctlCameraButtons.RefreshMe()

                        If (SettingsPopup.Visible) Then
                            CameraSettings.NewCalibration()
                        End If

                        If (CalWiz.Visible) Then
                            CalWiz.WandIteration()
                        Else
                            ApplicationControl.Custom("WandIteration")
                        End If

                    Else
                        ' Only the first such message posts a WM_NEW_CALIBRATION with WParam 3; later ones are
                        ' dropped until that message clears the flag.
                        If (m_bWaitingForCalDoRefresh = False) Then       'Don't queue up lots if doing slooooow camera calibration.
                            m_bWaitingForCalDoRefresh = True
                            PostMessage(Me.Handle, WM_NEW_CALIBRATION, WP_CAL_DO_REFRESH, 0)
                        End If
                    End If

                Case 1031 ' Function: from Cpp Declarations, to CalWiz
                    'This effectively immediately displays a frame of cal.  This is irrelevant with DirectX9.  no-use.
                    'maybe useful for debugging during dev.

                Case WM_NEW_OUTPUT_NAME  ' Function: from Cpp Declarations, to LiveModeDashBoard
                    ' With a zero LParam the capture name is set to an empty string.
                    Dim sMsgText As New StringBuilder(260)
                    If (m.LParam <> IntPtr.Zero) Then
                        ConvertToString(m.LParam, sMsgText)
                    End If
                    ctlLiveModeDashBoard.SetCaptureName(sMsgText.ToString)          'Update the display if necessary
                    ctlLiveModeDashBoard.RefreshMe()

                Case WM_WAND_COLLECTED    ' Function: from Cpp Declarations to CalWiz.vb
                    If (CalWiz.Visible) Then
                        CalWiz.WandCollected()
                    Else
                        ApplicationControl.Custom("WandCollected")
                    End If

                Case WM_WAND_DONE       ' Function: from Cpp Declarations to CalWiz
                    If (CalWiz.Visible) Then
                        ' Any nonzero WParam counts as True.
                        CalWiz.WandDone(CInt(m.WParam) <> 0)
                    Else
                        ApplicationControl.Custom("WandDone", m.WParam)
                    End If

                Case WM_CAMERA_CHANGED         ' Function: rebuilds the cameras from the wand cal data
                    If (m.WParam = New IntPtr(WP_CAMERA_SELECTION_CHANGED)) Then
                        coRTex.Events.RaiseOnSelectedCamerasChanged()
                    ElseIf (m.WParam = New IntPtr(WP_MASTER_CAMERA_CHANGED)) Then
                        ctlLiveModeDashBoard.ctlCameraButtons.RefreshButtons()
                    ElseIf (m.WParam = New IntPtr(WP_CAMERA_STATUS_CHANGED)) Then
                        ctlLiveModeDashBoard.ctlCameraButtons.RefreshMe()
                    End If

                Case WM_DO_REFRESH_MODEL ' Rebuild geometry
                    ' Cleared first, so a WM_MODEL_EDITED with WParam 1 arriving during the update can queue
                    ' another rebuild.
                    m_bModelRefreshRequested = False
                    ctlCaptureOutline.UpdateGrids()
                    ctlCaptureOutline.RefreshProperties(True)

                Case WM_MODEL_EDITED        ' Capture changed
                    ctlMainMarkerSetSelector.UpdateMe()
                    If (m.WParam = New IntPtr(3)) Then            'New add, rewrite, etc. model operation refreshed the calibration - reload everything[!]
                        ctlCaptureOutline.RefreshProperties(False)
                    ElseIf (m.WParam = New IntPtr(1)) Then              'New marker set label, for example. Recalc only what's necessary.
                        ' Coalesces repeated WParam 1 changes into a single WM_DO_REFRESH_MODEL rebuild.
                        If (m_bModelRefreshRequested = False) Then
                            PostMessage(Me.Handle, WM_DO_REFRESH_MODEL, CInt(m.WParam), CInt(m.LParam))
                            m_bModelRefreshRequested = True
                        End If
                    ElseIf (m.WParam = New IntPtr(2)) Then 'Built model file successfully, reinflect, etc. keep current 3D model displayed.
                        ctlCaptureOutline.RefreshProperties(True)
                    Else
                        ctlCaptureOutline.RefreshMe()
                    End If

                    ApplicationControl.ModelEdited(CInt(m.WParam))

                    bDisplayedDataInvalid = True

                    RefreshCaption()

                    RedrawGraphics(0, 0)

                Case WM_PROGRESSBAR_WITHOUT_DOEVENTS              'Make progress bar disappear if done
                    ' Equal WParam and LParam, such as 0,0 or 100,100, means finished and hides
                    ' the bar.
                    If (m.WParam = m.LParam) Then       'if wParam = lParam, which is a zero!
                        ToolStripProgressBar.Visible = False
                    Else
                        ToolStripProgressBar.Visible = True
                        ' Maximum is set before Value, since Value outside Minimum..Maximum
                        ' throws. Example: (25, 100) gives Maximum 100, Value 25. When WParam is
                        ' greater than LParam the bar is shown but keeps its old range and value.
                        If (CInt(m.WParam) < CInt(m.LParam)) Then
                            ToolStripProgressBar.Maximum = CInt(m.LParam)
                            ToolStripProgressBar.Value = CInt(m.WParam)
                        End If
                    End If

                Case WM_PROGRESSBAR               'Custom implementation of SetProgressRange
                    If (m.WParam = m.LParam) Then       'if wParam = lParam, which is a zero!
                        ToolStripProgressBar.Visible = False
                    Else
                        ToolStripProgressBar.Visible = True
                        If (CInt(m.WParam) < CInt(m.LParam)) Then                   'Parameters need to be sent from C++ deallocation function
                            ToolStripProgressBar.Maximum = CInt(m.LParam)
                            ToolStripProgressBar.Value = CInt(m.WParam)
                        End If
                    End If

                    ' Unlike WM_PROGRESSBAR_WITHOUT_DOEVENTS, this pumps messages so the bar repaints during a long native
                    ' operation.
                    System.Windows.Forms.Application.DoEvents()

                Case WM_WAVEFILE_DONE       ' Function: wave file finished playing
                    WaveFile_Done()

                Case WM_USERGRAPHS_CHANGED      ' Function: graph properties changed
                    If (g_GraphProperties.Visible) Then g_GraphProperties.GraphPageChanged()
                    If (AnalogPopup.Visible) Then AnalogPopup.RefreshMe()
                    MainDisplay_RequestRedrawType(TYPE_PRESENTATION_GRAPHS)

                Case WM_RUN_SCRIPT_NOW ' Function: run the script requested by the sky interaction
                    Dim sbScript As New StringBuilder(MAX_PATH)
                    ' The script runs only when the call returns a positive value.
                    If (SkyInterop_GetScriptToExecute(sbScript) > 0) Then
                        ScriptInterop.RunScript(sbScript.ToString())
                    End If

                Case WM_RUN_ALL_LIVE_GRAPHING_SCRIPTS_NOW ' Run all the live scripts
                    UserGraphs_RunAllTheLiveScripts()

                Case WM_INSERT_EMPTY_LIVE_GRAPH_FRAMES_NOW ' Insert empty graph frame
                    UserGraphs_InsertEmptyGraphFrame()

                Case WM_SKY_COMMAND_NOW ' Sky command
                    'This functionality implements the redirection of Sky Commands
                    Dim sbCommand As New StringBuilder(65536)
                    ' The command result is always handed back through
                    ' SkyInterop_SetCommandReturn, success or not.
                    If (SkyInterop_GetCommandToExecute(sbCommand) > 0) Then
                        Dim varReturn As Object = Nothing
                        Dim bReturn As Boolean = SkyInterop.ExecuteSkyCommand(sbCommand.ToString, varReturn)
                        SkyInterop_SetCommandReturn(bReturn, varReturn)
                    End If

                    'Grayscale override deleted for RAPTOR 1.2 because there's no longer a ConnectTogether call to interact w/camera
                Case WM_GREYSCALE_REQUEST         ' Function: Grayscale intensity needed
                    ' Or does not short-circuit, so both conditions are always evaluated.
                    If ((GraphicsControl.DataTypeIsDisplayed(TYPE_2D)) Or (CleanVolumeForm.Visible)) Then
                        Raptor_RequestGrayscaleImage(CInt(m.WParam))
                    End If

                Case WM_DEVICES_UPDATE       ' Status
                    ' A nonzero WParam takes priority; LParam is examined only when WParam is 0.
                    If (CInt(m.WParam) <> 0) Then
                        If (CInt(m.WParam) = 1) Then
                            'New devices, disconnected device, etc. (realtime and capture status needs to be rebuilt)
                            ctlDevicesPanel.RebuildMe()
                        Else
                            ctlDevicesPanel.UpdateMe()
                        End If

                        ' sending back, which dll wants to update
                    ElseIf (m.LParam = New IntPtr(3)) Then
                        ctlDevicesPanel.RefreshDevice(3)
                    ElseIf (m.LParam = New IntPtr(4)) Then
                        ctlDevicesPanel.RefreshDevice(4)
                    Else
                        ctlDevicesPanel.RefreshMe()
                    End If

                    If (ADDGraphsEditor.Visible) Then ADDGraphsEditor.RefreshMe()
                    ctlCameraTrackerPanel.RefreshMe()
                    m_PluginManager.SendMessageToPlugins("RefreshMe", "", Nothing)
                Case WM_COMMAND
                    'Ignore command ids 1224 to 1324; pass all other messages on
                    If ((CLng(m.WParam) >= 1224) And (CLng(m.WParam) <= 1324)) Then

                    Else
                        MyBase.WndProc(m)
                    End If

                Case WM_SNAPSHOTS_DONE  ' Clean auto threshold
                    SetStatusBarText("All snapshots taken", True)
                    ' Auto-threshold wins over grayscale auto-masking. Each flag is cleared after
                    ' its action, so a later WM_SNAPSHOTS_DONE only sets the status text and runs QC.
                    If (m_bAutoThresholding) Then
                        AutoThreshold()
                        m_bAutoThresholding = False
                    ElseIf (m_bGSAutoMasking) Then
                        AutoMaskGS()
                        m_bGSAutoMasking = False
                    End If
                    Raptor12_QC(2)

                Case WM_CAPTURE_CHANGED      'This is a result of possible reconnects to the capture computer
                    coRTex.Events.RaiseOnCaptureChanged()
                Case 1060 ' All scripts run
                    CameraSettings.RefreshLensInfo()    'Note the call name- we should NOT be refreshing the Lens Info at ALL script runs- big disconnect slowdown
                Case 1062 ' 3D popup cancel
                    frm3DPopup.RefreshMe()
                Case WM_INSIGHT_FOCUS_STATE
                    InsightFocusPopup.SetState(CType(CInt(m.WParam), eFocusState), CInt(m.LParam))
                Case WM_CAMERA_STRING_COMMAND
                    'Eagle command.
                    Dim sCommand As New StringBuilder(260)
                    ConvertToString(m.LParam, sCommand)
                    Eagle_SendStringCommand(CInt(m.WParam), sCommand.ToString())
                Case WM_FADEBOX
                    'Display a temporary popup box for messages like vantage point edit restricted
                    Dim sMessage As New StringBuilder(260)
                    ConvertToString(m.LParam, sMessage)
                    m_Fadebox = New FadeBox(sMessage.ToString(), 100, 100)
                Case Else
                    'Let Windows handle the message
                    MyBase.WndProc(m)
            End Select

        Catch ex As Exception
            ' A message that throws is reported with its number and never reaches the base class.
            MessageBox.Show("wndproc exception (" & m.Msg & ") = " & ex.ToString)
        End Try

    End Sub

    Public Sub DirectoryChanged(ByVal NewDirectory As String)
        Try
            ' Set first so the refreshes below read the new folder.
            My.Computer.FileSystem.CurrentDirectory = NewDirectory
            RefreshDirectoryHistory()

            'User may open a file with a different initial cal project:
            ctlCaptureOutline.RefreshMe()
            frmSky.RefreshMe()

            RefreshCaption()
            UserCalculation_LoadLocal()         'Only the local folder is allowed
            frmQuickFiles.DirectoryChanged()
            ctlLoadCaptureHelper.DirHistoryList1.LoadDirHistory()
            ctlLoadCaptureHelper.RefreshMe()
            LegacyDataDialog.RefreshMe()
        Catch ex As Exception
            GlobalScope.MsgBox("Error in DirectoryChanged: " & ex.Message, MsgBoxStyle.OkOnly, Nothing)
        End Try
    End Sub

    ' ============================================================================================
    '   UpdateDirectoryHistory
    '       Updates the directory history with a new directory
    '       An existing directory is moved to the top instead of being added twice
    ' ============================================================================================

    Public Sub UpdateDirectoryHistory(ByRef Directory As String, Optional ByVal bUpdateQuickfiles As Boolean = True, Optional ByVal bUpdateImportLegacy As Boolean = True)
        Try
            Dim i As Integer         'Indexes for loop search

            Dim ExistingPos As Integer = -1

            'Check for the location of an existing directory.
            For i = 0 To iTotalHistoryCount - 1
                ' Option Compare Text makes this case-insensitive, so paths differing only in
                ' letter case count as one entry. The loop does not stop early, so the last match
                ' wins.
                If (Directory = DirHistory(i)) Then ExistingPos = i
            Next

            'A new directory has been chosen
            If (ExistingPos = -1) Then
                'When the history is full, the last directory is dropped.
                'The new one is put in at the beginning of the history, below.
                If (iTotalHistoryCount < MAX_DIR_HISTORY) Then
                    iTotalHistoryCount += 1
                End If

                'Push all the directories down
                For i = iTotalHistoryCount - 1 To 1 Step -1
                    DirHistory(i) = DirHistory(i - 1)
                Next

            ElseIf (ExistingPos > 0) Then
                'Push all the directories above the found placement down
                'All directories below are preserved.
                For i = ExistingPos To 1 Step -1
                    DirHistory(i) = DirHistory(i - 1)
                Next
            End If

            'Assign the directory as the 0th Element in the DirHistory
            DirHistory(0) = Directory

            'Make sure we set the initial directory
            If (bUpdateQuickfiles = True) Then
                ' Skipped when the caller passes False, leaving those lists unchanged.
                frmQuickFiles.LoadDirHistory()
            End If

            If (bUpdateImportLegacy = True) Then
                LegacyDataDialog.LoadDirHistory()
            End If

        Catch ex As Exception
            MessageBox.Show("UpdateDirectoryHistory Exception thrown = " + ex.ToString)
        End Try
    End Sub

End Class
