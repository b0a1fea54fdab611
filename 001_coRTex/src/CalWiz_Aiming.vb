Option Compare Text
Imports System.Threading
Class CalWiz_Aiming
    Inherits WizardPage_Base

    Private m_CB As ComboBox             ' Combo Box
    Private m_bStopWatching As Boolean   ' True to stop watching for the orientation combo box to appear
    Private m_bWatching As Boolean = False ' True while a watcher thread is running
    Private m_iCamera As Integer         ' The index of the camera that is currently being edited
    Private m_bIsOpen As Boolean = False ' Is the Aiming page currently open?
    Private msgBoxReturn As MsgBoxResult = 0
    ''' <summary>
    ''' Indexed by the orientation flag 0 to 3. The order must match the items added to
    ''' ColumnPositioning in New, because UpdateOrientation maps the combo text back to a flag by
    ''' position. Option Compare Text makes that match case-insensitive.
    ''' </summary>
    Private Shared m_OrientationNames() As String = {My.Resources.strUpright,
                                                     My.Resources.strUpsideDown,
                                                     My.Resources.strLeaningLeft,
                                                     My.Resources.strLeaningRight}

    Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Refresh whenever the selected cameras change
        coRTex.Events.SelectedCamerasChangedSubscribe(Sub() RefreshMe(0))

        ' Add any initialization after the InitializeComponent() call.
        ColumnPositioning.Items.AddRange(New Object() {My.Resources.strUpright,
                                                       My.Resources.strUpsideDown,
                                                       My.Resources.strLeaningLeft,
                                                       My.Resources.strLeaningRight})

    End Sub

#Region "Inherited"
    Public Overrides Function Title() As String
        Return My.Resources.strCameraAiming
    End Function

    Public Overrides Sub DoOpen(Optional iDirection As Integer = +1)
        RefreshMe()
        ' Activation is set on open and cleared in DoClose; keep the two paired.
        CalSeed_SetActivation(1)
        m_bIsOpen = True : SetFinish(True)
    End Sub

    Public Overrides Sub DoClose()
        CalSeed_SetActivation(0)
        m_bIsOpen = False
    End Sub

    ' SubFuntion that refreshes this page.
    Public Overrides Sub RefreshMe(Optional Reason As Integer = 0)
        Try
            Dim NumberOfCameras As Integer = Project_GetNumberOfCameras()

            ' Rows must exist before the loop below writes to Item(column, row).
            DataGridView_Cameras.RowCount = NumberOfCameras  'Row Count Must be set here for correct zoom

            ' Update the grid for the cameras
            Dim iCamera, iOrientation As Integer
            Dim dFocalLength As Double
            For iCamera = 0 To (NumberOfCameras - 1)
                ' Get the information for the current camera
                DataGridView_Cameras.Item(0, iCamera).Value = CStr(iCamera + 1)
                dFocalLength = Calibration_GetFocalLength(iCamera)
                DataGridView_Cameras.Item(1, iCamera).Value = dFocalLength.ToString("F2")

                ' 0=normal, 1=upside down, 2=on its left side, 3=on its right side
                iOrientation = Calibration_GetAlternatePositionFlag(iCamera)
                ' A flag outside 0 to 3 throws here. The error is shown by the Catch, and the rows
                ' after it stay unfilled.
                DataGridView_Cameras.Item(2, iCamera).Value = m_OrientationNames(iOrientation)

            Next iCamera

            ' Unselect the previously selected camera (if any)
            DataGridView_Cameras.ClearSelection()

            ' Highlight the row for the currently selected camera (if any)
            Dim iSelectedCamera As Integer = GetSelectedCamera()
            ' A value of -1 means no camera is selected.
            If (iSelectedCamera <> -1) Then
                DataGridView_Cameras.Rows(iSelectedCamera).Selected = True
                Grid_EnsureRowIsVisible(DataGridView_Cameras, iSelectedCamera)
            End If

            ' Reset msgBoxReturn
            msgBoxReturn = 0

        Catch ex As Exception
            MessageBox.Show(My.Resources.strCalWizCleanExceptionRefreshMe & " " & ex.ToString())
        End Try
    End Sub
#End Region

#Region "Refreshmes Subfunctions"
    ' Make sure that a mofified row is visible in a datagrid view.
    ' If no rows are visible, nothing is done.
    ' If rows are visible, then the minimum scrolling is done to make
    '    it visible.
    Sub Grid_EnsureRowIsVisible(ByRef Grid As MyDataGridView, iSelected As Integer)
        Dim iFirstRow As Integer = Grid.FirstDisplayedScrollingRowIndex
        Dim iCount As Integer = Grid.DisplayedRowCount(False)
        Dim iLastRow As Integer = iFirstRow + iCount - 1

        ' FirstDisplayedScrollingRowIndex is -1 when nothing is displayed, so the count is checked
        ' first.
        If (iCount > 0) Then
            If (iFirstRow > iSelected) Then
                Grid.FirstDisplayedScrollingRowIndex = iSelected
            ElseIf (iLastRow < iSelected) Then
                ' If rows 10 to 14 are shown and row 17 is selected, the first row becomes 10 + 17
                ' - 14 = 13, so rows 13 to 17 are shown.
                Grid.FirstDisplayedScrollingRowIndex = iFirstRow + iSelected - iLastRow
            End If
        End If
    End Sub

    Private Sub DataGridView_Cameras_CellBeginEdit(sender As Object, e As DataGridViewCellCancelEventArgs) Handles DataGridView_Cameras.CellBeginEdit
        GetKeyboardFocus(DataGridView_Cameras)

        ' MsgBox with OK only never returns 0, so the warning appears once until RefreshMe resets
        ' it.
        If msgBoxReturn = 0 Then
            msgBoxReturn = MsgBox("Changing this value will invalidate the system calibration." & vbCrLf & "A new calibration will need to be performed.", vbOKOnly, My.Resources.strConfirmSystemChange)
        End If

        ' Kept for the DropDownClosed handler, which gets no row information.
        m_iCamera = e.RowIndex
        ' Start watching for the position combo box to appear.
        If (e.ColumnIndex = 2) Then StartWatchingForChange()
    End Sub

    Private Sub DataGridView_Cameras_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView_Cameras.CellEndEdit
        ReleaseKeyboardFocus()
        Dim iCamera As Integer = e.RowIndex
        Dim dFocalLength As Double
        If (e.ColumnIndex = 1) Then
            Try
                ' Converting the cell value to Double throws on non-numeric text. The stored focal
                ' length is then restored and nothing is written.
                dFocalLength = DataGridView_Cameras.Item(1, iCamera).Value
            Catch ex As Exception
                dFocalLength = Calibration_GetFocalLength(iCamera)
                DataGridView_Cameras.Item(1, iCamera).Value = dFocalLength.ToString("F2")
                Return
            End Try
            Calibration_SetFocalLength(iCamera, DataGridView_Cameras.Item(1, iCamera).Value)
        End If
    End Sub

    ' Does the bulk of the work for UpdateOrientation.
    Private Sub UpdateOrientation_Handler(sender As Object, e As EventArgs)
        UpdateOrientation(m_CB.Text)
    End Sub

    ' Write the orientation to SL, then refresh the position field.
    Private Sub UpdateOrientation(OrientationName As String)
        Dim iOrientation As Integer
        For iOrientation = 0 To 3
            If (OrientationName = m_OrientationNames(iOrientation)) Then
                ' A matching name is written without refreshing. Only unmatched text reloads the
                ' grid from the stored values.
                Calibration_SetAlternatePositionFlag(m_iCamera, iOrientation)
                Return
            End If
        Next iOrientation

        ' If we get here, something went wrong
        RefreshMe()
    End Sub

    ' Starts a thread which will watch for the combo box to appear,
    ' and will attach an event watcher for the changes.
    Private Sub StartWatchingForChange()
        ' Once m_CB holds the editing control, no further watcher is started, and the handler
        ' attached earlier stays on that control.
        If Not IsNothing(m_CB) Then Return
        If m_bWatching Then Return
        Try
            m_bWatching = True
            Dim RegThread As New Thread(AddressOf WatchForChange_ThreadFunc)
            RegThread.Start()
        Catch ex As Exception
            m_bWatching = False
        End Try
    End Sub

    ' Thread function to watch for the combo box to appear and attach an event
    ' to catch value changes.
    Private Sub WatchForChange_ThreadFunc()
        m_bStopWatching = False
        m_CB = Nothing
        ' Infinite loops are bad, but this loop is short lived. It waits
        ' for the combo box to be created and registers the event watcher.
        Do Until m_bStopWatching
            ' Currently nothing to tell when box has been created.
            If (IsNothing(m_CB)) Then
                ' Only started for column 2, so the editing control is taken as the combo box. It
                ' is Nothing until the control is shown.
                m_CB = CType(DataGridView_Cameras.Invoke(New Func(Of Control)(Function() DataGridView_Cameras.EditingControl)), ComboBox)
                If (IsNothing(m_CB)) Then
                    Sleep(1)
                Else
                    ' DropDownClosed also fires when the selection did not change, which rewrites
                    ' the same flag.
                    DataGridView_Cameras.Invoke(New MethodInvoker(Sub() AddHandler m_CB.DropDownClosed, AddressOf UpdateOrientation_Handler))
                    m_bWatching = False
                    Exit Sub
                End If
            End If
        Loop
    End Sub
#End Region

End Class
