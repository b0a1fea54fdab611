' Shows the calibration settings page and keeps its controls in step with the native capture
' library. RefreshMe reads units, up axis, L-frame measurements, offsets, capture volume, wand
' options and per-camera focal length and orientation into the controls. Edits go back either at
' once from each change handler or all together through ApplyChanges. One shared instance, reached
' through GetRef, and the shared arrays serve as buffers for the library calls. The m_bRefreshing
' flag stops change handlers from writing values back while RefreshMe is filling the controls.
Option Compare Text

Friend Class CalibSettings
    Inherits MyUserControl

    ''' <summary>
    ''' Four rows of three: the row is L-frame marker 1 to 4 and the column is X, Y, Z. The array is
    ''' passed to CalSeed_GetMeasurements and CalSeed_SetMeasurements as one block.
    ''' </summary>
    Private Shared Measurements(3, 2) As Single        'LFrame measurements
    ''' <summary>
    ''' Six bounds in the order XMin, XMax, YMin, YMax, ZMin, ZMax, matching the volume text boxes.
    ''' </summary>
    Private Shared fCaptureVolume(5) As Single    'Space bounds
    ''' <summary>
    ''' Only the first three slots have text boxes; the last three are set to zero before every
    ''' send.
    ''' </summary>
    Private Shared fOffsets(5) As Single       'LFrame Offsets
    ''' <summary>
    ''' The position of a name in this list is the alternate position flag sent to the library (0 to
    ''' 3), and the grid's positioning column shows the same list. With Option Compare Text,
    ''' matching a cell's text against these names ignores case.
    ''' </summary>
    Private Shared m_OrientationNames As String() = {My.Resources.Resources.strUpright, My.Resources.Resources.strUpsideDown, My.Resources.Resources.strLeaningLeft, My.Resources.Resources.strLeaningRight}

    ''' <summary>
    ''' Zero means the orientation warning has not been shown since the last successful RefreshMe.
    ''' </summary>
    Private msgBoxReturn As MsgBoxResult = 0

    ''' <summary>
    ''' True while RefreshMe writes controls, so SelectedIndexChanged, Click and ValueChanged
    ''' handlers return instead of sending the values straight back.
    ''' </summary>
    Private Shared m_bRefreshing As Boolean = False
    ''' <summary>
    ''' Created once when the type initialises; the constructor is private, so GetRef is the only
    ''' way to reach the page.
    ''' </summary>
    Private Shared m_Me As New CalibSettings

    '-------------------------------------------------------------------------
    'Constructor
    '-------------------------------------------------------------------------
    Private Sub New()
        InitializeComponent()

        ' The positioning combo column offers the same four names that RefreshMe writes into its
        ' cells.
        ColumnPositioning.DataSource = m_OrientationNames
    End Sub

    Public Shared Function GetRef() As CalibSettings
        Return m_Me
    End Function
    '-------------------------------------------------------------------------
    'Refresh all of the form fields
    '   must get everything from capture library
    '   then update form values
    '-------------------------------------------------------------------------
    Public Shared Sub RefreshMe()

        Dim DeviceType As Integer
        Dim UpAxis As Integer
        Dim sTmp As String
        Dim DeviceTypeString As String
        Dim iCameraLoop As Integer
        Dim nNumCams As Integer
        Dim nPositioning As Integer
        Dim LensFocalLength As Double
        Dim sb As New Text.StringBuilder(256)

        ' Set before any control is touched; the reset comes after the Try, so an exception still
        ' clears it.
        m_bRefreshing = True

        Try

            'Config Camera Tab
            Dim cRowTemplateName As DataGridViewRow = m_Me.DataGridViewCamera.RowTemplate
            ' Changing the template affects the rows created later when RowCount grows.
            cRowTemplateName.Height = 15
            cRowTemplateName.MinimumHeight = 12
            cRowTemplateName = Nothing

            'Calibration Settings Dialog
            DeviceType = EVaRT_dll_Declarations.CalSeed_GetDeviceType(sb)
            DeviceTypeString = sb.ToString.Substring(0, DeviceType)

            'Get UpAxis
            UpAxis = EVaRT_dll_Declarations.Calibration_GetUpAxis
            ' The library's up axis counts from 1 and the combo index from 0, so axis 1 selects
            ' index 0. ApplyChanges and the combo handler add the 1 back.
            m_Me.ComboUpAxis.SelectedIndex = UpAxis - 1
            m_Me.RefreshFramePic(UpAxis)

            'Get origin scale/units
            DeviceType = EVaRT_dll_Declarations.Calibration_GetUnits(sb)
            sTmp = sb.ToString.Substring(0, DeviceType)
            ' Option Compare Text makes these tests case-insensitive, so "MM" also selects index
            ' 0. Any other string leaves the current selection as it was.
            If sTmp = "mm" Then
                m_Me.ComboCalibrationUnits.SelectedIndex = 0
            ElseIf sTmp = "cm" Then
                m_Me.ComboCalibrationUnits.SelectedIndex = 1
            ElseIf sTmp = "m" Then
                m_Me.ComboCalibrationUnits.SelectedIndex = 2
            ElseIf sTmp = "inch" Then
                m_Me.ComboCalibrationUnits.SelectedIndex = 3
            End If

            ' Fills the 4x3 Measurements buffer, which is then shown one cell per text box.
            EVaRT_dll_Declarations.CalSeed_GetMeasurements(Measurements)

            m_Me.txtLFrameM1X.SetText(Measurements(0, 0).ToString)
            m_Me.txtLFrameM1Y.SetText(Measurements(0, 1).ToString)
            m_Me.txtLFrameM1Z.SetText(Measurements(0, 2).ToString)
            m_Me.txtLFrameM2X.SetText(Measurements(1, 0).ToString)
            m_Me.txtLFrameM2Y.SetText(Measurements(1, 1).ToString)
            m_Me.txtLFrameM2Z.SetText(Measurements(1, 2).ToString)
            m_Me.txtLFrameM3X.SetText(Measurements(2, 0).ToString)
            m_Me.txtLFrameM3Y.SetText(Measurements(2, 1).ToString)
            m_Me.txtLFrameM3Z.SetText(Measurements(2, 2).ToString)
            m_Me.txtLFrameM4X.SetText(Measurements(3, 0).ToString)
            m_Me.txtLFrameM4Y.SetText(Measurements(3, 1).ToString)
            m_Me.txtLFrameM4Z.SetText(Measurements(3, 2).ToString)

            'Get the number of cameras connected and set the CameraList info

            nNumCams = EVaRT_dll_Declarations.Project_GetNumberOfCameras

            ' Setting RowCount adds or removes rows to match the camera count. With zero cameras
            ' the grid is empty and the loop below does not run.
            m_Me.DataGridViewCamera.RowCount = nNumCams

            For iCameraLoop = 0 To nNumCams - 1
                ' Column 0 shows a 1-based camera number, while the row index stays the 0-based
                ' camera index used in every library call.
                m_Me.DataGridViewCamera.Rows(iCameraLoop).Cells(0).Value = CStr(iCameraLoop + 1)
                LensFocalLength = EVaRT_dll_Declarations.Calibration_GetFocalLength(iCameraLoop)
                ' "F2" gives two decimals, for example 12.5 becomes "12.50".
                m_Me.DataGridViewCamera.Rows(iCameraLoop).Cells(1).Value = LensFocalLength.ToString("F2")
                nPositioning = EVaRT_dll_Declarations.Calibration_GetAlternatePositionFlag(iCameraLoop)
                ' The flag is used directly as an index into the four names.
                m_Me.DataGridViewCamera.Rows(iCameraLoop).Cells(2).Value = m_OrientationNames(nPositioning)
            Next

            'Offsets
            EVaRT_dll_Declarations.Calibration_GetOffsets(fOffsets)
            m_Me.txtLFrameOffsetX.SetText(CStr(fOffsets(0)))
            m_Me.txtLFrameOffsetY.SetText(CStr(fOffsets(1)))
            m_Me.txtLFrameOffsetZ.SetText(CStr(fOffsets(2)))

            'Settings Dialog
            m_Me.CalWand_ExtraIterations_UpDown.Value = EVaRT_dll_Declarations.CalWand_GetUnconstrainedIterations()
            m_Me.MetricRefinementEnabled_CheckBox.Checked = CBool(EVaRT_dll_Declarations.CalWand_GetMetricRefinementEnabled())
            m_Me.UpdateLensCorrectionToo_CheckBox.Checked = CBool(EVaRT_dll_Declarations.CalWand_GetUpdateUpdatesLensCorrection())

            'Space Bounds
            EVaRT_dll_Declarations.Calibration_GetSpaceBounds(fCaptureVolume)
            m_Me.txtVolumeXMin.SetText(CStr(fCaptureVolume(0)))
            m_Me.txtVolumeXMax.SetText(CStr(fCaptureVolume(1)))
            m_Me.txtVolumeYMin.SetText(CStr(fCaptureVolume(2)))
            m_Me.txtVolumeYMax.SetText(CStr(fCaptureVolume(3)))
            m_Me.txtVolumeZMin.SetText(CStr(fCaptureVolume(4)))
            m_Me.txtVolumeZMax.SetText(CStr(fCaptureVolume(5)))

            ' Re-arms the orientation warning, so the next grid orientation change shows it again.
            m_Me.msgBoxReturn = 0

        Catch ex As Exception
            MessageBox.Show("Error in CalibrationOptions::Form_Load = " & ex.ToString)
        End Try

        m_bRefreshing = False

    End Sub

    Private ReadOnly Property Initialized() As Boolean
        Get
            ' g_bInit must be set and the shared instance must exist. While the constructor is
            ' still running m_Me is Nothing, so events raised during InitializeComponent are
            ' ignored.
            Return g_bInit AndAlso (Not m_Me Is Nothing)
        End Get
    End Property

    '-------------------------------------------------------------------------
    'Apply Changes
    '-------------------------------------------------------------------------
    Private Sub ApplyChanges()
        ' Sends every page value in turn. A conversion error jumps to the Catch, and any steps
        ' already sent stay applied.
        Try
            'LFrameMeasurements
            SendLFrameMeasurements()

            'UnitsPopup
            EVaRT_dll_Declarations.Calibration_SetUnits(ComboCalibrationUnits.Text)

            'UpAxis
            EVaRT_dll_Declarations.Calibration_SetUpAxis(ComboUpAxis.SelectedIndex + 1)

            'ConfigCameras
            Dim iCameraLoop As Integer
            ' Assumes the grid still has one row per camera, as RefreshMe built it.
            Dim nNumCams As Integer = EVaRT_dll_Declarations.Project_GetNumberOfCameras
            Dim i As Integer
            For iCameraLoop = 0 To nNumCams - 1
                'Set focal length in seed file
                EVaRT_dll_Declarations.Calibration_SetFocalLength(iCameraLoop, CDbl(DataGridViewCamera.Rows(iCameraLoop).Cells(1).Value))

                'Positioning (alt position flag)
                For i = 0 To 3
                    ' Finds the flag by matching the name. If no name matches, that camera's flag
                    ' is not sent.
                    If CStr(DataGridViewCamera.Rows(iCameraLoop).Cells(2).Value) = m_OrientationNames(i) Then
                        'Set in seed file
                        EVaRT_dll_Declarations.Calibration_SetAlternatePositionFlag(iCameraLoop, i)
                        Exit For
                    End If
                Next i

            Next

            'CaptureVolume
            fCaptureVolume(0) = txtVolumeXMin.Text
            fCaptureVolume(1) = txtVolumeXMax.Text
            fCaptureVolume(2) = txtVolumeYMin.Text
            fCaptureVolume(3) = txtVolumeYMax.Text
            fCaptureVolume(4) = txtVolumeZMin.Text
            fCaptureVolume(5) = txtVolumeZMax.Text
            EVaRT_dll_Declarations.Calibration_SetSpaceBounds(fCaptureVolume)

            'Offsets
            fOffsets(0) = CSng(txtLFrameOffsetX.Text)
            fOffsets(1) = CSng(txtLFrameOffsetY.Text)
            fOffsets(2) = CSng(txtLFrameOffsetZ.Text)
            ' The unused slots are zeroed so the library never receives leftover values.
            fOffsets(3) = 0
            fOffsets(4) = 0
            fOffsets(5) = 0
            EVaRT_dll_Declarations.Calibration_SetOffsets(fOffsets)

            'CalibrationSettingsDialog
            EVaRT_dll_Declarations.CalWand_SetUnconstrainedIterations(Convert.ToInt32(CalWand_ExtraIterations_UpDown.Value))
            ' CInt turns True into -1 and False into 0. RefreshMe's CBool turns any nonzero value
            ' back into True.
            EVaRT_dll_Declarations.CalWand_SetMetricRefinementEnabled(CInt(MetricRefinementEnabled_CheckBox.Checked))
            EVaRT_dll_Declarations.CalWand_SetUpdateUpdatesLensCorrection(CInt(UpdateLensCorrectionToo_CheckBox.Checked))

            'Change Made
            MainForm.RedrawGraphics(0, 0)
            MainForm.RefreshStatusBar()

        Catch ex As Exception
            ' Closes the settings popup before reporting the failure.
            SettingsPopup.Close()
            MessageBox.Show("Error applying changes")
        End Try

    End Sub

    '-------------------------------------------------------------------------
    'Handle KeyDown events
    '-------------------------------------------------------------------------

    Private Sub CalibrationOptions_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If Not Initialized Then
            Return
        End If

        Dim KeyCode As Keys = eventArgs.KeyCode

        'handle keydown events here
        If eventArgs.Modifiers = Keys.Control Then
            If KeyCode = Keys.Tab Then 'CTRL+TAB: traverse the tab pages
                Dim SelIndex As Integer = tbsOptions.SelectedIndex
                ' Wraps around: with 3 tabs, index 2 goes to 0 and any other index goes up by one.
                If SelIndex = tbsOptions.TabCount - 1 Then
                    tbsOptions.SelectedIndex = 0
                Else
                    tbsOptions.SelectedIndex = tbsOptions.SelectedIndex + 1
                End If
            End If
        End If
    End Sub

    '-------------------------------------------------------------------------
    'Change made? Update the capture library
    '-------------------------------------------------------------------------
    Private Sub SendLFrameMeasurements()
        ' All twelve boxes are parsed before the send. If one fails, nothing is sent and RefreshMe
        ' puts the library's values back into the boxes.
        Try
            Measurements(0, 0) = CSng(txtLFrameM1X.Text)
            Measurements(0, 1) = CSng(txtLFrameM1Y.Text)
            Measurements(0, 2) = CSng(txtLFrameM1Z.Text)
            Measurements(1, 0) = CSng(txtLFrameM2X.Text)
            Measurements(1, 1) = CSng(txtLFrameM2Y.Text)
            Measurements(1, 2) = CSng(txtLFrameM2Z.Text)
            Measurements(2, 0) = CSng(txtLFrameM3X.Text)
            Measurements(2, 1) = CSng(txtLFrameM3Y.Text)
            Measurements(2, 2) = CSng(txtLFrameM3Z.Text)
            Measurements(3, 0) = CSng(txtLFrameM4X.Text)
            Measurements(3, 1) = CSng(txtLFrameM4Y.Text)
            Measurements(3, 2) = CSng(txtLFrameM4Z.Text)

            EVaRT_dll_Declarations.CalSeed_SetMeasurements(Measurements)
        Catch Ex As Exception
            RefreshMe()
        End Try
    End Sub

    '-------------------------------------------------------------------------
    'Change the units
    '-------------------------------------------------------------------------
    Private Sub ComboCalibrationUnits_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ComboCalibrationUnits.SelectedIndexChanged

        If Not Initialized Then
            Return
        End If

        ' Ignores the SelectedIndex that RefreshMe sets itself.
        If m_bRefreshing Then
            Return
        End If

        ' Sends the units at once, then RefreshMe reloads every field from the library and the
        ' status bar is refreshed.
        EVaRT_dll_Declarations.Calibration_SetUnits(ComboCalibrationUnits.Text)
        RefreshMe()
        MainForm.RefreshStatusBar()
    End Sub

    '-------------------------------------------------------------------------
    'Up axis changed
    '-------------------------------------------------------------------------
    Private Sub ComboUpAxis_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ComboUpAxis.SelectedIndexChanged

        If Not Initialized Then
            Return
        End If

        If m_bRefreshing Then
            Return
        End If

        ' The picture is updated first, then the library gets the new axis and the whole page is
        ' reloaded.
        RefreshFramePic(ComboUpAxis.SelectedIndex + 1)
        EVaRT_dll_Declarations.Calibration_SetUpAxis(ComboUpAxis.SelectedIndex + 1)
        RefreshMe()
    End Sub

    '-------------------------------------------------------------------------
    'Refresh FramePic based on UpAxis value
    '-------------------------------------------------------------------------
    Private Sub RefreshFramePic(ByVal upAxis As Integer)
        ' Values 0, 1 and 2 choose the X-, Y- and Z-up images; any other value leaves the current
        ' image unchanged.
        Select Case upAxis
            Case 0
                FramePic.Image = My.Resources.calibration_X_UP_from_origin
            Case 1
                FramePic.Image = My.Resources.calibration_Y_UP_from_origin
            Case 2
                FramePic.Image = My.Resources.calibration_Z_UP_from_origin
        End Select
    End Sub

    '-------------------------------------------------------------------------
    'Display Edit Menu.
    '-------------------------------------------------------------------------
    Private Sub EditMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditMenu.Click

        ' Works out whether all selected rows share one focal length and one orientation, so the
        ' edit dialog can be pre-filled.
        Dim bSameFocalLength As Boolean = True
        Dim bSameOrientation As Boolean = True
        Dim CommonFocalLengthValue As Double
        Dim CommonOrientationValue As Integer
        Dim RowCounter As Integer = 0
        Dim CellValue As Double
        Dim iOrientation As Integer

        'Loop through rows, if all rows selected have same value, fill edit dialog with that value.
        For Each ThisRow As DataGridViewRow In DataGridViewCamera.Rows
            'If any cell in the row is selected, check the value
            If ThisRow.Cells(0).Selected Or ThisRow.Cells(1).Selected Or ThisRow.Cells(2).Selected Then
                'Get value of cell item
                CellValue = CDbl(ThisRow.Cells(1).Value)
                ' If no name matches, the loop ends with iOrientation at 4.
                For iOrientation = 0 To 3
                    If CStr(ThisRow.Cells(2).Value) = m_OrientationNames(iOrientation) Then
                        Exit For
                    End If
                Next
                'This is the first selected row so use it as the common value.
                If RowCounter = 0 Then
                    CommonFocalLengthValue = CellValue
                    CommonOrientationValue = iOrientation
                    'If this value is not the same as the common value then set value to Use Current Setting
                Else
                    ' Compares the parsed numbers exactly, so "12.5" and "12.50" count as the
                    ' same.
                    If CellValue <> CommonFocalLengthValue Then
                        bSameFocalLength = False
                    End If
                    If iOrientation <> CommonOrientationValue Then
                        bSameOrientation = False
                    End If
                End If
                'This is a selected row so increment the row counter
                RowCounter = RowCounter + 1
            End If
        Next

        ' If no rows are selected, RowCounter stays 0 and both flags stay True, so the dialog gets
        ' focal length 0 and orientation 0.
        If bSameFocalLength = True Then
            LensAndOrientEditDialog.FocalLength = CommonFocalLengthValue
        Else
            ' Mixed focal lengths are shown as -1; mixed orientations fall back to index 0.
            LensAndOrientEditDialog.FocalLength = -1
        End If

        If bSameOrientation = True Then
            LensAndOrientEditDialog.Orientation = CommonOrientationValue
        Else
            LensAndOrientEditDialog.Orientation = 0
        End If

        If LensAndOrientEditDialog.ShowDialog = DialogResult.OK Then
            CellValue = LensAndOrientEditDialog.FocalLength
            iOrientation = LensAndOrientEditDialog.Orientation
            For Each ThisRow As DataGridViewRow In DataGridViewCamera.Rows
                'If any cell in the row is selected, change the value
                If ThisRow.Cells(0).Selected Or ThisRow.Cells(1).Selected Or ThisRow.Cells(2).Selected Then
                    'Set the value of the cell item
                    If CellValue <> 0 Then
                        ThisRow.Cells(1).Value = CellValue
                        ' The row index is the camera index because RefreshMe fills rows 0 to n-1
                        ' in camera order.
                        EVaRT_dll_Declarations.Calibration_SetFocalLength(ThisRow.Index, CellValue)
                    End If
                    ThisRow.Cells(2).Value = m_OrientationNames(iOrientation)
                    EVaRT_dll_Declarations.Calibration_SetAlternatePositionFlag(ThisRow.Index, iOrientation)
                End If
            Next
            DataGridViewCamera.Invalidate()
        End If

    End Sub

    ''' <summary>
    ''' Click comes after AutoCheck has flipped Checked, so the new state is sent.
    ''' </summary>
    Private Sub MetricRefinementEnabled_CheckBox_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MetricRefinementEnabled_CheckBox.Click

        If Not Initialized Then
            Return
        End If

        If m_bRefreshing Then
            Return
        End If

        EVaRT_dll_Declarations.CalWand_SetMetricRefinementEnabled(CInt(MetricRefinementEnabled_CheckBox.Checked))
    End Sub

    ''' <summary>
    ''' Sends the iteration count whenever the user changes it.
    ''' </summary>
    Private Sub CalWand_ExtraIterations_UpDown_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CalWand_ExtraIterations_UpDown.ValueChanged

        If Not Initialized Then
            Return
        End If

        If m_bRefreshing Then
            Return
        End If

        EVaRT_dll_Declarations.CalWand_SetUnconstrainedIterations(Convert.ToInt32(CalWand_ExtraIterations_UpDown.Value))
    End Sub

    ''' <summary>
    ''' Sends the checkbox state as soon as it is clicked, as the metric refinement checkbox does.
    ''' </summary>
    Private Sub UpdateLensCorrectionToo_CheckBox_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UpdateLensCorrectionToo_CheckBox.Click

        If Not Initialized Then
            Return
        End If

        If m_bRefreshing Then
            Return
        End If

        EVaRT_dll_Declarations.CalWand_SetUpdateUpdatesLensCorrection(CInt(UpdateLensCorrectionToo_CheckBox.Checked))
    End Sub

    Private Sub HelpButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Opens the help topic for this page in an RTFPopup.
        Dim poptextdialog As New RTFPopup

        poptextdialog.LoadOrPop("Calibration Details (Settings)", "CalibrationDetails")
    End Sub

    ''' <summary>
    ''' One handler for all three boxes. All three are read again whichever one changed, so the
    ''' library always gets the full set.
    ''' </summary>
    Private Sub txtLFrameOffsetX_Change(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLFrameOffsetZ.Change, txtLFrameOffsetY.Change, txtLFrameOffsetX.Change
        fOffsets(0) = CSng(txtLFrameOffsetX.Text)
        fOffsets(1) = CSng(txtLFrameOffsetY.Text)
        fOffsets(2) = CSng(txtLFrameOffsetZ.Text)
        fOffsets(3) = 0
        fOffsets(4) = 0
        fOffsets(5) = 0

        EVaRT_dll_Declarations.Calibration_SetOffsets(fOffsets)
    End Sub

    ''' <summary>
    ''' Sends all six bounds, then asks for a 3D redraw so the new volume is drawn.
    ''' </summary>
    Private Sub txtVolumeXMin_Change(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtVolumeZMin.Change, txtVolumeZMax.Change, txtVolumeYMin.Change, txtVolumeYMax.Change, txtVolumeXMin.Change, txtVolumeXMax.Change

        fCaptureVolume(0) = CSng(txtVolumeXMin.Text)
        fCaptureVolume(1) = CSng(txtVolumeXMax.Text)
        fCaptureVolume(2) = CSng(txtVolumeYMin.Text)
        fCaptureVolume(3) = CSng(txtVolumeYMax.Text)
        fCaptureVolume(4) = CSng(txtVolumeZMin.Text)
        fCaptureVolume(5) = CSng(txtVolumeZMax.Text)

        EVaRT_dll_Declarations.Calibration_SetSpaceBounds(fCaptureVolume)
        EVaRT_dll_Declarations.MainDisplay_RequestRedrawType(TYPE_3D)
    End Sub

    ''' <summary>
    ''' The grid reuses its editing controls from cell to cell. Removing each handler before adding
    ''' it stops it from being attached twice and firing twice.
    ''' </summary>
    Private Sub DataGridViewCamera_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles DataGridViewCamera.EditingControlShowing
        If DataGridViewCamera.CurrentCell.OwningColumn Is ColumnFocalLength Then
            'Remove existing events, then add them.
            RemoveHandler CType(e.Control, TextBox).TextChanged, AddressOf FocusTextChanged
            RemoveHandler CType(e.Control, TextBox).KeyPress, AddressOf FocusKeyPress
            AddHandler CType(e.Control, TextBox).TextChanged, AddressOf FocusTextChanged
            AddHandler CType(e.Control, TextBox).KeyPress, AddressOf FocusKeyPress
        ElseIf DataGridViewCamera.CurrentCell.OwningColumn Is ColumnPositioning Then
            'Remove existing events, then add them.
            RemoveHandler CType(e.Control, ComboBox).SelectedIndexChanged, AddressOf OrientationIndexChanged
            AddHandler CType(e.Control, ComboBox).SelectedIndexChanged, AddressOf OrientationIndexChanged
        End If
    End Sub

    Private Sub FocusTextChanged(ByVal Sender As Object, ByVal e As System.EventArgs)
        ' The current row index is the 0-based camera index.
        Dim iCheck As Integer = DataGridViewCamera.CurrentCell.RowIndex 'Row index is index of integer cameras (0 based)

        ' Each text change is sent straight away. Text that will not parse, such as an empty box,
        ' makes CDbl throw, and RefreshMe then puts the library values back in the grid.
        Try
            EVaRT_dll_Declarations.Calibration_SetFocalLength(iCheck, CDbl(CType(Sender, TextBox).Text))
        Catch ex As Exception
            'Must have sent an invalid value, change things back
            RefreshMe()
        End Try
    End Sub

    Private Sub FocusKeyPress(ByVal Sender As Object, ByVal KeyArgs As System.Windows.Forms.KeyPressEventArgs)
        Dim cTb As TextBox = CType(Sender, TextBox)

        'Allow digits and a single decimal point.  Handled = True skips the keypress
        If Char.IsDigit(KeyArgs.KeyChar) Then
            KeyArgs.Handled = False
        ElseIf KeyArgs.KeyChar = "."c AndAlso (Not cTb.Text.Contains(".")) Then
            KeyArgs.Handled = False
        Else
            KeyArgs.Handled = True
        End If

    End Sub

    ''' <summary>
    ''' The warning appears once per refresh cycle, because msgBoxReturn stays nonzero until
    ''' RefreshMe resets it. The chosen name is then turned into its index and sent for the current
    ''' row.
    ''' </summary>
    Public Sub OrientationIndexChanged(ByVal Sender As System.Object, ByVal Args As System.EventArgs)
        If msgBoxReturn = 0 Then
            msgBoxReturn = MsgBox("Changing this value will invalidate the system calibration." & vbCrLf & "A new calibration will need to be performed.", MsgBoxStyle.OkOnly, My.Resources.strConfirmSystemChange)
        End If

        For Idx As Integer = 0 To 3
            ' With no selection nothing is matched and no flag is sent.
            If Not CType(Sender, ComboBox).SelectedItem Is Nothing Then
                If CType(Sender, ComboBox).SelectedItem.ToString = m_OrientationNames(Idx) Then
                    EVaRT_dll_Declarations.Calibration_SetAlternatePositionFlag(DataGridViewCamera.CurrentCell.RowIndex, Idx)
                    Exit For
                End If
            End If
        Next
    End Sub

    Private Sub txtFrame_Change(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLFrameM4X.Change, txtLFrameM4Y.Change, txtLFrameM4Z.Change, txtLFrameM3X.Change, txtLFrameM3Y.Change, txtLFrameM3Z.Change, txtLFrameM2X.Change, txtLFrameM2Y.Change, txtLFrameM2Z.Change, txtLFrameM1X.Change, txtLFrameM1Y.Change, txtLFrameM1Z.Change
        ' Any change in one of the twelve boxes sends all twelve.
        SendLFrameMeasurements()
    End Sub

    ''' <summary>
    ''' Reads zoom lens focal lengths from connected cameras into the grid. Only the grid cells
    ''' change here; the library gets them when ApplyChanges reads the grid.
    ''' </summary>
    Private Sub btnGetFocalLengths_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnGetFocalLengths.Click
        Dim nNumCameras As Integer
        Dim camsUpdated As List(Of Integer)
        Dim iCheck As Integer
        Dim sCapabilities As DataTypes.sCameraCapabilities
        Dim uHasZoom As UInteger
        Dim uHasFocus As UInteger
        Dim uHasAperture As UInteger
        Dim uHasOptical As UInteger
        Dim uHasND As UInteger
        Dim uSelectedFocalLength As UInteger
        Dim sMsg As String

        ' Works only when the collection source is SOURCE_E1; otherwise the user gets a message
        ' and nothing else happens.
        If g_iCollectionSource <> SOURCE_E1 Then
            MsgBox("Cortex must be connected to cameras to use this feature", MsgBoxStyle.OkOnly, Nothing)
        Else

            nNumCameras = EVaRT_dll_Declarations.Project_GetNumberOfCameras

            camsUpdated = New List(Of Integer)
            For iCheck = 0 To nNumCameras - 1

                EVaRT_dll_Declarations.Camera_GetCapabilities(iCheck, sCapabilities)

                ' A camera is updated only if it reports focus control, the lens query returns 0
                ' and the zoom flag is 1.
                If sCapabilities.bFocusControl <> 0 Then
                    If EVaRT_dll_Declarations.Condor_GetLensInfo(iCheck, uSelectedFocalLength, uHasZoom, uHasFocus, uHasAperture, uHasOptical, uHasND) = 0 Then
                        If uHasZoom = 1 Then
                            ' The focal length is a UInteger, so "F2" only adds decimals, for
                            ' example 35 becomes "35.00".
                            DataGridViewCamera.Rows(iCheck).Cells(1).Value = uSelectedFocalLength.ToString("F2")
                            camsUpdated.Add(iCheck)
                        End If
                    End If
                End If


            Next

            ' Lists 1-based camera numbers, so cameras 0 and 2 give "Updated Cameras: 1, 3". Each
            ' id comes from the loop only once, so only the first one has no comma before it.
            If camsUpdated.Count > 0 Then
                sMsg = "Updated Cameras: "
                For Each camId As Integer In camsUpdated
                    If camId <> camsUpdated(0) Then
                        sMsg = sMsg & ", "
                    End If
                    sMsg = sMsg & CStr(camId + 1)
                Next

                MsgBox(sMsg, MsgBoxStyle.OkOnly, Nothing)
            Else
                MsgBox("No cameras were updated", MsgBoxStyle.OkOnly, Nothing)
            End If
        End If

    End Sub

End Class
