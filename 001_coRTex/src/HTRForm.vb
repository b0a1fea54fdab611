''' <summary>
''' Lists model segments in a grid and lets the user pick which ones are selected, next to three
''' check boxes that show or hide groups of kinetics graphs. HTRForm_Load copies the three stored
''' flags into the check boxes. Each check-box handler writes its flag back, sets the visibility of
''' its graph indices and asks MainForm to redraw. A mouse click in the grid changes the segment
''' selection and then notifies MainForm. UpdateGrid rebuilds the rows from the current segment
''' count, and SelectionChanged calls it only when that count has changed.
''' </summary>
Friend Class HTRForm
	Inherits coRTex.SmartForm
	''' <summary>
	''' When True, the check-box and resize handlers return at once without touching flags, graphs
	''' or layout.
	''' </summary>
	Dim IsInitializing As Boolean

	Private bGraphAngles As Boolean
	Private bGraphPositions As Boolean
	Private bGraphLengths As Boolean
	''' <summary>
	''' Segment count captured by the last UpdateGrid; SelectionChanged compares it with the model's
	''' current count to decide whether to rebuild.
	''' </summary>
	Private nSegments As Short
	''' <summary>
	''' Segment index of the previous grid click, or -1 for the header row; Shift-clicks use it as
	''' the anchor of a range.
	''' </summary>
	Private ip As Integer
	'------------------------------------------------------------------------------------------------------------------
	Private Sub Angles_CheckBox_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Angles_CheckBox.CheckStateChanged

		If Me.IsInitializing Then
			Exit Sub
		End If

		' CheckState converts implicitly to Boolean: Unchecked (0) gives False, and Checked or
		' Indeterminate (nonzero) gives True.
		bGraphAngles = Angles_CheckBox.CheckState

		' Angle graphs are indices 3 to 5, position graphs 0 to 2 and the length graph 6; all
		' three are set before a single redraw.
		Call KineticsGraph_SetVisibility(3, Angles_CheckBox.CheckState)
		Call KineticsGraph_SetVisibility(4, Angles_CheckBox.CheckState)
		Call KineticsGraph_SetVisibility(5, Angles_CheckBox.CheckState)

		With MainForm
			Call .RedrawGraphics(TYPE_KINETICS_GRAPHS, False)
		End With

	End Sub
	''' <summary>
	''' Starts with every graph group enabled, so HTRForm_Load checks all three boxes.
	''' </summary>
	Private Sub Form_Initialize()

		bGraphAngles = True
		bGraphPositions = True
		bGraphLengths = True

	End Sub
	'------------------------------------------------------------------------------------------------------------------
	Private Sub Positions_CheckBox_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Positions_CheckBox.CheckStateChanged

		If Me.IsInitializing Then
			Exit Sub
		End If

		bGraphPositions = Positions_CheckBox.CheckState

		Call KineticsGraph_SetVisibility(0, Positions_CheckBox.CheckState)
		Call KineticsGraph_SetVisibility(1, Positions_CheckBox.CheckState)
		Call KineticsGraph_SetVisibility(2, Positions_CheckBox.CheckState)

		With MainForm
			Call .RedrawGraphics(TYPE_KINETICS_GRAPHS, False)
		End With

	End Sub
	'------------------------------------------------------------------------------------------------------------------
	Private Sub Lengths_CheckBox_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Lengths_CheckBox.CheckStateChanged

		If Me.IsInitializing Then
			Exit Sub
		End If

		bGraphLengths = Lengths_CheckBox.CheckState

		Call KineticsGraph_SetVisibility(6, Lengths_CheckBox.CheckState)
		With MainForm
			Call .RedrawGraphics(TYPE_KINETICS_GRAPHS, False)
		End With

	End Sub
	'------------------------------------------------------------------------------------------------------------------
	Private Sub HTRForm_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

		' Assigning CheckState raises CheckStateChanged only when the value actually changes, so
		' the handlers may run from here unless IsInitializing is set.
		If bGraphPositions Then
			Positions_CheckBox.CheckState = System.Windows.Forms.CheckState.Checked
		Else
			Positions_CheckBox.CheckState = System.Windows.Forms.CheckState.Unchecked
		End If

		If bGraphAngles Then
			Angles_CheckBox.CheckState = System.Windows.Forms.CheckState.Checked
		Else
			Angles_CheckBox.CheckState = System.Windows.Forms.CheckState.Unchecked
		End If

		If bGraphLengths Then
			Lengths_CheckBox.CheckState = System.Windows.Forms.CheckState.Checked
		Else
			Lengths_CheckBox.CheckState = System.Windows.Forms.CheckState.Unchecked
		End If

	End Sub
	'------------------------------------------------------------------------------------------------------------------
	Private Sub HTRForm_Resize(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Resize

		If Me.IsInitializing Then
			Exit Sub
		End If

		' Keeps the grid's bottom 25 units above the form's bottom edge, for example Height 400
		' and Top 40 give a grid height of 335.
		If Me.Height > 30 Then
			HTRGrid.Height = Me.Height - HTRGrid.Top - 25
		End If

	End Sub
	'------------------------------------------------------------------------------------------------------------------
	Protected Overrides Sub RefreshForLoadOrPop()

		'Populate the grid
		Call UpdateGrid()

	End Sub
	'------------------------------------------------------------------------------------------------------------------
	Private Sub HTRGrid_MouseDownEvent(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles HTRGrid.MouseDown

		'**********************************************************************
		'* MOUSE DOWN: Deals with mouse clicking in the grid                  *
		'**********************************************************************

		Dim i As Integer
		With eventArgs

			'FIND ROW ********************************************************
			i = HTRGrid.CurrentRow.Index - 1

			Dim j As Integer
			Dim mouseInfo As New MouseEventInfo(eventArgs)
				' A header click acts on all segments: Ctrl toggles each one, and without Ctrl it
				' clears all if any is selected, otherwise it selects all.
				If i = -1 Then
					If mouseInfo.Ctrl Then
						'Toggle all of them
						For j = 0 To nSegments - 1
							Segment_ToggleSelected(j)
						Next
					Else
						Dim nSelected As Integer = 0
						For j = 0 To nSegments - 1
							If Segment_IsSelected(j) Then nSelected += 1
						Next
						If nSelected > 0 Then
							For j = 0 To nSegments - 1
								Segment_SetSelected(j, False)
							Next
						Else
							For j = 0 To nSegments - 1
								Segment_SetSelected(j, True)
							Next
						End If
					End If
				Else
					' A plain click leaves only this segment selected.
					If Not mouseInfo.HasModifier Then
						'No modifier, act like a option button and select only the selected one
						Call Segment_SetAsSelected(i)
					Else
						If mouseInfo.Ctrl Then
							'Ctrl adds the current row
							Call Segment_ToggleSelected(i)

						ElseIf mouseInfo.Shift Then
							'Shift adds the range

							If i < ip Then
								' The range runs from the clicked row toward the anchor but stops
								' short of it. With ip 5 and i 2 it sets 2, 3 and 4; with ip 2 and
								' i 5 it sets 3, 4 and 5. After a header click (ip -1) it starts
								' at segment 0.
								For j = i To ip - 1
									Call Segment_SetSelected(j, True)
								Next
							Else
								For j = ip + 1 To i
									Call Segment_SetSelected(j, True)
								Next
							End If
						End If
					End If

				End If
				' MainForm is told after every click, and the anchor is updated afterward so the
				' next Shift-click measures from this row.
				Call MainForm.SelectionChanged()
				ip = i
		End With

	End Sub
    Public Sub SelectionChanged()
        Dim row As Short

        ' A changed segment count needs a full rebuild, since rows and names no longer line up.
        If (nSegments <> ModelControl_GetNumberOfSegments()) Then
            Call UpdateGrid()
            Exit Sub
        End If

        For row = 0 To nSegments - 1
        Next
    End Sub
    Public Sub UpdateGrid()

        Dim i As Integer
        Dim sName As New System.Text.StringBuilder(256)

        ' The grid holds one row per possible segment plus the header, so rows past nSegments stay
        ' blank.
        nSegments = ModelControl_GetNumberOfSegments()

        'Set the number of rows
        Me.HTRGrid.RowCount = GetMaxNumberOfSegments() + 1
        ' Height is 80 per segment plus 320, so 3 segments give 560, capped at MainForm's height.
        Me.Height = (nSegments + 4) * 16 * 5
        If Me.Height > MainForm.Height Then
            Me.Height = MainForm.Height
        End If

        'Deselect all rows
        Me.HTRGrid.ClearSelection()

        With Me.HTRGrid.Rows
            .Item(0).Cells(0).Value = " Segment Names"

            For i = 0 To nSegments - 1
                ' The name is written into the StringBuilder and trimmed before display in row i +
                ' 1.
                Call ModelControl_GetSegmentName(i, sName)
                .Item(i + 1).Cells(0).Value = Trim(sName.ToString)
            Next i

            'Fill the Use column
            For i = 0 To nSegments - 1
                ' The column index is passed, but SetCellCheckedState ignores it and only
                ' highlights the name cell of the row.
                Call SetCellCheckedState(i + 1, 1, (Segment_IsSelected(i)))
            Next i
        End With

    End Sub

	Private Sub HTRGrid_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles HTRGrid.CellFormatting

	End Sub
	'------------------------------------------------------------------------------------------------------------------
	Private Sub SetCellCheckedState(ByRef row As Short, ByRef col As Short, ByRef bChecked As Boolean)

		Call SetRowHighlightedState(row, bChecked)

	End Sub
	'------------------------------------------------------------------------------------------------------------------
	Private Sub SetRowHighlightedState(ByRef row As Short, ByRef bHighlighted As Boolean)
		With Me.HTRGrid.Rows
			' Selected rows take their background from GetBackgroundColor0 as an OLE color and
			' unselected rows use MenuText; the foreground is Window in both cases.
			If bHighlighted Then
				.Item(row).Cells(0).Style.ForeColor = System.Drawing.SystemColors.Window
				.Item(row).Cells(0).Style.BackColor = System.Drawing.ColorTranslator.FromOle(GetBackgroundColor0())
			Else
				.Item(row).Cells(0).Style.ForeColor = System.Drawing.SystemColors.Window
				.Item(row).Cells(0).Style.BackColor = System.Drawing.SystemColors.MenuText
			End If
		End With

	End Sub
End Class
