' Presents one tracking camera as an object for a property grid, with labels, descriptions and
' categories given as resource keys that the localizer attributes resolve. CameraDef keeps a cache
' of camera values that GetValues fills from the camera functions using m_Index, and most getters
' only return that cache. Setting any of the six pose properties stores the new value and then
' sends the whole pose through Commit_PO_Values, which on failure reloads the cache with GetValues
' before rethrowing. RingLightType and Selected skip the cache and query the camera on every read.
Imports System.ComponentModel

''' <summary>
''' Holds resource keys rather than display text; each key is handed to a Localizer attribute on a
''' CameraDef property, which looks up the string that is shown. Principal point, focal length and
''' ring light have display-name keys only, and their properties reuse that key as the description.
''' </summary>
Public Class CameraDefResourceStrings

    Public Const GeneralCategory As String = "strGeneral"
    Public Const LensCategory As String = "strLens"
    Public Const PositionCategory As String = "strPosition"

    Public Const IndexDisplayName As String = "strIndex"
    Public Const IndexDescription As String = "strTheCamerasNumber"

    Public Const ModelDisplayName As String = "strModel"
    Public Const ModelDescription As String = "strTheCamerasModel"

    Public Const CPUSerialNoDisplayName As String = "strCPUSerialNo"
    Public Const CPUSerialNoDescription As String = "strTheCamerasCPUBoardSerialNumber"

    Public Const MasterCameraDisplayName As String = "strMasterCamera"
    Public Const MasterCameraDescription As String = "strOneCameraMustBeTheMaster"

    Public Const VersionDisplayName As String = "strVersion"
    Public Const VersionDescription As String = "strTheCamerasVersionNumber"

    Public Const HWBuildDateDisplayName As String = "strHWBuildDate"
    Public Const HWBuildDateDescription As String = "strTheCamerasFPGABuildDate"

    Public Const SWBuildDateDisplayName As String = "strSWBuildDate"
    ''' <summary>
    ''' Declared as SwBuildDateDescription while the attribute on BuildDate_SW names
    ''' SWBuildDateDescription; Visual Basic identifiers ignore case, so both refer to this
    ''' constant.
    ''' </summary>
    Public Const SwBuildDateDescription As String = "strTheCamerasFirmwareBuildDate"

    Public Const IPAddressDisplayName As String = "strIPAddress"
    Public Const IPAddressDescription As String = "strEthernetAddressForThisCamera"

    Public Const XDisplayName As String = "strX"
    Public Const XDescription As String = "strXPositionValue"

    Public Const YDisplayName As String = "strY"
    Public Const YDescription As String = "strYPositionValue"

    Public Const ZDisplayName As String = "strZ"
    Public Const ZDescription As String = "strZPositionValue"

    Public Const AzimuthDisplayName As String = "strAzimuth"
    Public Const AzimuthDescription As String = "strAzimuthRotationValue"

    Public Const ElevationDisplayName As String = "strElevation"
    Public Const ElevationDescription As String = "strElevationRotationValue"

    Public Const RollDisplayName As String = "strRoll"
    Public Const RollDescription As String = "strRollRotationValue"

    Public Const PrincipalPtUDisplayName As String = "strPrincipalPtU"
    Public Const PrincipalPtVDisplayName As String = "strPrincipalPtV"

    Public Const PrincipalPtUVDisplayName As String = "strPrincipalPtUV"

    Public Const FocalLengthDisplayName As String = "strFocalLength"

    Public Const HFOVDisplayName As String = "strHFOV"
    Public Const HFOVDescription As String = "strHorizontalFieldOfView"

    Public Const VFOVDisplayName As String = "strVFOV"
    Public Const VFOVDescription As String = "strVerticalFieldOfView"

    Public Const FieldOfViewDisplayName As String = "strFieldOfViewPlusMinus"
    Public Const FieldOfViewDescription As String = "strHorizontalAndVerticalFieldOfView"

    Public Const RingLightTypeDisplayName As String = "strRingLightType"

End Class

Friend Class CameraDef
    Inherits Def

    ''' <summary>
    ''' Zero-based camera number passed to every camera call in this class; it is public and must
    ''' name the intended camera before GetValues or any pose setter runs, since the empty
    ''' constructor leaves it at 0.
    ''' </summary>
    Public m_Index As Integer
    Private m_bMaster As Boolean
    Private m_Model As String
    Private m_SerialNumber As String
    Private m_Version As String
    Private m_BuildDate_Software As String
    Private m_BuildDate_Hardware As String
    ''' <summary>
    ''' Cached pose; each setter below writes one of these and then sends all six together, so the
    ''' other five must already hold current values from GetValues.
    ''' </summary>
    Private m_X As Single
    Private m_Y As Single
    Private m_Z As Single
    Private m_Azimuth As Single
    Private m_Elevation As Single
    Private m_Roll As Single
    Private m_PrincipalPt_U As Single
    Private m_PrincipalPt_V As Single
    ''' <summary>
    ''' Cached lens values; HFov and VFov are in degrees, or -1 when the focal length read back as
    ''' zero.
    ''' </summary>
    Private m_FocalLength As Single
    Private m_HFov As Single
    Private m_VFov As Single
    Private m_IP_Address As String
    Private m_Brightness As Integer
    Private m_Threshold As Integer
    Private m_GreyScaleFloor As Integer

    ''' <summary>
    ''' Leaves every field at its default (strings Nothing, numbers 0) until GetValues runs.
    ''' </summary>
    Public Sub New()

    End Sub

    ''' <summary>
    ''' Shown one-based, so an m_Index of 0 is displayed as 1, matching the number in Name.
    ''' </summary>
    <MergableProperty(False),
    DisplayNameAttributeLocalizer(CameraDefResourceStrings.IndexDisplayName),
    DescriptionAttributeLocalizer(CameraDefResourceStrings.IndexDescription),
    CategoryAttributeLocalizer(CameraDefResourceStrings.GeneralCategory)> _
    Public ReadOnly Property Index() As Integer
        Get
            Return m_Index + 1
        End Get
    End Property

    <MergableProperty(False),
    DisplayNameAttributeLocalizer(CameraDefResourceStrings.ModelDisplayName),
    DescriptionAttributeLocalizer(CameraDefResourceStrings.ModelDescription),
    CategoryAttributeLocalizer(CameraDefResourceStrings.GeneralCategory)> _
    Public ReadOnly Property Model() As String
        Get
            Return m_Model
        End Get
    End Property

    <MergableProperty(False),
    DisplayNameAttributeLocalizer(CameraDefResourceStrings.CPUSerialNoDisplayName),
    DescriptionAttributeLocalizer(CameraDefResourceStrings.CPUSerialNoDescription),
    CategoryAttributeLocalizer(CameraDefResourceStrings.GeneralCategory)> _
    Public ReadOnly Property SerialNumber() As String
        Get
            Return m_SerialNumber
        End Get
    End Property

    ''' <summary>
    ''' Reports the cached master flag; the True/False text comes from
    ''' LocalizedBooleanTypeConverter.
    ''' </summary>
    <MergableProperty(False),
    TypeConverter(GetType(LocalizedBooleanTypeConverter)),
    DisplayNameAttributeLocalizer(CameraDefResourceStrings.MasterCameraDisplayName),
    DescriptionAttributeLocalizer(CameraDefResourceStrings.MasterCameraDescription),
    CategoryAttributeLocalizer(CameraDefResourceStrings.GeneralCategory)> _
    Public ReadOnly Property IsMaster() As Boolean
        Get
            Return m_bMaster
        End Get
    End Property

    <MergableProperty(False),
    DisplayNameAttributeLocalizer(CameraDefResourceStrings.VersionDisplayName),
    DescriptionAttributeLocalizer(CameraDefResourceStrings.VersionDescription),
    CategoryAttributeLocalizer(CameraDefResourceStrings.GeneralCategory)> _
    Public ReadOnly Property Version() As String
        Get
            Return m_Version
        End Get
    End Property

    <MergableProperty(False),
    DisplayNameAttributeLocalizer(CameraDefResourceStrings.HWBuildDateDisplayName),
    DescriptionAttributeLocalizer(CameraDefResourceStrings.HWBuildDateDescription),
    CategoryAttributeLocalizer(CameraDefResourceStrings.GeneralCategory)> _
    Public ReadOnly Property BuildDate_HW() As String
        Get
            Return m_BuildDate_Hardware
        End Get
    End Property

    <MergableProperty(False),
    DisplayNameAttributeLocalizer(CameraDefResourceStrings.SWBuildDateDisplayName),
    DescriptionAttributeLocalizer(CameraDefResourceStrings.SWBuildDateDescription),
    CategoryAttributeLocalizer(CameraDefResourceStrings.GeneralCategory)> _
    Public ReadOnly Property BuildDate_SW() As String
        Get
            Return m_BuildDate_Software
        End Get
    End Property

    ''' <summary>
    ''' The setter passes the text to Eagle_SetCameraAddress and stores it only when the call
    ''' returns 0, so a rejected address leaves the previous value showing.
    ''' </summary>
    <MergableProperty(False),
    DisplayNameAttributeLocalizer(CameraDefResourceStrings.IPAddressDisplayName),
    DescriptionAttributeLocalizer(CameraDefResourceStrings.IPAddressDescription),
    CategoryAttributeLocalizer(CameraDefResourceStrings.GeneralCategory)> _
    Public Property IP_Address() As String
        Get
            Return m_IP_Address
        End Get
        Set(ByVal Value As String)
            Dim iResult As Integer = Eagle_SetCameraAddress(Value)
            If iResult = 0 Then
                m_IP_Address = Value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Each pose setter updates its own field and then calls Commit_PO_Values, which sends all six
    ''' pose values at once; if that throws, the cache has already been reloaded from the camera, so
    ''' the grid shows the camera's values rather than the rejected input.
    ''' </summary>
    <MergableProperty(False),
    DisplayNameAttributeLocalizer(CameraDefResourceStrings.XDisplayName),
    DescriptionAttributeLocalizer(CameraDefResourceStrings.XDescription),
    CategoryAttributeLocalizer(CameraDefResourceStrings.PositionCategory)> _
    Public Property X() As Single
        Get
            Return m_X
        End Get

        Set(ByVal Value As Single)
            m_X = Value

            Commit_PO_Values()
        End Set
    End Property

    <MergableProperty(False),
    DisplayNameAttributeLocalizer(CameraDefResourceStrings.YDisplayName),
    DescriptionAttributeLocalizer(CameraDefResourceStrings.YDescription),
    CategoryAttributeLocalizer(CameraDefResourceStrings.PositionCategory)> _
    Public Property Y() As Single
        Get
            Return m_Y
        End Get

        Set(ByVal Value As Single)
            m_Y = Value

            Commit_PO_Values()
        End Set
    End Property

    <MergableProperty(False),
    DisplayNameAttributeLocalizer(CameraDefResourceStrings.ZDisplayName),
    DescriptionAttributeLocalizer(CameraDefResourceStrings.ZDescription),
    CategoryAttributeLocalizer(CameraDefResourceStrings.PositionCategory)> _
    Public Property Z() As Single
        Get
            Return m_Z
        End Get

        Set(ByVal Value As Single)
            m_Z = Value

            Commit_PO_Values()
        End Set
    End Property

    <MergableProperty(False),
    DisplayNameAttributeLocalizer(CameraDefResourceStrings.AzimuthDisplayName),
    DescriptionAttributeLocalizer(CameraDefResourceStrings.AzimuthDescription),
    CategoryAttributeLocalizer(CameraDefResourceStrings.PositionCategory)> _
    Public Property Azimuth() As Single
        Get
            Return m_Azimuth
        End Get

        Set(ByVal Value As Single)
            m_Azimuth = Value

            Commit_PO_Values()
        End Set
    End Property

    <MergableProperty(False),
    DisplayNameAttributeLocalizer(CameraDefResourceStrings.ElevationDisplayName),
    DescriptionAttributeLocalizer(CameraDefResourceStrings.ElevationDescription),
    CategoryAttributeLocalizer(CameraDefResourceStrings.PositionCategory)> _
    Public Property Elevation() As Single
        Get
            Return m_Elevation
        End Get

        Set(ByVal Value As Single)
            m_Elevation = Value

            Commit_PO_Values()
        End Set
    End Property

    <MergableProperty(False),
    DisplayNameAttributeLocalizer(CameraDefResourceStrings.RollDisplayName),
    DescriptionAttributeLocalizer(CameraDefResourceStrings.RollDescription),
    CategoryAttributeLocalizer(CameraDefResourceStrings.PositionCategory)> _
    Public Property Roll() As Single
        Get
            Return m_Roll
        End Get

        Set(ByVal Value As Single)
            m_Roll = Value

            Commit_PO_Values()
        End Set
    End Property

    <MergableProperty(False),
    DisplayNameAttributeLocalizer(CameraDefResourceStrings.PrincipalPtUDisplayName),
    DescriptionAttributeLocalizer(CameraDefResourceStrings.PrincipalPtUDisplayName),
    CategoryAttributeLocalizer(CameraDefResourceStrings.LensCategory)> _
   Public ReadOnly Property PrincipalPt_U() As Single
        Get
            Return m_PrincipalPt_U
        End Get
    End Property

    <MergableProperty(False),
    DisplayNameAttributeLocalizer(CameraDefResourceStrings.PrincipalPtVDisplayName),
    DescriptionAttributeLocalizer(CameraDefResourceStrings.PrincipalPtVDisplayName),
    CategoryAttributeLocalizer(CameraDefResourceStrings.LensCategory)> _
   Public ReadOnly Property PrincipalPt_V() As Single
        Get
            Return m_PrincipalPt_V
        End Get
    End Property

    ''' <summary>
    ''' Composes the two cached principal point values with default Single formatting, for example U
    ''' 320.5 and V 240 give "(320.5, 240)"; the decimal separator follows the current culture.
    ''' </summary>
    <MergableProperty(False),
    DisplayNameAttributeLocalizer(CameraDefResourceStrings.PrincipalPtUVDisplayName),
    DescriptionAttributeLocalizer(CameraDefResourceStrings.PrincipalPtUVDisplayName),
    CategoryAttributeLocalizer(CameraDefResourceStrings.LensCategory)> _
    Public ReadOnly Property PrincipalPt_UV() As String
        Get
            Return "(" & PrincipalPt_U & ", " & PrincipalPt_V & ")"
        End Get
    End Property

    <MergableProperty(False),
    DisplayNameAttributeLocalizer(CameraDefResourceStrings.FocalLengthDisplayName),
    DescriptionAttributeLocalizer(CameraDefResourceStrings.FocalLengthDisplayName),
    CategoryAttributeLocalizer(CameraDefResourceStrings.LensCategory)> _
   Public ReadOnly Property FocalLength() As Single
        Get
            Return m_FocalLength
        End Get
    End Property

    <MergableProperty(False),
    DisplayNameAttributeLocalizer(CameraDefResourceStrings.HFOVDisplayName),
    DescriptionAttributeLocalizer(CameraDefResourceStrings.HFOVDescription),
    CategoryAttributeLocalizer(CameraDefResourceStrings.LensCategory)> _
    Public ReadOnly Property HFov() As Single
        Get
            Return m_HFov
        End Get
    End Property

    <MergableProperty(False),
    DisplayNameAttributeLocalizer(CameraDefResourceStrings.VFOVDisplayName),
    DescriptionAttributeLocalizer(CameraDefResourceStrings.VFOVDescription),
    CategoryAttributeLocalizer(CameraDefResourceStrings.LensCategory)> _
    Public ReadOnly Property VFov() As Single
        Get
            Return m_VFov
        End Get
    End Property

    ''' <summary>
    ''' Builds one line from both field-of-view values. A cached -1, set by GetValues when the focal
    ''' length is zero, becomes "N/A"; other values use the "F" fixed-point format with the
    ''' culture's default number of decimals, so 26.5651 and 20.556 usually read "H: 26.57   V:
    ''' 20.56".
    ''' </summary>
    <MergableProperty(False),
    DisplayNameAttributeLocalizer(CameraDefResourceStrings.FieldOfViewDisplayName),
    DescriptionAttributeLocalizer(CameraDefResourceStrings.FieldOfViewDescription),
    CategoryAttributeLocalizer(CameraDefResourceStrings.LensCategory)> _
    Public ReadOnly Property Fov() As String
        Get
            Dim sHFov As String
            ' Exact comparison works because -1 is assigned directly as a marker, never computed.
            If HFov = -1 Then
                sHFov = "N/A"
            Else
                sHFov = HFov.ToString("F")
            End If

            Dim sVFov As String
            If VFov = -1 Then
                sVFov = "N/A"
            Else
                sVFov = VFov.ToString("F")
            End If

            Return "H: " & sHFov & "   V: " & sVFov
        End Get
    End Property

    ''' <summary>
    ''' Not cached: each read calls Eagle_GetRingLightType for m_Index and maps the returned code to
    ''' a fixed label.
    ''' </summary>
    <MergableProperty(False),
    DisplayNameAttributeLocalizer(CameraDefResourceStrings.RingLightTypeDisplayName),
    DescriptionAttributeLocalizer(CameraDefResourceStrings.RingLightTypeDisplayName),
    CategoryAttributeLocalizer(CameraDefResourceStrings.GeneralCategory)> _
    Public ReadOnly Property RingLightType() As String
        Get
            Dim ringLightResult As Integer = Eagle_GetRingLightType(m_Index)

            Select Case ringLightResult

                Case 1
                    Return "1: 630nm (RED)"
                Case 4
                    Return "4: 750nm (Near IR)"

                Case 5
                    Return "5: HD 750nm (Near IR)"

                Case 7
                    Return "7: 850nm (IR)"

                Case 8
                    Return "8: HD 850nm (IR)"

                Case 9
                    Return "9: 50ma 750nm (Near IR)"

                Case 10
                    Return "10: 45ma 750nm (Near IR)"

                Case 11
                    Return "11: 40ma 750nm (Near IR)"

                Case 12
                    Return "12: HPRL2"

                Case 13
                    Return "13: Kestrel"

                Case 14
                    Return "14: 40ma 850nm (IR)"

                ' Codes without a label, such as 0, 2, 3 or 6, and any error value all fall to
                ' "Unknown".
                Case Else : Return "Unknown"
            End Select
        End Get
    End Property

    ''' <summary>
    ''' Pushes the cached pose to the camera and then redraws. Any error jumps to L0, which reloads
    ''' the cached values from the camera, redraws and passes the error on.
    ''' </summary>
    Private Sub Commit_PO_Values() ' position and orientation
        On Error GoTo L0
        ' Six-slot array in the layout Camera_SetPosition and Camera_GetPosition share: X, Y, Z in
        ' 0 to 2, elevation in 3, azimuth in 4, roll in 5. GetValues reads the same slots, so a
        ' value written here comes back into the same field.
        Dim dXYZ As Double()
        ReDim dXYZ(5)
        dXYZ(0) = m_X
        dXYZ(1) = m_Y
        dXYZ(2) = m_Z
        dXYZ(4) = m_Azimuth
        dXYZ(3) = m_Elevation
        dXYZ(5) = m_Roll
        ' The Single fields widen to Double in the array, and Camera_SetPosition receives the full
        ' pose even when only one part changed.
        Camera_SetPosition(m_Index, dXYZ)
        MainDisplay_RequestRedraw(-1)
        Exit Sub
L0:
        ' The exception is taken from Err before the recovery calls run, so the rethrown exception
        ' is the one raised by the camera call, whatever state Err is in afterwards.
        Dim ex As Exception = Err.GetException()
        GetValues()
        MainDisplay_RequestRedraw(-1)
        Throw ex
    End Sub

    ''' <summary>
    ''' Refreshes the whole cache from the camera identified by m_Index: pose first, then lens
    ''' values and field of view, then identity strings, then the address.
    ''' </summary>
    Public Overrides Sub GetValues()

        ' handle all position and orientation values here
        Dim dXYZ As Double()
        ' Upper bound 5 gives the six slots Camera_GetPosition fills; slots 3 and 4 are elevation
        ' and azimuth, the same layout Commit_PO_Values writes.
        ReDim dXYZ(5)
        Camera_GetPosition(m_Index, dXYZ)
        m_X = dXYZ(0)
        m_Y = dXYZ(1)
        m_Z = dXYZ(2)
        m_Azimuth = dXYZ(4)
        m_Elevation = dXYZ(3)
        m_Roll = dXYZ(5)

        ' The principal point calls take no camera index, unlike the focal length and sensor size
        ' calls that follow.
        m_PrincipalPt_U = Camera_GetPrincipalPtU()
        m_PrincipalPt_V = Camera_GetPrincipalPtV()
        m_FocalLength = Camera_GetCameraConstant(m_Index)
        Dim fSensorWidth As Single, fSensorHeight As Single
        Camera_GetSensorSize(m_Index, fSensorWidth, fSensorHeight)
        ' A zero focal length would divide by zero below, so both angles get the -1 marker that
        ' Fov shows as N/A.
        If (m_FocalLength = 0) Then
            m_HFov = -1.0F
            m_VFov = -1.0F
        Else
            ' Half-angle from the optical axis to the sensor edge, converted from radians with 180
            ' / 3.14159. For example, width 10 and focal length 10 give Atan(0.5), about 0.4636
            ' rad or 26.57 degrees; height 7.5 gives Atan(0.375), about 20.56 degrees.
            m_HFov = (180 / 3.14159) * System.Math.Atan(0.5 * fSensorWidth / m_FocalLength)
            m_VFov = (180 / 3.14159) * System.Math.Atan(0.5 * fSensorHeight / m_FocalLength)
            Camera_GetFieldOfView(m_Index, m_HFov, m_VFov)
        End If


        ' One buffer with capacity 256 is reused for every text query; each field is first reset
        ' to "Unknown" so a failed query, or a negative m_Index that skips all of them, leaves
        ' that text instead of a value from a previous refresh.
        Dim sbText As New System.Text.StringBuilder(256), iResult As Integer
        m_Model = "Unknown"
        m_SerialNumber = "Unknown"
        m_Version = "Unknown"
        m_BuildDate_Software = "Unknown"
        m_BuildDate_Hardware = "Unknown"
        If m_Index >= 0 Then
            iResult = Eagle_GetCameraModel(m_Index, sbText)
            ' Only a positive result is taken as success; zero or a negative result keeps
            ' "Unknown".
            If iResult > 0 Then
                m_Model = sbText.ToString()
            End If
            iResult = Eagle_GetCameraSerialNumber(m_Index, sbText)
            If iResult > 0 Then
                m_SerialNumber = sbText.ToString()
            End If
            iResult = Eagle_GetVersionString(m_Index, sbText)
            If iResult > 0 Then
                m_Version = sbText.ToString()
            End If
            iResult = Eagle_GetBuildDate(m_Index, sbText)
            If iResult > 0 Then
                m_BuildDate_Software = sbText.ToString()
            End If
            iResult = Eagle_GetFPGADate(m_Index, sbText)
            If iResult > 0 Then
                m_BuildDate_Hardware = sbText.ToString()
            End If
        End If

        ' The address is read with no camera index and stored whatever the call returns, even when
        ' m_Index is negative.
        Eagle_GetCameraAddress(sbText)
        m_IP_Address = sbText.ToString()
    End Sub

    ''' <summary>
    ''' Localized camera word plus the one-based number; + binds tighter than &amp;, so m_Index 2
    ''' yields the resource text followed by " 3".
    ''' </summary>
    Public Overrides ReadOnly Property Name() As String
        Get
            Return My.Resources.strCamera & " " & m_Index + 1
        End Get
    End Property

    ''' <summary>
    ''' Selection lives on the camera side: the getter treats any nonzero Camera_IsSelected result
    ''' as selected, and the setter forwards the flag without caching it.
    ''' </summary>
    Public Overrides Property Selected() As Boolean
        Get
            Return Camera_IsSelected(m_Index) <> 0
        End Get
        Set(ByVal Value As Boolean)
            Camera_SetSelected(m_Index, Value)
        End Set
    End Property

    Public Overrides ReadOnly Property TypeId() As Integer
        Get
            Return 6
        End Get
    End Property

End Class
