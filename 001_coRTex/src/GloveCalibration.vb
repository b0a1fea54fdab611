''' <summary>
''' Form for calibrating one glove's fourteen sensors, each shown by a SensorFeedback widget held in
''' m_allSensors, whose array order also fixes the order of the sensor combo box. LoadOrPopDialog
''' must run first: it stores the glove in TextBoxCurGlove.Tag, and CurrentGlove reads it from there
''' for every MocapDevices_ call. Clicking widgets, the combo box or the group buttons changes which
''' sensors are selected, and each calibration min/max action is sent once for every selected
''' sensor. While the form is visible a timer polls every sensor, updates the widgets and shows the
''' first selected sensor's value and limits. Starting a calibration sets m_bCalChanged; if it is
''' set when the form closes, calibration is stopped and the user is asked whether to save the
''' glove's markerset.
''' </summary>
Friend Class GloveCalibration
    Inherits SmartForm

    'Constants
    Private Const SENSOR_VAL_RESET As Double = -1
    ''' <summary>
    ''' Negative values passed in place of a real limit: the Clear buttons send SENSOR_VAL_RESET
    ''' (-1) to SetCalMin/SetCalMax and the "set to current" buttons send SENSOR_VAL_CURRENT (-2).
    ''' </summary>
    Private Const SENSOR_VAL_CURRENT As Double = -2
    ''' <summary>
    ''' Group numbers compared with SensorFeedback.Sensor in ToggleSensorGroup; the same Sensor
    ''' value is what gets passed to the MocapDevices_ calls.
    ''' </summary>
    Private Const SENSOR_PROX As Integer = 0
    Private Const SENSOR_MID As Integer = 1
    Private Const SENSOR_ABDUCT As Integer = 2
    ''' <summary>
    ''' 5 * 2 + 4 = 14, so m_allSensors runs from 0 to 13, which matches the fourteen assignments
    ''' made in New.
    ''' </summary>
    Private Const NUM_TOTAL_SENSORS As Integer = ((5 * 2) + 4) '(5 fingers * (2 joints) + (4 abduction sensors))
    'Variables

    'Values to keep track if the calibration parameters have been changed
    Private m_bCalChanged As Boolean = False

    'Button array for the calibration sequence buttons
    Dim m_seqButtons(4) As Button

    'Sensor collection for the sensor feedback controls that report values of the glove readings
    Dim m_allSensors(NUM_TOTAL_SENSORS - 1) As SensorFeedback
    'Methods
    '
    'Description:
    'Form constructor - initialize the combo boxes and arrays
    '
    'Inputs: None
    '
    'Return: None
    '
    Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.

        'Sequence buttons
        m_seqButtons(0) = btnCalSeq0
        ' The array index doubles as the pose number that InitializeCalSequenceButtons passes to
        ' MocapDevices_GetCalibrationPoseName, so button order must follow pose order.
        m_seqButtons(1) = btnCalSeq1
        m_seqButtons(2) = btnCalSeq2
        m_seqButtons(3) = btnCalSeq3
        m_seqButtons(4) = btnCalSeq4

        'Sensor widgets controls
        m_allSensors(0) = sensThumbMid
        ' Middle joints take 0-4, proximal joints 5-9 and abduction sensors 10-13.
        ' RefreshForNewGlove adds combo items in this order, which lets combo indexes and array
        ' indexes be used interchangeably.
        m_allSensors(1) = sensIndexMid
        m_allSensors(2) = sensMiddleMid
        m_allSensors(3) = sensRingMid
        m_allSensors(4) = sensPinkyMid

        m_allSensors(5) = sensThumbProx
        m_allSensors(6) = sensIndexProx
        m_allSensors(7) = sensMiddleProx
        m_allSensors(8) = sensRingProx
        m_allSensors(9) = sensPinkyProx

        m_allSensors(10) = sensAbduct0
        m_allSensors(11) = sensAbduct1
        m_allSensors(12) = sensAbduct2
        m_allSensors(13) = sensAbduct3

        'Register for Sensor_Clicked events
        For Each sfItem As SensorFeedback In m_allSensors
            ' A click on any widget goes to Sensor_Clicked, which makes that widget the only
            ' selected sensor.
            AddHandler sfItem.Clicked, AddressOf Sensor_Clicked
        Next

        'Grab calibration pose names from the DLL
        InitializeCalSequenceButtons()
    End Sub

    'Implicit interface from the base form for launching this one
    Public Overloads Function LoadOrPopDialog(ByVal glove As Cyberglove) As DialogResult
        ' The glove is replaced only while the dialog is hidden, so a dialog that is already open
        ' keeps its glove and is just brought up by the base call. Tag holds the glove object
        ' itself; CurrentGlove reads it back from there.
        If Not Visible Then
            'Get glove w/new tdd data
            TextBoxCurGlove.Text = glove.Name
            TextBoxCurGlove.Tag = glove
            RefreshForNewGlove()
        End If

        'Reset the dialog result
        m_DialogRet = System.Windows.Forms.DialogResult.Cancel

        'Call base
        Return LoadOrPopDialog()
    End Function

    ''' <summary>
    ''' Sets the title from CurrentGlove, refills the combo with widget Names in array order and
    ''' clears m_bCalChanged, so closing won't prompt for a calibration started on a previous glove.
    ''' </summary>
    Private Sub RefreshForNewGlove()
        'Get the current glove pointer
        Dim glove As Cyberglove = CurrentGlove
        Dim sensor As SensorFeedback

        If glove Is Nothing Then
            Text = "Glove Calibration - NONE SELECTED"
        Else
            Text = "Glove Calibration - " & glove.Name
        End If

        'Load the glove's sensor names into the combobox
        cboGloveSensors.Items.Clear()
        m_bCalChanged = False

        For Each sensor In m_allSensors
            cboGloveSensors.Items.Add(sensor.Name)
        Next
    End Sub

    'Button handlers
    Private Sub btnStartCal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStartCal.Click
        ' Uses CurrentGlove directly, so a glove must already have been set through
        ' LoadOrPopDialog. Setting the flag is what makes FormClosing stop the calibration and
        ' offer to save.
        Call MocapDevices_StartCalibration(CurrentGlove.GetID())
        m_bCalChanged = True
    End Sub

    Private Sub btnSaveCal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveCal.Click
        SaveCalibration()
    End Sub

    Private Sub CalButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' The pose number comes from the clicked button's Tag. A return value of 0 is treated as
        ' failure.
        Dim id As Integer = CInt(CType(sender, System.Windows.Forms.Control).Tag)

        If MocapDevices_SetCalibrationFromPose(CurrentGlove.GetID(), id) = 0 Then
            MsgBox("There was an error calibrating from this pose.")
        End If
    End Sub

    'Group button handlers
    Private Sub btmMiddle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btmMiddle.Click
        ' Each group button selects or deselects all sensors of one joint type; see
        ' ToggleSensorGroup.
        ToggleSensorGroup(SENSOR_MID)
    End Sub

    Private Sub btnProx_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnProx.Click
        ToggleSensorGroup(SENSOR_PROX)
    End Sub

    Private Sub btnAbduct_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAbduct.Click
        ToggleSensorGroup(SENSOR_ABDUCT)
    End Sub

    'Sensor feedback handlers
    Private Sub Sensor_Clicked(ByVal sender As SensorFeedback)
        SetSelectedSensor(sender)
    End Sub

    'Manual Calibration Stuff
    Private Sub cbManualOverride_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cbManualOverride.CheckedChanged
        ' Manual entry and the Set/Clear buttons exclude each other: checking the box enables the
        ' min/max up-downs and disables the four buttons, and unchecking does the reverse.
        Dim UseManualCal As Boolean = cbManualOverride.Checked

        lblManCalMin.Enabled = UseManualCal
        lblManCalMax.Enabled = UseManualCal
        udSensorCalMin.Enabled = UseManualCal
        udSensorCalMax.Enabled = UseManualCal

        btnClearCalMin.Enabled = Not UseManualCal
        btnClearCalMax.Enabled = Not UseManualCal
        btnSetCalMin.Enabled = Not UseManualCal
        btnSetCalMax.Enabled = Not UseManualCal
    End Sub

    ''' <summary>
    ''' Each value change is written straight to every selected sensor, with no separate apply step.
    ''' </summary>
    Private Sub udSensorCalMin_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles udSensorCalMin.ValueChanged
        SetGloveSensorCalMin()
    End Sub

    Private Sub udSensorCalMax_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles udSensorCalMax.ValueChanged
        SetGloveSensorCalMax()
    End Sub

    Private Sub btnSetCalMin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetCalMin.Click
        SetGloveSensorCalMinCurrent()
    End Sub

    Private Sub btnSetCalMax_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetCalMax.Click
        SetGloveSensorCalMaxCurrent()
    End Sub

    Private Sub btnClearCalMin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClearCalMin.Click
        ClearGloveSensorCalMin()
    End Sub

    Private Sub btnClearCalMax_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClearCalMax.Click
        ClearGloveSensorCalMax()
    End Sub

    'Calibration Data Refresh
    Private Sub GloveDataRefreshTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GloveDataTimer.Tick
        UpdateGloveValues()
    End Sub

    Private Sub GloveCalibration_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Prompts only if Start was pressed since the last refresh or close. Calibration is
        ' stopped before the question, so it stops even if the user answers No.
        If ((CurrentGlove IsNot Nothing) And m_bCalChanged) Then
            'Stop calibrating
            MocapDevices_StopCalibration(CurrentGlove.GetID())

            'ASK to save the calibration?
            If (MsgBox("Save Calibration?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes) Then
                'First get the mkset
                Dim mkset As Integer = MocapDevices_GetMarkersetAssignedToDevice(CurrentGlove.GetID(), False)

                'Save the actual markersets - NO RE_ORDERING will occur
                If Not (mkset < 0) Then MarkerSetTools.SaveMarkerSet(CONTEXT_THIS, mkset)
            End If
        End If
        ' Cleared on every close so that a later close doesn't prompt again unless Start is
        ' pressed again.
        m_bCalChanged = False
    End Sub

    Private Sub GloveCalibration_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.VisibleChanged
        ' Polling runs only while the form is shown, which keeps the DLL from being queried for a
        ' hidden dialog.
        GloveDataTimer.Enabled = Visible
    End Sub

    'Sensor Data
    Private Sub cboGloveSensors_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cboGloveSensors.SelectedIndexChanged
        ' The combo index maps directly into m_allSensors because of the fill order.
        ' UpdateSensorDropDownSelection detaches this handler while it sets -1 or other indexes,
        ' so those values never reach this line from there.
        SetSelectedSensor(m_allSensors(cboGloveSensors.SelectedIndex))
    End Sub

    Private Sub InitializeCalSequenceButtons()
        Dim currentIndex As Integer

        'Loop through the pose list and rename the top 5 buttons
        For currentIndex = 0 To m_seqButtons.Length - 1
            ' A fresh buffer of 256 characters is made for each pose, and its capacity is passed
            ' so the DLL knows how much it may write.
            Dim buffer As System.Text.StringBuilder = New System.Text.StringBuilder(256)

            Call MocapDevices_GetCalibrationPoseName(currentIndex, buffer, buffer.Capacity)
            ' An empty name means the index has no pose: the button keeps its designer text and
            ' gets no click handler, so clicking it does nothing.
            If (buffer.Length > 0) Then
                m_seqButtons(currentIndex).Text = buffer.ToString()

                'Register the click handler
                AddHandler m_seqButtons(currentIndex).Click, AddressOf CalButton_Click
            End If
        Next
    End Sub

    Private Sub EnableCalSequenceButtons(ByVal bShow As Boolean)
        'Show/Hide the sequence buttons
        For Each btn As Button In m_seqButtons
            btn.Enabled = bShow
        Next
    End Sub

    Private Sub SaveCalibration()
        If (Not HaveGlove) Then Return

        'Simply show the dialog
        diaSaveCal.ShowDialog()
    End Sub

    Private Sub WriteCalibration(ByVal calFile As String, ByVal glove As Long)
        Dim ret As Integer = 0

        If (ret <> 1) Then
            MsgBox("Failed to write " + calFile)
        End If

    End Sub

    ''' <summary>
    ''' Works as a toggle for one group: if every sensor in the group is selected they are all
    ''' deselected, otherwise they are all selected. Example: 3 of the 5 proximal sensors are
    ''' selected, so bAllSelected ends False and all 5 become selected; pressing again deselects all
    ''' 5. Other groups keep their selection.
    ''' </summary>
    Private Sub ToggleSensorGroup(ByVal group As Integer)
        'Determine if any are selected
        Dim bAllSelected As Boolean = True

        For Each sensor As SensorFeedback In m_allSensors
            If (sensor.Sensor = group) Then
                bAllSelected = (bAllSelected AndAlso sensor.Selected)
            End If
        Next

        For Each sensor As SensorFeedback In m_allSensors
            If (sensor.Sensor = group) Then
                sensor.Selected = Not bAllSelected
            End If
        Next

        UpdateSensorDropDownSelection()
    End Sub

    Private Sub SetGloveSensorCalMin()
        If (Not HaveGlove) Then Return

        For Each sf As SensorFeedback In m_allSensors
            If (sf.Selected) Then
                ' Each sensor is addressed by its Finger and Sensor pair, and all selected sensors
                ' get the same up-down value.
                Call MocapDevices_SetCalMin(CurrentGlove.GetID(), sf.Finger, sf.Sensor, udSensorCalMin.Value)
            End If
        Next
    End Sub

    Private Sub SetGloveSensorCalMax()
        If (Not HaveGlove) Then Return

        For Each sf As SensorFeedback In m_allSensors
            If (sf.Selected) Then
                Call MocapDevices_SetCalMax(CurrentGlove.GetID(), sf.Finger, sf.Sensor, udSensorCalMax.Value)
            End If
        Next
    End Sub

    Private Sub SetGloveSensorCalMinCurrent()
        If (Not HaveGlove) Then Return

        For Each sf As SensorFeedback In m_allSensors
            If (sf.Selected) Then
                ' SENSOR_VAL_CURRENT is sent instead of a number; the min/max actually stored
                ' comes back through GetCalMin/GetCalMax on the next timer tick.
                Call MocapDevices_SetCalMin(CurrentGlove.GetID(), sf.Finger, sf.Sensor, SENSOR_VAL_CURRENT)
            End If
        Next

    End Sub

    Private Sub SetGloveSensorCalMaxCurrent()
        If (Not HaveGlove) Then Return

        For Each sf As SensorFeedback In m_allSensors
            If (sf.Selected) Then
                Call MocapDevices_SetCalMax(CurrentGlove.GetID(), sf.Finger, sf.Sensor, SENSOR_VAL_CURRENT)
            End If
        Next
    End Sub

    Private Sub ClearGloveSensorCalMin()
        If (Not HaveGlove) Then Return

        For Each sf As SensorFeedback In m_allSensors
            If (sf.Selected) Then
                ' SENSOR_VAL_RESET is sent instead of a number, for each selected sensor only.
                Call MocapDevices_SetCalMin(CurrentGlove.GetID(), sf.Finger, sf.Sensor, SENSOR_VAL_RESET)
            End If
        Next
    End Sub

    Private Sub ClearGloveSensorCalMax()
        If (Not HaveGlove) Then Return

        For Each sf As SensorFeedback In m_allSensors
            If (sf.Selected) Then
                Call MocapDevices_SetCalMax(CurrentGlove.GetID(), sf.Finger, sf.Sensor, SENSOR_VAL_RESET)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Runs on every timer tick. Every widget gets a raw or calibrated reading, chosen by the radio
    ''' button. Only the first selected sensor in array order fills the text box and the min/max
    ''' up-downs. Example: if sensors 2 and 7 are selected, the text box shows sensor 2 (middle
    ''' finger, middle joint), while both widgets still update.
    ''' </summary>
    Private Sub UpdateGloveValues()
        If (Not HaveGlove) Then Return
        Dim bUpdatedVals As Boolean = False

        For Each sf As SensorFeedback In m_allSensors
            Dim fVal As Double = 0

            'First read the glove's value for the current sensor
            If (ShowRawValues = True) Then
                ' This read passes SENSOR_VAL_RESET as its last argument; the text-box read below
                ' passes 0 instead.
                fVal = MocapDevices_GetSensorRaw(CurrentGlove.GetID(), sf.Finger, sf.Sensor, SENSOR_VAL_RESET)
            Else
                fVal = MocapDevices_GetSensorCalibrated(CurrentGlove.GetID(), sf.Finger, sf.Sensor, SENSOR_VAL_RESET)
            End If

            'If this sensor is selected update the values on the window
            If ((sf.Selected) AndAlso (Not bUpdatedVals)) Then
                'Show values of selected sensor(s)
                Dim fInstVal As Double = 0
                If (ShowRawValues = True) Then
                    fInstVal = MocapDevices_GetSensorRaw(CurrentGlove.GetID(), sf.Finger, sf.Sensor, 0)
                Else
                    fInstVal = MocapDevices_GetSensorCalibrated(CurrentGlove.GetID(), sf.Finger, sf.Sensor, 0)
                End If

                'One sensor just show values from one sensor
                Me.txtSensorValue.Text = fInstVal
                ' The up-downs are reloaded from the DLL on each tick, so they follow the first
                ' selected sensor's stored limits.
                udSensorCalMin.SetValue(MocapDevices_GetCalMin(CurrentGlove.GetID(), sf.Finger, sf.Sensor))
                udSensorCalMax.SetValue(MocapDevices_GetCalMax(CurrentGlove.GetID(), sf.Finger, sf.Sensor))

                'Make sure we only show the first detected sensor in the textbox
                'This will stop flicker
                bUpdatedVals = True
            End If

            'Set the sensor value
            sf.SetValue(fVal)
        Next
    End Sub

    ''' <summary>
    ''' Compares by reference, so exactly the given widget ends up selected; a widget not in the
    ''' array leaves none selected.
    ''' </summary>
    Private Sub SetSelectedSensor(ByVal sensor As SensorFeedback)
        For Each sensorItem As SensorFeedback In m_allSensors
            sensorItem.Selected = (sensorItem Is sensor)
        Next
        UpdateSensorDropDownSelection()
    End Sub

    Private Sub UpdateSensorDropDownSelection()
        ' Without detaching, setting SelectedIndex would raise the combo handler, which calls
        ' SetSelectedSensor and would reduce a group selection to a single sensor.
        RemoveHandler cboGloveSensors.SelectedIndexChanged, AddressOf cboGloveSensors_SelectedIndexChanged

        ' Starts at -1 so the combo is blank when nothing is selected; otherwise it shows only the
        ' first selected sensor.
        cboGloveSensors.SelectedIndex = -1
        For i As Integer = 0 To m_allSensors.Length - 1
            If (m_allSensors(i).Selected) Then
                cboGloveSensors.SelectedIndex = i
                Exit For
            End If
        Next

        AddHandler cboGloveSensors.SelectedIndexChanged, AddressOf cboGloveSensors_SelectedIndexChanged
    End Sub

    Private ReadOnly Property ShowRawValues() As Boolean
        Get
            Return rbtnShowRawValues.Checked
        End Get
    End Property

    Private Property CurrentGlove() As Cyberglove
        Get
            ' Returns Nothing until LoadOrPopDialog has stored a glove in the Tag; HaveGlove
            ' relies on this.
            Return CType(TextBoxCurGlove.Tag, Cyberglove)
        End Get
        Set(ByVal glove As Cyberglove)
            TextBoxCurGlove.Text = glove.Name
        End Set
    End Property

    Private ReadOnly Property HaveGlove() As Boolean
        Get
            Return (CurrentGlove IsNot Nothing)
        End Get
    End Property

    Private Sub diaSaveCal_FileOk(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles diaSaveCal.FileOk
        ' FileOk fires only when the user confirms a file name. The name is copied into a
        ' StringBuilder for the DLL call.
        Dim buffer As New System.Text.StringBuilder(255)

        buffer.Append(diaSaveCal.FileName)

        Call MocapDevices_SaveCalFile(CurrentGlove.GetID(), buffer)
    End Sub

    Private Sub btnLoadCal_Click(sender As Object, e As System.EventArgs) Handles btnLoadCal.Click
        diaLoadCal.ShowDialog()
    End Sub

    Private Sub diaLoadCal_FileOk(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles diaLoadCal.FileOk
        Dim buffer As New System.Text.StringBuilder(255)

        buffer.Append(diaLoadCal.FileName)

        Call MocapDevices_LoadCalibration(CurrentGlove.GetID(), buffer)

        ' Refreshes the main devices panel so it shows the newly loaded calibration.
        MainForm.ctlDevicesPanel.RefreshMe()

    End Sub

    Private Sub btnStopCal_Click(sender As Object, e As System.EventArgs) Handles btnStopCal.Click
        ' Stops calibration without clearing m_bCalChanged, so closing the form still prompts to
        ' save.
        Call MocapDevices_StopCalibration(CurrentGlove.GetID())
    End Sub
End Class
