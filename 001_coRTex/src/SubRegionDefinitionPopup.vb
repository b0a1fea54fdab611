' Edits which markers belong to one rigid subset, chosen by the region index given to LoadOrPop.
' LoadOrPop must run before the other methods use m_iRegion. A click on the main display picks the
' nearest entity and toggles that marker's membership. RefreshMe rebuilds the grid from the stored
' subset and sizes the form to fit it. When a cell edit ends, only the max-error column is written
' back.
Partial Friend Class SubRegionDefinitionPopup
    Inherits SmartEditor

    Private m_iRegion As Integer

    Public Sub New()

        InitializeComponent()

    End Sub
    Public Overloads Sub LoadOrPop(ByVal iRegion As Integer)

        MyBase.LoadOrPop(Nothing)
        m_iRegion = iRegion

        RefreshMe()

    End Sub
    Public Function Image_MouseDown(ByVal e As MouseEventInfo) As Boolean

        Dim iMarker As Integer

        ' Holds eleven flags, 0 to 10; only index 1 is set, and the picked index is then used as a
        ' marker index.
        Dim iEntityTypes(10) As Integer
        Dim iEntityIndex As Integer
        Dim Status As Integer

        For iEntityType As Integer = 0 To 10
            iEntityTypes(iEntityType) = 0
        Next
        iEntityTypes(1) = 1

        Status = MainDisplay_PickNearestOfThese(e.X, e.Y, iEntityTypes)
        iEntityIndex = MainDisplay_GetSelectedIndex()

        ' On a status of 1, the index is still checked against the current marker count, so an
        ' out-of-range pick does nothing.
        If Status = 1 Then
            iMarker = iEntityIndex

            Dim NumMarkers As Integer = Model_GetNumberOfMarkers()
            If iMarker >= 0 And iMarker < NumMarkers Then
                Nail_ToggleMarkerInSubRegion(m_iRegion, iMarker)
                MainForm.ctlCaptureOutline.RefreshProperties(True)
                RefreshMe()
            End If

        End If

        Return True

    End Function
    Public Sub RefreshMe()

        Dim builderName As New System.Text.StringBuilder(128)
        Nail_GetSubRegionName(m_iRegion, builderName)
        Me.Text = "Select Markers for Rigid Subset: " + builderName.ToString()

        m_iRegion = m_iRegion

        Dim NumAttachments As Integer = Nail_GetNumberOfMarkersInSubRegion(m_iRegion)

        AttachmentsGrid.RowCount = NumAttachments

        For iAttachment As Integer = 0 To NumAttachments - 1

            Dim iMarker As Integer
            Dim fMaxErr As Single
            Dim x, y, z As Single

            Dim builder As New System.Text.StringBuilder(128)
            Nail_GetMarkerInSubRegion(m_iRegion, iAttachment, iMarker, x, y, z, fMaxErr)
            Model_GetMarkerName(iMarker, builder)
            Dim sName As String = builder.ToString()

            Dim iColorARGB As Integer = Model_GetMarkerColor(iMarker)
            Dim aColor As Color = ColorControl.GetColorARGB(iColorARGB)

            ' Marker numbers are shown one-based, so index 0 appears as "1".
            AttachmentsGrid.Item(0, iAttachment).Value = CStr(iMarker + 1)
            AttachmentsGrid.Item(1, iAttachment).Value = sName
            AttachmentsGrid.Item(2, iAttachment).Value = CStr(x)
            AttachmentsGrid.Item(3, iAttachment).Value = CStr(y)
            AttachmentsGrid.Item(4, iAttachment).Value = CStr(z)
            AttachmentsGrid.Item(5, iAttachment).Value = CStr(fMaxErr)

        Next

        Dim rowHeight As Integer = AttachmentsGrid.RowTemplate.Height

        ' The grid is sized for every row plus two, e.g. 3 markers at a row height of 22 give 110
        ' pixels. The form is then sized to stop one row above the grid's bottom, plus its frame
        ' height.
        Me.AttachmentsGrid.Height = (NumAttachments + 2) * rowHeight

        Dim dHeight As Integer = Me.Height - Me.ClientRectangle.Height
        Me.Height = Me.AttachmentsGrid.Bottom + dHeight - rowHeight

        Dim dWidth As Integer = Me.Width - Me.ClientRectangle.Width
        Me.Width = Me.AttachmentsGrid.Right - 2 + dWidth

    End Sub
    Private Sub AttachmentsGrid_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles AttachmentsGrid.CellEndEdit
        Dim iAttachment As Integer = e.RowIndex
        Dim iCol As Integer = e.ColumnIndex

        ' If CSng or the setter throws, RefreshMe rewrites the grid from the stored values and
        ' undoes the edit.
        If e.ColumnIndex = 5 Then
            Try
                Nail_SetMaxErrorForSubRegionMarker(m_iRegion, iAttachment, CSng(AttachmentsGrid.Item(iCol, iAttachment).Value))
            Catch ex As Exception
                RefreshMe()
            End Try
        End If

    End Sub

    Public Overrides Function EditsDataType(ByVal iDataType As Integer) As Boolean
        Return iDataType = 21
    End Function
End Class
