' Shows the camera-tracking calibration table in a grid, one row per table entry, and lets the
' user select, inspect or delete entries. RefreshMe rebuilds the grid only when NeedToRefresh
' finds the row count, an encoder value or the base-entry marker out of step with the table, then
' restores the earlier selection by position. Each row's Tag holds its table index, which
' SelectedIndex reports and which the delete action uses.
Option Compare Text
Option Explicit On
Friend Class CamTrackCalGrid
    Inherits MyUserControl

    Private Const COL_ZOOM As Integer = 0
    Private Const COL_FOCUS As Integer = 1
    Private Const COL_DETAILS As Integer = 2
    Private Const COL_DELETE As Integer = 3
    Private Const COL_ISBASE As Integer = 4

    ''' <summary>
    ''' Index is the selected row's table index, or -1 when no row is selected.
    ''' </summary>
    Public Event SelectedIndexChanged(ByVal Sender As CamTrackCalGrid, ByVal Index As Integer)
    ''' <summary>
    ''' Raised only after this control deletes a table entry, just before it rebuilds the grid.
    ''' </summary>
    Public Event TableChanged(ByVal Sender As CamTrackCalGrid)

    ''' <summary>
    ''' Only changes the delete prompt, adding a warning that Cancel will not undo the deletion.
    ''' </summary>
    Private m_InCalWizard As Boolean = False

    Property IsInCalWizard As Boolean
        Get
            Return m_InCalWizard
        End Get
        Set(value As Boolean)
            m_InCalWizard = value
        End Set
    End Property

    ''' <summary>
    ''' Does a quick query to see if we need to refresh
    ''' </summary>
    Public Function NeedToRefresh() As Boolean
        Dim NumCalTableRows As Integer = CamTrackCal_GetTableEntryCount()
        ' A count mismatch returns at once, which also keeps the loop below from indexing rows
        ' that do not exist.
        If CalGrid.Rows.Count <> NumCalTableRows Then Return True

        Dim BaseTableEntry As Integer = CamTrackCal_FindBaseTableEntry()
        For i As Integer = 0 To NumCalTableRows - 1
            Dim Zoom, Focus As Integer
            CamTrackCal_GetTableEntryEncoderValues(i, Zoom, Focus)
            ' Cells are compared using the same value-to-column pairing that RefreshMe writes, so
            ' an unchanged table reports no refresh.
            If CInt(CalGrid.Rows(i).Cells(COL_FOCUS).Value) <> Zoom Then Return True
            If CInt(CalGrid.Rows(i).Cells(COL_ZOOM).Value) <> Focus Then Return True
            ' The "*" marker must be on exactly the row whose index equals the base entry.
            Dim bIsBaseRow As Boolean = (CStr(CalGrid.Rows(i).Cells(COL_ISBASE).Value) = "*")
            Dim bIsBaseEntry As Boolean = (i = BaseTableEntry)
            If bIsBaseRow <> bIsBaseEntry Then Return True
        Next
        Return False
    End Function

    Public Sub RefreshMe()
        If Not NeedToRefresh() Then Exit Sub

        Dim BaseTableEntry As Integer = CamTrackCal_FindBaseTableEntry()
        ' Read before clearing, because Clear drops the selection; the table index is reused below
        ' as a row index.
        Dim PrevSelectedIndex As Integer = SelectedIndex()
        CalGrid.Rows.Clear()

        Dim NumCalTableRows As Integer = CamTrackCal_GetTableEntryCount()

        For i As Integer = 0 To NumCalTableRows - 1
            Dim Zoom As Integer
            Dim Focus As Integer
            CamTrackCal_GetTableEntryEncoderValues(i, Zoom, Focus)

            Dim RowIndex As Integer = CalGrid.Rows.Add

            CalGrid.Rows(RowIndex).Cells(COL_FOCUS).Value = Zoom
            CalGrid.Rows(RowIndex).Cells(COL_ZOOM).Value = Focus

            If BaseTableEntry = i Then
                CalGrid.Rows(RowIndex).Cells(COL_ISBASE).Value = "*"
            Else
                CalGrid.Rows(RowIndex).Cells(COL_ISBASE).Value = String.Empty
            End If

            ' Each new row is deselected so that at most the restored row ends up selected.
            CalGrid.Rows(RowIndex).Selected = False
            ' Rows are added in table order after Clear, so this table index also equals the row
            ' index.
            CalGrid.Rows(RowIndex).Tag = i
        Next
        ' Example: with row 4 of 5 selected and entry 4 deleted, the grid rebuilds with 4 rows, so
        ' index 4 is out of range and no row is selected.
        If PrevSelectedIndex >= 0 AndAlso PrevSelectedIndex < CalGrid.Rows.Count Then
            CalGrid.Rows(PrevSelectedIndex).Selected = True
        End If

    End Sub

    Public Overloads Function SelectedIndex() As Integer
        If CalGrid.SelectedRows.Count = 0 Then
            Return -1
        Else
            ' Only the first selected row counts.
            Return CInt(CalGrid.SelectedRows(0).Tag)
        End If
    End Function

    Private Sub CalGrid_SelectionChanged(sender As Object, e As EventArgs) Handles CalGrid.SelectionChanged
        RaiseEvent SelectedIndexChanged(Me, SelectedIndex())
    End Sub

    Property ShowInfoColumn() As Boolean
        Get
            ' The column constants must follow the column order set in the designer.
            Return CalGrid.Columns(COL_DETAILS).Visible
        End Get
        Set(value As Boolean)
            CalGrid.Columns(COL_DETAILS).Visible = value
        End Set
    End Property

    Property ShowDeleteColumn() As Boolean
        Get
            Return CalGrid.Columns(COL_DELETE).Visible
        End Get
        Set(value As Boolean)
            CalGrid.Columns(COL_DELETE).Visible = value
        End Set
    End Property

    Private Sub CalGrid_CellMouseDown(sender As Object, e As DataGridViewCellMouseEventArgs) Handles CalGrid.CellMouseDown
        ' Header clicks carry index -1 and are ignored.
        If e.RowIndex = -1 OrElse e.ColumnIndex = -1 Then Return
        CalGrid.Rows(e.RowIndex).Selected = True

        If e.ColumnIndex = COL_DETAILS Then
            ' The row index is passed as the table index, which holds because rows mirror table
            ' order.
            CamTrackCal_Details.LoadOrPopDialog(New Point(Me.Right + SystemInformation.BorderSize.Width, Me.Top), e.RowIndex)
        ElseIf e.ColumnIndex = COL_DELETE Then
            Dim SelectedFocus As Integer = CInt(CalGrid.Rows(e.RowIndex).Cells(COL_FOCUS).Value)
            Dim SelectedZoom As Integer = CInt(CalGrid.Rows(e.RowIndex).Cells(COL_ZOOM).Value)

            Dim Prompt As String = "This will delete the entry in the calibration table."
            If m_InCalWizard Then Prompt += " Cancel will not undo this."
            Prompt += vbCrLf + vbCrLf
            Prompt += "Do you wish to continue?"

            Dim MsgResult As MsgBoxResult = GlobalScope.MsgBox(Prompt, MsgBoxStyle.YesNo, Nothing)
            If MsgResult = MsgBoxResult.Yes Then
                ' The entry is deleted by the row's Tag, and RefreshMe then sees a changed count
                ' and rebuilds.
                CamTrackCal_DeleteTableEntry(CInt(CalGrid.Rows(e.RowIndex).Tag))
                RaiseEvent TableChanged(Me)
                RefreshMe()
            End If
        End If

    End Sub

End Class
