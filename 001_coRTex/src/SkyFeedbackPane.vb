' A pane with a context menu opened by a right-click; its items clear the Sky pane text through
' frmSky and open the SkyScript editor.
Partial Public Class SkyFeedbackPane
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.

    End Sub


    Private Sub ClearContentsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClearContentsToolStripMenuItem.Click
        frmSky.ClearSkyPaneText()
    End Sub

    Private Sub OpenSkyScriptEditorToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenSkyScriptEditorToolStripMenuItem.Click
        Action_PopupSky()
    End Sub

    Private Sub SkyFeedbackPane_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then
            ' X and Y are relative to the pane, so the menu opens at the click point.
            SkyFeedbackPaneContextMenu.Show(Me, e.X, e.Y)
        End If
    End Sub
End Class
