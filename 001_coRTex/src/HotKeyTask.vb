''' <summary>
''' Holds a fixed catalog of hot-key tasks as shared fields. Each task pairs a parameterless action
''' delegate with a description, a shared menu category item, a bitmask of the program modes it may
''' run in, and a flag for whether users may assign it. The constructor is protected, so tasks come
''' only from these fields or from derived classes. A caller passes the current program mode to
''' Perform, which runs the delegate only when ModeIsValid accepts that mode, and reports whether it
''' ran. Name and ToString give the description with its literal \n markers turned into spaces.
''' </summary>
Friend Class HotKeyTask

#Region "private config stuff"
    ''' <summary>
    ''' Mode values are bit flags: REAL, POST and PRES each occupy their own bit, so a task's mask
    ''' combines them with Or, e.g. MODE_POST Or MODE_PRES = 2 Or 4 = 6. ModeIsValid tests MODE_ANY
    ''' (-1) by equality rather than by its bits. MODE_NONE (0) sets no bit, so a task with that
    ''' mask never passes ModeIsValid.
    ''' </summary>
    Public Const MODE_NONE As Integer = 0
    Public Const MODE_ANY As Integer = -1
    Public Const MODE_REAL As Integer = 1
    Public Const MODE_POST As Integer = 2
    Public Const MODE_PRES As Integer = 4
#End Region

#Region "Menu categories"
    ''' <summary>
    ''' Shared menu items that act as category keys: every task in a category stores a reference to
    ''' the same instance, so tasks can be grouped by comparing Category references. Some captions
    ''' are literals and others come from resource strings. These must stay declared above the
    ''' tasks, because shared fields initialize in textual order and a task declared before its
    ''' category would capture Nothing.
    ''' </summary>
    Protected Shared CAT_DATA_MODES As New ToolStripMenuItem("Data Views")
    Protected Shared CAT_REC_CONT As New ToolStripMenuItem("Live Record/Playback Controls")
    Protected Shared CAT_FRAME_SEL As New ToolStripMenuItem("Frame Selection")
    Protected Shared CAT_ITEM_SEL As New ToolStripMenuItem("Item Selection")
    Protected Shared CAT_GRAPHICS_CONT As New ToolStripMenuItem("Graphics Control")
    Protected Shared CAT_POST As New ToolStripMenuItem("Post Process Tools")
    Protected Shared CAT_CALCIUM As New ToolStripMenuItem("Calcium Tools")
    Protected Shared CAT_SKB As New ToolStripMenuItem(My.Resources.strSkBTools)
    Protected Shared CAT_2D_SHOW As New ToolStripMenuItem("2D Show Options")
    Protected Shared CAT_2D_CONT As New ToolStripMenuItem("2D Controls")
    Protected Shared CAT_3D_SHOW As New ToolStripMenuItem("3D Show Options")
    Protected Shared CAT_POP_TOOLS As New ToolStripMenuItem("Tools Popups")
    Protected Shared CAT_CAMERA_SEL As New ToolStripMenuItem("Camera Selection")
    Protected Shared CAT_RAPTOR_TOOLS As New ToolStripMenuItem("Raptor Camera Tools")
    Protected Shared CAT_MARKER_SET As New ToolStripMenuItem(My.Resources.strMarkerSetControl)
    Protected Shared CAT_BIOFEEDTRAK As New ToolStripMenuItem(My.Resources.strBioFeedTrakControl)
    Protected Shared CAT_FILEMENU As New ToolStripMenuItem(My.Resources.strFileMenuItems)
    Protected Shared CAT_FORCEPLATE_TOOLS As New ToolStripMenuItem(My.Resources.strForcePlateTools)
#End Region

#Region "Hot Key Tasks"
    ''' <summary>
    ''' Placeholder task with no delegate, no category and mask MODE_NONE. That mask fails every
    ''' test in ModeIsValid, so Perform returns False for this task and never tries to invoke the
    ''' Nothing delegate.
    ''' </summary>
    Public Shared None As New HotKeyTask(Nothing, "NONE", Nothing, MODE_NONE)
    ''' <summary>
    ''' Valid in every mode and given no category item, so its Category is Nothing, just as it is
    ''' for None.
    ''' </summary>
    Public Shared PanelHelp As New HotKeyTask(AddressOf Actions.Action_Help, My.Resources.strPanelHelp, Nothing, MODE_ANY)
    ''' <summary>
    ''' Data view switches are all valid in any mode; most captions come from resources, while the
    ''' orthographic views use literal text.
    ''' </summary>
    Public Shared VideoData As New HotKeyTask(AddressOf Actions.Action_VideoDataView, My.Resources.strColorVideo, CAT_DATA_MODES, MODE_ANY)
    Public Shared TwoDData As New HotKeyTask(AddressOf Actions.Action_2DDataView, My.Resources.str2DCameraView, CAT_DATA_MODES, MODE_ANY)
    Public Shared ThreeDData As New HotKeyTask(AddressOf Actions.Action_3DPerspectiveDataView, My.Resources.str3DPerspView, CAT_DATA_MODES, MODE_ANY)
    Public Shared ThreeDDataPX As New HotKeyTask(AddressOf Actions.Action_3DOrthoPXDataView, "3-D Ortho +X View", CAT_DATA_MODES, MODE_ANY)
    Public Shared ThreeDDataPY As New HotKeyTask(AddressOf Actions.Action_3DOrthoPYDataView, "3-D Ortho +Y View", CAT_DATA_MODES, MODE_ANY)
    Public Shared ThreeDDataPZ As New HotKeyTask(AddressOf Actions.Action_3DOrthoPZDataView, "3-D Ortho +Z View", CAT_DATA_MODES, MODE_ANY)
    Public Shared ThreeDDataMX As New HotKeyTask(AddressOf Actions.Action_3DOrthoMXDataView, "3-D Ortho -X View", CAT_DATA_MODES, MODE_ANY)
    Public Shared ThreeDDataMY As New HotKeyTask(AddressOf Actions.Action_3DOrthoMYDataView, "3-D Ortho -Y View", CAT_DATA_MODES, MODE_ANY)
    Public Shared ThreeDDataMZ As New HotKeyTask(AddressOf Actions.Action_3DOrthoMZDataView, "3-D Ortho -Z View", CAT_DATA_MODES, MODE_ANY)
    Public Shared XYZData As New HotKeyTask(AddressOf Actions.Action_XYZDataView, My.Resources.strMarkerXYZGraphs, CAT_DATA_MODES, MODE_ANY)
    Public Shared AnalogData As New HotKeyTask(AddressOf Actions.Action_AnalogDataView, My.Resources.strAnalogGraphs, CAT_DATA_MODES, MODE_ANY)
    Public Shared HTRData As New HotKeyTask(AddressOf Actions.Action_HTRDataView, My.Resources.strSkeletonGraphs, CAT_DATA_MODES, MODE_ANY)
    Public Shared AnalysisData As New HotKeyTask(AddressOf Actions.Action_AnalysisDataView, My.Resources.strAnalysisGraphs, CAT_DATA_MODES, MODE_ANY)
    Public Shared DocData As New HotKeyTask(AddressOf Actions.Action_DocDataView, My.Resources.strDocView, CAT_DATA_MODES, MODE_ANY)
    Public Shared WebData As New HotKeyTask(AddressOf Actions.Action_WebDataView, My.Resources.strWebView, CAT_DATA_MODES, MODE_ANY)
    Public Shared PresGraphData As New HotKeyTask(AddressOf Actions.Action_PresentationDataView, My.Resources.strPresGraphs, CAT_DATA_MODES, MODE_ANY)
    Public Shared EmptyData As New HotKeyTask(AddressOf Actions.Action_EmptyDataView, My.Resources.strEmptyView, CAT_DATA_MODES, MODE_ANY)
    Public Shared ADDData As New HotKeyTask(AddressOf Actions.Action_ADDDataView, My.Resources.strAsyncDataGraphs, CAT_DATA_MODES, MODE_ANY)
    ''' <summary>
    ''' Record controls are limited to MODE_REAL, so Perform returns False for them in post or
    ''' presentation mode. PlayForward and ResetIDs are open to any mode, while PlayBackward is
    ''' post-only.
    ''' </summary>
    Public Shared ToggleRecord As New HotKeyTask(AddressOf Actions.Action_ToggleRecord, "Toggle Record", CAT_REC_CONT, MODE_REAL)
    Public Shared StopRecord As New HotKeyTask(AddressOf Actions.Action_StopRecord, "Stop Record", CAT_REC_CONT, MODE_REAL)
    Public Shared StartRecord As New HotKeyTask(AddressOf Actions.Action_StartRecord, "Start Record", CAT_REC_CONT, MODE_REAL)
    Public Shared PlayForward As New HotKeyTask(AddressOf Actions.Action_PlayForward, "Play->", CAT_REC_CONT, MODE_ANY)
    Public Shared PlayBackward As New HotKeyTask(AddressOf Actions.Action_PlayBackward, "<-Play", CAT_REC_CONT, MODE_POST)
    Public Shared ResetIDs As New HotKeyTask(AddressOf Actions.Action_ResetIDs, "Reset IDs", CAT_REC_CONT, MODE_ANY)
    ''' <summary>
    ''' Calcium and SkB tasks call into ModelEditTools rather than Actions, and all of them are
    ''' valid in any mode.
    ''' </summary>
    Public Shared CalciumTranslate As New HotKeyTask(AddressOf ModelEditTools.ME_CalciumTranslate, "Calcium Translate", CAT_CALCIUM, MODE_ANY)
    Public Shared CalciumRotationAxis As New HotKeyTask(AddressOf ModelEditTools.ME_CalciumRotationAxis, "Calcium Rot. Axis", CAT_CALCIUM, MODE_ANY)
    Public Shared CalciumRotationAngle As New HotKeyTask(AddressOf ModelEditTools.ME_CalciumRotationAngle, "Calcium Rot. Angle", CAT_CALCIUM, MODE_ANY)
    Public Shared CalciumAttachments As New HotKeyTask(AddressOf ModelEditTools.ME_CalciumAttachments, "Calcium Attach", CAT_CALCIUM, MODE_ANY)
    Public Shared CalciumJointEditor As New HotKeyTask(AddressOf ModelEditTools.ME_CalciumJointEditor, "Calcium Joint Editor", CAT_CALCIUM, MODE_ANY)
    Public Shared SkBRXOffset As New HotKeyTask(AddressOf ModelEditTools.ME_SkBRXOffset, "SkB RX Offset", CAT_SKB, MODE_ANY)
    Public Shared SkBRYOffset As New HotKeyTask(AddressOf ModelEditTools.ME_SkBRYOffset, "SkB RY Offset", CAT_SKB, MODE_ANY)
    Public Shared SkBRZOffset As New HotKeyTask(AddressOf ModelEditTools.ME_SkBRZOffset, "SkB RZ Offset", CAT_SKB, MODE_ANY)
    ''' <summary>
    ''' The only task built with userAssignable False, so IsUserAssignable is False for it alone.
    ''' Its description is a single space, which Name returns unchanged.
    ''' </summary>
    Public Shared EscapeKeyHandler As New HotKeyTask(AddressOf Actions.Action_EscapeKeyHandler, " ", CAT_FRAME_SEL, MODE_ANY, False)
    ''' <summary>
    ''' These descriptions contain the two characters backslash and n, since VB does not treat \n as
    ''' an escape. Name replaces that pair with a space, e.g. "&lt;|\nFrames" becomes "&lt;|
    ''' Frames", while BriefDesc keeps it. These frame tasks use mask 6 (post or presentation) and
    ''' are rejected in real-time mode.
    ''' </summary>
    Public Shared TimeZoomBackwardFrames As New HotKeyTask(AddressOf Actions.Action_TimeZoomBackwardFrames, "<|\nFrames", CAT_FRAME_SEL, MODE_POST Or MODE_PRES)
    Public Shared TimeZoomForwardFrames As New HotKeyTask(AddressOf Actions.Action_TimeZoomForwardFrames, "|>\nFrames", CAT_FRAME_SEL, MODE_POST Or MODE_PRES)
    Public Shared TimeZoomCurrentFrame As New HotKeyTask(AddressOf Actions.Action_TimeZoomCurrentFrame, ">|<\nFrame", CAT_FRAME_SEL, MODE_POST Or MODE_PRES)
    Public Shared TimeZoomVisibleFrames As New HotKeyTask(AddressOf Actions.Action_TimeZoomVisibleFrames, "<|>\nFrames", CAT_FRAME_SEL, MODE_POST Or MODE_PRES)
    Public Shared TimeZoomAllFrames As New HotKeyTask(AddressOf Actions.Action_TimeZoomAllFrames, "All Frames", CAT_FRAME_SEL, MODE_POST Or MODE_PRES)
    Public Shared ZoomFramesIn As New HotKeyTask(AddressOf Actions.Action_ZoomFramesIn, "Zoom Frames In", CAT_FRAME_SEL, MODE_POST Or MODE_PRES)
    Public Shared ZoomFramesOut As New HotKeyTask(AddressOf Actions.Action_ZoomFramesOut, "Zoom Frames Out", CAT_FRAME_SEL, MODE_POST Or MODE_PRES)
    ''' <summary>
    ''' Stepping one frame at a time is allowed in every mode, unlike the zoom and first/last frame
    ''' tasks around it.
    ''' </summary>
    Public Shared NextFrame As New HotKeyTask(AddressOf Actions.Action_NextFrame, "Next Frame", CAT_FRAME_SEL, MODE_ANY)
    Public Shared PrevFrame As New HotKeyTask(AddressOf Actions.Action_PrevFrame, "Prev Frame", CAT_FRAME_SEL, MODE_ANY)
    Public Shared LastFrame As New HotKeyTask(AddressOf Actions.Action_LastFrame, "Last Frame", CAT_FRAME_SEL, MODE_POST Or MODE_PRES)
    Public Shared FirstFrame As New HotKeyTask(AddressOf Actions.Action_FirstFrame, "First Frame", CAT_FRAME_SEL, MODE_POST Or MODE_PRES)
    Public Shared Unzoom As New HotKeyTask(AddressOf Actions.Action_Unzoom, "Unzoom", CAT_FRAME_SEL, MODE_POST Or MODE_PRES)
    ''' <summary>
    ''' Item selection tasks accept any mode.
    ''' </summary>
    Public Shared NextItem As New HotKeyTask(AddressOf Actions.Action_NextItem, "Next Item", CAT_ITEM_SEL, MODE_ANY)
    Public Shared PrevItem As New HotKeyTask(AddressOf Actions.Action_PrevItem, "Prev Item", CAT_ITEM_SEL, MODE_ANY)
    Public Shared AllItems As New HotKeyTask(AddressOf Actions.Action_SelectAllOrNoneItems, "All Items", CAT_ITEM_SEL, MODE_ANY)
    Public Shared NextCamera As New HotKeyTask(AddressOf Actions.Action_NextCamera, "Next Camera", CAT_CAMERA_SEL, MODE_ANY)
    Public Shared PrevCamera As New HotKeyTask(AddressOf Actions.Action_PrevCamera, "Prev Camera", CAT_CAMERA_SEL, MODE_ANY)
    Public Shared AllCameras As New HotKeyTask(AddressOf Actions.Action_AllCameras, "Select All Cameras", CAT_CAMERA_SEL, MODE_ANY)
    ''' <summary>
    ''' Focusing tasks are real-time only, while stepping between Insight cameras in this category
    ''' works in any mode.
    ''' </summary>
    Public Shared ToggleFocus As New HotKeyTask(AddressOf Actions.Action_ToggleFocus, "Toggle ""Insight"" Focusing", CAT_RAPTOR_TOOLS, MODE_REAL)
    Public Shared SetFocusingCamera As New HotKeyTask(AddressOf Actions.Action_SetFocusingCamera, "Set Focusing Camera", CAT_RAPTOR_TOOLS, MODE_REAL)
    Public Shared StartFocusing As New HotKeyTask(AddressOf Actions.Action_StartFocusing, "Start Focusing", CAT_RAPTOR_TOOLS, MODE_REAL)
    Public Shared NextRaptor As New HotKeyTask(AddressOf Actions.Action_NextInsightCamera, "Next Insight", CAT_RAPTOR_TOOLS, MODE_ANY)
    Public Shared PrevRaptor As New HotKeyTask(AddressOf Actions.Action_PrevInsightCamera, "Prev Insight", CAT_RAPTOR_TOOLS, MODE_ANY)
    Public Shared NextMarkerSet As New HotKeyTask(AddressOf Actions.Action_NextMarkerSet, "Next MarkerSet", CAT_MARKER_SET, MODE_ANY)
    Public Shared PrevMarkerSet As New HotKeyTask(AddressOf Actions.Action_PrevMarkerSet, "Prev MarkerSet", CAT_MARKER_SET, MODE_ANY)
    ''' <summary>
    ''' Graphics controls accept any mode.
    ''' </summary>
    Public Shared GraphicsOnly As New HotKeyTask(AddressOf Actions.Action_GraphicsOnly, "Graphics Only", CAT_GRAPHICS_CONT, MODE_ANY)
    Public Shared CenterSelection As New HotKeyTask(AddressOf Actions.Action_CenterSelection, "Center Selection", CAT_GRAPHICS_CONT, MODE_ANY)
    Public Shared KeepCentered As New HotKeyTask(AddressOf Actions.Action_KeepCentered, "Keep Centered", CAT_GRAPHICS_CONT, MODE_ANY)
    Public Shared ZoomAll As New HotKeyTask(AddressOf Actions.Action_ZoomAll, "Zoom All", CAT_GRAPHICS_CONT, MODE_ANY)
    Public Shared ZoomSelected As New HotKeyTask(AddressOf Actions.Action_ZoomSelected, "Zoom Selected", CAT_GRAPHICS_CONT, MODE_ANY)
    Public Shared UnZoomSelected As New HotKeyTask(AddressOf Actions.Action_UnzoomSelected, "Unzoom Selected", CAT_GRAPHICS_CONT, MODE_ANY)
    Public Shared ToggleOnePane As New HotKeyTask(AddressOf Actions.Action_ToggleOnePane, "Toggle One Pane", CAT_GRAPHICS_CONT, MODE_ANY)
    ''' <summary>
    ''' Post-process tools are post mode only, except the four Calc tasks further down, which also
    ''' run in presentation mode.
    ''' </summary>
    Public Shared QuickID As New HotKeyTask(AddressOf PostProcessTools.PPT_QuickID, "Quick ID...", CAT_POST, MODE_POST)
    Public Shared MarkerID As New HotKeyTask(AddressOf PostProcessTools.PPT_MarkerID, "Marker ID", CAT_POST, MODE_POST)
    Public Shared TemplateID As New HotKeyTask(AddressOf PostProcessTools.PPT_Template_ID, "Template ID", CAT_POST, MODE_POST)
    Public Shared CreateTemplate As New HotKeyTask(AddressOf PostProcessTools.PPT_CreateTemplate, "Create Template...", CAT_POST, MODE_POST)
    Public Shared Rectify As New HotKeyTask(AddressOf PostProcessTools.PPT_Rectify, "Rectify", CAT_POST, MODE_POST)
    Public Shared RectifyUnnamed As New HotKeyTask(AddressOf PostProcessTools.PPT_RectifyUnnamed, "Rectify Unnamed", CAT_POST, MODE_POST)
    Public Shared TemplateRectify As New HotKeyTask(AddressOf PostProcessTools.PPT_TemplateRectify, "Template Rectify", CAT_POST, MODE_POST)
    Public Shared RBRectify As New HotKeyTask(AddressOf PostProcessTools.PPT_RigidBodyRectify, "RB Rectify", CAT_POST, MODE_POST)
    Public Shared Exchange As New HotKeyTask(AddressOf PostProcessTools.PPT_Exchange, "Exchange", CAT_POST, MODE_POST)
    Public Shared Cut As New HotKeyTask(AddressOf PostProcessTools.PPT_CutInside, "Cut", CAT_POST, MODE_POST)
    Public Shared DeleteOutside As New HotKeyTask(AddressOf PostProcessTools.PPT_CutOutside, "Delete Outside", CAT_POST, MODE_POST)
    Public Shared Copy As New HotKeyTask(AddressOf PostProcessTools.PPT_Copy, "Copy", CAT_POST, MODE_POST)
    Public Shared Paste As New HotKeyTask(AddressOf PostProcessTools.PPT_Paste, "Paste", CAT_POST, MODE_POST)
    Public Shared Undo As New HotKeyTask(AddressOf PostProcessTools.PPT_Undo, "Undo", CAT_POST, MODE_POST)
    Public Shared JoinLinear As New HotKeyTask(AddressOf PostProcessTools.PPT_JoinLinear, "Linear Join", CAT_POST, MODE_POST)
    Public Shared JoinCubic As New HotKeyTask(AddressOf PostProcessTools.PPT_JoinCubic, "Cubic Join", CAT_POST, MODE_POST)
    Public Shared JoinVirtual As New HotKeyTask(AddressOf PostProcessTools.PPT_JoinVirtual, "Virtual Join", CAT_POST, MODE_POST)
    Public Shared JoinRB As New HotKeyTask(AddressOf PostProcessTools.PPT_RBJoin, "RB Join", CAT_POST, MODE_POST)
    Public Shared SearchForNext As New HotKeyTask(AddressOf PostProcessTools.PPT_SearchForNext, "Search for Next", CAT_POST, MODE_POST)
    Public Shared SearchForPrev As New HotKeyTask(AddressOf PostProcessTools.PPT_SearchForPrevious, "Search for Previous", CAT_POST, MODE_POST)
    Public Shared Smooth As New HotKeyTask(AddressOf PostProcessTools.PPT_Smooth, "Smooth", CAT_POST, MODE_POST)
    Public Shared MakeUnnamed As New HotKeyTask(AddressOf PostProcessTools.PPT_MakeUnnamed, "Make Unnamed", CAT_POST, MODE_POST)
    Public Shared DeleteUnnamed As New HotKeyTask(AddressOf PostProcessTools.PPT_DeleteU_n, "Delete Unnamed", CAT_POST, MODE_POST)
    Public Shared HideMarker As New HotKeyTask(AddressOf PostProcessTools.PPT_HideMarkers, "Hide Markers", CAT_POST, MODE_POST)
    Public Shared UnhideMarker As New HotKeyTask(AddressOf PostProcessTools.PPT_UnHideMarkers, "Unhide Markers", CAT_POST, MODE_POST)
    ''' <summary>
    ''' The Action delegate takes no arguments, so these lambdas wrap calls that need one and fix
    ''' that argument at 1. CalcAll needs no argument and binds directly with AddressOf.
    ''' </summary>
    Public Shared CalcVMs As New HotKeyTask(Sub() PostProcessTools.PPT_CalculateVirtualMarkers(1), "Calc VMs", CAT_POST, MODE_POST Or MODE_PRES)
    Public Shared CalcSkel As New HotKeyTask(Sub() PostProcessTools.PPT_CalculateSkeleton(1), "Calc Skeleton", CAT_POST, MODE_POST Or MODE_PRES)
    Public Shared CalcKin As New HotKeyTask(Sub() PostProcessTools.PPT_CalculateKinetics(1), "Calc Kinetics", CAT_POST, MODE_POST Or MODE_PRES)
    Public Shared CalcAll As New HotKeyTask(AddressOf PostProcessTools.PPT_CalculateEverything, "Calc All", CAT_POST, MODE_POST Or MODE_PRES)
    ''' <summary>
    ''' The 2D display toggles are real-time only; the 3D toggles that follow accept any mode.
    ''' </summary>
    Public Shared Show2dRawData As New HotKeyTask(AddressOf Actions.Action_Show2dRawData, "2D Show Raw Data", CAT_2D_SHOW, MODE_REAL)
    Public Shared Show2dRawCent As New HotKeyTask(AddressOf Actions.Action_Show2dRawCent, "2D Show Raw Cent.", CAT_2D_SHOW, MODE_REAL)
    Public Shared Show2dCorrCent As New HotKeyTask(AddressOf Actions.Action_Show2dCorrCent, "2D Show Corr. Cent.", CAT_2D_SHOW, MODE_REAL)
    Public Shared Show2dNames As New HotKeyTask(AddressOf Actions.Action_Show2dNames, "2D Show Names", CAT_2D_SHOW, MODE_REAL)
    Public Shared Show2dNumbers As New HotKeyTask(AddressOf Actions.Action_Show2dNumbers, "2D Show Numbers", CAT_2D_SHOW, MODE_REAL)
    Public Shared Show2dFloor As New HotKeyTask(AddressOf Actions.Action_Show2dFloor, "2D Show Floor", CAT_2D_SHOW, MODE_REAL)
    Public Shared Show2dGreyscale As New HotKeyTask(AddressOf Actions.Action_Show2dGreyscale, "2D Show Greyscale", CAT_2D_SHOW, MODE_REAL)
    Public Shared Show3dMarkers As New HotKeyTask(AddressOf Actions.Action_Show3dMarkers, "3D Show Markers", CAT_3D_SHOW, MODE_ANY)
    Public Shared Show3dLinks As New HotKeyTask(AddressOf Actions.Action_Show3dLinks, "3D Show Links", CAT_3D_SHOW, MODE_ANY)
    Public Shared Show3dMarkerSetNames As New HotKeyTask(AddressOf Actions.Action_Show3dMarkerSetNames, "3D Show MarkerSet Names", CAT_3D_SHOW, MODE_ANY)
    Public Shared Show3dMarkerNames As New HotKeyTask(AddressOf Actions.Action_Show3dMarkerNames, "3D Show Marker Names", CAT_3D_SHOW, MODE_ANY)
    Public Shared Show3dMarkerNumbers As New HotKeyTask(AddressOf Actions.Action_Show3dMarkerNumbers, "3D Show Marker Numbers", CAT_3D_SHOW, MODE_ANY)
    Public Shared Show3dTrajectory As New HotKeyTask(AddressOf Actions.Action_Show3dTrajectory, "3D Show Trajectory", CAT_3D_SHOW, MODE_ANY)
    Public Shared Show3dVirtualMarkers As New HotKeyTask(AddressOf Actions.Action_Show3dVirtualMarkers, "3D Show Virtual Markers", CAT_3D_SHOW, MODE_ANY)
    Public Shared Show3dUnnamedMarkers As New HotKeyTask(AddressOf Actions.Action_Show3dUnnamedMarkers, "3D Show Unnamed Markers", CAT_3D_SHOW, MODE_ANY)
    Public Shared Show3dSkeleton As New HotKeyTask(AddressOf Actions.Action_Show3dSkeleton, "3D Show Skeleton", CAT_3D_SHOW, MODE_ANY)
    Public Shared Show3dSkin As New HotKeyTask(AddressOf Actions.Action_Show3dSkin, "3D Show Skin", CAT_3D_SHOW, MODE_ANY)
    Public Shared Show3dAxes As New HotKeyTask(AddressOf Actions.Action_Show3dSkeletonAxes, "3D Show Skeleton Axes", CAT_3D_SHOW, MODE_ANY)
    Public Shared Show3dForces As New HotKeyTask(AddressOf Actions.Action_Show3dForces, "3D Show Forces", CAT_3D_SHOW, MODE_ANY)
    Public Shared Show3dBackCalc As New HotKeyTask(AddressOf Actions.Action_Show3dBackCalc, "3D Show Back Calc", CAT_3D_SHOW, MODE_ANY)
    Public Shared Show3dModelPose As New HotKeyTask(AddressOf Actions.Action_Show3dModelPose, "3D Show Model Pose", CAT_3D_SHOW, MODE_ANY)
    ''' <summary>
    ''' Popups accept any mode except the calibration wizard, which is real-time only.
    ''' </summary>
    Public Shared PopupSettings As New HotKeyTask(AddressOf Actions.Action_PopupSettings, "Settings Popup", CAT_POP_TOOLS, MODE_ANY)
    Public Shared PopupHotKeys As New HotKeyTask(AddressOf Actions.Action_PopupHotKeys, "Hot Keys Popup", CAT_POP_TOOLS, MODE_ANY)
    Public Shared PopupSky As New HotKeyTask(AddressOf Actions.Action_PopupSky, "Sky Editor", CAT_POP_TOOLS, MODE_ANY)
    Public Shared PopupTimeLines As New HotKeyTask(AddressOf Actions.Action_PopupTimeLines, "Time Lines Popup", CAT_POP_TOOLS, MODE_ANY)
    Public Shared PopupVMDefs As New HotKeyTask(AddressOf Actions.Action_PopupVMDef, "VM Def Popup", CAT_POP_TOOLS, MODE_ANY)
    Public Shared PopupNewSubject As New HotKeyTask(AddressOf Actions.Action_PopupNewSubject, "New Subject Popup", CAT_POP_TOOLS, MODE_ANY)
    Public Shared PopupForcePlates As New HotKeyTask(AddressOf Actions.Action_PopupForcePlateForces, "Force Plate Forces", CAT_POP_TOOLS, MODE_ANY)
    Public Shared PopupMassModelEditor As New HotKeyTask(AddressOf Actions.Action_PopupMassModelEditor, "Mass Model Editor", CAT_POP_TOOLS, MODE_ANY)
    Public Shared PopupColors As New HotKeyTask(AddressOf Actions.Action_PopupColors, "Colors Popup", CAT_POP_TOOLS, MODE_ANY)
    Public Shared PopupQuickFiles As New HotKeyTask(AddressOf Actions.Action_PopupQuickFiles, "Quick Files", CAT_POP_TOOLS, MODE_ANY)
    Public Shared PopupForcePlateEditor As New HotKeyTask(AddressOf Actions.Action_PopupForcePlateEditor, "Force Plate Editor", CAT_POP_TOOLS, MODE_ANY)
    Public Shared PopupRefVideoCalib As New HotKeyTask(AddressOf Actions.Action_PopupReferenceVideoCalib, "Ref Video Calib Wizard", CAT_POP_TOOLS, MODE_ANY)
    Public Shared PopupEventEditor As New HotKeyTask(AddressOf Actions.Action_PopupEventEditor, "BFT Event Editor", CAT_POP_TOOLS, MODE_ANY)
    Public Shared PopupEventTimeLine As New HotKeyTask(AddressOf Actions.Action_PopupEventTimeLine, "BFT Event Timeline", CAT_POP_TOOLS, MODE_ANY)
    Public Shared PopupCalibrationWizard As New HotKeyTask(AddressOf Actions.Action_PopupCalibrationWizard, "Calibration Wizard", CAT_POP_TOOLS, MODE_REAL)
    ''' <summary>
    ''' Filed under the record/playback category rather than the force plate category, and limited
    ''' to real-time mode. SaveCapture, just below, works in any mode.
    ''' </summary>
    Public Shared ZeroForcePlates As New HotKeyTask(AddressOf Actions.Action_ZeroForcePlates, "Reset Force Plate Offsets", CAT_REC_CONT, MODE_REAL)
    Public Shared SaveCapture As New HotKeyTask(AddressOf Actions.Action_SaveCapture, "Save Capture", CAT_REC_CONT, MODE_ANY)
#End Region

    ''' <summary>
    ''' Assigning Nothing to an Integer yields 0, so this starts at 0, as the string and boolean
    ''' fields start at Nothing and False.
    ''' </summary>
    Private m_intParam As Integer = Nothing
    Private m_stringParam As String
    ''' <summary>
    ''' Backs HasParameters. The constructor sets it to False and no member of this class assigns it
    ''' again, so every task declared here reports no parameters.
    ''' </summary>
    Private m_boolParam As Boolean
    Private m_strBriefDesc As String
    ''' <summary>
    ''' Delegate run by Perform. It is Nothing for the None task, and ModeIsValid keeps that task
    ''' from being invoked.
    ''' </summary>
    Private m_Action As Action
    ''' <summary>
    ''' Holds either MODE_ANY or an Or-combination of MODE_REAL, MODE_POST and MODE_PRES; only
    ''' ModeIsValid reads it.
    ''' </summary>
    Private m_validMode As Integer
    ''' <summary>
    ''' Reference to one of the shared category items, or Nothing for None and PanelHelp.
    ''' </summary>
    Private m_category As ToolStripMenuItem
    Private m_bUserAssignable As Boolean

    ''' <summary>
    ''' Nested delegate type that takes and returns nothing. Inside this class the name Action
    ''' refers to this type rather than System.Action, so every task action and lambda above must be
    ''' parameterless.
    ''' </summary>
    Protected Delegate Sub Action()

    ''' <summary>
    ''' Protected, so new tasks come only from the shared fields here or from derived classes.
    ''' userAssignable defaults to True, which leaves EscapeKeyHandler as the only field that passes
    ''' False.
    ''' </summary>
    Protected Sub New(
        action As Action,
        briefDesc As String,
        cat As ToolStripMenuItem,
        progMode As Integer,
        Optional userAssignable As Boolean = True)
        m_strBriefDesc = briefDesc
        m_Action = action
        m_validMode = progMode
        m_category = cat
        m_bUserAssignable = userAssignable
        m_boolParam = False
    End Sub


    Public ReadOnly Property HasParameters As Boolean
        Get
            Return m_boolParam
        End Get
    End Property

    ''' <summary>
    ''' Starts as Nothing and nothing in this class assigns it, so readers must treat Nothing as an
    ''' empty item list.
    ''' </summary>
    Public Property ItemCollection As String() = Nothing

    ''' <summary>
    ''' Returns Name rather than BriefDesc, so anything that displays a task through ToString shows
    ''' the text with its \n markers already replaced.
    ''' </summary>
    Public Overrides Function ToString() As String
        Return Name
    End Function

    ''' <summary>
    ''' Raw description exactly as passed to the constructor, including any \n markers; Name is the
    ''' display form of it.
    ''' </summary>
    Public ReadOnly Property BriefDesc As String
        Get
            Return m_strBriefDesc
        End Get
    End Property

    Public ReadOnly Property Name As String
        Get
            ' Built fresh on each read. StringBuilder.Replace swaps every occurrence of the
            ' two-character sequence backslash-n for a space and returns the same builder, e.g.
            ' ">|<\nFrame" gives ">|< Frame". Descriptions without the sequence come back
            ' unchanged.
            Dim str As New System.Text.StringBuilder(BriefDesc)
            str = str.Replace("\n", " ")
            Return str.ToString()
        End Get
    End Property

    ''' <summary>
    ''' Returns the shared instance itself, so a change made to it through one task shows for every
    ''' task in that category.
    ''' </summary>
    Public ReadOnly Property Category As ToolStripMenuItem
        Get
            Return m_category
        End Get
    End Property

    ''' <summary>
    ''' False only for EscapeKeyHandler among the tasks declared here.
    ''' </summary>
    Public ReadOnly Property IsUserAssignable As Boolean
        Get
            Return m_bUserAssignable
        End Get
    End Property

    ''' <summary>
    ''' Checks one program mode value against the task's mask. In VB, AndAlso binds tighter than
    ''' OrElse, so the condition reads: the mask is MODE_ANY, or progMode is MODE_REAL and the mask
    ''' has bit 1, or progMode is MODE_POST and the mask has bit 2. progMode must be a single mode
    ''' value, not a combination. For CalcVMs (mask 6), progMode 2 gives 6 And 2 = 2 and passes.
    ''' progMode 1 gives 6 And 1 = 0 and falls through to the presentation test.
    ''' </summary>
    Public Function ModeIsValid(progMode As Integer) As Boolean
        If m_validMode = MODE_ANY OrElse
            progMode = MODE_REAL AndAlso (m_validMode And MODE_REAL) <> 0 OrElse
            progMode = MODE_POST AndAlso (m_validMode And MODE_POST) <> 0 Then
            Return True
        End If
        ' The presentation case compares progMode with PRESENTATIONMODE, which is declared outside
        ' this class, while the mask side tests MODE_PRES. A progMode that matches none of the
        ' cases returns False unless the mask is MODE_ANY.
        Return progMode = PRESENTATIONMODE AndAlso (m_validMode And MODE_PRES) <> 0
    End Function
    ''' <summary>
    ''' Runs the delegate synchronously on the caller's thread, and only after the mode check
    ''' passes. The return value says whether the action ran, not whether it succeeded, and any
    ''' exception thrown by the action reaches the caller.
    ''' </summary>
    Public Overridable Function Perform(progMode As Integer) As Boolean
        Dim success As Boolean = ModeIsValid(progMode)
        If success Then
            ' m_Action is not tested for Nothing here; the mode check is what keeps the None task
            ' from reaching this call.
            m_Action.Invoke()
        End If
        Return success
    End Function
    ''' <summary>
    ''' This parameterised form returns False without checking the mode or running any action; it is
    ''' Overridable so a derived task can use the extra arguments. Omitted optional arguments arrive
    ''' as Nothing, which is 0 for the integers and False for the boolean. A call that passes only
    ''' progMode binds to the single-argument overload above, since VB prefers a candidate that
    ''' fills no optional parameters.
    ''' </summary>
    Public Overridable Function Perform(progMode As Integer, Optional strparam As String = Nothing, Optional intparam As Integer = Nothing, Optional intparam1 As Integer = Nothing, Optional boolparam As Boolean = Nothing) As Boolean
        Return False
    End Function

End Class
