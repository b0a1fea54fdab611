' Turns B, PageUp, PageDown and F5 into hotkey tasks run in the current program mode, and keeps
' the popup's visibility agreeing with the dll's focus-enable flag. KeyDown feeds HandleKey, and
' on load SmartForm_KeyDown is detached from KeyDown so only HandleKey responds to keys.
Imports System
Imports System.Windows
Imports System.Windows.Forms


Friend Class InsightPopup

    ''' <summary>
    ''' Returns False for any other key so the caller can treat it as unhandled.
    ''' </summary>
    Public Function HandleKey(ByVal keyCode As Keys) As Boolean
        Select Case keyCode
            Case Keys.B
                HotKeyTask.StartFocusing.Perform(g_ProgramMode)
                Return (True)
            Case Keys.PageUp
                HotKeyTask.PrevRaptor.Perform(g_ProgramMode)
                Return (True)
            Case Keys.PageDown
                HotKeyTask.NextRaptor.Perform(g_ProgramMode)
                Return (True)
            Case Keys.F5
                HotKeyTask.ToggleFocus.Perform(g_ProgramMode)
                Return (True)
        End Select
        Return (False)
    End Function

    Private Sub InsightPopup_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        HandleKey(e.KeyCode)
    End Sub

    Private Sub InsightPopup_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        Dim visibleState As Boolean
        ' Any nonzero value from the dll counts as focusing enabled.
        visibleState = (EVaRT_dll_Declarations.Raptor_GetFocusEnable() <> 0)
        'make sure the visible state is synced with the dll's controlling 
        'focusing task's state
        If (Visible <> visibleState) Then
            ' For example, if the popup becomes visible while the dll reports 0, the toggle runs
            ' to bring the two back into agreement.
            Actions.Action_ToggleFocus()
        End If
    End Sub


    Private Sub InsightPopup_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        'override this so that the key previewing doesn't happen
        RemoveHandler Me.KeyDown, New KeyEventHandler(AddressOf SmartForm_KeyDown)
    End Sub

End Class
