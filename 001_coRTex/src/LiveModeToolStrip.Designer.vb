<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LiveModeToolStrip
    Inherits CortexToolStrip

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(LiveModeToolStrip))
        Me.ButtonToolStrip = New System.Windows.Forms.ToolStrip()
        Me.SuspendLayout()
        '
        'ButtonToolStrip
        '
        Me.ButtonToolStrip.AllowItemReorder = True
        resources.ApplyResources(Me.ButtonToolStrip, "ButtonToolStrip")
        Me.ButtonToolStrip.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ButtonToolStrip.ImageScalingSize = New System.Drawing.Size(36, 36)
        Me.ButtonToolStrip.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.Flow
        Me.ButtonToolStrip.Name = "ButtonToolStrip"
        Me.ButtonToolStrip.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.ButtonToolStrip.Stretch = True
        '
        'LiveModeToolStrip
        '
        Me.Controls.Add(Me.ButtonToolStrip)
        Me.Name = "LiveModeToolStrip"
        resources.ApplyResources(Me, "$this")
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents ButtonToolStrip As System.Windows.Forms.ToolStrip
End Class
