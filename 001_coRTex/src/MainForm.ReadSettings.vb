' Loads the application's startup configuration from an XML settings file into the main form, its
' child forms and the native engine, and hosts a few small menu and redraw handlers.
' ReadCriticalCortexSettings reads a few limits from the main file and pushes them to the engine.
' ReadCortexSettings picks the main file or its backup, opens one section with a ConfigFileReader
' and reads every group of settings in a fixed order, reporting each stage through
' SetLoadSubStatus. Child forms are listed in m_SmartFormRegistry by RegisterSmartForms, and
' ReadSmartForms and WriteSmartForms walk that list in the same order. Option Compare Text makes
' every string = and <> in this file case-insensitive.
Option Compare Text
Imports System.Windows
Imports System.Math
Imports System.Xml
Imports TXTextControl
Imports System.IO

Partial Friend Class MainForm
    Inherits SmartForm

    ''' <summary>
    ''' Menu item whose Enabled and Visible states are both set from the single KiteEnabled value
    ''' near the end of ReadCortexSettings.
    ''' </summary>
    Private WithEvents mnuKiteApp As ToolStripMenuItem

    ''' <summary>
    ''' Shows the profile manager form through its LoadOrPop call.
    ''' </summary>
    Private Sub ProfileManagerToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ProfileManagerToolStripMenuItem.Click
        ProfileManager.LoadOrPop()
    End Sub

    ''' <summary>
    ''' Returns True for every reason, so SetWorkingDirectory always passes this check.
    ''' </summary>
    Private Function QueryOkayToChangeWorkingDir(reason As GlobalScope.NewDirReason) As Boolean
        Return True
    End Function

    ''' <summary>
    ''' Returns True for every reason, so SetWorkingDirectory always goes on to update the history.
    ''' </summary>
    Private Function UnloadFilesForDirectoryChange(reason As GlobalScope.NewDirReason) As Boolean
        Return True
    End Function

    ''' <summary>
    ''' Switches the working directory only when it differs from the current one. The two paths are
    ''' compared by DirectoryInfo.FullName, so relative and absolute forms of the same folder match.
    ''' Under Option Compare Text the comparison also ignores case, so "C:\Data" and "c:\data" count
    ''' as the same folder and the method returns early.
    ''' </summary>
    Public Sub SetWorkingDirectory(path As String)
        Dim di As DirectoryInfo = New DirectoryInfo(CurDir())
        Dim NewDir As DirectoryInfo = New DirectoryInfo(path)
        If (di.FullName = NewDir.FullName) Then Exit Sub
        If (Not QueryOkayToChangeWorkingDir(GlobalScope.NewDirReason.Other)) Then Exit Sub
        If (Not UnloadFilesForDirectoryChange(GlobalScope.NewDirReason.Other)) Then Exit Sub

        ' The history is updated before DirectoryChanged runs, so any handlers reached from
        ' DirectoryChanged already see the new path recorded.
        UpdateDirectoryHistory(path, True, True)
        DirectoryChanged(path)
    End Sub

    ''' <summary>
    ''' Shows the sound manager form through its LoadOrPop call.
    ''' </summary>
    Private Sub ToolStripMenuItem_Tools_SoundManager_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem_Tools_SoundManager.Click
        SoundManager.LoadOrPop()
    End Sub

    ''' <summary>
    ''' Sets the panel title from the engine's main marker set for this context. A result of -1
    ''' means no set is selected, and the unnamed-markers caption is shown instead of the properties
    ''' caption.
    ''' </summary>
    Public Sub UpdateMarkerSetPropertiesLabel()
        Dim iSelectedSet As Integer
        iSelectedSet = Orion_GetMainMarkerSet(CONTEXT_THIS, 0)  'ask engine
        If (iSelectedSet = -1) Then
            lblTitle_SelectedMarkerSet.Text = My.Resources.strUnnamedMarkers
        Else
            lblTitle_SelectedMarkerSet.Text = My.Resources.strMarkersetProperties
        End If
    End Sub

    ''' <summary>
    ''' Redraws two graphics set types in turn, type 2 and then type 3, each with a second argument
    ''' of 0.
    ''' </summary>
    Public Sub SelectedCamerasChanged_Handler()
        Dim iCamSetType As Integer = 2
        RedrawGraphics(iCamSetType, 0)
        iCamSetType = 3
        RedrawGraphics(iCamSetType, 0)
    End Sub

    ''' <summary>
    ''' Reads the limits the engine needs before anything else loads. Each local holds the value
    ''' used when the file lacks the key. Only the marker slot count, the camera count and the
    ''' program title come from the file. The frame and file-size limits are always the literals
    ''' below.
    ''' </summary>
    Private Sub ReadCriticalCortexSettings()
        Dim nMarkerslots As Integer = 192
        Dim nMaxCameras As Integer = 32
        ' The post-trigger frame limit is 256.
        Dim nMaxFrames As Integer = 256
        ' Passed unchanged to PostTrigger_SetMaxFileSize. No key in the file overrides it.
        Dim nMaxFileSizeOnDisk As Integer = 4000000
        PLAYER_MODE_STANDALONE = False

        ' Reads the main settings file directly, with no fallback to the backup file that
        ' ReadCortexSettings uses.
        Dim sFileToRead As String = g_CortexXmlFullFileName
        Dim Input As New ConfigFileReader
        Input.BeginRead(sFileToRead, "Cortex")

        ' An empty or missing title leaves g_sCustomCortexName as it was. Only a non-empty value
        ' replaces it.
        Dim sProgramTitle As String = Input.ReadValue("ProgramTitle", "")
        If sProgramTitle <> "" Then
            g_sCustomCortexName = sProgramTitle
        End If

        ' The current local is passed as the default, so a missing key keeps 192 slots and 32
        ' cameras.
        nMarkerslots = Input.ReadValue("nMarkerSlots", nMarkerslots)
        nMaxCameras = Input.ReadValue("nMaxCameras", nMaxCameras)

        ' The reader is closed before the values are pushed to the engine, so none of the engine
        ' calls below depend on the reader.
        Input.EndRead()
        If (PLAYER_MODE_STANDALONE) Then
            SetPresentationModeOnly()
        End If
        System_SetNumberOfMarkerSlots(nMarkerslots)
        System_SetMaxNumberOfCameras(nMaxCameras)
        PostTrigger_SetMaxFrames(nMaxFrames)
        PostTrigger_SetMaxFileSize(nMaxFileSizeOnDisk)
    End Sub

    ''' <summary>
    ''' Names each splitter and ties it to a program mode. RegisterSplitters is called before
    ''' ExpandableSplitterManager.ReadSplitters in ReadCortexSettings, so the manager knows these
    ''' names when the saved layout is read.
    ''' </summary>
    Private Sub RegisterSplitters()
        ExpandableSplitterManager.AddSplitter("LiveSplit", SplitMainLeft, LIVEMODE)
        ' LiveSplit and PostSplit both use SplitMainLeft, one kept for live mode and one for post;
        ' ModelSplit is kept for every mode (-1).
        ExpandableSplitterManager.AddSplitter("PostSplit", SplitMainLeft, POSTPROCESSMODE)
        ExpandableSplitterManager.AddSplitter("ModelSplit", SplitMainRight, -1)
    End Sub

    ''' <summary>
    ''' Builds a fresh list of every child form whose state is saved. Calling it again discards the
    ''' old list. ReadSmartForms and WriteSmartForms walk the list in exactly this order, so the
    ''' position of a form here sets its order in the file.
    ''' </summary>
    Private Sub RegisterSmartForms()

        m_SmartFormRegistry = New ArrayList
        m_SmartFormRegistry.Add(AnalogPopup)
        m_SmartFormRegistry.Add(ExportOptionsForm)
        m_SmartFormRegistry.Add(g_HotKeysForm)
        m_SmartFormRegistry.Add(VMdefnForm)
        m_SmartFormRegistry.Add(StatusBarLogPopup)
        m_SmartFormRegistry.Add(SettingsPopup)
        m_SmartFormRegistry.Add(ProfileManager)
        m_SmartFormRegistry.Add(CreateTemplatePopup)
        m_SmartFormRegistry.Add(IdentifyPopup)
        m_SmartFormRegistry.Add(PanelHelp)
        m_SmartFormRegistry.Add(SnapToVMform)
        m_SmartFormRegistry.Add(frmQuickFiles)
        m_SmartFormRegistry.Add(PostStopPopup)
        m_SmartFormRegistry.Add(C3DImportDialog)
        m_SmartFormRegistry.Add(MassModelEditor)
        m_SmartFormRegistry.Add(NewSubject)
        m_SmartFormRegistry.Add(NewSubject_Corvid_Popup)
        m_SmartFormRegistry.Add(CaptureListManager)
        m_SmartFormRegistry.Add(frmSelectPackageType)
        m_SmartFormRegistry.Add(ZipMessageForm)
        m_SmartFormRegistry.Add(TimeLinesForm)
        m_SmartFormRegistry.Add(ForcePlateConfigPopup)
        m_SmartFormRegistry.Add(CamTrackCal_Wizard)
        m_SmartFormRegistry.Add(CameraDownload)
        m_SmartFormRegistry.Add(PackageCaptureDialog)
        m_SmartFormRegistry.Add(WelcomeToCortexDialog)
        m_SmartFormRegistry.Add(NewMarkerSetDialog)
        m_SmartFormRegistry.Add(LegacyDataDialog)
        m_SmartFormRegistry.Add(EventDefPopup)
        m_SmartFormRegistry.Add(EventGraphsPopup)
        m_SmartFormRegistry.Add(SoundManager)
        m_SmartFormRegistry.Add(frmSky)
        m_SmartFormRegistry.Add(g_GraphProperties)
        m_SmartFormRegistry.Add(MatrixTextInputDialog)
        m_SmartFormRegistry.Add(AnalysisForm)
        m_SmartFormRegistry.Add(InsightPopup)
        m_SmartFormRegistry.Add(CreateOrthotrakModelForm)
        m_SmartFormRegistry.Add(ForcesForm)
        m_SmartFormRegistry.Add(frmAbout)
        m_SmartFormRegistry.Add(AttachmentsPopup)
        m_SmartFormRegistry.Add(frmJointEditor)
        m_SmartFormRegistry.Add(ColorsForm)
        m_SmartFormRegistry.Add(CreateLinksPopup)
        m_SmartFormRegistry.Add(AnalogUserSyncDialog)
        m_SmartFormRegistry.Add(BugReporter)
        m_SmartFormRegistry.Add(CalWiz)
        m_SmartFormRegistry.Add(SubRegionDefinitionPopup)
        m_SmartFormRegistry.Add(CreateCustomPPButtonPopup)
        m_SmartFormRegistry.Add(DataVariableEditor)
        m_SmartFormRegistry.Add(CaptureStatusConfig)
        m_SmartFormRegistry.Add(g_frmLiveMode3DRenderingDisplay)
        m_SmartFormRegistry.Add(frm3DPopup)
    End Sub

    ''' <summary>
    ''' Restores each registered form's state, then the shared help-popup state. RegisterSmartForms
    ''' must run first; otherwise m_SmartFormRegistry is Nothing and .Count throws.
    ''' </summary>
    Private Sub ReadSmartForms(ByRef reader As ConfigFileReader)
        Dim form As SmartForm
        For i As Integer = 0 To m_SmartFormRegistry.Count - 1
            ' ArrayList.Item returns Object. Assigning it to a SmartForm variable converts it at
            ' run time, so an entry of another type would throw an InvalidCastException here.
            form = m_SmartFormRegistry.Item(i)
            form.ReadState(reader)
        Next
        SmartForm.ReadHelpPopupState(reader)
    End Sub

    ''' <summary>
    ''' Mirror of ReadSmartForms: it writes in the same order and ends with the same help-popup
    ''' state, so a saved file reads back symmetrically.
    ''' </summary>
    Private Sub WriteSmartForms(ByRef writer As ConfigFileWriter)
        Dim form As SmartForm
        For i As Integer = 0 To m_SmartFormRegistry.Count - 1
            form = m_SmartFormRegistry.Item(i)
            form.WriteState(writer)
        Next
        SmartForm.WriteHelpPopupState(writer)
    End Sub

    ''' <summary>
    ''' Loads the full settings file into the form and its subsystems. It first decides which file
    ''' to read. A missing main file, or one under 10 bytes, falls back to the backup copy. A usable
    ''' main file is first copied over the backup, so the backup always holds the last file that
    ''' passed this check.
    ''' </summary>
    Private Sub ReadCortexSettings()
        Dim sFileToRead As String = g_CortexXmlFullFileName
        Dim Info As FileInfo = New FileInfo(sFileToRead)
        ' OrElse matters here: FileInfo.Length throws FileNotFoundException for a missing file, so
        ' Length is read only once File.Exists has succeeded.
        If Not File.Exists(sFileToRead) OrElse Info.Length < 10 Then
            'Switch to the backup file
            sFileToRead = g_CortexXmlBackupFullFileName
        Else
            Try
                ' The third argument overwrites an existing backup. A failure only shows a message
                ' and loading goes on from the main file.
                File.Copy(sFileToRead, g_CortexXmlBackupFullFileName, True)
            Catch ex As Exception
                MsgBox("A new Cortex.xml.bak file could not be generated. Check that it is not Read-Only.")
            End Try
        End If


        Dim sDir As String = Nothing
        Dim sDirX As String
        Dim i As Integer
        Dim Input As ConfigFileReader
        ' Any exception not caught by an inner handler ends the load at that point. Settings after
        ' the failing read keep their current values, and EndRead is not reached.
        Try
            SetLoadSubStatus("initializing reader")
            Input = New ConfigFileReader

            SetLoadSubStatus("opening file")
            Input.BeginRead(sFileToRead, "Cortex")

            SetLoadSubStatus("reading profile information")
            m_profileDirectory = Input.ReadValue("ProfileDirectory", ProfileManager.DEFAULT_PROFILE_DIR)
            m_startupProfile = Input.ReadValue("CurrentProfile", ProfileManager.DEFAULT_PROFILE)

            '1 - The read section name must already be active (Input.BeginRead does this.)
            'It will remain active until EndRead is called.  Watch the ordering of your reads
            'and writes.
            SetLoadSubStatus("reading directory history")
            ' Walks the history keys from highest to lowest, so the unnumbered "Directory" key is
            ' handled last. For example, with a maximum of 3 the keys read are Directory3,
            ' Directory2 and then Directory. Folders that no longer exist are skipped.
            For i = MAX_DIR_HISTORY To 1 Step -1
                If i > 1 Then
                    sDirX = "Directory" + CStr(i)
                Else
                    sDirX = "Directory"
                End If
                sDir = Input.ReadValue(sDirX, "")
                If System.IO.Directory.Exists(sDir) Then 'only update the history if it is valid
                    UpdateDirectoryHistory(sDir, False, False)
                End If
            Next i
            ' After the loop, sDir holds the value of the unnumbered "Directory" key, even if that
            ' folder was skipped above. That key alone decides whether DirectoryChanged runs or a
            ' status message reports the missing folder.
            If sDir <> "" Then
                If System.IO.Directory.Exists(sDir) Then
                    DirectoryChanged(sDir) 'should initialize tabstops and all other controls
                Else
                    SetStatusBarText("Last loaded directory " & sDir & " no longer exists.", True)
                End If
            End If

            SetLoadSubStatus("Reading output settings")
            ' The dashboard's record settings read their own keys from the open section before the
            ' export options.
            ctlLiveModeDashBoard.m_RecordSettings.ReadExtras(Input)

            SetLoadSubStatus("Reading export options")
            ' Each export flag falls back to the literal default when its key is absent. Only
            ' UseExportsDir and AutoLoad default to False.
            ExportOptionsForm.m_Options.bUseExportDir = Input.ReadValue("UseExportsDir", False)
            ExportOptionsForm.m_Options.bSaveAllFrames = Input.ReadValue("Export_SaveAllFrames", True)
            ExportOptionsForm.m_Options.bSaveNamedMarkers = Input.ReadValue("Export_SaveNamed", True)
            ExportOptionsForm.m_Options.bSaveUnnamedMarkers = Input.ReadValue("Export_SaveUnnamed", True)
            ExportOptionsForm.m_Options.bSaveVirtualMarkers = Input.ReadValue("Export_SaveVirtual", True)
            ExportOptionsForm.m_Options.bTrimVCX = Input.ReadValue("Export_TrimVCX", True)
            ExportOptionsForm.m_Options.bTrimANB = Input.ReadValue("Export_TrimANB", True)
            ExportOptionsForm.m_Options.bTrimAVI = Input.ReadValue("Export_TrimAVI", True)
            ExportOptionsForm.m_Options.bTrimTRB = Input.ReadValue("Export_TrimTRB", True)
            ExportOptionsForm.m_Options.bTrimTRC = Input.ReadValue("Export_TrimTRC", True)
            ExportOptionsForm.m_Options.bTrimHTR = Input.ReadValue("Export_TrimHTR", True)
            ExportOptionsForm.m_Options.bTrimEVT = Input.ReadValue("Export_TrimEVT", True)
            ExportOptionsForm.AutoLoad = Input.ReadValue("Export_AutoLoad", False)

            ' sDir is reused here. An empty ExportsDir value leaves the current ExportsDir
            ' unchanged.
            sDir = Input.ReadValue("ExportsDir", "")
            If (sDir <> "") Then
                ExportsDir = sDir
            End If

            SetLoadSubStatus("Reading tab states")
            ' Index 0 holds the live panel selection and index 1 the post-processing one. Both
            ' default to the first panel.
            m_iSelectedControl(0) = Input.ReadValue("SelectedLivePanelIndex", 0)
            m_iSelectedControl(1) = Input.ReadValue("SelectedPostPanelIndex", 0)
            m_StartupProgramMode = Input.ReadValue("SelectedProgramMode", 0)

            m_LastLoadedCapture = Input.ReadValue("LastLoadedCapture", "")

            ' The splitters are registered before ReadSplitters so the saved values can be matched
            ' to named splitters. Then three named layouts are restored immediately from what was
            ' read.
            RegisterSplitters()
            ExpandableSplitterManager.ReadSplitters(Input)
            ExpandableSplitterManager.RestoreFromInfo("ModelSplit")
            ExpandableSplitterManager.RestoreFromInfo("ModelPropertiesSplit")
            ExpandableSplitterManager.RestoreFromInfo("ItemPropertiesSplit")

            'Does not call ExpandableSplitterManager.WriteSplitters!

            SetLoadSubStatus("Reading plugin panel locations")
            ' Each panel plugin has its own subgroup inside PluginPanelLocations. Both ExitGroup
            ' calls must pair with these EnterGroup calls, or later reads would look in the wrong
            ' group.
            Input.EnterGroup("PluginPanelLocations")
            For Each plugin As cPlugin In m_PluginManager.GetPanelPlugins
                Input.EnterGroup(plugin.Name)
                ' -1 marks a value missing from the file. Stored values are compared with 1, so 0
                ' or any other number disables the plugin for that mode.
                Dim live As Integer = Input.ReadValue("Live", -1)
                Dim post As Integer = Input.ReadValue("Post", -1)
                Input.ExitGroup()
                ' If either value is missing, both modes are enabled. For example, a saved Live=0
                ' with no Post key becomes live=1 and post=1.
                If (live = -1 OrElse post = -1) Then
                    'First time, always enable new plugin panels. Give text if in live or post mode (may still be both)
                    live = 1
                    post = 1

                    SetStatusBarText("New plugin detected: " + plugin.Name + ". It will be enabled in live mode and post processing. To change this use the Plugins Settings tab in Tools->Settings.", True)
                End If

                m_PluginManager.SetPluginEnabledForLive(plugin.Name, live = 1)
                m_PluginManager.SetPluginEnabledForPost(plugin.Name, post = 1)
            Next
            Input.ExitGroup()

            SetLoadSubStatus("Reading selected frames setting")

            ' Defaults to 3 when the key is absent.
            ctlSelectFrames.m_iSelectFramesButton = Input.ReadValue("iSelectedFramesButton", 3)

            '--------------------------------------------------------------------------------
            'Post Processing Settings
            '--------------------------------------------------------------------------------
            SetLoadSubStatus("Reading post processing settings")
            ' postSetting records which of the twelve numbered reads was last started, so the
            ' message box in the Catch names it. A failure in the three filter reads after step 12
            ' still reports 12.
            Dim postSetting As Integer
            Try
                postSetting = 1
                ' When this catch handles an error, only a message is shown. The reads after the
                ' failing one in this block are skipped, and loading goes on with the misc
                ' settings.
                PostSettings.SearchAllMarkers = Input.ReadValue("bSearchAllMarkers", True) ' optimize searching for gaps in post processing
                SetLoadSubStatus("Reading post processing settings: " & postSetting)
                postSetting = 2
                PostSettings.AutoCenter3D = Input.ReadValue("bAutoCenter3D", True)
                SetLoadSubStatus("Reading post processing settings: " & postSetting)
                postSetting = 3
                PostSettings.SearchForGaps = Input.ReadValue("bSearchForGaps", True)
                SetLoadSubStatus("Reading post processing settings: " & postSetting)
                postSetting = 4
                PostSettings.SearchForSpikes = Input.ReadValue("bSearchForSpikes", False)
                SetLoadSubStatus("Reading post processing settings: " & postSetting)
                postSetting = 5
                PostSettings.SearchForSwitches = Input.ReadValue("bSearchForSwitches", False)
                SetLoadSubStatus("Reading post processing settings: " & postSetting)
                postSetting = 6
                PostSettings.SearchForBigAccel = Input.ReadValue("bSearchForBigAccel", False)
                SetLoadSubStatus("Reading post processing settings: " & postSetting)
                postSetting = 7
                ' The size and frequency defaults are written as Double literals (4.0, 20.0, 6.0).
                ' Their conversion to the PostSettings property types happens on assignment.
                PostSettings.SizeOfSpikes = Input.ReadValue("sngSizeOfSpikes", 4.0)
                SetLoadSubStatus("Reading post processing settings: " & postSetting)
                postSetting = 8
                PostSettings.SizeOfSwitches = Input.ReadValue("sngSizeOfSwitches", 20.0)
                SetLoadSubStatus("Reading post processing settings: " & postSetting)
                postSetting = 9
                PostSettings.SizeOfBigAccel = Input.ReadValue("sngSizeOfBigAccel", 6.0)
                SetLoadSubStatus("Reading post processing settings: " & postSetting)
                postSetting = 10
                PostSettings.ValidateJoins = Input.ReadValue("PostValidateJoins", False)
                SetLoadSubStatus("Reading post processing settings: " & postSetting)
                postSetting = 11
                PostSettings.SmoothFreq = Input.ReadValue("sngSmoothFreq", 6.0)
                SetLoadSubStatus("Reading post processing settings: " & postSetting)
                postSetting = 12
                PostSettings.FilterType = Input.ReadValue("iFilterType", 0)
                SetLoadSubStatus("Reading post processing settings: " & postSetting)
                ' The filter method, Butterworth cutoff and spline order go straight to engine
                ' calls. Their defaults are 0, 6.0 and 3.
                Post_GRF_Filter_SetMethod(Input.ReadValue("GRF_Filter_Method", 0))
                Post_GRF_Filter_Butterworth_SetCutoff(Input.ReadValue("GRF_Filter_Butterworth_Cutoff", 6.0))
                Post_GRF_Filter_GCV_SetSplineOrder(Input.ReadValue("GRF_Filter_GCV_SplineOrder", 3))
            Catch ex As Exception
                MsgBox("Reading post processing settings: " & postSetting)
            End Try

            '--------------------------------------------------------------------------------
            'Miscellaneous settings
            '--------------------------------------------------------------------------------
            SetLoadSubStatus("Reading misc settings")
            SystemSettings.SetCurrentFrameToSelFrame = Input.ReadValue("bSetCurrentFrameToSelFrame", True)
            SystemSettings.QuietMode = Input.ReadValue("bQuietMode", False)

            '--------------------------------------------------------------------------------
            'Dashboard Settings
            '--------------------------------------------------------------------------------
            SetLoadSubStatus("Reading 3D show settings")
            Show3DSettings.ShowLatency = Input.ReadValue("ShowLatency", True)

            '--------------------------------------------------------------------------------
            'OUTPUT_ settings
            '--------------------------------------------------------------------------------
            SetLoadSubStatus("Reading file structure output settings")
            ' Output-structure and camera settings each read their own keys from the same open
            ' section.
            OutputStructureSettings.ReadValues(Input)


            '--------------------------------------------------------------------------------
            'CAMERA_ settings
            '--------------------------------------------------------------------------------
            SetLoadSubStatus("Reading camera settings")
            CameraSettings.ReadValues(Input)

            '--------------------------------------------------------------------------------
            'Default loading values for Links
            '--------------------------------------------------------------------------------
            SetLoadSubStatus("Reading default extra stretch")
            ' Defaults to 15 when the key is absent.
            CreateLinksPopup.DefaultExtraStretch = Input.ReadValue("ExtraStretch", 15)

            '--------------------------------------------------------------------------------
            'LiveModeConfigurationSettings
            '--------------------------------------------------------------------------------
            SetLoadSubStatus("Reading live mode settings")
            ' The live-mode switches are stored as integers. They default to 1 for tracking and
            ' identifying and to 0 for skeleton, VM filling and join validation.
            Threads_SetTracking(Input.ReadValue("bTracking", 1))
            SetLoadSubStatus("Reading live mode settings (2)")
            Threads_SetIdentifying(Input.ReadValue("bIdentifying", 1))
            SetLoadSubStatus("Reading live mode settings (3)")
            Threads_SetCalcSkeleton(Input.ReadValue("bCalcSkeleton", 0))
            SetLoadSubStatus("Reading live mode settings (4)")
            Streaming_UseVMFill(Input.ReadValue("bVMFilling", 0))
            SetLoadSubStatus("Reading live mode settings (5)")
            Streaming_SetValidateJoins(Input.ReadValue("LiveValidateJoins", 0))
            ' The stored event flag is honoured only when licensed. Otherwise event detection is
            ' forced to 0 whatever the file says.
            If (IsBioFeedTrakLicensed()) Then
                SetLoadSubStatus("Reading live mode settings (6)")
                Threads_SetDetectEvents(Input.ReadValue("bEvents", 1))
            Else
                SetLoadSubStatus("Reading live mode settings (7)")
                Threads_SetDetectEvents(0)
            End If
            SetLoadSubStatus("Reading live mode settings (8)")
            ' Runs after all the live-mode values are set, so the dashboard check boxes show the
            ' values just loaded.
            ctlLiveModeDashBoard.RefreshCheckBoxes()

            SetLoadSubStatus("Reading calc settings")
            PostProcessDashBoard.CalcVMs = Input.ReadValue("bCalcVMs", False)
            PostProcessDashBoard.CalcSkeletons = Input.ReadValue("bCalcSkeletons", False)
            PostProcessDashBoard.CalcKinetics = Input.ReadValue("bCalcKinetics", False)
            PostProcessDashBoard.CalcAllMS = Input.ReadValue("bCalcAllMS", False)

            SetLoadSubStatus("Reading misc settings")
            ' An integer value is assigned to a Boolean property: 0 unchecks the box and any other
            ' number checks it. It defaults to 1.
            AnalogUserSyncDialog.AllChannels_Option.Checked = Input.ReadValue("bShiftAllChannels", 1)
            MarkerSet_SetMergePrefixOption(Input.ReadValue("MergePrefixOption", 0))


            '--------------------------------------------------------------------------------
            'PlayBackControlPanelSettings
            '--------------------------------------------------------------------------------
            SetLoadSubStatus("Reading misc panel settings")
            ' Defaults to 2 when the key is absent, and is passed straight to
            ' RawFiles_SetSpeedOption.
            Dim nSimSpeed As Integer = Input.ReadValue("SimulationSpeedOption", 2)
            RawFiles_SetSpeedOption(nSimSpeed)
            PlaybackSettings.DebugLoopingEnabled = Input.ReadValue("LoopRawFiles", False)

            '--------------------------------------------------------------------------------
            'Host/Control Settings: Eagle
            '--------------------------------------------------------------------------------
            SetLoadSubStatus("Reading eagle settings")
            EagleHostIPAddress = Input.ReadValue("EagleHostIPAddress", "0.0.0.0")
            Eagle_SetHostAddress(EagleHostIPAddress)
            ctlCamerasPanel.RefreshMe()
            '--------------------------------------------------------------------------------
            'Host/Control Settings: SDK2
            '--------------------------------------------------------------------------------
            SetLoadSubStatus("Reading SDK2 settings")
            ' Default ports are 1001 for multicast and 1510 for general requests. The SDK stays
            ' disabled (0) unless the file enables it.
            SDK2_SetMulticastPort(Input.ReadValue("SDK2_MulticastPort", 1001))
            SDK2_SetGeneralRequestPort(Input.ReadValue("SDK2_GeneralRequestPort", 1510))
            SDK2_SetEnabled(Input.ReadValue("SDK2_Enabled", 0))
            SDK2_SetFrameReduction(Input.ReadValue("SDK2_FrameReduction", 1))
            SDK2_SetMaxHops(Input.ReadValue("SDK2_MaxHops", 2))
            SDK2_SetCamTrakDecimalPlacesEnabled(Input.ReadValue("SDK2_CamTrakSegmentDecimalPlacesEnabled", False))
            SDK2_SetCamTrakDecimalPlaces(Input.ReadValue("SDK2_CamTrakSegmentDecimalPlaces", 3))
            ' These two addresses are stored only in SystemSettings, with no engine call here.
            SystemSettings.SDKIPAddress = Input.ReadValue("SDK2_HostIPAddress", "0.0.0.0")
            SystemSettings.AVIIPAddress = Input.ReadValue("AVI_IPAddress", "0.0.0.0")

            '--------------------------------------------------------------------------------
            'TIMECODE settings
            '--------------------------------------------------------------------------------
            SetLoadSubStatus("Reading time code settings")
            TimeCode_SetLiveModeStandard(Input.ReadValue("TimeCodeStandard", 0))

            '--------------------------------------------------------------------------------
            'ViewVideo settings
            '--------------------------------------------------------------------------------
            SetLoadSubStatus("Reading audio source setting")
            ' An empty default passes an empty device name when the key is absent.
            ViewVideo_SetAudioCaptureDeviceName(Input.ReadValue("AudioRecorder", ""))

            '--------------------------------------------------------------------------------
            'Render calcium options
            '--------------------------------------------------------------------------------
            SetLoadSubStatus("Reading calcium render during calc setting")
            Post_SetRenderCalciumDuringCalc(Input.ReadValue("RenderCalciumDuringCalc", False))

            '--------------------------------------------------------------------------------
            'CamTrakCal/VideoCalibration
            '--------------------------------------------------------------------------------
            SetLoadSubStatus("Reading reference video settings")
            ' Manual ID defaults to True and the playback frame offset to 0.
            CamTrackCal_SetManualID(Input.ReadValue("VideoCalibration_ManualID", True))
            ViewVideo_SetFrameOffset(Input.ReadValue("AVIPlayback_DefaultOffset", 0))

            SetLoadSubStatus("Reading UserGraph settings")
            g_GraphProperties.m_DescFilename = Input.ReadValue("UserGraphs_DescFilename", "")


            SetLoadSubStatus("Reading main form window state")
            ' MainForm inherits SmartForm, so it restores its own window state from the same
            ' section as the registered forms.
            ReadState(Input)

            ' The calibration frame color defaults to R=0, G=255, B=0. ExitGroup must follow, or
            ' the next reads would stay inside this group.
            Input.EnterGroup("CamTrakFrameColor")
            Dim R, G, B As Integer
            R = Input.ReadValue("R", 0)
            G = Input.ReadValue("G", 255)
            B = Input.ReadValue("B", 0)
            CamTrackCal_SetFrameColor(R, G, B)
            Input.ExitGroup()

            Dim bCamTrakCalIdealizedLens As Boolean = Input.ReadValue("CamTrakCalIdealizedLens", True)
            CamTrackCal_SetIdealizedLens(bCamTrakCalIdealizedLens)

            CamTrackCal_Wizard.AutoRecord = Input.ReadValue("CamTrakCalAutoRecord", True)

            SetLoadSubStatus("Registering SmartForms")
            ' The registry is built only at this point, so ReadSmartForms runs after every setting
            ' above. WriteSmartForms needs this call to have happened first.
            RegisterSmartForms()
            SetLoadSubStatus("Reading SmartForms")
            ReadSmartForms(Input)

            SetLoadSubStatus("Reading load capture dialog settings")
            LoadCaptureEx.Read(Input)

            SetLoadSubStatus("Reading C3D dialog settings")
            C3DExportDialog.Read(Input)

            SetLoadSubStatus("Reading Motion Composer settings")
            ctlMotionComposer.ReadSettings(Input)

            SetLoadSubStatus("Reading Analog Graphs settings")
            ' The path is built by plain string concatenation, so g_CortexXmlDirPath must end with
            ' a directory separator. The graph file is optional, and nothing is loaded if it is
            ' absent.
            Dim sGraphFile As String = g_CortexXmlDirPath + "Analog.Graph"
            If File.Exists(sGraphFile) Then
                AnalogGraphs_Load(sGraphFile)
            End If

            SetLoadSubStatus("Reading welcome screen settings")
            Dim sVersion As String = Input.ReadValue("Version", "")
            If sVersion.Length > 0 Then
                Dim oldVersion As New Version(sVersion)
                oldVersion = New Version(oldVersion.Major, oldVersion.Minor, oldVersion.Build, 0) 'throw out revs
                Dim currentVersion As Version = My.Application.Info.Version
                currentVersion = New Version(currentVersion.Major, currentVersion.Minor, currentVersion.Build, 0) 'throw out revs
                Dim compare As Integer = oldVersion.CompareTo(currentVersion)
                If compare < 0 Then
                    'new version, show the Welcome to Cortex dialog
                    WelcomeToCortexDialog.DontShowAtStartup = False
                End If
            Else
                ' A missing Version key is handled like an upgrade, so the welcome dialog is set
                ' to show.
                WelcomeToCortexDialog.DontShowAtStartup = False
            End If

            SetLoadSubStatus("Reading Quick Files settings")
            DirectoryBrowser.ReadSettings(Input)

            ' A failure here only shows a message; loading continues with the remaining settings.
            Try
                frmQuickFiles.AutoShow = Input.ReadValue("AutoShowQuickFiles", False)
                If (frmQuickFiles.AutoShow) Then
                    Action_PopupQuickFiles()
                End If
            Catch ex As Exception
                MsgBox("AutoShowing QuickFiles faied: " + ex.ToString)
            End Try

            m_ApplicationToStartOnLoad = Input.ReadValue("CurrentApplication", "") 'don't start application until Cortex's state has finished loading, see Show()

            g_OutputDateToStatusLog = Input.ReadValue("OutputDateToStatusLog", False)

            ' The current AppDebugMode is passed as the default, so a missing key leaves it
            ' unchanged.
            ApplicationControl.AppDebugMode = Input.ReadValue("AppDebugMode", ApplicationControl.AppDebugMode)


            mnuKiteApp.Enabled = Input.ReadValue("KiteEnabled", False)
            ' Visibility always follows Enabled, so a disabled item is also hidden.
            mnuKiteApp.Visible = mnuKiteApp.Enabled

            Dim syncIn As Boolean = Input.ReadValue("KistlerDevice_SyncIn", False)
            KistlerDevice_SetSyncIn(syncIn)


            ' The correction defaults to 0.0 and is stored as a Single before the engine call.
            Dim correction As Single = Input.ReadValue("Raptor4SyncOutCorrection", 0.0)
            Raptor4SyncOut_SetCorrection(correction)

            SetFlirReferenceVideo(Input.ReadValue("UsingFlirReferenceVideo", False))


            SetLoadSubStatus("Done reading")
            ' Closes the section opened by BeginRead. Every EnterGroup above has been matched by
            ' an ExitGroup by this point.
            Input.EndRead()
            SetLoadSubStatus("")
        Catch ex As Exception
            ' Shows the full exception text and ends the method. Settings not yet read keep their
            ' previous values.
            MessageBox.Show("LoadLayout exception thrown = " + ex.ToString)
        End Try
    End Sub
End Class
