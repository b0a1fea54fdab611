Partial Class MainForm
    Inherits SmartForm

    'Required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolStripMenuItem_File_AppendToFBX = New System.Windows.Forms.ToolStripMenuItem()
        Me.PanelHelp_Post_Button = New System.Windows.Forms.Button()
        Me.MenuStripMainForm = New System.Windows.Forms.MenuStrip()
        Me.DialogOpen = New System.Windows.Forms.OpenFileDialog()
        Me.DialogSave = New System.Windows.Forms.SaveFileDialog()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Timer1 = New System.Timers.Timer()
        Me.ContextMenuStripPostEdit = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem_PostEdit_Show = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem_PostEdit_QuickID = New System.Windows.Forms.ToolStripMenuItem()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.LayoutsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_Layouts_Pane = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1_Layouts_Panes_Top_Bottom = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_Layouts_Panes_Left_Right = New System.Windows.Forms.ToolStripMenuItem()
        Me.DataViewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_Layouts_Split_Top = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_Layouts_PanesSplitBottom = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_Layout_Panes_Split_Left = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_Layouts_PanesSplitRight = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_Layouts_4Panes = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_Layouts_Toggle_One_Pane = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_DataViews_3D_Display = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_DataViews_XYZGraph = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_DataViews_SkeletonGraphs = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_DataViews_AnalogDisplay = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_DataViews_AnalysisGraphs = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_DataViews_PresentationGraphs = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_Tools_TimeLines = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_Tools_VirtualMarkerDefinitions = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_Tools_NewSubject = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_Tools_ForcePlateForces = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_Tools_Colors = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_Tools_Misc = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_Help_AboutMACFS = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_Help_Mouse = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_File_Exit = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripContainer1 = New System.Windows.Forms.ToolStripContainer()
        Me.ToolStripMenuItem_TwoD_AutoMask = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_TwoD_SoftwareMasksOnly = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_TwoD_ShowRawData = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_TwoD_ShowRawCentroids = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_TwoD_ShowCorrectedCentroids = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_TwoD_ShowNames = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_TwoD_ShowNumbers = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_TwoD_ShowVolumeFloor = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator19 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator20 = New System.Windows.Forms.ToolStripSeparator()
        Me.ContextMenuStrip_XYZ = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem_XYZ_ZoomFramesIn = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_XYZ_ZoomFramesOut = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_XYZ_UnZoomAmplitude = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_XYZ_AutoScale = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_XYZ_UniformScale = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator21 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem_XYZ_ShowResiduals = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripProgressBar = New System.Windows.Forms.ToolStripProgressBar()
        Me.ContextMenuStripVideo = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem_Video_AdjustFrameOffset = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_Tools_MassModelEditor = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenuKinetics = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuSkeletonGraphs_ShowValues = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSkeletonGraphs_UniformScale = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolStripMenuItem_TwoD_ShowGreyscaleImage = New System.Windows.Forms.ToolStripMenuItem()
        Me.MakeSlideToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SettingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenuStripStatusBar = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItemStatusBarEnabled = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItemViewStatusBarHistory = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuUserGraphs = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuUserGraphs_Settings = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_Tools_HotKeys = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_DataViews_DocView = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_DataViews_WebView = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_DataViews_EmptyView = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_DataViews_SolverStats = New System.Windows.Forms.ToolStripMenuItem()
        Me.ResetZoomToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ResetGreyscaleRegionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CaptureListManagerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ResetZoomForAllToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DumpSolverLogToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SolverLogsOnOffToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ForcePlateConfigurationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_Video_ShowDeviceSettings = New System.Windows.Forms.ToolStripMenuItem()
        Me.ColorVideoCalibrationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HiddenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuLoadCapture = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSaveCapture = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSaveCaptureAs = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator_MTO = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem_Video_ResetZoom = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPackageCapture = New System.Windows.Forms.ToolStripMenuItem()
        Me.DialogFolder = New System.Windows.Forms.FolderBrowserDialog()
        Me.mnuEventEditor = New System.Windows.Forms.ToolStripMenuItem()
        Me.MarkerSetOverviewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuLoadPartialSetup = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuLoadSystemSetup = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSaveSystemSetup = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSaveSetup = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSaveSetupAs = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCloseCapture = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuUserGraphs_SaveGraphImage = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuUserGraphs_SaveGraphData = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuUserGraphs_AddPage = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuUserGraphs_RemovePage = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_Tools_SoundManager = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuEventDefiner = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuLoadCaptureLive = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuUserGraphs_Print = New System.Windows.Forms.ToolStripMenuItem()
        Me.ResetGreyscaleRegionForAllToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuUserGraphs_DrawCycles = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTools_ReplaceLoadedAnalogSetup = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveAnalogDataAsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.QuickStartGuideToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMergeCaptures = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuReplaceTracks = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenuStripEMGDevices = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.AddPageToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RemovePageToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FPGADateToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShiftChannelsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_TwoD_ShowBackCalcCentroids = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShowSnapshotsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TakeSnapshotsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuReportABug = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuLicenses = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_TwoD_AutoExtendMasks = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_TwoD_AutoThreshold = New System.Windows.Forms.ToolStripMenuItem()
        Me.ctlLiveModeDashBoard = New Global.coRTex.LiveModeDashBoard()
        Me.m_ProgramModeSwitch = New Global.coRTex.ProgramModeSwitch()
        Me.ctlLoadCaptureHelper = New Global.coRTex.LoadCaptureHelper()
        Me.PanelMain = New System.Windows.Forms.Panel()
        Me.ctlPostProcessDashBoard = New Global.coRTex.PostProcessDashBoard()
        Me.PPToolStrip = New Global.coRTex.PostProcessToolStrip()
        Me.ctlMainMarkerSetSelector = New Global.coRTex.MainMarkerSetSelector()
        Me.GraphicsControl = New Global.coRTex.GraphicsDisplay()
        Me.PanelMainMiddle = New System.Windows.Forms.TableLayoutPanel()
        Me.PanelMainRight = New System.Windows.Forms.TableLayoutPanel()
        Me.ctlSelectFrames = New Global.coRTex.SelectFramesControl()
        Me.ctlCaptureOutline = New Global.coRTex.CaptureControl()
        Me.PanelVertical = New System.Windows.Forms.TableLayoutPanel()
        Me.lblTitle_LiveModeTools = New System.Windows.Forms.Label()
        Me.lblTitle_PPTools = New System.Windows.Forms.Label()
        Me.PPTabs_TearoffPanel = New System.Windows.Forms.Panel()
        Me.LiveModeTabs_TearoffPanel = New System.Windows.Forms.Panel()
        Me.LiveModeTabsHelpButton = New System.Windows.Forms.Button()
        Me.ModelTabs_TearoffPanel = New System.Windows.Forms.Panel()
        Me.lblTitle_SelectedMarkerSet = New System.Windows.Forms.Label()
        Me.ToolStripMenuItem_TwoD_ShowPixelInfo = New System.Windows.Forms.ToolStripMenuItem()
        Me.DumpDirectShowFIlterListToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DynamicCalibrationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditPageToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LiveModeTabs = New DevComponents.DotNetBar.TabControl()
        Me.PPTabs = New DevComponents.DotNetBar.TabControl()
        Me.LiveToolStrip = New Global.coRTex.LiveModeToolStrip()
        Me.SkinDebuggingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SolutionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PanelMainLeft = New System.Windows.Forms.Panel()
        Me.btnReturnToCortex = New System.Windows.Forms.Button()
        Me.SplitMainLeft = New DevComponents.DotNetBar.ExpandableSplitter()
        Me.SplitMainRight = New DevComponents.DotNetBar.ExpandableSplitter()
        Me.GaitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PanelMainRightAppSwitch = New System.Windows.Forms.Panel()
        Me.PanelTop = New System.Windows.Forms.Panel()
        Me.CamTrakToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReferenceVideoConfigurationCleanupToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuKiteApp = New System.Windows.Forms.ToolStripMenuItem()
        Me.PitchTrakToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BattingTrakToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.JumpTrakToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LiftTrakToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RunTrakToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GolfTrakToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FootTrakToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ManageAdditionalCapturesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CyclopsCeilingCalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CamTrakRenderingDelayToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAnalyzeTemplate = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_XYZ_ShowValues = New System.Windows.Forms.ToolStripMenuItem()
        Me.CalibrationOriginSnapToPropToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.ShowGridToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EnterAGridSizeAndPressEnterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GridSizeToolStripTextBox = New System.Windows.Forms.ToolStripTextBox()
        Me.mnuNewSession = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.AsyncDeviceGraphsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SkyFeedbackToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuADDGraphsAddPage = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuADDGraphsRemovePage = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuADDGraphsEditPage = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenuADD = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripSeparator22 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator24 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem_File_LoadCalibration = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_File_LoadAnalogSetup = New System.Windows.Forms.ToolStripMenuItem()
        Me.LoadEventDefinitionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MarkerSetsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuNewMarkerSet = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAddMarkerSet = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuRemoveMarkerSet = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuReplaceMarkerSet = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSaveMarkerSet = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSaveMarkerSetAs = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSaveAllMarkerSets = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImportExportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImportLegacyDataToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator23 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem_File_Export_Htr_file = New System.Windows.Forms.ToolStripMenuItem()
        Me.ThreeDPopup_Identified = New System.Windows.Forms.ToolStripMenuItem()
        Me.ThreeDPopup_ShowLinks = New System.Windows.Forms.ToolStripMenuItem()
        Me.ThreeDPopup_Numbers = New System.Windows.Forms.ToolStripMenuItem()
        Me.ThreeDPopup_ShowMarkerSetNames = New System.Windows.Forms.ToolStripMenuItem()
        Me.ThreeDPopup_ShowMarkerNumbers = New System.Windows.Forms.ToolStripMenuItem()
        Me.ThreeDPopup_ShowMarkerNames = New System.Windows.Forms.ToolStripMenuItem()
        Me.ThreeDPopup_Trajectories = New System.Windows.Forms.ToolStripMenuItem()
        Me.ThreeDPopup_VirtualMarkers = New System.Windows.Forms.ToolStripMenuItem()
        Me.ThreeDPopup_Htrdata = New System.Windows.Forms.ToolStripMenuItem()
        Me.ThreeDPopup_ShowSkeletonShadow = New System.Windows.Forms.ToolStripMenuItem()
        Me.ThreeDPopup_ShowSkin = New System.Windows.Forms.ToolStripMenuItem()
        Me.ThreeDPopup_ShowSkeletonAxes = New System.Windows.Forms.ToolStripMenuItem()
        Me.ThreeDPopup_ShowForces = New System.Windows.Forms.ToolStripMenuItem()
        Me.ThreeDPopup_ShowBackCalcMarkers = New System.Windows.Forms.ToolStripMenuItem()
        Me.ThreeDPopup_ShowModelPose = New System.Windows.Forms.ToolStripMenuItem()
        Me.sep11 = New System.Windows.Forms.ToolStripSeparator()
        Me.ThreeDPopup_ShowCameras = New System.Windows.Forms.ToolStripMenuItem()
        Me.ThreeDPopup_ShowCameraRays = New System.Windows.Forms.ToolStripMenuItem()
        Me.ThreeDPopup_ShowFieldOfView = New System.Windows.Forms.ToolStripMenuItem()
        Me.ThreeDPopup_ShowFloor = New System.Windows.Forms.ToolStripMenuItem()
        Me.ThreeDPopup_ShowVolume = New System.Windows.Forms.ToolStripMenuItem()
        Me.ThreeDPopup_ShowVideo = New System.Windows.Forms.ToolStripMenuItem()
        Me.sep12 = New System.Windows.Forms.ToolStripSeparator()
        Me.ThreeDPopup_Center = New System.Windows.Forms.ToolStripMenuItem()
        Me.ThreeDPopup_KeepCentered = New System.Windows.Forms.ToolStripMenuItem()
        Me.ThreeDPopup_Mirrored = New System.Windows.Forms.ToolStripMenuItem()
        Me.sep13 = New System.Windows.Forms.ToolStripSeparator()
        Me.ThreeDPopup_PerspectiveView = New System.Windows.Forms.ToolStripMenuItem()
        Me.ThreeDPopup_FrontView = New System.Windows.Forms.ToolStripMenuItem()
        Me.ThreeDPopup_SideView = New System.Windows.Forms.ToolStripMenuItem()
        Me.ThreeDPopup_TopView = New System.Windows.Forms.ToolStripMenuItem()
        Me.sep14 = New System.Windows.Forms.ToolStripSeparator()
        Me.ThreeDPopup_AutoRotate = New System.Windows.Forms.ToolStripMenuItem()
        Me.ThreeDPopup_RelativeViewing = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuExportTRB = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuExportTRC = New System.Windows.Forms.ToolStripMenuItem()
        Me.X_Button = New System.Windows.Forms.Button()
        Me.ToolStripMenuItem_Help_AboutZENRIZO = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_Tools_ReplaceLoadedAnalogChannelNames = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTrimCaptureWithOptions = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem_Dataviews_ColorVideo = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_DataViews_2D_Display = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator15 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem_DataViews_GraphicsOnly = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_DataViews_Example = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_Tools_PanelHelp = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_Tools_OnLine_Manual = New System.Windows.Forms.ToolStripMenuItem()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.status_MSG = New System.Windows.Forms.ToolStripStatusLabel()
        Me.status_FRAMESPERSEC = New System.Windows.Forms.ToolStripStatusLabel()
        Me.status_NUMBER_OF_FRAMES = New System.Windows.Forms.ToolStripStatusLabel()
        Me.status_UPAXIS = New System.Windows.Forms.ToolStripStatusLabel()
        Me.status_UNITS = New System.Windows.Forms.ToolStripStatusLabel()
        Me.status_ANALOGSAMPLEPERSEC = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripMenuItem_Tools_Sky = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_Tools_QuickFiles = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_PostEdit_MarkerID = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_PostEdit_TemplateID = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_PostEdit_Rectify = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_PostEdit_HideMarkers = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_PostEdit_UnhideMarkers = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_PostEdit_MakeUnnamed = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_PostEdit_CreateTemplate = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator16 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem_PostEdit_CutInside = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_PostEdit_CutOutside = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_PostEdit_Exchange = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_PostEdit_Smooth = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_PostEdit_JoinCubic = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_PostEdit_JoinLinear = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_PostEdit_JoinVirtual = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator17 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem_PostEdit_Undo = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator18 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem_PostEdit_Search = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenuStrip_TwoD = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem_TwoD_DeleteMask = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_TwoD_DeleteAllMasks = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_file_Export_c3d_file = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_File_Export_crc_file = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuExportKinetics = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_File_Export_Forces_file = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_File_Convert_anc_file = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItemExportGloveConfig = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_ExportAsyncDeviceData = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExportSIMMMotionFileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_File_ExportSkeletonmodFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem_File_Import_c3d_file = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFile_ImportAncFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItemImportGloveConfig = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_File_ImportSkeleton_mod_file = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator25 = New System.Windows.Forms.ToolStripSeparator()
        Me.CreateSkeletonFromSkinToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_File_CreateSimmOrthotrakSkeleton = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_File_CreateSkeletonFromHtrFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.UpdateSkeletonFromHTRFileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ProfileManagerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.TobiiCalibrationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuLoadSetup = New System.Windows.Forms.ToolStripMenuItem()
        Me.PostJoin6DToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCreateIKendoRetargetSkeleton = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator13 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuStripMainForm.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.PanelTop.SuspendLayout()
        Me.PanelVertical.SuspendLayout()
        Me.PanelMain.SuspendLayout()
        Me.PanelMainLeft.SuspendLayout()
        Me.PanelMainMiddle.SuspendLayout()
        Me.PanelMainRightAppSwitch.SuspendLayout()
        Me.PanelMainRight.SuspendLayout()
        Me.LiveModeTabs_TearoffPanel.SuspendLayout()
        Me.PPTabs_TearoffPanel.SuspendLayout()
        Me.ModelTabs_TearoffPanel.SuspendLayout()
        CType(Me.Timer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MenuStripMainForm
        '
        Me.MenuStripMainForm.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.LayoutsToolStripMenuItem, Me.DataViewToolStripMenuItem, Me.ToolsToolStripMenuItem, Me.SolutionsToolStripMenuItem, Me.HelpToolStripMenuItem})
        Me.MenuStripMainForm.Name = "MenuStripMainForm"
        Me.MenuStripMainForm.Dock = System.Windows.Forms.DockStyle.Top
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuNewSession, Me.ToolStripSeparator_MTO, Me.mnuLoadCapture, Me.mnuLoadCaptureLive, Me.mnuSaveCapture, Me.mnuSaveCaptureAs, Me.mnuCloseCapture, Me.mnuPackageCapture, Me.mnuTrimCaptureWithOptions, Me.mnuMergeCaptures, Me.mnuReplaceTracks, Me.CaptureListManagerToolStripMenuItem, Me.ManageAdditionalCapturesToolStripMenuItem, Me.ToolStripSeparator5, Me.mnuLoadSetup, Me.mnuLoadPartialSetup, Me.mnuSaveSetup, Me.mnuSaveSetupAs, Me.mnuLoadSystemSetup, Me.mnuSaveSystemSetup, Me.ToolStripSeparator6, Me.ToolStripMenuItem_File_LoadCalibration, Me.ToolStripMenuItem_File_LoadAnalogSetup, Me.LoadEventDefinitionsToolStripMenuItem, Me.ToolStripSeparator1, Me.MarkerSetsToolStripMenuItem, Me.ImportExportToolStripMenuItem, Me.ToolStripSeparator25, Me.CreateSkeletonFromSkinToolStripMenuItem, Me.ToolStripMenuItem_File_CreateSimmOrthotrakSkeleton, Me.ToolStripMenuItem_File_CreateSkeletonFromHtrFile, Me.UpdateSkeletonFromHTRFileToolStripMenuItem, Me.mnuCreateIKendoRetargetSkeleton, Me.ToolStripSeparator2, Me.ProfileManagerToolStripMenuItem, Me.ToolStripSeparator10, Me.ToolStripMenuItem_File_Exit})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Text = "File"
        Me.LayoutsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem_Layouts_Pane, Me.ToolStripMenuItem1_Layouts_Panes_Top_Bottom, Me.ToolStripMenuItem_Layouts_Panes_Left_Right, Me.ToolStripMenuItem_Layouts_Split_Top, Me.ToolStripMenuItem_Layouts_PanesSplitBottom, Me.ToolStripMenuItem_Layout_Panes_Split_Left, Me.ToolStripMenuItem_Layouts_PanesSplitRight, Me.ToolStripMenuItem_Layouts_4Panes, Me.ToolStripSeparator12, Me.ToolStripMenuItem_Layouts_Toggle_One_Pane})
        Me.LayoutsToolStripMenuItem.Name = "LayoutsToolStripMenuItem"
        Me.LayoutsToolStripMenuItem.Text = "Layouts"
        Me.DataViewToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem_Dataviews_ColorVideo, Me.ToolStripMenuItem_DataViews_2D_Display, Me.ToolStripMenuItem_DataViews_3D_Display, Me.ToolStripMenuItem_DataViews_XYZGraph, Me.ToolStripMenuItem_DataViews_AnalogDisplay, Me.ToolStripMenuItem_DataViews_SkeletonGraphs, Me.ToolStripMenuItem_DataViews_AnalysisGraphs, Me.ToolStripMenuItem_DataViews_DocView, Me.ToolStripMenuItem_DataViews_WebView, Me.ToolStripMenuItem_DataViews_PresentationGraphs, Me.ToolStripMenuItem_DataViews_EmptyView, Me.ToolStripMenuItem_DataViews_SolverStats, Me.SkyFeedbackToolStripMenuItem, Me.AsyncDeviceGraphsToolStripMenuItem, Me.ToolStripSeparator15, Me.ToolStripMenuItem_DataViews_GraphicsOnly})
        Me.DataViewToolStripMenuItem.Name = "DataViewToolStripMenuItem"
        Me.DataViewToolStripMenuItem.Text = "Data View"
        Me.ToolsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem_Tools_NewSubject, Me.ToolStripMenuItem_Tools_VirtualMarkerDefinitions, Me.ToolStripMenuItem_Tools_MassModelEditor, Me.ToolStripMenuItem_Tools_TimeLines, Me.mnuEventDefiner, Me.mnuEventEditor, Me.mnuAnalyzeTemplate, Me.PostJoin6DToolStripMenuItem, Me.ToolStripSeparator11, Me.ToolStripMenuItem_Tools_ForcePlateForces, Me.ForcePlateConfigurationToolStripMenuItem, Me.mnuTools_ReplaceLoadedAnalogSetup, Me.ToolStripMenuItem_Tools_ReplaceLoadedAnalogChannelNames, Me.ToolStripSeparator13, Me.DynamicCalibrationToolStripMenuItem, Me.ColorVideoCalibrationToolStripMenuItem, Me.ReferenceVideoConfigurationCleanupToolStripMenuItem, Me.CyclopsCeilingCalToolStripMenuItem, Me.CalibrationOriginSnapToPropToolStripMenuItem, Me.TobiiCalibrationToolStripMenuItem, Me.ToolStripMenuItem_Tools_Sky, Me.ToolStripMenuItem_Tools_QuickFiles, Me.MakeSlideToolStripMenuItem, Me.ToolStripMenuItem_Tools_Colors, Me.ToolStripMenuItem_Tools_HotKeys, Me.ToolStripMenuItem_Tools_SoundManager, Me.SettingsToolStripMenuItem, Me.ToolStripMenuItem_Tools_Misc})
        Me.ToolsToolStripMenuItem.Name = "ToolsToolStripMenuItem"
        Me.ToolsToolStripMenuItem.Text = "Tools"
        Me.SolutionsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.GaitToolStripMenuItem, Me.CamTrakToolStripMenuItem, Me.mnuKiteApp, Me.PitchTrakToolStripMenuItem, Me.BattingTrakToolStripMenuItem, Me.JumpTrakToolStripMenuItem, Me.LiftTrakToolStripMenuItem, Me.RunTrakToolStripMenuItem, Me.GolfTrakToolStripMenuItem, Me.FootTrakToolStripMenuItem})
        Me.SolutionsToolStripMenuItem.Name = "SolutionsToolStripMenuItem"
        Me.SolutionsToolStripMenuItem.Text = "Solutions"
        Me.SolutionsToolStripMenuItem.Visible = False
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem_Tools_PanelHelp, Me.ToolStripMenuItem_Help_Mouse, Me.ToolStripMenuItem_Tools_OnLine_Manual, Me.QuickStartGuideToolStripMenuItem, Me.ToolStripSeparator22, Me.mnuReportABug, Me.mnuLicenses, Me.ToolStripSeparator24, Me.ToolStripMenuItem_Help_AboutMACFS})
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Text = "Help"
        Me.mnuNewSession.Name = "mnuNewSession"
        Me.mnuNewSession.Text = "New Session"
        Me.ToolStripSeparator_MTO.Name = "ToolStripSeparator_MTO"
        Me.mnuLoadCapture.Name = "mnuLoadCapture"
        Me.mnuLoadCapture.Text = "Load Capture"
        Me.mnuLoadCaptureLive.Name = "mnuLoadCaptureLive"
        Me.mnuLoadCaptureLive.Text = "Load Capture Live"
        Me.mnuSaveCapture.Name = "mnuSaveCapture"
        Me.mnuSaveCapture.Text = "Save Capture"
        Me.mnuSaveCaptureAs.Name = "mnuSaveCaptureAs"
        Me.mnuSaveCaptureAs.Text = "Save Capture As"
        Me.mnuCloseCapture.Name = "mnuCloseCapture"
        Me.mnuCloseCapture.Text = "Close Capture"
        Me.mnuPackageCapture.Name = "mnuPackageCapture"
        Me.mnuPackageCapture.Text = "Package Capture"
        Me.mnuTrimCaptureWithOptions.Name = "mnuTrimCaptureWithOptions"
        Me.mnuTrimCaptureWithOptions.Text = "Trim Capture With Options"
        Me.mnuMergeCaptures.Name = "mnuMergeCaptures"
        Me.mnuMergeCaptures.Text = "Merge Captures"
        Me.mnuReplaceTracks.Name = "mnuReplaceTracks"
        Me.mnuReplaceTracks.Text = "Replace Tracks"
        Me.CaptureListManagerToolStripMenuItem.Name = "CaptureListManagerToolStripMenuItem"
        Me.CaptureListManagerToolStripMenuItem.Text = "Capture List Manager"
        Me.ManageAdditionalCapturesToolStripMenuItem.Name = "ManageAdditionalCapturesToolStripMenuItem"
        Me.ManageAdditionalCapturesToolStripMenuItem.Text = "Manage Additional Captures"
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.mnuLoadSetup.Name = "mnuLoadSetup"
        Me.mnuLoadSetup.Text = "Load Setup"
        Me.mnuLoadPartialSetup.Name = "mnuLoadPartialSetup"
        Me.mnuLoadPartialSetup.Text = "Load Partial Setup"
        Me.mnuSaveSetup.Name = "mnuSaveSetup"
        Me.mnuSaveSetup.Text = "Save Setup"
        Me.mnuSaveSetupAs.Name = "mnuSaveSetupAs"
        Me.mnuSaveSetupAs.Text = "Save Setup As"
        Me.mnuLoadSystemSetup.Name = "mnuLoadSystemSetup"
        Me.mnuLoadSystemSetup.Text = "Load System Setup"
        Me.mnuSaveSystemSetup.Name = "mnuSaveSystemSetup"
        Me.mnuSaveSystemSetup.Text = "Save System Setup"
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripMenuItem_File_LoadCalibration.Name = "ToolStripMenuItem_File_LoadCalibration"
        Me.ToolStripMenuItem_File_LoadCalibration.Text = "Load Calibration"
        Me.ToolStripMenuItem_File_LoadAnalogSetup.Name = "ToolStripMenuItem_File_LoadAnalogSetup"
        Me.ToolStripMenuItem_File_LoadAnalogSetup.Text = "Load Analog Setup"
        Me.LoadEventDefinitionsToolStripMenuItem.Name = "LoadEventDefinitionsToolStripMenuItem"
        Me.LoadEventDefinitionsToolStripMenuItem.Text = "Load Event Definitions"
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.MarkerSetsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuNewMarkerSet, Me.mnuAddMarkerSet, Me.mnuRemoveMarkerSet, Me.mnuReplaceMarkerSet, Me.mnuSaveMarkerSet, Me.mnuSaveMarkerSetAs, Me.mnuSaveAllMarkerSets, Me.ToolStripSeparator9, Me.MarkerSetOverviewToolStripMenuItem})
        Me.MarkerSetsToolStripMenuItem.Name = "MarkerSetsToolStripMenuItem"
        Me.MarkerSetsToolStripMenuItem.Text = "Marker Sets"
        Me.ImportExportToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem_file_Export_c3d_file, Me.mnuExportTRB, Me.mnuExportTRC, Me.ToolStripMenuItem_File_Export_Htr_file, Me.ToolStripMenuItem_File_Export_crc_file, Me.mnuExportKinetics, Me.ToolStripMenuItem_File_Export_Forces_file, Me.ToolStripMenuItem_File_Convert_anc_file, Me.ToolStripMenuItem_ExportAsyncDeviceData, Me.ExportSIMMMotionFileToolStripMenuItem, Me.ToolStripMenuItem_File_ExportSkeletonmodFile, Me.ToolStripMenuItemExportGloveConfig, Me.ToolStripMenuItem_File_AppendToFBX, Me.ToolStripSeparator4, Me.ToolStripMenuItem_File_Import_c3d_file, Me.mnuFile_ImportAncFile, Me.ToolStripMenuItem_File_ImportSkeleton_mod_file, Me.ToolStripMenuItemImportGloveConfig, Me.ToolStripSeparator23, Me.ImportLegacyDataToolStripMenuItem})
        Me.ImportExportToolStripMenuItem.Name = "ImportExportToolStripMenuItem"
        Me.ImportExportToolStripMenuItem.Text = "Import / Export"
        Me.ToolStripSeparator25.Name = "ToolStripSeparator25"
        Me.CreateSkeletonFromSkinToolStripMenuItem.Name = "CreateSkeletonFromSkinToolStripMenuItem"
        Me.CreateSkeletonFromSkinToolStripMenuItem.Text = "Create Skeleton From Skin"
        Me.ToolStripMenuItem_File_CreateSimmOrthotrakSkeleton.Name = "ToolStripMenuItem_File_CreateSimmOrthotrakSkeleton"
        Me.ToolStripMenuItem_File_CreateSimmOrthotrakSkeleton.Text = "Create Simm Orthotrak Skeleton"
        Me.ToolStripMenuItem_File_CreateSkeletonFromHtrFile.Name = "ToolStripMenuItem_File_CreateSkeletonFromHtrFile"
        Me.ToolStripMenuItem_File_CreateSkeletonFromHtrFile.Text = "Create Skeleton From Htr File"
        Me.UpdateSkeletonFromHTRFileToolStripMenuItem.Name = "UpdateSkeletonFromHTRFileToolStripMenuItem"
        Me.UpdateSkeletonFromHTRFileToolStripMenuItem.Text = "Update Skeleton From HTR File"
        Me.mnuCreateIKendoRetargetSkeleton.Name = "mnuCreateIKendoRetargetSkeleton"
        Me.mnuCreateIKendoRetargetSkeleton.Text = "Create Retarget Skeleton"
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ProfileManagerToolStripMenuItem.Name = "ProfileManagerToolStripMenuItem"
        Me.ProfileManagerToolStripMenuItem.Text = "Profile Manager"
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripMenuItem_File_Exit.Name = "ToolStripMenuItem_File_Exit"
        Me.ToolStripMenuItem_File_Exit.Text = "Exit"
        Me.mnuNewMarkerSet.Name = "mnuNewMarkerSet"
        Me.mnuNewMarkerSet.Text = "New Marker Set"
        Me.mnuAddMarkerSet.Name = "mnuAddMarkerSet"
        Me.mnuAddMarkerSet.Text = "Add Marker Set"
        Me.mnuRemoveMarkerSet.Name = "mnuRemoveMarkerSet"
        Me.mnuRemoveMarkerSet.Text = "Remove Marker Set"
        Me.mnuReplaceMarkerSet.Name = "mnuReplaceMarkerSet"
        Me.mnuReplaceMarkerSet.Text = "Replace Marker Set"
        Me.mnuSaveMarkerSet.Name = "mnuSaveMarkerSet"
        Me.mnuSaveMarkerSet.Text = "Save Marker Set"
        Me.mnuSaveMarkerSetAs.Name = "mnuSaveMarkerSetAs"
        Me.mnuSaveMarkerSetAs.Text = "Save Marker Set As"
        Me.mnuSaveAllMarkerSets.Name = "mnuSaveAllMarkerSets"
        Me.mnuSaveAllMarkerSets.Text = "Save All Marker Sets"
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.MarkerSetOverviewToolStripMenuItem.Name = "MarkerSetOverviewToolStripMenuItem"
        Me.MarkerSetOverviewToolStripMenuItem.Text = "Marker Set Overview"
        Me.ToolStripMenuItem_file_Export_c3d_file.Name = "ToolStripMenuItem_file_Export_c3d_file"
        Me.ToolStripMenuItem_file_Export_c3d_file.Text = "Export c 3d file"
        Me.mnuExportTRB.Name = "mnuExportTRB"
        Me.mnuExportTRB.Text = "Export TRB"
        Me.mnuExportTRC.Name = "mnuExportTRC"
        Me.mnuExportTRC.Text = "Export TRC"
        Me.ToolStripMenuItem_File_Export_Htr_file.Name = "ToolStripMenuItem_File_Export_Htr_file"
        Me.ToolStripMenuItem_File_Export_Htr_file.Text = "Export Htr file"
        Me.ToolStripMenuItem_File_Export_crc_file.Name = "ToolStripMenuItem_File_Export_crc_file"
        Me.ToolStripMenuItem_File_Export_crc_file.Text = "Export crc file"
        Me.mnuExportKinetics.Name = "mnuExportKinetics"
        Me.mnuExportKinetics.Text = "Export Kinetics"
        Me.ToolStripMenuItem_File_Export_Forces_file.Name = "ToolStripMenuItem_File_Export_Forces_file"
        Me.ToolStripMenuItem_File_Export_Forces_file.Text = "Export Forces file"
        Me.ToolStripMenuItem_File_Convert_anc_file.Name = "ToolStripMenuItem_File_Convert_anc_file"
        Me.ToolStripMenuItem_File_Convert_anc_file.Text = "Convert anc file"
        Me.ToolStripMenuItem_ExportAsyncDeviceData.Name = "ToolStripMenuItem_ExportAsyncDeviceData"
        Me.ToolStripMenuItem_ExportAsyncDeviceData.Text = "Export Async Device Data"
        Me.ExportSIMMMotionFileToolStripMenuItem.Name = "ExportSIMMMotionFileToolStripMenuItem"
        Me.ExportSIMMMotionFileToolStripMenuItem.Text = "Export SIMM Motion File"
        Me.ToolStripMenuItem_File_ExportSkeletonmodFile.Name = "ToolStripMenuItem_File_ExportSkeletonmodFile"
        Me.ToolStripMenuItem_File_ExportSkeletonmodFile.Text = "Export Skeletonmod File"
        Me.ToolStripMenuItemExportGloveConfig.Name = "ToolStripMenuItemExportGloveConfig"
        Me.ToolStripMenuItemExportGloveConfig.Text = "Export Glove Config"
        Me.ToolStripMenuItem_File_AppendToFBX.Name = "ToolStripMenuItem_File_AppendToFBX"
        Me.ToolStripMenuItem_File_AppendToFBX.Text = "Append To FBX"
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripMenuItem_File_Import_c3d_file.Name = "ToolStripMenuItem_File_Import_c3d_file"
        Me.ToolStripMenuItem_File_Import_c3d_file.Text = "Import c 3d file"
        Me.mnuFile_ImportAncFile.Name = "mnuFile_ImportAncFile"
        Me.mnuFile_ImportAncFile.Text = "Import Anc File"
        Me.ToolStripMenuItem_File_ImportSkeleton_mod_file.Name = "ToolStripMenuItem_File_ImportSkeleton_mod_file"
        Me.ToolStripMenuItem_File_ImportSkeleton_mod_file.Text = "Import Skeleton mod file"
        Me.ToolStripMenuItemImportGloveConfig.Name = "ToolStripMenuItemImportGloveConfig"
        Me.ToolStripMenuItemImportGloveConfig.Text = "Import Glove Config"
        Me.ToolStripSeparator23.Name = "ToolStripSeparator23"
        Me.ImportLegacyDataToolStripMenuItem.Name = "ImportLegacyDataToolStripMenuItem"
        Me.ImportLegacyDataToolStripMenuItem.Text = "Import Legacy Data"
        Me.ToolStripMenuItem_Layouts_Pane.Name = "ToolStripMenuItem_Layouts_Pane"
        Me.ToolStripMenuItem_Layouts_Pane.Text = "Pane"
        Me.ToolStripMenuItem1_Layouts_Panes_Top_Bottom.Name = "ToolStripMenuItem1_Layouts_Panes_Top_Bottom"
        Me.ToolStripMenuItem1_Layouts_Panes_Top_Bottom.Text = "Panes Top Bottom"
        Me.ToolStripMenuItem_Layouts_Panes_Left_Right.Name = "ToolStripMenuItem_Layouts_Panes_Left_Right"
        Me.ToolStripMenuItem_Layouts_Panes_Left_Right.Text = "Panes Left Right"
        Me.ToolStripMenuItem_Layouts_Split_Top.Name = "ToolStripMenuItem_Layouts_Split_Top"
        Me.ToolStripMenuItem_Layouts_Split_Top.Text = "Split Top"
        Me.ToolStripMenuItem_Layouts_PanesSplitBottom.Name = "ToolStripMenuItem_Layouts_PanesSplitBottom"
        Me.ToolStripMenuItem_Layouts_PanesSplitBottom.Text = "Panes Split Bottom"
        Me.ToolStripMenuItem_Layout_Panes_Split_Left.Name = "ToolStripMenuItem_Layout_Panes_Split_Left"
        Me.ToolStripMenuItem_Layout_Panes_Split_Left.Text = "Panes Split Left"
        Me.ToolStripMenuItem_Layouts_PanesSplitRight.Name = "ToolStripMenuItem_Layouts_PanesSplitRight"
        Me.ToolStripMenuItem_Layouts_PanesSplitRight.Text = "Panes Split Right"
        Me.ToolStripMenuItem_Layouts_4Panes.Name = "ToolStripMenuItem_Layouts_4Panes"
        Me.ToolStripMenuItem_Layouts_4Panes.Text = "4 Panes"
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        Me.ToolStripMenuItem_Layouts_Toggle_One_Pane.Name = "ToolStripMenuItem_Layouts_Toggle_One_Pane"
        Me.ToolStripMenuItem_Layouts_Toggle_One_Pane.Text = "Toggle One Pane"
        Me.ToolStripMenuItem_Dataviews_ColorVideo.Name = "ToolStripMenuItem_Dataviews_ColorVideo"
        Me.ToolStripMenuItem_Dataviews_ColorVideo.Text = "Color Video"
        Me.ToolStripMenuItem_DataViews_2D_Display.Name = "ToolStripMenuItem_DataViews_2D_Display"
        Me.ToolStripMenuItem_DataViews_2D_Display.Text = "2D Display"
        Me.ToolStripMenuItem_DataViews_3D_Display.Name = "ToolStripMenuItem_DataViews_3D_Display"
        Me.ToolStripMenuItem_DataViews_3D_Display.Text = "3D Display"
        Me.ToolStripMenuItem_DataViews_XYZGraph.Name = "ToolStripMenuItem_DataViews_XYZGraph"
        Me.ToolStripMenuItem_DataViews_XYZGraph.Text = "XYZ Graph"
        Me.ToolStripMenuItem_DataViews_AnalogDisplay.Name = "ToolStripMenuItem_DataViews_AnalogDisplay"
        Me.ToolStripMenuItem_DataViews_AnalogDisplay.Text = "Analog Display"
        Me.ToolStripMenuItem_DataViews_SkeletonGraphs.Name = "ToolStripMenuItem_DataViews_SkeletonGraphs"
        Me.ToolStripMenuItem_DataViews_SkeletonGraphs.Text = "Skeleton Graphs"
        Me.ToolStripMenuItem_DataViews_AnalysisGraphs.Name = "ToolStripMenuItem_DataViews_AnalysisGraphs"
        Me.ToolStripMenuItem_DataViews_AnalysisGraphs.Text = "Analysis Graphs"
        Me.ToolStripMenuItem_DataViews_DocView.Name = "ToolStripMenuItem_DataViews_DocView"
        Me.ToolStripMenuItem_DataViews_DocView.Text = "Doc View"
        Me.ToolStripMenuItem_DataViews_WebView.Name = "ToolStripMenuItem_DataViews_WebView"
        Me.ToolStripMenuItem_DataViews_WebView.Text = "Web View"
        Me.ToolStripMenuItem_DataViews_PresentationGraphs.Name = "ToolStripMenuItem_DataViews_PresentationGraphs"
        Me.ToolStripMenuItem_DataViews_PresentationGraphs.Text = "Presentation Graphs"
        Me.ToolStripMenuItem_DataViews_EmptyView.Name = "ToolStripMenuItem_DataViews_EmptyView"
        Me.ToolStripMenuItem_DataViews_EmptyView.Text = "Empty View"
        Me.ToolStripMenuItem_DataViews_SolverStats.Name = "ToolStripMenuItem_DataViews_SolverStats"
        Me.ToolStripMenuItem_DataViews_SolverStats.Text = "Solver Stats"
        Me.SkyFeedbackToolStripMenuItem.Name = "SkyFeedbackToolStripMenuItem"
        Me.SkyFeedbackToolStripMenuItem.Text = "Sky Feedback"
        Me.AsyncDeviceGraphsToolStripMenuItem.Name = "AsyncDeviceGraphsToolStripMenuItem"
        Me.AsyncDeviceGraphsToolStripMenuItem.Text = "Async Device Graphs"
        Me.ToolStripMenuItem_DataViews_Example.Name = "ToolStripMenuItem_DataViews_Example"
        Me.ToolStripMenuItem_DataViews_Example.Text = "Example"
        Me.ToolStripSeparator15.Name = "ToolStripSeparator15"
        Me.ToolStripMenuItem_DataViews_GraphicsOnly.Name = "ToolStripMenuItem_DataViews_GraphicsOnly"
        Me.ToolStripMenuItem_DataViews_GraphicsOnly.Text = "Graphics Only"
        Me.ToolStripMenuItem_Tools_NewSubject.Name = "ToolStripMenuItem_Tools_NewSubject"
        Me.ToolStripMenuItem_Tools_NewSubject.Text = "New Subject"
        Me.ToolStripMenuItem_Tools_VirtualMarkerDefinitions.Name = "ToolStripMenuItem_Tools_VirtualMarkerDefinitions"
        Me.ToolStripMenuItem_Tools_VirtualMarkerDefinitions.Text = "Virtual Marker Definitions"
        Me.ToolStripMenuItem_Tools_MassModelEditor.Name = "ToolStripMenuItem_Tools_MassModelEditor"
        Me.ToolStripMenuItem_Tools_MassModelEditor.Text = "Mass Model Editor"
        Me.ToolStripMenuItem_Tools_TimeLines.Name = "ToolStripMenuItem_Tools_TimeLines"
        Me.ToolStripMenuItem_Tools_TimeLines.Text = "Time Lines"
        Me.mnuEventDefiner.Name = "mnuEventDefiner"
        Me.mnuEventDefiner.Text = "Event Definer"
        Me.mnuEventEditor.Name = "mnuEventEditor"
        Me.mnuEventEditor.Text = "Event Editor"
        Me.mnuAnalyzeTemplate.Name = "mnuAnalyzeTemplate"
        Me.mnuAnalyzeTemplate.Text = "Analyze Template"
        Me.PostJoin6DToolStripMenuItem.Name = "PostJoin6DToolStripMenuItem"
        Me.PostJoin6DToolStripMenuItem.Text = "Post Join 6D"
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripMenuItem_Tools_ForcePlateForces.Name = "ToolStripMenuItem_Tools_ForcePlateForces"
        Me.ToolStripMenuItem_Tools_ForcePlateForces.Text = "Force Plate Forces"
        Me.ForcePlateConfigurationToolStripMenuItem.Name = "ForcePlateConfigurationToolStripMenuItem"
        Me.ForcePlateConfigurationToolStripMenuItem.Text = "Force Plate Configuration"
        Me.mnuTools_ReplaceLoadedAnalogSetup.Name = "mnuTools_ReplaceLoadedAnalogSetup"
        Me.mnuTools_ReplaceLoadedAnalogSetup.Text = "Replace Loaded Analog Setup"
        Me.ToolStripMenuItem_Tools_ReplaceLoadedAnalogChannelNames.Name = "ToolStripMenuItem_Tools_ReplaceLoadedAnalogChannelNames"
        Me.ToolStripMenuItem_Tools_ReplaceLoadedAnalogChannelNames.Text = "Replace Loaded Analog Channel Names"
        Me.ToolStripSeparator13.Name = "ToolStripSeparator13"
        Me.DynamicCalibrationToolStripMenuItem.Name = "DynamicCalibrationToolStripMenuItem"
        Me.DynamicCalibrationToolStripMenuItem.Text = "Dynamic Calibration"
        Me.ColorVideoCalibrationToolStripMenuItem.Name = "ColorVideoCalibrationToolStripMenuItem"
        Me.ColorVideoCalibrationToolStripMenuItem.Text = "Color Video Calibration"
        Me.ReferenceVideoConfigurationCleanupToolStripMenuItem.Name = "ReferenceVideoConfigurationCleanupToolStripMenuItem"
        Me.ReferenceVideoConfigurationCleanupToolStripMenuItem.Text = "Reference Video Configuration Cleanup"
        Me.CyclopsCeilingCalToolStripMenuItem.Name = "CyclopsCeilingCalToolStripMenuItem"
        Me.CyclopsCeilingCalToolStripMenuItem.Text = "Cyclops Ceiling Cal"
        Me.CalibrationOriginSnapToPropToolStripMenuItem.Name = "CalibrationOriginSnapToPropToolStripMenuItem"
        Me.CalibrationOriginSnapToPropToolStripMenuItem.Text = "Calibration Origin Snap To Prop"
        Me.TobiiCalibrationToolStripMenuItem.Name = "TobiiCalibrationToolStripMenuItem"
        Me.TobiiCalibrationToolStripMenuItem.Text = "Tobii Calibration"
        Me.ToolStripMenuItem_Tools_Sky.Name = "ToolStripMenuItem_Tools_Sky"
        Me.ToolStripMenuItem_Tools_Sky.Text = "Sky"
        Me.ToolStripMenuItem_Tools_QuickFiles.Name = "ToolStripMenuItem_Tools_QuickFiles"
        Me.ToolStripMenuItem_Tools_QuickFiles.Text = "Quick Files"
        Me.MakeSlideToolStripMenuItem.Name = "MakeSlideToolStripMenuItem"
        Me.MakeSlideToolStripMenuItem.Text = "Make Slide"
        Me.ToolStripMenuItem_Tools_Colors.Name = "ToolStripMenuItem_Tools_Colors"
        Me.ToolStripMenuItem_Tools_Colors.Text = "Colors"
        Me.ToolStripMenuItem_Tools_HotKeys.Name = "ToolStripMenuItem_Tools_HotKeys"
        Me.ToolStripMenuItem_Tools_HotKeys.Text = "Hot Keys"
        Me.ToolStripMenuItem_Tools_SoundManager.Name = "ToolStripMenuItem_Tools_SoundManager"
        Me.ToolStripMenuItem_Tools_SoundManager.Text = "Sound Manager"
        Me.SettingsToolStripMenuItem.Name = "SettingsToolStripMenuItem"
        Me.SettingsToolStripMenuItem.Text = "Settings"
        Me.ToolStripMenuItem_Tools_Misc.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SkinDebuggingToolStripMenuItem, Me.CamTrakRenderingDelayToolStripMenuItem, Me.HiddenToolStripMenuItem})
        Me.ToolStripMenuItem_Tools_Misc.Name = "ToolStripMenuItem_Tools_Misc"
        Me.ToolStripMenuItem_Tools_Misc.Text = "Misc"
        Me.SkinDebuggingToolStripMenuItem.Name = "SkinDebuggingToolStripMenuItem"
        Me.SkinDebuggingToolStripMenuItem.Text = "Skin Debugging"
        Me.CamTrakRenderingDelayToolStripMenuItem.Name = "CamTrakRenderingDelayToolStripMenuItem"
        Me.CamTrakRenderingDelayToolStripMenuItem.Text = "Cam Trak Rendering Delay"
        Me.HiddenToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DumpSolverLogToolStripMenuItem, Me.SolverLogsOnOffToolStripMenuItem, Me.DumpDirectShowFIlterListToolStripMenuItem, Me.FPGADateToolStripMenuItem})
        Me.HiddenToolStripMenuItem.Name = "HiddenToolStripMenuItem"
        Me.HiddenToolStripMenuItem.Text = "Hidden"
        Me.DumpSolverLogToolStripMenuItem.Name = "DumpSolverLogToolStripMenuItem"
        Me.DumpSolverLogToolStripMenuItem.Text = "Dump Solver Log"
        Me.SolverLogsOnOffToolStripMenuItem.Name = "SolverLogsOnOffToolStripMenuItem"
        Me.SolverLogsOnOffToolStripMenuItem.Text = "Solver Logs On Off"
        Me.DumpDirectShowFIlterListToolStripMenuItem.Name = "DumpDirectShowFIlterListToolStripMenuItem"
        Me.DumpDirectShowFIlterListToolStripMenuItem.Text = "Dump DirectShow Filter List"
        Me.FPGADateToolStripMenuItem.Name = "FPGADateToolStripMenuItem"
        Me.FPGADateToolStripMenuItem.Text = "FPGA Date"
        Me.GaitToolStripMenuItem.Name = "GaitToolStripMenuItem"
        Me.GaitToolStripMenuItem.Text = "Gait"
        Me.CamTrakToolStripMenuItem.Name = "CamTrakToolStripMenuItem"
        Me.CamTrakToolStripMenuItem.Text = "Cam Trak"
        Me.mnuKiteApp.Name = "mnuKiteApp"
        Me.mnuKiteApp.Text = "Kite App"
        Me.PitchTrakToolStripMenuItem.Name = "PitchTrakToolStripMenuItem"
        Me.PitchTrakToolStripMenuItem.Text = "Pitch Trak"
        Me.PitchTrakToolStripMenuItem.Visible = False
        Me.BattingTrakToolStripMenuItem.Name = "BattingTrakToolStripMenuItem"
        Me.BattingTrakToolStripMenuItem.Text = "Batting Trak"
        Me.BattingTrakToolStripMenuItem.Visible = False
        Me.JumpTrakToolStripMenuItem.Name = "JumpTrakToolStripMenuItem"
        Me.JumpTrakToolStripMenuItem.Text = "Jump Trak"
        Me.LiftTrakToolStripMenuItem.Name = "LiftTrakToolStripMenuItem"
        Me.LiftTrakToolStripMenuItem.Text = "Lift Trak"
        Me.RunTrakToolStripMenuItem.Name = "RunTrakToolStripMenuItem"
        Me.RunTrakToolStripMenuItem.Text = "Run Trak"
        Me.GolfTrakToolStripMenuItem.Name = "GolfTrakToolStripMenuItem"
        Me.GolfTrakToolStripMenuItem.Text = "Golf Trak"
        Me.FootTrakToolStripMenuItem.Name = "FootTrakToolStripMenuItem"
        Me.FootTrakToolStripMenuItem.Text = "Foot Trak"
        Me.ToolStripMenuItem_Tools_PanelHelp.Name = "ToolStripMenuItem_Tools_PanelHelp"
        Me.ToolStripMenuItem_Tools_PanelHelp.Text = "Panel Help"
        Me.ToolStripMenuItem_Help_Mouse.Name = "ToolStripMenuItem_Help_Mouse"
        Me.ToolStripMenuItem_Help_Mouse.Text = "Mouse"
        Me.ToolStripMenuItem_Tools_OnLine_Manual.Name = "ToolStripMenuItem_Tools_OnLine_Manual"
        Me.ToolStripMenuItem_Tools_OnLine_Manual.Text = "On Line Manual"
        Me.QuickStartGuideToolStripMenuItem.Name = "QuickStartGuideToolStripMenuItem"
        Me.QuickStartGuideToolStripMenuItem.Text = "Quick Start Guide"
        Me.ToolStripSeparator22.Name = "ToolStripSeparator22"
        Me.mnuReportABug.Name = "mnuReportABug"
        Me.mnuReportABug.Text = "Report A Bug"
        Me.mnuLicenses.Name = "mnuLicenses"
        Me.mnuLicenses.Text = "Licenses"
        Me.ToolStripSeparator24.Name = "ToolStripSeparator24"
        Me.ToolStripMenuItem_Help_AboutMACFS.Name = "ToolStripMenuItem_Help_AboutMACFS"
        Me.ToolStripMenuItem_Help_AboutMACFS.Text = "About"
        Me.ToolStripMenuItem_Help_AboutZENRIZO.Name = "ToolStripMenuItem_Help_AboutZENRIZO"
        Me.ToolStripMenuItem_Help_AboutZENRIZO.Text = "About"
        '
        'ContextMenuStripPostEdit
        '
        Me.ContextMenuStripPostEdit.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem_PostEdit_Show, Me.ToolStripSeparator3, Me.ToolStripMenuItem_PostEdit_QuickID, Me.ToolStripMenuItem_PostEdit_MarkerID, Me.ToolStripMenuItem_PostEdit_TemplateID, Me.ToolStripMenuItem_PostEdit_Rectify, Me.ToolStripMenuItem_PostEdit_HideMarkers, Me.ToolStripMenuItem_PostEdit_UnhideMarkers, Me.ToolStripMenuItem_PostEdit_MakeUnnamed, Me.ToolStripMenuItem_PostEdit_CreateTemplate, Me.ToolStripSeparator16, Me.ToolStripMenuItem_PostEdit_CutInside, Me.ToolStripMenuItem_PostEdit_CutOutside, Me.ToolStripMenuItem_PostEdit_Exchange, Me.ToolStripMenuItem_PostEdit_Smooth, Me.ToolStripMenuItem_PostEdit_JoinCubic, Me.ToolStripMenuItem_PostEdit_JoinLinear, Me.ToolStripMenuItem_PostEdit_JoinVirtual, Me.ToolStripSeparator17, Me.ToolStripMenuItem_PostEdit_Undo, Me.ToolStripSeparator18, Me.ToolStripMenuItem_PostEdit_Search})
        Me.ContextMenuStripPostEdit.Name = "ContextMenuStripPostEdit"
        Me.ToolStripMenuItem_PostEdit_Show.Name = "ToolStripMenuItem_PostEdit_Show"
        Me.ToolStripMenuItem_PostEdit_Show.Text = "Show"
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripMenuItem_PostEdit_QuickID.Name = "ToolStripMenuItem_PostEdit_QuickID"
        Me.ToolStripMenuItem_PostEdit_QuickID.Text = "Quick ID"
        Me.ToolStripMenuItem_PostEdit_MarkerID.Name = "ToolStripMenuItem_PostEdit_MarkerID"
        Me.ToolStripMenuItem_PostEdit_MarkerID.Text = "Marker ID"
        Me.ToolStripMenuItem_PostEdit_TemplateID.Name = "ToolStripMenuItem_PostEdit_TemplateID"
        Me.ToolStripMenuItem_PostEdit_TemplateID.Text = "Template ID"
        Me.ToolStripMenuItem_PostEdit_Rectify.Name = "ToolStripMenuItem_PostEdit_Rectify"
        Me.ToolStripMenuItem_PostEdit_Rectify.Text = "Rectify"
        Me.ToolStripMenuItem_PostEdit_HideMarkers.Name = "ToolStripMenuItem_PostEdit_HideMarkers"
        Me.ToolStripMenuItem_PostEdit_HideMarkers.Text = "Hide Markers"
        Me.ToolStripMenuItem_PostEdit_UnhideMarkers.Name = "ToolStripMenuItem_PostEdit_UnhideMarkers"
        Me.ToolStripMenuItem_PostEdit_UnhideMarkers.Text = "Unhide Markers"
        Me.ToolStripMenuItem_PostEdit_MakeUnnamed.Name = "ToolStripMenuItem_PostEdit_MakeUnnamed"
        Me.ToolStripMenuItem_PostEdit_MakeUnnamed.Text = "Make Unnamed"
        Me.ToolStripMenuItem_PostEdit_CreateTemplate.Name = "ToolStripMenuItem_PostEdit_CreateTemplate"
        Me.ToolStripMenuItem_PostEdit_CreateTemplate.Text = "Create Template"
        Me.ToolStripSeparator16.Name = "ToolStripSeparator16"
        Me.ToolStripMenuItem_PostEdit_CutInside.Name = "ToolStripMenuItem_PostEdit_CutInside"
        Me.ToolStripMenuItem_PostEdit_CutInside.Text = "Cut Inside"
        Me.ToolStripMenuItem_PostEdit_CutOutside.Name = "ToolStripMenuItem_PostEdit_CutOutside"
        Me.ToolStripMenuItem_PostEdit_CutOutside.Text = "Cut Outside"
        Me.ToolStripMenuItem_PostEdit_Exchange.Name = "ToolStripMenuItem_PostEdit_Exchange"
        Me.ToolStripMenuItem_PostEdit_Exchange.Text = "Exchange"
        Me.ToolStripMenuItem_PostEdit_Smooth.Name = "ToolStripMenuItem_PostEdit_Smooth"
        Me.ToolStripMenuItem_PostEdit_Smooth.Text = "Smooth"
        Me.ToolStripMenuItem_PostEdit_JoinCubic.Name = "ToolStripMenuItem_PostEdit_JoinCubic"
        Me.ToolStripMenuItem_PostEdit_JoinCubic.Text = "Join Cubic"
        Me.ToolStripMenuItem_PostEdit_JoinLinear.Name = "ToolStripMenuItem_PostEdit_JoinLinear"
        Me.ToolStripMenuItem_PostEdit_JoinLinear.Text = "Join Linear"
        Me.ToolStripMenuItem_PostEdit_JoinVirtual.Name = "ToolStripMenuItem_PostEdit_JoinVirtual"
        Me.ToolStripMenuItem_PostEdit_JoinVirtual.Text = "Join Virtual"
        Me.ToolStripSeparator17.Name = "ToolStripSeparator17"
        Me.ToolStripMenuItem_PostEdit_Undo.Name = "ToolStripMenuItem_PostEdit_Undo"
        Me.ToolStripMenuItem_PostEdit_Undo.Text = "Undo"
        Me.ToolStripSeparator18.Name = "ToolStripSeparator18"
        Me.ToolStripMenuItem_PostEdit_Search.Name = "ToolStripMenuItem_PostEdit_Search"
        Me.ToolStripMenuItem_PostEdit_Search.Text = "Search"
        '
        'ContextMenuStrip_TwoD
        '
        Me.ContextMenuStrip_TwoD.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem_TwoD_DeleteMask, Me.ToolStripMenuItem_TwoD_DeleteAllMasks, Me.ToolStripMenuItem_TwoD_AutoMask, Me.ToolStripMenuItem_TwoD_AutoExtendMasks, Me.ToolStripMenuItem_TwoD_AutoThreshold, Me.ToolStripMenuItem_TwoD_SoftwareMasksOnly, Me.ToolStripSeparator19, Me.ToolStripMenuItem_TwoD_ShowRawData, Me.ToolStripMenuItem_TwoD_ShowRawCentroids, Me.ToolStripMenuItem_TwoD_ShowCorrectedCentroids, Me.ToolStripMenuItem_TwoD_ShowBackCalcCentroids, Me.ToolStripMenuItem_TwoD_ShowNames, Me.ToolStripMenuItem_TwoD_ShowNumbers, Me.ToolStripMenuItem_TwoD_ShowVolumeFloor, Me.ToolStripMenuItem_TwoD_ShowGreyscaleImage, Me.ToolStripMenuItem_TwoD_ShowPixelInfo, Me.ToolStripSeparator20, Me.ResetZoomToolStripMenuItem, Me.ResetZoomForAllToolStripMenuItem, Me.ResetGreyscaleRegionToolStripMenuItem, Me.ResetGreyscaleRegionForAllToolStripMenuItem, Me.ToolStripSeparator7, Me.TakeSnapshotsToolStripMenuItem, Me.ShowSnapshotsToolStripMenuItem, Me.ToolStripSeparator8, Me.ShowGridToolStripMenuItem, Me.EnterAGridSizeAndPressEnterToolStripMenuItem})
        Me.ContextMenuStrip_TwoD.Name = "ContextMenuStrip_TwoD"
        Me.ToolStripMenuItem_TwoD_DeleteMask.Name = "ToolStripMenuItem_TwoD_DeleteMask"
        Me.ToolStripMenuItem_TwoD_DeleteMask.Text = "Delete Mask"
        Me.ToolStripMenuItem_TwoD_DeleteAllMasks.Name = "ToolStripMenuItem_TwoD_DeleteAllMasks"
        Me.ToolStripMenuItem_TwoD_DeleteAllMasks.Text = "Delete All Masks"
        Me.ToolStripMenuItem_TwoD_AutoMask.Name = "ToolStripMenuItem_TwoD_AutoMask"
        Me.ToolStripMenuItem_TwoD_AutoMask.Text = "Auto Mask"
        Me.ToolStripMenuItem_TwoD_AutoExtendMasks.Name = "ToolStripMenuItem_TwoD_AutoExtendMasks"
        Me.ToolStripMenuItem_TwoD_AutoExtendMasks.Text = "Auto Extend Masks"
        Me.ToolStripMenuItem_TwoD_AutoThreshold.Name = "ToolStripMenuItem_TwoD_AutoThreshold"
        Me.ToolStripMenuItem_TwoD_AutoThreshold.Text = "Auto Threshold"
        Me.ToolStripMenuItem_TwoD_SoftwareMasksOnly.Name = "ToolStripMenuItem_TwoD_SoftwareMasksOnly"
        Me.ToolStripMenuItem_TwoD_SoftwareMasksOnly.Text = "Software Masks Only"
        Me.ToolStripMenuItem_TwoD_SoftwareMasksOnly.CheckOnClick = True
        Me.ToolStripSeparator19.Name = "ToolStripSeparator19"
        Me.ToolStripMenuItem_TwoD_ShowRawData.Name = "ToolStripMenuItem_TwoD_ShowRawData"
        Me.ToolStripMenuItem_TwoD_ShowRawData.Text = "Show Raw Data"
        Me.ToolStripMenuItem_TwoD_ShowRawData.CheckOnClick = True
        Me.ToolStripMenuItem_TwoD_ShowRawCentroids.Name = "ToolStripMenuItem_TwoD_ShowRawCentroids"
        Me.ToolStripMenuItem_TwoD_ShowRawCentroids.Text = "Show Raw Centroids"
        Me.ToolStripMenuItem_TwoD_ShowRawCentroids.CheckOnClick = True
        Me.ToolStripMenuItem_TwoD_ShowCorrectedCentroids.Name = "ToolStripMenuItem_TwoD_ShowCorrectedCentroids"
        Me.ToolStripMenuItem_TwoD_ShowCorrectedCentroids.Text = "Show Corrected Centroids"
        Me.ToolStripMenuItem_TwoD_ShowCorrectedCentroids.CheckOnClick = True
        Me.ToolStripMenuItem_TwoD_ShowBackCalcCentroids.Name = "ToolStripMenuItem_TwoD_ShowBackCalcCentroids"
        Me.ToolStripMenuItem_TwoD_ShowBackCalcCentroids.Text = "Show Back Calc Centroids"
        Me.ToolStripMenuItem_TwoD_ShowBackCalcCentroids.CheckOnClick = True
        Me.ToolStripMenuItem_TwoD_ShowNames.Name = "ToolStripMenuItem_TwoD_ShowNames"
        Me.ToolStripMenuItem_TwoD_ShowNames.Text = "Show Names"
        Me.ToolStripMenuItem_TwoD_ShowNames.CheckOnClick = True
        Me.ToolStripMenuItem_TwoD_ShowNumbers.Name = "ToolStripMenuItem_TwoD_ShowNumbers"
        Me.ToolStripMenuItem_TwoD_ShowNumbers.Text = "Show Numbers"
        Me.ToolStripMenuItem_TwoD_ShowNumbers.CheckOnClick = True
        Me.ToolStripMenuItem_TwoD_ShowVolumeFloor.Name = "ToolStripMenuItem_TwoD_ShowVolumeFloor"
        Me.ToolStripMenuItem_TwoD_ShowVolumeFloor.Text = "Show Volume Floor"
        Me.ToolStripMenuItem_TwoD_ShowVolumeFloor.CheckOnClick = True
        Me.ToolStripMenuItem_TwoD_ShowGreyscaleImage.Name = "ToolStripMenuItem_TwoD_ShowGreyscaleImage"
        Me.ToolStripMenuItem_TwoD_ShowGreyscaleImage.Text = "Show Greyscale Image"
        Me.ToolStripMenuItem_TwoD_ShowGreyscaleImage.CheckOnClick = True
        Me.ToolStripMenuItem_TwoD_ShowPixelInfo.Name = "ToolStripMenuItem_TwoD_ShowPixelInfo"
        Me.ToolStripMenuItem_TwoD_ShowPixelInfo.Text = "Show Pixel Info"
        Me.ToolStripMenuItem_TwoD_ShowPixelInfo.CheckOnClick = True
        Me.ToolStripSeparator20.Name = "ToolStripSeparator20"
        Me.ResetZoomToolStripMenuItem.Name = "ResetZoomToolStripMenuItem"
        Me.ResetZoomToolStripMenuItem.Text = "Reset Zoom"
        Me.ResetZoomForAllToolStripMenuItem.Name = "ResetZoomForAllToolStripMenuItem"
        Me.ResetZoomForAllToolStripMenuItem.Text = "Reset Zoom For All"
        Me.ResetGreyscaleRegionToolStripMenuItem.Name = "ResetGreyscaleRegionToolStripMenuItem"
        Me.ResetGreyscaleRegionToolStripMenuItem.Text = "Reset Greyscale Region"
        Me.ResetGreyscaleRegionForAllToolStripMenuItem.Name = "ResetGreyscaleRegionForAllToolStripMenuItem"
        Me.ResetGreyscaleRegionForAllToolStripMenuItem.Text = "Reset Greyscale Region For All"
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.TakeSnapshotsToolStripMenuItem.Name = "TakeSnapshotsToolStripMenuItem"
        Me.TakeSnapshotsToolStripMenuItem.Text = "Take Snapshots"
        Me.ShowSnapshotsToolStripMenuItem.Name = "ShowSnapshotsToolStripMenuItem"
        Me.ShowSnapshotsToolStripMenuItem.Text = "Show Snapshots"
        Me.ShowSnapshotsToolStripMenuItem.CheckOnClick = True
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ShowGridToolStripMenuItem.Name = "ShowGridToolStripMenuItem"
        Me.ShowGridToolStripMenuItem.Text = "Show Grid"
        Me.ShowGridToolStripMenuItem.CheckOnClick = True
        Me.EnterAGridSizeAndPressEnterToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.GridSizeToolStripTextBox})
        Me.EnterAGridSizeAndPressEnterToolStripMenuItem.Name = "EnterAGridSizeAndPressEnterToolStripMenuItem"
        Me.EnterAGridSizeAndPressEnterToolStripMenuItem.Text = "Enter a grid size and press Enter"
        Me.GridSizeToolStripTextBox.Name = "GridSizeToolStripTextBox"
        Me.GridSizeToolStripTextBox.Size = New System.Drawing.Size(100, 23)
        '
        'ContextMenuStrip_XYZ
        '
        Me.ContextMenuStrip_XYZ.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem_XYZ_ZoomFramesIn, Me.ToolStripMenuItem_XYZ_ZoomFramesOut, Me.ToolStripMenuItem_XYZ_UnZoomAmplitude, Me.ToolStripSeparator21, Me.ToolStripMenuItem_XYZ_AutoScale, Me.ToolStripMenuItem_XYZ_UniformScale, Me.ToolStripMenuItem_XYZ_ShowResiduals, Me.ToolStripMenuItem_XYZ_ShowValues})
        Me.ContextMenuStrip_XYZ.Name = "ContextMenuStrip_XYZ"
        Me.ToolStripMenuItem_XYZ_ZoomFramesIn.Name = "ToolStripMenuItem_XYZ_ZoomFramesIn"
        Me.ToolStripMenuItem_XYZ_ZoomFramesIn.Text = "Zoom Frames In"
        Me.ToolStripMenuItem_XYZ_ZoomFramesOut.Name = "ToolStripMenuItem_XYZ_ZoomFramesOut"
        Me.ToolStripMenuItem_XYZ_ZoomFramesOut.Text = "Zoom Frames Out"
        Me.ToolStripMenuItem_XYZ_UnZoomAmplitude.Name = "ToolStripMenuItem_XYZ_UnZoomAmplitude"
        Me.ToolStripMenuItem_XYZ_UnZoomAmplitude.Text = "Un Zoom Amplitude"
        Me.ToolStripSeparator21.Name = "ToolStripSeparator21"
        Me.ToolStripMenuItem_XYZ_AutoScale.Name = "ToolStripMenuItem_XYZ_AutoScale"
        Me.ToolStripMenuItem_XYZ_AutoScale.Text = "Auto Scale"
        Me.ToolStripMenuItem_XYZ_UniformScale.Name = "ToolStripMenuItem_XYZ_UniformScale"
        Me.ToolStripMenuItem_XYZ_UniformScale.Text = "Uniform Scale"
        Me.ToolStripMenuItem_XYZ_ShowResiduals.Name = "ToolStripMenuItem_XYZ_ShowResiduals"
        Me.ToolStripMenuItem_XYZ_ShowResiduals.Text = "Show Residuals"
        Me.ToolStripMenuItem_XYZ_ShowValues.Name = "ToolStripMenuItem_XYZ_ShowValues"
        Me.ToolStripMenuItem_XYZ_ShowValues.Text = "Show Values"
        '
        'ContextMenuStripVideo
        '
        Me.ContextMenuStripVideo.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem_Video_ShowDeviceSettings, Me.ToolStripMenuItem_Video_AdjustFrameOffset, Me.ToolStripMenuItem_Video_ResetZoom})
        Me.ContextMenuStripVideo.Name = "ContextMenuStripVideo"
        Me.ToolStripMenuItem_Video_ShowDeviceSettings.Name = "ToolStripMenuItem_Video_ShowDeviceSettings"
        Me.ToolStripMenuItem_Video_ShowDeviceSettings.Text = "Show Device Settings"
        Me.ToolStripMenuItem_Video_AdjustFrameOffset.Name = "ToolStripMenuItem_Video_AdjustFrameOffset"
        Me.ToolStripMenuItem_Video_AdjustFrameOffset.Text = "Adjust Frame Offset"
        Me.ToolStripMenuItem_Video_ResetZoom.Name = "ToolStripMenuItem_Video_ResetZoom"
        Me.ToolStripMenuItem_Video_ResetZoom.Text = "Reset Zoom"
        '
        'ContextMenuKinetics
        '
        Me.ContextMenuKinetics.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuSkeletonGraphs_ShowValues, Me.mnuSkeletonGraphs_UniformScale})
        Me.ContextMenuKinetics.Name = "ContextMenuKinetics"
        Me.mnuSkeletonGraphs_ShowValues.Name = "mnuSkeletonGraphs_ShowValues"
        Me.mnuSkeletonGraphs_ShowValues.Text = "Show Values"
        Me.mnuSkeletonGraphs_UniformScale.Name = "mnuSkeletonGraphs_UniformScale"
        Me.mnuSkeletonGraphs_UniformScale.Text = "Uniform Scale"
        '
        'ContextMenuADD
        '
        Me.ContextMenuADD.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuADDGraphsAddPage, Me.mnuADDGraphsRemovePage, Me.mnuADDGraphsEditPage})
        Me.ContextMenuADD.Name = "ContextMenuADD"
        Me.mnuADDGraphsAddPage.Name = "mnuADDGraphsAddPage"
        Me.mnuADDGraphsAddPage.Text = "Add Page"
        Me.mnuADDGraphsRemovePage.Name = "mnuADDGraphsRemovePage"
        Me.mnuADDGraphsRemovePage.Text = "Remove Page"
        Me.mnuADDGraphsEditPage.Name = "mnuADDGraphsEditPage"
        Me.mnuADDGraphsEditPage.Text = "Edit Page"
        '
        'ContextMenuStripEMGDevices
        '
        Me.ContextMenuStripEMGDevices.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AddPageToolStripMenuItem, Me.RemovePageToolStripMenuItem, Me.EditPageToolStripMenuItem, Me.ShiftChannelsToolStripMenuItem, Me.SaveAnalogDataAsToolStripMenuItem})
        Me.ContextMenuStripEMGDevices.Name = "ContextMenuStripEMGDevices"
        Me.AddPageToolStripMenuItem.Name = "AddPageToolStripMenuItem"
        Me.AddPageToolStripMenuItem.Text = "Add Page"
        Me.RemovePageToolStripMenuItem.Name = "RemovePageToolStripMenuItem"
        Me.RemovePageToolStripMenuItem.Text = "Remove Page"
        Me.EditPageToolStripMenuItem.Name = "EditPageToolStripMenuItem"
        Me.EditPageToolStripMenuItem.Text = "Edit Page"
        Me.ShiftChannelsToolStripMenuItem.Name = "ShiftChannelsToolStripMenuItem"
        Me.ShiftChannelsToolStripMenuItem.Text = "Shift Channels"
        Me.SaveAnalogDataAsToolStripMenuItem.Name = "SaveAnalogDataAsToolStripMenuItem"
        Me.SaveAnalogDataAsToolStripMenuItem.Text = "Save Analog Data As"
        '
        'ContextMenuStripStatusBar
        '
        Me.ContextMenuStripStatusBar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItemStatusBarEnabled, Me.ToolStripMenuItemViewStatusBarHistory})
        Me.ContextMenuStripStatusBar.Name = "ContextMenuStripStatusBar"
        Me.ToolStripMenuItemStatusBarEnabled.Name = "ToolStripMenuItemStatusBarEnabled"
        Me.ToolStripMenuItemStatusBarEnabled.Text = "Status Bar Enabled"
        Me.ToolStripMenuItemStatusBarEnabled.CheckOnClick = True
        Me.ToolStripMenuItemViewStatusBarHistory.Name = "ToolStripMenuItemViewStatusBarHistory"
        Me.ToolStripMenuItemViewStatusBarHistory.Text = "View Status Bar History"
        '
        'mnuUserGraphs
        '
        Me.mnuUserGraphs.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuUserGraphs_Settings, Me.mnuUserGraphs_AddPage, Me.mnuUserGraphs_RemovePage, Me.mnuUserGraphs_SaveGraphImage, Me.mnuUserGraphs_SaveGraphData, Me.mnuUserGraphs_Print, Me.mnuUserGraphs_DrawCycles})
        Me.mnuUserGraphs.Name = "mnuUserGraphs"
        Me.mnuUserGraphs_Settings.Name = "mnuUserGraphs_Settings"
        Me.mnuUserGraphs_Settings.Text = "Settings"
        Me.mnuUserGraphs_AddPage.Name = "mnuUserGraphs_AddPage"
        Me.mnuUserGraphs_AddPage.Text = "Add Page"
        Me.mnuUserGraphs_RemovePage.Name = "mnuUserGraphs_RemovePage"
        Me.mnuUserGraphs_RemovePage.Text = "Remove Page"
        Me.mnuUserGraphs_SaveGraphImage.Name = "mnuUserGraphs_SaveGraphImage"
        Me.mnuUserGraphs_SaveGraphImage.Text = "Save Graph Image"
        Me.mnuUserGraphs_SaveGraphData.Name = "mnuUserGraphs_SaveGraphData"
        Me.mnuUserGraphs_SaveGraphData.Text = "Save Graph Data"
        Me.mnuUserGraphs_Print.Name = "mnuUserGraphs_Print"
        Me.mnuUserGraphs_Print.Text = "Print"
        Me.mnuUserGraphs_DrawCycles.Name = "mnuUserGraphs_DrawCycles"
        Me.mnuUserGraphs_DrawCycles.Text = "Draw Cycles"
        Me.ThreeDPopup_Identified.Name = "ThreeDPopup_Identified"
        Me.ThreeDPopup_Identified.Text = "Identified"
        Me.ThreeDPopup_ShowLinks.Name = "ThreeDPopup_ShowLinks"
        Me.ThreeDPopup_ShowLinks.Text = "Show Links"
        Me.ThreeDPopup_Numbers.Name = "ThreeDPopup_Numbers"
        Me.ThreeDPopup_Numbers.Text = "Numbers"
        Me.ThreeDPopup_ShowMarkerSetNames.Name = "ThreeDPopup_ShowMarkerSetNames"
        Me.ThreeDPopup_ShowMarkerSetNames.Text = "Show Marker Set Names"
        Me.ThreeDPopup_ShowMarkerNumbers.Name = "ThreeDPopup_ShowMarkerNumbers"
        Me.ThreeDPopup_ShowMarkerNumbers.Text = "Show Marker Numbers"
        Me.ThreeDPopup_ShowMarkerNames.Name = "ThreeDPopup_ShowMarkerNames"
        Me.ThreeDPopup_ShowMarkerNames.Text = "Show Marker Names"
        Me.ThreeDPopup_Trajectories.Name = "ThreeDPopup_Trajectories"
        Me.ThreeDPopup_Trajectories.Text = "Trajectories"
        Me.ThreeDPopup_VirtualMarkers.Name = "ThreeDPopup_VirtualMarkers"
        Me.ThreeDPopup_VirtualMarkers.Text = "Virtual Markers"
        Me.ThreeDPopup_Htrdata.Name = "ThreeDPopup_Htrdata"
        Me.ThreeDPopup_Htrdata.Text = "Htrdata"
        Me.ThreeDPopup_ShowSkeletonShadow.Name = "ThreeDPopup_ShowSkeletonShadow"
        Me.ThreeDPopup_ShowSkeletonShadow.Text = "Show Skeleton Shadow"
        Me.ThreeDPopup_ShowSkin.Name = "ThreeDPopup_ShowSkin"
        Me.ThreeDPopup_ShowSkin.Text = "Show Skin"
        Me.ThreeDPopup_ShowSkeletonAxes.Name = "ThreeDPopup_ShowSkeletonAxes"
        Me.ThreeDPopup_ShowSkeletonAxes.Text = "Show Skeleton Axes"
        Me.ThreeDPopup_ShowForces.Name = "ThreeDPopup_ShowForces"
        Me.ThreeDPopup_ShowForces.Text = "Show Forces"
        Me.ThreeDPopup_ShowBackCalcMarkers.Name = "ThreeDPopup_ShowBackCalcMarkers"
        Me.ThreeDPopup_ShowBackCalcMarkers.Text = "Show Back Calc Markers"
        Me.ThreeDPopup_ShowModelPose.Name = "ThreeDPopup_ShowModelPose"
        Me.ThreeDPopup_ShowModelPose.Text = "Show Model Pose"
        Me.sep11.Name = "sep11"
        Me.ThreeDPopup_ShowCameras.Name = "ThreeDPopup_ShowCameras"
        Me.ThreeDPopup_ShowCameras.Text = "Show Cameras"
        Me.ThreeDPopup_ShowCameraRays.Name = "ThreeDPopup_ShowCameraRays"
        Me.ThreeDPopup_ShowCameraRays.Text = "Show Camera Rays"
        Me.ThreeDPopup_ShowFieldOfView.Name = "ThreeDPopup_ShowFieldOfView"
        Me.ThreeDPopup_ShowFieldOfView.Text = "Show Field Of View"
        Me.ThreeDPopup_ShowFloor.Name = "ThreeDPopup_ShowFloor"
        Me.ThreeDPopup_ShowFloor.Text = "Show Floor"
        Me.ThreeDPopup_ShowVolume.Name = "ThreeDPopup_ShowVolume"
        Me.ThreeDPopup_ShowVolume.Text = "Show Volume"
        Me.ThreeDPopup_ShowVideo.Name = "ThreeDPopup_ShowVideo"
        Me.ThreeDPopup_ShowVideo.Text = "Show Video"
        Me.sep12.Name = "sep12"
        Me.ThreeDPopup_Center.Name = "ThreeDPopup_Center"
        Me.ThreeDPopup_Center.Text = "Center"
        Me.ThreeDPopup_KeepCentered.Name = "ThreeDPopup_KeepCentered"
        Me.ThreeDPopup_KeepCentered.Text = "Keep Centered"
        Me.ThreeDPopup_Mirrored.Name = "ThreeDPopup_Mirrored"
        Me.ThreeDPopup_Mirrored.Text = "Mirrored"
        Me.sep13.Name = "sep13"
        Me.ThreeDPopup_PerspectiveView.Name = "ThreeDPopup_PerspectiveView"
        Me.ThreeDPopup_PerspectiveView.Text = "Perspective View"
        Me.ThreeDPopup_FrontView.Name = "ThreeDPopup_FrontView"
        Me.ThreeDPopup_FrontView.Text = "Front View"
        Me.ThreeDPopup_SideView.Name = "ThreeDPopup_SideView"
        Me.ThreeDPopup_SideView.Text = "Side View"
        Me.ThreeDPopup_TopView.Name = "ThreeDPopup_TopView"
        Me.ThreeDPopup_TopView.Text = "Top View"
        Me.sep14.Name = "sep14"
        Me.ThreeDPopup_AutoRotate.Name = "ThreeDPopup_AutoRotate"
        Me.ThreeDPopup_AutoRotate.Text = "Auto Rotate"
        Me.ThreeDPopup_RelativeViewing.Name = "ThreeDPopup_RelativeViewing"
        Me.ThreeDPopup_RelativeViewing.Text = "Relative Viewing"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.ContextMenuStrip = Me.ContextMenuStripStatusBar
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.status_MSG, Me.status_FRAMESPERSEC, Me.status_NUMBER_OF_FRAMES, Me.status_UPAXIS, Me.status_UNITS, Me.status_ANALOGSAMPLEPERSEC, Me.ToolStripProgressBar})
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.status_MSG.Name = "status_MSG"
        Me.status_MSG.Spring = True
        Me.status_MSG.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.status_FRAMESPERSEC.Name = "status_FRAMESPERSEC"
        Me.status_FRAMESPERSEC.Text = "--"
        Me.status_NUMBER_OF_FRAMES.Name = "status_NUMBER_OF_FRAMES"
        Me.status_NUMBER_OF_FRAMES.Text = "--"
        Me.status_UPAXIS.Name = "status_UPAXIS"
        Me.status_UPAXIS.Text = "--"
        Me.status_UNITS.Name = "status_UNITS"
        Me.status_UNITS.Text = "--"
        Me.status_ANALOGSAMPLEPERSEC.Name = "status_ANALOGSAMPLEPERSEC"
        Me.status_ANALOGSAMPLEPERSEC.Text = "--"
        Me.ToolStripProgressBar.Name = "ToolStripProgressBar"
        Me.ToolStripProgressBar.Size = New System.Drawing.Size(150, 16)
        '
        'Timer1
        '
        Me.Timer1.SynchronizingObject = Me
        '
        'PanelTop
        '
        Me.PanelTop.AutoSize = True
        Me.PanelTop.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.PanelTop.Controls.Add(Me.ctlLoadCaptureHelper)
        Me.PanelTop.Controls.Add(Me.m_ProgramModeSwitch)
        Me.PanelTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelTop.Name = "PanelTop"
        Me.m_ProgramModeSwitch.Location = New System.Drawing.Point(0, 0)
        Me.m_ProgramModeSwitch.Name = "m_ProgramModeSwitch"
        Me.ctlLoadCaptureHelper.Anchor = CType(System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.ctlLoadCaptureHelper.Location = New System.Drawing.Point(Me.m_ProgramModeSwitch.Right + 10, 0)
        Me.ctlLoadCaptureHelper.Name = "ctlLoadCaptureHelper"
        '
        'btnReturnToCortex
        '
        Me.btnReturnToCortex.Dock = System.Windows.Forms.DockStyle.Top
        Me.btnReturnToCortex.Name = "btnReturnToCortex"
        Me.btnReturnToCortex.Text = "Return To Cortex"
        Me.btnReturnToCortex.Visible = False
        '
        'PanelVertical
        '
        Me.PanelVertical.ColumnCount = 1
        Me.PanelVertical.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.PanelVertical.Controls.Add(Me.PanelMain, 0, 0)
        Me.PanelVertical.Controls.Add(Me.ctlSelectFrames, 0, 1)
        Me.PanelVertical.Controls.Add(Me.ctlPostProcessDashBoard, 0, 2)
        Me.PanelVertical.Controls.Add(Me.ctlLiveModeDashBoard, 0, 3)
        Me.PanelVertical.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelVertical.Name = "PanelVertical"
        Me.PanelVertical.RowCount = 4
        Me.PanelVertical.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.PanelVertical.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.PanelVertical.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.PanelVertical.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.ctlSelectFrames.Anchor = CType(System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.ctlSelectFrames.Margin = New System.Windows.Forms.Padding(0)
        Me.ctlSelectFrames.Name = "ctlSelectFrames"
        Me.ctlPostProcessDashBoard.Anchor = CType(System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.ctlPostProcessDashBoard.Margin = New System.Windows.Forms.Padding(0)
        Me.ctlPostProcessDashBoard.Name = "ctlPostProcessDashBoard"
        Me.ctlLiveModeDashBoard.Margin = New System.Windows.Forms.Padding(0)
        Me.ctlLiveModeDashBoard.Name = "ctlLiveModeDashBoard"
        '
        'PanelMain
        '
        Me.PanelMain.Controls.Add(Me.PanelMainMiddle)
        Me.PanelMain.Controls.Add(Me.SplitMainLeft)
        Me.PanelMain.Controls.Add(Me.SplitMainRight)
        Me.PanelMain.Controls.Add(Me.PanelMainLeft)
        Me.PanelMain.Controls.Add(Me.PanelMainRightAppSwitch)
        Me.PanelMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelMain.Margin = New System.Windows.Forms.Padding(0)
        Me.PanelMain.Name = "PanelMain"
        '
        'PanelMainLeft
        '
        Me.PanelMainLeft.Controls.Add(Me.LiveModeTabs_TearoffPanel)
        Me.PanelMainLeft.Controls.Add(Me.PPTabs_TearoffPanel)
        Me.PanelMainLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.PanelMainLeft.Name = "PanelMainLeft"
        Me.PanelMainLeft.Width = 300
        '
        'LiveModeTabs_TearoffPanel
        '
        ' The panel's width before it is docked, so the help button keeps its place at its right.
        Me.LiveModeTabs_TearoffPanel.Width = 300
        Me.LiveModeTabs_TearoffPanel.Controls.Add(Me.LiveModeTabsHelpButton)
        Me.LiveModeTabs_TearoffPanel.Controls.Add(Me.LiveModeTabs)
        Me.LiveModeTabs_TearoffPanel.Controls.Add(Me.lblTitle_LiveModeTools)
        Me.LiveModeTabs_TearoffPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LiveModeTabs_TearoffPanel.Name = "LiveModeTabs_TearoffPanel"
        Me.lblTitle_LiveModeTools.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblTitle_LiveModeTools.Name = "lblTitle_LiveModeTools"
        Me.lblTitle_LiveModeTools.Text = "Live Mode Tools"
        Me.LiveModeTabs.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LiveModeTabs.Name = "LiveModeTabs"
        Me.LiveModeTabsHelpButton.Anchor = CType(System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.LiveModeTabsHelpButton.Bounds = New System.Drawing.Rectangle(276, 0, 22, 22)
        Me.LiveModeTabsHelpButton.Name = "LiveModeTabsHelpButton"
        Me.LiveModeTabsHelpButton.Text = "?"
        '
        'PPTabs_TearoffPanel
        '
        ' The panel's width before it is docked, so the help button keeps its place at its right.
        Me.PPTabs_TearoffPanel.Width = 300
        Me.PPTabs_TearoffPanel.Controls.Add(Me.PanelHelp_Post_Button)
        Me.PPTabs_TearoffPanel.Controls.Add(Me.PPTabs)
        Me.PPTabs_TearoffPanel.Controls.Add(Me.lblTitle_PPTools)
        Me.PPTabs_TearoffPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PPTabs_TearoffPanel.Name = "PPTabs_TearoffPanel"
        Me.PPTabs_TearoffPanel.Visible = False
        Me.lblTitle_PPTools.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblTitle_PPTools.Name = "lblTitle_PPTools"
        Me.lblTitle_PPTools.Text = "Post Process Tools"
        Me.PPTabs.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PPTabs.Name = "PPTabs"
        Me.PanelHelp_Post_Button.Anchor = CType(System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.PanelHelp_Post_Button.Bounds = New System.Drawing.Rectangle(276, 0, 22, 22)
        Me.PanelHelp_Post_Button.Name = "PanelHelp_Post_Button"
        Me.PanelHelp_Post_Button.Text = "?"
        '
        'SplitMainLeft
        '
        Me.SplitMainLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.SplitMainLeft.ExpandableControl = Me.PanelMainLeft
        Me.SplitMainLeft.Name = "SplitMainLeft"
        Me.SplitMainLeft.Width = 6
        '
        'SplitMainRight
        '
        Me.SplitMainRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.SplitMainRight.ExpandableControl = Me.PanelMainRightAppSwitch
        Me.SplitMainRight.Name = "SplitMainRight"
        Me.SplitMainRight.Width = 6
        '
        'PanelMainRightAppSwitch
        '
        Me.PanelMainRightAppSwitch.Controls.Add(Me.PanelMainRight)
        Me.PanelMainRightAppSwitch.Dock = System.Windows.Forms.DockStyle.Right
        Me.PanelMainRightAppSwitch.Name = "PanelMainRightAppSwitch"
        Me.PanelMainRightAppSwitch.Width = 300
        '
        'PanelMainRight
        '
        Me.PanelMainRight.ColumnCount = 1
        Me.PanelMainRight.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.PanelMainRight.Controls.Add(Me.ModelTabs_TearoffPanel, 0, 0)
        Me.PanelMainRight.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelMainRight.Name = "PanelMainRight"
        Me.PanelMainRight.RowCount = 1
        Me.PanelMainRight.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        '
        'ModelTabs_TearoffPanel
        '
        Me.ModelTabs_TearoffPanel.Controls.Add(Me.ctlCaptureOutline)
        Me.ModelTabs_TearoffPanel.Controls.Add(Me.lblTitle_SelectedMarkerSet)
        Me.ModelTabs_TearoffPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ModelTabs_TearoffPanel.Margin = New System.Windows.Forms.Padding(0)
        Me.ModelTabs_TearoffPanel.Name = "ModelTabs_TearoffPanel"
        Me.lblTitle_SelectedMarkerSet.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblTitle_SelectedMarkerSet.Name = "lblTitle_SelectedMarkerSet"
        Me.lblTitle_SelectedMarkerSet.Text = "Selected Marker Set"
        Me.ctlCaptureOutline.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ctlCaptureOutline.Name = "ctlCaptureOutline"
        '
        'PanelMainMiddle
        '
        Me.PanelMainMiddle.ColumnCount = 1
        Me.PanelMainMiddle.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.PanelMainMiddle.Controls.Add(Me.LiveToolStrip, 0, 1)
        Me.PanelMainMiddle.Controls.Add(Me.PPToolStrip, 0, 2)
        Me.PanelMainMiddle.Controls.Add(Me.ctlMainMarkerSetSelector, 0, 3)
        Me.PanelMainMiddle.Controls.Add(Me.GraphicsControl, 0, 4)
        Me.PanelMainMiddle.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelMainMiddle.Name = "PanelMainMiddle"
        Me.PanelMainMiddle.RowCount = 5
        Me.PanelMainMiddle.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.PanelMainMiddle.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.PanelMainMiddle.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.PanelMainMiddle.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.PanelMainMiddle.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.LiveToolStrip.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LiveToolStrip.Margin = New System.Windows.Forms.Padding(0)
        Me.LiveToolStrip.Name = "LiveToolStrip"
        Me.PPToolStrip.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PPToolStrip.Margin = New System.Windows.Forms.Padding(0)
        Me.PPToolStrip.Name = "PPToolStrip"
        Me.ctlMainMarkerSetSelector.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ctlMainMarkerSetSelector.Margin = New System.Windows.Forms.Padding(0)
        Me.ctlMainMarkerSetSelector.Name = "ctlMainMarkerSetSelector"
        Me.GraphicsControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GraphicsControl.Margin = New System.Windows.Forms.Padding(0)
        Me.GraphicsControl.Name = "GraphicsControl"
        '
        'Controls made for other code that no layout above shows
        '
        Me.X_Button.Name = "X_Button"
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage4.Name = "TabPage4"
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.Panel1.Name = "Panel1"
        Me.ToolStripContainer1.Name = "ToolStripContainer1"
        '
        'MainForm
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(1264, 900)
        Me.Controls.Add(Me.PanelVertical)
        Me.Controls.Add(Me.btnReturnToCortex)
        Me.Controls.Add(Me.PanelTop)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.MenuStripMainForm)
        Me.KeyPreview = True
        Me.MainMenuStrip = Me.MenuStripMainForm
        Me.MaximizeBox = True
        Me.MinimizeBox = True
        Me.Name = "MainForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "coRTex"
        CType(Me.Timer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ModelTabs_TearoffPanel.ResumeLayout(False)
        Me.PPTabs_TearoffPanel.ResumeLayout(False)
        Me.LiveModeTabs_TearoffPanel.ResumeLayout(False)
        Me.PanelMainRight.ResumeLayout(False)
        Me.PanelMainRightAppSwitch.ResumeLayout(False)
        Me.PanelMainMiddle.ResumeLayout(False)
        Me.PanelMainLeft.ResumeLayout(False)
        Me.PanelMain.ResumeLayout(False)
        Me.PanelVertical.ResumeLayout(False)
        Me.PanelTop.ResumeLayout(False)
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.MenuStripMainForm.ResumeLayout(False)
        Me.MenuStripMainForm.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
