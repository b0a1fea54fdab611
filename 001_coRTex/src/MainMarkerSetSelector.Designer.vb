<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MainMarkerSetSelector
    Inherits MyUserControl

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainMarkerSetSelector))
        Me.MarkerSetTabs = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.NewButton = New System.Windows.Forms.Button()
        Me.AddMarkerSetButton = New System.Windows.Forms.Button()
        Me.OpenMarkerSetDialog = New System.Windows.Forms.OpenFileDialog()
        Me.Label = New System.Windows.Forms.Label()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuRemove = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuReplace = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSave = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSaveAs = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSaveAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuShiftLeft = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuShiftRight = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuVisible = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuShowAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHideAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpacitySlider = New System.Windows.Forms.TrackBar()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.DimmerPanel = New System.Windows.Forms.Panel()
        Me.mnuResetIDs = New System.Windows.Forms.ToolStripMenuItem()
        Me.MarkerSetTabs.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        CType(Me.OpacitySlider, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.DimmerPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'MarkerSetTabs
        '
        resources.ApplyResources(Me.MarkerSetTabs, "MarkerSetTabs")
        Me.MarkerSetTabs.Controls.Add(Me.TabPage1)
        Me.MarkerSetTabs.Controls.Add(Me.TabPage2)
        Me.MarkerSetTabs.Name = "MarkerSetTabs"
        Me.MarkerSetTabs.SelectedIndex = 0
        '
        'TabPage1
        '
        resources.ApplyResources(Me.TabPage1, "TabPage1")
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        resources.ApplyResources(Me.TabPage2, "TabPage2")
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'NewButton
        '
        resources.ApplyResources(Me.NewButton, "NewButton")
        Me.NewButton.Name = "NewButton"
        Me.NewButton.UseVisualStyleBackColor = True
        '
        'AddMarkerSetButton
        '
        resources.ApplyResources(Me.AddMarkerSetButton, "AddMarkerSetButton")
        Me.AddMarkerSetButton.Name = "AddMarkerSetButton"
        Me.AddMarkerSetButton.UseVisualStyleBackColor = True
        '
        'OpenMarkerSetDialog
        '
        Me.OpenMarkerSetDialog.DefaultExt = "*.prj"
        resources.ApplyResources(Me.OpenMarkerSetDialog, "OpenMarkerSetDialog")
        Me.OpenMarkerSetDialog.InitialDirectory = """"""
        Me.OpenMarkerSetDialog.RestoreDirectory = True
        Me.OpenMarkerSetDialog.ShowReadOnly = True
        '
        'Label
        '
        resources.ApplyResources(Me.Label, "Label")
        Me.Label.Name = "Label"
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuResetIDs, Me.mnuRemove, Me.mnuReplace, Me.mnuSave, Me.mnuSaveAs, Me.mnuSaveAll, Me.mnuShiftLeft, Me.mnuShiftRight, Me.mnuVisible, Me.mnuShowAll, Me.mnuHideAll})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        resources.ApplyResources(Me.ContextMenuStrip1, "ContextMenuStrip1")
        '
        'mnuRemove
        '
        Me.mnuRemove.Name = "mnuRemove"
        resources.ApplyResources(Me.mnuRemove, "mnuRemove")
        '
        'mnuReplace
        '
        Me.mnuReplace.Name = "mnuReplace"
        resources.ApplyResources(Me.mnuReplace, "mnuReplace")
        '
        'mnuSave
        '
        Me.mnuSave.Image = My.Resources.Resources.save
        Me.mnuSave.Name = "mnuSave"
        resources.ApplyResources(Me.mnuSave, "mnuSave")
        '
        'mnuSaveAs
        '
        Me.mnuSaveAs.Name = "mnuSaveAs"
        resources.ApplyResources(Me.mnuSaveAs, "mnuSaveAs")
        '
        'mnuSaveAll
        '
        Me.mnuSaveAll.Name = "mnuSaveAll"
        resources.ApplyResources(Me.mnuSaveAll, "mnuSaveAll")
        '
        'mnuShiftLeft
        '
        Me.mnuShiftLeft.Image = My.Resources.Resources.ArrowLeft
        Me.mnuShiftLeft.Name = "mnuShiftLeft"
        resources.ApplyResources(Me.mnuShiftLeft, "mnuShiftLeft")
        '
        'mnuShiftRight
        '
        Me.mnuShiftRight.Image = My.Resources.Resources.ArrowRight
        Me.mnuShiftRight.Name = "mnuShiftRight"
        resources.ApplyResources(Me.mnuShiftRight, "mnuShiftRight")
        '
        'mnuVisible
        '
        Me.mnuVisible.CheckOnClick = True
        Me.mnuVisible.Name = "mnuVisible"
        resources.ApplyResources(Me.mnuVisible, "mnuVisible")
        '
        'mnuShowAll
        '
        Me.mnuShowAll.Name = "mnuShowAll"
        resources.ApplyResources(Me.mnuShowAll, "mnuShowAll")
        '
        'mnuHideAll
        '
        Me.mnuHideAll.Name = "mnuHideAll"
        resources.ApplyResources(Me.mnuHideAll, "mnuHideAll")
        '
        'OpacitySlider
        '
        resources.ApplyResources(Me.OpacitySlider, "OpacitySlider")
        Me.OpacitySlider.Maximum = 100
        Me.OpacitySlider.Name = "OpacitySlider"
        Me.OpacitySlider.TickStyle = System.Windows.Forms.TickStyle.None
        Me.OpacitySlider.Value = 20
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'DimmerPanel
        '
        resources.ApplyResources(Me.DimmerPanel, "DimmerPanel")
        Me.DimmerPanel.Controls.Add(Me.Label1)
        Me.DimmerPanel.Controls.Add(Me.Label2)
        Me.DimmerPanel.Controls.Add(Me.OpacitySlider)
        Me.DimmerPanel.Name = "DimmerPanel"
        '
        'mnuResetIDs
        '
        Me.mnuResetIDs.Name = "mnuResetIDs"
        resources.ApplyResources(Me.mnuResetIDs, "mnuResetIDs")
        '
        'MainMarkerSetSelector
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.DimmerPanel)
        Me.Controls.Add(Me.Label)
        Me.Controls.Add(Me.MarkerSetTabs)
        Me.Controls.Add(Me.NewButton)
        Me.Controls.Add(Me.AddMarkerSetButton)
        Me.Name = "MainMarkerSetSelector"
        Me.MarkerSetTabs.ResumeLayout(False)
        Me.ContextMenuStrip1.ResumeLayout(False)
        CType(Me.OpacitySlider, System.ComponentModel.ISupportInitialize).EndInit()
        Me.DimmerPanel.ResumeLayout(False)
        Me.DimmerPanel.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MarkerSetTabs As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Private WithEvents NewButton As System.Windows.Forms.Button
    Private WithEvents AddMarkerSetButton As System.Windows.Forms.Button
    Private WithEvents OpenMarkerSetDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents Label As System.Windows.Forms.Label
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnuRemove As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuReplace As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSave As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuShiftLeft As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuShiftRight As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSaveAs As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSaveAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpacitySlider As System.Windows.Forms.TrackBar
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents DimmerPanel As System.Windows.Forms.Panel
    Private WithEvents mnuVisible As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuShowAll As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuHideAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuResetIDs As System.Windows.Forms.ToolStripMenuItem
End Class
