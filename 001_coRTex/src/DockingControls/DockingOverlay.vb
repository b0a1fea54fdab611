' An overlay that holds the proposed dock side and target host, both set by Floater during a drag.
Namespace DockingControls
Partial Friend Class DockingOverlay
    Public Dock As DockStyle
    Public DockHostControl As Control

    Public Sub New()
        InitializeComponent()
    End Sub

End Class
End Namespace
