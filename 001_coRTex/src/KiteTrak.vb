' A settings panel for camera tracking that mirrors state held in a native DLL, reached through
' EVaRT_dll_Declarations. RefreshMe pulls every setting into the controls, and the change handlers
' push each edit back. UpdateInterface is a separate, lighter pass for the encoder's live zoom,
' focus and iris readings, and it can also append them to a debug log. m_Encoder is set only by
' UpdateInterface, so RefreshMe and the Enable button act on the encoder found by the latest
' UpdateInterface call. m_bRefreshing stops most handlers from writing back while RefreshMe fills
' the controls.
Imports System.Runtime.CompilerServices
Imports System.Threading
Imports System.Text
Imports System.IO
Imports DevComponents.DotNetBar
Imports DevComponents.DotNetBar.Controls
Imports DevComponents.Editors

Partial Friend Class KiteTrak
    Inherits MyUserControl

    ''' <summary>
    ''' Shared debug log writer. Being Shared, one file is open for all instances, and closing it
    ''' from any instance closes it for every one.
    ''' </summary>
    Public Shared m_FileStream As IO.StreamWriter = Nothing

    Private m_CalibrationValues(13) As Double
    Private m_Thresholds(2) As Integer
    Private m_bMonitoringEncoder As Boolean
    Private m_bEncoderReceiving As Boolean
    Private m_Encoder As IntPtr = IntPtr.Zero
    Private m_bRefreshing As Boolean
    ''' <summary>
    ''' Running row counter for the debug log. It is never reset, so numbering carries on across
    ''' reopened logs.
    ''' </summary>
    Private iLineNumber As Integer = 0

    ''' <summary>
    ''' The Calibrate button goes through OpenCamTrak without a parent window, so the wizard opens
    ''' unparented.
    ''' </summary>
    Private Sub Calibrate_Btn_Click(sender As Object, e As EventArgs) Handles Calibrate_Btn.Click
        OpenCamTrak()
    End Sub

    '--------------------------------------
    ' Open Camera Tracking 
    '--------------------------------------
    Sub OpenCamTrak(Optional ParentWindow As Form = Nothing)
        'open cam track calibration 
        If Not (IsCameraTrackerLicensed()) Then
            MsgBox("Camera Tracker is not licensed. Please contact Contoso sales.", MsgBoxStyle.OkOnly, Nothing)
            Exit Sub
        End If

        ' A nonzero result picks the kite calibration wizard. Otherwise the camera-track wizard
        ' opens, with stationary mode turned off both in the DLL and in the wizard's own shared
        ' flag first, so the two agree.
        If EVaRT_dll_Declarations.Kite_IsEnabled() <> 0 Then
            KiteCal_Wizard.LoadOrPop(ParentWindow)
        Else
            EVaRT_dll_Declarations.CamTrackCal_SetStationary(0)
            CamTrackCal_Wizard.m_bStationary = False
            CamTrackCal_Wizard.LoadOrPop(ParentWindow)
        End If
    End Sub

    '------------------------------------------
    ' SOURCE: CamTrack
    '------------------------------------------
    Private Sub SetComboBoxSelectionToString(ByVal sValue As String)
        ' While the list is open, the user is choosing, so a refresh must not move the selection
        ' under them.
        If ComboBoxEncoder.DroppedDown Then
            Exit Sub
        End If
        ' Skipping an identical value avoids reassigning SelectedIndex and firing selection events
        ' for no change.
        If ComboBoxEncoder.Text = sValue Then
            Exit Sub
        End If
        ' FindString returns -1 when no entry begins with sValue, and that clears the selection.
        ComboBoxEncoder.SelectedIndex = ComboBoxEncoder.FindString(sValue)
    End Sub
    ''' <summary>
    ''' Rebuilds the encoder list with "&lt;NONE&gt;" at index 0, so encoder i sits at index i+1. If
    ''' the third encoder (i = 2) has the port stored in the DLL, SelectedIndex becomes 3.
    ''' ComboBoxEncoder_DropDownClosed relies on this offset.
    ''' </summary>
    Private Sub UpdateEncoderSelections()
        Dim iCount As Integer
        Dim Encoder As IntPtr
        Dim SelectedIndex As Integer
        Dim PortName As StringBuilder
        Dim EncoderPort As New StringBuilder(1024)

        EVaRT_dll_Declarations.MMS_GetEncoderPort(EncoderPort)

        'build the list to let the user choose the encoder
        SelectedIndex = 0
        ComboBoxEncoder.Items.Clear()
        ComboBoxEncoder.Items.Add("<NONE>")
        ' The same second argument, 3, is passed to Encoder_GetCount here and to Encoder_GetHandle
        ' in DropDownClosed, so combo indices map to the same handles.
        iCount = EVaRT_dll_Declarations.Encoder_GetCount(3)
        For i As Integer = 0 To iCount - 1
            Encoder = EVaRT_dll_Declarations.Encoder_GetHandle(i, 3)
            PortName = New StringBuilder(1024)
            EVaRT_dll_Declarations.Encoder_GetPortName(PortName, Encoder)
            ComboBoxEncoder.Items.Add(PortName.ToString)
            If (PortName.ToString = EncoderPort.ToString) Then
                SelectedIndex = i + 1
            End If
        Next
        ComboBoxEncoder.SelectedIndex = SelectedIndex
    End Sub
    ''' <summary>
    ''' Receiving takes precedence over monitoring. An encoder that is both shows "Receiving".
    ''' </summary>
    Private Sub SetStatusIndicator()
        If (m_bEncoderReceiving) Then
            LabelStatus.Text = "Receiving"
            LabelStatus.ForeColor = System.Drawing.Color.DarkGreen
        ElseIf (m_bMonitoringEncoder) Then
            LabelStatus.Text = "Enabled"
            LabelStatus.ForeColor = System.Drawing.Color.DarkOrange
        Else
            LabelStatus.Text = "Off"
            LabelStatus.ForeColor = System.Drawing.Color.Black
        End If
    End Sub
    ''' <summary>
    ''' Polls the encoder found through the DLL's stored port and updates the live readouts, the
    ''' Enable/Disable button and the optional debug log. Any exception is printed to the console
    ''' and the rest of the pass is skipped.
    ''' </summary>
    Sub UpdateInterface()
        Dim iFocus As Integer
        Dim iIris As Integer
        Dim iZoom As Integer


        Dim s As New StringBuilder(256)

        Try

            ' get encoder port for Camera board for combo selection
            Dim EncoderPort As New StringBuilder(260)
            EVaRT_dll_Declarations.MMS_GetEncoderPort(EncoderPort)
            ' Looks the encoder up from its port on every call, so m_Encoder follows whatever port
            ' the DLL currently holds. IntPtr.Zero means no encoder is found.
            m_Encoder = EVaRT_dll_Declarations.Encoder_FindHandleByPort(EncoderPort.ToString, 3)

            If (m_Encoder <> IntPtr.Zero) Then
                m_bMonitoringEncoder = EVaRT_dll_Declarations.Encoder_IsMonitoring(m_Encoder) <> 0
                m_bEncoderReceiving = EVaRT_dll_Declarations.Encoder_IsReceiving(m_Encoder) <> 0
                EVaRT_dll_Declarations.Encoder_GetPortName(s, m_Encoder)
                SetComboBoxSelectionToString(s.ToString)
            Else
                m_bMonitoringEncoder = False
                m_bEncoderReceiving = False
                TextBoxEncoderSteps.Text = "0"
                ComboBoxEncoder.Text = ""
            End If

            SetStatusIndicator()

            ' The steps box shows the number of calibration array entries. It replaces the "0"
            ' written above when there is no encoder.
            Dim CalPts = EVaRT_dll_Declarations.CamTrackCal_GetCalArrayCount()
            TextBoxEncoderSteps.Text = CalPts.ToString

            If Not m_bMonitoringEncoder Then
                TextBoxZoomValue.Text = "Disabled"
                TextBoxFocusValue.Text = "Disabled"
                TextBoxIrisValue.Text = "Disabled"
                ' The button text is read back by ButtonEnable_Click to choose between enabling
                ' and disabling, so it must match the monitoring state.
                If Not (ButtonEnable.Enabled) Then ButtonEnable.Enabled = True
                ButtonEnable.Text = "Enable"
            Else
                ' disable the enable/disable button during streaming mode until solution
                If ((g_iCollectionSource = SOURCE_E1) Or (g_ProgramMode <> POSTPROCESSMODE)) Then
                    If (ButtonEnable.Enabled) Then
                        ButtonEnable.Enabled = False
                    End If
                Else
                    If Not (ButtonEnable.Enabled) Then ButtonEnable.Enabled = True
                    ButtonEnable.Text = "Disable"
                End If

                ' Zoom, focus and iris keep their default 0 when they are not read here. Those
                ' zeros are what the debug log records in that case.
                If (m_Encoder <> IntPtr.Zero) Then
                    iZoom = EVaRT_dll_Declarations.Encoder_GetZoom(m_Encoder)
                    iFocus = EVaRT_dll_Declarations.Encoder_GetFocus(m_Encoder)
                    iIris = EVaRT_dll_Declarations.Encoder_GetIris(m_Encoder)

                    TextBoxZoomValue.Text = iZoom.ToString
                    TextBoxFocusValue.Text = iFocus.ToString
                    TextBoxIrisValue.Text = iIris.ToString

                    m_bEncoderReceiving = EVaRT_dll_Declarations.Encoder_IsReceiving(m_Encoder) <> 0

                End If
                CamTrackCal_Grid.RefreshMe_ProgramMode(g_ProgramMode)
            End If

            ' Turn on/off debug
            If (m_FileStream Is Nothing) Then
                If (CheckBoxDebug.Checked) Then
                    m_FileStream = New IO.StreamWriter(g_UserFilesDir & "\System\DebugEncoder.txt", False)
                    m_FileStream.WriteLine("Line#" & vbTab & "Time" & vbTab & "EncoderName" & vbTab & "FocusValue" & vbTab & "ZoomValue")
                    m_FileStream.Flush()
                End If
            Else
                If Not (CheckBoxDebug.Checked) Then
                    m_FileStream.Flush()
                    m_FileStream.Close()
                    m_FileStream = Nothing
                End If
            End If

            ' Each call adds one tab-separated row: the line number, a timestamp with four
            ' fractional-second digits, the port name, focus, then zoom. The port name is empty
            ' when no encoder was found.
            If Not m_FileStream Is Nothing Then
                Try
                    Dim timeOfDate As Date = DateTime.Now
                    Dim myTime As String = timeOfDate.ToString("yyyy/M/dd HH:mm:ss.ffff")
                    iLineNumber = iLineNumber + 1
                    m_FileStream.WriteLine(iLineNumber.ToString & vbTab & myTime & vbTab & s.ToString & vbTab & iFocus.ToString & vbTab & iZoom.ToString)
                    m_FileStream.Flush()
                Catch ex As Exception
                    Console.WriteLine(ex.ToString)
                    m_FileStream.Close()
                    m_FileStream = Nothing
                    CheckBoxDebug.Checked = False
                End Try
            End If

        Catch ex As Exception
            Console.WriteLine(ex.ToString)
        End Try


    End Sub
    Private Sub KiteTrak_HandleCreated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.HandleCreated
        Console.WriteLine("Handle Created")
    End Sub
    ''' <summary>
    ''' Releases the shared log when the control's window goes away, so the file is not left open.
    ''' </summary>
    Private Sub KiteTrak_HandleDestroyed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.HandleDestroyed
        If Not (m_FileStream Is Nothing) Then
            m_FileStream.Close()
            m_FileStream = Nothing
        End If
    End Sub

    Private Sub KiteTrak_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        RefreshMe()
    End Sub

    Private Sub cb_ViewFromCamera_CheckedChanged(sender As Object, e As EventArgs) Handles cb_ViewFromCamera.CheckedChanged
        ' IIf turns the checkbox into the 1/0 flag the DLL takes. This handler has no
        ' m_bRefreshing check, so RefreshMe setting the box also sends the value back and
        ' refreshes the wizard.
        EVaRT_dll_Declarations.CamTrackCal_ShowCameraView(IIf(cb_ViewFromCamera.Checked, 1, 0))
        CamTrackCal_Wizard.RefreshMe()
    End Sub

    ''' <summary>
    ''' Pulls every setting from the DLL into the controls. Any exception is written to the console, and the rest
    ''' of the steps after it are skipped.
    ''' </summary>
    Sub RefreshMe()
        'tells Cam Track not to respond to events shile refresh is active.
        m_bRefreshing = True

        Try
            Dim s As New StringBuilder(256)
            EVaRT_dll_Declarations.Project_GetUnits(s)
            SystemUnits_Label.Text = s.ToString
            ' -----------------------------------------------       Get which markerset is for Camera
            Dim idmarkerset As Integer = EVaRT_dll_Declarations.Orion_GetMainMarkerSet(CONTEXT_THIS)
            ' -1 from Orion_GetMainMarkerSet means no main marker set, and the label says so
            ' instead of showing a name.
            If (idmarkerset = -1) Then
                m_lblCameraNumber.Text = "<NONE SELECTED>"
            Else
                Dim sbMarkerSetName = New StringBuilder(256)
                EVaRT_dll_Declarations.Orion_GetMarkerSetName(CONTEXT_THIS, idmarkerset, sbMarkerSetName)
                m_lblCameraNumber.Text = sbMarkerSetName.ToString

            End If

            ' get encoder port for Camera board for combo selection
            Dim enc = EVaRT_dll_Declarations.CamTrackCal_GetEncoder()
            If (enc <> IntPtr.Zero) Then
                Dim EncoderName As New StringBuilder(1024)
                EVaRT_dll_Declarations.Encoder_GetPortName(EncoderName, enc)
                SetComboBoxSelectionToString(EncoderName.ToString)
            Else
                ComboBoxEncoder.Text = ""
            End If

            CamTrackCal_Grid.RefreshMe_ProgramMode(g_ProgramMode)

            If (EVaRT_dll_Declarations.Model_GetRBFiltering() = 0) Then
                Enable6DOFFiltering_CB.CheckState = CheckState.Unchecked
            Else
                Enable6DOFFiltering_CB.CheckState = CheckState.Checked
            End If

            Dim iStationaryState = EVaRT_dll_Declarations.Model_GetStationaryLock()
            Select Case iStationaryState
                Case 1 '0 = disabled, 1 = enabled, 2 = automatic
                    StationaryLock_Enabled_RB.Checked = True
                Case 2
                    StationaryLock_Auto_RB.Checked = True
                ' Any value other than 1 or 2 shows as Disabled.
                Case Else
                    StationaryLock_Disabled_RB.Checked = True
            End Select

            Dim threshold As Integer
            Dim onBelow As Integer
            EVaRT_dll_Declarations.Model_GetStationaryLock_AutoOnSettings(threshold, onBelow)
            ' Threshold and on-below are returned together through ByRef arguments, which is why
            ' both controls are filled from one call.
            StationaryLock_Threshold_UD.Value = threshold
            StationaryLock_OnBelow_CB.Checked = (onBelow <> 0)

            FilteringDelay_UpDown.Value = EVaRT_dll_Declarations.Model_GetFilteringDelay()

            XYZLimit_MyTextEdit.SetText(EVaRT_dll_Declarations.Model_GetStationaryLimit_Position())
            AngleLimit_MyTextEdit.SetText(EVaRT_dll_Declarations.Model_GetStationaryLimit_Orientation())

            Dim valueFormBack As Integer = EVaRT_dll_Declarations.Model_GetStationaryLock_nFramesBack()
            ' Clamps the DLL value into the control's range before assigning it, so Value never
            ' sees an out-of-range number. With a range of 1 to 100, for example, 0 becomes 1 and
            ' 250 becomes 100.
            valueFormBack = IIf(valueFormBack < Lock_nFramesBack_UpDown.Minimum, Lock_nFramesBack_UpDown.Minimum, valueFormBack)
            valueFormBack = IIf(valueFormBack > Lock_nFramesBack_UpDown.Maximum, Lock_nFramesBack_UpDown.Maximum, valueFormBack)
            Lock_nFramesBack_UpDown.Value = valueFormBack

            ' Rebuilding the list here runs after the marker set and encoder text are set. It may
            ' replace that selection with the DLL's stored encoder port.
            UpdateEncoderSelections()

            If (m_Encoder <> IntPtr.Zero) Then
                m_bMonitoringEncoder = EVaRT_dll_Declarations.Encoder_IsMonitoring(m_Encoder) <> 0
                m_bEncoderReceiving = EVaRT_dll_Declarations.Encoder_IsReceiving(m_Encoder) <> 0
            Else
                m_bMonitoringEncoder = False
                m_bEncoderReceiving = False
            End If
            SetStatusIndicator()

            UpdateLockRBEnabled()

            ' These four controls lack the m_bRefreshing check, so setting them here also passes
            ' their values back to the DLL through their handlers.
            FrameReductionUpDown.Value = EVaRT_dll_Declarations.SDK2_GetFrameReduction()
            cb_ViewFromCamera.Checked = (EVaRT_dll_Declarations.CamTrackCal_GetCameraView() <> 0)
            DecimalPlacesCheckBox.Checked = EVaRT_dll_Declarations.SDK2_GetCamTrakDecimalPlacesEnabled() <> 0
            DecimalPlacesUpDown.Value = EVaRT_dll_Declarations.SDK2_GetCamTrakDecimalPlaces()

        Catch ex As Exception
            Console.WriteLine(ex.ToString)
        End Try
        'enables Cam Track Cal events to run again.
        m_bRefreshing = False

    End Sub

    Private Sub btn_GetValues_Click(sender As Object, e As EventArgs) Handles btn_GetValues.Click
        Me.RefreshMe()
    End Sub

    Private Sub UpdateLockRBEnabled()
        ' The stationary-lock options make sense only with 6DOF filtering on, so the whole group
        ' follows that checkbox.
        StationaryLock_GB.Enabled = Enable6DOFFiltering_CB.Checked
    End Sub

    Private Sub EnableFiltering_CB_CheckedChanged(sender As Object, e As EventArgs)
        If (m_bRefreshing) Then Exit Sub
        UpdateLockRBEnabled()
    End Sub

    Private Sub StationaryLock_Disabled_RB_CheckedChanged(sender As Object, e As EventArgs) Handles StationaryLock_Disabled_RB.CheckedChanged
        If (m_bRefreshing) Then Exit Sub
        EVaRT_dll_Declarations.Model_SetStationaryLock(0)

    End Sub
    Private Sub StationaryLock_Enabled_RB_CheckedChanged(sender As Object, e As EventArgs) Handles StationaryLock_Enabled_RB.CheckedChanged
        If (m_bRefreshing) Then Exit Sub
        EVaRT_dll_Declarations.Model_SetStationaryLock(1)
    End Sub
    Private Sub StationaryLock_Auto_RB_CheckedChanged(sender As Object, e As EventArgs) Handles StationaryLock_Auto_RB.CheckedChanged
        If (m_bRefreshing) Then Exit Sub
        EVaRT_dll_Declarations.Model_SetStationaryLock(2)
    End Sub

    Private Sub StationaryLock_Threshold_UD_ValueChanged(sender As Object, e As EventArgs) Handles StationaryLock_Threshold_UD.ValueChanged
        If (m_bRefreshing) Then Exit Sub
        ' The threshold and on-below settings go to the DLL as a pair, so each of their two
        ' handlers sends both current values to keep the other unchanged.
        EVaRT_dll_Declarations.Model_SetStationaryLock_AutoOnSettings(StationaryLock_Threshold_UD.Value, StationaryLock_OnBelow_CB.Checked)

    End Sub

    Private Sub StationaryLock_OnBelow_CB_CheckedChanged(sender As Object, e As EventArgs) Handles StationaryLock_OnBelow_CB.CheckedChanged
        If (m_bRefreshing) Then Exit Sub
        EVaRT_dll_Declarations.Model_SetStationaryLock_AutoOnSettings(StationaryLock_Threshold_UD.Value, StationaryLock_OnBelow_CB.Checked)
    End Sub

    Private Sub FilteringDelay_UpDown_ValueChanged(sender As Object, e As EventArgs) Handles FilteringDelay_UpDown.ValueChanged
        If (m_bRefreshing) Then Exit Sub
        EVaRT_dll_Declarations.Model_SetFilteringDelay(FilteringDelay_UpDown.Value)

    End Sub

    Private Sub Enable6DOFFiltering_CB_CheckedChanged(sender As Object, e As EventArgs) Handles Enable6DOFFiltering_CB.CheckedChanged
        If (m_bRefreshing) Then Exit Sub
        ' Pushes the filtering flag as 1/0, then re-enables or disables the lock group to match.
        EVaRT_dll_Declarations.Model_SetRBFiltering(IIf(Enable6DOFFiltering_CB.Checked = True, 1, 0))
        UpdateLockRBEnabled()
    End Sub

    Private Sub XYZLimit_MyTextEdit_Change(sender As Object, e As EventArgs) Handles XYZLimit_MyTextEdit.Change
        If (m_bRefreshing) Then Exit Sub
        Dim NewLimit As Single

        Try
            ' An empty box is left alone, so the user can clear it and type a new number without
            ' the DLL being updated or the box being reset.
            If (XYZLimit_MyTextEdit.Text = "") Then Exit Sub
            ' Implicit String-to-Single conversion throws on text that is not a number. The Catch
            ' then reads the DLL's current limit back into the box.
            NewLimit = XYZLimit_MyTextEdit.Text
            EVaRT_dll_Declarations.Model_SetStationaryLimit_Position(NewLimit)
        Catch ex As Exception
            ' reset back to original
            NewLimit = EVaRT_dll_Declarations.Model_GetStationaryLimit_Position()
            XYZLimit_MyTextEdit.SetText(NewLimit)
        End Try
    End Sub

    Private Sub AngleLimit_MyTextEdit_Change(sender As Object, e As EventArgs) Handles AngleLimit_MyTextEdit.Change
        If (m_bRefreshing) Then Exit Sub
        Dim NewLimit As Single

        Try
            ' Same empty-text rule and same conversion fallback as the position limit, but for the
            ' orientation limit.
            If (AngleLimit_MyTextEdit.Text = "") Then Exit Sub
            NewLimit = AngleLimit_MyTextEdit.Text
            EVaRT_dll_Declarations.Model_SetStationaryLimit_Orientation(NewLimit)
        Catch ex As Exception
            ' reset back to original
            NewLimit = EVaRT_dll_Declarations.Model_GetStationaryLimit_Orientation()
            AngleLimit_MyTextEdit.SetText(NewLimit)
        End Try
    End Sub

    Private Sub Lock_nFramesBack_UpDown_ValueChanged(sender As Object, e As EventArgs) Handles Lock_nFramesBack_UpDown.ValueChanged
        If (m_bRefreshing) Then Exit Sub
        EVaRT_dll_Declarations.Model_SetStationaryLock_nFramesBack(Lock_nFramesBack_UpDown.Value)

    End Sub

    ''' <summary>
    ''' Reads the intended action from the button text that UpdateInterface set. "Enable" sends 1,
    ''' and any other text sends 0.
    ''' </summary>
    Private Sub ButtonEnable_Click(sender As Object, e As EventArgs) Handles ButtonEnable.Click
        Dim retval As Integer

        Dim bToEnable As Integer

        bToEnable = IIf(ButtonEnable.Text = "Enable", 1, 0)

        If (m_Encoder <> IntPtr.Zero) Then
            retval = EVaRT_dll_Declarations.Encoder_ToggleMonitoring(bToEnable, m_Encoder)
            ' The port is reset after every toggle. Both calls are skipped when UpdateInterface
            ' found no encoder.
            retval = EVaRT_dll_Declarations.Encoder_ResetPort(m_Encoder)
        End If

        ' Clears both flags before the refresh so the status shows "Off" unless RefreshMe finds
        ' the encoder active again.
        m_bEncoderReceiving = False
        m_bMonitoringEncoder = False
        ' Blocks the UI thread for half a second before RefreshMe reads the encoder state back.
        Thread.Sleep(500)
        RefreshMe()
    End Sub

    Private Sub FrameReductionUpDown_ValueChanged(sender As Object, e As EventArgs) Handles FrameReductionUpDown.ValueChanged
        EVaRT_dll_Declarations.SDK2_SetFrameReduction(FrameReductionUpDown.Value)
        ' SystemSettings is refreshed only once g_bInit is set, so changes during startup do not
        ' reach it.
        If (g_bInit) Then SystemSettings.RefreshMe()
    End Sub
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        coRTex.Events.MainMarkerSetChangedSubscribe(AddressOf RefreshMe)
        ' A new main marker set or a capture change triggers a full RefreshMe, keeping the panel
        ' in step with the DLL without user action.
        coRTex.Events.CaptureChangedSubscribe(AddressOf RefreshMe)

    End Sub

    Private Sub ComboBoxEncoder_DropDown(sender As Object, e As EventArgs) Handles ComboBoxEncoder.DropDown
        ' Re-reads the encoders each time the list opens, so newly connected ports appear.
        UpdateEncoderSelections()
    End Sub

    Private Sub ComboBoxEncoder_DropDownClosed(sender As Object, e As EventArgs) Handles ComboBoxEncoder.DropDownClosed
        ' Attaching or detaching goes through the marker set's name, and happens only when the DLL
        ' reports a marker set is set.
        If EVaRT_dll_Declarations.MMS_IsSet() Then
            ' get name of markerset (need to use that instead of number)
            Dim MarkerSetName As New StringBuilder(256)
            EVaRT_dll_Declarations.MMS_GetName(MarkerSetName)

            ' Index 0 is "<NONE>", which detaches. Any other index n maps back to handle n-1, so
            ' index 3 attaches Encoder_GetHandle(2, 3).
            If (ComboBoxEncoder.SelectedIndex > 0) Then
                Dim Encoder As IntPtr = EVaRT_dll_Declarations.Encoder_GetHandle(ComboBoxEncoder.SelectedIndex - 1, 3)
                EVaRT_dll_Declarations.Encoder_AttachToMarkerSet(Encoder, MarkerSetName.ToString)
            Else
                EVaRT_dll_Declarations.Encoder_DetachFromMarkerSet(MarkerSetName.ToString)
            End If
        End If

        ' refresh grid with new data
        CamTrackCal_Wizard.RefreshMe()

    End Sub

    Private Sub btnShowCalTable_Click(sender As Object, e As EventArgs) Handles btnShowCalTable.Click
        CamTrackCal_EncoderTable.LoadOrPop(Nothing)
    End Sub

    Private Sub VerifyTable_Btn_Click(sender As Object, e As EventArgs) Handles VerifyTable_Btn.Click
        CamTrackCal_VerifyTable.LoadOrPop(Nothing)
    End Sub

    Private Sub DecimalPlacesUpDown_ValueChanged(sender As Object, e As EventArgs) Handles DecimalPlacesUpDown.ValueChanged
        ' Like the checkbox below, this handler writes to the DLL even during RefreshMe.
        EVaRT_dll_Declarations.SDK2_SetCamTrakDecimalPlaces(DecimalPlacesUpDown.Value)
    End Sub

    Private Sub DecimalPlacesCheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles DecimalPlacesCheckBox.CheckedChanged
        ' The Boolean is passed to the DLL as it is, unlike the other flags here, which are turned
        ' into 1/0 first.
        EVaRT_dll_Declarations.SDK2_SetCamTrakDecimalPlacesEnabled(DecimalPlacesCheckBox.Checked)
    End Sub
End Class
