' Declares the state of the main window, a partial class deriving from SmartForm and marked as
' designer-generated. It holds lifecycle flags for start, run and exit, public references to the
' docked tool panels, and WithEvents menu, status-strip and layout controls. It also keeps fields
' that carry a mouse drag across the frame-based graphs, plus integer constants for mutually
' exclusive interaction modes in the 2D and video views. No methods live here: these fields and
' constants are shared by every part of MainForm, so renaming or retyping one affects every method
' of the class that reads it.
Imports CortexGraphicsTypes
Imports System.ComponentModel
Imports CortexGraphics.CortexGraphicsSupport
Imports System.Threading
Imports DevComponents.DotNetBar
Imports DevComponents.DotNetBar.SuperGrid
Imports CortexTypes
Imports CortexGraphics
Imports CortexGraphics.CameraCalTypes
Imports TTie
Imports CortexDataTypes

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class MainForm
    Inherits SmartForm

#Region " Variable Declarations "

#Region "Member variables"
    ''' <summary>
    ''' The three flags are independent Booleans that all start False, and nothing in their
    ''' declaration stops two being True at once, so the code that uses them must set and clear them
    ''' itself.
    ''' </summary>
    Private m_bStarting As Boolean  'True if we are STARTING MainForm
    Private m_bRunning As Boolean  'True if the MainForm is RUNNING
    Private m_bExiting As Boolean 'True if we are EXITING MainForm

    ''' <summary>
    ''' These are declared Public rather than WithEvents, so any events the panels raise must be
    ''' hooked with AddHandler. Any code holding the MainForm instance can also reach or replace
    ''' them.
    ''' </summary>
    Public ctlCamerasPanel As CamerasControl
    Public ctlAnalogPanel As AnalogControl
    Public ctlDevicesPanel As DevicesControl
    Public ctlMotionComposer As ComposerControl
    Public ctlXPanel As XPanel
    Public ctlCameraTrackerPanel As CamTrak3

    Public ctlWorkflowPanel As WorkflowControl

    Private Const m_PanelWidth As Integer = 222

    'the nasty DoEvents side effects when used inappropriately

    Public m_bWaitingForCalDoRefresh As Boolean

    Public m_bGraphicsEnabled As Boolean

    Friend m_bGraphicsOnly As Boolean 'Determine if we are running in graphics mode or not...
    Private m_bModelRefreshRequested As Boolean

    ''' <summary>
    ''' A Public Const is copied into each caller at compile time, so changing 15 only takes effect
    ''' in code rebuilt against the new value; iTotalHistoryCount is a separate variable and is not
    ''' bounded by the constant.
    ''' </summary>
    Public Const MAX_DIR_HISTORY As Integer = 15
    Public iTotalHistoryCount As Integer

    Private m_bDisableStatusBarMessages As Boolean

    ''' <summary>
    ''' An enum field starts at 0, which is DialogResult.None, until it is assigned.
    ''' </summary>
    Private m_MyResult As System.Windows.Forms.DialogResult

    Public ExportsDir As String
#End Region
#End Region

    ''' <summary>
    ''' Despite its all-caps name this is a mutable public Boolean, not a constant, and it starts
    ''' False.
    ''' </summary>
    Public PLAYER_MODE_STANDALONE As Boolean

    ''' <summary>
    ''' ArrayList stores items as Object, so every item read from it needs a cast; the field is
    ''' Nothing until a list is assigned.
    ''' </summary>
    Public m_SmartFormRegistry As ArrayList

    Public m_Fadebox As FadeBox

    ''' <summary>
    ''' If ApplicationToStartOnLoad is not empty when the Cortex MainForm_Load runs, 
    ''' trigger that format coming up.
    ''' </summary>
    Private m_ApplicationToStartOnLoad As String

#Region "Profile Support"
    Private m_profileDirectory As String
    Private m_startupProfile As String
#End Region

    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' The form declares its own SelectedIndexChanged event; subscribers run only when RaiseEvent
    ''' is called inside this class, and they receive the standard sender and EventArgs pair.
    ''' </summary>
    Public Event SelectedIndexChanged As System.EventHandler

#Region "3d Display Popup Menu Handler code"

#End Region

    ''' <summary>
    ''' WithEvents lets methods bind to these items with Handles clauses; assigning a new control to
    ''' one of these fields detaches those handlers from the old instance and attaches them to the
    ''' new one.
    ''' </summary>
    Friend WithEvents ToolStripMenuItem_Help_AboutZENRIZO As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_Tools_ReplaceLoadedAnalogChannelNames As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuTrimCaptureWithOptions As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator12 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem_Dataviews_ColorVideo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_DataViews_2D_Display As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator15 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem_DataViews_GraphicsOnly As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_DataViews_Example As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_Tools_PanelHelp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_Tools_OnLine_Manual As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents status_MSG As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents status_FRAMESPERSEC As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents status_NUMBER_OF_FRAMES As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents status_UPAXIS As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents status_UNITS As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents status_ANALOGSAMPLEPERSEC As System.Windows.Forms.ToolStripStatusLabel

    Friend WithEvents ToolStripMenuItem_Tools_Sky As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_Tools_QuickFiles As ToolStripMenuItem


    Friend WithEvents ToolStripMenuItem_PostEdit_MarkerID As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_PostEdit_TemplateID As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_PostEdit_Rectify As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_PostEdit_HideMarkers As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_PostEdit_UnhideMarkers As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_PostEdit_MakeUnnamed As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_PostEdit_CreateTemplate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator16 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem_PostEdit_CutInside As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_PostEdit_CutOutside As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_PostEdit_Exchange As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_PostEdit_Smooth As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_PostEdit_JoinCubic As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_PostEdit_JoinLinear As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_PostEdit_JoinVirtual As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator17 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem_PostEdit_Undo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator18 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem_PostEdit_Search As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextMenuStrip_TwoD As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolStripMenuItem_TwoD_DeleteMask As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_TwoD_DeleteAllMasks As System.Windows.Forms.ToolStripMenuItem


#Region "Skin Manager support"


#End Region
    Friend WithEvents ToolStripMenuItem_file_Export_c3d_file As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_File_Export_crc_file As ToolStripMenuItem
    Friend WithEvents mnuExportKinetics As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_File_Export_Forces_file As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_File_Convert_anc_file As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemExportGloveConfig As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_ExportAsyncDeviceData As ToolStripMenuItem
    Friend WithEvents ExportSIMMMotionFileToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_File_ExportSkeletonmodFile As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As ToolStripSeparator
    Friend WithEvents ToolStripMenuItem_File_Import_c3d_file As ToolStripMenuItem
    Friend WithEvents mnuFile_ImportAncFile As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemImportGloveConfig As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_File_ImportSkeleton_mod_file As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator25 As ToolStripSeparator
    Friend WithEvents CreateSkeletonFromSkinToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_File_CreateSimmOrthotrakSkeleton As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_File_CreateSkeletonFromHtrFile As ToolStripMenuItem
    Friend WithEvents UpdateSkeletonFromHTRFileToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ProfileManagerToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents ToolStripSeparator11 As ToolStripSeparator
    Friend WithEvents TobiiCalibrationToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents mnuLoadSetup As ToolStripMenuItem
    Friend WithEvents PostJoin6DToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents mnuCreateIKendoRetargetSkeleton As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator13 As ToolStripSeparator

    ''' <summary>
    ''' The array is Nothing until it is created or ReDim'd, so it must be checked before it is
    ''' indexed or its length is read.
    ''' </summary>
    Private m_cachedGSModes() As Integer

    ''' <summary>
    ''' 256 and 257 are the Win32 message identifiers for key-down and key-up (0x100 and 0x101),
    ''' matching Message.Msg values seen in a WndProc override or message filter.
    ''' </summary>
    Private Const WM_KEYDOWN As Integer = 256
    Private Const WM_KEYUP As Integer = 257

    ''' <summary>
    ''' These values persist between separate mouse events; each starts at 0, so a read before any
    ''' press yields frame 0 and pixel (0,0).
    ''' </summary>
    Private iInitialSelectedFrame As Integer
    Private iInitialSelectedPixelX As Integer
    Private iInitialSelectedPixelY As Integer
    Private iInitialHi As Integer
    Private iInitialLo As Integer
    Private bMiddleMouseIsDownInXYZGraphs As Boolean
    Private Const XYZ_LABELPANELWIDTH As Integer = 67
    Private thisX As Integer
    Private thisY As Integer
    Private bUserGrabbedAnalogLabelHandle As Boolean
    Private bUserIsAdjustingFrameNumber As Boolean
    Private bUserIsAdjustingSelectedFrameRange As Boolean
    Private ButtonDown_Info As MouseEventInfo
    ''' <summary>
    ''' This is typed Integer despite the b prefix. In Visual Basic, assigning True stores -1, so a
    ''' comparison against 1 would not match after such an assignment.
    ''' </summary>
    Private bZoomFrameMustBeSet As Integer

    ''' <summary>
    ''' The 2D view modes run 0 to 3, with NONE as 0, which matches the default of an unassigned
    ''' Integer field.
    ''' </summary>
    Private Const ACTION_2D_NONE As Integer = 0
    Private Const ACTION_2D_MASK As Integer = 1
    Private Const ACTION_2D_ZOOMRECT As Integer = 2
    Private Const ACTION_2D_PAN As Integer = 3

    ''' <summary>
    ''' The video modes reuse 0 to 2 in a different order. PAN is 1 here but 3 in the 2D set, while
    ''' ZOOMRECT is 2 in both, so a mode value must be compared only against the constants of its
    ''' own view.
    ''' </summary>
    Private Const ACTION_AVI_NONE As Integer = 0
    Private Const ACTION_AVI_PAN As Integer = 1
    Private Const ACTION_AVI_ZOOMRECT As Integer = 2

End Class
