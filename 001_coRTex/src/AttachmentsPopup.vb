''' <summary>
''' Popup form that lists the attachments of one segment in a grid, one row per attachment, showing
''' its name in its marker's colour, its X/Y/Z offsets and its weight. LoadOrPop stores the segment
''' index and rebuilds the rows. While the form is visible, it handles clicks and rectangle
''' selections in the main display: picking a marker or finishing a rectangle attaches markers to
''' the stored segment, and picking a segment makes that segment the stored one. Weight edits are
''' written back through the attachment object kept in each row's Tag. On every close the outline's
''' property selection is cleared.
''' </summary>
Friend Class AttachmentsPopup
#Region " DECLARATIONS "

    ' Declarations

    Private iSegment As Integer
#End Region

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponent()
    End Sub

#Region " FORM EVENTS "
    Private Sub AttachmentsPopup_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Outline properties are refreshed only when the user closes the form, not when the form
        ' is closed by code.
        If eventArgs.CloseReason = CloseReason.UserClosing Then
            MainForm.ctlCaptureOutline.RefreshProperties(True)
        End If
        MainForm.ctlCaptureOutline.ClearPropertySelection()
    End Sub
#End Region

#Region " LOAD AND POPULATE "
    Public Overloads Sub LoadOrPop(ByRef iSeg As Integer)
        Call MyBase.LoadOrPop(Nothing)
        iSegment = iSeg
        Call RefreshMe()
    End Sub
    Private Sub RefreshMe()

        ' Ending any pending edit first keeps an unfinished cell edit from being left open while
        ' RowCount changes the rows.
        AttachmentsGridX.EndEdit()
        Dim segmentRef As New SegmentDef(iSegment)
        Dim iAttachmentCount As Integer = segmentRef.Attachments
        AttachmentsGridX.RowCount = iAttachmentCount
        For index As Integer = 0 To iAttachmentCount - 1
            Dim AttachmentRef As New SegmentAttachmentDef(index, segmentRef)
            ' CellEndEdit reads this Tag to find which attachment a weight edit belongs to.
            AttachmentsGridX.Rows(index).Tag = AttachmentRef

            Dim markerCol As Integer = Model_GetMarkerColor(segmentRef.GetAttachment(index).iMarker)
            AttachmentsGridX.Item(0, index).Style.ForeColor = ColorControl.GetColorARGB(markerCol)
            AttachmentsGridX.Item(0, index).Value = AttachmentRef.Name
            AttachmentsGridX.Item(1, index).Value = AttachmentRef.OffsetX
            AttachmentsGridX.Item(2, index).Value = AttachmentRef.OffsetY
            AttachmentsGridX.Item(3, index).Value = AttachmentRef.OffsetZ
            AttachmentsGridX.Item(4, index).Value = AttachmentRef.Weight

        Next

    End Sub
#End Region

#Region " IMAGE EVENTS "
    Public Function Image_FinishRectangle() As Boolean

        ' Function returns True if it handles the click.
        ' Function returns False if it ignores the click.

        If Not Me.Visible Then Return False

        SelectRect_3D_Finish(1, -1)
        Solver_AttachSelectedMarkers(iSegment, -1)
        Return True
    End Function
    Public Function Image_MouseDown(ByVal e As MouseEventInfo) As Boolean

        ' Function returns True if it handles the click.
        ' Function returns False if it ignores the click.

        If Not Me.Visible Then Return False

        ' Pick nearest marker
        Dim iPickNames(10) As Integer
        Dim i As Integer
        Dim ret_val As Boolean = True
        For i = 0 To 10
            iPickNames(i) = 0
        Next
        ' Only slots 1 and 4 are set to -1; the result is then checked for pick types 1 and 4.
        iPickNames(1) = -1
        iPickNames(4) = -1

        Dim iPickType As Integer = MainDisplay_PickNearestOfThese(e.X, e.Y, iPickNames)
        Dim iGridRow As Integer = MainDisplay_GetSelectedIndex()
        If iPickType = 1 Then
            Dim lMarkerCount As Integer = Model_GetNumberOfMarkers()
            ' The selected index is used as a marker index, so it is checked against the marker
            ' count before attaching.
            If iGridRow >= 0 And iGridRow < lMarkerCount Then
                Solver_AttachMarker(iSegment, iGridRow, -1)
                MainForm.ctlCaptureOutline.RefreshProperties(True)
                Call RefreshMe()
            End If
        ElseIf iPickType = 4 Then
            Model_SelectNone()
            Segment_SetSelected(iGridRow, 1)
            MainForm.SelectionChanged()
            ' Later marker picks and rectangles attach to this newly selected segment, but the
            ' grid is not rebuilt here.
            iSegment = iGridRow
        End If
        ' Once the form is visible, this path always reports the click as handled, even when
        ' nothing was picked.
        Return ret_val

    End Function
#End Region

#Region " Grid Events "
    Private Sub AttachmentsGridX_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles AttachmentsGridX.CellEndEdit
        If e.ColumnIndex = 4 Then
            Dim SegmentAttachmentRef As SegmentAttachmentDef = CType(AttachmentsGridX.Rows(e.RowIndex).Tag, SegmentAttachmentDef)
            Try
                Dim fWeight As Double
                fWeight = CDbl(AttachmentsGridX.Item(e.ColumnIndex, e.RowIndex).Value)
                ' The weight is written only if it differs from the stored value.
                If Not fWeight = SegmentAttachmentRef.Weight Then SegmentAttachmentRef.Weight = fWeight
            Catch exception As Exception
                ' If the text cannot be converted, for example "abc", the cell is reset to the
                ' stored weight.
                AttachmentsGridX.Item(e.ColumnIndex, e.RowIndex).Value = CStr(SegmentAttachmentRef.Weight)
            End Try
        End If
    End Sub
#End Region

#Region " VIRTUAL FUNCTIONS "
    Public Overrides Function EditsDataType(ByVal iDataType As Integer) As Boolean
        Return (iDataType = 4)
    End Function
#End Region

End Class
