Option Strict Off
Option Explicit On
Imports CortexTypes
Friend Class CamerasControl
     Inherits MyUserControl

#Region "Variable Declarations"

    Private m_bRefreshing As Boolean
    Private m_bRefreshingNic As Boolean
    Private m_TestFont As New System.Drawing.Font("Arial", 12, FontStyle.Bold)
    Private m_Camera As New CameraDef
    Private m_iRotationGizmoIndex As Integer
    Private m_iTranslationGizmoIndex As Integer

#End Region

#Region "UserControl Events"


    Private Sub UserControl_Initialize()
        Try
            ' Runs from the constructor after InitializeComponent, so RefreshMe can use the child
            ' controls when these events arrive.
            Call coRTex.Events.CaptureChangedSubscribe(AddressOf RefreshMe)
            '** Update the fields when the selection is changed
            Call coRTex.Events.SelectedCamerasChangedSubscribe(AddressOf RefreshMe)

            '---initialize variables----
            m_Camera.SetPropertyOrder({"Index", "Model", "SerialNumber", _
                                        "Version", "BuildDate_SW", "BuildDate_HW", _
                                        "RingLightType", "IP_Address", _
                                        "X", "Y", "Z", _
                                        "Azimuth", "Elevation", "Roll", _
                                        "PrincipalPt_U", "PrincipalPt_V", "FocalLength"})


            m_iTranslationGizmoIndex = 0
            m_iRotationGizmoIndex = 0

            '---end initialization-----
        Catch ex As Exception
            MessageBox.Show("MidasControl UserControl_Initialize exception thrown " & ex.ToString())
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' Event fired when the user changes the frame rate
    ''' </summary>
    Private Sub MyTextEditEagleFrameRate_Change(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles MyTextEditEagleFrameRate.Change

        Try

            Dim hz As Single = MyTextEditEagleFrameRate.Text
            ' The backend returns the frame rate it actually applied, which can differ from what
            ' was typed.
            hz = Eagle_SetFrameRate(hz)
            MainForm.RefreshStatusBar()

            MyTextEditEagleFrameRate.SetText(CStr(hz))

            Dim iBitRate As Integer, iSampleRate As Integer, iSetSampleRate As Integer
            ' Re-applies the current analog sample rate with the new camera rate. A different
            ' return value means it was not accepted, and the rate is then replaced.
            Analog_GetSampleRate2(iBitRate, iSampleRate)
            iSetSampleRate = Analog_SetSampleRate2(1, iSampleRate)
            If iSetSampleRate <> iSampleRate Then
                MsgBox("The Analog Sample Rate is too high." & vbCr & "It is being modified to match the camera rate.")
                Analog_SetSampleRate2(1, 1)
            End If

            'Refresh the Analog Panel in case the above analog rate change is relevant
            MainForm.ctlAnalogPanel.RefreshMe()

            MainForm.RefreshStatusBar()

            'Frame rate changes can change the shutter speed as necessary.
            Dim oldShutterSpeed As Integer = Eagle_GetShutterSpeed()
            ' Calls the shutter handler directly so the shutter is clamped again against the new
            ' frame rate; comparing before and after tells the user if it moved.
            ShutterText_Change(Nothing, Nothing)
            Dim newShutterSpeed As Integer = Eagle_GetShutterSpeed()
            If oldShutterSpeed <> newShutterSpeed Then
                MsgBox("The shutter speed has been changed to enable this frame rate")
            End If

            MainDisplay_RequestRedraw(-1)


        Catch ex As Exception
            MessageBox.Show("EagleFrameRateText_Change event exception thrown " & ex.ToString())

            ' A non-numeric entry fails the implicit Single conversion and lands here, so the box
            ' is reset to the backend frame rate.
            MyTextEditEagleFrameRate.SetText(Eagle_GetFrameRate())
        End Try
    End Sub

    ''' <summary>
    ''' Perform an Eagle Reboot
    ''' </summary>
    Private Sub EagleRebootButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles EagleRebootButton.Click
        ' A nonzero return means the reboot failed for at least one camera.
        If (Eagle_RebootAll() <> 0) Then
            'if reboot is unsuccessful, most likely an Eagle camera has lost power
            'and the connection to that camera should be closed.
            MainForm.ctlLiveModeDashBoard.Disconnect()
        End If
    End Sub

    Private Sub CameraConfiguration_Button_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CameraConfiguration_Button.Click
        SettingsPopup.LoadOrPop(SettingsPopup.TabID.CAMERAS, SettingsPopup.TabID.SYSTEM)
    End Sub

    ''' <summary>
    ''' User has changed the shutter speed.
    ''' 
    ''' This adjusts the shutterspeed to maintain the camera frame rate.
    '''  Instead of pinning framerate to shutter speed, if the frame set by shutter is greater
    '''  than the eagle frame rate we fix the shutter speed to not go faster than the eagle frame rate.
    '''  
    '''  if they really want a higher frame rate than eagle, then eagle frame rate needs to be set higher.
    ''' </summary>
    Private Sub ShutterText_Change(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles ShutterText.Change
        Try
            Dim shutterSpeed As Integer

            ' get the framerate so we can see if our shutter speed needs to be constrained.
            Dim frameRate As Single = MyTextEditEagleFrameRate.Text

            ' get and sanity check shutterspeed (changes from user).
            shutterSpeed = CInt(ShutterText.Text)

            ' if shutter is slower than framerate, juce it up.
            If shutterSpeed < CInt(frameRate + 0.5) Then
                shutterSpeed = CInt(frameRate + 0.5)
            End If

            If shutterSpeed < 1 Then
                'If the Inverse Seconds value is set less than 1 it means
                'that the value may have changed from the normal sliding
                'scale.  So we'll Reset the value to the default again.
                'This would have occured for instance if the user switched
                'from one Project to another.
                InverseSecondsLessThanOne()
            End If
            ' The backend returns the shutter speed it actually applied, which is written back so
            ' the text box always shows the camera value.
            shutterSpeed = Eagle_SetShutterSpeed(shutterSpeed)
            ShutterText.SetText(CStr(shutterSpeed))

        Catch ex As Exception
            MessageBox.Show("ShutterText_Change event exception thrown " & ex.ToString())
        End Try
    End Sub

    Private Sub InverseSecondsLessThanOne()
        ShutterText.SetText(Eagle_GetShutterSpeed())
    End Sub

    ''' <summary>
    ''' Locks only frame rate, shutter and reboot. The per-camera brightness, threshold and line
    ''' controls are left as they are.
    ''' </summary>
    Public Sub Freeze()
        FrameRate_GroupBox.Enabled = False
        Shutter_GroupBox.Enabled = False

        EagleRebootButton.Enabled = False
    End Sub
    Public Sub Thaw()
        FrameRate_GroupBox.Enabled = True
        Shutter_GroupBox.Enabled = True

        EagleRebootButton.Enabled = True
    End Sub

    '--------------------------------------------------------------------------------
    ' RefreshMe()
    '
    '-- description --
    '   Sets the fields to the backend data
    '
    '--------------------------------------------------------------------------------
    Public Sub RefreshMe()
        Try
            ' Suppresses the ValueChanged handlers below while backend values are loaded into the
            ' controls, so loading them does not write them straight back to the cameras.
            m_bRefreshing = True
            MyTextEditEagleFrameRate.SetText(Eagle_GetFrameRate())
            ShutterText.SetText(Eagle_GetShutterSpeed())

            ' The upper limit for both line counts comes from the backend on every refresh.
            m_MinLinesUpDown.Maximum = Cameras_GetCentMinMaxLines_MAX()
            m_MaxLinesUpDown.Maximum = Cameras_GetCentMinMaxLines_MAX()

            RefreshSelectedCameraSettings()
            m_bRefreshing = False
        Catch ex As Exception
            ' Clears the flag on failure as well, otherwise every later user edit of these
            ' controls would be silently ignored.
            m_bRefreshing = False
            MessageBox.Show("Error refreshing Cameras panel " & ex.ToString)
        End Try

    End Sub

    Private Sub SetMasterCamera_Button_Click(ByVal sender As Object, ByVal e As EventArgs)
        Eagle_SetMasterCamera()
        Sleep(1000)
        RefreshMe()
    End Sub

    Private Sub InsightButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles InsightButton.Click
        InsightFocusPopup.LoadOrPop(Nothing)
    End Sub

    ''' <summary>
    ''' Shows the settings of the lowest-index selected camera and disables the four controls when
    ''' none is selected.
    ''' </summary>
    Public Sub RefreshSelectedCameraSettings()
        Dim i As Integer
        Dim n As Integer
        Dim SelectedCamIndex As Integer

        SelectedCamIndex = -1

        n = Project_GetNumberOfCameras()
        For SelectedCamIndex = 0 To n - 1
            If Camera_IsSelected(SelectedCamIndex) Then
                Exit For
            End If
        Next SelectedCamIndex

        For i = 0 To n - 1
            If Camera_IsSelected(i) Then
                Exit For
            End If
        Next i

        ' When no camera is selected the loop runs to the end and leaves the index at n, so n
        ' marks "none found". With zero cameras the loop never runs and the index stays 0, which
        ' also equals n and becomes -1.
        If (SelectedCamIndex = n) Then
            SelectedCamIndex = -1
        End If

        Cameras_SetEditGroup(2)

        If (SelectedCamIndex = -1) Then
            m_BrightUpDown.Enabled = False
            m_ThreshUpDown.Enabled = False
            m_MinLinesUpDown.Enabled = False
            m_MaxLinesUpDown.Enabled = False
        Else
            ' ---enable control buttons---
            m_BrightUpDown.Enabled = True
            m_ThreshUpDown.Enabled = True
            m_MinLinesUpDown.Enabled = True
            m_MaxLinesUpDown.Enabled = True

            ' ---fill in control values---
            m_BrightUpDown.Value = Eagle_GetBrightness2(SelectedCamIndex)
            m_ThreshUpDown.Value = Midas_GetThreshold(SelectedCamIndex)
            m_MinLinesUpDown.Value = Cameras_GetCentMinLines(SelectedCamIndex)
            m_MaxLinesUpDown.Value = Cameras_GetCentMaxLines(SelectedCamIndex)
        End If

    End Sub

    Private Sub ThresholdChanged(sender As Object, e As EventArgs) Handles m_ThreshUpDown.ValueChanged

        If (m_bRefreshing) Then
            Return
        End If

        Midas_SetThreshold(CInt(m_ThreshUpDown.Value))
        ' Redraws the main display so the 2D view reflects the new value.
        MainDisplay_RequestRedrawType(TYPE_2D)

    End Sub

    Private Sub BrightnessChanged(sender As Object, e As EventArgs) Handles m_BrightUpDown.ValueChanged

        If (m_bRefreshing) Then
            Return
        End If

        Eagle_SetBrightness(CInt(m_BrightUpDown.Value))
        MainDisplay_RequestRedrawType(TYPE_2D)

    End Sub

    Private Sub MinLinesChanged(sender As Object, e As EventArgs) Handles m_MinLinesUpDown.ValueChanged

        If (m_bRefreshing) Then
            Return
        End If

        Cameras_SetCentMinLines(CInt(m_MinLinesUpDown.Value), 2)
        MainDisplay_RequestRedrawType(TYPE_2D)
    End Sub

    Private Sub MaxLinesChanged(sender As Object, e As EventArgs) Handles m_MaxLinesUpDown.ValueChanged


        If (m_bRefreshing) Then
            Return
        End If

        Cameras_SetCentMaxLines(CInt(m_MaxLinesUpDown.Value), 2)
        MainDisplay_RequestRedrawType(TYPE_2D)
    End Sub

    Private Sub ShowOn2DDisplay_CB_MouseClick(sender As Object, e As MouseEventArgs) Handles ShowOn2DDisplay_CB.MouseClick

        Dim show As Integer

        ' CInt of a Boolean gives -1 for checked and 0 for unchecked, so the 2D display setters
        ' receive -1 or 0.
        show = CInt(ShowOn2DDisplay_CB.Checked)


        TwoDDisplay_SetShowBrightnessValues(show)
        TwoDDisplay_SetShowMinMaxLineValues(show)
        TwoDDisplay_SetShowThresholdValues(show)
    End Sub

    Private Sub CameraAiming_Button_Click(sender As Object, e As EventArgs) Handles CameraAiming_Button.Click
        CameraAimingForm.LoadOrPop(Nothing)
    End Sub
End Class
