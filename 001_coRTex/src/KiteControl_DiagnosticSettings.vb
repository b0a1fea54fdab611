Friend Class KiteControl_DiagnosticSettings
    ''' <summary>
    ''' Set to True for the whole of RefreshMe and back to False at its end, while the controls are
    ''' being loaded from the model.
    ''' </summary>
    Dim m_bRefreshing As Boolean = False

    ''' <summary>
    ''' These properties keep no value of their own: each one reads and writes the Value of its edit
    ''' control, so the control holds the setting.
    ''' </summary>
    Public Property ResidualWarning() As Double
        Get
            Return m_txdResidualYellow.Value
        End Get
        Set(ByVal Value As Double)
            m_txdResidualYellow.Value = Value
        End Set
    End Property
    Public Property ResidualError() As Double
        Get
            Return m_txtResidualRed.Value
        End Get
        Set(ByVal Value As Double)
            m_txtResidualRed.Value = Value
        End Set
    End Property
    Public Property RotationalNoise() As Double
        Get
            Return m_txtRotationNoise.Value
        End Get
        Set(ByVal Value As Double)
            m_txtRotationNoise.Value = Value
        End Set
    End Property
    Public Property RotationalTestLength() As Integer
        Get
            Return m_txtRotationTestLength.Value
        End Get
        Set(ByVal Value As Integer)
            m_txtRotationTestLength.Value = Value
        End Set
    End Property

    ''' <summary>
    ''' Reads the project and model settings through EVaRT_dll_Declarations and copies them into
    ''' this panel's controls.
    ''' </summary>
    Public Sub RefreshMe()
        m_bRefreshing = True

        ' System units
        Dim wText As New System.Text.StringBuilder(256)
        EVaRT_dll_Declarations.Project_GetUnits(wText)
        SystemUnits_Label.Text = wText.ToString

        'Stationary Lock
        Dim nEnabled As Integer = EVaRT_dll_Declarations.Model_GetStationaryLock()
        ' 1 selects Enabled and 2 selects Auto. Any other value, such as 0 or -1, selects
        ' Disabled.
        Select Case nEnabled
            Case 1
                Me.StationaryLock_Enabled_RB.Checked = True
            Case 2
                Me.StationaryLock_Auto_RB.Checked = True
            Case Else ' Disabled
                Me.StationaryLock_Disabled_RB.Checked = True
        End Select
        Dim nThreshold As Integer
        Dim nDuringOnBelow As Integer
        ' Both values come back through the ByRef arguments.
        EVaRT_dll_Declarations.Model_GetStationaryLock_AutoOnSettings(nThreshold, nDuringOnBelow)
        Me.StationaryLock_Threshold_UD.Value = nThreshold
        ' Any nonzero flag counts as checked.
        Me.StationaryLock_OnBelow_CB.Checked = (nDuringOnBelow <> 0)
        Me.XYZLimit_MyTextEdit.SetText(EVaRT_dll_Declarations.Model_GetStationaryLimit_Position())
        Me.AngleLimit_MyTextEdit.SetText(EVaRT_dll_Declarations.Model_GetStationaryLimit_Orientation())
        Dim nFrames As Integer = EVaRT_dll_Declarations.Model_GetStationaryLock_nFramesBack()
        ' Clamps the stored count to the up-down's range before assigning it, because a Value
        ' outside Minimum to Maximum throws. With a range of 1 to 10, a stored 0 becomes 1 and 25
        ' becomes 10.
        nFrames = IIf(nFrames < Me.Lock_nFramesBack_UpDown.Minimum, Me.Lock_nFramesBack_UpDown.Minimum, nFrames)
        nFrames = IIf(nFrames > Me.Lock_nFramesBack_UpDown.Maximum, Me.Lock_nFramesBack_UpDown.Maximum, nFrames)
        Me.Lock_nFramesBack_UpDown.Value = nFrames
        m_bRefreshing = False
    End Sub

    Private Sub cb_ViewFromCamera_CheckedChanged(sender As Object, e As EventArgs) Handles cb_ViewFromCamera.CheckedChanged
        Dim nViewFromCamera As Integer
        ' Sends 1 when checked and 0 when not, then refreshes the wizard so it picks up the
        ' changed camera-view setting.
        nViewFromCamera = IIf(cb_ViewFromCamera.Checked = True, 1, 0)
        EVaRT_dll_Declarations.CamTrackCal_SetShowCameraView(nViewFromCamera)
        KiteCal_Wizard.RefreshMe()
    End Sub
End Class
