#Region "Imports"

Imports System.Drawing.Bitmap
Imports System.IO
Imports Microsoft.Win32
Imports System.Windows.Forms.ToolStripManager

Imports TXTextControl

Imports DevComponents.DotNetBar
Imports EvComponents

Imports CorTools

Imports OTB.WMI.Event

Imports System.Management

Imports EVaRT.Resources


#End Region

Partial Friend Class MainForm
    Inherits SmartForm

#Region "Designer variables"

#End Region

#Region "Cortex settings saving"

    ''' <summary>
    ''' This writes the reduced settings file used for packaged projects into dirName and creates
    ''' the folder if needed. It returns False when the file cannot be opened for writing or any
    ''' write throws.
    ''' </summary>
    Public Function SaveCortexSettingsForPackAndGo(ByVal dirName As String) As Boolean

        Try

            ' The file name is appended to dirName directly, and no separator is inserted here.
            Dim sCortexXmlFileName As String = dirName & g_MotionViewerXmlFileName

            ' A failure to create the folder or the empty file is only reported. Writing still
            ' goes ahead, and BeginWrite's result decides whether the save continues.
            Try

                If (Not Directory.Exists(dirName)) Then
                    Directory.CreateDirectory(dirName)
                End If

                If (Not File.Exists(sCortexXmlFileName)) Then
                    Dim localFile As IO.FileStream = File.Create(sCortexXmlFileName)
                    localFile.Close()
                End If

            Catch ex As Exception
                SetStatusBarText("Creating Cortex settings file failed: " & ex.Message, True)
                MsgBox("Creating Cortex settings file failed. See status log for more info.")
            End Try

            Dim settingsFile As New ConfigFileWriter()

            ' If the file cannot be opened for writing, the method returns False before any key is
            ' written.
            If (Not settingsFile.BeginWrite(sCortexXmlFileName, "Cortex", True)) Then
                Return False
            End If

            ' The packaged file always carries this fixed title. The custom program name is not
            ' used here.
            settingsFile.WriteValue("ProgramTitle", "Motion Viewer")

            settingsFile.WriteValue("nMarkerSlots", SystemSettings.NumMarkerSlots)
            settingsFile.WriteValue("nMaxCameras", SystemSettings.MaxNumCameras)
            ' A relative profile directory and a fixed profile name are written instead of the
            ' ones in use. This way the packaged file does not refer to this machine's profile
            ' folder.
            settingsFile.WriteValue("ProfileDirectory", ".\")
            settingsFile.WriteValue("CurrentProfile", "profile")

            ' Packaged projects never open Quick Files automatically.
            settingsFile.WriteValue("AutoShowQuickFiles", False)

            ' m_iSelectedControl must have at least two elements. Element 0 is the live panel and
            ' element 1 is the post panel.
            settingsFile.WriteValue("SelectedLivePanelIndex", m_iSelectedControl(0))
            settingsFile.WriteValue("SelectedPostPanelIndex", m_iSelectedControl(1))

            settingsFile.WriteValue("SelectedProgramMode", g_ProgramMode)

            'expandable splitters
            'IMPORTANT: Reading and writing the locations of these expandable
            'splitters for each DashBoard is critical to fixing a bug where
            'Cortex crashed when the 'Back' button was pressed. There are
            'several layers of painting going on in Cortex (e.g. the Post Processing
            'Dashboards are hidden when the Live Mode is inactive; the Subject
            'label, the 2D View, and the 3D View cover the entire screen). As the
            'expandable splitter locations were modified during the runtime, the
            'splitters themselves changed color from white to a gradient of grays.
            'When the splitters were offscreen (postion set to 0), this gradient of grays
            'was not seen during the paint events. But, when the splitters were moved back
            'within the range of the controls they were between, the gradient became visible.
            'The result was that the background color of several of those hidden objects would
            'change from white to either light gray or a gradient of grays. To make a long story
            'short, the five-minute fix was to reset all the background colors of the controls
            'behind those hidden dashboards when the screen was painted. That was a bad idea.
            'The non-trivial fix (object-oriented) is to simply assure that these controls
            'are always moved within the range of the controls they are placed between. Thus,
            'the gradient effect never comes in to play because these expandable splitters
            'are always visible. By saving all the splitters in the settings file for each
            'dashboard we guarantee that all controls are moved within their ranges. Finally,
            'at the start of the runtime, all the expandable splitters are opened to assure
            'they are "on screen" to be seen and tracked by the developer.
            ExpandableSplitterManager.WriteSplitters(settingsFile)

            'view video
            settingsFile.WriteValue("AVIPlayback_DefaultOffset", EVaRT_dll_Declarations.ViewVideo_GetFrameOffset())

            '---end settings file ---
            settingsFile.EndWrite()

        Catch ex As Exception
            Return False
        End Try

        Return True

    End Function

    ''' <summary>
    ''' This writes the full settings file at g_CortexXmlFullFileName. Any exception after the
    ''' file-creation step ends the save and is reported through InternalError, so the analog graphs
    ''' are not saved either.
    ''' </summary>
    Private Sub SaveCortexSettings()
        Try
            Dim sCortexXmlDirPath As String = g_CortexXmlDirPath
            Dim sCortexXmlFileName As String = g_CortexXmlFullFileName
            Try

                If (Not Directory.Exists(sCortexXmlDirPath)) Then
                    Directory.CreateDirectory(sCortexXmlDirPath)
                End If

                If (Not File.Exists(sCortexXmlFileName)) Then
                    Dim localFile As IO.FileStream = File.Create(sCortexXmlFileName)
                    localFile.Close()
                End If

            Catch ex As Exception
                SetStatusBarText("Creating Cortex settings file failed: " & ex.Message, True)
                MsgBox("Creating Cortex.xml file failed. See status log for more info.")
            End Try

            Dim settingsFile As New ConfigFileWriter()

            settingsFile.BeginWrite(sCortexXmlFileName, "Cortex", True)

            ' The title key is written only when a custom name is set. Otherwise it is omitted.
            If (Not g_sCustomCortexName Is Nothing) Then
                settingsFile.WriteValue("ProgramTitle", g_sCustomCortexName)
            End If
            ' Only the full settings file records the application version. The packaged file has
            ' no Version key.
            settingsFile.WriteValue("Version", My.Application.Info.Version.ToString())

            settingsFile.WriteValue("nMarkerSlots", SystemSettings.NumMarkerSlots)
            settingsFile.WriteValue("nMaxCameras", SystemSettings.MaxNumCameras)
            settingsFile.WriteValue("ProfileDirectory", ProfileManager.GetProfileDir())
            settingsFile.WriteValue("CurrentProfile", ProfileManager.GetCurrentProfile())

            Dim i As Integer
            Dim sDir As String
            ' This writes the keys "Directory", "Directory2" … "Directory15". For example, i = 1
            ' writes DirHistory(0) under "Directory", and i = 3 writes DirHistory(2) under
            ' "Directory3". DirHistory must hold at least MAX_DIR_HISTORY entries. If it holds
            ' fewer, the index error is caught by the outer handler and the rest of the save is
            ' skipped.
            For i = 1 To MAX_DIR_HISTORY
                If (i > 1) Then
                    sDir = "Directory" & i
                Else
                    sDir = "Directory"
                End If
                settingsFile.WriteValue(sDir, DirHistory(i - 1))
            Next

            ctlLiveModeDashBoard.m_RecordSettings.WriteExtras(settingsFile)

            settingsFile.WriteValue("UseExportsDir", ExportOptionsForm.m_Options.bUseExportDir)
            settingsFile.WriteValue("ExportsDir", Me.ExportsDir)
            settingsFile.WriteValue("Export_SaveAllFrames", ExportOptionsForm.m_Options.bSaveAllFrames)
            settingsFile.WriteValue("Export_SaveNamed", ExportOptionsForm.m_Options.bSaveNamedMarkers)
            settingsFile.WriteValue("Export_SaveUnnamed", ExportOptionsForm.m_Options.bSaveUnnamedMarkers)
            settingsFile.WriteValue("Export_SaveVirtual", ExportOptionsForm.m_Options.bSaveVirtualMarkers)
            settingsFile.WriteValue("Export_TrimVCX", ExportOptionsForm.m_Options.bTrimVCX)
            settingsFile.WriteValue("Export_TrimANB", ExportOptionsForm.m_Options.bTrimANB)
            settingsFile.WriteValue("Export_TrimAVI", ExportOptionsForm.m_Options.bTrimAVI)
            settingsFile.WriteValue("Export_TrimTRB", ExportOptionsForm.m_Options.bTrimTRB)
            settingsFile.WriteValue("Export_TrimTRC", ExportOptionsForm.m_Options.bTrimTRC)
            settingsFile.WriteValue("Export_TrimHTR", ExportOptionsForm.m_Options.bTrimHTR)
            settingsFile.WriteValue("Export_TrimEVT", ExportOptionsForm.m_Options.bTrimEVT)
            settingsFile.WriteValue("Export_AutoLoad", ExportOptionsForm.AutoLoad)

            settingsFile.WriteValue("SelectedLivePanelIndex", m_iSelectedControl(0))
            settingsFile.WriteValue("SelectedPostPanelIndex", m_iSelectedControl(1))
            ' Presentation mode is stored as post-processing, so the saved file never selects
            ' presentation as the program mode.
            If (g_ProgramMode = PRESENTATIONMODE) Then
                settingsFile.WriteValue("SelectedProgramMode", POSTPROCESSMODE)
            Else
                settingsFile.WriteValue("SelectedProgramMode", g_ProgramMode)
            End If
            settingsFile.WriteValue("LastLoadedCapture", m_LastLoadedCapture)

            'expandable splitters
            'IMPORTANT: Reading and writing the locations of these expandable
            'splitters for each DashBoard is critical to fixing a bug where
            'Cortex crashed when the 'Back' button was pressed. There are
            'several layers of painting going on in Cortex (e.g. the Post Processing
            'Dashboards are hidden when the Live Mode is inactive; the Subject
            'label, the 2D View, and the 3D View cover the entire screen). As the
            'expandable splitter locations were modified during the runtime, the
            'splitters themselves changed color from white to a gradient of grays.
            'When the splitters were offscreen (postion set to 0), this gradient of grays
            'was not seen during the paint events. But, when the splitters were moved back
            'within the range of the controls they were between, the gradient became visible.
            'The result was that the background color of several of those hidden objects would
            'change from white to either light gray or a gradient of grays. To make a long story
            'short, the five-minute fix was to reset all the background colors of the controls
            'behind those hidden dashboards when the screen was painted. That was a bad idea.
            'The non-trivial fix (object-oriented) is to simply assure that these controls
            'are always moved within the range of the controls they are placed between. Thus,
            'the gradient effect never comes in to play because these expandable splitters
            'are always visible. By saving all the splitters in the settings file for each
            'dashboard we guarantee that all controls are moved within their ranges. Finally,
            'at the start of the runtime, all the expandable splitters are opened to assure
            'they are "on screen" to be seen and tracked by the developer.
            ExpandableSplitterManager.WriteSplitters(settingsFile)

            'plugins
            Dim sPlugin As cPlugin

            ' The groups nest as PluginPanelLocations, then the plugin name, then Live/Post. Every
            ' BeginGroup needs its EndGroup, or later keys land inside the wrong group.
            settingsFile.BeginGroup("PluginPanelLocations")
            For Each sPlugin In m_PluginManager.GetPanelPlugins()
                settingsFile.BeginGroup(sPlugin.Name)

                Dim iLive As Integer
                Dim iPost As Integer
                ' Enabled flags are written as 1 or 0 integers, not as Booleans like most other
                ' switches in this file.
                iLive = CInt(IIf(m_PluginManager.GetPluginEnabledForLive(sPlugin.Name), 1, 0))
                iPost = CInt(IIf(m_PluginManager.GetPluginEnabledForPost(sPlugin.Name), 1, 0))

                settingsFile.WriteValue("Live", iLive)
                settingsFile.WriteValue("Post", iPost)

                settingsFile.EndGroup()

            Next
            settingsFile.EndGroup()

            settingsFile.WriteValue("bSearchAllMarkers", PostSettings.SearchAllMarkers)
            settingsFile.WriteValue("bAutoCenter3D", PostSettings.AutoCenter3D)
            settingsFile.WriteValue("bSearchForGaps", PostSettings.SearchForGaps)
            settingsFile.WriteValue("bSearchForSpikes", PostSettings.SearchForSpikes)
            settingsFile.WriteValue("bSearchForSwitches", PostSettings.SearchForSwitches)
            settingsFile.WriteValue("bSearchForBigAccel", PostSettings.SearchForBigAccel)

            settingsFile.WriteValue("sngSizeOfSpikes", PostSettings.SizeOfSpikes)
            settingsFile.WriteValue("sngSizeOfSwitches", PostSettings.SizeOfSwitches)
            settingsFile.WriteValue("sngSizeOfBigAccel", PostSettings.SizeOfBigAccel)
            settingsFile.WriteValue("PostValidateJoins", PostSettings.ValidateJoins)
            settingsFile.WriteValue("GRF_Filter_Method", Post_GRF_Filter_GetMethod())
            settingsFile.WriteValue("GRF_Filter_Butterworth_Cutoff", Post_GRF_Filter_Butterworth_GetCutoff())
            settingsFile.WriteValue("GRF_Filter_GCV_SplineOrder", Post_GRF_Filter_GCV_GetSplineOrder())

            settingsFile.WriteValue("bSetCurrentFrameToSelFrame", SystemSettings.SetCurrentFrameToSelFrame)
            settingsFile.WriteValue("sngSmoothFreq", PostSettings.SmoothFreq)
            settingsFile.WriteValue("iFilterType", PostSettings.FilterType)

            settingsFile.WriteValue("ShowLatency", Show3DSettings.ShowLatency)
            OutputStructureSettings.WriteValues(settingsFile)

            CameraSettings.WriteValues(settingsFile)

            settingsFile.WriteValue("iSelectFramesButton", ctlSelectFrames.m_iSelectFramesButton)

            settingsFile.WriteValue("bQuietMode", SystemSettings.QuietMode)

            settingsFile.WriteValue("ExtraStretch", CreateLinksPopup.DefaultExtraStretch)
            settingsFile.WriteValue("IdentifyPopup_bRectifyAlwaysOn", IdentifyPopup.m_iRectifyAlwaysOn)
            settingsFile.WriteValue("IdentifyPopup_bProtectRectifyMarker", IdentifyPopup.m_iProtectRectifyMarker)
            settingsFile.WriteValue("bShiftAllChannels", AnalogUserSyncDialog.AllChannels_Option.Checked)
            settingsFile.WriteValue("MergePrefixOption", MarkerSet_GetMergePrefixOption())
            settingsFile.WriteValue("SimulationSpeedOption", RawFiles_GetSpeedOption())
            settingsFile.WriteValue("LoopRawFiles", PlaybackSettings.DebugLoopingEnabled)
            settingsFile.WriteValue("bTracking", Threads_GetTracking())
            settingsFile.WriteValue("bIdentifying", Threads_GetIdentifying())
            settingsFile.WriteValue("bCalcSkeleton", Threads_GetCalcSkeleton())
            settingsFile.WriteValue("bVMFilling", Streaming_GetUseVMFill())
            settingsFile.WriteValue("LiveValidateJoins", Streaming_GetValidateJoins())
            settingsFile.WriteValue("bEvents", Threads_GetDetectEvents())

            settingsFile.WriteValue("bCalcVMs", PostProcessDashBoard.CalcVMs)
            settingsFile.WriteValue("bCalcSkeletons", PostProcessDashBoard.CalcSkeletons)
            settingsFile.WriteValue("bCalcKinetics", PostProcessDashBoard.CalcKinetics)
            settingsFile.WriteValue("bCalcAllMS", PostProcessDashBoard.CalcAllMS)
            settingsFile.WriteValue("EagleHostIPAddress", EagleHostIPAddress)


            settingsFile.WriteValue("SDK2_HostIPAddress", SystemSettings.SDKIPAddress)
            settingsFile.WriteValue("AVI_IPAddress", SystemSettings.AVIIPAddress)

            settingsFile.WriteValue("SDK2_MulticastPort", SDK2_GetMulticastPort())
            settingsFile.WriteValue("SDK2_GeneralRequestPort", SDK2_GetGeneralRequestPort())

            settingsFile.WriteValue("SDK2_Enabled", SDK2_GetEnabled())


            ' The frame reduction is written only when it is above 1. A value of 1 or less leaves
            ' the key out of the file entirely.
            Dim iReduction As Integer = SDK2_GetFrameReduction()
            If (iReduction > 1) Then
                settingsFile.WriteValue("SDK2_FrameReduction", iReduction)
            End If


            settingsFile.WriteValue("SDK2_MaxHops", SDK2_GetMaxHops())
            ' The native getters return integers, and nonzero is stored as True. The same
            ' conversion is used for the other "<> 0" values below.
            settingsFile.WriteValue("SDK2_CamTrakSegmentDecimalPlacesEnabled", (SDK2_GetCamTrakDecimalPlacesEnabled() <> 0))
            settingsFile.WriteValue("SDK2_CamTrakSegmentDecimalPlaces", SDK2_GetCamTrakDecimalPlaces())


            'TimeCode standard for Live mode
            settingsFile.WriteValue("TimeCodeStandard", TimeCode_GetLiveModeStandard())

            ' A 1024-character buffer is passed for the native call to fill with the device name.
            Dim audioRecorder As System.Text.StringBuilder = New System.Text.StringBuilder(1024)
            ViewVideo_GetAudioCaptureDeviceName(audioRecorder)
            'if Cortex was unable to find the default device, this fcn sets the variable string to ""
            settingsFile.WriteValue("AudioRecorder", audioRecorder.ToString())

            ctlMotionComposer.WriteSettings(settingsFile)

            'Quick Files
            settingsFile.WriteValue("AutoShowQuickFiles", frmQuickFiles.AutoShow)

            settingsFile.WriteValue("RenderCalciumDuringCalc", Post_GetRenderCalciumDuringCalc() <> 0)
            settingsFile.WriteValue("VideoCalibration_ManualID", (CamTrackCal_GetManualID() <> 0))
            settingsFile.WriteValue("AVIPlayback_DefaultOffset", ViewVideo_GetFrameOffset())
            'Custom Graphs
            settingsFile.WriteValue("UserGraphs_DescFilename", g_GraphProperties.m_DescFilename)

            settingsFile.BeginGroup("CamTrakFrameColor")
            Dim r As Integer, g As Integer, b As Integer
            ' The three arguments are filled in by the call and then written as the R, G and B
            ' keys of the CamTrakFrameColor group.
            Call CamTrackCal_GetFrameColor(r, g, b)
            settingsFile.WriteValue("R", r)
            settingsFile.WriteValue("G", g)
            settingsFile.WriteValue("B", b)
            settingsFile.EndGroup()

            Dim iIdealized As Integer
            iIdealized = CamTrackCal_GetIdealizedLens()
            settingsFile.WriteValue("CamTrakCalIdealizedLens", iIdealized <> 0)

            settingsFile.WriteValue("CamTrakCalAutoRecord", CamTrackCal_Wizard.AutoRecord)

            WriteState(settingsFile)

            WriteSmartForms(settingsFile)

            LoadCaptureEx.Write(settingsFile)
            C3DExportDialog.Write(settingsFile)
            DirectoryBrowser.WriteSettings(settingsFile)

            Dim currentApp As ApplicationControl.Applications = ApplicationControl.GetCurrentApplication()
            settingsFile.WriteValue("CurrentApplication", ApplicationControl.GetApplicationName(currentApp))

            ' This key and the two flags below are written only when set. A false value produces
            ' no key at all.
            If (g_OutputDateToStatusLog) Then
                settingsFile.WriteValue("OutputDateToStatusLog", True)
            End If

            If (ApplicationControl.AppDebugMode) Then
                settingsFile.WriteValue("AppDebugMode", True)
            End If

            If (Me.mnuKiteApp.Enabled) Then
                settingsFile.WriteValue("KiteEnabled", True)
            End If

            ' The native sync flag is an integer, and only nonzero counts as synced.
            Dim isSync As Boolean = KistlerDevice_GetSyncIn() <> 0
            settingsFile.WriteValue("KistlerDevice_SyncIn", isSync)

            Dim raptor4SyncOutCorrection As Single = Raptor4SyncOut_GetCorrection()
            settingsFile.WriteValue("Raptor4SyncOutCorrection", raptor4SyncOutCorrection)

            settingsFile.WriteValue("UsingFlirReferenceVideo", GetFlirReferenceVideo() <> 0)

            '---end settings file ---
            settingsFile.EndWrite()

            ' The analog graph file is saved after EndWrite, into the same directory as the
            ' settings file. The name is appended without adding a separator.
            Dim filename As String = g_CortexXmlDirPath & "Analog.Graph"
            AnalogGraphs_Save(filename)

        Catch ex As Exception
            InternalError("Error in SaveSettings: " & ex.ToString())
        End Try
    End Sub  'SaveCortexSettings

    ''' <summary>
    ''' Each form's state is recorded before it is minimized, so RestoreAllSmartForms can bring it
    ''' back as it was. Swapping these two calls would record the minimized state instead. Every
    ''' entry in m_SmartFormRegistry must be a SmartForm, or the loop throws.
    ''' </summary>
    Public Sub MinimizeAllSmartForms()
        Dim sForm As SmartForm
        For Each sForm In m_SmartFormRegistry
            sForm.RememberState()
            sForm.WindowState = FormWindowState.Minimized
        Next
    End Sub

    ''' <summary>
    ''' This only calls RecallState on each registered form. Calling it without an earlier
    ''' MinimizeAllSmartForms recalls whatever state each form last remembered.
    ''' </summary>
    Public Sub RestoreAllSmartForms()
        Dim sForm As SmartForm
        For Each sForm In m_SmartFormRegistry
            sForm.RecallState()
        Next
    End Sub

#End Region

End Class 'MainForm
