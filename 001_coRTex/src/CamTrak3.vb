' Backs a camera-tracker settings form. RefreshMe reads filtering, stationary-lock, encoder,
' frame-reduction and decimal-place settings from the model and SDK calls into the controls, and
' the change handlers write edited values back through the matching setters. While RefreshMe runs,
' m_bRefreshing stays True, so the guarded handlers skip their setters and the reload is not
' echoed back. The constructor subscribes RefreshMe to main-marker-set and capture change events,
' and Load calls it once. UpdateInterface is a separate entry point that shows live encoder
' readings and, while the debug box is checked, appends them to a shared tab-separated log.
Option Compare Text

Imports System.IO
Imports System.Text
Imports System.Windows.Forms

Friend Class CamTrak3
    ''' <summary>
    ''' Shows a message when the license check fails. Otherwise it clears m_bStationary on the
    ''' wizard before LoadOrPop_CamTrak, and passes ParentWindow through, which is Nothing when
    ''' called from the button.
    ''' </summary>
    Public Sub OpenCamTrak(Optional ByVal ParentWindow As Form = Nothing)

        If Not IsCameraTrackerLicensed() Then
            MsgBox("Camera Tracker is not licensed. Please contact Fabrikam sales.", MsgBoxStyle.OkOnly, Nothing)
        Else
            coRTex.CamTrackCal_Wizard.m_bStationary = False
            coRTex.CamTrackCal_Wizard.LoadOrPop_CamTrak(ParentWindow)
        End If


    End Sub

    Private Sub Calibrate_Btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Calibrate_Btn.Click
        OpenCamTrak() 'Opens the Camera Calibration Tool
    End Sub

    Private m_CalibrationValues(13) As Double   ' Point,a,b
    Private m_Thresholds(2) As Integer
    Private m_bRefreshing As Boolean
    ''' <summary>
    ''' Running counter for the first log column. Reopening the log file does not reset it, so a new
    ''' file can start numbering above 1.
    ''' </summary>
    Private iLineNumber As Integer = 0
    ''' <summary>
    ''' Shared by every instance of this form. It is Nothing whenever logging is off, and that is
    ''' how UpdateInterface and HandleDestroyed tell whether there is a file to write or close.
    ''' </summary>
    Public Shared m_FileStream As StreamWriter = Nothing

    ''' <summary>
    ''' Reads the encoder name, calibration table entry count and zoom, focus and iris values, and
    ''' shows them. It then syncs the log with CheckBoxDebug: checking the box opens the file with a
    ''' header, and unchecking it flushes and closes the file. The outer Catch only prints to the
    ''' console, so a failing native call leaves the fields after it unchanged.
    ''' </summary>
    Public Sub UpdateInterface()
        Dim encoderName As New StringBuilder(256)

        Try
            Dim sbEncoderName As New StringBuilder(260)
            CamTrackCal_GetEncoderName(sbEncoderName)
            SetEncoderComboBoxSelectionToString(ComboBoxEncoder, sbEncoderName.ToString(), -2)

            Dim iTableCount As Integer = CamTrackCal_GetTableEntryCount()
            TextBoxEncoderSteps.Text = iTableCount.ToString

            Dim iZoom As Integer = CamTrackCal_GetZoom()
            Dim iFocus As Integer = CamTrackCal_GetFocus()
            Dim iIris As Integer = CamTrackCal_GetIris()
            TextBoxZoomValue.Text = EncoderValueToString(iZoom)
            TextBoxFocusValue.Text = EncoderValueToString(iFocus)
            TextBoxIrisValue.Text = EncoderValueToString(iIris)

            'File Debugging
            If m_FileStream Is Nothing Then
                If CheckBoxDebug.Checked Then
                    ' Passing False for append overwrites any existing file each time logging is
                    ' switched on.
                    m_FileStream = New StreamWriter(g_UserFilesDir + "\System\DebugEncoder.txt", False)
                    m_FileStream.WriteLine("Line#" + vbTab + "Time" + vbTab + "EncoderName" + vbTab + "FocusValue" + vbTab + "ZoomValue")
                    m_FileStream.Flush()
                End If
            Else
                If Not CheckBoxDebug.Checked Then
                    m_FileStream.Flush()
                    m_FileStream.Close()
                    m_FileStream = Nothing
                End If
            End If
            ' This also runs on the call that just opened the file, so each UpdateInterface call
            ' while logging is active adds one row.
            If Not m_FileStream Is Nothing Then
                Try
                    Dim nowTime As DateTime = DateTime.Now
                    Dim stringTime As String
                    ' The month is unpadded, the day has two digits, and ffff gives
                    ' ten-thousandths of a second.
                    stringTime = nowTime.ToString("yyyy/M/dd HH:mm:ss.ffff")

                    iLineNumber += 1
                    ' Columns are name, focus, zoom, in the same order as the header.
                    m_FileStream.WriteLine(iLineNumber.ToString + vbTab + stringTime + vbTab + sbEncoderName.ToString + vbTab + iFocus.ToString + vbTab + iZoom.ToString)
                    m_FileStream.Flush()
                Catch ex As Exception
                    ' A write failure closes the file, clears the shared stream and unchecks the
                    ' box. Later calls then stop writing instead of failing on every update.
                    Console.WriteLine(ex.ToString)
                    'shut off the file stream otherwise we spam endlessly
                    m_FileStream.Close()
                    m_FileStream = Nothing
                    CheckBoxDebug.Checked = False
                End Try
            End If
        Catch ex As Exception
            Console.WriteLine(ex.ToString)
        End Try
    End Sub

    Private Sub CamTrack3_HandleCreated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.HandleCreated
        Console.WriteLine("Handle Created")
    End Sub

    Private Sub CamTrack3_HandleDestroyed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.HandleDestroyed
        ' Because the stream is shared, closing it here also ends logging for any other instance
        ' of the form.
        If Not m_FileStream Is Nothing Then
            m_FileStream.Close()
            m_FileStream = Nothing
        End If
    End Sub


#Region " Tracker Controls "




    Private Sub CamTrack3_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        RefreshMe()
    End Sub

    Private Sub cb_ViewFromCamera_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cb_ViewFromCamera.CheckedChanged
        ' Sends 1 or 0 and refreshes the wizard so its view follows the box. There is no
        ' m_bRefreshing check, so an assignment in RefreshMe that changes the box also runs this.
        CamTrackCal_SetShowCameraView(IIf(cb_ViewFromCamera.Checked, 1, 0))
        coRTex.CamTrackCal_Wizard.RefreshMe()
    End Sub

    ''' <summary>
    ''' Fills every control from the current settings. The bare Catch swallows any failure, so a
    ''' failing getter leaves the controls after it unrefreshed, but m_bRefreshing is still cleared
    ''' at the end.
    ''' </summary>
    Public Sub RefreshMe()
        m_bRefreshing = True

        Try
            Dim GroupName As New StringBuilder(256)
            Project_GetUnits(GroupName)
            SystemUnits_Label.Text = GroupName.ToString

            Dim iMainMarkerSet As Integer

            ' The main marker set label comes from one of two sources, chosen by Kite_IsEnabled.
            ' In both, -1 means nothing is selected.
            If Kite_IsEnabled() <> 0 Then
                'The MMD is stored as the Kite camera cal settings
                iMainMarkerSet = Kite_GetCurrentKiteCameraCal()
                If iMainMarkerSet = -1 Then
                    m_lblMMS.Text = "<NONE SELECTED>"
                Else
                    ' The index is shown one-based, so index 0 displays as Kite Camera 1.
                    m_lblMMS.Text = "Kite Camera " & (iMainMarkerSet + 1)
                End If
            Else
                'The MMD is stored as the Orion Main MS
                iMainMarkerSet = Orion_GetMainMarkerSet(CONTEXT_THIS, 0)
                If iMainMarkerSet = -1 Then
                    m_lblMMS.Text = "<NONE SELECTED>"
                Else
                    Dim strName As New System.Text.StringBuilder(256)
                    Orion_GetMarkerSetName(CONTEXT_THIS, iMainMarkerSet, strName)
                    m_lblMMS.Text = strName.ToString()
                End If
            End If

            If Model_GetRBFiltering() = 0 Then
                Enable6DOFFiltering_CB.CheckState = CheckState.Unchecked
            Else
                Enable6DOFFiltering_CB.CheckState = CheckState.Checked
            End If

            If Model_GetMarkerFiltering() = 0 Then
                EnableMarkerFiltering_CB.CheckState = CheckState.Unchecked
            Else
                EnableMarkerFiltering_CB.CheckState = CheckState.Checked
            End If

            ' Lock modes are 0 disabled, 1 enabled and 2 auto. Any other value also falls to the
            ' Disabled button.
            Select Case Model_GetStationaryLock()
                Case 1
                    StationaryLock_Enabled_RB.Checked = True
                Case 2
                    StationaryLock_Auto_RB.Checked = True
                Case Else ' 0
                    StationaryLock_Disabled_RB.Checked = True
            End Select

            Dim threshold As Integer
            Dim onBelowInt As Integer

            Model_GetStationaryLock_AutoOnSettings(threshold, onBelowInt)
            StationaryLock_Threshold_UD.Value = threshold
            StationaryLock_OnBelow_CB.Checked = (onBelowInt <> 0)

            FilteringDelay_UpDown.Value = Model_GetFilteringDelay()

            XYZLimit_MyTextEdit.SetText(Model_GetStationaryLimit_Position())
            AngleLimit_MyTextEdit.SetText(Model_GetStationaryLimit_Orientation())

            Dim n As Integer = Model_GetStationaryLock_nFramesBack()

            ' Clamped first because a NumericUpDown throws when Value is set outside Minimum to
            ' Maximum, and that would abort the rest of the refresh. With a range of 1 to 10, a
            ' stored 0 shows as 1 and a stored 25 as 10.
            n = IIf(n < Lock_nFramesBack_UpDown.Minimum, Lock_nFramesBack_UpDown.Minimum, n)
            n = IIf(n > Lock_nFramesBack_UpDown.Maximum, Lock_nFramesBack_UpDown.Maximum, n)
            Lock_nFramesBack_UpDown.Value = n

            UpdateEncoderSelections(ComboBoxEncoder)

            ' Called after both filtering boxes are loaded, because their CheckedChanged handlers
            ' exit early while refreshing and would not update the group.
            UpdateLockRBEnabled()

            ' FrameReductionUpDown_ValueChanged has no m_bRefreshing check, so if this assignment
            ' changes the value, the value just read is sent straight back through
            ' SDK2_SetFrameReduction.
            FrameReductionUpDown.Value = SDK2_GetFrameReduction()
            cb_ViewFromCamera.Checked = (CamTrackCal_GetShowCameraView() <> 0)

            DecimalPlacesCheckBox.Checked = SDK2_GetCamTrakDecimalPlacesEnabled() <> 0
            DecimalPlacesUpDown.Value = SDK2_GetCamTrakDecimalPlaces()

        Catch
        End Try

        m_bRefreshing = False
    End Sub

    Private Sub UpdateLockRBEnabled()
        'The stationary lock controls are enabled only when either marker filtering
        'or 6 dof filtering is enabled.
        StationaryLock_GB.Enabled = (EnableMarkerFiltering_CB.Checked Or Enable6DOFFiltering_CB.Checked)

    End Sub
    ''' <summary>
    ''' Sends 1 or 0, then re-evaluates the lock group, whose enabled state depends on both
    ''' filtering boxes.
    ''' </summary>
    Private Sub EnableFiltering_CB_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EnableMarkerFiltering_CB.CheckedChanged
        If m_bRefreshing Then Exit Sub

        Model_SetMarkerFiltering(IIf(EnableMarkerFiltering_CB.Checked, 1, 0))

        UpdateLockRBEnabled()

    End Sub

    ''' <summary>
    ''' CheckedChanged also fires when this button is unchecked. The handler does not test Checked,
    ''' so it calls the setter on either change.
    ''' </summary>
    Private Sub StationaryLock_Disabled_RB_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StationaryLock_Disabled_RB.CheckedChanged
        If m_bRefreshing Then Exit Sub
        Model_SetStationaryLock(0)
    End Sub

    Private Sub StationaryLock_Enabled_RB_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StationaryLock_Enabled_RB.CheckedChanged
        If m_bRefreshing Then Exit Sub
        Model_SetStationaryLock(1)
    End Sub

    Private Sub StationaryLock_Auto_RB_CheckedChanged(ByVal sender As System.Object,
                                                      ByVal e As System.EventArgs) Handles StationaryLock_Auto_RB.CheckedChanged
        If m_bRefreshing Then Exit Sub
        Model_SetStationaryLock(2)
    End Sub

    ''' <summary>
    ''' This handler and the on-below handler both send the threshold and on-below pair together.
    ''' Changing either control rewrites both values from the current controls.
    ''' </summary>
    Private Sub StationaryLock_Threshold_UD_ValueChanged(ByVal sender As System.Object,
                                                         ByVal e As System.EventArgs) Handles _
        StationaryLock_Threshold_UD.ValueChanged
        If m_bRefreshing Then Exit Sub

        Model_SetStationaryLock_AutoOnSettings(StationaryLock_Threshold_UD.Value,
                                               StationaryLock_OnBelow_CB.Checked)
    End Sub

    Private Sub StationaryLock_OnBelow_CB_CheckedChanged(ByVal sender As System.Object,
                                                         ByVal e As System.EventArgs) Handles _
        StationaryLock_OnBelow_CB.CheckedChanged
        If m_bRefreshing Then Exit Sub

        Model_SetStationaryLock_AutoOnSettings(StationaryLock_Threshold_UD.Value,
                                               StationaryLock_OnBelow_CB.Checked)
    End Sub

    Private Sub FilteringDelay_UpDown_ValueChanged(ByVal sender As System.Object,
                                                   ByVal e As System.EventArgs) _
        Handles FilteringDelay_UpDown.ValueChanged
        If m_bRefreshing Then Exit Sub

        Model_SetFilteringDelay(FilteringDelay_UpDown.Value)
    End Sub


    ' Called when the user checks/unchecks the "Enable filtering" check box
    Private Sub Enable6DOFFiltering_CB_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Enable6DOFFiltering_CB.CheckedChanged
        If m_bRefreshing Then Exit Sub


        ' Same pattern as marker filtering: 1 or 0, then the lock group is re-evaluated.
        Model_SetRBFiltering(IIf(Enable6DOFFiltering_CB.Checked, 1, 0))

        UpdateLockRBEnabled()
    End Sub

    ' Called when any text in the "Position Limit" edit field changes 
    Private Sub XYZLimit_MyTextEdit_Change(ByVal sender As Object, ByVal e As System.EventArgs) Handles XYZLimit_MyTextEdit.Change
        ' Empty text is skipped, so the user can clear the field while typing. Text that fails to
        ' convert to Single is caught, and the field is reset to the model's current limit, so the
        ' setter only receives a parsed number.
        If m_bRefreshing Then Exit Sub

        Dim Val As Single


        ' Set the stationary lock XYZ limit 

        Try
            If XYZLimit_MyTextEdit.Text = "" Then
                Exit Sub
            End If

            Val = CType(XYZLimit_MyTextEdit.Text, Single)

            Model_SetStationaryLimit_Position(Val)
        Catch ex As Exception
            Val = Model_GetStationaryLimit_Position()
            XYZLimit_MyTextEdit.SetText(Val)
        End Try
    End Sub

    ' Called when any text in the "Angle Limit" edit field changes 
    Private Sub AngleLimit_MyTextEdit_Change(ByVal sender As Object, ByVal e As System.EventArgs) Handles AngleLimit_MyTextEdit.Change
        ' Handled like the position limit: blank text is skipped, and unparsable text is replaced
        ' with the stored orientation limit.
        If m_bRefreshing Then Exit Sub

        Dim Val As Single

        ' Set the stationary lock angle limit 
        Try
            If AngleLimit_MyTextEdit.Text = "" Then
                Exit Sub
            End If

            Val = CType(AngleLimit_MyTextEdit.Text, Single)

            Model_SetStationaryLimit_Orientation(Val)
        Catch ex As Exception
            Val = Model_GetStationaryLimit_Orientation()
            AngleLimit_MyTextEdit.SetText(Val)
        End Try
    End Sub

    Private Sub Lock_nFramesBack_UpDown_ValueChanged(ByVal sender As System.Object,
                                                     ByVal e As System.EventArgs) _
        Handles Lock_nFramesBack_UpDown.ValueChanged
        If m_bRefreshing Then Exit Sub

        ' The control's range limits what can be sent here, and RefreshMe clamps stored values to
        ' that same range.
        Model_SetStationaryLock_nFramesBack(Lock_nFramesBack_UpDown.Value)
    End Sub

#End Region

    ''' <summary>
    ''' When g_bInit is True, the system settings form is refreshed too, so it shows the new frame
    ''' reduction.
    ''' </summary>
    Private Sub FrameReductionUpDown_ValueChanged(sender As Object,
                                                  e As System.EventArgs) _
                                                  Handles FrameReductionUpDown.ValueChanged
        SDK2_SetFrameReduction(FrameReductionUpDown.Value)

        If (g_bInit = True) Then
            SystemSettings.RefreshMe()
        End If
    End Sub

    ''' <summary>
    ''' InitializeComponent runs before the subscriptions, so the controls RefreshMe touches exist
    ''' before either event can call it.
    ''' </summary>
    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        coRTex.Events.MainMarkerSetChangedSubscribe(AddressOf Me.RefreshMe)
        coRTex.Events.CaptureChangedSubscribe(AddressOf Me.RefreshMe)
        ' Add any initialization after the InitializeComponent() call.

    End Sub

    ''' <summary>
    ''' Rebuilds the list each time it opens, so it reflects the encoders available at that moment.
    ''' </summary>
    Private Sub ComboBoxEncoder_DropDown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBoxEncoder.DropDown
        coRTex.UpdateEncoderSelections(ComboBoxEncoder)
    End Sub

    ''' <summary>
    ''' Acts only when a main marker set exists. A real encoder is attached to that set by name.
    ''' Index 0, or no selection at -1, leaves the name empty, and then the set's encoder is
    ''' detached.
    ''' </summary>
    Private Sub ComboBoxEncoder_DropDownClosed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBoxEncoder.DropDownClosed

        Dim strEncoderName As String = ""

        'The index=0 item is the "None Selected" item.
        If ComboBoxEncoder.SelectedIndex > 0 Then
            strEncoderName = ComboBoxEncoder.SelectedItem.ToString
        End If

        If MMS_IsSet() Then
            Dim mmsName As New System.Text.StringBuilder(256)
            MMS_GetName(mmsName)
            If StrLen(strEncoderName) > 0 Then
                Encoder_AttachToMarkerSet(strEncoderName, mmsName.ToString)
            Else
                Encoder_DetachFromMarkerSet(mmsName.ToString)
            End If
        End If

    End Sub

    Private Sub btnShowCalTable_Click(sender As Object,
                          e As EventArgs) _
    Handles btnShowCalTable.Click
        coRTex.CamTrackCal_EncoderTable.LoadOrPop(Nothing)
    End Sub
    Private Sub VerifyTable_Btn_Click(sender As Object,
                                  e As EventArgs) _
    Handles VerifyTable_Btn.Click
        coRTex.CamTrackCal_VerifyTable.LoadOrPop(Nothing)
    End Sub

    ''' <summary>
    ''' Like frame reduction, this handler and the check box handler have no m_bRefreshing check, so
    ''' values loaded by RefreshMe are written straight back to the SDK.
    ''' </summary>
    Private Sub DecimalPlacesUpDown_ValueChanged(sender As Object, e As EventArgs) Handles DecimalPlacesUpDown.ValueChanged

        SDK2_SetCamTrakDecimalPlaces(DecimalPlacesUpDown.Value)

    End Sub

    Private Sub DecimalPlacesCheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles DecimalPlacesCheckBox.CheckedChanged

        ' The Boolean is passed as is, where the filtering handlers convert to 1 or 0 first.
        SDK2_SetCamTrakDecimalPlacesEnabled(DecimalPlacesCheckBox.Checked)

    End Sub
End Class
