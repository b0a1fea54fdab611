Option Compare Text

Imports CortexPlugInCommon
Imports CortexTypes
Imports CortexGraphics

Friend Class DefGrid
    ' Callbacks (delegates) for the users of this control to fill up the grid
    Friend Delegate Function GetDef(iIndex As Integer) As Def                       ' retrieves a Def from its index
    Friend Delegate Function GetNumberOfDefs() As Integer                           ' returns the number of defs
    Friend Delegate Function AppendDef() As Def                                     ' creates a new Def and returns a handle to it or Nothing if cannot
    Friend Delegate Sub MiddleClick(ByVal iIndex As Integer)
    Friend Delegate Function GetGroupDef() As Def
    Friend Delegate Sub MoveDef(ByVal iOldIndex As Integer, ByVal iNewIndex As Integer)

    Private m_delNumDefs As GetNumberOfDefs
    Private m_delGetDef As GetDef
    Private m_delAppendDef As AppendDef
    Private m_delMiddleClick As MiddleClick
    Private m_delGroupDef As GetGroupDef
    Private m_delMoveDef As MoveDef

    Private m_bNamesEditable As Boolean
    Private m_bUseHeaderSelection As Boolean
    Private m_columnTitles As String()
    Private m_columnResizeModes() As DataGridViewAutoSizeColumnMode

    ' handshake between parent and child to handle selection changing in one place only
    Public m_bHandleSelectionChanged As Boolean = True                              ' other objects can set this to indicate whether or not this object should update the dll selection

    Public Event GridSelectionUpdated(sender As DefGrid)

    Private m_iEditingRow As Integer = -1
    Private m_bEnterPressed As Boolean = False
    Private m_bRowNeedsUpdating As Boolean()

    ' Drag and drop feature
    Private m_iStartDragRow As Integer = -1
    Private m_iCurrentDragRow As Integer = -1

    'Mouse down
    Private m_bMouseDown As Boolean = False

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Dim args As Object() = {True}

        ' DoubleBuffered is not public on DataGridView, so it is set by reflection to reduce
        ' flicker on repaint.
        GetType(DataGridView).InvokeMember("DoubleBuffered", System.Reflection.BindingFlags.Instance _
                Or System.Reflection.BindingFlags.NonPublic Or System.Reflection.BindingFlags.SetProperty, Nothing, Grid, args)

        ' setup our layout constraints
        InitializeGridLayout()


        ' save the current column settings
        ReDim m_columnTitles(Grid.Columns.Count - 1)
        ReDim m_columnResizeModes(Grid.Columns.Count - 1)
        For n As Integer = 0 To Grid.Columns.Count - 1 Step 1
            ' Saved so RebuildGrid can restore the titles after header-selection mode has replaced
            ' them.
            m_columnTitles(n) = Grid.Columns(n).HeaderCell.Value.ToString()
        Next n

    End Sub

    ' clears the grid and populates of defs from callbacks
    Public Sub RefreshMe()
        RebuildGrid()
        SelectionChanged()
    End Sub

    Public Function GetNumberOfRows() As Integer
        Return Grid.RowCount
    End Function
    Private Sub InitializeGridLayout()
        ' right justify numbers and left justify strings just to differentiate columns more with no lines

        Grid.Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Grid.Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        ' Rows are sized to the font with 5 pixels of padding (with 4, Mono draws no cell text).
        Grid.RowTemplate.MinimumHeight = 12
        Grid.RowTemplate.Height = Grid.Font.Height + 5
    End Sub

    Private Sub RebuildGrid()
        ' Rows are cleared and added with the handlers detached, so the rebuild does not push an
        ' empty grid selection into the model. Removing before adding keeps exactly one
        ' subscription however often this runs.
        RemoveHandler Grid.SelectionChanged, AddressOf Grid_SelectionChanged
        RemoveHandler Grid.ControlAdded, AddressOf Grid_ControlAdded

        'Get the starting row
        Dim iRowStart As Integer = Grid.FirstDisplayedScrollingRowIndex

        Grid.Rows.Clear()

        Grid.ClearSelection()

        ' Without both callbacks the grid is left empty.
        If m_delNumDefs Is Nothing Or m_delGetDef Is Nothing Then
            Exit Sub
        End If

        If m_bUseHeaderSelection Then
            ' In header-selection mode the name header invites a click; the header click handler
            ' acts on it.
            Grid.Columns(0).HeaderCell.Value = ""
            Grid.Columns(1).HeaderCell.Value = My.Resources.strClickAllNone
        Else
            Grid.Columns(0).HeaderCell.Value = m_columnTitles(0)
            Grid.Columns(1).HeaderCell.Value = m_columnTitles(1)
        End If

        Dim iNum As Integer = m_delNumDefs.Invoke()
        ' This gives iNum + 1 flags, the last one for the append row: 3 defs give flags 0 to 3.
        ReDim m_bRowNeedsUpdating(iNum)

        If iNum > 0 Then
            Grid.Rows.Add(iNum)
            For i As Integer = 0 To iNum - 1 Step 1
                Dim row As DataGridViewRow = Nothing
                row = Grid.Rows(i)
                ' The Tag holds the row's Def. The append row has no Tag, and every selection
                ' helper skips rows whose Tag is not a Def.
                row.Tag = m_delGetDef.Invoke(i)

                ' only allow the name to be editable in this template
                row.Cells(0).ReadOnly = True
                ' The grid uses EditProgrammatically, so a writable cell is edited only when
                ' BeginEdit is called.
                row.Cells(1).ReadOnly = Not IsEditable OrElse Not TypeOf row.Tag Is RenameableDef
                ' itemize each one so nothing is selected
                row.Selected = False

                ' Start them so that they need an update
                m_bRowNeedsUpdating(i) = True

                ' Disable editing of the optional columns
                For col As Integer = 2 To Grid.Rows(i).Cells.Count - 1 Step 1
                    Grid.Rows(i).Cells(col).ReadOnly = True
                Next col
            Next i
        End If

        ' The append row is at index iNum, has no Def and shows "*" in the first column.
        If CanAddRows Then
            ' One extra editable row at end to add a new entry
            m_bRowNeedsUpdating(iNum) = True
            Grid.Rows.Add()
            Grid.Rows(iNum).Cells(0).ReadOnly = True
            Grid.Rows(iNum).Cells(1).ReadOnly = False
        End If

        If iRowStart >= 0 Then
            If iRowStart < Grid.RowCount Then
                Grid.FirstDisplayedScrollingRowIndex = iRowStart
            End If
        End If

        ' If a row was just added for edit, begin editing it now
        AutoStartNextEdit()

        AddHandler Grid.SelectionChanged, AddressOf Grid_SelectionChanged
        AddHandler Grid.ControlAdded, AddressOf Grid_ControlAdded
    End Sub

    Private Sub Grid_ControlAdded(sender As Object, e As ControlEventArgs)
        ' The editing control can be reused between edits; removing before adding keeps a single
        ' PreviewKeyDown subscription.
        RemoveHandler Grid.EditingControl.PreviewKeyDown, AddressOf EditControl_KeyPress
        AddHandler Grid.EditingControl.PreviewKeyDown, AddressOf EditControl_KeyPress
    End Sub

    Private Sub EditControl_KeyPress(sender As Object, e As PreviewKeyDownEventArgs)
        If (e.KeyCode = Keys.Enter) Then
            ' Lets CellEndEdit tell an edit committed with Enter from one ended any other way.
            m_bEnterPressed = True
        End If
    End Sub

    ''' <summary>
    ''' Rows are refreshed lazily: the flags mark every row stale, and the invalidate repaints,
    ''' which runs UpdateRow for each painted row.
    ''' </summary>
    Public Sub UpdateMe()
        Dim i As Integer
        For i = 0 To m_bRowNeedsUpdating.Length - 1
            m_bRowNeedsUpdating(i) = True
        Next

        AutoStartNextEdit()

        Grid.Invalidate()
    End Sub

    ''' <summary>
    ''' m_iEditingRow is set only when an edit ended with Enter; the following row is put into edit
    ''' once and the marker is reset.
    ''' </summary>
    Private Sub AutoStartNextEdit()
        If m_iEditingRow >= 0 Then

            ' Start editing the next row
            Dim iNextEditRow As Integer = m_iEditingRow + 1
            Grid.Rows(iNextEditRow).Cells(1).Selected = True
            Grid.CurrentCell = Grid.Rows(iNextEditRow).Cells(1)
            Grid.BeginEdit(False)
            m_iEditingRow = -1
        End If
    End Sub

    ''' <summary>
    ''' During a drag the rows between the start and current positions show shifted defs to preview
    ''' the move. Dragging from 2 to 5 shows def 2 in row 5 and defs 3 to 5 in rows 2 to 4; dragging
    ''' from 5 to 2 shows def 5 in row 2 and defs 2 to 4 in rows 3 to 5.
    ''' </summary>
    Private Sub UpdateRow(iRow As Integer)
        ' Deal with drag and drop and compute what def should be used for this new row
        Dim iDef As Integer = iRow

        If m_iStartDragRow <> -1 Then
            ' We are dragging!
            m_bRowNeedsUpdating(iRow) = True

            If iRow = m_iCurrentDragRow Then
                iDef = m_iStartDragRow  ' Use the dragged def for the current row
                m_bRowNeedsUpdating(iRow) = True
            ElseIf (m_iStartDragRow <= iRow) AndAlso (iRow < m_iCurrentDragRow) Then
                iDef = iRow + 1         ' All the rows in between will show the def of the row below them
                m_bRowNeedsUpdating(iRow) = True
            ElseIf (m_iCurrentDragRow < iRow) AndAlso (iRow <= m_iStartDragRow) Then
                iDef = iRow - 1         ' All the rows in between will show the def of the row above them
            End If
        End If

        UpdateRow(iRow, iDef)
    End Sub

    Private Sub UpdateRow(iRow As Integer, iDef As Integer)

        ' Check if m_bRowNeedsUpdating already tells us that nothing can be done so we don't waste time.
        If (Not m_bRowNeedsUpdating(iRow)) AndAlso (Not ColorsForm.bColorChanged) Then
            Exit Sub
        End If

        m_bRowNeedsUpdating(iRow) = False


        Dim dgvr As DataGridViewRow = Grid.Rows(iRow)

        ' iDef differs from iRow only during a drag preview.
        Dim rowDef As Def = GetRowDef(Grid.Rows(iDef))
        If rowDef IsNot Nothing Then
            ' might have changed underneath so update it to compare it against 
            ' selected one if needed
            rowDef.GetValues()
        End If
        Dim defColor As Color
        ' Let all the grids be the same color as the 3d scene w/text  in fg color to make them all identical to avoid
        ' inconsistency problems
        Dim scrollcolor As Color = ColorControl.GetColorARGB(EVaRT_dll_Declarations.GetBackgroundColor0)


        ' If the def is a color def then use its own color
        If (TypeOf rowDef Is ColoredDef) Then
            Dim coldef As ColoredDef = CType(rowDef, ColoredDef)
            defColor = coldef.Color
        Else
            defColor = ColorControl.GetColorARGB(EVaRT_dll_Declarations.GetForegroundColor)
        End If
        ' Text color what will change to with select or deselect
        dgvr.DefaultCellStyle.ForeColor = defColor
        ' Selected rows swap foreground and background, so a selected row is filled with the def's
        ' own color.
        dgvr.DefaultCellStyle.BackColor = scrollcolor

        dgvr.DefaultCellStyle.SelectionForeColor = scrollcolor
        dgvr.DefaultCellStyle.SelectionBackColor = defColor

        If TypeOf rowDef Is IndexedDef Then
            ' indexed defs have an index and then a string
            dgvr.Cells(0).Value = CType(rowDef, IndexedDef).OneBasedIndex
        ElseIf TypeOf rowDef Is TypedDef Then
            ' typed def uses the type string not the name string
            dgvr.Cells(0).Value = CType(rowDef, TypedDef).TypeString
        ElseIf CanAddRows AndAlso dgvr.Cells(0).RowIndex = Grid.Rows.Count - 1 Then
            ' An extra editable row at the end
            dgvr.Cells(0).Value = "*"
        Else
            dgvr.Cells(0).Value = ""
        End If

        If rowDef IsNot Nothing Then
            Dim sName As String
            ' Hidden defs display with a "(H) " prefix
            If TypeOf rowDef Is HideableDef Then
                If (CType(rowDef, HideableDef).IsHidden) Then
                    sName = "(H) " + rowDef.Name
                Else
                    sName = rowDef.Name
                End If
            Else
                sName = rowDef.Name
            End If
            dgvr.Cells(1).Value = sName

            ' Update the values of all the optional fields
            For col As Integer = 2 To dgvr.Cells.Count - 1 Step 1
                ' Optional columns carry in their Tag the PropertyInfo given to
                ' AddAdditionalProperty; the value is read from the def by reflection.
                Dim columnProperty As System.Reflection.PropertyInfo = CType(dgvr.DataGridView.Columns(col).Tag, System.Reflection.PropertyInfo)
                dgvr.Cells(col).Value = columnProperty.GetValue(rowDef, Nothing)
                ' Mono sizes an AllCells column only on layout, not when a value is set.
                Grid.AutoResizeColumn(col)
            Next col
        End If

        ' Model selection is copied into the grid here with the handler detached so it is not
        ' written back. Rows are only selected here, never deselected.
        If rowDef IsNot Nothing AndAlso rowDef.Selected Then
            ' if we want to be able to change the selection of the rows
            ' this next line will be an event handler too a custom row event
            ' which will change the dll selection

            ' dont want these changing the selection
            RemoveHandler Grid.SelectionChanged, AddressOf Grid_SelectionChanged
            dgvr.Selected = True
            AddHandler Grid.SelectionChanged, AddressOf Grid_SelectionChanged
        End If


    End Sub

    ''' <summary>
    ''' GetNumberOfDefs and GetDef are needed to fill the grid. The others may be Nothing: AppendDef
    ''' enables the append row, GetGroupDef the header and empty-area context menu, and MoveDef
    ''' dragging.
    ''' </summary>
    Friend Sub ConfigureGrid(ByVal howGetNumDefs As GetNumberOfDefs, _
                             ByVal howGetDef As GetDef, _
                             ByVal howAddDef As AppendDef, _
                             ByVal howHandleMiddleClick As MiddleClick, _
                             ByVal howGetGroupDef As GetGroupDef, _
                             ByVal howMoveDef As MoveDef)
        m_delNumDefs = howGetNumDefs
        m_delGetDef = howGetDef
        m_delAppendDef = howAddDef
        m_delMiddleClick = howHandleMiddleClick
        m_delGroupDef = howGetGroupDef
        m_delMoveDef = howMoveDef
    End Sub

    Friend Sub SetAppendDef(ByVal delAppendDef As AppendDef)
        m_delAppendDef = delAppendDef
    End Sub

    ' returns the index of the new column if successful
    Friend Function AddAdditionalProperty(ByVal columnName As String, ByVal prop As System.Reflection.PropertyInfo) As Integer
        ' Returns -1 when the name or property is Nothing. Added columns start at index 2 and are
        ' made read-only on every rebuild.
        Dim iIndex As Integer = -1
        If columnName IsNot Nothing AndAlso Not (prop Is Nothing) Then
            iIndex = Grid.Columns.Add("OptionalColumn", columnName)
            Grid.Columns(iIndex).HeaderText = columnName
            Grid.Columns(iIndex).SortMode = DataGridViewColumnSortMode.NotSortable
            Grid.Columns(iIndex).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            Grid.Columns(iIndex).Tag = prop
        End If
        Return iIndex
    End Function


    Public Property IsEditable As Boolean
        Set(value As Boolean)
            m_bNamesEditable = value
        End Set
        Get
            Return m_bNamesEditable
        End Get
    End Property


    Public Property UseHeaderSelection() As Boolean
        Set(value As Boolean)
            m_bUseHeaderSelection = value
        End Set
        Get
            Return m_bUseHeaderSelection
        End Get
    End Property


    Public Property ColHeaderText1() As String
        Set(value As String)
            Grid.Columns(0).HeaderCell.Value = value
            m_columnTitles(0) = value
        End Set
        Get
            Return Grid.Columns(0).HeaderCell.Value.ToString()
        End Get
    End Property

    Public Property ColHeaderText2() As String
        Set(value As String)
            Grid.Columns(1).HeaderCell.Value = value
            m_columnTitles(1) = value
        End Set
        Get
            Return Grid.Columns(1).HeaderCell.Value.ToString()
        End Get
    End Property

    Public Property HandleSelectionChanged() As Boolean
        Set(value As Boolean)
            m_bHandleSelectionChanged = value
        End Set
        Get
            Return m_bHandleSelectionChanged
        End Get
    End Property

    Public ReadOnly Property CanAddRows As Boolean
        Get
            ' Appending needs both editable names and an AppendDef callback.
            Return m_bNamesEditable And m_delAppendDef IsNot Nothing
        End Get
    End Property
    Public Function GetSelectedDefs() As List(Of Def)
        Dim defList As New List(Of Def)

        ' Add all the selected rows from first to last
        For Each row As DataGridViewRow In Grid.Rows
            Dim rowDef As Def = GetRowDef(row)
            If rowDef IsNot Nothing AndAlso row.Selected Then
                defList.Add(rowDef)
            End If
        Next

        Return defList
    End Function

    ' Get the number of selected Defs using this list
    Public Function GetNumberOfSelectedDefs() As Integer
        Dim iCount As Integer = 0
        Dim row As DataGridViewRow

        For Each row In Grid.Rows
            Dim rowDef As Def = GetRowDef(row)
            If rowDef IsNot Nothing AndAlso row.Selected Then
                iCount = iCount + 1
            End If
        Next

        Return iCount
    End Function

    Public Function GetSelectedDef(ind As Integer) As Def
        ' ind is zero-based among selected rows in grid order: ind 1 returns the second selected
        ' def, and Nothing when fewer are selected.
        Dim indSoFar As Integer = ind + 1
        Dim row As DataGridViewRow

        For Each row In Grid.Rows
            Dim rowDef As Def = GetRowDef(row)
            If rowDef IsNot Nothing AndAlso row.Selected Then
                indSoFar -= 1
                If indSoFar = 0 Then Return rowDef
            End If
        Next

        Return Nothing
    End Function

    Private Function GetRowDef(row As DataGridViewRow) As Def
        If row.Tag IsNot Nothing AndAlso TypeOf row.Tag Is Def Then
            Return CType(row.Tag, Def)
        Else
            Return Nothing
        End If
    End Function
    Private Sub SelectAll()
        For Each row As DataGridViewRow In Grid.Rows
            Dim rowDef As Def = GetRowDef(row)
            If rowDef Is Nothing Then
                ' This is a do nothing row; don't do anything.
            Else
                rowDef.Selected = True
            End If
        Next

    End Sub


    Public Sub UnselectAllButOneRow(selectedRow As Integer)
        Dim iComputedRowCount As Integer = Grid.RowCount
        If CanAddRows Then
            iComputedRowCount -= 1      ' Ignore last row, if it's the "add" row.
        End If

        ' Nothing to change when the only row is the append row.
        If iComputedRowCount = 0 Then
            Exit Sub
        End If

        For i As Integer = iComputedRowCount - 1 To 0 Step -1
            Dim rowDef As Def = GetRowDef(Grid.Rows(i))
            If rowDef Is Nothing Or i = selectedRow Then
                'skip
            Else
                rowDef.Selected = False
            End If
        Next

        MainForm.SelectionChanged()
    End Sub

    Private Sub UnselectAll()
        For Each row As DataGridViewRow In Grid.Rows
            Dim rowDef As Def = GetRowDef(row)
            If rowDef Is Nothing Then
                'skip do nothing line
            Else
                rowDef.Selected = False
            End If
        Next

    End Sub

    ' For clicks:
    ' selects all rows unless all are already selected,
    ' in which case all are unselected
    Public Sub SelectAllOrNone()
        Dim num_selected As Integer = 0
        Dim num_unselected As Integer = 0

        ' calculate selected unselected 
        For Each row As DataGridViewRow In Grid.Rows
            Dim rowDef As Def = GetRowDef(row)
            If rowDef Is Nothing Then
                ' This is a do nothing row; just skip it!
            Else
                If rowDef.Selected Then
                    num_selected += 1
                Else
                    num_unselected += 1
                End If
            End If
        Next row

        ' if any are unselected select them all
        ' otherwise unselect them all
        If num_unselected > 0 Then
            SelectAll()
        Else
            UnselectAll()
        End If

        MainForm.SelectionChanged()

    End Sub

    'set all in list not selected to selected and vice versa
    Private Sub ToggleAll()
        For Each row As DataGridViewRow In Grid.Rows
            Dim rowDef As Def = GetRowDef(row)
            If rowDef Is Nothing Then
                'skip do nothing row
            Else
                rowDef.Selected = Not rowDef.Selected
            End If
        Next

        MainForm.SelectionChanged()
    End Sub


    'important call for script handler, selects a single item in a list and moves down one in list
    Public Sub SelectNextItem()
        Dim iComputedRowCount As Integer = Grid.RowCount
        If CanAddRows Then
            iComputedRowCount -= 1      ' Ignore last row, if it's the "add" row.
        End If

        If iComputedRowCount = 0 Then
            Exit Sub
        End If

        Dim iPrevSelected As Integer = -1
        For Each row As DataGridViewRow In Grid.Rows
            Dim rowDef As Def = GetRowDef(row)
            If rowDef Is Nothing Then
                ' nop
            Else If rowDef.Selected Then
                rowDef.Selected = False
                iPrevSelected = row.Index
            End If
        Next

        ' wrap around if not found or one to do find first one selected and select it too just like MFC
        If iPrevSelected = iComputedRowCount - 1 Then
            iPrevSelected = -1
        End If
        Dim nextdef As Def = GetRowDef(Grid.Rows(iPrevSelected + 1))
        nextdef.Selected = True
        Me.Refresh() ' this forces a paint event as well

        ' since we just altered the selection, update our custom event handler selection
        MainForm.SelectionChanged()
    End Sub

    'important call for script handler, selects a single item in list and moves up one in list
    Public Sub SelectPrevItem()
        Dim iComputedRowCount As Integer = Grid.RowCount
        If CanAddRows Then
            iComputedRowCount -= 1      ' Ignore last row, if it's the "add" row.
        End If

        If iComputedRowCount = 0 Then
            Exit Sub
        End If

        Dim iPrevSelected As Integer = iComputedRowCount
        For i As Integer = iComputedRowCount - 1 To 0 Step -1

            Dim rowDef As Def = GetRowDef(Grid.Rows(i))
            If rowDef Is Nothing Then
                'skip
            Else If rowDef.Selected Then
                rowDef.Selected = False
                iPrevSelected = i
            End If
        Next

        ' wrap around if not found or one to do find last one selected and select it too just like MFC
        If iPrevSelected = 0 Then
            iPrevSelected = iComputedRowCount
        End If
        Dim prevdef As Def = GetRowDef(Grid.Rows(iPrevSelected - 1))
        prevdef.Selected = True
        Me.Refresh()    ' this forces a paint event as well

        ' since we just altered the selection, update our custom event handler selection
        MainForm.SelectionChanged()
    End Sub

    ' Selects all the items in the grid
    Public Sub SelectAllItems()
        Dim iComputedRowCount As Integer = Grid.RowCount
        If CanAddRows Then
            iComputedRowCount -= 1      ' Ignore last row, if it's the "add" row.
        End If

        If iComputedRowCount = 0 Then
            Exit Sub
        End If

        For i As Integer = iComputedRowCount - 1 To 0 Step -1
            Dim rowDef As Def = GetRowDef(Grid.Rows(i))
            If rowDef Is Nothing Then
                'skip
            Else
                rowDef.Selected = True
            End If
        Next

        MainForm.SelectionChanged()
    End Sub

    Private Sub Grid_SelectionChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Grid.SelectionChanged
        ' Events are ignored before global initialisation and while the control is hidden.
        If Not GlobalScope.g_bInit Then
            Exit Sub
        End If
        If Not Visible Then
            Exit Sub
        End If

        ' A selection change made by the grid during a drag is undone so only the drag row stays
        ' highlighted; the model is not touched.
        If m_iStartDragRow <> -1 Then   ' We are dragging
            ' Ignore this event which is resulting from a drop!
            ' The selection is set programmatically here:
            RemoveHandler Grid.SelectionChanged, AddressOf Grid_SelectionChanged
            Grid.ClearSelection()
            Grid.Rows(m_iCurrentDragRow).Selected = True

            AddHandler Grid.SelectionChanged, AddressOf Grid_SelectionChanged
        Else    ' We are not dragging
            ' this routine could handle whatever is changed in grid as far as the selection
            ' like keyboard clicking mouse clicking can do the parent may simply not change the selection.
            If m_bHandleSelectionChanged Then
                EVaRT_dll_Declarations.Model_SelectNone()
                SetSelectionInDLL()
                MainForm.SelectionChanged()
            End If

            ' give the parent a chance to do anything to do
            ' like update some list from the set selection part
            RaiseEvent GridSelectionUpdated(Me)
            AutoStartNextEdit()
        End If
    End Sub

    Public Sub SetSelectionInDLL()

        For Each row As DataGridViewRow In Grid.Rows
            Dim rowDef As Def = GetRowDef(row)
            If rowDef IsNot Nothing Then
                ' With full-row selection the name cell's state matches the row's.
                rowDef.Selected = row.Cells(1).Selected
            End If
        Next
    End Sub
    ''' <summary>
    ''' Copies the model selection into the grid, the reverse of SetSelectionInDLL.
    ''' </summary>
    Public Sub SelectionChanged()


        ' The selection is set programmatically here,
        ' so the selection handler must not react to it:
        RemoveHandler Grid.SelectionChanged, AddressOf Grid_SelectionChanged


        For Each row As DataGridViewRow In Grid.Rows
            Dim rowDef As Def = GetRowDef(row)
            If rowDef Is Nothing Then
                'nop
            Else
                row.Selected = rowDef.Selected
            End If
        Next

        AddHandler Grid.SelectionChanged, AddressOf Grid_SelectionChanged

        EnsureSelectedRowVisible()
    End Sub

    Public Sub ClearSelection()
        UnselectAll()
    End Sub

    Private Sub EnsureSelectedRowVisible()
        Dim i As Integer
        Dim iNumSelected As Integer = 0
        Dim iLastSelectedRow = -1
        Dim m_iRowCount As Integer

        ' No scrolling while a mouse button is down, so the row under the cursor does not move.
        If m_bMouseDown Then
            Exit Sub
        End If

        m_iRowCount = Grid.Rows.Count

        For i = 0 To m_iRowCount - 1 Step 1
            Dim row As DataGridViewRow = Grid.Rows(i)
            Dim rowDef As Def = GetRowDef(row)
            If rowDef Is Nothing OrElse Not rowDef.Selected Then
                Continue For
            End If
            If rowDef.Selected Then
                If iLastSelectedRow = -1 Then
                    iLastSelectedRow = i
                End If
                iNumSelected = iNumSelected + 1
            End If
        Next

        ' Scrolls only when exactly one def is selected.
        If iNumSelected = 1 AndAlso iLastSelectedRow <> -1 Then
            Dim iTop As Integer = Grid.FirstDisplayedScrollingRowIndex
            Dim count As Integer = Grid.DisplayedRowCount(False)

            Dim bot As Integer = iTop + count - 1

            ' Invisible rows
            If count > 0 Then
                If iTop > iLastSelectedRow Then
                    Grid.FirstDisplayedScrollingRowIndex = iLastSelectedRow
                ElseIf bot < iLastSelectedRow Then
                    ' The row is brought to the bottom edge: with top 10, 8 rows shown (bottom 17)
                    ' and row 20 selected, the first row becomes 13.
                    Grid.FirstDisplayedScrollingRowIndex = iTop + iLastSelectedRow - bot
                End If
            End If
        End If


    End Sub
    Private Sub Grid_CellBeginEdit(sender As Object, e As DataGridViewCellCancelEventArgs) Handles Grid.CellBeginEdit
        ' Editing, renames included, is allowed only when rows can be added.
        If Not Me.CanAddRows Then
            e.Cancel = True
        Else
            ' Keystrokes go to the cell rather than to scripts until CellEndEdit releases the
            ' focus.
            GlobalScope.GetKeyboardFocus(Grid) 'get the type in rather than scripts
            Dim rowDef As Def = Me.GetRowDef(Grid.Rows(e.RowIndex))
            ' hidden defs can be renamed by double clicking on the name
            If TypeOf rowDef Is HideableDef AndAlso (CType(rowDef, HideableDef).IsHidden) Then
                Grid.Rows(e.RowIndex).Cells(1).Value = rowDef.Name
            End If
        End If
    End Sub


    ' after we are done editing this row send a message once and only once
    ' and set the new text as the name
    Private Sub Grid_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles Grid.CellEndEdit

        If Not Me.CanAddRows Then
            Exit Sub
        End If

        GlobalScope.ReleaseKeyboardFocus()
        Dim row As Integer = e.RowIndex
        Dim dgvr As DataGridViewRow = Grid.Rows(row)
        Dim rowDef As Def = GetRowDef(dgvr)
        Dim newName As Object = dgvr.Cells(1).Value

        ' The row is rewritten from its def on the next paint, replacing whatever was typed with
        ' the def's display name.
        m_bRowNeedsUpdating(row) = True

        If m_bEnterPressed Then
            m_iEditingRow = row
        End If

        If newName Is Nothing Then
            ' Add a new def if an enter press occurred on the last line
            If Me.CanAddRows AndAlso m_bEnterPressed AndAlso e.RowIndex = Grid.RowCount - 1 Then
            Else
                m_bEnterPressed = False
                Exit Sub
            End If
        End If

        m_bEnterPressed = False

        If rowDef Is Nothing Then
            ' Must be an append row.
            rowDef = m_delAppendDef.Invoke()
        End If

        If (Not (newName Is Nothing)) AndAlso (TypeOf rowDef Is RenameableDef) Then
            ' Option Compare Text makes this comparison case-insensitive, so a rename that only
            ' changes letter case is not applied.
            If rowDef.Name <> newName.ToString Then
                Dim renamedef As RenameableDef = CType(rowDef, RenameableDef)
                renamedef.EditableName = newName.ToString
            End If
        End If

    End Sub

    ' do all based on column of button clicked with right clicking called from
    ' this "fancy grid"
    Private Sub Grid_ColumnHeaderMouseClick(ByVal sender As Object, ByVal e As DataGridViewCellMouseEventArgs) Handles Grid.ColumnHeaderMouseClick
        ' left click to select them
        If e.Button = MouseButtons.Left Then
            If Not Me.m_bUseHeaderSelection Then
                Exit Sub
            End If

            ' If we aren't clicking the checked column then ignore for now
            If e.ColumnIndex <> 0 Then

                ' if ctrl pressed do toggle 
                If Control.ModifierKeys = Keys.Control Then
                    ToggleAll()
                Else
                    SelectAllOrNone()
                End If
            End If
        ElseIf e.Button = MouseButtons.Right Then
            ' right click brings up group dialog
            If Not Me.m_bNamesEditable Then
                Exit Sub
            End If
            If Not (Me.m_delGroupDef Is Nothing) Then
                Dim groupDef As Def = m_delGroupDef.Invoke()
                ' Show the context menu
                Dim rect As Rectangle = Grid.GetCellDisplayRectangle(e.ColumnIndex, e.RowIndex, True)

                ' The header row index is -1, so the rectangle is the header cell's; its top plus
                ' e.Y gives the vertical position within the grid.
                DefContextMenuManager.Show(groupDef, Grid, New Point(e.X, rect.Top + e.Y), False)
                MainForm.SelectionChanged()
            End If
        End If
    End Sub

    Private Sub Grid_CellMouseDown(sender As Object, e As DataGridViewCellMouseEventArgs) Handles Grid.CellMouseDown
        Dim row As Integer = e.RowIndex
        Dim col As Integer = e.ColumnIndex

        ' mouse down must be on a valid cell
        If row < 0 OrElse col < 0 Then
            Exit Sub
        End If

        If e.Button = MouseButtons.Left Then
            ' Without Alt, a plain left click on an already selected writable cell starts editing;
            ' Alt with left click starts a drag.
            If (Control.ModifierKeys And Keys.Alt) = 0 Then
                Dim cell As DataGridViewCell = Grid.Rows(row).Cells(col)
                If cell.Selected AndAlso Not cell.ReadOnly AndAlso Control.ModifierKeys = Keys.None Then
                    Grid.BeginEdit(False)
                End If
            Else
                StartDragDrop(e.RowIndex)
            End If
        ElseIf e.Button = MouseButtons.Right Then
            If Not Me.m_bNamesEditable Then
                ' If we aren't editable then we don't do a context menu
                Exit Sub
            End If

            ' right click brings up group dialog
            ' If nothing is selected, select whatever is under the cursor
            If Not Grid.SelectedRows.Contains(Grid.Rows(e.RowIndex)) Then
                Grid.ClearSelection()
                Grid.Rows(e.RowIndex).Selected = True
            End If

            ' Show the context menu
            Dim rect As Rectangle = Grid.GetCellDisplayRectangle(e.ColumnIndex, e.RowIndex, True)

            ' get all the active defs and put them in a list to pass around
            Dim aDef(Grid.Rows.Count - 1) As Def
            Dim bReadOnly As Boolean = False
            Dim ind As Integer = 0
            For row = Grid.Rows.Count - 1 To 0 Step -1
                Dim dgvr As DataGridViewRow = Grid.Rows(row)
                Dim rowDef As Def = GetRowDef(dgvr)
                If rowDef Is Nothing OrElse Not rowDef.Selected Then
                    Continue For
                End If

                aDef(ind) = rowDef
                ' One read-only row makes the whole menu read-only.
                If dgvr.ReadOnly Then
                    bReadOnly = True
                End If
                ind = ind + 1
            Next row
            If ind = 0 Then
                ' oops, nothing selected
                Exit Sub
            End If
            ReDim Preserve aDef(ind - 1)

            DefContextMenuManager.Show(aDef, Grid, New Point(e.X, rect.Top + e.Y), bReadOnly)
            MainForm.SelectionChanged()
        ElseIf e.Button = MouseButtons.Middle Then
            Dim delMiddleClick As MiddleClick = m_delMiddleClick
            If delMiddleClick IsNot Nothing Then delMiddleClick(row)
        End If
    End Sub

    Private Sub Grid_CellMouseEnter(sender As Object, e As DataGridViewCellEventArgs) Handles Grid.CellMouseEnter
        UpdateDragDrop(e.RowIndex)
    End Sub

    Private Sub Grid_CellMouseUp(sender As Object, e As DataGridViewCellMouseEventArgs) Handles Grid.CellMouseUp
        StopDragDrop()
    End Sub

    Private Sub StartDragDrop(iRow As Integer)
        ' Dragging needs MoveDef, cannot start on the append row, and a second start while
        ' dragging is ignored.
        If m_delMoveDef Is Nothing Then Exit Sub

        ' Can't select the add new row.
        If CanAddRows AndAlso iRow = Grid.Rows.Count - 1 Then Exit Sub

        If m_iStartDragRow = -1 Then

            m_iStartDragRow = iRow
            m_iCurrentDragRow = iRow

            If Grid.SelectedRows.Count > 1 Then
                UnselectAllButOneRow(iRow)
            End If

            ' Only the drag row should be selected  
            RemoveHandler Grid.SelectionChanged, AddressOf Grid_SelectionChanged
            Grid.ClearSelection()
            Grid.Rows(m_iCurrentDragRow).Selected = True
            AddHandler Grid.SelectionChanged, AddressOf Grid_SelectionChanged

            Grid.Cursor = Cursors.NoMoveVert
        End If

    End Sub

    ''' <summary>
    ''' Runs on every cell entered, dragging or not; header cells give -1 and are ignored.
    ''' </summary>
    Private Sub UpdateDragDrop(iRow As Integer)
        ' Can't drop on the add new row.
        If CanAddRows AndAlso iRow = Grid.Rows.Count - 1 Then Exit Sub

        If m_iStartDragRow <> -1 AndAlso iRow <> -1 Then
            m_iCurrentDragRow = iRow

            ' Only the drag row is selected
            RemoveHandler Grid.SelectionChanged, AddressOf Grid_SelectionChanged
            Grid.ClearSelection()
            Grid.Rows(m_iCurrentDragRow).Selected = True
            AddHandler Grid.SelectionChanged, AddressOf Grid_SelectionChanged

            ' The cursor shows the direction of the pending move.
            If m_iStartDragRow = m_iCurrentDragRow Then
                Grid.Cursor = Cursors.NoMoveVert
            ElseIf m_iStartDragRow > m_iCurrentDragRow Then
                Grid.Cursor = Cursors.PanNorth
            Else
                Grid.Cursor = Cursors.PanSouth
            End If
        End If
    End Sub

    Private Sub StopDragDrop()
        If m_iStartDragRow = -1 Then Exit Sub

        ' The model is asked to move the def only when the drop row differs from the start row.
        If m_iStartDragRow <> -1 AndAlso m_iCurrentDragRow <> m_iStartDragRow Then

            If m_iStartDragRow <> m_iCurrentDragRow Then
                m_delMoveDef.Invoke(m_iStartDragRow, m_iCurrentDragRow)

                ' Avoid an infinite recursion problem that can occur when a redraw
                ' is triggerred while pending paint events are still in the queue.
                ' see DefGrid.Grid_SelectionChanged
                RemoveHandler Grid.SelectionChanged, AddressOf Grid_SelectionChanged
                Grid.ClearSelection()
                Grid.Rows(m_iCurrentDragRow).Selected = True
                AddHandler Grid.SelectionChanged, AddressOf Grid_SelectionChanged
            End If
        End If

        ' The drag state is reset before RefreshMe, because UpdateRow reads it and would otherwise
        ' keep painting the preview order instead of the model's new order.
        m_iStartDragRow = -1
        m_iCurrentDragRow = -1

        Grid.Cursor = Cursors.Default

        RefreshMe()
    End Sub

    ''' <summary>
    ''' Rows are filled from their defs just before painting.
    ''' </summary>
    Private Sub Grid_RowPrePaint(sender As Object, e As DataGridViewRowPrePaintEventArgs) Handles Grid.RowPrePaint
        UpdateRow(e.RowIndex)
    End Sub

    Public Sub SetRowSelected(iRow As Integer, bSelected As Boolean)
        ' Changes the grid row only; the handler decides whether the model follows.
        Grid.Rows(iRow).Selected = bSelected
    End Sub


    Private Sub Grid_MouseClick(sender As Object, e As MouseEventArgs) Handles Grid.MouseClick
        ' right click brings up group dialog
        If e.Button = MouseButtons.Right Then
            If Not Me.m_bNamesEditable Then
                Exit Sub
            End If
            If Not (Me.m_delGroupDef Is Nothing) Then
                Dim groupDef As Def = m_delGroupDef.Invoke()
                ' Show the context menu
                DefContextMenuManager.Show(groupDef, Grid, New Point(e.X, e.Y), False)
                MainForm.SelectionChanged()
            End If
        End If
    End Sub
    Private Sub Grid_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Grid.MouseDown
        ' Read by EnsureSelectedRowVisible to hold the scroll position during a click.
        m_bMouseDown = True
    End Sub

    Private Sub Grid_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Grid.MouseUp
        m_bMouseDown = False
    End Sub

End Class
