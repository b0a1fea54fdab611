Option Compare Text
Imports System.Threading


Friend Class StartLiveStream
    Inherits coRTex.FixDialog

#Region "Stages Of Setting Up"
    ''' <summary>
    ''' Order matters: DoNext advances by adding one, so a stage that waits for the user is followed
    ''' by the stage that handles the answer (CheckSettings then SetIPAddress, CheckMasterCamera
    ''' then SetMasterCamera).
    ''' </summary>
    Private Enum Stages
        SaveSystemCal
        CheckSettings
        SetIPAddress
        ConnectToCameras
        CheckMasterCamera
        SetMasterCamera
        StartCameras
    End Enum
#End Region


#Region "Private Variables"
    ''' <summary>
    ''' Holds a Stages value, but also values past the last one: 7 after StartCameras and 100 from
    ''' the debug skip. Any value without a case closes the dialog.
    ''' </summary>
    Private m_iStage As Integer = 0

    ''' <summary>
    ''' Read once here, before connecting, and later compared with the count reported after
    ''' connecting.
    ''' </summary>
    Private m_nCamerasExpected As Integer = 0

    Private m_IPBeingTried As String = ""

    Private m_IPChooser As New IPChooser
    Private m_MasterCameraChooser As New MasterCameraChooser

    ''' <summary>
    ''' When False, any camera count is accepted once connected.
    ''' </summary>
    Private m_CheckNumberOfCameras As Boolean = True
#End Region


#Region "Constructor"
    Public Sub New(ByVal CheckNumberOfCameras As Boolean)
        MyBase.New()

        InitializeComponent()
        m_MasterCameraChooser.Dock = DockStyle.Fill
        m_IPChooser.Dock = DockStyle.Fill

        m_iStage = Stages.SaveSystemCal
        ' Stays OK unless Cancel is pressed. Reaching the end and the debug skip both return OK.
        Me.m_DialogRet = DialogResult.OK

        '################################################################################
        '## The following vars decide whether certain pages are actually seen or not
        '################################################################################
        m_nCamerasExpected = EVaRT_dll_Declarations.Project_GetNumberOfCameras()
        m_IPBeingTried = GlobalScope.EagleHostIPAddress

        m_CheckNumberOfCameras = CheckNumberOfCameras


        '################################################################################
        '###  Global set-up done, reset display area with OK button and Title Label
        '################################################################################
        UpdateButtons(False, False, False)
        UpdateBody(Nothing, Nothing)
        UpdateWhatIsShowing(False, False, False)
    End Sub
#End Region

#Region "Next and Cancel Buttons"

    ''' <summary>
    ''' Runs one stage on a worker thread. Workers call back through Invoke, so this runs on the UI
    ''' thread, and the worker waits until the next thread has started.
    ''' </summary>
    Protected Overrides Sub DoNext()
        '################################################################################
        '### Set these wanna-be-overridden routines so later on all I have to do is 
        '###   say UpdateButtons or UpdateBody and pass only the part-actually-changed
        '################################################################################
        UpdateButtons(False, False, False)
        UpdateBody(Nothing, Nothing)
        UpdateWhatIsShowing(False, False, False)


        '################################################################################
        '## Useless OK if nothing fails
        '################################################################################
        If m_iStage = Stages.SaveSystemCal Then
            Me.m_DialogRet = DialogResult.OK
        End If

        Dim aboutToDoThread As Thread = Nothing

        Select Case m_iStage
            Case Stages.SaveSystemCal
                aboutToDoThread = New Thread(AddressOf SaveSystemCal)
            Case Stages.CheckSettings
                aboutToDoThread = New Thread(AddressOf CheckSettings)
            Case Stages.SetIPAddress
                aboutToDoThread = New Thread(AddressOf ChangeIP)
            Case Stages.ConnectToCameras
                aboutToDoThread = New Thread(AddressOf ConnectToCameras)
            Case Stages.CheckMasterCamera
                aboutToDoThread = New Thread(AddressOf CheckMasterCamera)
            Case Stages.SetMasterCamera
                aboutToDoThread = New Thread(AddressOf ChangeMasterCamera)
            Case Stages.StartCameras
                aboutToDoThread = New Thread(AddressOf StartCameras)
        End Select
        ' Incremented before the worker runs, so a worker that stops to wait for Next leaves the
        ' following stage queued. Workers that branch overwrite it.
        m_iStage += 1

        If aboutToDoThread IsNot Nothing Then
            aboutToDoThread.Start()
        Else
            ' No case matched (past StartCameras, or the debug value 100), so the sequence is
            ' finished.
            Me.Close()
        End If
    End Sub

    Protected Overrides Sub DoCancel()
        m_DialogRet = DialogResult.Cancel
        Me.Close()
    End Sub
#End Region


#Region "Callbacks from operations"
    ''' <summary>
    ''' Saves the loaded setup as the system setup and clears the loaded name so it is not saved
    ''' again. It moves on whether or not a file was loaded.
    ''' </summary>
    Private Sub SaveSystemCal()
        Dim SetupFile As New System.Text.StringBuilder(MAX_PATH)
        Dim retCode As Integer = EVaRT_dll_Declarations.Orion_GetLoadedSetupFileName(SetupFile)
        ' A positive return means a setup file is loaded. Zero or less skips the save.
        Dim bHasSetupFile As Boolean = retCode > 0

        If bHasSetupFile Then
            Dim SetupFileNoPath As New System.Text.StringBuilder(260)
            EVaRT_dll_Declarations.Filename_GetName(SetupFile.ToString(), SetupFileNoPath)
            Me.StartAnimation("Saving " & SetupFileNoPath.ToString() & " as the System Setup...")
            GlobalScope.Sleep(2000)
            Me.StopAnimation()
            ' This runs on the worker thread, so anything touching MainForm is marshalled with
            ' Invoke.
            Me.Invoke(New MyDelegate(AddressOf MainForm.SaveSystemSetup))
            EVaRT_dll_Declarations.Orion_ClearLoadedSetupFileName()
            Me.Invoke(New MyDelegate(AddressOf MainForm.RefreshCaption))
        End If

        m_iStage = Stages.CheckSettings

        Me.Invoke(New System.Windows.Forms.MethodInvoker(AddressOf Me.DoNext))
    End Sub

    Private Sub CheckSettings()
        StartAnimation("Checking Settings...")
        GlobalScope.Sleep(2000)
        StopAnimation()

        ' Leaves the stage at SetIPAddress and waits. The user's Next runs ChangeIP with the
        ' chosen address.
        If m_IPBeingTried = "0.0.0.0" Then
            Me.Invoke(New MyDelegate(Sub() m_ControlsPanel.Controls.Add(m_IPChooser)))
            Me.Invoke(New MyDelegate(Sub() UpdateButtons(True, True, False)))
            Me.Invoke(New MyDelegate(Sub() UpdateBody(Nothing, "A valid IP address is not selected." & vbCrLf & "Choose an IP address from the list and press 'Next' to continue.")))
            Me.Invoke(New MyDelegate(Sub() UpdateWhatIsShowing(False, True, True)))
        Else
            m_iStage = Stages.ConnectToCameras
            Me.Invoke(New System.Windows.Forms.MethodInvoker(AddressOf Me.DoNext))
        End If
    End Sub

    Private Sub ChangeIP()
        Dim iError As Integer = EVaRT_dll_Declarations.Eagle_SetHostAddress(m_IPChooser.IPAddress)

        If (iError = -1) Then
            m_iStage = Stages.CheckSettings
        Else
            GlobalScope.EagleHostIPAddress = m_IPChooser.IPAddress
            m_IPBeingTried = GlobalScope.EagleHostIPAddress

            Me.Invoke(New MyDelegate(Sub() m_ControlsPanel.Controls.Remove(m_IPChooser)))
        End If


        Me.Invoke(New System.Windows.Forms.MethodInvoker(AddressOf Me.DoNext))
    End Sub


    Private Sub ConnectToCameras()
        '##################################################
        '###   05-19-09    If the program is already landed from a previous time,
        '###               we do not want to prompt the user with and "Already-Landed" question
        '###               if he's about to try again to run the same camera setup.
        '################################################################################
        If EVaRT_dll_Declarations.Eagle_HasLanded() = 0 Then
            Me.StartAnimation("Connecting to Cameras...")

            '####################################################################################################
            '###  12-16-13     Moved this sleep in here to fix CameraConnection issues in GUI 
            '###                 lost when commented out last month.
            '############################################################################################################
            GlobalScope.Sleep(1000)

            '############################################################################################################
            '###  02/22/11    We only need to connect to cameras in LiveMode.
            '###                 When we get the popup to first pick which mode, that is when we land
            '###                  and at that point, "no cameras is an acceptable answer"
            '###                  as we could be planning to just load a file!
            '############################################################################################################
            Dim nPopupsBackUp As Integer = EVaRT_dll_Declarations.Popups_GetQuietMode()
            ' Popups are silenced only around the connect call, and the previous mode is restored
            ' right after.
            EVaRT_dll_Declarations.Popups_SetQuietMode(1)
            Me.Invoke(New MyDelegate(AddressOf MainForm.ctlLiveModeDashBoard.ConnectToCameras))

            EVaRT_dll_Declarations.Popups_SetQuietMode(nPopupsBackUp)

            '###############################################################################################
            '###  12-16-13     Moved in here to fix CameraConnection issues in GUI lost when commented out.
            '################################################################################################
            GlobalScope.Sleep(3000)


            ' Read after the connect and the wait, so it reflects the cameras actually found.
            Dim numCameras As Integer = EVaRT_dll_Declarations.Project_GetNumberOfCameras()
            ' Still not landed means the connect failed.
            If EVaRT_dll_Declarations.Eagle_HasLanded() = 0 Then
                If ApplicationControl.AppDebugMode = True Then
                    StopAnimation()
                    Dim Reply As DialogResult = MessageBox.Show("DEBUG: Unable to connect to cameras. Just continue on for running from files?", "Kite Startup", MessageBoxButtons.YesNo)
                    If Reply = Windows.Forms.DialogResult.Yes Then
                        ' 100 matches no stage, so the following DoNext closes the dialog with OK
                        ' and the rest is skipped.
                        m_iStage = 100
                        Me.Invoke(New MyDelegate(AddressOf Me.DoNext))
                        Exit Sub
                    End If
                End If
                m_iStage = Stages.CheckSettings

                m_IPBeingTried = "0.0.0.0"
                Me.Invoke(New MyDelegate(Sub() UpdateButtons(True, True, False)))
                Me.Invoke(New MyDelegate(Sub() UpdateBody("Errors:", "Could not connect to cameras. " & vbCrLf & vbCrLf & "Ensure that the camera cables are connected and that all equipment is turned on." & vbCrLf & vbCrLf & "Press 'Next' to verify the IP address being used and try again." & vbCrLf & vbCrLf & "Press 'Cancel' to return to Cortex.")))
                Me.Invoke(New MyDelegate(Sub() UpdateWhatIsShowing(False, True, False)))

                StopAnimation()
            Else
                If m_CheckNumberOfCameras = True AndAlso numCameras > m_nCamerasExpected Then
                    ' Warning only. The stage is left at CheckMasterCamera, so Next continues
                    ' normally. Example: 8 expected, 10 found.
                    Me.Invoke(New MyDelegate(Sub() UpdateButtons(False, True, False)))
                    Me.Invoke(New MyDelegate(Sub() UpdateBody("Warning:", "More cameras were found (" & numCameras & ") than expected (" & m_nCamerasExpected & ")." & vbCrLf & "Press 'Next' to continue.")))
                    Me.Invoke(New MyDelegate(Sub() UpdateWhatIsShowing(False, True, False)))
                    StopAnimation()
                ElseIf m_CheckNumberOfCameras = True AndAlso numCameras < m_nCamerasExpected Then
                    '############################################################################################
                    '###  Too few cameras will get a major error
                    '###      In this case, it is mssing cameras, and thus we cannot do anything
                    '###      As such, we have to go back to the Change IP option
                    '###          because the case of Kite not having the cameras on
                    '###              but the other computers has the cameras on...
                    '###      Further, since a person can go back from there, we 
                    '###          set the state back to that Setting and have the warning
                    '###          suggest making sure cameras are on
                    '############################################################################################
                    m_iStage = Stages.CheckSettings
                    m_IPBeingTried = "0.0.0.0"
                    Me.Invoke(New MyDelegate(Sub() UpdateButtons(True, True, False)))
                    Me.Invoke(New MyDelegate(Sub() UpdateBody("Error:", "Fewer cameras were found (" & numCameras & ") than expected (" & m_nCamerasExpected & ")." & vbCrLf & vbCrLf & "Ensure that the camera cables are connected and that all equipment is turned on." & vbCrLf & vbCrLf & "Press 'Next' to verify the IP address being used and try again." & vbCrLf & vbCrLf & "Press 'Cancel' to return to Cortex.")))
                    Me.Invoke(New MyDelegate(Sub() UpdateWhatIsShowing(False, True, False)))
                    Me.Invoke(New MyDelegate(AddressOf MainForm.ctlLiveModeDashBoard.Disconnect))
                    StopAnimation()
                Else
                    StopAnimation()
                    ' The count matches or is not checked, so this goes straight on to
                    ' CheckMasterCamera.
                    Me.Invoke(New MyDelegate(AddressOf Me.DoNext))
                End If
            End If
        Else
            '##################################################
            '### We have already landed, so there is nothing
            '###   more for the StartLiveStream routine to really do.
            StopAnimation()
            ' Already landed, so the connect and the count check are skipped and this goes to
            ' CheckMasterCamera.
            Me.Invoke(New MyDelegate(AddressOf Me.DoNext))
        End If


    End Sub

    Private Sub CheckMasterCamera()
        StartAnimation("Checking Master Camera...")
        GlobalScope.Sleep(1000)
        StopAnimation()

        ' -1 means no master camera. The stage is left at SetMasterCamera, so Next applies the
        ' chooser's choice.
        If EVaRT_dll_Declarations.Eagle_GetMasterCameraIndex() = -1 Then
            Me.Invoke(New MyDelegate(Sub() m_ControlsPanel.Controls.Add(m_MasterCameraChooser)))
            Me.Invoke(New MyDelegate(Sub() UpdateButtons(True, True, False)))
            Me.Invoke(New MyDelegate(Sub() UpdateBody(Nothing, "No valid master camera was detected." & vbCrLf & "Choose a master camera from the list and press 'Next' to continue.")))
            Me.Invoke(New MyDelegate(Sub() UpdateWhatIsShowing(False, True, True)))
        Else
            m_iStage = Stages.StartCameras
            Me.Invoke(New System.Windows.Forms.MethodInvoker(AddressOf Me.DoNext))
        End If
    End Sub

    Private Sub ChangeMasterCamera()
        '## Passing zero based index, but just displaying to a user which count starts with one
        EVaRT_dll_Declarations.Camera_SetAsSelected(m_MasterCameraChooser.SelectedCamera)
        ' The camera index reaches this call only through the selection above, so keep the order.
        EVaRT_dll_Declarations.Eagle_SetMasterCamera()
        ' Goes back to CheckMasterCamera to confirm the master. If it is still -1, the chooser is
        ' shown again.
        m_iStage = Stages.CheckMasterCamera
        Me.Invoke(New MyDelegate(Sub() m_ControlsPanel.Controls.Remove(m_MasterCameraChooser)))
        Me.Invoke(New System.Windows.Forms.MethodInvoker(AddressOf Me.DoNext))
    End Sub

    Private Sub StartCameras()
        Me.StartAnimation("Starting Cameras...")
        Me.Invoke(New MyDelegate(AddressOf MainForm.ctlLiveModeDashBoard.Play_Start))
        StopAnimation()

        ' The stage is now past StartCameras, so this DoNext closes the dialog.
        Me.Invoke(New System.Windows.Forms.MethodInvoker(AddressOf Me.DoNext))
    End Sub

#End Region

    ''' <summary>
    ''' Each time the dialog becomes visible, old definitions and graphs are cleared and the
    ''' sequence resumes from the current m_iStage.
    ''' </summary>
    Private Sub StartLiveStream_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        If Me.Visible Then
            '################################################################################
            '### Get rid of old definitions, variables, user graphs
            '################################################################################
            EVaRT_dll_Declarations.Events_UnloadDefinitions()
            EVaRT_dll_Declarations.UserGraphs_Clear()

            DoNext()
        End If
    End Sub


End Class
