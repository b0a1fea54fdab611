<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SkyFeedbackPane
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SkyFeedbackPane))
        Me.lblText = New System.Windows.Forms.Label()
        Me.SkyFeedbackPaneContextMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.OpenSkyScriptEditorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ClearContentsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SkyFeedbackPaneContextMenu.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblText
        '
        resources.ApplyResources(Me.lblText, "lblText")
        Me.lblText.Name = "lblText"
        '
        'SkyFeedbackPaneContextMenu
        '
        Me.SkyFeedbackPaneContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OpenSkyScriptEditorToolStripMenuItem, Me.ClearContentsToolStripMenuItem})
        Me.SkyFeedbackPaneContextMenu.Name = "OpenSkyScriptEditorContextMenu"
        resources.ApplyResources(Me.SkyFeedbackPaneContextMenu, "SkyFeedbackPaneContextMenu")
        '
        'OpenSkyScriptEditorToolStripMenuItem
        '
        Me.OpenSkyScriptEditorToolStripMenuItem.Name = "OpenSkyScriptEditorToolStripMenuItem"
        resources.ApplyResources(Me.OpenSkyScriptEditorToolStripMenuItem, "OpenSkyScriptEditorToolStripMenuItem")
        '
        'ClearContentsToolStripMenuItem
        '
        Me.ClearContentsToolStripMenuItem.Name = "ClearContentsToolStripMenuItem"
        resources.ApplyResources(Me.ClearContentsToolStripMenuItem, "ClearContentsToolStripMenuItem")
        '
        'SkyFeedbackPane
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.lblText)
        Me.Name = "SkyFeedbackPane"
        Me.SkyFeedbackPaneContextMenu.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents lblText As Label
    Friend WithEvents SkyFeedbackPaneContextMenu As ContextMenuStrip
    Friend WithEvents OpenSkyScriptEditorToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ClearContentsToolStripMenuItem As ToolStripMenuItem
End Class
