' Runs a multi-stage camera start-up wizard, where each press of Next (or a stage finishing on its
' own) calls DoNext, which starts the method for the current stage on a new thread and then
' advances m_iStage by one. The stage methods do their slow work off the UI thread and marshal
' every control and button change back with Me.Invoke. A stage can jump ahead or back by setting
' m_iStage before invoking DoNext again. A failed camera connection resets the host address so the
' IP chooser is offered again. Once the stage runs past StartCameras, DoNext closes the dialog.
Imports System.Threading

Friend Class StartCamTrak
    Inherits FixDialog

    '*****************************************************************
    '*                       Constructor
    '*****************************************************************


    Public Sub New()

        'Call the Designer-generated code
        InitializeComponent()

        ' Each chooser fills m_ControlsPanel when a stage adds it, and leaves when the next stage
        ' removes it.
        m_MasterCameraChooser.Dock = DockStyle.Fill
        m_IPChooser.Dock = DockStyle.Fill

        'Set stage to zero
        m_iStage = 0

        'Set DialogRet
        m_DialogRet = DialogResult.OK

        'Get number of cameras expected
        m_nCamerasExpected = Project_GetNumberOfCameras()

        'Update buttons, body, and what is showing
        UpdateButtons(False, False, False)
        ' The stage stays at zero until the dialog first becomes visible, which triggers the first
        ' DoNext.
        UpdateBody(Nothing, Nothing)
        UpdateWhatIsShowing(False, False, False)

    End Sub


    '
    '*****************************************************************
    '*                      Buttons Listeners
    '*****************************************************************


    Protected Overrides Sub DoNext()

        'Disable buttons and clear body
        UpdateButtons(False, False, False)
        UpdateBody(Nothing, Nothing)
        UpdateWhatIsShowing(False, False, False)

        ' DialogResult is reset to OK each time the sequence starts again from the first stage.
        If m_iStage = Stages.SaveSystemCal Then
            m_DialogRet = DialogResult.OK
        End If

        'Support vars
        Dim TheThread As Thread = Nothing

        'Set thread to call next method
        Select Case m_iStage
            Case Stages.SaveSystemCal
                TheThread = New Thread(AddressOf SaveSystemCal)
            Case Stages.CheckSettings
                TheThread = New Thread(AddressOf CheckSettings)
            Case Stages.SetIPAddress
                TheThread = New Thread(AddressOf ChangeIP)
            Case Stages.ConnectToCameras
                TheThread = New Thread(AddressOf ConnectToCameras)
            Case Stages.CheckMasterCamera
                TheThread = New Thread(AddressOf CheckMasterCamera)
            Case Stages.SetMasterCamera
                TheThread = New Thread(AddressOf ChangeMasterCamera)
            Case Stages.StartCameras
                TheThread = New Thread(AddressOf StartCameras)
        End Select

        'Increment stage
        m_iStage += 1

        'Start thread or close if cams are already started
        If TheThread IsNot Nothing Then
            TheThread.Start()
        Else
            ' No thread exists once m_iStage is past StartCameras (7 or more), so the wizard ends
            ' here.
            Close()
        End If

    End Sub


    Protected Overrides Sub DoCancel()
        'Set DialogRet and close
        m_DialogRet = DialogResult.Cancel
        Close()
    End Sub


    '
    '*****************************************************************
    '*                      Threaded Methods
    '*****************************************************************


    Private Sub CheckSettings()

        StartAnimation("Checking Settings...")
        Sleep(2000)
        StopAnimation()

        'Check for valid IP address
        If EagleHostIPAddress = "0.0.0.0" Then

            'Show IP address chooser
            Me.Invoke(Sub() m_ControlsPanel.Controls.Add(m_IPChooser))
            Me.Invoke(Sub() UpdateButtons(True, True, False))
            ' Next now runs SetIPAddress, because m_iStage is already 2.
            Me.Invoke(Sub() UpdateBody(Nothing, "A valid IP address is not selected." & Chr(13) & Chr(10) & "Choose an IP address from the list and press 'Next' to continue."))
            Me.Invoke(Sub() UpdateWhatIsShowing(False, True, True))
        Else
            ' Skipping IP selection: DoNext runs ConnectToCameras and advances to
            ' CheckMasterCamera.
            m_iStage = Stages.ConnectToCameras
            Me.Invoke(New MethodInvoker(AddressOf DoNext))
        End If

    End Sub


    Private Sub ChangeIP()
        Dim Ret = Eagle_SetHostAddress(m_IPChooser.IPAddress)

        ' A return of -1 counts as failure. CheckSettings then runs again and shows the chooser
        ' once more, because EagleHostIPAddress is unchanged.
        If Ret = -1 Then
            m_iStage = Stages.CheckSettings
        Else
            ' On success m_iStage is still ConnectToCameras, so the following DoNext connects.
            EagleHostIPAddress = m_IPChooser.IPAddress
            Me.Invoke(Sub() m_ControlsPanel.Controls.Remove(m_IPChooser))
        End If

        Me.Invoke(New MethodInvoker(AddressOf DoNext))
    End Sub


    Private Sub ConnectToCameras()

        'Fire up cameras
        If Eagle_HasLanded() = 0 Then
            StartAnimation("Connecting to Cameras...")
            Sleep(1000)
            ' Popup quiet mode is saved and restored around the connect call, which runs on the UI
            ' thread.
            Dim PrevLev = Popups_GetQuietMode()
            Popups_SetQuietMode(1)
            Me.Invoke(Sub() My.Forms.MainForm.ctlLiveModeDashBoard.ConnectToCameras())
            Popups_SetQuietMode(PrevLev)
            Sleep(3000)

            'Verify right number of cameras was found
            Dim nActCameras = Project_GetNumberOfCameras()
            If Eagle_HasLanded() = 0 Then
                m_iStage = Stages.CheckSettings
                EagleHostIPAddress = "0.0.0.0"
                Me.Invoke(Sub() UpdateButtons(True, True, False))
                Me.Invoke(Sub() UpdateBody("Errors:", "Could not connect to cameras. Ensure that the camera cables are connected and that all equipment is turned on." & Chr(13) & Chr(10) & "Press 'Next' to try again. Press 'Cancel' to return to Cortex."))
                Me.Invoke(Sub() UpdateWhatIsShowing(False, True, False))
                StopAnimation()
            ElseIf nActCameras > m_nCamerasExpected Then
                Me.Invoke(Sub() UpdateButtons(False, True, False))
                Me.Invoke(Sub() UpdateBody("Warning:", "More cameras were found (" & nActCameras & ") than expected (" & m_nCamerasExpected & ")." & Chr(13) & Chr(10) & "Press 'Next' to continue."))
                Me.Invoke(Sub() UpdateWhatIsShowing(False, True, False))
                StopAnimation()
            ElseIf nActCameras < m_nCamerasExpected Then
                ' With too few cameras, the wizard returns to IP selection and disconnects, so
                ' that the next attempt starts without a connection.
                m_iStage = Stages.CheckSettings
                EagleHostIPAddress = "0.0.0.0"
                Me.Invoke(Sub() UpdateButtons(True, True, False))
                Me.Invoke(Sub() UpdateBody("Error:", "Fewer cameras were found (" & nActCameras & ") than expected (" & m_nCamerasExpected & ")." & Chr(13) & Chr(10) & "Ensure that the camera cables are connected and that all equipment is turned on." & Chr(13) & Chr(10) & "Press 'Next' to try again. Press 'Cancel' to return to Cortex."))
                Me.Invoke(Sub() UpdateWhatIsShowing(False, True, False))
                Me.Invoke(Sub() My.Forms.MainForm.ctlLiveModeDashBoard.Disconnect())
                StopAnimation()
            Else
                StopAnimation()
                Me.Invoke(Sub() DoNext())
            End If
        Else
            StopAnimation()
            Me.Invoke(Sub() DoNext())
        End If

    End Sub


    Private Sub CheckMasterCamera()

        'Ensure there is a valid master cam
        StartAnimation("Checking Master Camera...")
        Sleep(1000)
        StopAnimation()
        Dim MasterCamera = Eagle_GetMasterCameraIndex()
        ' A value of -1 means no master camera is set.
        If MasterCamera = -1 Then

            'Show master camera chooser
            Me.Invoke(Sub() m_ControlsPanel.Controls.Add(m_MasterCameraChooser))
            Me.Invoke(Sub() UpdateButtons(True, True, False))
            Me.Invoke(Sub() UpdateBody(Nothing, "No valid master camera was detected." & Chr(13) & Chr(10) & "Choose a master camera from the list and press 'Next' to continue."))
            Me.Invoke(Sub() UpdateWhatIsShowing(False, True, True))
        Else
            ' Jumping to StartCameras means DoNext runs it and then leaves m_iStage at 7, so the
            ' following DoNext closes.
            m_iStage = Stages.StartCameras
            Me.Invoke(New MethodInvoker(AddressOf DoNext))
        End If
    End Sub


    Private Sub ChangeMasterCamera()
        Camera_SetAsSelected(m_MasterCameraChooser.SelectedCamera)
        Eagle_SetMasterCamera()
        ' Going back to CheckMasterCamera confirms the choice: the check runs again and shows the
        ' chooser once more if the index is still -1.
        m_iStage = Stages.CheckMasterCamera
        Me.Invoke(Sub() m_ControlsPanel.Controls.Remove(m_MasterCameraChooser))
        Me.Invoke(New MethodInvoker(AddressOf DoNext))
    End Sub
    '
    '*****************************************************************
    '*                      Event Handlers
    '*****************************************************************


    Private Sub StartCamTrak_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        ' Every time the dialog becomes visible, the next stage is run.
        If Visible Then
            DoNext()
        End If
    End Sub


    '
    '*****************************************************************
    '*                      Constants and support vars
    '*****************************************************************


    Private Enum Stages As Integer
        SaveSystemCal = 0
        CheckSettings
        SetIPAddress
        ConnectToCameras
        CheckMasterCamera
        SetMasterCamera
        StartCameras
    End Enum

    'Current stage
    Private m_iStage As Integer = 0

    'Total number of cameras setup
    Private m_nCamerasExpected As Integer = 0

    'Support UI objects
    Private m_IPChooser As New IPChooser()
    Private m_MasterCameraChooser As New MasterCameraChooser()
End Class
