<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CortexToolStrip
    Inherits MyUserControl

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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CortexToolStrip))
        Me.mnuToolStrip = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.btnSettings = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnAddCustom = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnRemoveCustom = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuToolStrip.SuspendLayout()
        Me.SuspendLayout()
        '
        'mnuToolStrip
        '
        Me.mnuToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnSettings, Me.btnAddCustom, Me.btnRemoveCustom})
        Me.mnuToolStrip.Name = "mnuToolStrip"
        resources.ApplyResources(Me.mnuToolStrip, "mnuToolStrip")
        '
        'btnSettings
        '
        Me.btnSettings.Name = "btnSettings"
        resources.ApplyResources(Me.btnSettings, "btnSettings")
        '
        'btnAddCustom
        '
        Me.btnAddCustom.Name = "btnAddCustom"
        resources.ApplyResources(Me.btnAddCustom, "btnAddCustom")
        '
        'btnRemoveCustom
        '
        Me.btnRemoveCustom.Name = "btnRemoveCustom"
        resources.ApplyResources(Me.btnRemoveCustom, "btnRemoveCustom")
        '
        'CortexToolStrip
        '
        Me.Name = "CortexToolStrip"
        resources.ApplyResources(Me, "$this")
        Me.mnuToolStrip.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents mnuToolStrip As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents btnSettings As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnAddCustom As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnRemoveCustom As System.Windows.Forms.ToolStripMenuItem
End Class
