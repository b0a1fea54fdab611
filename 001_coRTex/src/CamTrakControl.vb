' Runs live system diagnostics for a motion-capture setup and shows each result as a status row.
' When a WM_DO_REDRAW message arrives, it checks, in order, camera hardware, calibration, COM
' encoders, tracked objects and genlock, and each check sets the status and message of its own
' diagnostic. One settings object, m_Settings, holds every threshold these checks use. The same
' object is returned as the settings UI, loaded from and saved to the config file, and reported
' through GetData. Diagnostic rows for marker sets and encoders are built with buttons that open
' fix or check dialogs, and they carry the item's index as CallbackData. Option Compare Text makes
' the string comparisons in GetData case-insensitive.
Option Compare Text
Partial Friend Class CamTrakControl
    Inherits LiveStreamControl

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub
    ''' <summary>
    ''' Only the redraw message triggers a diagnostic pass, so the checks run as often as that
    ''' message is posted; this method ignores all other messages.
    ''' </summary>
    Protected Overrides Sub DoWndProc(ByVal Message As System.Windows.Forms.Message)
        If Message.Msg = WM_DO_REDRAW Then
            UpdateDiagnostics()
        End If
    End Sub

#Region "Diagnostics"

    ''' <summary>
    ''' Holds the residual, marker-percentage and rotation-test thresholds. The same instance is
    ''' returned by CreateSettingsUI, so values edited there are read by the next diagnostic pass.
    ''' </summary>
    Private m_Settings As CamTrakControl_DiagnosticSettings = New CamTrakControl_DiagnosticSettings
    ''' <summary>
    ''' Each test writes only to its own diagnostic, so the order here matters only in that the
    ''' results together form one refresh.
    ''' </summary>
    Private Sub UpdateDiagnostics()
        TestCameraSystem()
        TestCalibration()
        TestEncoders()
        TestObjects()
        UpdateGenlockDiagnostic()
    End Sub

    ''' <summary>
    ''' With zero cameras the loop never runs and the camera-network status keeps its previous
    ''' value.
    ''' </summary>
    Private Sub TestCameraSystem()
        Dim NumCameras As Integer = EVaRT_dll_Declarations.Project_GetNumberOfCameras
        For CameraIndex As Integer = 0 To NumCameras - 1
            Dim HardwareStatus As EVaRT_dll_Declarations.HardwareStatus = EVaRT_dll_Declarations.Camera_GetHardwareStatus(CameraIndex)
            If HardwareStatus = EVaRT_dll_Declarations.HardwareStatus.Disabled Then
                m_diagCameraNetwork.UpdateStatus(LiveStreamDiagnostic.DiagnosticStatus.WARNING, "camera " & CameraIndex + 1 & " is disabled")
            ElseIf HardwareStatus = EVaRT_dll_Declarations.HardwareStatus.Timewarp Then
                m_diagCameraNetwork.UpdateStatus(LiveStreamDiagnostic.DiagnosticStatus.WARNING, "camera " & CameraIndex + 1 & " is behind")
            ElseIf HardwareStatus <> EVaRT_dll_Declarations.HardwareStatus.Ok Then
                ' Any hardware status other than Ok, Disabled or Timewarp is treated as a failure.
                ' The first failed camera decides the status, and a working camera after the first
                ' does not replace a warning for an earlier one.
                m_diagCameraNetwork.UpdateStatus(LiveStreamDiagnostic.DiagnosticStatus.FAIL, "camera " & CameraIndex + 1 & " has failed")
                Return
            ElseIf CameraIndex = 0 OrElse m_diagCameraNetwork.Status <> LiveStreamDiagnostic.DiagnosticStatus.WARNING Then
                m_diagCameraNetwork.UpdateStatus(LiveStreamDiagnostic.DiagnosticStatus.OK, Nothing)
            End If
        Next
    End Sub

    ''' <summary>
    ''' The 3D residuals are checked only when every enabled camera is fully calibrated, and the 2D
    ''' residuals only when the 3D check reported OK. The earliest failing stage leaves its message
    ''' on the calibration diagnostic.
    ''' </summary>
    Private Sub TestCalibration()
        Dim BadCal As Boolean = TestForCalibrationStatus()
        If BadCal Then BadCal = Test3dResiduals()
        If BadCal Then Test2dResiduals()
    End Sub

    ''' <summary>
    ''' Returns True when every camera that is not disabled has reached FullyCalibrated, and False
    ''' at the first one that has not, after setting FAIL. Disabled cameras are skipped, so they
    ''' never block calibration.
    ''' </summary>
    Private Function TestForCalibrationStatus() As Boolean
        Dim NumCameras As Integer = EVaRT_dll_Declarations.Project_GetNumberOfCameras
        For CameraIndex As Integer = 0 To NumCameras - 1
            Dim CalibrationStatus As EVaRT_dll_Declarations.CalibrationStatus = EVaRT_dll_Declarations.Camera_GetCalibrationStatus(CameraIndex)
            Dim HardwareStatus As EVaRT_dll_Declarations.HardwareStatus = EVaRT_dll_Declarations.Camera_GetHardwareStatus(CameraIndex)
            If Not HardwareStatus = EVaRT_dll_Declarations.HardwareStatus.Disabled AndAlso
                CalibrationStatus < EVaRT_dll_Declarations.CalibrationStatus.FullyCalibrated Then
                m_diagCalibration.UpdateStatus(LiveStreamDiagnostic.DiagnosticStatus.FAIL, _
                                               "Not all cameras are calibrated", 1)
                Return False
            End If
        Next
        Return True
    End Function

    ''' <summary>
    ''' Returns True only when the OK branch is taken. A residual of exactly 0 is reported as no
    ''' markers being tracked rather than as a perfect result. With the defaults 1.0 and 1.75, a
    ''' residual of 1.2 warns, 2.0 fails and 0.8 passes.
    ''' </summary>
    Private Function Test3dResiduals() As Boolean
        Dim Residual3d As Single = EVaRT_dll_Declarations.GetData_3dResidual
        Dim YellowThresh As Double = m_Settings.Residual3DYellow
        Dim RedThresh As Double = m_Settings.Residual3DRed
        If Residual3d = 0.0F Then
            m_diagCalibration.UpdateStatus(LiveStreamDiagnostic.DiagnosticStatus.FAIL, _
                                           "no markers are being tracked")
        ElseIf Residual3d > RedThresh Then
            m_diagCalibration.UpdateStatus(LiveStreamDiagnostic.DiagnosticStatus.FAIL, _
                                           "FAIL: 3d residuals are over " & FN(RedThresh) & " (" & FN(Residual3d) & ")")
        ElseIf Residual3d > YellowThresh Then
            m_diagCalibration.UpdateStatus(LiveStreamDiagnostic.DiagnosticStatus.WARNING, _
                                           "WARN: 3d residuals are over " & FN(YellowThresh) & " (" & FN(Residual3d) & ")")
        Else
            m_diagCalibration.UpdateStatus(LiveStreamDiagnostic.DiagnosticStatus.OK, Nothing)
            Return True
        End If
        Return False
    End Function

    ''' <summary>
    ''' Runs only after Test3dResiduals has set the calibration status to OK, so the check at the OK
    ''' branch starts from OK.
    ''' </summary>
    Private Function Test2dResiduals() As Boolean
        Dim YellowThresh As Double = m_Settings.Residual2DYellow
        Dim RedThresh As Double = m_Settings.Residual2DRed
        Dim CameraCount As Integer = 0
        Dim NumCameras As Integer = EVaRT_dll_Declarations.Project_GetNumberOfCameras
        For CameraIndex As Integer = 0 To NumCameras - 1
            Dim Residuals(1) As Single
            EVaRT_dll_Declarations.GetData_CameraResidual(CameraIndex, Residuals)
            ' A camera with either residual component exactly zero is skipped and not counted, so
            ' it cannot pass or fail this test.
            If Not Residuals(0) = 0 AndAlso Not Residuals(1) = 0 Then
                ' The two residual components are combined as a Euclidean length. For example,
                ' (0.3, 0.4) gives 0.5, which is not over the default warning threshold of 0.5, so
                ' it passes.
                Dim Distance As Double = Math.Sqrt(Residuals(0) * Residuals(0) + Residuals(1) * Residuals(1))
                ' The first camera over the fail threshold decides the status; a camera within the
                ' warning threshold does not replace a warning for an earlier camera.
                If Distance > RedThresh Then
                    m_diagCalibration.UpdateStatus(LiveStreamDiagnostic.DiagnosticStatus.FAIL, _
                                                   "FAIL: camera " & CameraIndex + 1 & " 2d residuals are over " & FN(RedThresh) & " (" & FN(Distance) & ")")
                    Return False
                ElseIf Distance > YellowThresh Then
                    m_diagCalibration.UpdateStatus(LiveStreamDiagnostic.DiagnosticStatus.WARNING, _
                                                   "WARN: camera " & CameraIndex + 1 & " 2d residuals are over " & FN(YellowThresh) & " (" & FN(Distance) & ")")
                ElseIf m_diagCalibration.Status <> LiveStreamDiagnostic.DiagnosticStatus.WARNING Then
                    m_diagCalibration.UpdateStatus(LiveStreamDiagnostic.DiagnosticStatus.OK, Nothing)
                End If
                CameraCount += 1
            End If
        Next
        ' If no camera had non-zero residuals, the status is set to FAIL, whatever the loop set
        ' before.
        If CameraCount = 0 Then
            m_diagCalibration.UpdateStatus(LiveStreamDiagnostic.DiagnosticStatus.FAIL, "no cameras have centroids")
        End If
        ' True only if the status after the whole loop is OK.
        Return m_diagCalibration.Status = LiveStreamDiagnostic.DiagnosticStatus.OK
    End Function

    Private Sub TestObjects()
        Dim MarkerSetCount As Integer = EVaRT_dll_Declarations.Orion_GetNumberOfMarkerSets(CAP_LIVE)
        For MarkerSetIndex As Integer = 0 To MarkerSetCount - 1
            ' Selects the marker set before MarkerTest and SegmentTest run, because those methods
            ' read marker and segment data without being given a set index.
            EVaRT_dll_Declarations.GetData_SetMarkerSet(MarkerSetIndex)
            Dim Name As New System.Text.StringBuilder(256)
            EVaRT_dll_Declarations.Orion_GetMarkerSetName(CAP_LIVE, MarkerSetIndex, Name)
            ' Marker sets are matched to their diagnostic rows by name. A set with no matching row
            ' is skipped.
            Dim MSDiag As LiveStreamDiagnostic = FindObjectDiagnostic(Name.ToString)
            If MSDiag IsNot Nothing Then
                MarkerTest(MSDiag)
                ' The segment test runs only when the marker test left the status at OK.
                Dim MSError As Boolean = MSDiag.Status = LiveStreamDiagnostic.DiagnosticStatus.OK
                If MSError Then SegmentTest(MSDiag)
            End If
        Next
    End Sub

    Private Sub SegmentTest(ByVal MSDiag As LiveStreamDiagnostic)
        ' we only test the first segment.  If the first is not tracked, than we know that the first marker
        ' is not tracking.  If the first is tracking, then every segment is tracking
        If EVaRT_dll_Declarations.GetData_NumberOfSegments > 0 Then
            ' SegmentPosition fills four values, and only the first is checked against the
            ' untracked marker value.
            Dim SegPos(3) As Single
            EVaRT_dll_Declarations.GetData_SegmentPosition(0, SegPos)
            If SegPos(0) = 9999999.0F Then
                MSDiag.UpdateStatus(LiveStreamDiagnostic.DiagnosticStatus.FAIL, _
                    "Segment not being tracked")
                Return
            ElseIf m_StabilityChecker IsNot Nothing Then
                m_StabilityChecker.CheckFrame()
                Return
            End If
        End If
        ' Also reached when the set has no segments, so a set with markers but no segments is
        ' reported OK.
        MSDiag.UpdateStatus(LiveStreamDiagnostic.DiagnosticStatus.OK, Nothing)
    End Sub

    ''' <summary>
    ''' Counts markers whose X equals 9999999.0, the value this code treats as untracked. If all are
    ''' untracked the test fails, and if only some are it warns. For example, 3 untracked out of 10
    ''' gives WARNING "3 markers are not being tracked". A set with zero markers also fails, because
    ''' 0 equals 0.
    ''' </summary>
    Private Sub MarkerTest(ByVal MSDiag As LiveStreamDiagnostic)
        Dim MarkersNotVisibleCount As Integer = 0
        Dim NumMarkers As Integer = EVaRT_dll_Declarations.GetData_NumberOfMarkers
        For MarkerIndex As Integer = 0 To NumMarkers - 1
            Dim MarkerPosition(2) As Single
            EVaRT_dll_Declarations.GetData_Marker(MarkerIndex, MarkerPosition)
            If MarkerPosition(0) = 9999999.0F Then
                MarkersNotVisibleCount += 1
            End If
        Next
        If MarkersNotVisibleCount = NumMarkers Then
            MSDiag.UpdateStatus(LiveStreamDiagnostic.DiagnosticStatus.FAIL, "no markers are being tracked on this object")
        ElseIf MarkersNotVisibleCount > 0 Then
            MSDiag.UpdateStatus(LiveStreamDiagnostic.DiagnosticStatus.WARNING, _
                MarkersNotVisibleCount & " markers are not being tracked for this object")
        Else
            MSDiag.UpdateStatus(LiveStreamDiagnostic.DiagnosticStatus.OK, Nothing)
        End If
    End Sub

    ''' <summary>
    ''' Each COM encoder's diagnostic is found by its ComPort property value. Enabled is checked
    ''' before receiving, so a disabled encoder reports only "not enabled".
    ''' </summary>
    Private Sub TestEncoders()
        Dim NumDevices As Integer = EVaRT_dll_Declarations.DEV_GetDeviceCount(EVaRT_dll_Declarations.AsyncDeviceType.COMEncoder)
        For DeviceIndex As Integer = 0 To NumDevices - 1
            Dim Device As IntPtr = EVaRT_dll_Declarations.DEV_GetDevice(DeviceIndex, EVaRT_dll_Declarations.AsyncDeviceType.COMEncoder)
            Dim IsEnabled As Boolean = EVaRT_dll_Declarations.DEV_GetEnabled(Device) <> 0
            Dim IsRecvData As Boolean = EVaRT_dll_Declarations.AsyncDeviceRecvStatus.NoData <> EVaRT_dll_Declarations.DEV_GetReceivingStatus(Device)
            Dim PortName As Object = Nothing
            Dim Diag As LiveStreamDiagnostic
            EVaRT_dll_Declarations.DEV_GetPropertyValue(Device, "ComPort", PortName, EVaRT_dll_Declarations.PropertyVerbosity.All)
            Diag = FindEncoderDiagnostic(PortName.ToString)
            If Not IsEnabled Then
                Diag.UpdateStatus(LiveStreamDiagnostic.DiagnosticStatus.FAIL, "Encoder " & PortName.ToString & " is not enabled")
            ElseIf Not IsRecvData Then
                Diag.UpdateStatus(LiveStreamDiagnostic.DiagnosticStatus.FAIL, "Encoder " & PortName.ToString & " is not receiving data")
            Else
                Diag.UpdateStatus(LiveStreamDiagnostic.DiagnosticStatus.OK, Nothing)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Formats with three decimal places for the status messages, so 1.75 becomes "1.750".
    ''' </summary>
    Private Function FN(ByVal number As Double) As String
        Return FormatNumber(number, 3)
    End Function
    ''' <summary>
    ''' Normalises each of the three angles separately. Only one 360 is added, so -90 becomes 270
    ''' but -400 becomes -40.
    ''' </summary>
    Private Sub CleanAngles(ByRef XYZ() As Single)
        CleanAngle(XYZ(0))
        CleanAngle(XYZ(1))
        CleanAngle(XYZ(2))
    End Sub
    Private Sub CleanAngle(ByRef Angle As Single)
        If Angle < 0 Then
            Angle += 360.0F
        End If
    End Sub

#End Region

#Region "Derived Functions"

    ''' <summary>
    ''' Reads the marker set's name for the row label, the same name TestObjects later looks up. The
    ''' set index is stored as CallbackData so the button handlers know which set to act on.
    ''' </summary>
    Protected Overrides Function CreateMarkerSetDiagnostic(ByVal iMarkerSet As Integer) As LiveStreamDiagnostic
        Dim sb As New System.Text.StringBuilder(256)
        EVaRT_dll_Declarations.Orion_GetMarkerSetName(CAP_LIVE, iMarkerSet, sb)
        Dim Diag As New LiveStreamDiagnostic
        Diag.DiagnosticName = sb.ToString
        Diag.ShowButton1 = False
        Diag.ShowButton2 = True
        Diag.CallbackData = iMarkerSet
        Dim IsProp As Boolean = EVaRT_dll_Declarations.MarkerSet_IsProp(iMarkerSet) <> 0
        Dim IsCamTrak As Boolean = EVaRT_dll_Declarations.MarkerSet_IsCamTrak(iMarkerSet) <> 0
        ' CamTrak is tested before Prop, so a set that reports both gets the CamTrak row, with a
        ' light plus Fix and Check buttons. Prop rows get only Fix, and this method does not turn
        ' their light on.
        If IsCamTrak Then
            Diag.DiagnosticType = "CamTrak"
            Diag.ShowLight = True
            Diag.ShowButton2 = True
            Diag.Button2Text = "Check"
            AddHandler Diag.Button2Callback, AddressOf CamTrakDiagnostic_RunDiagnostic
            Diag.ShowButton1 = True
            Diag.Button1Text = "Fix"
            AddHandler Diag.Button1Callback, AddressOf MarkerSetDiagnostic_FixDiagnostic
            Diag.ShowButton3 = False
        ElseIf IsProp Then
            Diag.DiagnosticType = "Prop"
            Diag.ShowButton1 = True
            Diag.Button1Text = "Fix"
            AddHandler Diag.Button1Callback, AddressOf MarkerSetDiagnostic_FixDiagnostic
            Diag.ShowButton2 = False
            Diag.ShowButton3 = False
        Else
            Diag.DiagnosticType = "MarkerSet"
            Diag.ShowLight = True
            Diag.ShowButton1 = True
            Diag.Button1Text = "Fix"
            AddHandler Diag.Button1Callback, AddressOf MarkerSetDiagnostic_FixDiagnostic
            Diag.ShowButton2 = False
            Diag.ShowButton3 = False
        End If
        Return Diag
    End Function

    ''' <summary>
    ''' The row is named by the encoder's ComPort property, the same value TestEncoders uses to find
    ''' it. The encoder index is kept as CallbackData for the Fix handler.
    ''' </summary>
    Protected Overrides Function CreateEncoderDiagnostic(ByVal iEncoder As Integer) As LiveStreamDiagnostic
        Dim Device As IntPtr = EVaRT_dll_Declarations.DEV_GetDevice(iEncoder, EVaRT_dll_Declarations.AsyncDeviceType.COMEncoder)
        Dim Name As Object = Nothing
        EVaRT_dll_Declarations.DEV_GetPropertyValue(Device, "ComPort", Name, EVaRT_dll_Declarations.PropertyVerbosity.All)
        Dim Diag As New LiveStreamDiagnostic
        Diag.DiagnosticName = Name.ToString
        Diag.ShowButton1 = True
        Diag.ShowButton2 = False
        Diag.ShowButton3 = False
        Diag.Button1Text = "Fix"
        Diag.CallbackData = iEncoder
        AddHandler Diag.Button1Callback, AddressOf EncoderDiagnostic_FixDiagnostic
        Return Diag
    End Function

    ''' <summary>
    ''' Returns the live settings object itself, not a copy made here, so diagnostics read edits
    ''' made in the UI.
    ''' </summary>
    Protected Overrides Function CreateSettingsUI() As Control
        Return m_Settings
    End Function

    Private Sub m_diagCameraNetwork_Button1Callback(ByVal Sender As LiveStreamDiagnostic, ByVal Args As LiveStreamDiagnostic.EventArgs)
        OpenDialog(Sender, New FixCameraNetwork(Sender))
    End Sub

    Private Sub m_diagCalibration_Button1Callback(Sender As LiveStreamDiagnostic, Args As LiveStreamDiagnostic.EventArgs)
        OpenDialog(Sender, New FixCalibration(Sender))
    End Sub

    ''' <summary>
    ''' Passes the marker-set index stored at creation to the fix dialog.
    ''' </summary>
    Private Sub MarkerSetDiagnostic_FixDiagnostic(ByVal Sender As LiveStreamDiagnostic, ByVal Args As LiveStreamDiagnostic.EventArgs)
        OpenDialog(Sender, New FixProp(Sender, Sender.CallbackData))
    End Sub

    ''' <summary>
    ''' Non-Nothing only while a stability check dialog is open. SegmentTest sends frames to it
    ''' during that time.
    ''' </summary>
    Private m_StabilityChecker As CheckCamTraker = Nothing
    ''' <summary>
    ''' A stability check starts only when tracking is OK. The rotational noise threshold and test
    ''' length come from the current settings.
    ''' </summary>
    Private Sub CamTrakDiagnostic_RunDiagnostic(ByVal Sender As LiveStreamDiagnostic, ByVal Args As LiveStreamDiagnostic.EventArgs)
        If Not Sender.Status = LiveStreamDiagnostic.DiagnosticStatus.OK Then
            MsgBox("Fix tracking issues before checking for CamTrak stability.")
        Else
            m_StabilityChecker = New CheckCamTraker(Sender, Sender.CallbackData, CSng(m_Settings.RotationalNoise), m_Settings.RotationalTestLength)
            AddHandler m_StabilityChecker.FormClosing, AddressOf Checker_Closed
            OpenDialog(Sender, m_StabilityChecker)
        End If
    End Sub

    ''' <summary>
    ''' Clearing the reference on close makes SegmentTest return to its normal OK reporting.
    ''' </summary>
    Private Sub Checker_Closed(ByVal Sender As Object, ByVal Args As System.Windows.Forms.FormClosingEventArgs)
        m_StabilityChecker = Nothing
    End Sub

    Private Sub EncoderDiagnostic_FixDiagnostic(ByVal Sender As LiveStreamDiagnostic, ByVal Args As LiveStreamDiagnostic.EventArgs)
        OpenDialog(Sender, New FixEncoder(Sender, Sender.CallbackData))
    End Sub

    ''' <summary>
    ''' Because of Option Compare Text, names match regardless of case. Any name that gives no value
    ''' is passed to the base class, and a found value returns 0.
    ''' </summary>
    Protected Overrides Function GetData(ByVal DataName As String, ByRef DataValue As Object) As Integer
        DataValue = Nothing
        If DataName = "SystemMonitor3dResidualWarn" Then
            DataValue = m_Settings.Residual3DYellow
        ElseIf DataName = "SystemMonitor3dResidualFail" Then
            DataValue = m_Settings.Residual3DRed
        ElseIf DataName = "SystemMonitor2dResidualWarn" Then
            DataValue = m_Settings.Residual2DYellow
        ElseIf DataName = "SystemMonitor2dResidualFail" Then
            DataValue = m_Settings.Residual2DRed
        ElseIf DataName = "ObjectTestMarkerSetIndex" Then
            ' This value comes from shared state on the checker class, not from this control's
            ' settings.
            DataValue = CheckCamTraker.CamTrakerBeingTested
        ElseIf DataName = "ObjectTestRotationThreshold" Then
            DataValue = m_Settings.RotationalNoise
        ElseIf DataName = "ObjectTestMarkerPercentage" Then
            DataValue = m_Settings.MarkerPercentageRequired
        End If
        If Not DataValue Is Nothing Then Return 0
        Return MyBase.GetData(DataName, DataValue)
    End Function
#End Region

    ''' <summary>
    ''' The base settings are read first. Each key falls back to the default shown when it is
    ''' absent. The keys must match those in WriteSettings, or saved values will not load back.
    ''' </summary>
    Protected Overrides Sub ReadSettings(ByVal Reader As ConfigFileReader)
        MyBase.ReadSettings(Reader)
        m_Settings.Residual2DRed = Reader.ReadValue("ResidualErrorThreshold2D", 1.0)
        m_Settings.Residual2DYellow = Reader.ReadValue("ResidualWarningThreshold2D", 0.5)
        m_Settings.Residual3DRed = Reader.ReadValue("ResidualErrorThreshold3D", 1.75)
        m_Settings.Residual3DYellow = Reader.ReadValue("ResidualWarningThreshold3D", 1.0)
        m_Settings.MarkerPercentageRequired = Reader.ReadValue("MarkersRequiredPercentage", 75)
        m_Settings.RotationalNoise = Reader.ReadValue("RotationTestNoiseThreshold", 0.01)
        m_Settings.RotationalTestLength = Reader.ReadValue("RotationTestLength", 5000)
    End Sub
    ''' <summary>
    ''' Writes the same seven keys that ReadSettings loads, after the base settings.
    ''' </summary>
    Protected Overrides Sub WriteSettings(ByVal Writer As ConfigFileWriter)
        MyBase.WriteSettings(Writer)
        Writer.WriteValue("ResidualErrorThreshold2D", m_Settings.Residual2DRed)
        Writer.WriteValue("ResidualWarningThreshold2D", m_Settings.Residual2DYellow)
        Writer.WriteValue("ResidualErrorThreshold3D", m_Settings.Residual3DRed)
        Writer.WriteValue("ResidualWarningThreshold3D", m_Settings.Residual3DYellow)
        Writer.WriteValue("MarkersRequiredPercentage", m_Settings.MarkerPercentageRequired)
        Writer.WriteValue("RotationTestNoiseThreshold", m_Settings.RotationalNoise)
        Writer.WriteValue("RotationTestLength", m_Settings.RotationalTestLength)
    End Sub

End Class
