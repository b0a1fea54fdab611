' Holds the application's process-wide state and helpers in one module: mode and thread-state
' flags, file and help names, shared form instances, window-message numbers, view and object type
' codes, Win32 declarations, and small utilities for strings, paths, export file names, capture
' names, vectors and unmanaged struct arrays. Option Compare Text makes string =, Select Case and
' InStr comparisons here ignore case, so lookups such as StringToViewType and ConvertStringToGain
' accept any letter case. ViewTypeToString and StringToViewType form a pair that encodes a
' ModelPose 3D view as a negative type code, and DecomposeCaptureName and BuildCaptureName
' likewise reverse each other. Unmanaged struct arrays go through AllocateMemoryForStructArray,
' FillIntPtrFromStructArray and FillStructArrayFromIntPtr and end with FreeMemory, which keeps
' m_Counter balanced. The module's own MsgBox routes prompts through the splash screen until
' g_bInit is set.
Option Compare Text

Imports System
Imports System.Drawing
Imports System.IO
Imports System.Collections
Imports System.Text
Imports System.Runtime.InteropServices
Imports Microsoft.VisualBasic
Imports System.Xml
Imports System.ComponentModel
Imports coRTex.DockingControls

Partial Module GlobalScope
    ''' <summary>
    ''' Stays False until set elsewhere; while it is False, this module's MsgBox sends prompts to
    ''' SplashScreen.MsgBox instead of the standard dialog.
    ''' </summary>
    Public g_bInit As Boolean

    '--------------------------------------
    Public Const LIVEMODE As Integer = 1
    Public Const POSTPROCESSMODE As Integer = 2
    Public Const PRESENTATIONMODE As Integer = 3
    ''' <summary>
    ''' Holds one of LIVEMODE (1), POSTPROCESSMODE (2) or PRESENTATIONMODE (3); it has no
    ''' initializer, so it reads 0, which matches none of them, until assigned.
    ''' </summary>
    Public g_ProgramMode As Integer

    '--------------------------------------
    ' Collection/Playback Source options
    Public Const SOURCE_NONE As Integer = 0
    ''' <summary>
    ''' The source codes skip 2, so SOURCE_RAWFILES is 1 and SOURCE_E1 is 3; g_iCollectionSource
    ''' starts at SOURCE_NONE.
    ''' </summary>
    Public Const SOURCE_RAWFILES As Integer = 1
    Public Const SOURCE_E1 As Integer = 3
    '--------------------------------------
    ' These constants are used in various places 
    ' to determine the state of the various threads.
    ' The states are used to manage UI controls appropriately as well
    ' as determine what actions are allowed.
    '--------------------------------------
    Public Const STATE_STOPPED As Integer = 0
    ''' <summary>
    ''' STATE_STOPPING sits between stopped and running; BlockingStopPlayback keeps waiting while
    ''' g_iRunningState holds anything other than STATE_STOPPED, this value included.
    ''' </summary>
    Public Const STATE_STOPPING As Integer = 1
    Public Const STATE_RUNNING As Integer = 2

    '--------------------------------------
    ' Running State
    '--------------------------------------
    Public g_iRunningState As Integer = STATE_STOPPED

    '--------------------------------------
    ' Recording State
    '--------------------------------------
    Public g_iRecordingState As Integer = STATE_STOPPED

    '--------------------------------------
    ' Eagle Info
    '--------------------------------------

    Public EagleHostIPAddress As String

    '--------------------------------------
    '   Path/File related
    '--------------------------------------
    Public g_UserFilesDir As String = Nothing

    Public g_StatusBarLog_FileName As String = Nothing

    Public g_SamplesDir As String = Nothing
    Public g_TutorialsDir As String = Nothing

    '--------------------------------------
    '-------------------------------------
    '   XML related constants 
    '-------------------------------------
    Public g_CortexXmlDirPath As String = Nothing
    ''' <summary>
    ''' These paths stay Nothing until assigned; only the two plain XML file names below have
    ''' defaults.
    ''' </summary>
    Public g_CortexXmlFullFileName As String = Nothing
    Public g_CortexXmlBackupFullFileName As String = Nothing
    Public g_CortexXmlFileName As String = "Cortex.xml"
    Public g_MotionViewerXmlFileName As String = "MotionViewer.xml"

    '--------------------------------------
    '   Help related constants 
    '--------------------------------------
    Public Const HELP_FILE_MAIN As String = "Cortex.pdf"
    Public Const HELP_FILE_COMPOSER As String = "MotionComposer.pdf"
    Public Const HELP_FILE_QS As String = "QuickStart.pdf"
    Public Const HELP_FILE_CALCIUM_QS As String = "Calcium.pdf"
    Public Const HELP_FILE_SKB_QS As String = "SkeletonBuilder.pdf"
    Public Const HELP_FILE_KIN_TOOLS As String = "KintoolsRT.pdf"
    Public Const HELP_FILE_BFT As String = "BioFeedTrak.pdf"

    '------------------------------------

    Public g_sCortexNameAndVersion As String = My.Application.Info.ProductName & " " & My.Application.Info.Version.ToString
    ''' <summary>
    ''' Nothing by default; g_sCortexNameAndVersion just above is computed once at module start from
    ''' the assembly's product name and its four-part version, joined by a space.
    ''' </summary>
    Public g_sCustomCortexName As String = Nothing

    ''' <summary>
    ''' These start as empty strings rather than Nothing, so they can be appended without a null
    ''' check; BuildCaptureExportFileName appends g_ImportedLegacyTrxFileName when no capture file
    ''' name is returned.
    ''' </summary>
    Public g_ImportedLegacyPrjFileName As String = ""
    Public g_ImportedLegacyTrxFileName As String = ""
    Public g_OutputDateToStatusLog As Boolean = False

    '-------------------------------------
    '-------------------------------------
    '   BrowseForFolder Constants
    '-------------------------------------
    Public Const BIF_RETURNONLYFSDIRS As Short = &H1S
    ''' <summary>
    ''' Bit flags for the shell folder-browse dialog, combined with Or. MAX_PATH (260) also sets the
    ''' capacity of the StringBuilder buffers used by the file-name helpers in this module.
    ''' </summary>
    Public Const BIF_DONTGOBELOWDOMAIN As Short = &H2S
    Public Const BIF_STATUSTEXT As Short = &H4S
    Public Const BIF_RETURNFSANCESTORS As Short = &H8S
    Public Const BIF_BROWSEFORCOMPUTER As Short = &H1000S
    Public Const BIF_BROWSEFORPRINTER As Short = &H2000S
    Public Const MAX_PATH As Short = 260S
    Public Const BFFM_INITIALIZED As Short = 1S
    '-------------------------------------
    '   SkyRegistry Constants 
    '-------------------------------------
    Public Const MAX_SKY_COMMAND As Integer = 65536
    '-------------------------------------
    Public Const OK As Integer = 0
    ''' <summary>
    ''' ERRFLAG (-1) serves both as an error result and as an argument:
    ''' BuildMainMarkerSetExportDataFileName compares a handle against it, and
    ''' UpdateEncoderSelections passes it as the first argument of the ADD_ calls.
    ''' </summary>
    Public Const ERRFLAG As Integer = -1
    '--------------------------------------
    ' Source Type
    '--------------------------------------
    Public g_iCollectionSource As Integer = SOURCE_NONE

    '--------------------------------------
    ' Directory History
    '--------------------------------------
    Public Const MAX_DIR_HISTORY As Short = 15S
    ''' <summary>
    ''' VB array bounds are inclusive, so this holds MAX_DIR_HISTORY + 1 = 16 entries, indices 0 to
    ''' 15.
    ''' </summary>
    Public DirHistory(MAX_DIR_HISTORY) As String
    Public iTotalHistoryCount As Short

    '--------------------------------------
    ' RelativePath Default String List 
    '--------------------------------------
    Public RelativePathStrings(3) As String

    '-------------------------------------
    ' Status Bar controls
    Public bDisableStatusBarMessages As Boolean
    '-------------------------------------
    ' Master Plugin Manager 
    Public m_PluginManager As New cPluginManager
    ' Master Layout Manager 
    Public m_LayoutManager As New cLayoutManager

    ''' <summary>
    ''' Created when the module is first initialized, so these panels exist for the whole run and
    ''' are shared rather than recreated.
    ''' </summary>
    Public g_videoWindow As New System.Windows.Forms.Panel
    Public g_AudioWindow As New System.Windows.Forms.Panel

    ''' <summary>
    ''' These dock managers and the four floaters below have no initializer and are Nothing until
    ''' assigned elsewhere.
    ''' </summary>
    Public g_DockManager_Left As DockManager
    Public g_DockManager_Right As DockManager


    Public g_LiveFloater As IFloater
    Public g_PostFloater As IFloater
    Public g_ComposerFloater As IFloater
    Public g_ModelFloater As IFloater

    '-------------------------------------
    ' Cortex Forms
    Public lastPanelContainerWidth As Integer

    ''' <summary>
    ''' Each of these forms is constructed once at module initialization and the same instance is
    ''' reused; PossiblySaveAsSystemCal calls frmQuickFiles.RefreshMe and GetMyScriptsFolderPath
    ''' reads frmSky.m_strNetworkSkyFolder through these shared instances.
    ''' </summary>
    Public PresentationControl1 As New PresentationControl
    Public frmQuickFiles As New frmQuickFiles1
    Public g_HotKeysForm As New HotKeysForm
    Public frmJointEditor As New JointEditorForm
    Public frm3DPopup As New ThreeDPopup
    Public frmSky As New SkyForm

    Public g_SkyFeedbackPane As New SkyFeedbackPane

    Public g_frmSkinDebug As New SkinDebugForm

    Public g_frmLiveMode3DRenderingDisplay As New LiveMode3DRenderDelayPopup

    Public ExportOptionsForm As New ExportOptionsForm

    Public g_GraphProperties As New GraphProperties
    '----------------------------------------
    Public g_nSeconds_AutoMask As Integer = 10
    '----------------------------------------
    '   Plugin Bounds
    '----------------------------------------
    Public Const PLUGINCOMMANDS_BEGIN As Decimal = 1224
    ''' <summary>
    ''' The plugin command bounds are 1224 and 1324; both are Decimal constants, so an Integer
    ''' command ID compared against them is widened to Decimal.
    ''' </summary>
    Public Const PLUGINCOMMANDS_END As Decimal = 1324
    '----------------------------------------
    ' Message Definitions
    '----------------------------------------
    Public defWindowProc As Integer
    ''' <summary>
    ''' Standard Win32 message numbers for use with SendMessage and PostMessage below; WM_SETREDRAW
    ''' with wParam 0 suspends a window's repainting and 1 resumes it.
    ''' </summary>
    Public Const WM_SETREDRAW As Integer = &HB
    ''' <summary>
    ''' Negative offsets for GetWindowLong and SetWindowLong; GWL_WNDPROC (-4) selects the window
    ''' procedure and GWL_STYLE (-16) the style bits below.
    ''' </summary>
    Public Const GWL_WNDPROC As Integer = (-4)
    Public Const GWL_HWNDPARENT As Integer = (-8)
    Public Const GWL_ID As Integer = (-12)
    Public Const GWL_STYLE As Integer = (-16)
    Public Const GWL_EXSTYLE As Integer = (-20)
    Public Const GWL_USERDATA As Integer = (-21)
    ''' <summary>
    ''' Window style bits; WS_POPUP is &amp;H80000000, which as a VB Integer is negative because it
    ''' is the sign bit.
    ''' </summary>
    Public Const WS_CHILD As Integer = &H40000000
    Public Const WS_POPUP As Integer = &H80000000
    Public Const WS_CLIPSIBLINGS As Integer = &H4000000
    Public Const WS_OVERLAPPED As Integer = &H0
    Public Const WM_LBUTTONDOWN As Integer = &H201
    Public Const WM_COMMAND As Integer = &H111
    Public Const WM_MOUSEMOVE As Integer = &H200
    Public Const WM_MOUSEWHEEL As Integer = &H20A
    ''' <summary>
    ''' Application-defined messages start at WM_USER (&amp;H400 = 1024) and each one below is
    ''' defined from its predecessor, so WM_STRING is 1025, WM_START 1026 and so on. Inserting or
    ''' removing an entry shifts the numbers of every later one, and those numbers must still agree
    ''' with every sender and receiver.
    ''' </summary>
    Public Const WM_USER As Integer = &H400
    Public Const WM_STRING As Integer = WM_USER + 1
    Public Const WM_START As Integer = WM_STRING + 1
    Public Const WM_STOP As Integer = WM_START + 1
    Public Const WM_START_RECORD As Integer = WM_STOP + 1
    Public Const WM_STOP_RECORD As Integer = WM_START_RECORD + 1
    Public Const WM_NEW_CALIBRATION As Integer = WM_STOP_RECORD + 1
    Public Const WM_ANALOG_CHANGED As Integer = WM_NEW_CALIBRATION + 1
    Public Const WM_SELECTED_CAMERA As Integer = WM_ANALOG_CHANGED + 1
    Public Const WM_REQUEST_REDRAW As Integer = WM_SELECTED_CAMERA + 1
    Public Const WM_DO_REDRAW As Integer = WM_REQUEST_REDRAW + 1
    ''' <summary>
    ''' This entry and the next step by 2, leaving gaps: WM_DO_REDRAW is 1034, WM_NEW_OUTPUT_NAME
    ''' 1036, WM_WAND_COLLECTED 1038 and WM_CAMERA_CHANGED 1039.
    ''' </summary>
    Public Const WM_NEW_OUTPUT_NAME As Integer = WM_DO_REDRAW + 2
    Public Const WM_WAND_COLLECTED As Integer = WM_NEW_OUTPUT_NAME + 2
    Public Const WM_CAMERA_CHANGED As Integer = WM_WAND_COLLECTED + 1

    ''' <summary>
    ''' Values carried in wParam; each WP_ group restarts at 1, so the value 1 means
    ''' WP_CAMERA_SELECTION_CHANGED, WP_CAL_REFINE or WP_MODEL_PROPERTYEDITED depending only on
    ''' which message carries it.
    ''' </summary>
    Public Const WP_CAMERA_SELECTION_CHANGED As Short = 1S
    Public Const WP_MASTER_CAMERA_CHANGED As Short = 2S
    Public Const WP_CAMERA_STATUS_CHANGED As Short = 3S

    ''' <summary>
    ''' The chain resumes from WM_CAMERA_CHANGED after the WP_ constants, so WM_WAND_DONE is 1040
    ''' and the sequence runs without gaps to WM_FADEBOX at 1069.
    ''' </summary>
    Public Const WM_WAND_DONE As Integer = WM_CAMERA_CHANGED + 1
    Public Const WM_MODEL_EDITED As Integer = WM_WAND_DONE + 1
    Public Const WM_STOPPED As Integer = WM_MODEL_EDITED + 1
    Public Const WM_BEEP As Integer = WM_STOPPED + 1
    Public Const WM_PROGRESSBAR As Integer = WM_BEEP + 1
    Public Const WM_RECORDING_COMPLETED As Integer = WM_PROGRESSBAR + 1
    Public Const WM_WAVEFILE_DONE As Integer = WM_RECORDING_COMPLETED + 1
    Public Const WM_TRACKS_EDITED As Integer = WM_WAVEFILE_DONE + 1
    Public Const WM_INIT_ERROR As Integer = WM_TRACKS_EDITED + 1
    Public Const WM_USERGRAPHS_CHANGED As Integer = WM_INIT_ERROR + 1
    Public Const WM_RUN_SCRIPT_NOW As Integer = WM_USERGRAPHS_CHANGED + 1
    Public Const WM_GREYSCALE_REQUEST As Integer = WM_RUN_SCRIPT_NOW + 1
    Public Const WM_SPLASH_SUBSTATUS As Integer = WM_GREYSCALE_REQUEST + 1
    Public Const WM_DEVICES_UPDATE As Integer = WM_SPLASH_SUBSTATUS + 1
    Public Const WM_POST_FORWARD As Integer = WM_DEVICES_UPDATE + 1
    Public Const WM_POST_BACKWARD As Integer = WM_POST_FORWARD + 1
    Public Const WM_POST_PAUSE As Integer = WM_POST_BACKWARD + 1
    Public Const WM_SNAPSHOTS_DONE As Integer = WM_POST_PAUSE + 1
    Public Const WM_CAPTURE_CHANGED As Integer = WM_SNAPSHOTS_DONE + 1

    Public Const WM_SKY_COMMAND_NOW As Integer = WM_CAPTURE_CHANGED + 1
    Public Const WM_LENS_INFO_CHANGED As Integer = WM_SKY_COMMAND_NOW + 1
    Public Const WM_DO_REFRESH_MODEL As Integer = WM_LENS_INFO_CHANGED + 1

    Public Const WM_SCENE_MOVED As Integer = WM_DO_REFRESH_MODEL + 1
    Public Const WM_INSIGHT_FOCUS_STATE As Integer = WM_SCENE_MOVED + 1
    Public Const WM_CAMERA_STRING_COMMAND As Integer = WM_INSIGHT_FOCUS_STATE + 1
    Public Const WM_DO_PROGRESSBAR As Integer = WM_CAMERA_STRING_COMMAND + 1
    Public Const WM_PROGRESSBAR_WITHOUT_DOEVENTS As Integer = WM_DO_PROGRESSBAR + 1
    Public Const WM_RUN_ALL_LIVE_GRAPHING_SCRIPTS_NOW As Integer = WM_PROGRESSBAR_WITHOUT_DOEVENTS + 1
    Public Const WM_INSERT_EMPTY_LIVE_GRAPH_FRAMES_NOW As Integer = WM_RUN_ALL_LIVE_GRAPHING_SCRIPTS_NOW + 1
    Public Const WM_FADEBOX As Integer = WM_INSERT_EMPTY_LIVE_GRAPH_FRAMES_NOW + 1

    ''' <summary>
    ''' Redraw reason codes 1 to 9; REASON_COUNT (10) is one past the last code and sets the upper
    ''' bound of bWaitingForRedraw.
    ''' </summary>
    Public Const REASON_FRAMECHANGED As Integer = 1
    Public Const REASON_DISPLAYEDDATAINVALID As Integer = 2
    Public Const REASON_LAYOUTCHANGED As Integer = 3
    Public Const REASON_GRAPHICSENABLED As Integer = 4
    Public Const REASON_RESIZE As Integer = 5
    Public Const REASON_PAINT As Integer = 6
    Public Const REASON_SELECTIONCHANGED As Integer = 7
    Public Const REASON_LIVEFRAMECHANGED As Integer = 8
    Public Const REASON_GREYSCALE As Integer = 9
    Public Const REASON_COUNT As Integer = 10
    Public bDisplayedDataInvalid As Boolean

    Public Const WP_CAL_REFINE As Short = 1S
    Public Const WP_CAL_REFINE_CANCEL As Short = 2S
    Public Const WP_CAL_DO_REFRESH As Short = 3S
    '----------------------------------------
    Public Const WP_MODEL_PROPERTYEDITED As Short = 1S
    Public Const WP_GIZMO_EDITOR_UPDATE As Short = 2S
    Public Const WP_SIMPLEST As Short = 3S
    '----------------------------------------
    Public Const VK_LBUTTON As Short = 1S
    ''' <summary>
    ''' Win32 virtual-key codes for the left, right and middle mouse buttons; the middle button is 4
    ''' because 3 belongs to another key code.
    ''' </summary>
    Public Const VK_RBUTTON As Short = 2S
    Public Const VK_MBUTTON As Short = 4S
    '----------------------------------------

    Public bNeedToRestoreFocus As Boolean
    '-----------------------------------------

    Public Const EM_LINEINDEX As Short = 187S

    ''' <summary>
    ''' Messages sent to the folder-browse dialog from its callback; the A and W pairs are the ANSI
    ''' and Unicode forms, and 1124 equals WM_USER + 100.
    ''' </summary>
    Public Const BFFM_SETSTATUSTEXTA As Integer = 1124
    Public Const BFFM_SETSTATUSTEXTW As Integer = 1128
    Public Const BFFM_ENABLEOK As Integer = 1125
    Public Const BFFM_SETSELECTIONA As Integer = 1126
    Public Const BFFM_SETSELECTIONW As Integer = 1127
    '------------------------------------------------------
    'Memory constants
    Public Const LMEM_FIXED As Short = 0S
    ''' <summary>
    ''' LocalAlloc flags: LMEM_FIXED (0) returns a pointer rather than a movable handle, and
    ''' LMEM_ZEROINIT (64) clears the block.
    ''' </summary>
    Public Const LMEM_ZEROINIT As Short = 64S
    Public Const LPTR As Boolean = True
    Public Const VER_PLATFORM_WIN32_NT As Short = &H2S

    Public Const MAX_AVI_FILES As Integer = 8
    Public Const MAX_CTR_FILES As Integer = 2
    Public Const MAX_ADD_FILES As Integer = 10
    Public Const MAX_WAV_FILES As Integer = 10
    '------------------------------------------------------

    '------------------------------------------------------

    Public Const MAX_MARS As Integer = 71
    '------------------------------------------------------

    ' Calibration methods:
    Public Const VM_2PT_RATIO As Integer = 2
    ''' <summary>
    ''' Calibration method codes start at 2; no VM_ constant has the value 0 or 1.
    ''' </summary>
    Public Const VM_2PT_VALUE As Integer = 3
    Public Const VM_3PT_RATIO As Integer = 4
    Public Const VM_3PT_VALUE As Integer = 5
    Public Const VM_EMR As Integer = 6
    Public Const VM_1PT_VALUE As Integer = 7
    Public Const VM_RELATIVE_TO_BONE As Integer = 8
    Public Const VM_FIXED As Integer = 9
    Public Const VM_BACKCALC_FROM_BONE As Integer = 10

    ''' <summary>
    ''' PostMessage queues the message and returns at once, while SendMessage runs the target
    ''' window's handler before returning; both bind the ANSI entry points and pass wParam and
    ''' lParam as 32-bit Integers.
    ''' </summary>
    Public Declare Function PostMessage Lib "user32" Alias "PostMessageA" (ByVal hwnd As IntPtr, ByVal wMsg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer
    Public Declare Function SendMessage Lib "user32" Alias "SendMessageA" (ByVal hWnd As IntPtr, ByVal wMsg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Boolean

    ''' <summary>
    ''' GetFocus returns the focused window belonging to the calling thread's message queue, or
    ''' zero; GetParent goes one level up from a child window.
    ''' </summary>
    Public Declare Function GetFocus Lib "user32" () As IntPtr
    Public Declare Function GetParent Lib "user32" (ByVal hWndChild As IntPtr) As IntPtr

    ''' <summary>
    ''' Blocks the calling thread for the given number of milliseconds; BlockingStopPlayback sleeps
    ''' 250 ms between message pumps.
    ''' </summary>
    Public Declare Sub Sleep Lib "kernel32" (ByVal dwMilliseconds As Integer)

    Public Declare Sub CoTaskMemFree Lib "ole32" (ByVal pv As Integer)
    Public Declare Function SHGetPathFromIDList Lib "shell32" Alias "SHGetPathFromIDListA" (ByVal pidl As Integer, ByVal pszPath As String) As Integer
    Public Declare Sub CopyMemory Lib "kernel32" Alias "RtlMoveMemory" (ByVal pDst As IntPtr, ByVal pSrc As String, ByVal ByteLen As Integer)
    ''' <summary>
    ''' Imported by its export ordinal (162) rather than by name.
    ''' </summary>
    Public Declare Function SHSimpleIDListFromPath Lib "shell32" Alias "#162" (ByVal szPath As String) As Integer
    ''' <summary>
    ''' Each LocalAlloc block must be released with exactly one LocalFree; the LMEM_ flags above
    ''' choose fixed or zeroed memory.
    ''' </summary>
    Public Declare Function LocalAlloc Lib "kernel32" (ByVal uFlags As Integer, ByVal uBytes As Integer) As Integer
    Public Declare Function LocalFree Lib "kernel32" (ByVal hMem As Integer) As Integer
    Public Declare Function lstrcpyA Lib "kernel32" (ByRef lpString1 As String, ByRef lpString2 As String) As Integer
    Public Declare Function lstrlenA Lib "kernel32" (ByRef lpString As String) As Integer

    ''' <summary>
    ''' Fills the buffer with drive root strings, each ended by a null character and the whole list
    ''' by an extra null; the return is the length written, or the size needed when the buffer is
    ''' too small.
    ''' </summary>
    Public Declare Function GetLogicalDriveStrings Lib "kernel32" Alias "GetLogicalDriveStringsA" (ByVal nBufferLength As Integer, ByVal lpBuffer As String) As Integer

    '-------------------------------------------------------
    '------------------------------------------------------

    Public bRecordStartedLiveMode As Boolean
    '--------------------------------------
    ' Debug output
    Private m_Counter As Integer = 0

    ''' <summary>
    ''' Only one control can hold this claim: a second GetKeyboardFocus replaces the first, and
    ''' ReleaseKeyboardFocus clears it no matter which control calls it.
    ''' </summary>
    Private KeyboardFocusControl As System.Windows.Forms.Control = Nothing

    Public Sub GetKeyboardFocus(ByVal ctrl As Control)
        KeyboardFocusControl = ctrl
    End Sub

    Public Sub ReleaseKeyboardFocus()
        KeyboardFocusControl = Nothing
    End Sub

    ''' <summary>
    ''' True when the devices tree reports keyboard focus or any control has claimed focus through
    ''' GetKeyboardFocus; the tree is checked first and needs no claim.
    ''' </summary>
    Public Function KeyboardFocusOwned() As Boolean
        If MainForm.ctlDevicesPanel.DevicesTree.HasKeyboardFocus Then Return True
        Return KeyboardFocusControl IsNot Nothing
    End Function

    ''' <summary>
    ''' Indexed directly by the REASON_ codes; an upper bound of REASON_COUNT gives 11 slots, 0 to
    ''' 10, so each code from 1 to 9 has its own flag.
    ''' </summary>
    Public bWaitingForRedraw(REASON_COUNT) As Boolean

    ''' <summary>
    ''' answer starts as Yes, so the save runs on every call: the system setup file name is fetched
    ''' into a MAX_PATH buffer, the calibration is saved to it, the status bar reports it and the
    ''' quick-files form is refreshed to show it.
    ''' </summary>
    Public Sub PossiblySaveAsSystemCal()

        Dim answer As MsgBoxResult = MsgBoxResult.Yes

        If answer = MsgBoxResult.Yes Then
            Dim calFilename As New System.Text.StringBuilder(MAX_PATH)
            Orion_GetSystemSetupFileName(calFilename, 1) ' unit_mm
            Calibration_Save(calFilename.ToString)
            SetStatusBarText("The System Setup has been saved")
            frmQuickFiles.RefreshMe()
        End If

    End Sub

    ''' <summary>
    ''' Forwards to the main form; bSaveToLog defaults to True, so callers get the logging path
    ''' unless they pass False.
    ''' </summary>
    Public Sub SetStatusBarText(ByVal str As String, Optional ByVal bSaveToLog As Boolean = True)
        MainForm.SetStatusBarText(str, bSaveToLog)
    End Sub

    ''' <summary>
    ''' Returns 1 for True and 0 for False, unlike CInt(True), which gives -1 in VB; the Object is
    ''' converted to Boolean first, so any nonzero number also yields 1.
    ''' </summary>
    Public Function VariantBoolToInt(ByRef var As Object) As Short
        ' used for calling functions who return or need in/out vars that are
        ' just integers. Var must be of type object, and VarType must be VT_BOOL
        ' or it will not get cast correctly back to an int.
        Dim b As Boolean = var
        If b = True Then
            Return 1
        Else
            Return 0
        End If
    End Function

    ''' <summary>
    ''' InStr is 1-based and returns 0 when the character is absent, so loc - 1 is the count of
    ''' characters before the first null: for "abc" followed by nulls loc is 4 and the result is
    ''' "abc". A string with no null is returned unchanged.
    ''' </summary>
    Public Function Sz2Str(ByRef sz As String) As String
        Dim loc As Integer

        ' removes a string of the form "abc\0\0\0" to "abc".
        Try
            loc = InStr(1, sz, Chr(0))
            If loc = 0 Then
                Sz2Str = sz
            Else
                Sz2Str = sz.Substring(0, loc - 1)
            End If

        Catch e As Exception
            ' Any failure is shown to the user in a message box and the caller gets Nothing
            ' instead of an exception.
            MessageBox.Show("Sz2Str exception = " & e.ToString)
            Return Nothing
        End Try

    End Function
    ''' <summary>
    ''' Searches for the terminator starting at StartIndex: with the terminator at index 7 and
    ''' StartIndex 2, the result is the five characters at 2 to 6. A terminator exactly at
    ''' StartIndex gives an empty string.
    ''' </summary>
    Public Function CharArrayToString(ByVal CArray As Char(), Optional ByVal StartIndex As Integer = 0, Optional ByVal Terminator As Char = Chr(0)) As String

        Dim LastIndex As Integer = Array.IndexOf(CArray, Terminator, StartIndex)
        If LastIndex = -1 Then Return New String(CArray)
        If LastIndex = StartIndex Then Return ""
        Return New String(CArray, StartIndex, LastIndex - StartIndex)

    End Function

    ''' <summary>
    ''' Copies Str into CArray at StartIndex and writes the terminator right after it, so CArray
    ''' needs at least StartIndex + Str.Length + 1 slots: "abc" at index 0 fills 0 to 2 and puts the
    ''' terminator at 3. Nothing writes only the terminator, which CharArrayToString reads back as
    ''' an empty string.
    ''' </summary>
    Public Sub StringToCharArray(ByVal Str As String, ByVal CArray As Char(), Optional ByVal StartIndex As Integer = 0, Optional ByVal Terminator As Char = Chr(0))

        If Str Is Nothing Then
            CArray(StartIndex) = Terminator
        Else
            Array.Copy(Str.ToCharArray(), 0, CArray, StartIndex, Str.Length)
            CArray(StartIndex + Str.Length) = Terminator
        End If

    End Sub

    ''' <summary>
    ''' Orders names so that an embedded number compares by value: the text before the first digit
    ''' of strA must match in both strings, and the characters from there up to the next "." (or the
    ''' end) are parsed as integers. For "Walk2.cap" against "Walk10.cap" the plain compare puts
    ''' Walk10 first, but both prefixes are "Walk", the numbers are 2 and 10, and the result is -8.
    ''' If either number fails to parse, the plain compare result stands.
    ''' </summary>
    Public Function StringLogicalCompare(ByVal strA As String, ByVal strB As String) As Integer
        Dim idxDigits As Integer
        Dim idxA As Integer
        Dim idxB As Integer
        Dim strNumA As String
        Dim strNumB As String
        Dim iNumA As Integer
        Dim iNumB As Integer

        StringLogicalCompare = String.Compare(strA, strB)

        '-----------------------------------------------------------------------
        ' First compare straight through using a simple string comparison.
        ' If strings are equal, we are done.
        ' If a difference found, try to extract and compare the numbers.
        '-----------------------------------------------------------------------
        If (StringLogicalCompare = 0) Then
            Return 0
        End If

        ' Only strA is scanned for digits; its first-digit index is then used to cut both strings.
        idxDigits = strA.IndexOfAny("0123456789".ToCharArray)
        If (idxDigits < 0) Then
            Return StringLogicalCompare
        End If

        ' Compares just the first idxDigits characters of each string; a different prefix keeps
        ' the plain ordering.
        If String.Compare(strA, 0, strB, 0, idxDigits) <> 0 Then
            Return StringLogicalCompare
        End If
        '-----------------------------------------------------------------------
        ' Found digits after init portions of strings are identical
        ' Extract the numbers.
        '-----------------------------------------------------------------------
        idxA = strA.IndexOfAny(".".ToCharArray, idxDigits)
        idxB = strB.IndexOfAny(".".ToCharArray, idxDigits)
        If idxA < 0 Then idxA = strA.Length
        If idxB < 0 Then idxB = strB.Length

        strNumA = strA.Substring(idxDigits, idxA - idxDigits)
        strNumB = strB.Substring(idxDigits, idxB - idxDigits)

        ' And evaluates both TryParse calls, so both numbers are filled before the test. The
        ' result is a difference, not -1, 0 or 1, so callers should test only its sign.
        If (Int32.TryParse(strNumA, iNumA) And Int32.TryParse(strNumB, iNumB)) Then
            Return iNumA - iNumB
        End If

        Return StringLogicalCompare

    End Function
    ''' <summary>
    ''' Masks off the low 16 bits and divides by 65536; since those bits are zero the division is
    ''' exact. &amp;H00050003 gives 5, and a negative input such as &amp;HFFFF0001 masks to -65536
    ''' and gives -1.
    ''' </summary>
    Public Function GetHiWord(ByRef l As Integer) As Short
        GetHiWord = (l And &HFFFF0000) / &H10000
    End Function
    ''' <summary>
    ''' Sign-extends the low 16 bits: bits 0 to 14 are kept and bit 15 is subtracted as 32768. A low
    ''' word of &amp;HFFFE gives 32766 - 32768 = -2, while &amp;H0003 gives 3.
    ''' </summary>
    Public Function GetLoWord(ByRef l As Integer) As Short
        GetLoWord = CShort((l And &H7FFF) - (l And &H8000))
    End Function

    ''' <summary>
    ''' Takes the absolute value only to choose the case, so negative ModelPose 3D types also fold
    ''' to TYPE_3D: -31 returns 3. The 3D family is TYPE_3D, the range 30 to 37 and 38; any other
    ''' type, including a negative non-3D one, is returned with its sign unchanged.
    ''' </summary>
    Public Function GetMajorType(ByVal type As Integer) As Integer
        Select Case Math.Abs(type)
            Case TYPE_3D, TYPE_3D_PERSPECTIVE To TYPE_3D_REFCAMERA, TYPE_3D_CAMERA
                type = TYPE_3D
        End Select
        Return type
    End Function
    ''' <summary>
    ''' Produces the name stored for a view type, which StringToViewType reads back, so both
    ''' functions must use identical spellings. Negative 3D codes get the " (ModelPose)" suffix,
    ''' plugins use strTypeEx as their name, and anything unmatched, including the types in the last
    ''' case, keeps the default "Empty".
    ''' </summary>
    Public Function ViewTypeToString(ByVal iType As Integer, ByVal strTypeEx As String) As String

        ViewTypeToString = "Empty"

        Select Case iType
            Case TYPE_AVI
                ViewTypeToString = "Video"
            Case TYPE_2D
                ViewTypeToString = "2d"
            ' TYPE_3D and TYPE_3D_PERSPECTIVE both write "3dPerspective", which StringToViewType
            ' reads back as TYPE_3D, so a view of type 30 comes back as 3.
            Case TYPE_3D, TYPE_3D_PERSPECTIVE
                ViewTypeToString = "3dPerspective"
            Case TYPE_3D_ORTHO_MINUS_X
                ViewTypeToString = "3dOrthoMinusX"
            Case TYPE_3D_ORTHO_PLUS_X
                ViewTypeToString = "3dOrthoPlusX"
            Case TYPE_3D_ORTHO_MINUS_Y
                ViewTypeToString = "3dOrthoMinusY"
            Case TYPE_3D_ORTHO_PLUS_Y
                ViewTypeToString = "3dOrthoPlusY"
            Case TYPE_3D_ORTHO_MINUS_Z
                ViewTypeToString = "3dOrthoMinusZ"
            Case TYPE_3D_ORTHO_PLUS_Z
                ViewTypeToString = "3dOrthoPlusZ"
            Case TYPE_3D_REFCAMERA
                ViewTypeToString = "3dReferenceCamera"
            Case TYPE_3D_CAMERA
                ViewTypeToString = "3dCamera"

            Case -TYPE_3D, -TYPE_3D_PERSPECTIVE
                ViewTypeToString = "3dPerspective (ModelPose)"
            Case -TYPE_3D_ORTHO_MINUS_X
                ViewTypeToString = "3dOrthoMinusX (ModelPose)"
            Case -TYPE_3D_ORTHO_PLUS_X
                ViewTypeToString = "3dOrthoPlusX (ModelPose)"
            Case -TYPE_3D_ORTHO_MINUS_Y
                ViewTypeToString = "3dOrthoMinusY (ModelPose)"
            Case -TYPE_3D_ORTHO_PLUS_Y
                ViewTypeToString = "3dOrthoPlusY (ModelPose)"
            Case -TYPE_3D_ORTHO_MINUS_Z
                ViewTypeToString = "3dOrthoMinusZ (ModelPose)"
            Case -TYPE_3D_ORTHO_PLUS_Z
                ViewTypeToString = "3dOrthoPlusZ (ModelPose)"
            Case -TYPE_3D_REFCAMERA
                ViewTypeToString = "3dReferenceCamera (ModelPose)"
            Case -TYPE_3D_CAMERA
                ViewTypeToString = "3dCamera (ModelPose)"

            Case TYPE_XYZ_GRAPHS
                ViewTypeToString = "XYZGraphs"
            Case TYPE_ADD_GRAPHS
                ViewTypeToString = "ADDGraphs"
            Case TYPE_ANALOG
                ViewTypeToString = "Analog"
            Case TYPE_KINETICS_GRAPHS
                ViewTypeToString = "HTRGraphs"
            Case TYPE_PLUGIN
                ViewTypeToString = strTypeEx
            Case TYPE_PRESENTATION_GRAPHS
                ViewTypeToString = "PresentationGraphs"
            Case TYPE_DOC
                ViewTypeToString = "Doc"
            Case TYPE_WEB
                ViewTypeToString = "Web"
            Case TYPE_SOLVERSTATS_GRAPHS
                ViewTypeToString = "SloverStats"
            Case TYPE_EMPTY
                ViewTypeToString = "Empty"
            Case TYPE_ANALYSIS_GRAPHS
                ViewTypeToString = "Analysis"
            ' These types reach no assignment and return "Empty"; TYPE_ADD_GRAPHS and TYPE_PLUGIN
            ' also appear here, but Select Case takes the first matching case, so their earlier
            ' branches decide.
            Case TYPE_CAMERA, TYPE_PROJECT, TYPE_LINKS_LIST, TYPE_MARKERS_LIST, TYPE_VMARKERS_LIST, TYPE_MARKER_SLOT, _
                TYPE_SKELETON, TYPE_PROP, TYPE_PROP_MARKER, TYPE_EVENT, TYPE_EVENT_INSTANCE, _
                TYPE_CYCLE, TYPE_SUBREGION, TYPE_CALIBRATION_POINTS_AND_GIZMO, TYPE_SCENE, TYPE_PROP_SEGMENT, TYPE_SKY, TYPE_ADD_GRAPHS, TYPE_PLUGIN, _
                TYPE_RIGID_BODY_LIST, TYPE_GLOVE_DOF_TYPE

        End Select

    End Function

    ''' <summary>
    ''' Parses a stored view name into a type code and, for plugins, the plugin name in strTypeEx,
    ''' which is Nothing otherwise. Because of Option Compare Text the Select Case ignores case, so
    ''' "video" and "Video" both give TYPE_AVI. "HTRGraphs" and "KineticsGraphs" both map to
    ''' TYPE_KINETICS_GRAPHS, and "3dModelView" gives TYPE_3D_PERSPECTIVE.
    ''' </summary>
    Public Sub StringToViewType(ByVal strType As String, ByRef iType As Integer, ByRef strTypeEx As String)

        strTypeEx = Nothing

        Select Case strType
            Case "Video"
                iType = TYPE_AVI
            Case "2d"
                iType = TYPE_2D
            Case "3dPerspective", "3dPerspective (ModelPose)"
                iType = TYPE_3D
            Case "3dOrthoMinusX", "3dOrthoMinusX (ModelPose)"
                iType = TYPE_3D_ORTHO_MINUS_X
            Case "3dOrthoPlusX", "3dOrthoPlusX (ModelPose)"
                iType = TYPE_3D_ORTHO_PLUS_X
            Case "3dOrthoMinusY", "3dOrthoMinusY (ModelPose)"
                iType = TYPE_3D_ORTHO_MINUS_Y
            Case "3dOrthoPlusY", "3dOrthoPlusY (ModelPose)"
                iType = TYPE_3D_ORTHO_PLUS_Y
            Case "3dOrthoMinusZ", "3dOrthoMinusZ (ModelPose)"
                iType = TYPE_3D_ORTHO_MINUS_Z
            Case "3dOrthoPlusZ", "3dOrthoPlusZ (ModelPose)"
                iType = TYPE_3D_ORTHO_PLUS_Z
            Case "3dReferenceCamera", "3dReferenceCamera (ModelPose)"
                iType = TYPE_3D_REFCAMERA
            Case "3dCamera", "3dCamera (ModelPose)"
                iType = TYPE_3D_CAMERA
            Case "3dModelView"
                iType = TYPE_3D_PERSPECTIVE

            Case "XYZGraphs"
                iType = TYPE_XYZ_GRAPHS
            Case "ADDGraphs"
                iType = TYPE_ADD_GRAPHS
            Case "Analog"
                iType = TYPE_ANALOG
            Case "HTRGraphs"
                iType = TYPE_KINETICS_GRAPHS
            Case "PresentationGraphs"
                iType = TYPE_PRESENTATION_GRAPHS
            Case "KineticsGraphs"
                iType = TYPE_KINETICS_GRAPHS
            Case "Doc"
                iType = TYPE_DOC
            Case "Web"
                iType = TYPE_WEB
            Case "SloverStats"
                iType = TYPE_SOLVERSTATS_GRAPHS
            Case "Analysis"
                iType = TYPE_ANALYSIS_GRAPHS

            Case "Empty"
                iType = TYPE_EMPTY
            Case Else
                ' An unknown name is treated as a plugin name if the plugin manager knows a type
                ' by that name; otherwise the view becomes TYPE_EMPTY rather than failing.
                Dim pluginType As Type = m_PluginManager.GetPluginType(strType)
                If pluginType IsNot Nothing Then
                    iType = TYPE_PLUGIN
                    strTypeEx = strType
                Else
                    iType = TYPE_EMPTY
                End If
        End Select
        ' Plain and ModelPose names map to the same positive code above, and the sign is applied
        ' here: for "3dOrthoPlusY (ModelPose)" iType is 34, GetMajorType gives TYPE_3D, and the
        ' result is -34.
        If GetMajorType(iType) = TYPE_3D AndAlso strType.EndsWith("(ModelPose)") Then
            iType = iType * -1 'make it negative to indicate ModelPose flavor
        End If

    End Sub

    ''' <summary>
    ''' Keeps everything up to and including the last "." and appends strSuffix in place:
    ''' "walk1.cap" with "trc" becomes "walk1.trc". A dotless string is replaced outright only when
    ''' it is exactly three characters long, so "cap" becomes "trc"; other dotless strings and
    ''' Nothing are left as they are.
    ''' </summary>
    Public Sub MyReplaceSuffix(ByRef str As String, ByVal strSuffix As String)
        If str Is Nothing Then
            Exit Sub
        End If

        Dim i As Integer
        Dim length As Integer
        length = str.Length

        i = str.LastIndexOf(".")

        If i >= 0 Then
            str = str.Remove(i + 1)
            str = str + strSuffix
        Else
            If length = 3 Then
                str = strSuffix
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same rules as MyReplaceSuffix, but the result is returned and the caller's variable is not
    ''' touched; Nothing in gives Nothing out.
    ''' </summary>
    Public Function MyCopyAndReplaceSuffix(ByVal str As String, ByVal strSuffix As String) As String
        If str Is Nothing Then Return Nothing

        str = String.Copy(str)

        Dim i As Integer
        Dim length As Integer
        length = str.Length

        i = str.LastIndexOf(".")

        If i >= 0 Then
            str = str.Remove(i + 1)
            str += strSuffix
        Else
            If length = 3 Then
                str = strSuffix
            End If
        End If
        Return str
    End Function

    ''' <summary>
    ''' Each range is 5 V divided by the gain: gain 2 gives 2.5 V, gain 10 gives 0.5 V shown as 500
    ''' mV, gain 100 gives 50 mV. Gain -1 is the exception and stands for the 10 V range, and any
    ''' other value returns "[Not Defined]".
    ''' </summary>
    Public Function ConvertGainToString(ByRef iGain As Integer) As String
        Select Case iGain
            Case -1
                Return "+/- 10 V"
            Case 1
                Return "+/- 5 V"
            Case 2
                Return "+/- 2.5 V"
            Case 5
                Return "+/- 1 V"
            Case 10
                Return "+/- 500 mV"
            Case 20
                Return "+/- 250 mV"
            Case 50
                Return "+/- 100 mV"
            Case 100
                Return "+/- 50 mV"
        End Select
        Return "[Not Defined]"
    End Function

    ''' <summary>
    ''' Inverse of ConvertGainToString; the text must match one of its outputs apart from letter
    ''' case, and anything else returns 0, a value the forward function does not map.
    ''' </summary>
    Public Function ConvertStringToGain(ByRef szGain As String) As Integer
        Select Case szGain
            Case "+/- 10 V"
                Return -1
            Case "+/- 5 V"
                Return 1
            Case "+/- 2.5 V"
                Return 2
            Case "+/- 1 V"
                Return 5
            Case "+/- 500 mV"
                Return 10
            Case "+/- 250 mV"
                Return 20
            Case "+/- 100 mV"
                Return 50
            Case "+/- 50 mV"
                Return 100
        End Select
        Return 0
    End Function

    Public Function GetMotionViewFolder() As String
        ' Ends with a backslash, so callers can append a file name directly.
        Return My.Application.Info.DirectoryPath & Path.DirectorySeparatorChar & "MotionView\"
    End Function

    ''' <summary>
    ''' Left takes the first eight characters; with Option Compare Text the test ignores case, so
    ''' "COMMAND:run" also counts.
    ''' </summary>
    Public Function IsCommand(ByRef str As String) As Boolean
        IsCommand = False
        If Left(str, 8) = "command:" Then
            IsCommand = True
        End If
    End Function

    Public Function IsUrl(ByRef str As String) As Boolean
        IsUrl = False
        If Left(str, 5) = "http:" Then
            IsUrl = True
        End If
        If Left(str, 6) = "https:" Then
            IsUrl = True
        End If
        If Left(str, 4) = "www." Then
            IsUrl = True
        End If
    End Function

    ''' <summary>
    ''' Checks only the last three or four characters, ignoring case, so "page.HTM", "page.html" and
    ''' even "pagehtm" with no dot all return True.
    ''' </summary>
    Public Function IsHtml(ByVal filename As String) As Boolean
        If String.Compare(Right(filename, 3), "htm", True) = 0 Then
            Return True
        ElseIf String.Compare(Right(filename, 4), "html", True) = 0 Then
            Return True
        End If
        Return False
    End Function

    ''' <summary>
    ''' Decides by decoding the file with Image.FromFile; any exception, such as a missing file or
    ''' an unsupported format, gives False. The image is disposed at once because Image.FromFile
    ''' keeps the file locked until disposal.
    ''' </summary>
    Public Function IsImage(ByVal fileName As String) As Boolean
        Try
            Dim im As Image = Image.FromFile(fileName)
            im.Dispose()
        Catch
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Recognises only drive-letter paths such as "C:\data" or "C:/data"; "\\server\share", rooted
    ''' paths with no drive and a bare "C:" (length 2) return False. The length test runs first, so
    ''' the character indexing stays in range.
    ''' </summary>
    Public Function IsAbsolutePath(ByVal path As String) As Boolean
        Return (path.Length > 2 AndAlso path(1) = ":"c AndAlso (path(2) = "/"c OrElse path(2) = "\"c))
    End Function

    Public Function IsFileURL(ByVal path As String) As Boolean
        Return path.StartsWith("file://")
    End Function


    '--------------------------------------------------------------------
    '
    ' FUNCTION	: ParsePath
    '
    ' PURPOSE	: parse an absolute path into folder and filename
    '
    '--------------------------------------------------------------------
    Public Sub ParsePath(ByRef strFilePath As String, ByRef strFolder As String, ByRef strFilename As String)
        Dim iFileStart As Integer

        ' parse the path into folder and filename
        iFileStart = Math.Max(InStrRev(strFilePath, "\", , vbTextCompare), InStrRev(strFilePath, "/", , vbTextCompare))
        ' Splits at the last "\" or "/", and the folder keeps that trailing separator. For example,
        ' "C:\cap\Walk1.cap" gives "C:\cap\" and "Walk1.cap". With no separator, the folder is ""
        ' and the file name is the whole string.
        strFilename = Right(strFilePath, Len(strFilePath) - iFileStart)
        ' iFileStart is 1-based, so Left puts the separator itself into the folder while Right
        ' takes the Len - iFileStart characters after it.
        strFolder = Left(strFilePath, iFileStart)

    End Sub

    ''' <summary>
    ''' File.GetAttributes throws when the file does not exist, so this suits existing files only;
    ''' FileIsReadonly below returns False instead.
    ''' </summary>
    Public Function IsFileReadOnly(ByVal filename As String) As Boolean
        If (File.GetAttributes(filename) And System.IO.FileAttributes.ReadOnly) = System.IO.FileAttributes.ReadOnly Then
            Return True
        End If
        Return False
    End Function

    ''' <summary>
    ''' Clears only the ReadOnly bit and writes back the other attributes, so Hidden, Archive and
    ''' the rest keep their values; a missing file throws.
    ''' </summary>
    Public Sub MakeFileWritable(ByVal filename As String)
        Dim fileAttrs As System.IO.FileAttributes = File.GetAttributes(filename)
        fileAttrs = fileAttrs And (Not System.IO.FileAttributes.ReadOnly)
        File.SetAttributes(filename, fileAttrs)
    End Sub

    ''' <summary>
    ''' Returns False for a missing file instead of throwing. The If relies on the attribute And
    ''' giving a nonzero value, which converts to True.
    ''' </summary>
    Public Function FileIsReadonly(ByVal strFilename As String) As Boolean
        Dim attributes As IO.FileAttributes
        FileIsReadonly = False 'start out hoping it is writable

        If File.Exists(strFilename) Then
            'get the file attributes of the existing file
            attributes = File.GetAttributes(strFilename)

            If (attributes And IO.FileAttributes.ReadOnly) Then
                'file is readonly
                FileIsReadonly = True
            Else
                'file is not readonly
            End If
        Else
            'file does not exist
        End If
    End Function

    '----------------------------------------------------------------------------------
    Public Function BuildMainMarkerSetExportPrjFileName(ByVal extension As String, ByVal FileNameOnly As Boolean) As String
        ' Gets the main marker set of the post-processing capture (CAP_POST). The name comes from
        ' the set's file name, or, when that query returns 0, from the set's name; only a positive
        ' result is copied and passed through Filename_RemoveSuffix, so if both queries fail the
        ' result is just "." and the extension.
        Dim MarkerSetHandle As Integer = Orion_GetMainMarkerSet(CAP_POST, 0)
        Dim ExportFileName As New System.Text.StringBuilder(MAX_PATH)
        Dim TempStr As New System.Text.StringBuilder(MAX_PATH)
        Dim iRet As Integer = Orion_GetMarkerSetFileName(CAP_POST, MarkerSetHandle, TempStr)

        If iRet = 0 Then
            iRet = Orion_GetMarkerSetName(CAP_POST, MarkerSetHandle, TempStr)
        End If

        If iRet > 0 Then
            ExportFileName.Append(TempStr.ToString)
            Filename_RemoveSuffix(ExportFileName)
        End If
        ExportFileName.Append("." & extension)
        ' Filename_GetName reads a string copy of the builder and writes its result into the same
        ' builder.
        If FileNameOnly Then
            Filename_GetName(ExportFileName.ToString, ExportFileName)
        End If
        Return ExportFileName.ToString

    End Function
    '----------------------------------------------------------------------------------
    Public Function BuildMainMarkerSetExportDataFileName(ByVal extension As String, ByVal FileNameOnly As Boolean) As String
        ' Starts from the post capture's file name, passes it through Filename_RemoveSuffix, then
        ' adds "-" and the main marker set's name. With a base of "Walk1", a set named "Body" and
        ' extension "trc" the result is "Walk1-Body.trc"; with legacy naming on and exactly one
        ' marker set the dash and name are left out, giving "Walk1.trc".
        Dim MarkerSetHandle As Integer = Orion_GetMainMarkerSet(CAP_POST, 0)
        Dim ExportFileName As New System.Text.StringBuilder(MAX_PATH)
        Dim TempStr As New System.Text.StringBuilder(MAX_PATH)
        Dim iRet As Integer = Orion_GetCaptureFilename(CAP_POST, TempStr)

        Dim bLegacyNaming = (Orion_GetSingleMSLegacyNamingEnabled <> 0)
        'if legacy naming, do not add "-defaultMarkerSet" for just the default marker set alone

        Dim nbMarkerSets As Integer = Orion_GetNumberOfMarkerSets(CAP_POST)

        If iRet > 0 Then
            ExportFileName.Append(TempStr.ToString)
            Filename_RemoveSuffix(ExportFileName)
        End If

        ' No marker-set part is added when the handle is ERRFLAG, whatever the naming mode.
        If MarkerSetHandle <> ERRFLAG Then
            If bLegacyNaming = False OrElse (nbMarkerSets <> 1) Then
                ExportFileName.Append("-")
                Orion_GetMarkerSetName(CAP_POST, MarkerSetHandle, TempStr)
                ExportFileName.Append(TempStr.ToString)
            End If
        End If

        ExportFileName.Append("." & extension)
        If FileNameOnly Then
            Filename_GetName(ExportFileName.ToString, ExportFileName)
        End If
        Return ExportFileName.ToString

    End Function
    '----------------------------------------------------------------------------------
    Public Function BuildCaptureExportFileName(ByVal extension As String, ByVal FileNameOnly As Boolean) As String
        ' Uses the post capture's file name with its suffix replaced by extension. When the query
        ' returns 0, the imported legacy file name is used as it is, without replacing its suffix;
        ' a negative return skips both steps.
        Dim ExportFileName As New System.Text.StringBuilder(MAX_PATH)
        Dim iRet As Integer = Orion_GetCaptureFilename(CAP_POST, ExportFileName)
        If iRet = 0 Then
            ExportFileName.Append(g_ImportedLegacyTrxFileName)
        End If
        If iRet > 0 Then
            Filename_ReplaceSuffix(ExportFileName, extension)
        End If
        If FileNameOnly Then
            Filename_GetName(ExportFileName.ToString, ExportFileName)
        End If
        Return ExportFileName.ToString
    End Function

    ''' <summary>
    ''' Reads the live capture manifest and, only when Eagle_HasLanded is 0, requires a VC file name
    ''' that exists; if either is missing a message is shown and False returned. Every other case
    ''' returns True.
    ''' </summary>
    Public Function CheckForDataCollectionSource() As Boolean

        Dim CapMan As New CaptureManifest
        CapMan.ReadFromDLLLive()

        If Eagle_HasLanded = 0 Then
            'file source is live (not with GoVideoPlayer though)
            If CapMan.VCFileName = "" Then
                MsgBox("You are neither connected to Cameras" & Chr(13) & "nor have Raw Video Files selected", MsgBoxStyle.Critical)
                Return False
            End If
            If Filename_Exists_VC(CapMan.VCFileName) = 0 Then
                ' The message names the VC files by their file name only, with the suffix replaced
                ' by the pattern "vc*".
                Dim VCName As New System.Text.StringBuilder(260)
                Filename_GetName(CapMan.VCFileName, VCName)
                Filename_ReplaceSuffix(VCName, "vc*")
                MsgBox("VC files """ & VCName.ToString & """ are missing")
                Return False
            End If
        End If

        Return True
    End Function
    ' --------------------------------------------------------------------
    Public Function FilenameIsValid(ByVal strName As String) As String
        ' Returns Nothing when the name is acceptable and otherwise a message listing every
        ' invalid character, so callers test for Nothing. It checks Path.GetInvalidPathChars,
        ' which does not include "\", "/" or ":", so those pass.
        Dim invalidCharsList As String = "The name cannot contain the following characters: " & vbNewLine
        Dim value As Char
        Dim invalidPathChars() As Char = System.IO.Path.GetInvalidPathChars
        ' list all invalid characters
        For Each value In invalidPathChars
            invalidCharsList &= value & " "
        Next value
        ' do not allow certain chars
        For Each value In System.IO.Path.GetInvalidPathChars

            If strName.Contains(value) Then
                Return invalidCharsList
            End If
        Next value
        Return Nothing

    End Function

    '----------------------------------------------------------------------------------
    Public Function BuildImportedBaseFileName(ByVal trxFileName As String) As String
        ' Rebuilds a base name ending in a dot: "C:\data\walk.trx" becomes "C:\data\" followed by
        ' LegacyDataDialog.ImportPrefix and "walk.", ready for an extension. A bare name with no
        ' folder gets no directory part.
        Dim shortFileName As String = Path.GetFileNameWithoutExtension(trxFileName)
        Dim directoryPath As String = Path.GetDirectoryName(trxFileName)
        'Now reconstitute "....Import.whatever" base file name
        Dim result As String = LegacyDataDialog.ImportPrefix + shortFileName.ToString + "."
        If directoryPath.Length <> 0 Then
            result = directoryPath & Path.DirectorySeparatorChar & result
        End If
        Return result
    End Function

    ' --------------------------------------------------------------------
    Public Function StrLen(ByVal str As String) As Integer
        ' Null-safe length: Nothing counts as 0, so callers can treat Nothing and "" alike.
        If str Is Nothing Then
            Return 0
        Else
            Return str.Length
        End If
    End Function
    ''' <summary>
    ''' FileInfo.FullName turns the folder from GetUserFilesDir into an absolute, normalised path;
    ''' an empty result stays "".
    ''' </summary>
    Private Function GetUserFilesFolderPath() As String
        ' Get the folder path for user files
        Dim strDir As String = ""
        Dim userFilesPath As New System.Text.StringBuilder(MAX_PATH)
        GetUserFilesDir(userFilesPath)
        If userFilesPath.Length > 0 Then
            strDir = New System.IO.FileInfo(userFilesPath.ToString).FullName
        End If
        Return strDir
    End Function
    ''' <summary>
    ''' Normalises the shared form's network folder the same way, or returns "" when it is unset.
    ''' </summary>
    Private Function GetMyScriptsFolderPath() As String
        ' Get the Folder Path for MyScripts 
        Dim strDir As String = ""
        If StrLen(frmSky.m_strNetworkSkyFolder) > 0 Then
            strDir = New System.IO.FileInfo(frmSky.m_strNetworkSkyFolder).FullName
        End If
        Return strDir
    End Function
    ' --------------------------------------------------------------------
    ' Relative Path related functions
    ' --------------------------------------------------------------------
    Public Function InsertPathSymbols(ByVal fileName As String) As String
        ' Both this and RemovePathSymbols wrap a Filename_ routine that writes its result into a
        ' StringBuilder created with MAX_PATH capacity.
        Dim Result As New System.Text.StringBuilder(MAX_PATH)
        Filename_InsertPathSymbols(fileName, Result)
        Return Result.ToString
    End Function

    Public Function RemovePathSymbols(ByVal fileName As String) As String
        Dim Result As New System.Text.StringBuilder(MAX_PATH)
        Filename_RemovePathSymbols(fileName, Result)
        Return Result.ToString
    End Function

    ''' <summary>
    ''' Nothing or "" returns "" at once. After Filename_MakeAbsolute, Path.GetFullPath normalises
    ''' segments such as ".." ("C:\a\..\b" becomes "C:\b"); if GetFullPath throws, for example on
    ''' invalid characters, the unnormalised result is returned instead.
    ''' </summary>
    Public Function MakeAbsolute(ByVal fileName As String) As String
        If StrLen(fileName) = 0 Then
            Return ""
        End If
        Dim Result As New System.Text.StringBuilder(MAX_PATH)
        Result.Append(fileName)
        Filename_MakeAbsolute(Result)
        Try
            Return System.IO.Path.GetFullPath(Result.ToString)
        Catch e As Exception
            Return Result.ToString
        End Try
    End Function

    ''' <summary>
    ''' Unlike MakeAbsolute, this and MakeRelativeTo do no empty check and no normalisation; the
    ''' builder starts with fileName and is handed to the Filename_ routine to convert.
    ''' </summary>
    Public Function MakeRelative(ByVal fileName As String) As String
        Dim Result As New System.Text.StringBuilder(MAX_PATH)
        Result.Append(fileName)
        Filename_MakeRelative(Result)
        Return Result.ToString
    End Function

    Public Function MakeRelativeTo(ByVal fileName As String, ByVal directory As String) As String
        Dim Result As New System.Text.StringBuilder(MAX_PATH)
        Result.Append(fileName)
        Filename_MakeRelativeTo(Result, directory)
        Return Result.ToString
    End Function

    Private Const DISPLAY_PRECISION As Integer = 2

    ''' <summary>
    ''' Whole numbers print without decimals and anything with a fractional part prints with exactly
    ''' two: 5 gives "5", 3.14159 gives "3.14", 0.5 gives "0.50". The invariant culture keeps "." as
    ''' the decimal separator whatever the user's locale.
    ''' </summary>
    Private Function FormatForDisplay(ByVal val As Double) As String 'used for triple val only!
        Dim str As String = val.ToString(System.Globalization.CultureInfo.InvariantCulture)
        Dim idx As Integer = str.IndexOf("."c)
        If idx < 0 Then
            Return str
        Else
            Return val.ToString("#0.00", System.Globalization.CultureInfo.InvariantCulture)
        End If
    End Function
    ''' <summary>
    ''' Reads elements 0 to 2 only: {1, 2.5, -0.333} gives "(1, 2.50, -0.33)".
    ''' </summary>
    Public Function TripleToString(ByVal triple() As Double) As String
        ' Convert a double triple to a formatted string. Should match text boxes and status bar
        Return "(" & FormatForDisplay(triple(0)) & ", " & FormatForDisplay(triple(1)) & ", " & FormatForDisplay(triple(2)) & ")"
    End Function

    ''' <summary>
    ''' Accepts an optional "(" after trimming and reads three comma-separated numbers. For "(1.5,
    ''' 2, 3)": the first value is 1.5, the text after the first comma gives 2, and " 3)" gives 3.
    ''' Fewer than two commas returns False and leaves triple unchanged; a part that is not numeric
    ''' reads as 0.
    ''' </summary>
    Public Function StringToTriple(ByVal str As String, ByVal triple() As Double) As Boolean
        ' Convert a string to double triple. Return True if succeeded, false if failed.
        Dim vals(2) As Double

        ' Trim
        Dim substr As String = str
        substr = substr.Trim
        If substr.Chars(0) = "(" Then
            substr = substr.Substring(1)
        End If

        For cnt As Integer = 0 To 2
            ' Val always reads "." as the decimal point regardless of locale, matching
            ' TripleToString's invariant-culture output, and stops at the first character it
            ' cannot use, such as the comma.
            vals(cnt) = Val(substr)
            ' Search for comma
            Dim nPos As Integer = substr.IndexOf(",")
            ' The third value needs no comma after it, so a missing comma fails only on the first
            ' two passes; on the last pass nPos is -1 and Substring(0) keeps the text.
            If nPos < 0 And cnt < 2 Then
                Return False
            End If
            ' Truncate the string up to and including the comma.
            substr = substr.Substring(nPos + 1)
        Next cnt
        ' Copy the values to the array
        Array.Copy(vals, triple, vals.Length)
        Return True
    End Function

    '---------------------------------------------------
    ' function to get whether BioFeedTrak is licensed or not
    Public Function IsBioFeedTrakLicensed() As Boolean
        ' A Static local is initialised once, on the first call, so the licence check runs once
        ' per process and later licence changes are not seen; an IsLicensed result of 0 or more
        ' counts as licensed.
        Static bBioFeedTrakLicensed As Boolean = (IsLicensed("BioFeedTrak") >= 0)

        Return bBioFeedTrakLicensed
    End Function

    '---------------------------------------------------
    ' function to get whether Skeleton Builer is licensed or not
    Public Function IsSkBLicensed() As Boolean
        ' Cached once per process, as in IsBioFeedTrakLicensed, for its own licence name.
        Static bSkBLicensed As Boolean = (IsLicensed("Skeleton Builder 4") >= 0)

        Return bSkBLicensed
    End Function

    '---------------------------------------------------
    ' function to get whether Calcium is licensed or not
    Public Function IsCalciumLicensed() As Boolean
        ' Cached once per process in the same way.
        Static bCalciumLicensed As Boolean = (IsLicensed("Calcium 4") >= 0)

        Return bCalciumLicensed
    End Function

    '-------------------------------------------------------
    ' function to get whether CamTrak is licensed or not
    Public Function IsCameraTrackerLicensed() As Boolean
        ' get the major version number for use in constructing the proper camtrak license string.
        Static strCamTrak As String = "CamTrak " & My.Application.Info.Version.Major
        ' The licence name is built once from the major version number, so a 7.x build checks the
        ' name followed by " 7"; both Statics are fixed after the first call.
        Static bCamTrakLicensed As Boolean = (IsLicensed(strCamTrak) >= 0)

        Return bCamTrakLicensed
    End Function

    ' call this when either moving on the time line or when _gTimeLinePlayMode changes
    '-------------------------------------------------------------
    Public Function Post_IsPlayingBack() As Boolean

        ' Any nonzero play mode counts as playing back.
        Return LoadedTracks_GetPlayMode() <> 0

    End Function
    Public Sub PdfHelp(ByVal file As String)
        ' Looks for the file beside the executable; if it is absent nothing happens and no message
        ' is shown.
        Dim sPath As String = My.Application.Info.DirectoryPath & Path.DirectorySeparatorChar & file
        If System.IO.File.Exists(sPath) Then
            Try
                ' Process.Start opens the file with whatever program is associated with .pdf; a
                ' failure there is reported in a message box.
                Process.Start(sPath)
            Catch ex As Exception
                MsgBox("The pdf could not be opened: " & ex.Message & ". Make sure a pdf viewer is installed on your computer, and associated with the .pdf file extension.")
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Uses List.Contains, which compares with the type's default equality and scans the list, so
    ''' adding m items to an n-item list costs up to n×m comparisons.
    ''' </summary>
    Public Sub UniqueAdd(Of T)(ByVal item As T, ByVal list As List(Of T))
        If list.Contains(item) = False Then
            list.Add(item)
        End If
    End Sub

    ''' <summary>
    ''' Duplicates inside items are collapsed too, because each add sees the items added before it.
    ''' </summary>
    Public Sub UniqueAddRange(Of T)(ByVal items As ICollection(Of T), ByVal list As List(Of T))
        For Each item As T In items
            UniqueAdd(item, list)
        Next
    End Sub

    ''' <summary>
    ''' Skips Nothing and "" unless bAllowEmpty is True. The duplicate test is ordinal and
    ''' case-sensitive, so "Walk" and "walk" are both kept despite Option Compare Text. The explicit
    ''' (Of String) calls the generic overload; without it the call would resolve back to this
    ''' overload.
    ''' </summary>
    Public Sub UniqueAdd(ByVal item As String, ByVal list As List(Of String), Optional ByVal bAllowEmpty As Boolean = False)
        If (bAllowEmpty OrElse StrLen(item) <> 0) AndAlso list.Contains(item) = False Then    'no null or empty ok
            UniqueAdd(Of String)(item, list)
        End If
    End Sub

    ''' <summary>
    ''' Same as the generic range version, but passes bAllowEmpty through so empty entries are
    ''' filtered per item.
    ''' </summary>
    Public Sub UniqueAddRange(ByVal items As ICollection(Of String), ByVal list As List(Of String), Optional ByVal bAllowEmpty As Boolean = False)
        For Each item As String In items
            UniqueAdd(item, list, bAllowEmpty)
        Next
    End Sub

    ''' <summary>
    ''' Clamp(15, 0, 10) gives 10, Clamp(-3, 0, 10) gives 0 and Clamp(4, 0, 10) gives 4.
    ''' </summary>
    Public Function Clamp(ByVal value As Integer, ByVal min As Integer, ByVal max As Integer) As Integer
        If value < min Then Return min
        If value > max Then Return max
        Return value
    End Function

    ''' <summary>
    ''' Applies a fixed colour scheme to an ExpandableSplitter: navy (0, 0, 128) grip and expand
    ''' lines, a light grey grip highlight (246, 246, 246) and a warm hover colour (255, 213, 140),
    ''' each paired with a scheme part, then the Office2007 style.
    ''' </summary>
    Public Sub InitSplitterLook(ByVal split As DevComponents.DotNetBar.ExpandableSplitter)

        split.BackColor = System.Drawing.SystemColors.Control
        split.BackColor2 = System.Drawing.Color.Empty
        split.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        split.ExpandFillColor = System.Drawing.SystemColors.ActiveCaption
        split.ExpandFillColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        split.ExpandLineColor = System.Drawing.Color.FromArgb(0, 0, 128)
        split.ExpandLineColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        split.GripDarkColor = System.Drawing.Color.FromArgb(0, 0, 128)
        split.GripDarkColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        split.GripLightColor = System.Drawing.Color.FromArgb(246, 246, 246)
        split.GripLightColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        split.HotBackColor = System.Drawing.Color.FromArgb(255, 213, 140)
        split.HotBackColor2 = System.Drawing.Color.Empty
        split.HotBackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        split.HotBackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ButtonHot
        split.HotExpandFillColor = System.Drawing.SystemColors.ActiveCaption
        split.HotExpandFillColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        split.HotExpandLineColor = System.Drawing.SystemColors.ControlDark
        split.HotExpandLineColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        split.HotGripDarkColor = System.Drawing.Color.FromArgb(0, 0, 128)
        split.HotGripDarkColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        split.HotGripLightColor = System.Drawing.Color.FromArgb(246, 246, 246)
        split.HotGripLightColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        split.Style = DevComponents.DotNetBar.eSplitterStyle.Office2007

    End Sub

    ''' <summary>
    ''' Shadows the standard MsgBox for code in this module: before g_bInit is set, prompts go to
    ''' SplashScreen.MsgBox, afterwards to Interaction.MsgBox. The MsgBox calls in
    ''' CheckForDataCollectionSource, PdfHelp and AsyncDevice_CreateDevice resolve here.
    ''' </summary>
    Public Function MsgBox(ByVal Prompt As Object, Optional ByVal Buttons As MsgBoxStyle = MsgBoxStyle.OkOnly, Optional ByVal Title As Object = Nothing) As MsgBoxResult
        If g_bInit = False Then
            Return SplashScreen.MsgBox(Prompt, Buttons, Title)
        Else
            Return Interaction.MsgBox(Prompt, Buttons, Title)
        End If
    End Function

    ''' <summary>
    ''' Allocates unmanaged memory for nStructs items of T, cleared to zero, so a field marshalled
    ''' only up to its text's end keeps no old bytes. For example, 10 items of a 24-byte struct
    ''' need 240 bytes. Every call must be matched by FreeMemory, which keeps
    ''' m_Counter balanced as a count of outstanding blocks.
    ''' </summary>
    Public Function AllocateMemoryForStructArray(Of T)(ByVal nStructs As Integer) As IntPtr

        m_Counter = m_Counter + 1

        ' Marshal.SizeOf gives the unmanaged size of T, which can differ from its managed size.
        Dim StructSize As Integer = Marshal.SizeOf(GetType(T))
        Dim nBytes As Integer = nStructs * StructSize
        Dim Memory As IntPtr = Marshal.AllocHGlobal(nBytes)
        ' AllocHGlobal does not clear what it returns, so a zero-filled managed array of the same
        ' length is copied over the block; nBytes of 0 gives an empty array and copies nothing.
        Marshal.Copy(New Byte(nBytes - 1) {}, 0, Memory, nBytes)
        Return Memory

    End Function

    ''' <summary>
    ''' Takes the pointer ByRef and sets it to IntPtr.Zero after freeing, so the caller's variable
    ''' no longer points at the released block.
    ''' </summary>
    Public Sub FreeMemory(ByRef Memory As IntPtr)

        m_Counter = m_Counter - 1

        Marshal.FreeHGlobal(Memory)
        Memory = IntPtr.Zero

    End Sub

    ''' <summary>
    ''' Writes each element at consecutive SizeOf(T) offsets, element i at Memory + i × size, so the
    ''' block must hold Structs.Length elements, as AllocateMemoryForStructArray(Of
    ''' T)(Structs.Length) provides. Memory is ByVal, so advancing it here does not move the
    ''' caller's pointer.
    ''' </summary>
    Public Sub FillIntPtrFromStructArray(Of T)(ByVal Memory As IntPtr, ByVal Structs() As T)

        Dim StructSize As Integer = Marshal.SizeOf(GetType(T))
        For Each Str As T In Structs
            ' fDeleteOld is False because the target slots hold cleared memory, not earlier
            ' marshalled structures.
            Marshal.StructureToPtr(Str, Memory, False)
            ' ToInt64 keeps the address arithmetic correct in a 64-bit process, where a pointer
            ' does not fit an Integer.
            Memory = New IntPtr(Memory.ToInt64 + StructSize)
        Next

    End Sub

    ''' <summary>
    ''' The reverse copy: reads Structs.Length elements from consecutive offsets into the existing
    ''' array, whose length sets how many are read. The block is still owned by the caller and must
    ''' afterwards go to FreeMemory.
    ''' </summary>
    Public Sub FillStructArrayFromIntPtr(Of T)(ByVal Structs() As T, ByVal ptr As IntPtr)

        Dim structSize As Integer = Marshal.SizeOf(GetType(T))
        For i As Integer = 0 To Structs.Length - 1
            ' PtrToStructure returns an Object, which is converted to T on assignment.
            Structs(i) = Marshal.PtrToStructure(ptr, GetType(T))
            ptr = New IntPtr(ptr.ToInt64 + structSize)
        Next

    End Sub


    ''' <summary>
    ''' Looks up the field named by the value and returns its DescriptionAttribute text, or the
    ''' plain member name when there is none: a member declared with Description("Left foot") yields
    ''' "Left foot".
    ''' </summary>
    Public Function GetEnumDescription(ByVal EnumConstant As [Enum]) As String

        Dim fi As Reflection.FieldInfo = EnumConstant.GetType().GetField(EnumConstant.ToString())
        Dim aattr() As DescriptionAttribute = CType(fi.GetCustomAttributes(GetType(DescriptionAttribute), False), DescriptionAttribute())
        If aattr.Length > 0 Then
            Return aattr(0).Description
        Else
            Return EnumConstant.ToString()
        End If

    End Function

    ''' <summary>
    ''' True when every index is zero or more; a call with no arguments also gives True.
    ''' </summary>
    Public Function CheckIndices(ByVal ParamArray Indices() As Integer) As Boolean
        For Each i As Integer In Indices
            If i < 0 Then Return False
        Next
        Return True
    End Function

    ''' <summary>
    ''' Uses an exact Single comparison with 9999999.0F; a call with no arguments gives True.
    ''' </summary>
    Public Function CheckForXEMPTY(ByVal ParamArray Data() As Single) As Boolean
        'returns True if XEMPTY is *not* found
        For Each d As Single In Data
            If d = 9999999.0F Then Return False
        Next
        Return True
    End Function

    ''' <summary>
    ''' Exact comparison, so -0.0 also counts as zero while a tiny value such as 1E-30 does not.
    ''' </summary>
    Public Function CheckForZeros(ByVal ParamArray Data() As Single) As Boolean
        'returns True if all values != 0
        For Each d As Single In Data
            If d = 0.0F Then Return False
        Next
        Return True
    End Function

    ''' <summary>
    ''' Returns the vector from Point0 to Point1: (1, 2, 3) to (4, 6, 3) gives (3, 4, 0).
    ''' </summary>
    Public Function Vec3(ByVal Point0() As Single, ByVal Point1() As Single) As Single()
        Dim result(2) As Single
        result(0) = Point1(0) - Point0(0)
        result(1) = Point1(1) - Point0(1)
        result(2) = Point1(2) - Point0(2)
        Return result
    End Function

    ''' <summary>
    ''' Computes in Double through Math.Sqrt and narrows to Single on return; (3, 4, 0) gives 5.
    ''' </summary>
    Public Function Len3(ByVal Vector() As Single) As Single
        Return Math.Sqrt(Vector(0) * Vector(0) + Vector(1) * Vector(1) + Vector(2) * Vector(2))
    End Function

    ''' <summary>
    ''' Normalises in place; a zero-length vector is left unchanged instead of being divided by
    ''' zero.
    ''' </summary>
    Public Sub Norm3(ByVal Vector() As Single)
        Dim L As Single = Len3(Vector)
        If L = 0.0F Then Exit Sub
        Vector(0) /= L
        Vector(1) /= L
        Vector(2) /= L
    End Sub

    ''' <summary>
    ''' Right-handed cross product: (1, 0, 0) × (0, 1, 0) gives (0, 0, 1), and swapping the
    ''' arguments negates the result.
    ''' </summary>
    Public Function Cross3(ByVal Vector1() As Single, ByVal Vector2() As Single) As Single()
        Dim result(2) As Single
        result(0) = Vector1(1) * Vector2(2) - Vector1(2) * Vector2(1)
        result(1) = Vector1(2) * Vector2(0) - Vector1(0) * Vector2(2)
        result(2) = Vector1(0) * Vector2(1) - Vector1(1) * Vector2(0)
        Return result
    End Function
    ''' <summary>
    ''' Sum of the three component products; perpendicular vectors such as (1, 0, 0) and (0, 1, 0)
    ''' give 0.
    ''' </summary>
    Public Function Dot3(ByVal Vector1() As Single, ByVal Vector2() As Single) As Single
        Return Vector1(0) * Vector2(0) + Vector1(1) * Vector2(1) + Vector1(2) * Vector2(2)
    End Function

    ''' <summary>
    ''' Asks the live dashboard to stop, then waits until g_iRunningState reads STATE_STOPPED. Each
    ''' 250 ms pass runs Application.DoEvents, so this thread keeps handling its messages meanwhile;
    ''' the wait has no time limit and returns only once that state is reached.
    ''' </summary>
    Public Sub BlockingStopPlayback()

        MainForm.ctlLiveModeDashBoard.Play_Stop()

        Do While g_iRunningState <> STATE_STOPPED
            Application.DoEvents()
            Sleep(250)
        Loop

    End Sub

    ''' <summary>
    ''' Rebuilds the list with "&lt;NONE&gt;" at index 0 followed by each device of type COMEncoder,
    ''' passing ERRFLAG as the first argument to the ADD_ queries. The current encoder name is then
    ''' selected, and -2 means it is appended if not already listed.
    ''' </summary>
    Public Sub UpdateEncoderSelections(ByVal ComboBoxEncoder As ComboBox)

        ComboBoxEncoder.Items.Clear()
        ComboBoxEncoder.Items.Add("<NONE>")

        ' Add encoders to the combo box
        Dim iDeviceCount As Integer = ADD_GetDeviceCount(ERRFLAG)
        For i As Integer = 0 To (iDeviceCount - 1)
            If (ADD_GetDeviceType(ERRFLAG, i) = EVaRT_dll_Declarations.AsyncDeviceType.COMEncoder) Then
                Dim sDeviceName As New System.Text.StringBuilder(260)
                ADD_GetDeviceName(ERRFLAG, i, sDeviceName)
                ComboBoxEncoder.Items.Add(sDeviceName.ToString)
            End If
        Next i

        ' Get the current selection
        Dim EncoderName As New System.Text.StringBuilder(260)
        CamTrackCal_GetEncoderName(EncoderName)

        ' Set the current selection into the combo box
        ' this function will fail if combo box is dropped down
        SetEncoderComboBoxSelectionToString(ComboBoxEncoder, EncoderName.ToString, -2)

    End Sub

    ''' <summary>
    ''' Does nothing while the list is dropped down. FindString matches the first item that starts
    ''' with sValue, ignoring case, so "enc" can select "Encoder 2". With no match, IndexIfNotFound
    ''' -2 appends sValue and selects it; any other value is used as the index directly, and -1
    ''' clears the selection.
    ''' </summary>
    Public Sub SetEncoderComboBoxSelectionToString(ByVal ComboBoxEncoder As ComboBox, ByVal sValue As String, ByVal IndexIfNotFound As Integer)
        If ComboBoxEncoder.DroppedDown = True Then
            Exit Sub
        End If

        Dim iItemIndex As Integer = ComboBoxEncoder.FindString(sValue)
        ' if value is not found, make a new entry
        If iItemIndex = CB_ERR Then
            If IndexIfNotFound = -2 Then
                iItemIndex = ComboBoxEncoder.Items.Add(sValue)
            Else
                iItemIndex = IndexIfNotFound
            End If
        End If
        ComboBoxEncoder.SelectedIndex = iItemIndex
    End Sub

    ''' <summary>
    ''' Creates the device, rebuilds the devices tree and selects the new device's node by handle.
    ''' On failure the message is shown but the rebuild and selection still run, with IntPtr.Zero as
    ''' the handle.
    ''' </summary>
    Public Sub AsyncDevice_CreateDevice(ByVal DeviceType As EVaRT_dll_Declarations.AsyncDeviceType, ByVal ParentDevice As IntPtr)
        Dim Dev As IntPtr = DEV_CreateLiveDevice(DeviceType, ParentDevice)
        If Dev = IntPtr.Zero Then MsgBox("Failed to create device. See the status log for more information.")
        MainForm.ctlDevicesPanel.DevicesTree.Rebuild()
        MainForm.ctlDevicesPanel.DevicesTree.SetSelectedObject(Dev, AddressOf AsyncDevice_TreeObjectIsIntPtr)
    End Sub
    ''' <summary>
    ''' Comparer passed to SetSelectedObject: a tree object matches when it is a GenericDevice whose
    ''' handle equals R; any other object type never matches.
    ''' </summary>
    Public Function AsyncDevice_TreeObjectIsIntPtr(ByVal L As Object, ByVal R As Object) As Boolean
        If TypeOf (L) Is GenericDevice Then
            Dim Ptr As IntPtr = (CType(L, GenericDevice)).GetHandle
            If Ptr = R Then Return True
        End If
        Return False
    End Function
    ''' <summary>
    ''' 9999999 prints as "no data"; every other value, negatives included, prints as its number.
    ''' </summary>
    Public Function EncoderValueToString(ByVal EncoderValue As Integer) As String
        If EncoderValue = 9999999 Then Return "no data"
        Return EncoderValue.ToString
    End Function
    ''' <summary>
    ''' Splits a capture name into a trial name and a trailing number: "Walk007.cap" loses ".cap"
    ''' (any case), the digit scan stops at index 4, and the outputs are TrialName "Walk",
    ''' TrialNumber 7 and MinDigits 3. An empty string means success; any other return is the error
    ''' text, and the ByRef outputs are then left untouched.
    ''' </summary>
    Public Function DecomposeCaptureName(ByVal CaptureName As String, ByRef TrialName As String, ByRef TrialNumber As Integer, ByRef MinDigits As Integer) As String
        If CaptureName.EndsWith(".cap", StringComparison.CurrentCultureIgnoreCase) Then CaptureName = CaptureName.Substring(0, CaptureName.Length - 4)
        Dim InvalidName As String = FilenameIsValid(CaptureName)
        If InvalidName IsNot Nothing Then Return String.Format("The capture name {0} is invalid: {1}", New String() {CaptureName, InvalidName})

        Dim InitialNumberStartIndex As Integer = CaptureName.Length
        ' Scans backwards while characters are digits, leaving InitialNumberStartIndex at the
        ' first digit of the trailing run; "Walk12" stops at 4.
        While InitialNumberStartIndex > 0
            If Char.IsNumber(CaptureName(InitialNumberStartIndex - 1)) Then
                InitialNumberStartIndex -= 1
            Else
                Exit While
            End If
        End While
        ' A name made only of digits ("123") ends at 0 and fails for lacking a trial name; one
        ' with no trailing digit ("Walk") stays at Length and fails for lacking a number.
        If InitialNumberStartIndex <= 0 Then Return String.Format("The capture name {0} is invalid: it does not start with a trial name", New String() {CaptureName})
        If InitialNumberStartIndex >= CaptureName.Length Then Return String.Format("The capture name {0} is invalid: it does not end in a number", New String() {CaptureName})

        Dim NumDigits As Integer = CaptureName.Length - InitialNumberStartIndex
        Dim InitialNumber As String = CaptureName.Substring(InitialNumberStartIndex, NumDigits)
        Dim FinalTrialName As String = CaptureName.Substring(0, InitialNumberStartIndex)

        Dim ProvisionalTrialNumber As Integer = -1

        ' Char.IsNumber accepts some Unicode numerals that Integer.TryParse rejects, and digit
        ' runs too long for an Integer also fail to parse; both give this message. Values above
        ' 9999, such as "Walk12345", fail the next check.
        If Not Integer.TryParse(InitialNumber, ProvisionalTrialNumber) OrElse ProvisionalTrialNumber < 0 Then Return String.Format("The capture name {0} is invalid: it ends in a number that is not a positive integer {1}", New String() {CaptureName, InitialNumber})
        If ProvisionalTrialNumber < 0 OrElse ProvisionalTrialNumber > 9999 Then Return String.Format("The capture name {0} is invalid: it contains a trial number that is not in [0,9999]: {1}", New String() {CaptureName, ProvisionalTrialNumber.ToString})

        TrialName = FinalTrialName
        TrialNumber = ProvisionalTrialNumber
        MinDigits = NumDigits

        Return ""
    End Function

    ''' <summary>
    ''' Inverse of DecomposeCaptureName: the number is left-padded with zeros to MinDigits, so
    ''' ("Walk", 8, 3, True) gives "Walk008.cap", and a number with more digits than MinDigits is
    ''' kept whole. Without the extension an empty or Nothing TrialName returns String.Empty, while
    ''' with it the result is the padded number and ".cap".
    ''' </summary>
    Public Function BuildCaptureName(ByVal TrialName As String, ByVal TrialNumber As Integer, ByVal MinDigits As Integer, bAppendExtension As Boolean) As String
        Dim FinalTrialNumber As String = TrialNumber.ToString
        While FinalTrialNumber.Length < MinDigits
            FinalTrialNumber = "0" & FinalTrialNumber
        End While
        If bAppendExtension Then
            Return TrialName & FinalTrialNumber & ".cap"
        Else
            If Not String.IsNullOrEmpty(TrialName) Then
                Return TrialName & FinalTrialNumber
            Else
                Return String.Empty
            End If
        End If
    End Function
    '----------------------------------------------------------------------------------
#Region "Global Enums, Types and CONSTANTS" 'In VB these were "Global Enum,Type,Const"
    '----------------------------------------------------------------------------------

    Public Enum NewDirReason
        ''' <summary>
        ''' Values start at 0 in declaration order, SaveCaptureAs = 0 through Other = 3, so
        ''' reordering changes their numbers.
        ''' </summary>
        SaveCaptureAs
        SaveProjectAs
        SaveSetupAs
        Other
    End Enum

    '----------------------------------------
    ' Object types
    '----------------------------------------
    Public Const NO_TYPE As Integer = 0
    ''' <summary>
    ''' Object type codes run from 0 to 25 with 20 unused; the first six are Integer and the rest
    ''' Short, which widen to Integer when compared.
    ''' </summary>
    Public Const MARKER_TYPE As Integer = 1
    Public Const VMARKER_TYPE As Integer = 2
    Public Const LINK_TYPE As Integer = 3
    Public Const SEGMENT_TYPE As Integer = 4
    Public Const JOINT_TYPE As Integer = 5
    Public Const CAMERA_TYPE As Integer = 6
    Public Const UMARKER_TYPE As Short = 7S
    Public Const ATTACHMENT_TYPE As Short = 8S
    Public Const PROJECT_TYPE As Short = 9S
    Public Const LINKS_LIST_TYPE As Short = 10S
    Public Const MARKERS_LIST_TYPE As Short = 11S
    Public Const VMARKERS_LIST_TYPE As Short = 12S
    Public Const MARKER_SLOT_TYPE As Short = 13S
    Public Const SKELETON_TYPE As Short = 14S
    Public Const PROP_TYPE As Short = 15S
    Public Const PROP_MARKER_TYPE As Short = 16S
    Public Const EVENT_TYPE As Short = 17S
    Public Const EVENT_INSTANCE_TYPE As Short = 18S
    Public Const CYCLE_TYPE As Short = 19S
    Public Const SUBREGION_TYPE As Short = 21S
    Public Const PROP_SEGMENT_TYPE As Short = 22S
    Public Const SCENE_TYPE As Short = 23S
    Public Const RIGID_BODY_LIST_TYPE As Short = 24S
    Public Const GLOVE_DOF_TYPE As Short = 25S

    '----------------------------------------
    ' View types
    '----------------------------------------
    Public Const TYPE_EMPTY As Integer = 0
    ''' <summary>
    ''' Codes 0 to 15 plus the 3D variants 30 to 38, with 6 unassigned. A negative 3D code marks the
    ''' ModelPose form, so the codes here must stay positive.
    ''' </summary>
    Public Const TYPE_AVI As Integer = 1
    Public Const TYPE_2D As Integer = 2
    Public Const TYPE_3D As Integer = 3
    ''' <summary>
    ''' GetMajorType folds these 3D codes into TYPE_3D by treating 30 to 37 as a range and 38
    ''' separately, so a new 3D variant needs a case there too.
    ''' </summary>
    Public Const TYPE_3D_PERSPECTIVE As Integer = 30
    Public Const TYPE_3D_ORTHO_MINUS_X As Integer = 31
    Public Const TYPE_3D_ORTHO_PLUS_X As Integer = 32
    Public Const TYPE_3D_ORTHO_MINUS_Y As Integer = 33
    Public Const TYPE_3D_ORTHO_PLUS_Y As Integer = 34
    Public Const TYPE_3D_ORTHO_MINUS_Z As Integer = 35
    Public Const TYPE_3D_ORTHO_PLUS_Z As Integer = 36
    Public Const TYPE_3D_REFCAMERA As Integer = 37
    Public Const TYPE_3D_CAMERA As Integer = 38
    Public Const TYPE_XYZ_GRAPHS As Integer = 4
    Public Const TYPE_ANALOG As Integer = 5
    Public Const TYPE_PLUGIN As Integer = 7
    Public Const TYPE_PRESENTATION_GRAPHS As Integer = 8
    Public Const TYPE_KINETICS_GRAPHS As Integer = 9
    Public Const TYPE_ANALYSIS_GRAPHS As Integer = 10
    Public Const TYPE_DOC As Integer = 11
    Public Const TYPE_WEB As Integer = 12
    Public Const TYPE_SOLVERSTATS_GRAPHS As Integer = 13
    Public Const TYPE_SKY As Integer = 14
    Public Const TYPE_ADD_GRAPHS As Integer = 15
    Public Const NUM_TYPES As Integer = 16

    '----------------------------------------
    ' Status bar panels
    '----------------------------------------
    Public Const SB_MSG_PANEL As Integer = 1
    Public Const SB_NUMBER_OF_FRAMES As Integer = 2
    Public Const SB_FRAMESPERSEC_PANEL As Integer = 3
    Public Const SB_UPAXIS_PANEL As Integer = 4
    Public Const SB_UNITS_PANEL As Integer = 5
    Public Const SB_ANALOGSAMPLESPERSEC_PANEL As Integer = 6

    '----------------------------------------
    ' Filters
    '----------------------------------------
    Public Const FILTER_BUTTERWORTH As Integer = 0
    Public Const FILTER_TIMEAVERAGE3 As Integer = 1
    Public Const FILTER_TIMEAVERAGE5 As Integer = 2

    '----------------------------------------
    ' Zoom
    '----------------------------------------
    Friend Const ZOOMINSLOW As Integer = 85
    Friend Const ZOOMOUTSLOW As Integer = 15
    Friend Const ZOOMINFAST As Integer = 50
    Friend Const ZOOMOUTFAST As Integer = 50

    '----------------------------------------
    ' Skeleton types
    '----------------------------------------
    Public Const stNone As Integer = 0
    Public Const stSegro As Integer = 1
    Public Const stCalcium As Integer = 2
    Public Const stSimmCalcium As Integer = 3
    Public Const stRigidBody As Integer = 4
    Public Const stHybrid As Integer = 5

    '----------------------------------------
    ' Capture selectors
    '----------------------------------------
    Public Const CAP_CURRENT As Integer = -1
    ''' <summary>
    ''' Capture selectors are negative; the export file-name builders pass CAP_POST (-4) to each
    ''' query that takes a capture selector.
    ''' </summary>
    Public Const CAP_OTHER As Integer = -2
    Public Const CAP_LIVE As Integer = -3
    Public Const CAP_POST As Integer = -4

    '----------------------------------------
    ' Name lengths
    '----------------------------------------
    Public Const MAX_MODEL_NAME_LEN As Integer = 256
    Public Const MAX_MARKER_NAME_LEN As Integer = 128
    Public Const MAX_SEGMENT_NAME_LEN As Integer = 128
    Public Const MAX_SUBREGION_NAME_LEN As Integer = 128
    Public Const MAX_VARIABLE_NAME_LEN As Integer = 128

    Public Const STR_UNLICENSED As String = "unlicensed"
    Public Const STR_INACTIVE As String = "inactive"

#End Region
    '----------------------------------------------------------------------------------
End Module
