Namespace DockingControls
Partial Friend Class Floater
    Inherits Form

    Private Sub InitializeComponent()
        Me.SuspendLayout()
        '
        'Floater
        '
        Me.ClientSize = New System.Drawing.Size(284, 261)
        Me.FormBorderStyle = FormBorderStyle.SizableToolWindow
        Me.MaximizeBox = False
        Me.Name = "Floater"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.ResumeLayout(False)

    End Sub
End Class
End Namespace
