' Shows the rotation angle, rotation axis, translation and length of the currently selected
' skeleton segment, re-read from the model through SegmentDef.GetValues. The owning control calls
' SelectionChanged and ModelEdited only while this dialog is visible. Entering one of the four
' text boxes enables a matching gizmo on the segment, and leaving it disables that gizmo, so at
' most one gizmo index is held. Showing or hiding the dialog clears the model selection.
Imports System.Windows.Forms
Imports coRTex.EVaRT_dll_Declarations

Friend Class RayTrakRefitSkeletonDialog

    ''' <summary>
    ''' A value of 0 means no gizmo is currently enabled.
    ''' </summary>
    Private m_iGizmoIndex As Integer = 0
    Private m_SelectedSegment As SegmentDef = Nothing

    Public Sub New()
        InitializeComponent()
    End Sub

    Protected Overrides Sub RefreshForLoadOrPop()
        MyBase.RefreshForLoadOrPop()
        Model_SelectNone()
    End Sub

    ''' <summary>
    ''' Segment_GetCurrent returns -1 when nothing is selected. ModelEdited(-1) then refills or
    ''' blanks the boxes, and RefreshGizmos(Nothing) removes any gizmo left over from the previous
    ''' segment.
    ''' </summary>
    Public Sub SelectionChanged()
        ' Get current segment
        Dim nCurSegment As Integer = Segment_GetCurrent()
        If nCurSegment <> -1 Then
            m_SelectedSegment = New SegmentDef(nCurSegment)
            m_SegmentLabel.Text = "Segment: " + m_SelectedSegment.Name
        Else
            m_SelectedSegment = Nothing
            m_SegmentLabel.Text = "Segment: <NONE SELECTED>"
        End If
        ModelEdited(-1)
        RefreshGizmos(Nothing)
    End Sub

    ''' <summary>
    ''' EditType is not used here. The values are re-read from the model before display, and
    ''' DoEvents lets pending UI messages run so the boxes update during a series of edits.
    ''' </summary>
    Public Sub ModelEdited(ByVal EditType As Integer)
        ' Refresh the current segment def
        If m_SelectedSegment IsNot Nothing Then
            m_SelectedSegment.GetValues()

            m_txtRotationAngle.Text = m_SelectedSegment.RotationAngle
            m_txtRotationAxis.Text = m_SelectedSegment.RotationAxis
            m_txtTranslation.Text = m_SelectedSegment.Translation
            m_txtLength.Text = m_SelectedSegment.Length.ToString
            Application.DoEvents()
        Else
            m_txtRotationAngle.Text = ""
            m_txtRotationAxis.Text = ""
            m_txtTranslation.Text = ""
            m_txtLength.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' This runs on both show and hide, so the dialog always opens and closes with an empty
    ''' selection, and the main form is told about it.
    ''' </summary>
    Private Sub RayTrakRefitSkeletonDialog_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        Model_SelectNone()
        MainForm.SelectionChanged()
    End Sub

    ''' <summary>
    ''' Any existing gizmo is always disabled first, so a Nothing sender only clears it. No gizmo is
    ''' added without a skeleton or a selected segment. For example, entering m_txtRotationAxis
    ''' enables a ROTATION gizmo on the selected segment's index.
    ''' </summary>
    Private Sub RefreshGizmos(ByVal Sender As Object)

        ' Kill original gizmo
        If m_iGizmoIndex <> 0 Then
            GizmoManager_DisableGizmo(m_iGizmoIndex)
            m_iGizmoIndex = 0
        End If
        If Sender Is Nothing Then Return

        ' Turn on selected Gizmo
        If Model_GetSkeletonType = ModelSkeleton.SKELETON_NONE Then Exit Sub
        If m_SelectedSegment Is Nothing Then Exit Sub
        Dim nSegment As Integer = m_SelectedSegment.Index
        Dim sGizmoType As String

        ' Add new gizmo
        If Sender Is m_txtRotationAngle OrElse Sender Is m_txtRotationAxis Then
            sGizmoType = "ROTATION"
            m_iGizmoIndex = GizmoManager_EnableGizmo(EditorTypes.Segment, nSegment, sGizmoType)
            MainForm.TakeFocus()
        ElseIf Sender Is m_txtTranslation Then
            sGizmoType = "TRANSLATION"
            m_iGizmoIndex = GizmoManager_EnableGizmo(EditorTypes.Segment, nSegment, sGizmoType)
            MainForm.TakeFocus()
        ElseIf Sender Is m_txtLength Then
            ' Length doesn't display for roots
            If Model_GetSkeletonBoneAxis() <> -1 Then

                sGizmoType = "LENGTH"
                m_iGizmoIndex = GizmoManager_EnableGizmo(EditorTypes.Segment, nSegment, sGizmoType)
                MainForm.TakeFocus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' One handler serves all four text boxes, and the sender identifies which gizmo to show.
    ''' </summary>
    Private Sub m_txtRotationAngle_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles m_txtRotationAngle.Enter, m_txtRotationAxis.Enter, m_txtTranslation.Enter, m_txtLength.Enter
        RefreshGizmos(sender)
    End Sub

    Private Sub m_txtRotationAngle_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles m_txtRotationAngle.Leave, m_txtRotationAxis.Leave, m_txtTranslation.Leave, m_txtLength.Leave
        RefreshGizmos(Nothing)
    End Sub
End Class
