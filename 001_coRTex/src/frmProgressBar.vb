''' <summary>
''' Shows that a long task is still running. Once timerCover is started, the window comes up at
''' its first tick and its bar moves on at every tick, until Hide stops it.
''' </summary>
Friend Class frmProgressBar
    Inherits Form

    Friend WithEvents timerCover As New Timer With {.Interval = 500}
    Private ReadOnly barProgress As New ProgressBar With {.Dock = DockStyle.Fill, .Maximum = 20}

    Public Sub New()
        Text = "Please wait..."
        FormBorderStyle = FormBorderStyle.FixedToolWindow
        StartPosition = FormStartPosition.CenterScreen
        ClientSize = New Size(260, 24)
        ShowInTaskbar = False
        Controls.Add(barProgress)
    End Sub

    Private Sub timerCover_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles timerCover.Tick
        If Not Visible Then Show()
        barProgress.Value = (barProgress.Value + 1) Mod (barProgress.Maximum + 1)
    End Sub

    Public Shadows Sub Hide()
        timerCover.Stop()
        MyBase.Hide()
    End Sub
End Class
