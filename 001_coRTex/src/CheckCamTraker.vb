Imports System.Threading

''' <summary>
''' Checks that CamTrak is set up and working properly
''' </summary>
Friend Class CheckCamTraker
    Inherits FixDialog

    Private m_CheckingFrames As Boolean

    Private m_iNextStep As Integer = 0

    ''' <summary>
    ''' Threshold amount for the marker set segment to pass the stability test
    ''' </summary>
    Private m_StabilityThreshold As Double


    ''' <summary>
    ''' Length of the stability test in milliseconds
    ''' </summary>
    Private m_StabilityTestLength As Integer = 0

    ''' <summary>
    ''' Number of frames gotten so far in the current stability test.
    ''' </summary>
    Private m_StabilityTestFrameCount As Integer

    ''' <summary>
    ''' Where the results of the current stability test are kept, as a string. 
    ''' </summary>
    Private m_StabilityTestResult As String

    ''' <summary>
    ''' The active minimum frame values, cast as floats
    ''' </summary>
    Private m_StabilityTestActiveMinValues(2) As Single

    ''' <summary>
    ''' The active maximum frame values, cast as floats
    ''' </summary>
    Private m_StabilityTestActiveMaxValues(2) As Single

    Private m_PicPopup As PicturePopup = Nothing

    Private Shared m_CamTrakerBeingTested As Integer = -1

    Public Shared ReadOnly Property CamTrakerBeingTested() As Integer
        Get
            Return m_CamTrakerBeingTested
        End Get
    End Property

    Public Sub New(ByVal Diag As LiveStreamDiagnostic, ByVal iMarkerSet As Integer _
                   , ByVal StabilityThreshold As Single, ByVal StabilityTestLengthMillis As Integer)
        MyBase.New(Diag)
        InitializeComponent()

        ' This must be set before the dialog is shown, because VisibleChanged reads it to set up
        ' the camera view.
        m_CamTrakerBeingTested = iMarkerSet

        m_StabilityThreshold = StabilityThreshold
        m_StabilityTestLength = StabilityTestLengthMillis


        'Set the picture table to dock
        m_ControlsPanel.Controls.Add(m_PicTable)
        m_PicTable.Dock = DockStyle.Fill
    End Sub

    Protected Overrides Sub DoNext()
        Select Case m_iNextStep
            Case 0
                SetInstructions("Make sure that the CamTrak object is in the volume and press 'Next' to diagnose it.")
                UpdateButtons(True, True, False)
                UpdateWhatIsShowing(False, True, False)
            Case 1
                SetInstructions(Nothing)
                UpdateButtons(False, False, False)
                UpdateWhatIsShowing(False, True, False)

                ' The stability check runs on its own thread because MonitorDiagnostic blocks for
                ' the whole test length. Its results reach the dialog through Invoke.
                Dim t As New Thread(AddressOf CheckSegmentStability)
                t.Start()
            Case 2
                SetInstructions("Visually check the alignment of the real world objects in the camera video with their rendered virtual elements. See examples of good and bad alignments below. If the alignment does not look good, press 'Next' to repair the CamTrak object. Otherwise press 'Cancel'.")
                ' The dialog is enlarged at this step so the example pictures fit.
                Me.Size = New Size(588, 504)
                UpdateButtons(True, True, False)
                UpdateWhatIsShowing(False, True, True)
            Case 3
                MainForm.ctlCameraTrackerPanel.OpenCamTrak(Me)
            Case Else   'Close the diagnostic
                UpdateButtons(False, True, True)
                UpdateWhatIsShowing(False, True, False)
                Me.Close()
        End Select
        ' The step advances after every call. Once step 1 starts the worker thread, the next
        ' 'Next' press goes straight to step 2.
        m_iNextStep += 1
    End Sub

    Protected Sub SetInstructions(ByVal Instructions As String)
        UpdateBody(Nothing, Instructions)
        UpdateWhatIsShowing(False, True, False)
    End Sub

    Public Sub CheckFrame()
        ' Frames are sampled only while m_CheckingFrames is set; otherwise the call does nothing.
        If m_CheckingFrames Then
            Dim CurrFrameValues(2) As Single
            GetData_SegmentAngles(0, 3, CurrFrameValues)

            Dim sTempResult As String = ""

            'Do stability test
            For i As Integer = 0 To 2
                ' The first frame seeds both min and max with its own values, so the range starts
                ' at zero rather than being measured from the array's default zeros.
                If m_StabilityTestFrameCount = 0 Then
                    'First time calling CheckFrame
                    m_StabilityTestActiveMinValues(i) = CurrFrameValues(i)
                    m_StabilityTestActiveMaxValues(i) = CurrFrameValues(i)
                End If

                'Update the min and max values as necessary
                m_StabilityTestActiveMinValues(i) = Math.Min(CurrFrameValues(i), m_StabilityTestActiveMinValues(i))
                m_StabilityTestActiveMaxValues(i) = Math.Max(CurrFrameValues(i), m_StabilityTestActiveMaxValues(i))

                'Check if the difference in min and max is less than the threshold.
                Dim dNoise As Double = m_StabilityTestActiveMaxValues(i) - m_StabilityTestActiveMinValues(i)
                ' Noise is max minus min over all frames so far. For example, angles 10.2, 10.5
                ' and 9.9 give 0.6, which fails a 0.5 threshold. A value exactly equal to the
                ' threshold passes. Min and max only ever widen, so once an axis fails, it fails
                ' on every later frame.
                If dNoise > m_StabilityThreshold Then
                    'Fail the test!
                    Dim asAxisLabels() As String = {"X", "Y", "Z"}
                    sTempResult &= vbNewLine & asAxisLabels(i) _
                        & " rotational noise of " & FormatNumber(dNoise, 3) _
                        & " exceeded the noise threshold of " & FormatNumber(m_StabilityThreshold, 3) _
                        & ". [Min. Max] = [" _
                        & FormatNumber(m_StabilityTestActiveMinValues(i), 3) & ", " _
                        & FormatNumber(m_StabilityTestActiveMaxValues(i), 3) _
                        & "]"
                End If
            Next

            ' The stored result is replaced only when this frame has a failure, so it always holds
            ' the most recent failing report.
            If StrLen(sTempResult) > 0 Then
                m_StabilityTestResult = sTempResult
            End If

            m_StabilityTestFrameCount += 1
        End If
    End Sub

    ''' <summary>
    ''' Runs a test for stability on the marker set's point segments.
    ''' </summary>
    Protected Sub CheckSegmentStability()
        Dim nFrameCount As Integer = 0
        Dim Status As LiveStreamDiagnostic.DiagnosticStatus
        Dim sDetails As String = Nothing

        MonitorDiagnostic("Checking for stability...", nFrameCount, Status, sDetails, 0, m_StabilityTestLength, True)
        ' The tested marker set is Shared, so it is cleared once monitoring ends. Another instance
        ' would overwrite it.
        m_CamTrakerBeingTested = -1

        Dim sBodyText As String
        sBodyText = "Number of Frames tested: " & nFrameCount & vbCrLf & vbCrLf

        If Status = LiveStreamDiagnostic.DiagnosticStatus.NONE Then
            'Too few frames to make a determination about stability
            Invoke(Sub() SetInstructions(sBodyText & _
"The CamTrak object failed the stability test." & vbCrLf &
"No segment data was tracked for performing the test."))
            Invoke(Sub() UpdateButtons(True, False, False))
        ElseIf Status = LiveStreamDiagnostic.DiagnosticStatus.OK Then
            'Passed the stability test
            Invoke(Sub() SetInstructions(sBodyText & _
"The CamTrak object passed the stability test." & vbCrLf & _
"Press 'Next' to visually inspect the CamTrak calibration."))
            Invoke(Sub() UpdateButtons(True, True, False))
        Else
            'Failed the test!
            Invoke(Sub() SetInstructions(sBodyText & _
"The CamTrak object failed the stability test: " & vbCrLf & sDetails))
            Invoke(Sub() UpdateButtons(False, True, True))

        End If

    End Sub

    Private Sub FixCamTraker_VisibleChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Me.VisibleChanged
        If Me.Visible Then
            Dim sbDevice As New System.Text.StringBuilder(260)

            ' The check comes before any display changes, so a wrong marker set leaves the
            ' graphics untouched.
            If MarkerSet_IsCamTrak(m_CamTrakerBeingTested) = 0 Then
                MsgBox("This is NOT a CamTrak object!")
                Me.Close()
                Return
            End If

            MarkerSet_GetCamTrakDevice(m_CamTrakerBeingTested, sbDevice)

            'Set the marker set that we're fixing the CamTrak for to be the main marker set
            Orion_SetMainMarkerSet(CONTEXT_THIS, m_CamTrakerBeingTested)

            'Set the graphics control so that it is showing the camera video stream
            MainForm.GraphicsControl.BindPane(1, TYPE_3D_REFCAMERA, sbDevice.ToString, "")

            'Set the graphics control so that it is showing the undistorted video
            ' and the api so that it shows things in undistorted screen space. 
            MainDisplay_SetDistortionOption(1)
            CamTrackCal_SetShowCameraView(1)

            ' Showing the dialog always restarts the wizard from the first instruction.
            m_iNextStep = 0
            DoNext()
        Else
            'Make the graphics control go back to the default view
            MainForm.GraphicsControl.BindPane(1, TYPE_3D, Nothing, "")

            'Go back to the default distortion option
            MainDisplay_SetDistortionOption(0)
            ' Hiding undoes exactly what showing applied: the video pane, the distortion option
            ' and the camera view.
            CamTrackCal_SetShowCameraView(0)

            m_CamTrakerBeingTested = -1
        End If
    End Sub

    Private Sub m_BadPicture_Click(ByVal sender As Object, ByVal e As EventArgs) Handles m_BadPicture.Click
        Dim popupform As New PicturePopup(m_BadPicture.Image)
        popupform.ShowDialog()
    End Sub

    Private Sub m_pic_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles m_picBad.MouseDown, _
                                                                                                    m_picGood.MouseDown
        ' The popup stays open only while the mouse button is held down. The null check stops a
        ' second popup opening before MouseUp closes the first.
        If m_PicPopup Is Nothing Then
            Dim pic As PictureBox = DirectCast(sender, PictureBox)
            m_PicPopup = New PicturePopup(pic.Image)
            m_PicPopup.FormBorderStyle = Windows.Forms.FormBorderStyle.None
            m_PicPopup.Show()
        End If
    End Sub

    Private Sub m_pic_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles m_picBad.MouseUp, _
                                                                                                    m_picGood.MouseUp
        If m_PicPopup IsNot Nothing Then
            m_PicPopup.Close()
            m_PicPopup = Nothing
        End If
    End Sub
End Class
