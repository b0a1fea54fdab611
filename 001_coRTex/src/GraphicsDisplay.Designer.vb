<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class GraphicsDisplay
    Inherits MyUserControl

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(GraphicsDisplay))
        Me.SplitContainer_MainDisplay = New System.Windows.Forms.SplitContainer()
        Me.SplitContainer_Panes_1_3 = New System.Windows.Forms.SplitContainer()
        Me.PaneLabel1 = New System.Windows.Forms.Label()
        Me.Pane_1 = New coRTex.GraphicsDisplay.GraphicsPane()
        Me.PaneLabel3 = New System.Windows.Forms.Label()
        Me.Pane_3 = New coRTex.GraphicsDisplay.GraphicsPane()
        Me.SplitContainer_Panes_2_4 = New System.Windows.Forms.SplitContainer()
        Me.PaneLabel2 = New System.Windows.Forms.Label()
        Me.Pane_2 = New coRTex.GraphicsDisplay.GraphicsPane()
        Me.PaneLabel4 = New System.Windows.Forms.Label()
        Me.Pane_4 = New coRTex.GraphicsDisplay.GraphicsPane()
        Me.ContextMenuStripAnalog = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuAnalog_VisibleChannels = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAnalog_ShifttheData = New System.Windows.Forms.ToolStripMenuItem()
        CType(Me.SplitContainer_MainDisplay, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer_MainDisplay.Panel1.SuspendLayout()
        Me.SplitContainer_MainDisplay.Panel2.SuspendLayout()
        Me.SplitContainer_MainDisplay.SuspendLayout()
        CType(Me.SplitContainer_Panes_1_3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer_Panes_1_3.Panel1.SuspendLayout()
        Me.SplitContainer_Panes_1_3.Panel2.SuspendLayout()
        Me.SplitContainer_Panes_1_3.SuspendLayout()
        CType(Me.SplitContainer_Panes_2_4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer_Panes_2_4.Panel1.SuspendLayout()
        Me.SplitContainer_Panes_2_4.Panel2.SuspendLayout()
        Me.SplitContainer_Panes_2_4.SuspendLayout()
        Me.ContextMenuStripAnalog.SuspendLayout()
        Me.SuspendLayout()
        '
        'SplitContainer_MainDisplay
        '
        Me.SplitContainer_MainDisplay.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.SplitContainer_MainDisplay, "SplitContainer_MainDisplay")
        Me.SplitContainer_MainDisplay.Name = "SplitContainer_MainDisplay"
        '
        'SplitContainer_MainDisplay.Panel1
        '
        Me.SplitContainer_MainDisplay.Panel1.BackColor = System.Drawing.Color.White
        Me.SplitContainer_MainDisplay.Panel1.Controls.Add(Me.SplitContainer_Panes_1_3)
        '
        'SplitContainer_MainDisplay.Panel2
        '
        Me.SplitContainer_MainDisplay.Panel2.Controls.Add(Me.SplitContainer_Panes_2_4)
        '
        'SplitContainer_Panes_1_3
        '
        Me.SplitContainer_Panes_1_3.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.SplitContainer_Panes_1_3, "SplitContainer_Panes_1_3")
        Me.SplitContainer_Panes_1_3.Name = "SplitContainer_Panes_1_3"
        '
        'SplitContainer_Panes_1_3.Panel1
        '
        Me.SplitContainer_Panes_1_3.Panel1.Controls.Add(Me.PaneLabel1)
        Me.SplitContainer_Panes_1_3.Panel1.Controls.Add(Me.Pane_1)
        '
        'SplitContainer_Panes_1_3.Panel2
        '
        Me.SplitContainer_Panes_1_3.Panel2.Controls.Add(Me.PaneLabel3)
        Me.SplitContainer_Panes_1_3.Panel2.Controls.Add(Me.Pane_3)
        '
        'PaneLabel1
        '
        resources.ApplyResources(Me.PaneLabel1, "PaneLabel1")
        Me.PaneLabel1.Name = "PaneLabel1"
        '
        'Pane_1
        '
        resources.ApplyResources(Me.Pane_1, "Pane_1")
        Me.Pane_1.BackColor = System.Drawing.Color.White
        Me.Pane_1.Name = "Pane_1"
        '
        'PaneLabel3
        '
        resources.ApplyResources(Me.PaneLabel3, "PaneLabel3")
        Me.PaneLabel3.Name = "PaneLabel3"
        '
        'Pane_3
        '
        resources.ApplyResources(Me.Pane_3, "Pane_3")
        Me.Pane_3.BackColor = System.Drawing.SystemColors.Window
        Me.Pane_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Pane_3.Name = "Pane_3"
        '
        'SplitContainer_Panes_2_4
        '
        resources.ApplyResources(Me.SplitContainer_Panes_2_4, "SplitContainer_Panes_2_4")
        Me.SplitContainer_Panes_2_4.Name = "SplitContainer_Panes_2_4"
        '
        'SplitContainer_Panes_2_4.Panel1
        '
        Me.SplitContainer_Panes_2_4.Panel1.Controls.Add(Me.PaneLabel2)
        Me.SplitContainer_Panes_2_4.Panel1.Controls.Add(Me.Pane_2)
        '
        'SplitContainer_Panes_2_4.Panel2
        '
        Me.SplitContainer_Panes_2_4.Panel2.Controls.Add(Me.PaneLabel4)
        Me.SplitContainer_Panes_2_4.Panel2.Controls.Add(Me.Pane_4)
        '
        'PaneLabel2
        '
        resources.ApplyResources(Me.PaneLabel2, "PaneLabel2")
        Me.PaneLabel2.Name = "PaneLabel2"
        '
        'Pane_2
        '
        resources.ApplyResources(Me.Pane_2, "Pane_2")
        Me.Pane_2.BackColor = System.Drawing.Color.White
        Me.Pane_2.Name = "Pane_2"
        '
        'PaneLabel4
        '
        resources.ApplyResources(Me.PaneLabel4, "PaneLabel4")
        Me.PaneLabel4.Name = "PaneLabel4"
        '
        'Pane_4
        '
        resources.ApplyResources(Me.Pane_4, "Pane_4")
        Me.Pane_4.BackColor = System.Drawing.Color.White
        Me.Pane_4.Name = "Pane_4"
        '
        'ContextMenuStripAnalog
        '
        Me.ContextMenuStripAnalog.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuAnalog_VisibleChannels, Me.mnuAnalog_ShifttheData})
        Me.ContextMenuStripAnalog.Name = "ContextMenuStripAnalog"
        resources.ApplyResources(Me.ContextMenuStripAnalog, "ContextMenuStripAnalog")
        '
        'mnuAnalog_VisibleChannels
        '
        Me.mnuAnalog_VisibleChannels.Name = "mnuAnalog_VisibleChannels"
        resources.ApplyResources(Me.mnuAnalog_VisibleChannels, "mnuAnalog_VisibleChannels")
        '
        'mnuAnalog_ShifttheData
        '
        Me.mnuAnalog_ShifttheData.Name = "mnuAnalog_ShifttheData"
        resources.ApplyResources(Me.mnuAnalog_ShifttheData, "mnuAnalog_ShifttheData")
        '
        'GraphicsDisplay
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.SplitContainer_MainDisplay)
        Me.DoubleBuffered = True
        Me.Name = "GraphicsDisplay"
        Me.SplitContainer_MainDisplay.Panel1.ResumeLayout(False)
        Me.SplitContainer_MainDisplay.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer_MainDisplay, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer_MainDisplay.ResumeLayout(False)
        Me.SplitContainer_Panes_1_3.Panel1.ResumeLayout(False)
        Me.SplitContainer_Panes_1_3.Panel1.PerformLayout()
        Me.SplitContainer_Panes_1_3.Panel2.ResumeLayout(False)
        Me.SplitContainer_Panes_1_3.Panel2.PerformLayout()
        CType(Me.SplitContainer_Panes_1_3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer_Panes_1_3.ResumeLayout(False)
        Me.SplitContainer_Panes_2_4.Panel1.ResumeLayout(False)
        Me.SplitContainer_Panes_2_4.Panel1.PerformLayout()
        Me.SplitContainer_Panes_2_4.Panel2.ResumeLayout(False)
        Me.SplitContainer_Panes_2_4.Panel2.PerformLayout()
        CType(Me.SplitContainer_Panes_2_4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer_Panes_2_4.ResumeLayout(False)
        Me.ContextMenuStripAnalog.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents SplitContainer_MainDisplay As System.Windows.Forms.SplitContainer
    Private WithEvents SplitContainer_Panes_1_3 As System.Windows.Forms.SplitContainer
    Private WithEvents SplitContainer_Panes_2_4 As System.Windows.Forms.SplitContainer
    Friend WithEvents ContextMenuStripAnalog As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnuAnalog_VisibleChannels As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAnalog_ShifttheData As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents Pane_1 As GraphicsPane
    Friend WithEvents PaneLabel1 As System.Windows.Forms.Label
    Private WithEvents Pane_3 As GraphicsPane
    Friend WithEvents PaneLabel3 As System.Windows.Forms.Label
    Private WithEvents Pane_2 As GraphicsPane
    Friend WithEvents PaneLabel2 As System.Windows.Forms.Label
    Private WithEvents Pane_4 As GraphicsPane
    Friend WithEvents PaneLabel4 As System.Windows.Forms.Label
End Class
