''' <summary>
''' Keeps a working copy of up to 50 force plate records and the noise filter settings, both read
''' from native configuration functions, and sends them back only when Apply or OK is pressed.
''' LoadFromDLL marshals the native array into m_ForcePlates, fills the filter controls, rebuilds
''' the grid and clears every status. After that, the grid buttons, the filter controls and the
''' shared ForcePlateEditor's Edited event report edits through the Flag routines, which set a
''' per-plate status (index -1 stands for the filter group) and update the grid's marker column or
''' the group caption. LoadIntoDLL compacts out plates marked Removed, writes plates and filters,
''' then clears the statuses again. The digital plates menu and compatibility scaling bypass this
''' and apply at once.
''' </summary>
Friend Class ForcePlateConfigPopup

    ''' <summary>
    ''' The status decides the grid marker and what LoadIntoDLL does. Removed plates stay in both
    ''' arrays and in the grid until changes are applied.
    ''' </summary>
    Enum ForcePlateStatus
        Unchanged
        Changed
        Added
        Removed
    End Enum

    ''' <summary>
    ''' Indices 0 to 49 give a capacity of 50, matching the 50-struct native buffers allocated for
    ''' every transfer. Only the first m_NumPlates entries are live, and slots past that may hold
    ''' stale data.
    ''' </summary>
    Private m_ForcePlates(49) As sForcePlate
    ''' <summary>
    ''' Parallel to m_ForcePlates, with the same index for the same plate.
    ''' </summary>
    Private m_PlateStatus(49) As ForcePlateStatus
    Private m_NumPlates As Integer = 0

    ''' <summary>
    ''' Pending-change flag for the filter group, which the Flag routines address as plate index -1.
    ''' </summary>
    Private m_bFiltersChanged As Boolean = False
    Private m_bUpdating As Boolean = False

    Private m_fInputToUser As Double
    ''' <summary>
    ''' One editor instance is reused for every plate. Its Edited event is wired once in New.
    ''' </summary>
    Private m_Popup As New ForcePlateEditor

    Sub New()
        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        AddHandler m_Popup.Edited, AddressOf Popup_Edited

        ' Translate
        m_txtForceThreshold.LabelText = My.Resources.strForceThresholdLabel
        m_txtCOPMargin.LabelText = My.Resources.strMarginCalUnits
        m_txtMergeDistance.LabelText = My.Resources.strDistanceCalUnits

    End Sub

    ''' <summary>
    ''' Reloads from the native side each time the form is loaded or popped, so unapplied local
    ''' edits are discarded. Assigning Checked raises CheckedChanged, which writes the value
    ''' straight back and updates the checkbox text.
    ''' </summary>
    Protected Overrides Sub RefreshForLoadOrPop()
        LoadFromDLL()
        CompatibilityScalingCheckBox.Checked = ForcePlates_GetCompatibilityScaleMode()
    End Sub

#Region "Load/save"

    Private Sub LoadFromDLL()
        Try
            ' The buffer holds 50 structs, the same capacity as the local arrays, and m_NumPlates
            ' is handed to the call alongside it.
            Dim ppData As IntPtr = AllocateMemoryForStructArray(Of sForcePlate)(50)
            Dim result As Integer = ForcePlates_GetCurrentConfiguration(ppData, m_NumPlates)
            ' On a nonzero result the buffer is released and the grid and statuses are left as
            ' they were.
            If result <> 0 Then
                MsgBox("Error loading force plate data.", MsgBoxStyle.OkOnly, Nothing)
                FreeMemory(ppData)
                Exit Sub
            End If
            FillStructArrayFromIntPtr(m_ForcePlates, ppData)
            FreeMemory(ppData)

            ' The Kyowa calibration button is shown only when Kyowa_Exists is true.
            m_CalKyowaButton.Visible = (Kyowa_Exists)

            ReadFiltersFromDLL()
            RefreshPlatesGrid()

            ' Runs after the grid rebuild, so UpdateListStatus finds a row for every index. It
            ' also runs after ReadFiltersFromDLL, so any filter flag raised while the controls
            ' were filled is cleared.
            FlagAllUnchanged()
        Catch ex As Exception
            MsgBox("Error loading config from DLL: " & ex.Message, MsgBoxStyle.OkOnly, Nothing)
            m_CalKyowaButton.Visible = False
        End Try
    End Sub

    ''' <summary>
    ''' Commits the working copy. Plates marked Removed are compacted out, then plates are sent,
    ''' then filters, and the form is rebuilt from the result.
    ''' </summary>
    Private Sub LoadIntoDLL()
        m_CalKyowaButton.Visible = False


        ' Snapshot of arrays and count. If the native side rejects the configuration, the user's
        ' pending edits, including Removed marks, can be restored for another try.
        Dim savedPlates As sForcePlate() = DirectCast(m_ForcePlates.Clone(), sForcePlate())
        Dim savedStatus As ForcePlateStatus() = DirectCast(m_PlateStatus.Clone(), ForcePlateStatus())
        Dim savedNumPlates As Integer = m_NumPlates

        Dim numDeleted As Integer = 0
        ' Walks backwards and shifts later entries down over each removed one. With plates A B C D
        ' and B, C removed: at i=2, D moves to 2, giving A B D D. At i=1, the entries move down to
        ' give A D D D. The count becomes 4-2=2, leaving A D.
        For i As Integer = m_NumPlates - 1 To 0 Step -1
            If m_PlateStatus(i) = ForcePlateStatus.Removed Then
                numDeleted += 1
                For j As Integer = i To m_NumPlates - 2
                    m_ForcePlates(j) = m_ForcePlates(j + 1)
                    m_PlateStatus(j) = m_PlateStatus(j + 1)
                Next
            End If
        Next
        ' The count is reduced once after the loop. Slots from the new count upward keep leftover
        ' copies, which are ignored.
        m_NumPlates -= numDeleted


        ' All 50 slots are copied out, and the count tells the callee how many are meaningful.
        Dim pMem As IntPtr = AllocateMemoryForStructArray(Of sForcePlate)(50)
        FillIntPtrFromStructArray(pMem, m_ForcePlates)
        Dim result As Integer = ForcePlates_SetCurrentConfiguration(pMem, m_NumPlates)
        FreeMemory(pMem)

        ' The grid has not been rebuilt yet, so restoring the snapshot brings back exactly what
        ' the grid still shows.
        If result <> 0 Then
            MsgBox("Error applying force plate configuration.", MsgBoxStyle.OkOnly, Nothing)
            m_ForcePlates = savedPlates
            m_PlateStatus = savedStatus
            m_NumPlates = savedNumPlates
            m_CalKyowaButton.Visible = (Kyowa_Exists)
            Exit Sub
        End If

        FlagUnchanged(-1)

        m_CalKyowaButton.Visible = (Kyowa_Exists)

        ' Filters are sent only after the plates are accepted, so a rejected plate configuration
        ' leaves the native filter settings untouched.
        SendFiltersToDLL()

        ' Runs while the grid still has its pre-apply rows, which are at least as many as the
        ' compacted count, so every row index it touches exists. The rebuild that follows drops
        ' the removed rows.
        FlagAllUnchanged()
        MainForm.RedrawGraphics(0, 0)
        RefreshPlatesGrid()

        m_Popup.EditsApplied()

    End Sub

    ''' <summary>
    ''' Filling the controls may raise their change events. LoadFromDLL clears the resulting filter
    ''' flag afterwards.
    ''' </summary>
    Private Sub ReadFiltersFromDLL()
        m_cbUseThreshold.Checked = ForcePlates_GetUseThreshold
        m_txtForceThreshold.SetInput(ForcePlates_GetThreshold)

        m_cbOnPlate.Checked = ForcePlates_GetCheckOnPlate
        m_txtCOPMargin.SetInput(ForcePlates_GetCheckOnPlateMargin)

        m_cbMergeIsEnabled.Checked = ForcePlates_GetMergeIsEnabled
        m_txtMergeDistance.SetInput(ForcePlates_GetMergeDistance)

        AttachedSteps_CheckBox.Checked = ForcePlates_GetUsingSteps
        ' The digital plates item is read here but is not part of SendFiltersToDLL. Its click
        ' handler applies it immediately.
        mnuDigitalPlatesEnabled.Checked = ForcePlates_GetDigitalPlatesEnabled
    End Sub

    Private Sub SendFiltersToDLL()
        ForcePlates_SetUseThreshold(m_cbUseThreshold.Checked)
        ForcePlates_SetThreshold(m_txtForceThreshold.Input)

        ForcePlates_SetCheckOnPlate(m_cbOnPlate.Checked)
        ForcePlates_SetCheckOnPlateMargin(m_txtCOPMargin.Input)

        ForcePlates_SetMergeIsEnabled(m_cbMergeIsEnabled.Checked)
        ' Merge distance is narrowed to Single. The other inputs are passed as they are.
        ForcePlates_SetMergeDistance(CType(m_txtMergeDistance.Input, Single))

        ForcePlates_SetUsingSteps(AttachedSteps_CheckBox.Checked)
    End Sub


#End Region

#Region "Flagging"

    ''' <summary>
    ''' Rows are added empty and filled by UpdatePlatesGrid. The row count must reach m_NumPlates
    ''' before any status update addresses those indices.
    ''' </summary>
    Private Sub RefreshPlatesGrid()
        m_PlateGrid.Rows.Clear()
        Dim i As Integer
        For i = 0 To m_NumPlates - 1
            Dim iRow As Integer = m_PlateGrid.Rows.Add()
        Next i

        UpdatePlatesGrid()
    End Sub

    Private Sub UpdatePlatesGrid()
        ' Updates the order and status of force plates in the plates grid
        For i As Integer = 0 To m_NumPlates - 1
            ' User list index
            m_PlateGrid.Rows(i).Cells(0).Value = GetStatusMod(m_PlateStatus(i))
            ' One-based plate number taken from the array position, so numbers shift after removed
            ' plates are compacted out.
            m_PlateGrid.Rows(i).Cells(1).Value = i + 1
            m_PlateGrid.Rows(i).Cells(2).Value = GetEnumDescription(m_ForcePlates(i).Type)
        Next i
    End Sub

    ''' <summary>
    ''' Resets a slot in place before it is reused, because slots past the count may hold a leftover
    ''' plate.
    ''' </summary>
    Private Sub ClearPlate(ByRef Plate As sForcePlate)
        Dim i As Integer

        For i = 0 To Plate.SerialNumber.Length - 1
            Plate.SerialNumber(i) = vbNullChar
        Next i

        Plate.ScaleFactor = 1
        Plate.Width = 0
        Plate.Length = 0

        Dim j As Integer
        ' The 12x12 calibration matrix is stored flat, row by row, at i*12+j, so row 2, column 3
        ' is element 27.
        For i = 0 To 11
            For j = 0 To 11
                Plate.CalibrationMatrix(i * 12 + j) = 0
            Next j
        Next i

        For i = 0 To 2
            Plate.ElectricalOrigin(i) = 0
            Plate.Position(i) = 0
            Plate.AttachedPositionOffset(i) = 0
            For j = 0 To 2
                Plate.Orientation(3 * i + j) = 0
                ' Orientation is zeroed, while the attached orientation offset becomes the 3x3
                ' identity: elements 0, 4 and 8 are 1.
                Plate.AttachedOrientationOffset(3 * i + j) = If(i = j, 1.0, 0.0)
            Next j
        Next i
        Plate.AttachedToObject = False
        ' Together with AttachedToObject False, -1 leaves the plate bound to no object or segment.
        Plate.AttachedObjectIndex = -1
        Plate.AttachedSegmentIndex = -1

    End Sub

    Private Function GetStatusMod(ByVal status As ForcePlateStatus) As String
        Select Case status
            Case ForcePlateStatus.Added : Return "(+)"
            Case ForcePlateStatus.Changed : Return "(*)"
            Case ForcePlateStatus.Removed : Return "(-)"
            Case ForcePlateStatus.Unchanged : Return ""
        End Select
        Return ""
    End Function

    Private Sub FlagAdded(ByVal iPlate As Integer)
        m_PlateStatus(iPlate) = ForcePlateStatus.Added
        UpdateListStatus(iPlate)
    End Sub

    Private Sub FlagRemoval(ByVal iPlate As Integer)
        m_PlateStatus(iPlate) = ForcePlateStatus.Removed
        UpdateListStatus(iPlate)
    End Sub

    ''' <summary>
    ''' Index -1 sets the filter flag. For a plate, Added and Removed outrank Changed, so editing a
    ''' new plate keeps its "(+)" marker.
    ''' </summary>
    Private Sub FlagChanged(ByVal iPlate As Integer)
        If m_bUpdating Then Return
        If iPlate < 0 Then
            m_bFiltersChanged = True
        Else
            Select Case m_PlateStatus(iPlate)
                Case ForcePlateStatus.Changed, ForcePlateStatus.Added, ForcePlateStatus.Removed
                ' Don't override these statuses with changed
            Case Else
                m_PlateStatus(iPlate) = ForcePlateStatus.Changed
            End Select
        End If
        UpdateListStatus(iPlate)
    End Sub

    Private Sub FlagUnchanged(ByVal iPlate As Integer)
        If iPlate < 0 Then
            m_bFiltersChanged = False
        Else
            m_PlateStatus(iPlate) = ForcePlateStatus.Unchanged
        End If
        UpdateListStatus(iPlate)
    End Sub

    Private Sub FlagAllUnchanged()
        FlagUnchanged(-1)
        For i As Integer = 0 To m_NumPlates - 1
            FlagUnchanged(i)
        Next
    End Sub

    ''' <summary>
    ''' For -1, the group caption gets a trailing asterisk while filters are pending. Otherwise the
    ''' marker cell of that row is rewritten, so the row must already exist.
    ''' </summary>
    Private Sub UpdateListStatus(ByVal iPlate As Integer)
        If iPlate < 0 Then
            If m_bFiltersChanged Then
                m_gbNoiseFilters.Text = My.Resources.strNoiseFilters & "*"
            Else
                m_gbNoiseFilters.Text = My.Resources.strNoiseFilters
            End If
        Else
            m_PlateGrid.Rows(iPlate).Cells(0).Value = GetStatusMod(m_PlateStatus(iPlate))
            m_PlateGrid.Refresh()
        End If
    End Sub

#End Region

#Region "Input Handling"

    ''' <summary>
    ''' True when the filter flag is set or any live plate is not Unchanged, including plates only
    ''' marked Removed.
    ''' </summary>
    Private Function ChangesPending() As Boolean
        If m_bFiltersChanged Then Return True
        For i As Integer = 0 To m_NumPlates - 1
            If m_PlateStatus(i) <> ForcePlateStatus.Unchanged Then Return True
        Next
        Return False
    End Function

    Private Sub ApplyChanges()
        ' Skips the native round trip entirely when nothing is pending.
        If Not ChangesPending() Then Exit Sub
        LoadIntoDLL()
    End Sub

    Private Sub ForcePlateConfigPopup_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        HandleClosing = False
    End Sub

    Private Sub ForcePlateConfigPopup_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' A user close is cancelled and the form is only hidden below, so it and its editor can be
        ' shown again. Answering No leaves the form open with its edits. Me.Close from OK and
        ' Cancel also passes through here.
        If e.CloseReason = CloseReason.UserClosing Then e.Cancel = True
        If ChangesPending Then
            Dim MsgBoxResult As Microsoft.VisualBasic.MsgBoxResult = MsgBox("Changes have been made to the force plate configuration" & vbNewLine & "These will be lost. Are you sure to wish to close?", MsgBoxStyle.YesNo, Nothing)
            If MsgBoxResult = MsgBoxResult.No Then Exit Sub
        End If

        m_Popup.Hide()
        ' Statuses are cleared but the edited data stays. The next RefreshForLoadOrPop replaces it
        ' from the native side.
        FlagAllUnchanged()
        MyBase.Visible = False
    End Sub
    Private Sub m_AddButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles m_AddButton.Click
        ' The new plate takes the first free slot, is cleared and typed Kistler, and the grid is
        ' rebuilt before FlagAdded so its row exists. The editor then opens on it.
        ClearPlate(m_ForcePlates(m_NumPlates))
        m_ForcePlates(m_NumPlates).Type = DLLForcePlateType.Kistler
        m_NumPlates += 1
        RefreshPlatesGrid()
        FlagAdded(m_NumPlates - 1)
        OpenEditPopup(m_NumPlates - 1)
    End Sub

    ''' <summary>
    ''' Only the first selected row is marked. The plate stays in the arrays and the grid with "(-)"
    ''' until applied.
    ''' </summary>
    Private Sub m_RemoveButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles m_RemoveButton.Click
        If m_PlateGrid.SelectedRows.Count = 0 Then Exit Sub

        Dim i As Integer = m_PlateGrid.SelectedRows(0).Index
        FlagRemoval(i)
    End Sub

    Private Sub m_OKButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles m_OKButton.Click

        ' Refused while recording, so no configuration is sent. Cancel and close still work.
        If Recording_IsStarted Then
            MsgBox("You can not change the force plate configuration while recording.", MsgBoxStyle.OkOnly, Nothing)
            Exit Sub
        End If

        ApplyChanges()
        ' If the apply failed, changes are still pending and closing asks for confirmation.
        Me.Close()
    End Sub

    Private Sub m_CancelButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles m_CancelButton.Click
        Me.Close()
    End Sub

    Private Sub m_ApplyButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles m_ApplyButton.Click
        If Recording_IsStarted Then
            MsgBox("You can not change the force plate configuration while recording.", MsgBoxStyle.OkOnly, Nothing)
            Exit Sub
        End If
        ApplyChanges()
    End Sub

    Private Sub RefreshToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RefreshToolStripMenuItem.Click
        If ChangesPending() Then
            Dim msgResult As MsgBoxResult = MsgBox("You have made changes to this configuration." & vbNewLine & _
                                                  "Reloading will cause these to be lost." & vbNewLine & _
                                                  "Do you wish to continue?", MsgBoxStyle.YesNo, Nothing)
            If msgResult = MsgBoxResult.No Then Exit Sub
        End If
        ' LoadFromDLL clears every status, so no stale markers remain.
        LoadFromDLL()
    End Sub

    Private Sub ImportForceplacalToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImportForceplacalToolStripMenuItem.Click
        If ChangesPending() Then
            Dim msgResult As MsgBoxResult = MsgBox("You have made changes to this configuration. Importing a" & vbNewLine & _
                                                  "forcepla.cal file will discard these changes." & vbNewLine & _
                                                    "Do you wish to continue?", MsgBoxStyle.YesNo, Nothing)
            If msgResult = MsgBoxResult.No Then Exit Sub
        End If

        m_ForceplaCalImportDialog.InitialDirectory = CurDir()
        m_ForceplaCalImportDialog.FileName = "forcepla.cal"
        Dim result As DialogResult = m_ForceplaCalImportDialog.ShowDialog(Me)
        If result <> DialogResult.OK Then Exit Sub


        ' Imported plates replace the whole working copy, and the count comes from the same call.
        ' All are marked Added so that the next apply sends them.
        Dim ppData As IntPtr = AllocateMemoryForStructArray(Of sForcePlate)(50)
        ForcePlates_ReadForceplaCalFile(m_ForceplaCalImportDialog.FileName, ppData, m_NumPlates)
        FillStructArrayFromIntPtr(m_ForcePlates, ppData)
        FreeMemory(ppData)

        For i As Integer = 0 To m_NumPlates - 1
            m_PlateStatus(i) = ForcePlateStatus.Added
        Next
        RefreshPlatesGrid()
    End Sub

    Private Sub ExportForceplacalToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportForceplacalToolStripMenuItem.Click
        If ChangesPending Then
            ' The live working array is exported as it stands. Plates marked Removed are still
            ' inside the count and go into the file as well.
            Dim MsgBoxResult As Microsoft.VisualBasic.MsgBoxResult = MsgBox("You have made unapplied changes to this configuration." & vbNewLine & "These changes will be included in the export.", MsgBoxStyle.OkCancel, Nothing)
            If MsgBoxResult = MsgBoxResult.Cancel Then Exit Sub
        End If

        m_ForceplaCalExportDialog.InitialDirectory = CurDir()
        m_ForceplaCalExportDialog.FileName = "forcepla.cal"
        Dim result As DialogResult = m_ForceplaCalExportDialog.ShowDialog(Me)
        If result <> DialogResult.OK Then Exit Sub

        Dim ppData As IntPtr = AllocateMemoryForStructArray(Of sForcePlate)(50)
        FillIntPtrFromStructArray(ppData, m_ForcePlates)
        ForcePlates_WriteForceplaCalFile(m_ForceplaCalExportDialog.FileName, ppData, m_NumPlates)
        FreeMemory(ppData)
    End Sub

    Private Sub m_CalKyowaButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles m_CalKyowaButton.Click
        Try
            ' The calibration result replaces the working copy and clears every status, so pending
            ' edits would be silently lost.
            If ChangesPending() Then
                MsgBox("You can not run this calibration with changes pending", MsgBoxStyle.OkOnly, Nothing)
                Exit Sub
            End If

            Cursor.Current = Cursors.WaitCursor
            SetStatusBarText("Calibrating Kyowa Forceplates", True)

            Dim ppData As IntPtr = AllocateMemoryForStructArray(Of sForcePlate)(50)
            Dim result As Integer = Kyowa_RunCalibration(ppData, m_NumPlates)
            If result = 0 Then
                SetStatusBarText("Calibration Completed", True)
            Else
                SetStatusBarText("Error Calibrating", True)
                FreeMemory(ppData)
                Cursor.Current = Cursors.Default
                Exit Sub
            End If

            ' On success, the returned plates become the working copy and are treated as matching
            ' the native state.
            FillStructArrayFromIntPtr(m_ForcePlates, ppData)
            FreeMemory(ppData)

            RefreshPlatesGrid()

            FlagAllUnchanged()
            Cursor.Current = Cursors.Default

        Catch ex As Exception
            MessageBox.Show("CalKyowa")
        End Try

    End Sub

    ''' <summary>
    ''' Any edit in the three numeric inputs marks the filter group pending.
    ''' </summary>
    Private Sub m_txtInputChanged(ByVal sender As LabeledInput) Handles m_txtForceThreshold.InputChanged, m_txtCOPMargin.InputChanged, m_txtMergeDistance.InputChanged
        FlagChanged(-1)
    End Sub

    ''' <summary>
    ''' Handles Click rather than CheckedChanged. Assigning Checked in ReadFiltersFromDLL raises no
    ''' Click, so loading does not mark filters pending.
    ''' </summary>
    Private Sub m_cbClick(ByVal sender As Object, ByVal e As EventArgs) Handles m_cbUseThreshold.Click, m_cbOnPlate.Click, m_cbMergeIsEnabled.Click
        FlagChanged(-1)
    End Sub


    ''' <summary>
    ''' Defaults to 0 when the key is absent and is applied to the native side at once. The checkbox
    ''' picks it up on the next RefreshForLoadOrPop.
    ''' </summary>
    Protected Overrides Sub ReadExtras(ByVal reader As ConfigFileReader)
        Dim IsEnabled As Integer = reader.ReadValue("ForcePlateCompatibilityScaling", 0)
        ForcePlates_SetCompatibilityScaleMode(IsEnabled)
    End Sub

    Protected Overrides Sub WriteExtras(ByVal writer As ConfigFileWriter)
        writer.WriteValue("ForcePlateCompatibilityScaling", ForcePlates_GetCompatibilityScaleMode())
    End Sub

#End Region

    ''' <summary>
    ''' Despite its name, this handles Click, for the same reason as the other filter checkboxes.
    ''' </summary>
    Private Sub AttachedSteps_CheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AttachedSteps_CheckBox.Click
        FlagChanged(-1)
    End Sub

    ''' <summary>
    ''' Toggles its own check mark and applies immediately, outside the pending flags and Apply.
    ''' </summary>
    Private Sub mnuDigitalPlatesEnabled_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDigitalPlatesEnabled.Click
        mnuDigitalPlatesEnabled.Checked = Not mnuDigitalPlatesEnabled.Checked
        ForcePlates_SetDigitalPlatesEnabled(mnuDigitalPlatesEnabled.Checked)
    End Sub

    ''' <summary>
    ''' Applies on every CheckedChanged, including the assignment in RefreshForLoadOrPop, which
    ''' writes back the value just read.
    ''' </summary>
    Private Sub CompatibilityScalingCheckBox_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CompatibilityScalingCheckBox.CheckedChanged
        If CompatibilityScalingCheckBox.Checked Then
            ForcePlates_SetCompatibilityScaleMode(1)
            CompatibilityScalingCheckBox.Text = My.Resources.strCompatibilityScalingEnabled
        Else
            ForcePlates_SetCompatibilityScaleMode(0)
            CompatibilityScalingCheckBox.Text = My.Resources.strCompatibilityScalingDisabled
        End If
    End Sub

#Region "Force Plate Editing"

    ''' <summary>
    ''' Form position at the last grid edit click or move, used to compute how far the form was
    ''' dragged.
    ''' </summary>
    Private m_LastLocation As Drawing.Point = New Drawing.Point

    Private Sub m_PlateGrid_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles m_PlateGrid.CellContentClick
        ' Only clicks in column 3 open the editor for that row.
        If e.ColumnIndex = 3 Then
            m_LastLocation = Me.Location
            OpenEditPopup(e.RowIndex)
        End If
    End Sub

    ''' <summary>
    ''' Shifts the editor by the same delta as the form, so their relative offset holds. A form
    ''' moving from (100,200) to (130,180) moves the editor by +30 and -20.
    ''' </summary>
    Private Sub ForcePlateConfigPopup_LocationChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.LocationChanged
        If m_Popup IsNot Nothing Then
            Dim iDx As Integer = Me.Location.X - m_LastLocation.X
            Dim iDy As Integer = Me.Location.Y - m_LastLocation.Y
            m_Popup.Left += iDx
            m_Popup.Top += iDy

            m_LastLocation = Me.Location
        End If
    End Sub

    ''' <summary>
    ''' Copies the edited plate back into the slot the editor reports, then flags it, keeping Added
    ''' or Removed, and refreshes all rows.
    ''' </summary>
    Private Sub Popup_Edited()
        If m_Popup IsNot Nothing Then
            Dim i As Integer = m_Popup.GetPlateIndex()
            m_ForcePlates(i) = m_Popup.GetPlate()
            FlagChanged(i)
            UpdatePlatesGrid()
        End If
    End Sub

    ''' <summary>
    ''' While the editor is open, it follows a single selected row. The third argument tells it
    ''' whether that plate is already marked Changed.
    ''' </summary>
    Private Sub m_PlateGrid_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles m_PlateGrid.SelectionChanged
        If m_Popup.Visible AndAlso m_PlateGrid.SelectedRows.Count = 1 Then
            Dim iPlate As Integer = m_PlateGrid.SelectedRows.Item(0).Index
            m_Popup.SetPlate(iPlate, m_ForcePlates(iPlate), (m_PlateStatus(iPlate) = ForcePlateStatus.Changed))
        End If
    End Sub

    Private Sub OpenEditPopup(ByVal iPlate As Integer)
        ' The grid's current row follows the plate opened, so a click on another row edits that one.
        m_PlateGrid.CurrentCell = m_PlateGrid.Rows(iPlate).Cells(1)
        m_Popup.SetPlate(iPlate, m_ForcePlates(iPlate), (m_PlateStatus(iPlate) = ForcePlateStatus.Changed))
        m_Popup.LoadOrPop(Me)
        ' Placed 10 pixels below this form, aligned to its left edge, or higher where it would end
        ' below the screen, but never above the screen's top.
        m_Popup.Left = Me.Left
        ' With a working area from 0 to 1040, a form bottom of 900 and an editor height of 300,
        ' the result is Max(0, Min(910, 740)) = 740.
        m_Popup.Top = Math.Max(Screen.FromControl(Me).WorkingArea.Top, Math.Min(Me.Bottom + 10, Screen.FromControl(Me).WorkingArea.Bottom - m_Popup.Height))
    End Sub

#End Region

End Class
