' Drives an eye-tracker calibration session from a dialog: the user picks a marker set and an
' eye-tracking device, starts calibration, captures frames one at a time, and finishes once six or
' more are stored. Both pickers hold (name, index) tuples behind a placeholder entry with index
' -1, and they are rebuilt when the form is shown and each time a drop-down opens. The start
' handler passes the chosen tuples' indexes to the calibration engine. One button serves as both
' Start and Finish, and its caption is the only record of which phase the dialog is in; Option
' Compare Text makes that caption check case-insensitive. Cancelling, finishing and closing each
' refresh the frame label from the engine and empty the point list.
Option Compare Text
Imports System.Text
Friend Class EyeTrackerCalibrationDialog


    ''' <summary>
    ''' Nothing changes unless the user answers Yes. The label is refreshed from the engine's count
    ''' after cancelling rather than set to zero, so it shows whatever the engine then reports.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Dim answer As MsgBoxResult
        answer = MsgBox("Are you sure you wish to cancel? All progress will be lost.", MsgBoxStyle.YesNo, "Cancel Calibration?")
        If answer = MsgBoxResult.Yes Then
            EyeTracker_CancelCalibration()
            Me.lblNumPoints.Text = "Number Of Calibration Frames (6 Required): " & EyeTracker_GetNumberOfCalibrationPoints()
            lstPoints.Items.Clear()

            ' Closing also raises FormClosing, which cancels again only if the engine still
            ' reports a calibration in progress.
            Me.Close()
        End If
    End Sub

    Private Sub btnStartFinish_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStartFinish.Click
        ' A "Start" caption means validate the selections and begin; any other caption is treated
        ' as Finish.
        If btnStartFinish.Text = "Start" Then
            ' Index 0 is the placeholder and -1 means nothing is selected, so both count as no
            ' choice.
            If cboMarkerSet.SelectedIndex <= 0 Then
                MsgBox("Select a MarkerSet from the MarkerSet drop down.")
                Exit Sub
            End If
            If cboDevice.SelectedIndex <= 0 Then
                MsgBox("Select an Eye Tracker from the MarkerSet drop down.")
                Exit Sub
            End If

            'check for eye tracker
            Dim devCnt As Integer = ADD_GetDeviceCount(-1)
            Dim eyeTrackerCnt = 0
            For i = 0 To devCnt - 1
                ' Both variables hold the same call result: one as the enum passed to
                ' DEV_GetDeviceCount and one as the integer passed to DEV_TypeIsEyeTracker.
                Dim devSubType As AsyncDeviceType = ADD_GetDeviceType(-1, i)
                Dim devType As Integer = ADD_GetDeviceType(-1, i)
                Dim IsEyeTracker As Integer = DEV_TypeIsEyeTracker(devType)
                If IsEyeTracker <> 0 AndAlso i = CType(cboDevice.SelectedItem, Tuple(Of String, Integer)).Item2 Then
                    Dim NumDevs = DEV_GetDeviceCount(devSubType)
                    If NumDevs > 0 Then
                        eyeTrackerCnt += 1
                    End If
                End If
            Next
            If eyeTrackerCnt = 0 Then
                MsgBox("Could not find Eye Tracker Device.")
                Exit Sub
            End If

            ' get the User Items...
            Dim msItem As Tuple(Of String, Integer) = cboMarkerSet.SelectedItem
            Dim devItem As Tuple(Of String, Integer) = cboDevice.SelectedItem
            ' Then use them:
            EyeTracker_StartCalibration(msItem.Item2, devItem.Item2)
            ' Add and Clear are enabled only while the dialog is in the Finish phase.
            Me.btnStartFinish.Text = "Finish"
            btnAdd.Enabled = True
            btnClearPts.Enabled = True
        Else
            ' More than 5 means six or more. With five points the message is shown and calibration
            ' stays open.
            If EyeTracker_GetNumberOfCalibrationPoints() > 5 Then
                Me.btnStartFinish.Text = "Start"
                btnAdd.Enabled = False
                btnClearPts.Enabled = False
                EyeTracker_FinishCalibration()
                lstPoints.Items.Clear()
                Me.lblNumPoints.Text = "Number Of Calibration Frames (6 Required): " & EyeTracker_GetNumberOfCalibrationPoints()
                Me.Close()
            Else
                MsgBox("At least 6 calibration points are needed.")
            End If

        End If

    End Sub


    ''' <summary>
    ''' Adds one frame, then rebuilds the whole list from the engine so that it mirrors the stored
    ''' points in index order.
    ''' </summary>
    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        EyeTracker_AddCalibrationPoint()
        Dim numPts As Integer = EyeTracker_GetNumberOfCalibrationPoints()
        ' maxLength holds the last pixel width returned by ResizeListBox. It starts at 0, so the
        ' first string always triggers a measurement.
        Dim maxLength As Integer = 0
        Me.lblNumPoints.Text = "Number Of Calibration Frames (6 Required): " & CStr(numPts)
        lstPoints.Items.Clear()
        For i = 0 To numPts - 1

            ' A new point is created for each index and passed to EyeTracker_GetCalibrationPoint
            ' to be filled.
            Dim pt As DataTypes.EyeTrackerCalibrationPoint = New DataTypes.EyeTrackerCalibrationPoint()
            EyeTracker_GetCalibrationPoint(i, pt)
            Dim PtStr As String = PointToString(pt)
            lstPoints.Items.Add(PtStr)
            If maxLength < PtStr.Length Then
                maxLength = ResizeListBox()
            End If
        Next

    End Sub

    ''' <summary>
    ''' The frame number is shown one-based (iFrame 0 prints "Frame 1"). It shares its line with the
    ''' left gaze direction because no line break follows it. Each eye's segment is printed as six
    ''' values in the order x, y, z, ax, ay, az.
    ''' </summary>
    Private Function PointToString(ByVal Pt As DataTypes.EyeTrackerCalibrationPoint) As String
        Dim prtString As String = "Frame " + CStr(Pt.iFrame + 1)
        prtString += "     Gaze Dir Left  = (" + CStr(Pt.GazeDir_L(0)) + ", " + CStr(Pt.GazeDir_L(1)) + ", " + CStr(Pt.GazeDir_L(2)) + ")" + vbCrLf
        prtString += "     Gaze Dir Right = (" + CStr(Pt.GazeDir_R(0)) + ", " + CStr(Pt.GazeDir_R(1)) + ", " + CStr(Pt.GazeDir_R(2)) + ")" + vbCrLf
        prtString += "   Segment PO Left  = (" + CStr(Pt.EyePO_L.x) + ", " + CStr(Pt.EyePO_L.y) + ", " + CStr(Pt.EyePO_L.z) + ", " + CStr(Pt.EyePO_L.ax) + ", " + CStr(Pt.EyePO_L.ay) + ", " + CStr(Pt.EyePO_L.az) + ")" + vbCrLf
        prtString += "   Segment PO Right = (" + CStr(Pt.EyePO_R.x) + ", " + CStr(Pt.EyePO_R.y) + ", " + CStr(Pt.EyePO_R.z) + ", " + CStr(Pt.EyePO_R.ax) + ", " + CStr(Pt.EyePO_R.ay) + ", " + CStr(Pt.EyePO_R.az) + ")" + vbCrLf
        prtString += "  Target Marker Pos = (" + CStr(Pt.MarkerPos(0)) + ", " + CStr(Pt.MarkerPos(1)) + ", " + CStr(Pt.MarkerPos(2)) + ")" + vbCrLf
        Return prtString
    End Function

    ''' <summary>
    ''' This runs on both show and hide. Only showing resets the Start phase and refills both
    ''' pickers, so a reopened dialog starts with no selection.
    ''' </summary>
    Private Sub EyeTrackerCalibrationDialog_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Me.Visible Then
            Me.btnStartFinish.Text = "Start"
            btnAdd.Enabled = False
            btnClearPts.Enabled = False
            cboMarkerSet.Items.Clear()
            cboMarkerSet.ValueMember = "Item1"
            cboMarkerSet.Items.Add(New Tuple(Of String, Integer)("Select a MarkerSet", -1))
            ' First get the number of Marker Sets
            Dim NumMarkerSets As Integer = Orion_GetNumberOfMarkerSets(CONTEXT_THIS)

            ' Loop through them and build a list to display in the picker.
            For msIdx As Integer = 0 To NumMarkerSets - 1
                Dim msName As New StringBuilder(256) ' most of the string API's require a StringBuilder object (even for Many-In, One-Out).
                Orion_GetMarkerSetName(CONTEXT_THIS, msIdx, msName)

                Dim msItem As New Tuple(Of String, Integer)(msName.ToString(), msIdx) ' Making a "Tuple" [a small class that holds two variables] of [MS_Name, MS_Index]
                cboMarkerSet.Items.Add(msItem)
            Next
            ' Selecting the placeholder makes the user choose explicitly.
            cboMarkerSet.SelectedIndex = 0

            cboDevice.Items.Clear()
            cboDevice.ValueMember = "Item1"
            cboDevice.Items.Add(New Tuple(Of String, Integer)("Select an Eye Tracker", -1))
            'check for eye tracker
            Dim devCnt As Integer = ADD_GetDeviceCount(-1)
            For i = 0 To devCnt - 1
                Dim devType As Integer = ADD_GetDeviceType(-1, i)
                Dim IsEyeTracker As Integer = DEV_TypeIsEyeTracker(devType)
                ' Any nonzero result converts to True.
                If IsEyeTracker Then
                    Dim devName As New StringBuilder(260)
                    ADD_GetDeviceName(-1, i, devName)
                    Dim devItem As New Tuple(Of String, Integer)(devName.ToString, i)
                    Dim devSubType As AsyncDeviceType = ADD_GetDeviceType(-1, i)
                    cboDevice.Items.Add(devItem)
                End If
            Next
            cboDevice.SelectedIndex = 0
        End If

    End Sub

    ''' <summary>
    ''' The engine is only asked to clear when it holds points. The list and label are refreshed
    ''' only if it reports success, so after a failure the shown points remain.
    ''' </summary>
    Private Sub btnClearPts_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClearPts.Click
        Dim answer As MsgBoxResult
        answer = MsgBox("Are you sure you wish to clear all data points? All progress will be lost.", MsgBoxStyle.YesNo)
        If answer = MsgBoxResult.Yes Then
            Dim numPts = EyeTracker_GetNumberOfCalibrationPoints()
            If numPts > 0 Then
                Dim ret = EyeTracker_ClearCalibrationData()
                If ret Then
                    lstPoints.Items.Clear()
                    Dim ptCnt As Integer = EyeTracker_GetNumberOfCalibrationPoints()
                    Me.lblNumPoints.Text = "Number Of Calibration Frames (6 Required): " & CStr(ptCnt)
                End If
            Else
                Me.lblNumPoints.Text = "Number Of Calibration Frames (6 Required): " & EyeTracker_GetNumberOfCalibrationPoints()
                lstPoints.Items.Clear()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Measures the newest item in pixels with the list's font and sets HorizontalExtent to that
    ''' width, which sets how far the list can scroll sideways. Call it only after an item has been
    ''' added; on an empty list the index would be -1.
    ''' </summary>
    Private Function ResizeListBox() As Integer
        Dim g As System.Drawing.Graphics = lstPoints.CreateGraphics()
        Dim maxlength As Integer = g.MeasureString( _
                                        lstPoints.Items(lstPoints.Items.Count - 1).ToString(), lstPoints.Font).Width
        g.Dispose()
        lstPoints.HorizontalExtent = maxlength
        Return maxlength

    End Function

    ''' <summary>
    ''' The device list is rebuilt on every opening so it reflects the current devices, which also
    ''' resets the selection to the placeholder.
    ''' </summary>
    Private Sub cboDevice_DropDown(sender As Object, e As EventArgs) Handles cboDevice.DropDown
        cboDevice.Items.Clear()
        cboDevice.ValueMember = "Item1"
        cboDevice.Items.Add(New Tuple(Of String, Integer)("Select an Eye Tracker", -1))
        'check for eye tracker
        Dim devCnt As Integer = ADD_GetDeviceCount(-1)
        For i = 0 To devCnt - 1
            Dim devType As Integer = ADD_GetDeviceType(-1, i)
            Dim IsEyeTracker As Integer = DEV_TypeIsEyeTracker(devType)
            If IsEyeTracker Then
                Dim devName As New StringBuilder(260)
                ADD_GetDeviceName(-1, i, devName)
                Dim devSubType As AsyncDeviceType = ADD_GetDeviceType(-1, i)
                Dim numDev As Integer = DEV_GetDeviceCount(devSubType)
                ' The count converts to Boolean, so any nonzero value lists the device.
                If numDev Then
                    Dim devItem As New Tuple(Of String, Integer)(devName.ToString, i)
                    cboDevice.Items.Add(devItem)
                End If

            End If
        Next
        cboDevice.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Rebuilds the marker-set list on every opening, resetting the selection to the placeholder.
    ''' </summary>
    Private Sub cboMarkerSet_DropDown(sender As Object, e As EventArgs) Handles cboMarkerSet.DropDown
        cboMarkerSet.Items.Clear()
        cboMarkerSet.ValueMember = "Item1"
        cboMarkerSet.Items.Add(New Tuple(Of String, Integer)("Select a MarkerSet", -1))
        ' First get the number of Marker Sets
        Dim NumMarkerSets As Integer = Orion_GetNumberOfMarkerSets(CONTEXT_THIS)

        ' Loop through them and build a list to display in the picker.
        For msIdx As Integer = 0 To NumMarkerSets - 1
            Dim msName As New StringBuilder(256) ' most of the string API's require a StringBuilder object (even for Many-In, One-Out).
            Orion_GetMarkerSetName(CONTEXT_THIS, msIdx, msName)

            Dim msItem As New Tuple(Of String, Integer)(msName.ToString(), msIdx) ' Making a "Tuple" [a small class that holds two variables] of [MS_Name, MS_Index]
            cboMarkerSet.Items.Add(msItem)
        Next
        cboMarkerSet.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' This runs for every close, including the Cancel and Finish paths. It cancels only while the
    ''' engine reports a calibration in progress, so a finished calibration is not undone by
    ''' closing.
    ''' </summary>
    Private Sub EyeTrackerCalibrationDialog_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Make sure calibration state is cleared up before closing
        If EyeTracker_CalibrationInProgess() <> 0 Then
            EyeTracker_CancelCalibration()
        End If
        Me.lblNumPoints.Text = "Number Of Calibration Frames (6 Required): " & EyeTracker_GetNumberOfCalibrationPoints()
        lstPoints.Items.Clear()
    End Sub


End Class
