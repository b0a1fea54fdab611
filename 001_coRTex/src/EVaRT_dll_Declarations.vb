Option Explicit On

Imports System.Security


Partial Module EVaRT_dll_Declarations

    Public g_bNewKinGraphs As Boolean = True


#Region "ASYNC devices"


    ''' <summary>
    ''' Members take implicit values from 0 in declaration order, so inserting or reordering one
    ''' renumbers those after it.
    ''' </summary>
    Public Enum AsyncDeviceRecvStatus
        Unbound
        NoData
        Warning
        Err
        Okay
    End Enum


    Public Enum AsyncDeviceType
        COMEncoder
        AMTIDigitalPlate
        KistlerDigitalController
        KistlerDigitalPlate
        ThreeSpaceSensorArray
        ThreeSpaceSensor
        TobiiEyeTracker
        DelsysTrignoBase
        DelsysTrignoSensor
        Async_DalriZoController
        Async_DalriZoPlate
        Async_NoraxonBase
        Async_NoraxonSensor
        Unknown
        GenericDevice
    End Enum


    ''' <summary>
    ''' Steps run from ZERO through decreasing, then increasing amounts, to INFINITY.
    ''' </summary>
    Public Enum eCondorFocusAdjustment
        ZERO
        DEC_100
        DEC_50
        DEC_10
        INC_10
        INC_50
        INC_100
        INFINITY
    End Enum


    Public Enum eCondorApertureAdjustment
        CLOSED
        DEC_10
        DEC_5
        DEC_1
        INC_1
        INC_5
        INC_10
        OPEN
    End Enum


#End Region

#Region "Engine constants and status values"


    ''' <summary>
    ''' What Camera_GetHardwareStatus reports. 4 is a camera far behind the others; any value
    ''' but these three is a failed camera.
    ''' </summary>
    Public Enum HardwareStatus
        Ok = 0
        Timewarp = 4
        Disabled = 5
    End Enum


    ''' <summary>
    ''' What Camera_GetCalibrationStatus reports: 0 uncalibrated, 1 internal, 2 internal next to
    ''' external, 3 external, 4 wanded.
    ''' </summary>
    Public Enum CalibrationStatus
        FullyCalibrated = 4
    End Enum


    ''' <summary>
    ''' The last argument of DEV_GetPropertyValue.
    ''' </summary>
    Public Enum PropertyVerbosity
        All = 1
    End Enum


    ''' <summary>
    ''' Values of Model_GetSkeletonType; 0 is a marker set without a skeleton.
    ''' </summary>
    Public Enum ModelSkeleton
        SKELETON_NONE = 0
        SKELETON_SIMM = 3
        SKELETON_PROP = 4
        SKELETON_CORTEXMEASUREMENTS = 5
    End Enum


    ' Object types of the engine's selections and property trees.
    Public Const TYPE_CAMERA As Integer = 101
    Public Const TYPE_PROJECT As Integer = 102
    Public Const TYPE_LINKS_LIST As Integer = 103
    Public Const TYPE_MARKERS_LIST As Integer = 104
    Public Const TYPE_VMARKERS_LIST As Integer = 105
    Public Const TYPE_MARKER_SLOT As Integer = 106
    Public Const TYPE_SKELETON As Integer = 107
    Public Const TYPE_PROP As Integer = 108
    Public Const TYPE_PROP_MARKER As Integer = 109
    Public Const TYPE_EVENT As Integer = 110
    Public Const TYPE_EVENT_INSTANCE As Integer = 111
    Public Const TYPE_CYCLE As Integer = 112
    Public Const TYPE_SUBREGION As Integer = 113
    Public Const TYPE_CALIBRATION_POINTS_AND_GIZMO As Integer = 114
    Public Const TYPE_SCENE As Integer = 115
    Public Const TYPE_PROP_SEGMENT As Integer = 116
    Public Const TYPE_RIGID_BODY_LIST As Integer = 117
    Public Const TYPE_GLOVE_DOF_TYPE As Integer = 118

    ' Contexts of the Orion_ marker-set calls: -3 is the live context and -4 the post context.
    Public Const CONTEXT_THIS As Integer = -1
    Public Const CONTEXT_NEXT As Integer = -2
    Public Const CONTEXT_OTHER As Integer = -5
    Public Const GROUP_MS_OR_MODEL As Integer = 1

    Public Const CB_ERR As Integer = -1


#End Region


End Module
