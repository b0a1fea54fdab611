' Event handlers for a multi-page camera-tracking calibration wizard. They move data between the
' form's controls and the CamTrackCal_, KiteCal_ and Kite_ functions. RefreshMe reads the current
' page's values (chosen by m_iPage) into the controls, and the change, undo and reset handlers
' push the user's edits back. AddFrame collects calibration frames. When automatic centroid
' detection fails, it switches to marking centroids by mouse with a cursor in the frame color.
' Reads and deletes that concern one camera are bracketed by
' Kite_SetCurrentKiteCameraCal(m_KiteCamera) and a reset to -1. Popup quiet mode is saved and
' restored through a stack, so each PushQuietMode needs a matching PopQuietMode.
Imports System.Text

Partial Class KiteCal_Wizard
    Inherits coRTex.SmartForm

    ''' <summary>
    ''' The Cancel button doubles as Finish. Only when it reads "Finish" does the wizard commit the
    ''' table entry, finish the calibration, save the setup files and broadcast "RefreshMe" to
    ''' plugins, in that order; either way the form then closes.
    ''' </summary>
    Private Sub Cancel_Btn_Click(sender As Object, e As EventArgs) Handles Cancel_Btn.Click
        ' Exact, case-sensitive text comparison, so the finish path depends on the caption being
        ' exactly "Finish"; the result is kept in a field before Me.Close() runs.
        m_bClosingByFinishButton = (Me.Cancel_Btn.Text = "Finish")
        If (m_bClosingByFinishButton) Then
            CamTrackCal_CommitTableEntry()
            CamTrackCal_Finish()
            SaveFiles()
            m_PluginManager.SendMessageToPlugins("RefreshMe", "", Nothing)
        End If
        Me.Close()
    End Sub

    ''' <summary>
    ''' Copies values from the calibration functions into the controls of the page selected by
    ''' m_iPage. The page blocks are independent, but the manual-centroid text boxes, frame color
    ''' and encoder values at the end are refreshed on every page.
    ''' </summary>
    Sub RefreshMe()
        Dim nFrames As Integer

        If m_iPage = PAGE_COLLECT Then
            nFrames = CamTrackCal_GetCalibrationFrameCount()
            NumberOfFrames_txt.Text = nFrames

            ' Next is gated on at least five collected frames: with 4 frames it stays disabled,
            ' and with 5 it is enabled.
            If nFrames < 5 Then
                Next_Btn.Enabled = False
            Else
                Next_Btn.Enabled = True
            End If

        End If

        If m_iPage = PAGE_INITIAL_SETUP Then
            RefreshCalNumbers()
        End If


        If (m_iPage = PAGE_SETUP_TFRAME) Then
            ' Six elements (indices 0 to 5), filled in the order min hue, max hue, min saturation,
            ' max saturation, min value and min white RGB; the white-pixel flag comes back
            ' separately as an integer, and any nonzero value counts as checked.
            Dim Thresholds(5) As Single
            Dim IncludeWhitePixels As Integer
            CamTrackCal_GetThresholds(Thresholds, IncludeWhitePixels)
            MinHue_TB.SetText(CStr(Thresholds(0)))
            MaxHue_TB.SetText(CStr(Thresholds(1)))
            MinSaturation_TB.SetText(CStr(Thresholds(2)))
            MaxSaturation_TB.SetText(CStr(Thresholds(3)))
            MinValue_TB.SetText(CStr(Thresholds(4)))
            IncludeWhitePixels_CB.Checked = (IncludeWhitePixels <> 0)
            MinWhiteRGB_TB.SetText(CStr(Thresholds(5)))

            ' Four markers by three coordinates (X, Y, Z). Both the large and small measurement
            ' sets are cached into fields first so that SmallLarge_Click and the text-box handlers
            ' have the full arrays to edit and write back.
            Dim TFrameMeasurements(3, 2) As Single
            m_TFrameIndex = KiteCal_GetTFrameIndex()
            KiteCal_GetTFrameMeasurements(0, m_TFrame_Measurements_Large)
            KiteCal_GetTFrameMeasurements(1, m_TFrame_Measurements_Small)

            ' An index other than 0 or 1 leaves the schematic image and radio buttons untouched,
            ' but the measurements for that index are still read and displayed below.
            If (m_TFrameIndex = 0) Then
                Me.PictureBox1.Image = My.Resources.TFrameSchematic_Large
                rbLarge.Checked = True
            ElseIf (m_TFrameIndex = 1) Then
                Me.PictureBox1.Image = My.Resources.TFrameSchematic_Small
                rbSmall.Checked = True
            End If
            KiteCal_GetTFrameMeasurements(m_TFrameIndex, TFrameMeasurements)

            txtTFrameM1X.SetText(TFrameMeasurements(0, 0).ToString)
            txtTFrameM1Y.SetText(TFrameMeasurements(0, 1).ToString)
            txtTFrameM1Z.SetText(TFrameMeasurements(0, 2).ToString)
            txtTFrameM2X.SetText(TFrameMeasurements(1, 0).ToString)
            txtTFrameM2Y.SetText(TFrameMeasurements(1, 1).ToString)
            txtTFrameM2Z.SetText(TFrameMeasurements(1, 2).ToString)
            txtTFrameM3X.SetText(TFrameMeasurements(2, 0).ToString)
            txtTFrameM3Y.SetText(TFrameMeasurements(2, 1).ToString)
            txtTFrameM3Z.SetText(TFrameMeasurements(2, 2).ToString)
            txtTFrameM4X.SetText(TFrameMeasurements(3, 0).ToString)
            txtTFrameM4Y.SetText(TFrameMeasurements(3, 1).ToString)
            txtTFrameM4Z.SetText(TFrameMeasurements(3, 2).ToString)

        End If

        If (m_iPage = PAGE_SETUP_OFFSETS) Then
            Dim dDefaultOffset(5) As Double
            Dim dStudioOffset(5) As Double
            ' Selects this wizard's camera so that the offset reads below apply to it; the
            ' trailing call with -1 clears the selection again.
            Kite_SetCurrentKiteCameraCal(m_KiteCamera)

            KiteCal_GetDefaultOffset(dDefaultOffset)
            ' "#0.00" shows two decimals with at least one integer digit, e.g. 1.5 becomes "1.50"
            ' and 0.004 becomes "0.00".
            DefaultOffset_X.SetText(Format$(dDefaultOffset(0), "#0.00"))
            DefaultOffset_Y.SetText(Format$(dDefaultOffset(1), "#0.00"))
            DefaultOffset_Z.SetText(Format$(dDefaultOffset(2), "#0.00"))
            DefaultOffset_RX.SetText(Format$(dDefaultOffset(3), "#0.00"))
            DefaultOffset_RY.SetText(Format$(dDefaultOffset(4), "#0.00"))
            DefaultOffset_RZ.SetText(Format$(dDefaultOffset(5), "#0.00"))

            KiteCal_GetStudioOffset(dStudioOffset)
            StudioOffset_X.SetText(Format$(dStudioOffset(0), "#0.00"))
            StudioOffset_Y.SetText(Format$(dStudioOffset(1), "#0.00"))
            StudioOffset_Z.SetText(Format$(dStudioOffset(2), "#0.00"))
            StudioOffset_RX.SetText(Format$(dStudioOffset(3), "#0.00"))
            StudioOffset_RY.SetText(Format$(dStudioOffset(4), "#0.00"))
            StudioOffset_RZ.SetText(Format$(dStudioOffset(5), "#0.00"))
            Kite_SetCurrentKiteCameraCal(-1)
        End If


        If (m_iPage = PAGE_FINISH) Then
            ' Changing Checked raises CheckedChanged when the value differs, so
            ' cb_ViewFromCamera_CheckedChanged writes the same value back and refreshes the
            ' tracker panel.
            Me.CamTrakPOV_CheckBox.Checked = (CamTrackCal_GetShowCameraView() <> 0)
        End If

        ' A nonzero flag means mouse identification is active. Otherwise the text boxes switch
        ' back and pane 0's cursor is reset, removing any centroid-picker cursor left by AddFrame.
        If CamTrackCal_GetAddingCentroidsByMouse() <> 0 Then
            AddFrames_TextBox.Visible = False
            ManuallyID_TextBox.Visible = True
        Else
            AddFrames_TextBox.Visible = True
            ManuallyID_TextBox.Visible = False
            MainForm.GraphicsControl.GetPaneByIndex(0).Cursor = Cursors.Default
        End If

        Dim r As Integer
        Dim b As Integer
        Dim g As Integer

        ' Arguments are passed by position as red, green, blue. Color.FromArgb throws if any
        ' component is outside 0 to 255.
        CamTrackCal_GetFrameColor(r, g, b)
        btnColor.BackColor = Color.FromArgb(r, g, b)

        RefreshEncoderValues()

    End Sub

    ''' <summary>
    ''' 9999999 is treated as "no reading" and shown as "n/a". The second pair of labels always
    ''' mirrors the first.
    ''' </summary>
    Public Sub RefreshEncoderValues()
        If m_iPage = PAGE_SEL_FOCUS_ZOOM Then
            Dim Value As Integer = CamTrackCal_GetFocus()
            If Value <> 9999999 Then
                lblFocusValue1.Text = Value
            Else
                lblFocusValue1.Text = "n/a"
            End If

            Value = CamTrackCal_GetZoom()
            If Value <> 9999999 Then
                lblZoomValue1.Text = Value
            Else
                lblZoomValue1.Text = "n/a"
            End If
            lblFocusValue2.Text = lblFocusValue1.Text
            lblZoomValue2.Text = lblZoomValue1.Text

        End If
    End Sub

    Private Sub AddFrame_Btn_Click(sender As Object, e As EventArgs) Handles AddFrame_Btn.Click
        AddFrame(False, False)
    End Sub

    ''' <summary>
    ''' Does nothing while the Add Frame button is hidden, which also limits the keyboard path. The
    ''' Boolean PlaySounds is converted to Integer for the quiet mode (True becomes -1, False
    ''' becomes 0), and the previous mode is restored right after the add call.
    ''' </summary>
    Public Sub AddFrame(bPopupsQuiet As Boolean, PlaySounds As Boolean)
        If (AddFrame_Btn.Visible = False) Then Exit Sub

        PushQuietMode(PlaySounds)

        Dim bid As DialogResult
        Dim OutputCentroidCount As Integer
        ' -1 is a general failure and -2 means centroids were not found; any other value is taken
        ' as success. OutputCentroidCount receives the number of centroids detected and is only
        ' used in the failure message.
        Dim RetVal As Integer = CamTrackCal_AddCalibrationFrame(OutputCentroidCount)

        PopQuietMode()

        Dim R, G, B As Integer
        ' With manual ID on, a -1 result is ignored silently. With it off, the user gets a message
        ' (unless popups are quiet) and/or the failure sound.
        If (RetVal = -1) Then
            If ManualID_CheckBox.Checked = False Then
                If bPopupsQuiet = False Then
                    MsgBox("Failed to add the frame.")
                End If
                If (PlaySounds) Then
                    ' AudioPlayMode.WaitToComplete blocks the UI thread until the sound finishes.
                    Dim BadWav As String = g_UserFilesDir & "\\Sounds\\" & "Bad.wav"
                    My.Computer.Audio.Play(BadWav, AudioPlayMode.WaitToComplete)
                End If
            End If

        ElseIf (RetVal = -2) Then
            ' failed to find centroids.
            If (ManualID_CheckBox.Checked) Then
                ' With manual ID always on, a -2 result goes straight to mouse identification: a
                ' status message, a picker cursor in the frame color on pane 0, and the engine's
                ' mouse-adding flag set to 1.
                SetStatusBarText("AlwaysManually", True)
                CamTrackCal_GetFrameColor(R, G, B)
                ' hack
                Dim myColor As System.Drawing.Color = System.Drawing.Color.FromArgb(R, G, B)
                MainForm.GraphicsControl.GetPaneByIndex(0).Cursor = CentroidPicker.Create(myColor)
                CamTrackCal_SetAddingCentroidsByMouse(1)
            Else

                ' The prompt defaults to Cancel (Button2). In quiet mode Cancel is assumed, so a
                ' frame added from the keyboard whose centroids failed is deleted without asking.
                MainDisplay_RequestRedraw(-1)
                If PlaySounds Then
                    Dim BadWav As String = g_UserFilesDir & "\\Sounds\\" & "Bad.wav"
                    My.Computer.Audio.Play(BadWav, AudioPlayMode.WaitToComplete)
                End If
                If Not bPopupsQuiet Then
                    Dim Message As String = "Failed to automatically find centroids." & vbCrLf
                    Message = Message & OutputCentroidCount & " centroids were detected." & vbCrLf & vbCrLf
                    Message = Message & "Manually identify markers?"

                    bid = MessageBox.Show(Message, "Error adding frame", MessageBoxButtons.OKCancel, MessageBoxIcon.Error, MessageBoxDefaultButton.Button2)
                Else
                    bid = DialogResult.Cancel
                End If
                ' OK enters mouse identification, the same way as the manual-ID branch. Cancel
                ' deletes the frame just added and clears the mouse-adding flag.
                If (bid = DialogResult.OK) Then
                    CamTrackCal_GetFrameColor(R, G, B)
                    ' hack
                    Dim myColor As System.Drawing.Color = System.Drawing.Color.FromArgb(R, G, B)
                    MainForm.GraphicsControl.GetPaneByIndex(0).Cursor = CentroidPicker.Create(myColor)
                    CamTrackCal_SetAddingCentroidsByMouse(1)
                Else
                    ' otherwise, delete this bad frame.
                    CamTrackCal_DeleteCalibrationFrame()
                    CamTrackCal_SetAddingCentroidsByMouse(0)
                End If
                MainDisplay_RequestRedraw(-1)
            End If

            ' Only switches the text boxes toward manual mode. The reverse switch is done in
            ' RefreshMe.
            If CamTrackCal_GetAddingCentroidsByMouse() <> 0 Then
                AddFrames_TextBox.Visible = False
                ManuallyID_TextBox.Visible = True
            End If

        Else
            ' i.e. RetVal was a calibration frame.
            If (PlaySounds) Then
                Dim GoodWav As String = g_UserFilesDir & "\\Sounds\\" & "Good.wav"
                My.Computer.Audio.Play(GoodWav, AudioPlayMode.WaitToComplete)
            End If
            ' The local count is incremented for display. When on the collect page, RefreshMe then
            ' overwrites the text with the engine's own frame count and re-evaluates the Next
            ' gating. m_fAvgResidual is shown as it stands and is not updated here.
            m_nFrames = 1 + m_nFrames
            Me.NumberOfFrames_txt.Text = m_nFrames
            AvgResidual_txt.Text = m_fAvgResidual
            RefreshMe()
        End If


    End Sub

    ''' <summary>
    ''' Deletes a frame through the engine, then refreshes so the frame count and the Next button
    ''' gating follow the new count.
    ''' </summary>
    Private Sub DeleteFrame_Btn_Click(sender As Object, e As EventArgs) Handles DeleteFrame_Btn.Click
        CamTrackCal_DeleteCalibrationFrame()
        RefreshMe()
    End Sub


    ''' <summary>
    ''' Applies the color only on OK. A non-default cursor on pane 0 means the centroid picker is
    ''' active, so it is rebuilt in the new color.
    ''' </summary>
    Private Sub btnColor_Click(sender As Object, e As EventArgs) Handles btnColor.Click
        Dim myColorDialog As ColorDialog = New ColorDialog
        Dim bid As DialogResult = myColorDialog.ShowDialog()
        If (bid = DialogResult.OK) Then
            btnColor.BackColor = myColorDialog.Color
            CamTrackCal_SetFrameColor(myColorDialog.Color.R, myColorDialog.Color.G, myColorDialog.Color.B)
            If MainForm.GraphicsControl.GetPaneByIndex(0).Cursor <> Cursors.Default Then
                ' hack
                Dim myColor As System.Drawing.Color = System.Drawing.Color.FromArgb(myColorDialog.Color.R, myColorDialog.Color.G, myColorDialog.Color.B)
                MainForm.GraphicsControl.GetPaneByIndex(0).Cursor = CentroidPicker.Create(myColor)
            End If

        End If

    End Sub

    ''' <summary>
    ''' Fills the two device combo boxes. An empty cached studio camera name is first filled from
    ''' the camera's reference video device (260-character buffer), and an empty encoder port from
    ''' the engine.
    ''' </summary>
    Private Sub UpdateStudioCameraAndEncoderSelections()
        If (StrLen(m_StudioCameraToUse) = 0) Then
            Dim sbID As New StringBuilder(260)
            Kite_GetRefVideoDevice(m_KiteCamera, sbID)
            m_StudioCameraToUse = sbID.ToString
        End If
        ComboBoxStudioCamera.Items.Clear()
        Dim nDevs As Integer = ViewVideo_GetDeviceCount(DataTypes.DVDeviceType.VIDEO_RECORDER)
        Dim i As Integer
        For i = 0 To nDevs - 1
            Dim dev As IntPtr = ViewVideo_GetDeviceHandleFromIndex(i, DataTypes.DVDeviceType.VIDEO_RECORDER)
            Dim nEnabled As Integer = ViewVideo_GetEnabled(dev)
            ' Nonzero counts as enabled, and only enabled recorder devices are listed. Combo
            ' positions therefore do not match device indices.
            If (nEnabled) Then
                Dim sb As New StringBuilder(260)
                ViewVideo_GetDeviceName(dev, sb)
                ComboBoxStudioCamera.Items.Add(sb.ToString)
            End If
        Next
        SetComboBoxSelectionToString(ComboBoxStudioCamera, m_StudioCameraToUse, -1)

        If (StrLen(m_EncoderToUsePort) = 0) Then
            Dim sb As New StringBuilder(260)
            CamTrackCal_GetEncoderPort(sb)
            m_EncoderToUsePort = sb.ToString()
        End If
        ComboBoxEncoder.Items.Clear()
        ' "<NONE>" takes position 0, so encoder device i appears at combo index i + 1.
        ' ComboBoxEncoder_DropDownClosed and StartAutoRecord rely on this and subtract 1.
        ComboBoxEncoder.Items.Add("<NONE>")
        Dim nDevsEnc As Integer = DEV_GetDeviceCount(AsyncDeviceType.COMEncoder)
        For idx As Integer = 0 To nDevsEnc - 1
            Dim deviceHandle As IntPtr = DEV_GetDevice(idx, AsyncDeviceType.COMEncoder)
            Dim ComPort As Object = Nothing
            DEV_GetPropertyValue(deviceHandle, "ComPort", ComPort, 1)
            ComboBoxEncoder.Items.Add(ComPort.ToString)
        Next
        SetComboBoxSelectionToString(ComboBoxEncoder, m_EncoderToUsePort, 0)
    End Sub

    ''' <summary>
    ''' Maps the combo selection back to a device: no selection or "&lt;NONE&gt;" gives IntPtr.Zero
    ''' and detaches the encoder. Otherwise, e.g. index 2 attaches encoder device 1. Nothing is
    ''' attached or detached unless a camera calibration is current (index not -1).
    ''' </summary>
    Private Sub ComboBoxEncoder_DropDownClosed(sender As Object, e As EventArgs) Handles ComboBoxEncoder.DropDownClosed
        Dim sel As Integer = ComboBoxEncoder.SelectedIndex
        If sel < 0 Then sel = 0

        Dim dHandle As IntPtr = System.IntPtr.Zero
        If (sel <> 0) Then
            dHandle = DEV_GetDevice(sel - 1, AsyncDeviceType.COMEncoder)
        End If

        Dim KiteCamIdx As Integer = Kite_GetCurrentKiteCameraCal()
        If (KiteCamIdx <> -1) Then
            If (dHandle <> System.IntPtr.Zero) Then
                Encoder_AttachToKite(dHandle, KiteCamIdx)
            Else
                Encoder_DetachFromKite(KiteCamIdx)
            End If
        End If

        MainForm.ctlCameraTrackerPanel.RefreshMe()
        RefreshCalNumbers()
    End Sub

    ''' <summary>
    ''' Maps the three radio buttons to options 0, 1 and 2. The handler runs for both the button
    ''' being unchecked and the one being checked, but it reads the current state each time, so both
    ''' runs set the same option.
    ''' </summary>
    Private Sub rbDistortionOption_CheckedChanged(sender As Object, e As EventArgs) Handles _
            rbNoDistortion.CheckedChanged, rbDistortGraphics.CheckedChanged, rbCorrectVideo.CheckedChanged
        If rbNoDistortion.Checked Then
            MainDisplay_SetDistortionOption(0)
        ElseIf rbDistortGraphics.Checked Then
            MainDisplay_SetDistortionOption(1)
        ElseIf rbCorrectVideo.Checked Then
            MainDisplay_SetDistortionOption(2)
        End If
        Show3DSettings.RefreshMe()
    End Sub


    Private Sub cb_ViewFromCamera_CheckedChanged(sender As Object, e As EventArgs) Handles CamTrakPOV_CheckBox.CheckedChanged
        CamTrackCal_SetShowCameraView(CamTrakPOV_CheckBox.Checked)
        MainForm.ctlCameraTrackerPanel.RefreshMe()
    End Sub

    ''' <summary>
    ''' A negative count from the engine is shown as 0. Both labels always get the same value.
    ''' </summary>
    Private Sub RefreshCalNumbers()
        Dim iNumCalibrated = CamTrackCal_GetTableEntryCount()
        If iNumCalibrated < 0 Then iNumCalibrated = 0
        lblNumCalibrated1.Text = iNumCalibrated.ToString
        lblNumCalibrated2.Text = iNumCalibrated.ToString
    End Sub

    ''' <summary>
    ''' Needs an explicit Yes. Because Cancel does not undo the deletion, the camera is selected
    ''' only for the delete, and the grid and count labels are refreshed before the selection is
    ''' cleared.
    ''' </summary>
    Private Sub btnDeleteTable_Click(sender As Object, e As EventArgs) Handles btnDeleteTable.Click
        Dim msgResult = MsgBox("This will delete the entire calibration table. Cancel will not undo this." & vbCrLf & "Do you wish to continue?", MsgBoxStyle.YesNo)
        If (msgResult = MsgBoxResult.Yes) Then
            Kite_SetCurrentKiteCameraCal(m_KiteCamera)
            CamTrackCal_DeleteCalibration()
            CalGrid.RefreshMe()
            RefreshCalNumbers()
            Kite_SetCurrentKiteCameraCal(-1)
        End If
    End Sub

    ''' <summary>
    ''' The setup is saved only when a setup file is loaded (nonzero return); the system setup is
    ''' always saved.
    ''' </summary>
    Private Sub SaveFiles()
        Dim sbSetupFileName As New StringBuilder(MAX_PATH)
        Dim IsLoaded As Integer = Orion_GetLoadedSetupFileName(sbSetupFileName)
        If (IsLoaded <> 0) Then
            MainForm.SaveSetup()
        End If
        MainForm.SaveSystemSetup()
    End Sub

    ''' <summary>
    ''' Starts recording only when auto-record is both checked and visible. Names start with
    ''' "CamTrakCal_" and, with an encoder selected, add "F&lt;focus&gt;_Z&lt;zoom&gt;_", e.g.
    ''' "CamTrakCal_F100_Z200_".
    ''' </summary>
    Private Sub StartAutoRecord(OverWriteExisting As Boolean)
        If (cbAutoRecord.Checked) AndAlso (cbAutoRecord.Visible) Then
            Dim capName As String = "CamTrakCal_"
            Dim cam As IntPtr = New System.IntPtr(0)
            If ComboBoxEncoder.SelectedIndex > 0 Then
                cam = DEV_GetDevice(ComboBoxEncoder.SelectedIndex - 1, AsyncDeviceType.COMEncoder)
            End If

            Dim FocusVal, ZoomVal As Integer
            CamTrackCal_GetEncoderValuesBeingCalibrated(FocusVal, ZoomVal)
            ' An IntPtr compared with Nothing compares against IntPtr.Zero, so this is true only
            ' when an encoder device was found.
            If (cam <> Nothing) Then
                capName = capName & "F" & FocusVal & "_" & "Z" & ZoomVal & "_"
            End If

            ' Picks the first trial number from 1 whose "<name><n>.cap" does not exist; the path
            ' is relative, so the current directory is checked. If files _1 and _2 exist, idx
            ' becomes 3. With OverWriteExisting, the loop stops at 1.
            Dim idx As Integer = 1
            While (True)
                Dim fname As String = capName & idx & ".cap"
                If (System.IO.File.Exists(fname)) Then
                    If (OverWriteExisting) Then
                        Exit While
                    Else
                        idx = 1 + idx
                    End If
                Else
                    Exit While
                End If
            End While
            MainForm.ctlLiveModeDashBoard.TrialName = capName
            MainForm.ctlLiveModeDashBoard.TrialNum = idx
            MainForm.ctlLiveModeDashBoard.m_RecordSettings.Duration = 36000
            MainForm.ctlLiveModeDashBoard.OkToOverwrite = True
            MainForm.ctlLiveModeDashBoard.Record_Start()
        End If

    End Sub

    ''' <summary>
    ''' Uses the same checked-and-visible condition as StartAutoRecord.
    ''' </summary>
    Private Sub StopAutoRecord()
        If (cbAutoRecord.Checked) AndAlso (cbAutoRecord.Visible) Then
            MainForm.ctlLiveModeDashBoard.Record_Stop()
        End If
    End Sub

    Private Sub CalGrid_TableChanged(ByVal Sender As CamTrackCalGrid) Handles CalGrid.TableChanged
        CalGrid.RefreshMe()
    End Sub

    ''' <summary>
    ''' Bound to Click, so only user clicks push the flag to the engine; setting Checked in code
    ''' does not.
    ''' </summary>
    Private Sub ManualID_CheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles ManualID_CheckBox.Click
        CamTrackCal_SetManualID(ManualID_CheckBox.Checked)
    End Sub

    Private Sub IdealLens_CheckBox_Click(sender As Object, e As EventArgs) Handles IdealLens_CheckBox.Click
        CamTrackCal_SetIdealizedLens(IdealLens_CheckBox.Checked)
    End Sub

    ''' <summary>
    ''' Only caches the checkbox state in a field.
    ''' </summary>
    Private Sub cbAutoRecord_Click(sender As Object, e As EventArgs) Handles cbAutoRecord.Click
        m_bAutoRecord = cbAutoRecord.Checked
    End Sub

    ' I hope the days when we define key handles like this is over...
    Public Function HandleKey(KeyCode As Keys) As Boolean
        ' PageUp, PageDown and B always return True, consuming the key even when nothing happened.
        ' F5 and every other key return False. Wizard navigation here runs with quiet mode set to
        ' 1.
        Select Case KeyCode
            Case Keys.PageUp 'prev frame
                ' On the collect page, PageUp deletes a frame when one exists and may also go back
                ' a page; both can happen on one key press.
                If m_iPage = PAGE_COLLECT AndAlso CamTrackCal_GetCalibrationFrameCount() > 0 Then
                    DeleteFrame_Btn_Click(Nothing, Nothing)
                End If
                If Prev_Btn.Visible AndAlso Prev_Btn.Enabled Then
                    PushQuietMode(1)
                    Prev_Btn_Click(Nothing, Nothing)
                    PopQuietMode()
                End If
                Return True
            Case Keys.PageDown ' next frame, add it if you are on the "gather" page.
                If (m_iPage = PAGE_COLLECT) Then
                    ' On the collect page, PageDown adds a frame with popups quiet and sounds on;
                    ' on other pages it acts as Next.
                    AddFrame(True, True)
                ElseIf Next_Btn.Visible AndAlso Next_Btn.Enabled Then
                    PushQuietMode(1)
                    Next_Btn_Click(Nothing, Nothing)
                    PopQuietMode()
                End If
                Return True
            Case Keys.B
                ' B adds a frame only when manual ID is off and the Add button is usable. Quiet
                ' mode is pushed here and again inside AddFrame; the stack restores both levels in
                ' order.
                If (ManualID_CheckBox.Checked = False) Then
                    If AddFrame_Btn.Visible AndAlso AddFrame_Btn.Enabled Then
                        PushQuietMode(1)
                        AddFrame(True, True)
                        PopQuietMode()
                    End If
                End If
                Return True
            Case Keys.F5
        End Select

        Return False
    End Function

    ''' <summary>
    ''' Saves the current quiet mode on a stack before setting the new one, so nested callers (as in
    ''' the B key path) each restore what they found. Every push must be paired with a PopQuietMode.
    ''' </summary>
    Private Sub PushQuietMode(ByVal NewMode As Integer)
        Dim CurrentMode As Integer = Popups_GetQuietMode()
        m_bCachedQuietMode.Push(CurrentMode)
        Popups_SetQuietMode(NewMode)
    End Sub

    Private Function PopQuietMode() As Integer
        Dim RestoreMode As Integer = m_bCachedQuietMode.Pop()
        Popups_SetQuietMode(RestoreMode)
        Return RestoreMode
    End Function

    Private Sub ColorCentroidParameter_Button_Click(ByVal sender As Object, e As EventArgs) Handles ColorCentroidParameter_Button.Click
        ColorCentroidParameters_Popup.LoadOrPop(Me)
    End Sub

    Private Sub DefaultOffset_Change(sender As Object, e As EventArgs) Handles _
        DefaultOffset_X.Change, DefaultOffset_Y.Change, DefaultOffset_Z.Change,
        DefaultOffset_RX.Change, DefaultOffset_RY.Change, DefaultOffset_RZ.Change
        ' The three Boolean flags select the default, base (camera) and studio offset groups, so
        ' each edit pushes only its own group, using the values typed in the UI.
        PushOffsetsIntoDLL(True, False, False, eOffsetSource.UI_VALUES)
    End Sub

    Private Sub BaseOffset_Change(sender As Object, e As EventArgs) Handles _
        BaseOffset_X.Change, BaseOffset_Y.Change, BaseOffset_Z.Change,
        BaseOffset_RX.Change, BaseOffset_RY.Change, BaseOffset_RZ.Change
        PushOffsetsIntoDLL(False, True, False, eOffsetSource.UI_VALUES)
    End Sub

    Private Sub StudioOffset_Change(sender As Object, e As EventArgs) Handles _
        StudioOffset_X.Change, StudioOffset_Y.Change, StudioOffset_Z.Change,
        StudioOffset_RX.Change, StudioOffset_RY.Change, StudioOffset_RZ.Change
        PushOffsetsIntoDLL(False, False, True, eOffsetSource.UI_VALUES)
    End Sub

    Private Sub DefaultOffset_Undo_Click(sender As Object, e As EventArgs) Handles DefaultOffset_Undo.Click
        ' Undo pushes the cached values for its group, and Reset pushes the default values,
        ' through the same routine as the edit handlers.
        PushOffsetsIntoDLL(True, False, False, eOffsetSource.CACHED_VALUES)
    End Sub

    Private Sub DefaultOffset_Reset_Click(sender As Object, e As EventArgs) Handles DefaultOffset_Reset.Click
        PushOffsetsIntoDLL(True, False, False, eOffsetSource.DEFAULT_VALUES)
    End Sub

    Private Sub CameraOffset_Undo_Click(sender As Object, e As EventArgs) Handles CameraOffset_Undo.Click
        PushOffsetsIntoDLL(False, True, False, eOffsetSource.CACHED_VALUES)
    End Sub

    Private Sub CameraOffset_Reset_Click(sender As Object, e As EventArgs) Handles CameraOffset_Reset.Click
        PushOffsetsIntoDLL(False, True, False, eOffsetSource.DEFAULT_VALUES)
    End Sub

    Private Sub StudioOffset_Undo_Click(sender As Object, e As EventArgs) Handles StudioOffset_Undo.Click
        PushOffsetsIntoDLL(False, False, True, eOffsetSource.CACHED_VALUES)
    End Sub

    Private Sub StudioOffset_Reset_Click(sender As Object, e As EventArgs) Handles StudioOffset_Reset.Click
        PushOffsetsIntoDLL(False, False, True, eOffsetSource.DEFAULT_VALUES)
    End Sub

    ''' <summary>
    ''' Before switching, writes the cached measurements of the frame size being left back to the
    ''' engine so edits are not lost. The new index then comes from the sender, and RefreshMe
    ''' reloads both caches and shows the new set.
    ''' </summary>
    Private Sub SmallLarge_Click(sender As Object, e As EventArgs) Handles rbSmall.Click, rbLarge.Click
        ' Put last know values into the DLL before changing the variables.
        If (m_TFrameIndex = 0) Then
            KiteCal_SetTFrameMeasurements(m_TFrameIndex, m_TFrame_Measurements_Large)
        ElseIf (m_TFrameIndex = 1) Then
            KiteCal_SetTFrameMeasurements(m_TFrameIndex, m_TFrame_Measurements_Small)
        End If

        If (sender Is Me.rbLarge) Then
            m_TFrameIndex = 0
        End If
        If (sender Is Me.rbSmall) Then
            m_TFrameIndex = 1
        End If
        KiteCal_SetTFrameIndex(m_TFrameIndex)
        RefreshMe()
    End Sub


    ''' <summary>
    ''' Each text box writes one cell of the cached array for whichever size is checked: M1 to M4
    ''' are rows 0 to 3, and X, Y, Z are columns 0 to 2. The values reach the engine only through
    ''' SmallLarge_Click. CSng throws InvalidCastException on text that is not a number, such as an
    ''' empty box.
    ''' </summary>
    Private Sub txtTFrameM1X_Change(sender As Object, e As EventArgs) Handles txtTFrameM1X.Change
        If (rbLarge.Checked) Then
            m_TFrame_Measurements_Large(0, 0) = CSng(txtTFrameM1X.Text)
        ElseIf (rbSmall.Checked) Then
            m_TFrame_Measurements_Small(0, 0) = CSng(txtTFrameM1X.Text)
        End If
    End Sub
    Private Sub txtTFrameM1Y_Change(sender As Object, e As EventArgs) Handles txtTFrameM1Y.Change
        If (rbLarge.Checked) Then
            m_TFrame_Measurements_Large(0, 1) = CSng(txtTFrameM1Y.Text)
        ElseIf (rbSmall.Checked) Then
            m_TFrame_Measurements_Small(0, 1) = CSng(txtTFrameM1Y.Text)
        End If
    End Sub
    Private Sub txtTFrameM1Z_Change(sender As Object, e As EventArgs) Handles txtTFrameM1Z.Change
        If (rbLarge.Checked) Then
            m_TFrame_Measurements_Large(0, 2) = CSng(txtTFrameM1Z.Text)
        ElseIf (rbSmall.Checked) Then
            m_TFrame_Measurements_Small(0, 2) = CSng(txtTFrameM1Z.Text)
        End If
    End Sub
    Private Sub txtTFrameM2X_Change(sender As Object, e As EventArgs) Handles txtTFrameM2X.Change
        If (rbLarge.Checked) Then
            m_TFrame_Measurements_Large(1, 0) = CSng(txtTFrameM2X.Text)
        ElseIf (rbSmall.Checked) Then
            m_TFrame_Measurements_Small(1, 0) = CSng(txtTFrameM2X.Text)
        End If
    End Sub
    Private Sub txtTFrameM2Y_Change(sender As Object, e As EventArgs) Handles txtTFrameM2Y.Change
        If (rbLarge.Checked) Then
            m_TFrame_Measurements_Large(1, 1) = CSng(txtTFrameM2Y.Text)
        ElseIf (rbSmall.Checked) Then
            m_TFrame_Measurements_Small(1, 1) = CSng(txtTFrameM2Y.Text)
        End If
    End Sub
    Private Sub txtTFrameM2Z_Change(sender As Object, e As EventArgs) Handles txtTFrameM2Z.Change
        If (rbLarge.Checked) Then
            m_TFrame_Measurements_Large(1, 2) = CSng(txtTFrameM2Z.Text)
        ElseIf (rbSmall.Checked) Then
            m_TFrame_Measurements_Small(1, 2) = CSng(txtTFrameM2Z.Text)
        End If
    End Sub
    Private Sub txtTFrameM3X_Change(sender As Object, e As EventArgs) Handles txtTFrameM3X.Change
        If (rbLarge.Checked) Then
            m_TFrame_Measurements_Large(2, 0) = CSng(txtTFrameM3X.Text)
        ElseIf (rbSmall.Checked) Then
            m_TFrame_Measurements_Small(2, 0) = CSng(txtTFrameM3X.Text)
        End If
    End Sub
    Private Sub txtTFrameM3Y_Change(sender As Object, e As EventArgs) Handles txtTFrameM3Y.Change
        If (rbLarge.Checked) Then
            m_TFrame_Measurements_Large(2, 1) = CSng(txtTFrameM3Y.Text)
        ElseIf (rbSmall.Checked) Then
            m_TFrame_Measurements_Small(2, 1) = CSng(txtTFrameM3Y.Text)
        End If
    End Sub
    Private Sub txtTFrameM3Z_Change(sender As Object, e As EventArgs) Handles txtTFrameM3Z.Change
        If (rbLarge.Checked) Then
            m_TFrame_Measurements_Large(2, 2) = CSng(txtTFrameM3Z.Text)
        ElseIf (rbSmall.Checked) Then
            m_TFrame_Measurements_Small(2, 2) = CSng(txtTFrameM3Z.Text)
        End If
    End Sub
    ''' <summary>
    ''' Marker 4's X is stored at row 3, column 0 of the selected size's array.
    ''' </summary>
    Private Sub txtTFrameM4X_Change(sender As Object, e As EventArgs) Handles txtTFrameM4X.Change
        If (rbLarge.Checked) Then
            m_TFrame_Measurements_Large(3, 0) = CSng(txtTFrameM4X.Text)
        ElseIf (rbSmall.Checked) Then
            m_TFrame_Measurements_Small(3, 0) = CSng(txtTFrameM4X.Text)
        End If
    End Sub

End Class
