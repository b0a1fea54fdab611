' Brings the main form from a bare window to a running application, and loads and saves setup
' files and opens captures. PostInitializeComponent runs one fixed sequence: it hands window
' handles to the DLL, builds folder paths from the user-files folder, and initialises rendering,
' video, audio and the core library. It then builds and docks the panels, reads settings and the
' profile, switches the form into its running state and finally acts on command-line arguments.
' The setup routines refuse to load while running, load or save through the library, then refresh
' the panels that show setup data. Option Compare Text makes every = comparison of strings in this
' file ignore letter case.
Option Compare Text

Imports coRTex.DockingControls
Imports coRTex.cortex_DataStructs
Imports TxDialogs
Imports ConfigXMLHandler
Imports System.IO

Partial Friend Class MainForm
    Inherits SmartForm

#Region "Initialization and Startup"

    ''' <summary>
    ''' Each step relies on earlier ones: folder globals are set before any settings are read, and
    ''' the four graphics panes are initialised before graphs are attached to them. m_bStarting is
    ''' True from panel attachment until the profile is read, and m_bRunning becomes True right
    ''' after. Any exception skips the rest of the sequence, is reported in a message box and closes
    ''' the form; HandleClosing is cleared first so that close goes through.
    ''' </summary>
    Private Sub PostInitializeComponent()

        Try
            Dim vRetVal1, vRetVal2 As Integer
            Dim handle As IntPtr
            Dim strCortexSysPath As String

            ' Doing the below because when running the extended splash screen from another application,
            ' rather instantiating the mainform inside a threaded routine, there's a marshalling issue
            ' that is solved by re-assigning the handle to the EVaRT dll
            handle = Me.Handle
            ' Reading Me.Handle creates the window handle on the current thread if it does not
            ' exist yet, so the DLL receives a valid handle.
            Call SetMessageWindow(handle)

            SplashScreen.SetLoadStatus("Sending version to DLL")
            ' Every path built below starts from g_UserFilesDir, so it must be set at this point.
            SplashScreen.SetUserFilesDir()

            ' Samples and Tutorials are siblings of the user-files folder: with g_UserFilesDir =
            ' D:\Data\UserFiles, g_SamplesDir is D:\Data\UserFiles\..\Samples, which resolves to
            ' D:\Data\Samples.
            g_SamplesDir = g_UserFilesDir & "\..\Samples"
            g_TutorialsDir = g_UserFilesDir & "\..\Tutorials"

            ' The settings XML sits in the System subfolder, and its backup name just appends .bak
            ' to the full name, so name.xml becomes name.xml.bak in the same folder.
            g_CortexXmlDirPath = g_UserFilesDir & "\System\"
            g_CortexXmlFullFileName = g_CortexXmlDirPath & g_CortexXmlFileName
            g_CortexXmlBackupFullFileName = g_CortexXmlDirPath & g_CortexXmlFileName & ".bak"

            ' The four parts of the assembly version are passed to the DLL as separate integers.
            TellVersionNumber(My.Application.Info.Version.Major, _
                            My.Application.Info.Version.Minor, _
                            My.Application.Info.Version.Build, _
                            My.Application.Info.Version.Revision)


            ' Don't allow the form to close ... 'cause this form is about to get opened, and it is the way we close it anyway
            HandleClosing = False
            CloseOnEscape = False

            vRetVal2 = 0

            SplashScreen.SetLoadStatus("Initializing Docking Managers")
            g_DockManager_Left = New DockManager(PanelMainLeft)
            g_DockManager_Right = New DockManager(PanelMainRight)

            SplashScreen.SetLoadStatus("Positioning Form Components")
            ' Places the capture helper 10 pixels right of the mode switch and stretches it to the
            ' client's right edge: with the switch ending at x=200 in a 1000-pixel-wide client
            ' area, the helper starts at 210 and is 790 wide.
            ctlLoadCaptureHelper.Left = m_ProgramModeSwitch.Right + 10
            ctlLoadCaptureHelper.Width = ClientSize.Width - (m_ProgramModeSwitch.Right + 10)

            ctlMainMarkerSetSelector.Top = 0
            ' Stacks the graphics control one pixel below the marker-set selector, which is pinned
            ' to the top.
            GraphicsControl.Top = ctlMainMarkerSetSelector.Bottom + 1

            ' With KeyPreview on, the form sees key events before the focused control does.
            Me.KeyPreview = True

            'Don't show the panel
            ctlSelectFrames.Visible = False

            strCortexSysPath = System.Windows.Forms.Application.StartupPath

            SplashScreen.SetLoadStatus("Initializing Rendering Contexts")
            ' The display is reset before being initialised on the handles of panes 1 to 4; a
            ' non-zero result throws, so the outer Catch reports it and closes the form.
            Call MainDisplay_Reset()
            vRetVal1 = MainDisplay_Init(GraphicsControl.GetPaneHandleByIndex(1), _
                                                    GraphicsControl.GetPaneHandleByIndex(2), _
                                                    GraphicsControl.GetPaneHandleByIndex(3), _
                                                    GraphicsControl.GetPaneHandleByIndex(4))

            If vRetVal1 <> 0 Then
                Throw (New Exception("Could not initialize graphics. Please contact Northwind Support for minimum hardware requirements."))
            End If

            SplashScreen.SetLoadStatus("Reading Size Settings")
            ' These settings are read before the core is initialised below, and separately from
            ' the full ReadCortexSettings call that runs only after the panels exist.
            ReadCriticalCortexSettings()

            SplashScreen.SetLoadStatus("Initializing UserFiles")
            Call SetUserFilesDir(g_UserFilesDir)

            SplashScreen.SetLoadStatus("Initializing Video Window")

            Dim tmpDir As String = g_UserFilesDir & "\Temp"
            ' A missing Temp folder is created and the user is told. The video component gets the
            ' same path on the next call, joined with the platform separator, which is a backslash
            ' on Windows.
            If Not Directory.Exists(tmpDir) Then
                Directory.CreateDirectory(tmpDir)
                MsgBox("Folder " & tmpDir & " did not exist. It has been created")
            End If

            Call ViewVideo_SetTempFolder(g_UserFilesDir & System.IO.Path.DirectorySeparatorChar & "Temp")

            ' The video and audio windows get their handles before device discovery, and both are
            ' hidden afterwards; they stay hidden until other code shows them.
            handle = g_videoWindow.Handle
            Call ViewVideo_SetWindow(handle)

            SplashScreen.SetLoadStatus("Finding Video Devices")
            ' Discovery runs once per device type, video first and then audio.
            Call ViewVideo_DiscoverCaptureDevices(DataTypes.DVDeviceType.VIDEO_RECORDER)

            SplashScreen.SetLoadStatus("Finding Audio Devices")
            Call ViewVideo_DiscoverCaptureDevices(DataTypes.DVDeviceType.AUDIO_RECORDER)

            g_videoWindow.Visible = False
            g_videoWindow.Margin = New Padding(0)

            handle = g_AudioWindow.Handle
            Call Audio_SetWindow(handle)
            g_AudioWindow.Visible = False

            SplashScreen.SetLoadStatus("Initializing DLL")

            ' A result of 0 means success. -2 means not enough memory and ends startup. A positive
            ' value is reported as a thread failure but startup carries on. Any other negative
            ' value continues with no message.
            vRetVal2 = InitializeEverything()

            If vRetVal2 = -2 Then
                MsgBox("Not enough memory to run Cortex. One of these must be changed: " & vbCrLf & _
                       "  (1) The number of marker slots must be lowered." & vbCrLf & _
                       "  (2) The maximum number of cameras must be lowered." & vbCrLf & _
                       "  (3) More memory must be added to the system." & vbCrLf & _
                       "The number of marker slots has been reset to 192." & vbCrLf & _
                       "The maximum number of cameras has been reset to 32." & vbCrLf & _
                       "This will allow Cortex to be relaunched, and the settings updated.")


                ' -----------------------------------------------------------------------------
                ' Manually set the defaults here to reduce memory and then re-write the .xml file
                ' -----------------------------------------------------------------------------
                SystemSettings.ShowRestartMsgs = False

                ' The restart prompts are off only while the two limits are changed, then turned
                ' back on.
                SystemSettings.NumMarkerSlots = 192
                SystemSettings.MaxNumCameras = 32

                SystemSettings.ShowRestartMsgs = True
                ' The reader loads the file's section and the two keys are changed in memory. The
                ' writer then writes the reader's content back to the same file, which is why
                ' EndRead comes only after EndWrite. On the next launch the lower limits are in
                ' effect.
                Dim cfgReader As New ConfigFileReader()
                cfgReader.BeginRead(g_CortexXmlFullFileName, "Cortex")
                cfgReader.ChangeValue("nMarkerSlots", 192)
                cfgReader.ChangeValue("nMaxCameras", 32)

                Dim cfgWriter As New ConfigFileWriter()
                cfgWriter.BeginWrite(g_CortexXmlFullFileName, cfgReader, True)
                cfgWriter.EndWrite()
                cfgReader.EndRead()

                ' ----------------------------------------------------------------------------
                ' exit the application now since there will be problems otherwise
                ' ----------------------------------------------------------------------------
                PLAYER_MODE_STANDALONE = True
                ' PLAYER_MODE_STANDALONE is True only for the duration of the Close call and is
                ' restored right after. Exit Sub then skips the rest of startup.
                Me.Close()
                PLAYER_MODE_STANDALONE = False
                Exit Sub
            ElseIf vRetVal2 > 0 Then
                MsgBox("Error starting threads")
            End If

            SplashScreen.SetLoadStatus("Initializing Panels")
            ' Every panel is created hidden and given a fixed Name. The camera and X panels are
            ' anchored to top, left and right; the others fill their container.
            ctlCamerasPanel = New CamerasControl
            ctlCamerasPanel.Name = "MidasControl"
            ctlCamerasPanel.Visible = False
            ctlCamerasPanel.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right

            ctlAnalogPanel = New AnalogControl
            ctlAnalogPanel.Name = "AnalogControl"
            ctlAnalogPanel.Visible = False
            ctlAnalogPanel.Dock = DockStyle.Fill

            ctlDevicesPanel = New DevicesControl
            ctlDevicesPanel.Name = "DevicesControl"
            ctlDevicesPanel.Visible = False
            ctlDevicesPanel.Dock = DockStyle.Fill

            ctlMotionComposer = New ComposerControl
            ctlMotionComposer.Visible = False
            ctlMotionComposer.Name = "MotionComposer"
            ctlMotionComposer.Dock = DockStyle.Fill

            ctlXPanel = New XPanel
            ctlXPanel.Visible = False
            ctlXPanel.Name = "X"
            ctlXPanel.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right

            ctlCameraTrackerPanel = New CamTrak3
            ctlCameraTrackerPanel.Visible = False
            ctlCameraTrackerPanel.Name = "CamTrak"
            ctlCameraTrackerPanel.Dock = DockStyle.Fill

            ' The workflow panel is obtained through GetWorkflowInstance instead of being
            ' constructed here.
            ctlWorkflowPanel = WorkflowControl.GetWorkflowInstance
            ctlWorkflowPanel.Visible = False
            ctlWorkflowPanel.Name = "Workflow"
            ctlWorkflowPanel.Dock = DockStyle.Fill


            '====================================================================
            '=== Attach a floater to the Live Mode Tools
            LiveModeTabs_TearoffPanel.Tag = SplitMainLeft
            ' Each tear-off panel's Tag is set to the split container it belongs to before it is
            ' attached, and Attach returns the Floater that takes the caption from resources.
            g_LiveFloater = g_DockManager_Left.Attach(LiveModeTabs_TearoffPanel, Me.lblTitle_LiveModeTools)
            g_LiveFloater.Caption = My.Resources.Resources.strHardwareSetup

            PPTabs_TearoffPanel.Tag = SplitMainLeft
            g_PostFloater = g_DockManager_Left.Attach(Me.PPTabs_TearoffPanel, Me.lblTitle_PPTools)
            g_PostFloater.Caption = My.Resources.Resources.strPostProcessTools

            ' The composer is attached without a title label, unlike the two tool panels above.
            g_ComposerFloater = g_DockManager_Left.Attach(Me.ctlMotionComposer)
            g_ComposerFloater.Caption = My.Resources.Resources.strComposer
            '=== Attach a floater to the Model Tools so that we can later
            '=== display it in tear-off-form style through the Model Tools tab strip
            ModelTabs_TearoffPanel.Tag = SplitMainRight
            Dim modelToolsFloater As Floater
            ' The model tools floater is kept only in this local variable; after startup it is
            ' reachable only through the right dock manager.
            modelToolsFloater = g_DockManager_Right.Attach(ModelTabs_TearoffPanel, Me.lblTitle_SelectedMarkerSet)
            modelToolsFloater.Caption = My.Resources.Resources.strSelectedMarkerSet
            '====================================================================

            SplashScreen.SetLoadStatus("Adding Panels")

            ' Stays True until the profile has been read further down.
            m_bStarting = True

            '---------------------------------------------------------------------------------------
            '--- Emulate myself changing into Data Display Mode
            '--- by running the portions of the mode change that don't pertain to Program Mode
            Call DisableGraphics()


            SplashScreen.SetLoadStatus("Initializing Dashboards")
            ' The camera buttons are refreshed here and again after the working folder is set.
            ctlLiveModeDashBoard.ctlCameraButtons.RefreshMe()

            SplashScreen.SetLoadStatus("Loading Plugins")
            Call LoadPlugins()

            SplashScreen.SetLoadStatus("Loading User Variables")
            Call UserCalculation_Load()

            SplashScreen.SetLoadStatus("Loading Panes")

            bInDoEvents = False

            ' Pane 1 is selected and made visible, and analog graphs are bound to its handle.
            ' Kinematic graphs are initialised only when g_bNewKinGraphs is set.
            Call GraphicsControl.SetSelectedPaneIndex(1)
            GraphicsControl.GetPaneByIndex(1).Visible = True

            Call AnalogGraphs_Init(GraphicsControl.GetPaneHandleByIndex(1))
            If g_bNewKinGraphs Then Call KinGraphs_Init()
            Call XYZGraphs_Init()
            Call AnalysisGraphs_Init()
            ' Held True until the profile manager has run, then cleared.
            frm3DPopup.bInitializing = True

            SplashScreen.SetLoadStatus("Reading Application Settings")
            ' The full settings are read only now, after the panels, graphs and plugins exist.
            Call ReadCortexSettings()

            SplashScreen.SetLoadStatus("Initializing Collada Cameras")
            Call MainDisplay_InitResources()

            ctlWorkflowPanel.PopulateCategoryPicker()
            UpdatePanelTabs()

            ' Switches to the stored startup mode. If g_ProgramMode is still 0 afterwards, live
            ' mode is forced further down.
            SetProgramMode(m_StartupProgramMode)

            SplashScreen.SetLoadStatus("Reading Profile")

            ' A failed profile initialisation is only reported; startup continues without a saved
            ' profile.
            Dim bProfileManagerInitializedProperly As Boolean = ProfileManager.Initialize(m_profileDirectory, m_startupProfile)
            If Not bProfileManagerInitializedProperly Then
                MsgBox("Profile Manager could not be initialized. See status log for more information. " & vbNewLine & "To have a saved profile, please create a new profile.")
            End If

            frm3DPopup.bInitializing = False

            SplashScreen.SetLoadStatus("Initializing Graphics")
            m_bStarting = False
            m_bRunning = True

            ' Only panes that are visible are refreshed, out of the four indices.
            For paneIdx As Integer = 1 To 4
                If GraphicsControl.GetPaneByIndex(paneIdx).Visible Then
                    GraphicsControl.GetPaneByIndex(paneIdx).Refresh()
                End If
            Next

            ' Uses the current folder as it is now, which the settings just read may have changed
            ' from the one the program started in.
            DirectoryChanged(CurDir())

            ctlLiveModeDashBoard.ctlCameraButtons.RefreshMe()
            ctlCamerasPanel.RefreshMe()
            TrackingSettings.RefreshMe()
            Call RefreshStatusBar()

            ' Graphs are loaded from the description file before their scripts are registered and
            ' the property view refreshed.
            Call UserGraphs_Load(g_GraphProperties.m_DescFilename)
            Call g_GraphProperties.RegisterScripts()

            Call g_GraphProperties.RefreshMe()


            WaveFile_Play("Startup.wav")


            ' Pairs with the DisableGraphics call made before the panels were added, so graphics
            ' stay off during the whole initialisation between the two.
            Call EnableGraphics()


            ' A custom name, if set, replaces the product name in the title bar.
            If Not (g_sCustomCortexName Is Nothing) Then
                Me.Text = g_sCustomCortexName
            Else
                Me.Text = My.Application.Info.ProductName
            End If

            If g_ProgramMode = 0 Then
                Call SetProgramMode(LIVEMODE)
            End If

            ToolStripProgressBar.Visible = False

            ' ..so that Hand Tool EVENT can understand when I change the Camera Selection ..
            coRTex.Events.SelectedCamerasChangedSubscribe(AddressOf Me.SelectedCamerasChanged_Handler)

            SetStatusBarText("Ready", True)
            ' g_bInit is set only after the status bar reads Ready.
            g_bInit = True

            GraphicsControl.InitHandlers()
            ' Each visible pane gets a resize call with empty event arguments, so its layout is
            ' computed once its handlers are in place.
            For paneIdx As Integer = 1 To 4
                If GraphicsControl.GetPaneByIndex(paneIdx).Visible Then
                    GraphicsControl.GraphicsPane_Resize(GraphicsControl.GetPaneByIndex(paneIdx), New EventArgs())
                End If
            Next

            'Starts the EVaRT Layout Manager that will be used to control coordination
            'between objects.
            m_LayoutManager.Start()
            ' Script interop is initialised only after the layout manager has started.
            ScriptInterop.Init()

            coRTex.Events.CaptureChangedSubscribe(AddressOf Me.RefreshCaption)

            'This just shows the pitchTrak title if it is found.
            If ApplicationControl.CheckAppLicensing(ApplicationControl.Applications.PitchTrak, True) Then
                ' The Solutions menu appears if either licensed application is found; each one
                ' also shows its own menu item.
                PitchTrakToolStripMenuItem.Visible = True
                SolutionsToolStripMenuItem.Visible = True
            End If

            'This just shows the batting Trak title if it is found
            If ApplicationControl.CheckAppLicensing(ApplicationControl.Applications.BattingTrak, True) Then
                BattingTrakToolStripMenuItem.Visible = True
                SolutionsToolStripMenuItem.Visible = True
            End If

            ' When the check returns a positive value, the licence form is loaded or brought
            ' forward.
            If IsLicensed("Cortex 9") > 0 Then
                LicenseInfoForm.LoadOrPop()
            End If

            ' Arguments are handled near the end, so a script run from the command line finds
            ' panels, settings and graphics ready.
            HandleCommandLineArguments()

            WelcomeToCortexDialog.StopHttpQuery()

            Call EVaRT_dll_Declarations.Popups_SetParentWindow(Me.Handle)
        Catch ex As Exception
            ' Shows only the exception message; the status bar keeps the error note.
            MsgBox("An unexpected exception occured during initialization: " & ex.Message)
            SetStatusBarText("Error(s) occurred during startup", True)

            HandleClosing = False
            Me.Close()
        End Try

    End Sub
    ''' <summary>
    ''' Acts on the option recorded by the splash screen, compared ignoring letter case.
    ''' BasicStartup and any unknown value do nothing. Resuming a live session switches to live mode
    ''' and to the saved folder. It then either prepares the saved application, or restores marker
    ''' sets, connects to cameras and may start playback.
    ''' </summary>
    Public Sub ExecuteStartupOption()
        If SplashScreen.m_StartupOption = "BasicStartup" Then
            'Do nothing
        ElseIf SplashScreen.m_StartupOption = "ResumeLiveSession" Then
            SetProgramMode(LIVEMODE)
            ChDir(SplashScreen.m_LiveModeDirectory)
            DirectoryChanged(CurDir())

            If SplashScreen.m_bLiveApp Then
                Dim nApp As ApplicationControl.Applications = ApplicationControl.GetApplicationID(m_ApplicationToStartOnLoad)

                ApplicationControl.PrepareUIForApplication(nApp, False)
            Else
                Dim i As Integer
                ' Adds the saved marker sets in order; a count of 0 adds none.
                For i = 0 To SplashScreen.m_nLiveSessionMarkerSets - 1 Step 1
                    Call MarkerSetTools.AddMarkerSet(SplashScreen.m_LiveSessionMarkerSets(i))
                Next

                ' The first marker set is made main, and listeners are told the capture changed,
                ' only when at least one set exists.
                If Orion_GetNumberOfMarkerSets(CAP_LIVE) > 0 Then
                    Orion_SetMainMarkerSet(CAP_LIVE, 0)
                    Call coRTex.Events.RaiseOnCaptureChanged()
                End If

                ' Camera 0 is selected before the dashboard connects to the cameras.
                Call Camera_SetAsSelected(0)

                ctlLiveModeDashBoard.ConnectToCameras()

                ' Playback starts only when Eagle_HasLanded returns non-zero.
                If Eagle_HasLanded() <> 0 Then
                    ctlLiveModeDashBoard.Play_Start()
                End If
            End If

        ElseIf SplashScreen.m_StartupOption = "ResumeEditingCapture" Then
            If SplashScreen.m_bPostApp Then
                Dim nApp As ApplicationControl.Applications = ApplicationControl.GetApplicationID(m_ApplicationToStartOnLoad)

                ApplicationControl.PrepareUIForApplication(nApp, False)
            Else
                ' An empty last-capture name loads nothing.
                If SplashScreen.m_LastLoadedCapture <> "" Then
                    Call LoadCapture(SplashScreen.m_LastLoadedCapture, True, False, False)
                End If
            End If
        ElseIf SplashScreen.m_StartupOption = "StartNewLiveSession" Then
            SplashScreen.m_StartupOption = "StartNewLiveSession"
            NewSession_Popup.LoadOrPop(Me)
        End If
    End Sub

    ' The folder the program was started in, kept before the settings change the current folder:
    ' a relative name on the command line is taken from there.
    Private ReadOnly m_StartFolder As String = CurDir()

    ''' <summary>
    ''' Acts only when exactly two arguments are given: a command, then a file. The command is
    ''' matched ignoring case, so \runskyscript also works. Path.Combine keeps a rooted second
    ''' argument as it is: started in C:\Work, a.txt becomes C:\Work\a.txt, while D:\s.txt stays
    ''' D:\s.txt. Any other command is ignored.
    ''' </summary>
    Private Sub HandleCommandLineArguments()
        Dim cmdLineArgs = My.Application.CommandLineArgs

        If cmdLineArgs.Count = 2 Then
            Dim argCmd As String = cmdLineArgs(0) ' the command specifier
            Dim argParam As String = Path.Combine(m_StartFolder, cmdLineArgs(1)) ' the script or capture, etc.

            If argCmd = "\RunSkyScript" Then
                SetStatusBarText("CommandLine request to run Sky Script, " + argParam, True)

                ' A missing script is only reported on the status bar; the close below still
                ' happens.
                If File.Exists(argParam) Then
                    Try
                        frmSky.SkyForm_Initialize()
                        frmSky.SourceScript(argParam)
                        SetStatusBarText("Sky Script complete.", True)
                    Catch ex As Exception
                        SetStatusBarText("Executing Sky script failed: " + ex.Message, True)
                    End Try
                Else
                    SetStatusBarText("Sky Script, " + argParam + " does not exist", True)
                End If
                ' The application closes whether the script ran, failed or was missing, once the
                ' form has been shown.
                SetStatusBarText("Closing " + My.Application.Info.ProductName, True)
                ' Left True, since the application is about to close.
                PLAYER_MODE_STANDALONE = True
                AddHandler Shown, Sub() Close()
            End If
        End If
    End Sub

#End Region

#Region "Loading and Saving Setup File"

    ''' <summary>
    ''' Offers .cal and .prj files, starting in the current folder. Only an OK result loads, and the
    ''' load's return value is discarded.
    ''' </summary>
    Sub LoadSetup()
        DialogOpen.Title = My.Resources.Resources.strLoadSetup
        DialogOpen.Filter = "Setup Files (*.cal;*.prj)|*.cal;*.prj"
        DialogOpen.FilterIndex = 1
        DialogOpen.DefaultExt = ".cal"
        DialogOpen.CheckFileExists = True
        DialogOpen.CheckPathExists = True
        DialogOpen.RestoreDirectory = False
        DialogOpen.FileName = ""
        DialogOpen.InitialDirectory = CurDir()

        ' Display modal to user 
        Dim dlgResult As DialogResult = DialogOpen.ShowDialog()
        If dlgResult = Windows.Forms.DialogResult.OK Then
            LoadSetup(DialogOpen.FileName)
        End If
    End Sub

    Function LoadSetup(ByVal fileName As String, Optional ByVal bSilent As Boolean = False) As Integer

        ' Loading is refused unless the state is stopped; the function then returns 0, the default
        ' Integer.
        If g_iRunningState <> STATE_STOPPED Then
            SetStatusBarText("Unable to load setup file while in the run state", True)
            Exit Function
        End If

        Dim nSetupFileStructVersion As Integer
        ' A compatibility result of 0 selects camera 0 before loading, and the same value is
        ' passed to the load call.
        nSetupFileStructVersion = ProjectFile_IsCompatible(fileName)

        If RawData_GetSource() = SOURCE_E1 Then
            Call ctlLiveModeDashBoard.Disconnect()
        End If

        If nSetupFileStructVersion = 0 Then
            Call Camera_SetAsSelected(0)
        End If

        ' Load Setup file, but don't load rigid models automatically
        Dim vRetVal As Integer
        vRetVal = Orion_LoadSetup(fileName, 0, nSetupFileStructVersion)

        ' bSilent suppresses only the message box. The status text appears only on success, while
        ' every refresh below runs whether the load succeeded or not.
        If vRetVal <> 0 AndAlso bSilent = False Then
            MsgBox("Error Loading Setup." & vbCrLf & "See status log for more information.")
        End If

        If vRetVal = 0 Then
            SetStatusBarText("Loaded Setup: " & fileName, True)
        End If

        ctlCamerasPanel.RefreshMe()
        ctlAnalogPanel.RefreshMe()
        ctlDevicesPanel.CaptureVideoEditor.Reset()

        ctlLiveModeDashBoard.ctlCameraButtons.RefreshMe()
        CalibSettings.RefreshMe()
        TrackingSettings.RefreshMe()

        EventGraphsPopup.RefreshMe()
        EventsSummary.RefreshMe()
        Call EventDefPopup.RefreshMe(Nothing)
        Call EventDefPopup.AutoCompileScripts(True)

        'reset the status bar with the current device information
        RefreshStatusBar()

        MainDisplay_RequestRedraw(-1)

        RefreshCaption()

        ctlCaptureOutline.RefreshMe()
        ' The file's folder is taken into a MAX_PATH buffer and becomes the working folder, so
        ' later dialogs open there.
        Dim sb As New System.Text.StringBuilder(MAX_PATH)
        Call Filename_GetDirectory(fileName, sb)
        DirectoryChanged(sb.ToString)

        Return vRetVal
    End Function

    ''' <summary>
    ''' Falls back to Save As when no setup name is available (result 0) or when the loaded name
    ''' ends in prj, warning only in the prj case. Otherwise the setup is saved to the loaded name
    ''' with no message box suppression, and the working folder is not changed.
    ''' </summary>
    Function SaveSetup() As Integer
        Dim sb As New System.Text.StringBuilder(MAX_PATH)

        Dim retVal As Integer
        retVal = Orion_GetLoadedSetupFileName(sb)

        If retVal = 0 OrElse sb.ToString.EndsWith("prj") Then
            'Do not allow the user to save as a project file
            If retVal <> 0 Then MsgBox("Your setup file must be saved as a .cal file.")
            Return SaveSetupAs()
        Else
            Return SaveSetup(sb.ToString, False, False)
        End If
    End Function

    Function SaveSetup(ByVal fileName As String, ByVal bSilent As Boolean, _
                       ByVal bChangeWorkingDirectory As Boolean) As Integer

        ' Saving is refused with -1 while the focus feature is enabled; bSilent only hides the
        ' message.
        If Raptor_GetFocusEnable() <> 0 Then
            If bSilent = False Then
                MsgBox("Can not save Setup while Insight is enabled.")
            End If
            Return -1
        End If

        ' Prompt the user for confirmation, if the directory being saved to is different from
        ' the current directory
        Dim sTestDir As String = New System.IO.FileInfo(fileName).Directory.FullName
        Dim sCurrentDir As String = CurDir()

        Dim bChangingDir As Boolean = StrComp(sTestDir, sCurrentDir, CompareMethod.Text) <> 0

        If bChangingDir Then
            ' If the user declines the folder change, nothing is saved and 0 is returned.
            If Not QueryOkayToChangeWorkingDir(NewDirReason.SaveSetupAs) Then
                Return 0
            End If
        End If

        ' Save Setup file, but don't include rigid models
        Dim vRetVal As Integer
        vRetVal = Orion_SaveSetup(fileName, 0)

        If vRetVal <> 0 AndAlso bSilent = False Then
            MsgBox("Error Saving Setup." & vbCrLf & "See status log for more information.")
        End If

        ' Only change the working directory if the directory was different and the caller
        ' has requested it
        If bChangingDir AndAlso bChangeWorkingDirectory Then
            ' Files tied to the old folder are unloaded only after the save, and then the target
            ' folder becomes the working folder.
            UnloadFilesForDirectoryChange(NewDirReason.SaveSetupAs)
            DirectoryChanged(sTestDir)
        End If

        RefreshCaption()

        Return vRetVal
    End Function

    ''' <summary>
    ''' The dialog suggests the loaded setup's name after Filename_RemoveSuffix, reduced to its last
    ''' path component by FileInfo.Name. The suggestion is empty when no name is available. Cancel
    ''' returns -1; OK saves and lets the working folder follow the chosen file.
    ''' </summary>
    Function SaveSetupAs() As Integer
        DialogSave.Title = My.Resources.Resources.strSaveSetup
        DialogSave.Filter = "Setup File (*.cal)|*.cal"
        DialogSave.FilterIndex = 1
        DialogSave.DefaultExt = ".cal"
        DialogSave.OverwritePrompt = True
        DialogSave.CheckPathExists = True
        DialogSave.RestoreDirectory = True
        DialogSave.InitialDirectory = CurDir()
        Dim sb As New System.Text.StringBuilder(MAX_PATH)


        Dim retVal As Integer
        retVal = Orion_GetLoadedSetupFileName(sb)

        Call Filename_RemoveSuffix(sb)

        If retVal = 0 Then
            DialogSave.FileName = Nothing
        Else
            DialogSave.FileName = New System.IO.FileInfo(sb.ToString).Name
        End If

        ' Display modal to user 
        Dim dlgResult As DialogResult = DialogSave.ShowDialog()
        If dlgResult = Windows.Forms.DialogResult.OK Then
            Return SaveSetup(DialogSave.FileName, False, True)
        End If

        Return -1
    End Function

    Sub LoadSystemSetup()

        Dim sb As New System.Text.StringBuilder(MAX_PATH)

        ' The name for mode 1 is tried first, and mode 0 is used when that file does not exist.
        Call Orion_GetSystemSetupFileName(sb, 1)

        If Filename_Exists(sb.ToString) = 0 Then
            'either the "3-series" or "old" system file was not found,
            'so use the default "3-series"
            Call Orion_GetSystemSetupFileName(sb, 0)
        End If

        ' The state check comes only after the file name has been resolved; a refusal leaves the
        ' loaded setup unchanged.
        If g_iRunningState <> STATE_STOPPED Then
            SetStatusBarText("Unable to load setup file while in the run state", True)
            Exit Sub
        End If

        If RawData_GetSource() = SOURCE_E1 Then

            Call ctlLiveModeDashBoard.Disconnect()

        End If

        Dim nFileVersion As Integer
        nFileVersion = ProjectFile_IsCompatible(sb.ToString)

        If nFileVersion = 0 Then
            Call Camera_SetAsSelected(0)
        End If

        ' Load Setup file, but don't load rigid models automatically
        Dim vRetVal As Integer

        ' A failed load returns at once, so unlike LoadSetup no panel is refreshed after an error.
        vRetVal = Orion_LoadSetup(sb.ToString, 1, nFileVersion)

        If vRetVal <> 0 Then
            MsgBox("Error Loading System Setup." & vbCrLf & "See status log for more information.")
            Exit Sub
        End If

        ctlCamerasPanel.RefreshMe()
        ctlAnalogPanel.RefreshMe()
        ctlLiveModeDashBoard.ctlCameraButtons.RefreshMe()
        CalibSettings.RefreshMe()
        TrackingSettings.RefreshMe()

        Call EventDefPopup.AutoCompileScripts(True)

        RefreshStatusBar()

        MainDisplay_RequestRedraw(-1)
    End Sub

    ''' <summary>
    ''' Always saves to the mode-1 system file name, with none of the mode-0 fallback that loading
    ''' uses.
    ''' </summary>
    Sub SaveSystemSetup()

        If Raptor_GetFocusEnable() <> 0 Then
            MsgBox("Can not save Setup while Insight is enabled.")
            Exit Sub
        End If

        ' Save Setup file, but don't include rigid models
        Dim vRetVal As Integer

        Dim sb As New System.Text.StringBuilder(MAX_PATH)
        Call Orion_GetSystemSetupFileName(sb, 1)
        vRetVal = Orion_SaveSetup(sb.ToString, 1)

        If vRetVal <> 0 Then
            MsgBox("Error Saving System Setup." & vbCrLf & "See status log for more information.")
            Exit Sub
        Else
            SetStatusBarText("Saved System Setup", True)
        End If
    End Sub

#End Region


#Region "Capture Load/Save and Marker Set Load/Save"

    Private Sub mnuLoadCapture_Action()
        Dim sFullOldFileName As New System.Text.StringBuilder(256)
        Dim sSuffix As New System.Text.StringBuilder(256)

        ' The dialog is seeded with the current folder plus a *.cap pattern, and a separator is
        ' added only if missing: C:\Data becomes C:\Data\*.cap.
        Dim MyFileDlg As New LoadCaptureEx(True, True)
        Dim sCurFolder As String = CurDir()

        If Not sCurFolder.EndsWith(System.IO.Path.DirectorySeparatorChar) Then
            sCurFolder += System.IO.Path.DirectorySeparatorChar
        End If


        sCurFolder = sCurFolder + "*.cap"

        MyFileDlg.FileDlgFileName = sCurFolder

        Try
            m_MyResult = MyFileDlg.ShowDialog(Me)
            If m_MyResult = Windows.Forms.DialogResult.Cancel Then
                Exit Sub
            End If


            Call Filename_GetSuffix(MyFileDlg.FileDlgFileName, sSuffix)

            ' The suffix check ignores case, so CAP passes.
            If StrComp(sSuffix.ToString, "cap", CompareMethod.Text) <> 0 Then
                MsgBox("The filename suffix is not valid", MsgBoxStyle.Critical)
                Exit Sub
            End If

            ' The user may save the open capture first; Cancel stops the load.
            m_MyResult = QuerySaveCurrentCapture()

            If m_MyResult = Windows.Forms.DialogResult.Cancel Then
                Exit Sub
            End If
            LoadCapture(MyFileDlg.FileDlgFileName, MyFileDlg.LoadCal, MyFileDlg.LoadVCInPost, False)
        Catch ex As Exception
            MessageBox.Show("LoadCapture menu item exception = " & ex.ToString())
        Finally
            ' Finally disposes the dialog on every path, including each Exit Sub inside the Try.
            MyFileDlg.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Same flow as the post-mode loader, but the dialog is built with False as its first argument.
    ''' It asks about saving live-mode marker sets instead of the capture, and loads with only the
    ''' calibration choice.
    ''' </summary>
    Private Sub mnuLoadCaptureLive_Action()
        Dim sFullOldFileName As New System.Text.StringBuilder(256)
        Dim sSuffix As New System.Text.StringBuilder(256)

        Dim MyFileDlg As New LoadCaptureEx(False, True)
        Dim sCurFolder As String = CurDir()

        If Not sCurFolder.EndsWith(System.IO.Path.DirectorySeparatorChar) Then
            sCurFolder += System.IO.Path.DirectorySeparatorChar
        End If

        sCurFolder = sCurFolder + "*.cap"

        MyFileDlg.FileDlgFileName = sCurFolder

        Try
            m_MyResult = MyFileDlg.ShowDialog(Me)
            If m_MyResult = Windows.Forms.DialogResult.Cancel Then
                Exit Sub
            End If

            Call Filename_GetSuffix(MyFileDlg.FileDlgFileName, sSuffix)

            If StrComp(sSuffix.ToString, "cap", CompareMethod.Text) <> 0 Then
                MsgBox("The filename suffix is not valid", MsgBoxStyle.Critical)
                Exit Sub
            End If

            m_MyResult = MarkerSetTools.QuerySaveLiveModeMarkerSets(True)

            If m_MyResult = Windows.Forms.DialogResult.Cancel Then
                Exit Sub
            End If

            LoadCaptureLive(MyFileDlg.FileDlgFileName, MyFileDlg.LoadCal, False)
        Catch ex As Exception
            MessageBox.Show("LoadCapture menu item exception = " & ex.ToString())
        Finally
            MyFileDlg.Dispose()
        End Try
    End Sub

#End Region
End Class
