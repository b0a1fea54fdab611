''' <summary>
''' Closing only hides the form and cancels the close, so the same instance can be shown again.
''' </summary>
Friend Class ScriptPopup
    Private Sub ScriptPopup_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Me.Visible = False
        e.Cancel = True
    End Sub
End Class
