''' <summary>
''' Shows and edits tracking parameters that are held by the native EVaRT library. A single shared
''' instance is built when the class's shared fields initialize and is handed out by GetRef.
''' RefreshMe fills that instance's labels and fields from the library's getters and adds the
''' project's unit name to each label. Each edit handler converts its field's text and passes it to
''' the matching library setter. If the conversion or the call throws, the field is reset to the
''' library's current value, so the library's value stands whenever an edit fails.
''' </summary>
Friend Class TrackingSettings
    Inherits coRTex.MyUserControl

    Private Shared m_bLoopRaw As Boolean = False

    ''' <summary>
    ''' The constructor is private, so this is the only instance, and every shared method works
    ''' through it.
    ''' </summary>
    Private Shared m_Me As TrackingSettings = New TrackingSettings()

    Public Shared Function GetRef() As TrackingSettings
        Return m_Me
    End Function


    Private Sub New() ' "Public Sub New()" allows this class to be createable...
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Because this is Shared, it writes through m_Me instead of Me; each label is rebuilt as well
    ''' as each value.
    ''' </summary>
    Public Shared Sub RefreshMe()
        Dim unit_name As Text.StringBuilder = New Text.StringBuilder(256)
        Dim surface_area_label As Text.StringBuilder = New Text.StringBuilder(256)
        Dim fValue As Single
        Dim num_cameras As Integer

        EVaRT_dll_Declarations.Project_GetUnits(unit_name)
        Dim unitStr As String = unit_name.ToString()
        ' An empty unit name would leave empty parentheses, so a placeholder is shown, for example
        ' "(<units>):".
        If (unitStr.Length = 0) Then unitStr = "<units>"

        ' With the units "mm", the label reads as the resource text followed by " (mm):".
        m_Me.TrackMaxResLabel.Text = My.Resources.strMaxResidal & " (" & unitStr & "):"
        fValue = EVaRT_dll_Declarations.TrackControl_GetMaxRes()
        m_Me.TrackMaxResidualsText.SetText(CStr(fValue))

        m_Me.TrackMaxSpeedLabel.Text = My.Resources.strMaxSpeed & " (" & unitStr & "/frame):"
        fValue = EVaRT_dll_Declarations.TrackControl_GetMaxSpeed()
        m_Me.TrackMaxSpeedText.SetText(CStr(fValue))

        m_Me.TrackMinSeparationLabel.Text = My.Resources.strMarkerSize & " (" & unitStr & "):"
        fValue = EVaRT_dll_Declarations.TrackControl_GetMinSeparation()
        m_Me.TrackMinSeparationText.SetText(CStr(fValue))

        m_Me.TrackMaxPredictErrorLabel.Text = My.Resources.strMaxPredictionError & " (" & unitStr & "):"
        fValue = EVaRT_dll_Declarations.TrackControl_GetMaxPredErr()
        m_Me.TrackMaxPredErrText.SetText(CStr(fValue))

        num_cameras = EVaRT_dll_Declarations.TrackControl_GetMinCameras()
        ' Setting Value throws if the library's count is outside the control's Minimum to Maximum
        ' range. If the value changes, ValueChanged fires and MinCamerasUpDown_Change sends the
        ' same count back.
        m_Me.MinCamerasUpDown.Value = num_cameras

        ' num_cameras is reused here to hold the allowed missing count.
        num_cameras = EVaRT_dll_Declarations.Identifying_GetMissingAllowed()
        m_Me.MissingAllowed_Text.SetText(CStr(num_cameras))
    End Sub

    Private ReadOnly Property Initialized() As Boolean
        Get
            ' True only when the global g_bInit flag is set and the shared instance exists.
            Return g_bInit AndAlso m_Me IsNot Nothing
        End Get
    End Property

    ''' <summary>
    ''' The flag values 0, 1 and 2 match the status texts None, Normal and Weak.
    ''' </summary>
    Private Sub _ShapeAnalysisOption_0_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        EVaRT_dll_Declarations.TrackControl_SetShapeAnalysisFlag(0)
        SetStatusBarText("Shape Analysis: None", True)
    End Sub

    Private Sub _ShapeAnalysisOption_1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        EVaRT_dll_Declarations.TrackControl_SetShapeAnalysisFlag(1)
        SetStatusBarText("Shape Analysis: Normal", True)
    End Sub

    Private Sub _ShapeAnalysisOption_2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        EVaRT_dll_Declarations.TrackControl_SetShapeAnalysisFlag(2)
        SetStatusBarText("Shape Analysis: Weak", True)
    End Sub

    ''' <summary>
    ''' CSng throws on text such as "" or "abc", and the Catch then puts back the library's value.
    ''' Valid text such as "0.5" is sent unchanged.
    ''' </summary>
    Private Sub TrackMaxResidualsText_Change(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackMaxResidualsText.Change
        Try
            EVaRT_dll_Declarations.TrackControl_SetMaxRes(CSng(TrackMaxResidualsText.Text))
        Catch
            TrackMaxResidualsText.SetText(CStr(EVaRT_dll_Declarations.TrackControl_GetMaxRes()))
        End Try
    End Sub

    Private Sub TrackMaxSpeedText_Change(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackMaxSpeedText.Change
        Try
            EVaRT_dll_Declarations.TrackControl_SetMaxSpeed(CSng(TrackMaxSpeedText.Text))
        Catch
            TrackMaxSpeedText.SetText(CStr(EVaRT_dll_Declarations.TrackControl_GetMaxSpeed()))
        End Try
    End Sub

    Private Sub TrackMinSeparationText_Change(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackMinSeparationText.Change
        Try
            ' CSng parses using the current culture, so the decimal separator follows the system
            ' locale.
            EVaRT_dll_Declarations.TrackControl_SetMinSeparation(CSng(TrackMinSeparationText.Text))
            ' Only a marker size change redraws the 3D view.
            MainForm.RedrawGraphics(TYPE_3D, False)
        Catch
            ' An exception skips the redraw, so the 3D view is redrawn only after a successful
            ' set.
            TrackMinSeparationText.SetText(CStr(EVaRT_dll_Declarations.TrackControl_GetMinSeparation()))
        End Try
    End Sub

    Private Sub TrackMaxPredictErrorText_Change(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackMaxPredErrText.Change
        Try
            EVaRT_dll_Declarations.TrackControl_SetMaxPredErr(CSng(TrackMaxPredErrText.Text))
        Catch
            TrackMaxPredErrText.SetText(CStr(EVaRT_dll_Declarations.TrackControl_GetMaxPredErr()))
        End Try
    End Sub
    Private Sub MinCamerasUpDown_Change(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MinCamerasUpDown.ValueChanged
        Try
            EVaRT_dll_Declarations.TrackControl_SetMinCameras(CInt(MinCamerasUpDown.Value))
        Catch
            ' Putting back the old count raises ValueChanged again if it differs from the value
            ' that failed.
            MinCamerasUpDown.Value = EVaRT_dll_Declarations.TrackControl_GetMinCameras()
        End Try
    End Sub

    Private Sub ButtonEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Opens the settings popup on the cameras tab; LAST_SHOWN is passed as the second tab
        ' argument.
        SettingsPopup.LoadOrPop(SettingsPopup.TabID.CAMERAS, SettingsPopup.TabID.LAST_SHOWN)
    End Sub

    Private Sub MissingAllowedText_Change(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MissingAllowed_Text.Change
        Try
            ' CInt rounds a fraction to the nearest even integer, so "2.5" becomes 2 and "3.5"
            ' becomes 4.
            EVaRT_dll_Declarations.Identifying_SetMissingAllowed(CInt(MissingAllowed_Text.Text))
        Catch
            MissingAllowed_Text.SetText(CStr(EVaRT_dll_Declarations.Identifying_GetMissingAllowed()))
        End Try

    End Sub
End Class
