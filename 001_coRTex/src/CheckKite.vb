''' <summary>
''' UI to do a diagnostic for the kite
''' </summary>
''' <remarks></remarks>
Friend Class CheckKite
    Inherits FixDialog

    ''' <summary>
    ''' Which kite is being tested (0-based)
    ''' </summary>
    ''' <remarks></remarks>
    Private m_KiteBeingTested As Integer = -1
    ''' <summary>
    ''' 0 if not checking anything, 1 if checking tracking, 2 if checking stability
    ''' </summary>
    ''' <remarks></remarks>
    Private Const CHECKING_NOTHING As Integer = 0
    Private Const CHECKING_TRACKING As Integer = 1
    Private Const CHECKING_STABILITY As Integer = 2
    ''' <summary>
    ''' Written by the test threads and read in CheckFrame. Outside a timed test it is
    ''' CHECKING_NOTHING, so frames are ignored.
    ''' </summary>
    Private m_WhatChecking As Integer = CHECKING_NOTHING

    Private Const STEP_INIT = 0
    Private Const STEP_CHECK_TRACKING = 1
    Private Const STEP_CHECK_STABILITY = 2
    Private Const STEP_CHECK_VISUAL = 3
    Private Const STEP_DO_CAL = 4
    Private m_iNextStep As Integer = STEP_INIT

    Private m_TestLength As Integer = 0
    Private m_StabilityThreshold As Single
    'Testing segment stability
    Private m_StabilityTestFrameCount As Integer
    Private m_StabilityTestActiveMinValues(2) As Single
    Private m_StabilityTestActiveMaxValues(2) As Single
    Private m_TrackingTestThreshold As Single
    'Testing tracking stability
    Private m_TrackingTestFrameCount As Integer
    Private m_TrackingTestNumSearching As Integer
    Private m_TrackingTestNumIMU As Integer
    Private m_TrackingTestNumBadResidual As Integer

    ''' <summary>
    ''' The kite that opened this can find out
    ''' what kite is currently having its camera tracked
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property KiteBeingTested() As Integer
        Get
            Return m_KiteBeingTested
        End Get
    End Property

    Public Sub New(ByVal Diag As LiveStreamDiagnostic, ByVal iKite As Integer, ByVal StabilityThreshold As Single, ByVal TrackingResidualThreshold As Single, _
                   ByVal TestLengthMillis As Integer)
        MyBase.new(Diag)

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        m_KiteBeingTested = iKite
        m_StabilityThreshold = StabilityThreshold
        m_TrackingTestThreshold = TrackingResidualThreshold
        ' Used as the sleep length in both timed tests, in milliseconds.
        m_TestLength = TestLengthMillis
        m_WhatChecking = CHECKING_NOTHING
    End Sub

    ''' <summary>
    ''' Procedure.
    ''' </summary>
    ''' <remarks> 0. check the kite is visible
    ''' 1. check segment stability
    ''' 2. check data stability
    ''' 3. check visual
    ''' then go to Cortex main screen and use QC3 camera calibration </remarks>
    Protected Overrides Sub DoNext()
        Select Case m_iNextStep
            Case STEP_INIT

                m_WhatChecking = CHECKING_NOTHING
                SetInstructions("Make sure that the Kite is in the volume and press 'Next' to diagnose it.")
                UpdateButtons(True, True, False)
                UpdateWhatIsShowing(False, True, False)

            Case STEP_CHECK_TRACKING

                SetInstructions(Nothing)
                UpdateButtons(False, False, False)
                UpdateWhatIsShowing(False, True, False)
                ' The test sleeps for the whole test length, so it runs on its own thread. Frames
                ' keep arriving through CheckFrame meanwhile, and the test reaches the UI only
                ' through Me.Invoke.
                Dim t As New Threading.Thread(AddressOf CheckKiteTrackingTest)
                t.Start()

            Case STEP_CHECK_STABILITY

                SetInstructions(Nothing)
                UpdateButtons(False, False, False)
                UpdateWhatIsShowing(False, True, False)
                Dim t As New Threading.Thread(AddressOf CheckSegmentStabilityTest)
                t.Start()

            Case STEP_CHECK_VISUAL

                SetInstructions("Visually check the tracking by streaming into a virtual environment and checking the view alignment. If the alignment does not look good, press 'Next' to repair the Kite calibration. Otherwise press 'Cancel'.")
                UpdateButtons(True, True, False)
                UpdateWhatIsShowing(False, True, False)

            Case STEP_DO_CAL

                ' The next call after this one closes the dialog.
                MainForm.ctlCameraTrackerPanel.OpenCamTrak(Me)

            Case Else

                UpdateButtons(False, True, True)
                UpdateWhatIsShowing(False, True, False)
                Me.Close()

        End Select
        ' The step counter advances after the case has run, so each call performs the current step
        ' and leaves the next one queued. After STEP_DO_CAL the following call falls into Case
        ' Else and closes the dialog.
        m_iNextStep += 1
    End Sub


    ''' <summary>
    ''' Header
    ''' </summary>
    ''' <param name="Instructions"></param>
    Protected Sub SetInstructions(ByVal Instructions As String)
        UpdateBody(Nothing, Instructions)
        UpdateWhatIsShowing(False, True, False)
    End Sub

    ''' <summary>
    ''' Required interface for main diagnostic; called when all cameras have new data.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub CheckFrame()
        ' Called for every frame whether or not a test is running. m_WhatChecking decides which
        ' accumulator, if any, receives the frame.
        If m_WhatChecking = CHECKING_TRACKING Then
            CheckKiteTrackingFrame()
        ElseIf m_WhatChecking = CHECKING_STABILITY Then
            CheckSegmentStabilityFrame()
        End If
    End Sub

    ''' <summary>
    ''' This procedure checks that the Kite is tracking in the frame of camera data most
    ''' recently returned
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub CheckKiteTrackingFrame()

        Dim Status As Integer
        Status = Kite_GetStatus(m_KiteBeingTested)
        ' A nonzero And result converts to True, so each bit is tested on its own.
        If Status And KiteControl.KITE_STATUS_SEARCHING_FOR_LANDMARK Then
            m_TrackingTestNumSearching += 1
        End If

        ' Frames with bit 4 set are counted as IMU frames and their residual is not checked. Every
        ' frame, whatever its status, still counts toward the total.
        If Status And KiteControl.KITE_STATUS_TRACKING_IMU Then
            m_TrackingTestNumIMU += 1
        Else
            Dim Residual As Double
            Residual = GetData_KiteResidual(m_KiteBeingTested)
            If Residual > m_TrackingTestThreshold Then
                m_TrackingTestNumBadResidual += 1

            End If
        End If

        m_TrackingTestFrameCount += 1
    End Sub


    ''' <summary>
    ''' This procedure checks that the Kite is reporting relatively stable data
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub CheckSegmentStabilityFrame()

        Dim X As Double
        Dim Y As Double
        Dim Z As Double

        Dim QR As Integer
        Dim QI As Double
        Dim QJ As Double
        Dim QK As Double

        Dim RES As Integer


        RES = _
            Kite_GetPO(m_KiteBeingTested, X, Y, Z, _
                       QR, QI, QJ, QK)
        ' Only frames where Kite_GetPO returns 0 are used. Other frames change neither the range
        ' nor the frame count.
        If RES = 0 Then
            ' Only QI, QJ and QK are compared across frames. Position and QR do not affect the
            ' result.
            Dim Vals(2) As Single
            Vals(0) = CType(QI, Single)
            Vals(1) = CType(QJ, Single)
            Vals(2) = CType(QK, Single)

            Dim VI As Integer
            For VI = 0 To 2

                ' On the first frame min and max are seeded with the value itself. Values left
                ' from an earlier run would otherwise widen the range.
                If m_StabilityTestFrameCount = 0 Then
                    m_StabilityTestActiveMinValues(VI) = Vals(VI)
                    m_StabilityTestActiveMaxValues(VI) = Vals(VI)
                End If

                m_StabilityTestActiveMinValues(VI) = Math.Min(Vals(VI), m_StabilityTestActiveMinValues(VI))
                m_StabilityTestActiveMaxValues(VI) = Math.Max(Vals(VI), m_StabilityTestActiveMaxValues(VI))
            Next VI
            m_StabilityTestFrameCount += 1
        End If

    End Sub

    ''' <summary>
    ''' This procedure handles simply checking that m_KiteBeingTested is tracking.
    ''' </summary>
    ''' <remarks></remarks>
    Protected Sub CheckKiteTrackingTest()

        'make sure the marker is tracked before starting the test

        Dim SubStringWithReturnChar As String = ""
        Dim SubStringBadLights As String = ""

        ' A frame with bit 1 set means the same as a searching frame in CheckKiteTrackingFrame.
        ' The timed test is skipped and the user is asked to re-run.
        If EVaRT_dll_Declarations.Kite_GetStatus(m_KiteBeingTested) And KiteControl.KITE_STATUS_SEARCHING_FOR_LANDMARK Then

            Me.Invoke(New MethodInvoker(Sub() SetInstructions("The Kite is not tracking. Move it around the volume until the status light turns green and re-run this check.")))

            Me.Invoke(New MethodInvoker(Sub() UpdateButtons(False, True, True)))

        Else
            ' Counters are cleared before m_WhatChecking is set, so frames from an earlier run
            ' cannot leak into this one.
            m_TrackingTestFrameCount = 0
            m_TrackingTestNumSearching = 0
            m_TrackingTestNumBadResidual = 0
            m_TrackingTestNumIMU = 0

            m_WhatChecking = CHECKING_TRACKING
            StartAnimation("Checking for tracking issues...")

            ' Frames are only counted while this thread sleeps. The number tested depends on the
            ' frame rate over m_TestLength milliseconds.
            Sleep(m_TestLength)

            StopAnimation()
            m_WhatChecking = CHECKING_NOTHING
            'grab the values now
            SubStringBadLights = ""
            If m_TrackingTestNumSearching > 0 Then
                SubStringBadLights &= CStr(m_TrackingTestNumSearching) & " of " & CStr(m_TrackingTestFrameCount) & " frames the Kite was not tracking. Move it around the volume until the status light turns green and re-run this check."
            End If
            If m_TrackingTestNumBadResidual > 0 Then
                SubStringBadLights &= CStr(m_TrackingTestNumBadResidual) & " of " & CStr(m_TrackingTestFrameCount) & " frames the Kite was tracking " & _
                                       "with a residual above the acceptable threshold (" & CStr(m_TrackingTestThreshold) & "). Press the ""Calibrate..."" button to resolve this."
            End If
            SubStringWithReturnChar = "Number of Frames tested: " & m_TrackingTestFrameCount & vbCrLf & vbCrLf

            ' The zero-frame case must come first. With no frames the other counts are all zero
            ' and would otherwise read as a pass.
            If m_TrackingTestFrameCount = 0 Then

                Me.Invoke(New MethodInvoker(Sub() SetInstructions(SubStringWithReturnChar & "The Kite camera failed the tracking test." & vbCrLf & "No available for performing the test.")))

                Me.Invoke(New MethodInvoker(Sub() UpdateButtons(False, True, True)))

            ElseIf StrLen(SubStringBadLights) = 0 Then

                Me.Invoke(New MethodInvoker(Sub() SetInstructions(SubStringWithReturnChar & "The Kite camera passed the tracking test.")))

                Me.Invoke(New MethodInvoker(Sub() UpdateButtons(False, True, False)))

            Else

                Me.Invoke(New MethodInvoker(Sub() SetInstructions(SubStringWithReturnChar & "The Kite camera failed the tracking test: " & vbCrLf & SubStringBadLights)))

                Me.Invoke(New MethodInvoker(Sub() UpdateButtons(False, True, True)))

            End If
        End If

    End Sub

    ''' <summary>
    ''' This procedure handles simply checking that m_KiteBeingTested's orientation data is not
    ''' fluctuating between stream frames, even if the kite is held still
    ''' i.e. checks if data is too slak.
    ''' </summary>
    ''' <remarks></remarks>
    Protected Sub CheckSegmentStabilityTest()
        Dim SubStringWithReturnChar As String = ""
        Dim SubStringBadLights As String = ""

        ' The frame count is reset before the flag is set, so the first frame seeds min and max
        ' through the zero-count branch in CheckSegmentStabilityFrame.
        m_StabilityTestFrameCount = 0
        m_WhatChecking = CHECKING_STABILITY
        StartAnimation("Checking for stability...")

        Sleep(m_TestLength)

        StopAnimation()
        m_WhatChecking = CHECKING_NOTHING

        SubStringBadLights = ""
        Dim VI As Integer
        For VI = 0 To 2
            Dim Noise As Single
            ' Noise is the spread of one component over the test. For example, min 0.010 and max
            ' 0.025 give 0.015, which fails a threshold of 0.010.
            Noise = m_StabilityTestActiveMaxValues(VI) - m_StabilityTestActiveMinValues(VI)
            If Noise > m_StabilityThreshold Then
                ' Indices 0, 1 and 2 hold QI, QJ and QK, reported as X, Y and Z.
                Dim sLabels() As String = {"X", "Y", "Z"}
                SubStringBadLights &= vbCrLf & sLabels(VI) & " rotational noise of " & FormatNumber(Noise, 3) & " exceeded the noise threshold of " & FormatNumber(m_StabilityThreshold, 3) & _
                                      ". [Min. Max] = [" & FormatNumber(m_StabilityTestActiveMinValues(VI), 3) & ", " & FormatNumber(m_StabilityTestActiveMaxValues(VI), 3) & "]"
            End If
        Next


        SubStringWithReturnChar = "Number of Frames tested: " & m_StabilityTestFrameCount & vbCrLf & vbCrLf

        ' With no usable frames the min/max arrays still hold old values. That is why a zero count
        ' is reported as failure before the noise result is used.
        If m_StabilityTestFrameCount = 0 Then

            Me.Invoke(New MethodInvoker(Sub() SetInstructions(SubStringWithReturnChar & "The Kite camera failed the stability test." & vbCrLf & "No segment data was tracked for performing the test.")))

            Me.Invoke(New MethodInvoker(Sub() UpdateButtons(False, True, True)))

        ElseIf StrLen(SubStringBadLights) = 0 Then

            Me.Invoke(New MethodInvoker(Sub() SetInstructions(SubStringWithReturnChar & "The Kite camera passed the stability test.")))
            Me.Invoke(New MethodInvoker(Sub() UpdateButtons(False, True, False)))

        Else

            Me.Invoke(New MethodInvoker(Sub() SetInstructions(SubStringWithReturnChar & "The Kite camera failed the stability test: " & vbCrLf & SubStringBadLights)))

            Me.Invoke(New MethodInvoker(Sub() UpdateButtons(False, True, True)))

        End If
    End Sub

    ''' <summary>
    ''' Open show/hide
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub FixCamTraker_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles Me.VisibleChanged

        'open?
        If Me.Visible = True Then

            Dim s As New System.Text.StringBuilder(260)

            Dim iStatus As Integer

            iStatus = Kite_GetStatus(m_KiteBeingTested)
            If (iStatus = -1) Then ' not a kite camera
                MsgBox("This is NOT a Kite camera!")
                Me.Close()
                Exit Sub
            End If

            Kite_GetRefVideoDevice(m_KiteBeingTested, s)

            ' set video to show kite video
            ' set main marker set to just the kite
            Orion_SetMainMarkerSet(CONTEXT_THIS, m_KiteBeingTested) 'this will override whatever was being displayed before
            MainForm.GraphicsControl.BindPane(1, TYPE_3D_REFCAMERA, s.ToString, "")  'binds the pane to 2d Camera view
            MainDisplay_SetDistortionOption(1) 'set to undistort video

            ' tell cortex to show projected markers on top of the video
            CamTrackCal_SetShowCameraView(1)

            ' Showing the dialog always restarts the procedure. DoNext runs the intro step and
            ' leaves STEP_CHECK_TRACKING as the next step.
            m_iNextStep = STEP_INIT
            DoNext()

        Else

            MainForm.GraphicsControl.BindPane(1, TYPE_3D, Nothing, "") 'hide the video Pane
            MainDisplay_SetDistortionOption(0) 'set disstortion to distorted video

            ' turn off projected markers on top of the video
            CamTrackCal_SetShowCameraView(0)

            ' Once hidden, KiteBeingTested reports -1 until the dialog is shown again.
            m_KiteBeingTested = -1

        End If

    End Sub
End Class
