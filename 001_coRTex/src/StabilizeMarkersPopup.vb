' Lets the user pick a skeleton segment and stabilize the markers selected in the marker grid
' relative to it. The grid gets its row count and a MarkerDef for each row through the two
' callbacks at the bottom. The segment combo is rebuilt from the skeleton on load and on every
' drop-down, so each item's index is the segment index passed to the stabilize call. A change to
' the main marker set clears the segment choice and refreshes the grid.
Partial Friend Class StabilizeMarkersPopup
    Inherits SmartForm

    Public Sub New()
        InitializeComponent()

        coRTex.Events.MainMarkerSetChangedSubscribe(AddressOf MainMarkerSetChanged)

        gridMarkers.ConfigureGrid(AddressOf GetNumberOfMarkers, AddressOf GetMarkerDef, Nothing, Nothing, Nothing, Nothing)

    End Sub

    Protected Overrides Sub RefreshForLoadOrPop()

        MyBase.RefreshForLoadOrPop()

        gridMarkers.RefreshMe()
        RepopulateSegmentCombo()

        ' Rebuilding the combo leaves no valid choice, so the selection is cleared and the user
        ' must pick a segment again.
        cbSegments.SelectedIndex = -1

    End Sub

    Private Sub cbSegments_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbSegments.DropDown
        RepopulateSegmentCombo()
    End Sub
    Private Sub RepopulateSegmentCombo()

        Dim builderSegName As System.Text.StringBuilder
        Dim iSegment As Integer

        cbSegments.Items.Clear()
        Dim NumSegments As Integer = Skeleton_GetNumberOfSegments()

        For iSegment = 0 To NumSegments - 1
            ' A fresh 128-character buffer is used for each name, and items are added in segment
            ' order to keep combo index and segment index equal.
            builderSegName = New System.Text.StringBuilder(128)
            Skeleton_GetSegmentName(iSegment, builderSegName)
            cbSegments.Items.Add(builderSegName.ToString)
        Next

    End Sub

    Private Sub btnStabilize_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStabilize.Click

        Dim iSegment As Integer = cbSegments.SelectedIndex

        If iSegment = -1 Then
            MsgBox("Select a segment to stabilize with respect to")
            Exit Sub
        End If

        If gridMarkers.GetNumberOfSelectedDefs = 0 Then
            MsgBox("No markers are selected")
            Exit Sub
        End If

        Windows.Forms.Cursor.Current = Cursors.WaitCursor
        ' A status of 0 is reported as success and any other value as failure.
        Dim Status As Integer = Post_StabalizeSelectedMarkers(iSegment)
        Windows.Forms.Cursor.Current = Cursors.Default

        If Status = 0 Then
            MsgBox("Stabalize complete")
        Else
            MsgBox("Stabalize failed")
        End If

    End Sub

    Private Sub MainMarkerSetChanged()
        cbSegments.SelectedIndex = -1
        gridMarkers.RefreshMe()
    End Sub

    Public Sub SelectionChanged()
        gridMarkers.RefreshMe()
    End Sub

    Private Function GetNumberOfMarkers() As Integer
        Return Model_GetNumberOfMarkers()
    End Function
    Private Function GetMarkerDef(ByVal iMarker As Integer) As MarkerDef
        Return New MarkerDef(iMarker)
    End Function
End Class
