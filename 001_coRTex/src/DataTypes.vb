' Gathers the shared data shapes of the program, and most of them are laid out for exchange with
' native code. An interface for index-ordered items carries its own comparer for the non-generic
' sort APIs. Constants and enums fix capacity limits and the numeric codes that travel across the
' native boundary. Structures use MarshalAs attributes to give embedded arrays a fixed length.
' Several have an Initialize method that allocates those arrays, and it must run before the
' structure is marshaled. The file ends with plain enums and records for graph layout, lens
' calibration and study details.
Imports System.ComponentModel
Imports Microsoft.WindowsAPICodePack.Shell.PropertySystem
Imports System.Runtime.InteropServices
Imports System.Runtime.Serialization.Formatters

''' <summary>
''' Implemented by items that hold a position in an ordered collection, and the position can be
''' changed through ChangeIndex.
''' </summary>
Interface IndexedDef

    ReadOnly Property Index() As Integer
    ReadOnly Property OneBasedIndex() As Integer
    Sub ChangeIndex(ByVal newIndex As Integer)

    ''' <summary>
    ''' Implements the non-generic IComparer, so it works with Array.Sort and ArrayList.Sort. Items
    ''' are ordered by Index alone.
    ''' </summary>
    Class Comparer
        Implements IComparer


        ''' <summary>
        ''' Pass True to get descending order and False to get ascending order.
        ''' </summary>
        Public Sub New(ByVal bInverse As Boolean)
            m_bInverse = bInverse
        End Sub
        Private m_bInverse As Boolean

        ''' <summary>
        ''' Example: x.Index = 2 and y.Index = 5 gives -1, so x sorts first. With bInverse set the
        ''' result becomes 1, so y sorts first.
        ''' </summary>
        Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare

            ' These implicit conversions from Object depend on Option Strict being off. An
            ' argument that does not implement IndexedDef fails the conversion with an
            ' InvalidCastException.
            Dim item1 As IndexedDef = x
            Dim item2 As IndexedDef = y

            Dim nValue As Integer
            ' Comparing the values explicitly, instead of returning item1.Index - item2.Index,
            ' cannot overflow when the indexes have extreme values.
            If item1.Index > item2.Index Then
                nValue = 1
            ElseIf item1.Index < item2.Index Then
                nValue = -1
            Else
                nValue = 0
            End If

            ' Negating leaves 0 unchanged, so equal indexes still compare as equal in inverse
            ' mode.
            If m_bInverse Then nValue *= -1
            Return nValue

        End Function

    End Class

End Interface

Module DataTypes

    Public Const MAX_NUM_FORCE_PLATES As Integer = 50
    ''' <summary>
    ''' The overall channel cap of 320 is set separately and is lower than the 480 that 6 boards
    ''' times 80 channels would allow. Both limits therefore have to be checked.
    ''' </summary>
    Public Const MAX_ANA_BOARDS As Integer = 6
    Public Const MAX_ANA_CHANNELS_PER_BOARD As Integer = 80
    Public Const MAX_ANA_CHANNELS As Integer = 320
    ''' <summary>
    ''' Gender codes start at 1, so 0 matches neither constant.
    ''' </summary>
    Public Const GENDER_MALE As Integer = 1
    Public Const GENDER_FEMALE As Integer = 2

    ''' <summary>
    ''' The explicit numbers are what sForcePlate.Type carries across the native boundary as a
    ''' 4-byte unsigned value, so they must not be renumbered. The DescriptionAttribute texts supply
    ''' display names and can be read through System.ComponentModel.
    ''' </summary>
    Public Enum DLLForcePlateType
        <Description("Kistler")> Kistler = 3
        <Description("AMTI")> AMTI = 4
        <Description("Kyowa Dengyo")> KyowaDengyo = 5
        <Description("AMTI AccuGait")> AMTIAccuGait = 6
        <Description("AMTI AccuGait 232")> AMTIAccuGait_232 = 7
        <Description("6DOF Transducer")> IPECS = 8
        <Description("Motek R-Mill")> Motek_VGait = 9
        <Description("Bertec")> Bertec = 10
        <Description("DalriZo")> DalriZo = 11
        <Description("Treadmetrix Treadmill")> Treadmetrix = 12
        <Description("Async Digital")> AsyncDigital = 13
    End Enum

    Public Enum DVDeviceType
        GENERIC = 0
        AUDIO_RECORDER = 1
        AUDIO_PLAYER = 2
        VIDEO_RECORDER = 3
        VIDEO_PLAYER = 4
    End Enum

    Public Enum DVVideoFormat
        DVFORMAT_VIDEO_ONLY = 0
        DVFORMAT_INTERLEAVED = 1
    End Enum

    ''' <summary>
    ''' Mirrors a native record field by field. Its embedded arrays start as Nothing and it has no
    ''' Initialize method, so the caller has to allocate each array at its SizeConst length before
    ''' marshaling. The marshaler rejects an embedded array whose length differs from the declared
    ''' one.
    ''' </summary>
    Public Structure sForcePlate
        <MarshalAs(UnmanagedType.U4)> Public Type As DLLForcePlateType
        Public Width As Single
        Public Length As Single
        Public ScaleFactor As Single
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=3), VBFixedArray(3)> Dim Position() As Single
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=9), VBFixedArray(9)> Dim Orientation() As Single
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=3), VBFixedArray(3)> Dim ElectricalOrigin() As Single   'In mm, measured from center of plate on physical blue plate (for Kistler 9281A).  Applied BEFORE plate Orientation (but AFTER Position)
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=144), VBFixedArray(144)> Dim CalibrationMatrix() As Single
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=16), VBFixedString(16)> Dim SerialNumber() As Char
        ''' <summary>
        ''' Marshaled as a single byte, not the default 4-byte Boolean, to match the native field
        ''' width.
        ''' </summary>
        <MarshalAs(UnmanagedType.U1)> Public AttachedToObject As Boolean
        Public AttachedObjectIndex As Integer
        Public AttachedSegmentIndex As Integer
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=3), VBFixedArray(3)> Dim AttachedPositionOffset() As Single
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=9), VBFixedArray(9)> Dim AttachedOrientationOffset() As Single

        Public AsyncDeviceType As EVaRT_dll_Declarations.AsyncDeviceType
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=256), VBFixedString(256)> Dim AsyncDevice() As Char
    End Structure

    Public Enum DataVariableType
        NONE = 0
        MARKER_POSITION = 1
        MARKER_VELOCITY = 2
        MARKER_ACCELERATION = 3
        MARKER_RESIDUAL = 4
        VIRTUAL_MARKER_POSITION = 5
        VIRTUAL_MARKER_VELOCITY = 6
        VIRTUAL_MARKER_ACCELERATION = 7
        SEGMENT_POSITION = 8
        SEGMENT_VELOCITY = 9
        SEGMENT_ACCELERATION = 10
        SEGMENT_ROTATION = 11
        SEGMENT_ANGULAR_VELOCITY = 12
        SEGMENT_ANGULAR_ACCELERATION = 13
        SEGMENT_POWER = 14
        SEGMENT_LENGTH = 15
        SEGMENT_COM = 16
        SEGMENT_MOMENT = 17
        SEGMENT_FORCE = 18
        ANALOG_VOLTAGE = 19
        FORCEPLATE_COP = 20
        FORCEPLATE_FORCE = 21
        FORCEPLATE_FREE_MOMENT = 22
        USER_DEFINED = 23
        CONSTANT = 24
        MARKERSET_TEMPLATE_RES = 25
        MARKERSET_AVG_3D_RES = 26
        MARKERSET_SOLVE_RES = 27
        SDK2_LATENCY = 28
        CAMERA_RESIDUAL = 29
        TRACKING_3D_RESIDUAL = 30
        ANALYSIS_TWO_MARKER_DIST = 31
        ANALYSIS_FOUR_MARKER_ANGLE = 32
        ENCODER_ZOOM = 33
        ENCODER_FOCUS = 34
        KINETICS_COP = 35
        KINETICS_GRF = 36
        KINETICS_FREE_MOMENT = 37
        ASYNC_DEVICE_DATA = 38
    End Enum

    ''' <summary>
    ''' No explicit values are given, so NONE is 0 and the operations run from ADD = 1 to DIVIDE =
    ''' 4.
    ''' </summary>
    Public Enum UserCalculationType
        NONE
        ADD
        SUBTRACT
        MULTIPLY
        DIVIDE
    End Enum

    ''' <summary>
    ''' Only the first member has an explicit value, and each later one counts up from it.
    ''' SOLVER_SLIDER is 2, SOLVER_SHAREDSPHERICAL is 11 and SOLVER_TRANSLATION is 12. The blank
    ''' line does not affect the numbering.
    ''' </summary>
    Public Enum SOLVER_JOINTTYPE
        SOLVER_HINGE = 1
        SOLVER_SLIDER
        SOLVER_UNIVERSAL
        SOLVER_SPHERICAL
        SOLVER_GIMBAL
        SOLVER_6DOF
        SOLVER_FIXED
        SOLVER_SHAREDHINGE
        SOLVER_SHAREDSLIDER
        SOLVER_SHAREDUNIVERSAL
        SOLVER_SHAREDSPHERICAL

        SOLVER_TRANSLATION
    End Enum

    Public Structure SolverAxis
        Public Ratio As Double
        Public X As Double
        Public Y As Double
        Public Z As Double
        Public MinAngle As Double
        Public MaxAngle As Double
        Public MinAngleStiffness As Double
        Public MaxAngleStiffness As Double
        Public SharedMasterDof As Integer
    End Structure

    Public Structure SolverJoint2
        Public JointType As SOLVER_JOINTTYPE
        Public Master As Integer
        ''' <summary>
        ''' VBFixedArray(2) gives the bounds 0 to 2, which is three elements and matches SizeConst
        ''' 3.
        ''' </summary>
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=3), VBFixedArray(2)> Dim Axes() As SolverAxis

        ''' <summary>
        ''' ReDim Axes(2) allocates the three axes the marshaler expects.
        ''' </summary>
        Public Sub Initialize()
            ReDim Axes(2)
        End Sub

    End Structure

    ''' <summary>
    ''' The flags are Integer rather than Boolean so that each one marshals as a 4-byte integer.
    ''' This structure has no Initialize method, so units must be allocated at 32 characters by the
    ''' caller.
    ''' </summary>
    Public Structure SolverModelInfo
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=32), VBFixedString(32)> Dim units() As Char
        Public GlobalScale As Double
        Public bUseJointLimits As Integer
        Public iMatrixMethod As Integer
        Public dAccuracy As Double
        Public bOrientBody As Integer
        Public nMaxIterations As Integer
        Public bUseFootContactConstraints As Integer
    End Structure

    Public Structure SolverAttachment
        Public iType As Integer
        Public iMarker As Integer
        Public Weight As Double
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=3), VBFixedArray(2)> Dim MarkerOffset() As Double

        ''' <summary>
        ''' Allocates the three offset components, with indexes 0 to 2.
        ''' </summary>
        Public Sub Initialize()
            ReDim MarkerOffset(2)
        End Sub

    End Structure
    Public Structure SolverSegment
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=3), VBFixedArray(2)> Dim Translation() As Double
        Public RotationAngle As Double
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=3), VBFixedArray(2)> Dim RotationAxis() As Double
        Public Scale As Double
        Public length As Double
        Public nAttachments As Integer
        Public iDummy As Integer
        ''' <summary>
        ''' There are 20 fixed slots, with indexes 0 to 19, and nAttachments sits beside them as a
        ''' count.
        ''' </summary>
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=20), VBFixedArray(19)> Dim Attachments() As SolverAttachment
        Public Joint As SolverJoint2

        ''' <summary>
        ''' Allocates both 3-element vectors and the 20 attachment slots, and resets the count to
        ''' zero. It also calls Joint.Initialize, because the nested structure's Axes array would
        ''' otherwise stay Nothing and fail to marshal.
        ''' </summary>
        Public Sub Initialize()
            ReDim Translation(2)
            ReDim RotationAxis(2)
            nAttachments = 0
            ReDim Attachments(19)
            Joint.Initialize()
        End Sub

    End Structure
    Public Structure structKineticSegment
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=128), VBFixedString(128)> Dim name() As Char
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=7), VBFixedArray(6)> Dim Values() As Double
        Public Mass As Double
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=3), VBFixedArray(2)> Dim CenterOfMass() As Double
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=3), VBFixedArray(2)> Dim MomentOfInertia() As Double

        ''' <summary>
        ''' Allocates the 7 values and the two 3-element vectors so the structure matches its
        ''' SizeConst lengths.
        ''' </summary>
        Public Sub Initialize()
            ReDim Values(6)
            ReDim CenterOfMass(2)
            ReDim MomentOfInertia(2)
        End Sub

    End Structure
    Public Structure sStats
        Public Count As Integer
        Public Min As Double
        Public Max As Double
        Public Mean As Double
        Public StdDev As Double
    End Structure
    Public Structure sPO
        Public x As Double
        Public y As Double
        Public z As Double
        Public ax As Double
        Public ay As Double
        Public az As Double
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=9), VBFixedArray(9)> Dim matrix() As Double
        Public iRotationOrder As Integer

        Public Sub Initialize()
            ReDim matrix(9)
        End Sub

    End Structure
    Public Structure sCamera
        Public Index As Integer
        Public X As Double
        Public Y As Double
        Public Z As Double
        Public Azimuth As Double
        Public Elevation As Double
        Public Roll As Double
        Public PrincipalPt_U As Double
        Public PrincipalPt_V As Double
        Public FocalLength As Double
        Public IP_Address As Int64
        Public Version As Int64
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=3), VBFixedArray(3)> Dim BuildDate_Software() As Integer
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=3), VBFixedArray(3)> Dim BuildDate_Hardware() As Integer
        Public Sub initialize()

            ReDim BuildDate_Software(3)
            ReDim BuildDate_Hardware(3)

        End Sub
    End Structure

    Public Structure SkinJointMapping
        Public iSegment As Integer

        Public OffsetX As Single
        Public OffsetY As Single
        Public OffsetZ As Single
        Public OffsetRX As Single
        Public OffsetRY As Single
        Public OffsetRZ As Single
        <MarshalAs(UnmanagedType.U1)> Public AllowTranslation As Boolean
    End Structure
    Public Structure structCentroidAnaysis
        Public m_nFrames As Integer
        Public m_nCentroids As Integer
        Public m_fAvgSize As Single
        Public m_fStdDev_U As Single
        Public m_fStdDev_V As Single
        Public m_nJittersDetected As Integer
    End Structure
    Public Structure sCameraCapabilities
        Public bCentroids As Integer
        Public bEdges As Integer
        Public bGSImages As Integer
        Public bFocusControl As Integer
        Public bApertureControl As Integer
        Public bZoomControl As Integer
        Public bIMUData As Integer
        Public bInsight As Integer
        Public bAutoInsight As Integer
        Public bDisplayControl As Integer
        Public bBadRowsCols As Integer
        Public bSensorReset As Integer
        Public bLensReporting As Integer
        Public nMaxMasks As Integer
        Public bGSFloor As Integer
        Public bGSAsyLimit As Integer
        Public bGSMargin As Integer
    End Structure
    Public Structure EyeTrackerCalibrationPoint
        Public iFrame As Integer
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=3), VBFixedArray(3)> Dim GazeDir_L() As Double
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=3), VBFixedArray(3)> Dim GazeDir_R() As Double
        Public EyePO_L As sPO
        Public EyePO_R As sPO
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=3), VBFixedArray(3)> Dim MarkerPos() As Single
    End Structure
    Public Enum GaitEventType
        LHS = 0
        LTO = 1
        LHSFP = 2
        RHS = 3
        RTO = 4
        RHSFP = 5
        NONE = 6
    End Enum
    Public Enum EventType
        User = 0
        Gait = 1
        Threshold = 2
    End Enum
    ''' <summary>
    ''' Pairs a menu label with an identifier of any type. Being generic, it is used only on the
    ''' managed side and is not passed to native code.
    ''' </summary>
    Public Structure MenuItemWithID(Of IDType)
        Public strLabel As String
        Public ID As IDType
    End Structure
    Public Structure structC3DImportData
        Public nChannels As Integer
        ''' <summary>
        ''' Sized as 320 * 256 = 81,920 characters. The 320 equals MAX_ANA_CHANNELS, although the
        ''' literal is repeated here instead of using the constant.
        ''' </summary>
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=320 * 256), VBFixedArray(320 * 256)> Public strChannelNames() As Char
        ''' <summary>
        ''' VBFixedArray(319) gives the bounds 0 to 319, which is 320 gains and matches SizeConst
        ''' 320.
        ''' </summary>
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=320), VBFixedArray(319)> Public iChannelGains() As Integer
        Public iUpAxis As Integer   'index of up axis, 0 for X, 1 for Y, 2 for Z
        ''' <summary>
        ''' These Booleans carry no MarshalAs attribute, so they use the default 4-byte Boolean
        ''' marshaling. The single-byte fields in sForcePlate are marshaled differently.
        ''' </summary>
        Public bMarkerNamesFromDesc As Boolean
        Public bForceOneSubject As Boolean
        Public bIgnoreStarMarkers As Boolean
        Public bCompressUnnamed As Boolean
    End Structure
    Public Structure sTrimCaptureOptions
        Public bSaveAllFrames As Boolean
        Public bSaveNamedMarkers As Boolean
        Public bSaveUnnamedMarkers As Boolean
        Public bSaveVirtualMarkers As Boolean
        Public bAutoSelectFrames As Boolean
        Public bUseExportDir As Boolean
        Public bSubSample As Boolean
        Public iSubSampleStep As Integer
        Public bTrimVCX As Boolean
        Public bTrimANB As Boolean
        Public bTrimAVI As Boolean
        Public bTrimTRC As Boolean
        Public bTrimTRB As Boolean
        Public bTrimHTR As Boolean
        Public bTrimGTR As Boolean
        Public bTrimWAV As Boolean
        Public bTrimEMR As Boolean
        Public bTrimEVT As Boolean
        Public bTrimCGV As Boolean
        Public bTrimADD As Boolean
    End Structure
    Public Structure sPackageCaptureOptions
        Public Setup As Boolean
        Public VCData As Boolean
        Public AnalogData As Boolean
        Public VideoData As Boolean
        Public AudioData As Boolean
        Public TimeCode As Boolean
        Public ADDData As Boolean
        Public CyberGlove As Boolean
        Public EMGData As Boolean
        Public EMRData As Boolean
        Public ENCData As Boolean
        Public MarkerData As Boolean
        Public MarkerSets As Boolean
        Public SkeletonData As Boolean
        Public EventData As Boolean

        ''' <summary>
        ''' Sets all 15 flags to the same value. A field added to the structure must also be added
        ''' here, or SetAll will leave it unchanged.
        ''' </summary>
        Public Sub SetAll(ByVal Value As Boolean)

            Setup = Value
            VCData = Value
            AnalogData = Value
            VideoData = Value
            AudioData = Value
            TimeCode = Value
            ADDData = Value

            CyberGlove = Value
            EMGData = Value
            EMRData = Value
            ENCData = Value
            MarkerData = Value
            MarkerSets = Value
            SkeletonData = Value
            EventData = Value
        End Sub

    End Structure

    Public Structure structVMarker
        Public MyIndex As Integer
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=128), VBFixedString(128)> Public Name() As Char
        Public iType As Integer
        Public iMarker_Origin As Integer
        Public iMarker_LongAxis As Integer
        Public iMarker_PlaneAxis As Integer
        Public fOffset_X As Single
        Public fOffset_Y As Single
        Public fOffset_Z As Single
        Public iBone As Integer
    End Structure

End Module

Structure ThreadInfo
    <MarshalAs(UnmanagedType.ByValArray, SizeConst:=128), VBFixedString(128)> Public Name() As Char
    Public nCharsName As Integer
    Public Handle As Integer
    Public dTime As Double     'Time of last call
End Structure
''' <summary>
''' None is -1 so that it sits outside the real options, which start at 0.
''' </summary>
Enum GraphAreaStyleOptions
    None = -1
    Window = 0
    Axes = 1   'Specifies that the graph area, along with the axis labels, should get the style properties
End Enum
Enum ScalingOptions
    UseMinMaxProperties
    AutoScale
End Enum
Enum Side
    Left
    Right
    Top
    Bottom

    ''' <summary>
    ''' Left through Bottom are numbered 0 to 3 by default, and None is set to -1 to keep it apart
    ''' from them.
    ''' </summary>
    None = -1
End Enum
Enum TickOptions
    None = 0
    TickMarks = 1
    Lines = 2
End Enum
Enum LayoutStyle
    Standard = 1
    Grid = 2
End Enum
Enum SkyLexerToken
    KnownFunction = 235
End Enum
Structure LensCorrection
    Public xscale As Double
    Public yscale As Double
    Public xc As Double
    Public yc As Double
    Public k1 As Double
End Structure
Structure CalcIteration
    'Radial Distortion Correction parameters
    Public m_Index As Integer
    Public m_FocusEncoderValue As Integer
    Public m_ZoomEncoderValue As Integer
    Public m_Offset_PO As sPO_Encoder
    Public m_LensCorrection As LensCorrection

    'calibration data
    Public m_CalcValues() As Double 'calculated 2D points
End Structure
Public Structure GaitStudyOverview
    Public PatientName As String
    Public PatientNumber As String
    ''' <summary>
    ''' Holds a gender code as an Integer, with the same type as GENDER_MALE (1) and GENDER_FEMALE
    ''' (2) above.
    ''' </summary>
    Public PatientGender As Integer
    Public PatientAge As Integer
    Public PatientHeight As Single
    Public PatientLtFootLen As Single
    Public PatientRtFootLen As Single
    Public PatientWeight As Single

    Public StudyDate As DateTime
    Public Technician As String
    Public Diagnosis As String
End Structure
