' Window for adjusting a prop's marker set by typed translation and rotation amounts, with a way
' to revert. Each load or pop zeroes the six offset boxes and saves every marker's measured offset
' as the revert baseline. Apply sends the typed amounts to the marker set. Cancel restores the
' saved offsets and asks for the skeleton to be recalculated and redrawn. Pressing a mouse button
' in a translation or rotation box opens the matching gizmo, and gizmos are closed when the window
' is hidden.
Option Explicit On
Option Strict On

Friend Class PropSegmentEditor
    Inherits SmartForm


    ' The markerset being edited by this window
    ' -1 is none
    Private m_iMS As Integer = -1

    'these are the start offsets so the revert button works.
    Private m_StartOffsets As New List(Of Double())

    Private m_Dirty As Boolean = False

    ''' <summary>
    ''' Zero means no gizmo of this kind is open; HideGizmos tests and resets against zero.
    ''' </summary>
    Private m_iRotationGizmoIndex As Integer = 0
    Private m_iTranslationGizmoIndex As Integer = 0

    ''' <summary>
    ''' Only controls directly on the form are disabled, not controls nested inside containers; On
    ''' Error Resume Next moves past any control that fails.
    ''' </summary>
    Public Sub Freeze()
        On Error Resume Next
        Dim ctl As System.Windows.Forms.Control
        For Each ctl In Me.Controls
            ctl.Enabled = False
        Next
    End Sub

    Public Sub Thaw()
        On Error Resume Next

        Dim ctl As System.Windows.Forms.Control
        For Each ctl In Me.Controls
            ctl.Enabled = True
        Next
    End Sub

    Private Sub m_btnDone_Click(sender As System.Object, e As System.EventArgs)
        Me.Close()
    End Sub

    Private Sub m_btnApply_Click(sender As System.Object, e As System.EventArgs) Handles m_btnApply.Click
        Call Apply()
    End Sub

    Private Sub m_btnRevert_Click(sender As System.Object, e As System.EventArgs) Handles m_btnRevert.Click
        Call Cancel()
    End Sub

    Public Property MarkerSet As Integer
        Get
            MarkerSet = m_iMS
        End Get
        Set
            m_iMS = Value
        End Set
    End Property

    ''' <summary>
    ''' Resets the revert baseline to the current offsets, so transforms applied before this call
    ''' can no longer be reverted by Cancel.
    ''' </summary>
    Protected Overrides Sub RefreshForLoadOrPop()
        m_Dirty = False

        m_TXOffset.SetText("0")
        m_TYOffset.SetText("0")
        m_TZOffset.SetText("0")

        m_RXOffset.SetText("0")
        m_RYOffset.SetText("0")
        m_RZOffset.SetText("0")

        'Save the starting prop transform so we can revert.
        m_StartOffsets.Clear()
        ' For example, a prop with three markers stores entries 0 to 2 for markers 0 to 2.
        Dim count As Integer = MarkerSet_GetNumberOfMarkers(m_iMS)
        For m As Integer = 0 To count - 1
            Dim offset(2) As Double
            MarkerSet_GetPropMarkerMeasuredOffset(m_iMS, m, offset(0), offset(1), offset(2))
            m_StartOffsets.Add(offset)
        Next


    End Sub

    Private Sub Apply()

        Dim dTx As Double
        Dim dTy As Double
        Dim dTz As Double
        Dim dRx As Double
        Dim dRy As Double
        Dim dRz As Double

        ' CDbl raises an exception if a box holds text that is not a number.
        dTx = CDbl(m_TXOffset.Text)
        dTy = CDbl(m_TYOffset.Text)
        dTz = CDbl(m_TZOffset.Text)

        dRx = CDbl(m_RXOffset.Text)
        dRy = CDbl(m_RYOffset.Text)
        dRz = CDbl(m_RZOffset.Text)
        'check for no new values
        If dTx = 0 AndAlso dTy = 0 AndAlso dTz = 0 AndAlso dRx = 0 AndAlso dRy = 0 AndAlso dRz = 0 Then Exit Sub

        'so we can revert
        m_Dirty = True
        MarkerSet_ApplyPropTransform(m_iMS, dTx, dTy, dTz, dRx, dRy, dRz)


    End Sub


    ''' <summary>
    ''' Returns the answer from the message box; offsets are restored only when the user chooses Ok.
    ''' </summary>
    Private Function Cancel() As MsgBoxResult

        Cancel = MsgBox("Cancel the changes that have been made to this prop?", MsgBoxStyle.OkCancel, "Cancel changes?")
        If Cancel = MsgBoxResult.Ok Then
            ' Walks the saved list rather than the current marker count, so only markers present
            ' at the last refresh are restored.
            For m As Integer = 0 To m_StartOffsets.Count - 1
                MarkerSet_SetPropMarkerMeasuredOffset(m_iMS, m, m_StartOffsets(m)(0), m_StartOffsets(m)(1), m_StartOffsets(m)(2))
            Next
            ' Recalculates the skeleton and requests a redraw so the restored offsets take effect
            ' on screen.
            Post_CalcSkeleton(1)
            MainDisplay_RequestRedraw(-1)
        End If


    End Function


    Private Sub PropSegmentEditor_FormClosed(sender As System.Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Clears the target set so a later open starts with no marker set until MarkerSet is
        ' assigned.
        m_iMS = -1
        m_Dirty = False
    End Sub


    ''' <summary>
    ''' 1 opens the translation gizmo and 2 the rotation gizmo; any other value only closes the open
    ''' gizmos.
    ''' </summary>
    Private Sub StartGizmo(iTranslateOrRotate As Integer)
        ' Closing first keeps at most one gizmo open at a time.
        Call HideGizmos()
        ' The gizmo targets the main marker set from this call, not m_iMS.
        Dim iMarkerSet As Integer = Orion_GetMainMarkerSet(CONTEXT_THIS, 0)

        If iMarkerSet < 0 Then
            Exit Sub
        End If

        If iTranslateOrRotate = 1 Then
            'start the translation gizmo
            m_iTranslationGizmoIndex = GizmoManager_EnableGizmo(EditorTypes.MainMarkerSetDef, iMarkerSet, "TRANSLATION")
        ElseIf iTranslateOrRotate = 2 Then
            'start the rotation gizmo
            m_iRotationGizmoIndex = GizmoManager_EnableGizmo(EditorTypes.MainMarkerSetDef, iMarkerSet, "ROTATION")
        End If

    End Sub

    Private Sub HideGizmos()
        If m_iRotationGizmoIndex <> 0 Then
            GizmoManager_DisableGizmo(m_iRotationGizmoIndex)
            m_iRotationGizmoIndex = 0
        End If

        If m_iTranslationGizmoIndex <> 0 Then
            GizmoManager_DisableGizmo(m_iTranslationGizmoIndex)
            m_iTranslationGizmoIndex = 0
        End If
    End Sub

    Private Sub m_T_Offset_MouseClick(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles m_TXOffset.MouseDown, m_TYOffset.MouseDown, m_TZOffset.MouseDown
        Call StartGizmo(1)
    End Sub

    Private Sub m_R_Offset_MouseClick(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles m_RXOffset.MouseDown, m_RYOffset.MouseDown, m_RZOffset.MouseDown
        Call StartGizmo(2)
    End Sub
    Private Sub PropSegmentEditor_VisibleChanged(sender As Object, e As System.EventArgs) Handles Me.VisibleChanged
        If Not Me.Visible Then
            HideGizmos()
        End If
    End Sub

    Private Sub OneUnnamedMarker_Button_Click(sender As Object, e As System.EventArgs) Handles OneUnnamedMarker_Button.Click
        MarkerSet_PropOrigin_SnapTo(1)
    End Sub

    Private Sub TwoUnnamedMarkers_Button_Click(sender As Object, e As System.EventArgs) Handles TwoUnnamedMarkers_Button.Click
        MarkerSet_PropOrigin_SnapTo(2)
    End Sub

    Private Sub AddMarkersToProp_Button_Click(sender As Object, e As EventArgs) Handles AddMarkersToProp_Button.Click
        MarkerSet_Prop_AddMarkers()
        ' Adding markers changes the marker count, so the baseline is saved again to include the
        ' new markers.
        RefreshForLoadOrPop()
    End Sub

    Private Sub RemeasureSelectedMarkers_Button_Click(sender As Object, e As EventArgs) Handles RemeasureSelectedMarkers_Button.Click
        MarkerSet_Prop_RemeasureSelectedMarkers()
    End Sub
End Class
