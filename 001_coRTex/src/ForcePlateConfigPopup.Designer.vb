<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ForcePlateConfigPopup
    Inherits coRTex.SmartForm

    'Form overrides dispose to clean up the component list.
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
        Dim m_ChannelsNote As System.Windows.Forms.Label
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ForcePlateConfigPopup))
        Me.m_CalKyowaButton = New System.Windows.Forms.Button()
        Me.m_ForcePlatesGroup = New System.Windows.Forms.GroupBox()
        Me.m_PlateGrid = New System.Windows.Forms.DataGridView()
        Me.colDirty = New DevComponents.DotNetBar.Controls.DataGridViewLabelXColumn()
        Me.colIndex = New DevComponents.DotNetBar.Controls.DataGridViewLabelXColumn()
        Me.colType = New DevComponents.DotNetBar.Controls.DataGridViewLabelXColumn()
        Me.colEdit = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.m_RemoveButton = New System.Windows.Forms.Button()
        Me.m_AddButton = New System.Windows.Forms.Button()
        Me.m_OKButton = New System.Windows.Forms.Button()
        Me.m_CancelButton = New System.Windows.Forms.Button()
        Me.m_ApplyButton = New System.Windows.Forms.Button()
        Me.m_MenuStrip = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImportForceplacalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExportForceplacalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RefreshToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DigitalPlatesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDigitalPlatesEnabled = New System.Windows.Forms.ToolStripMenuItem()
        Me.CompatibilityScalingCheckBox = New System.Windows.Forms.ToolStripMenuItem()
        Me.m_ForceplaCalImportDialog = New System.Windows.Forms.OpenFileDialog()
        Me.m_ForceplaCalExportDialog = New System.Windows.Forms.SaveFileDialog()
        Me.m_CaptureCalImportDialog = New System.Windows.Forms.OpenFileDialog()
        Me.m_CaptureCalExportDialog = New System.Windows.Forms.SaveFileDialog()
        Me.m_gbNoiseFilters = New System.Windows.Forms.GroupBox()
        Me.m_txtMergeDistance = New coRTex.LabeledInput()
        Me.m_cbMergeIsEnabled = New System.Windows.Forms.CheckBox()
        Me.m_txtForceThreshold = New coRTex.LabeledInput()
        Me.m_txtCOPMargin = New coRTex.LabeledInput()
        Me.m_cbOnPlate = New System.Windows.Forms.CheckBox()
        Me.m_cbUseThreshold = New System.Windows.Forms.CheckBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.AttachedSteps_CheckBox = New System.Windows.Forms.CheckBox()
        m_ChannelsNote = New System.Windows.Forms.Label()
        Me.m_ForcePlatesGroup.SuspendLayout()
        CType(Me.m_PlateGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.m_MenuStrip.SuspendLayout()
        Me.m_gbNoiseFilters.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'm_ChannelsNote
        '
        resources.ApplyResources(m_ChannelsNote, "m_ChannelsNote")
        m_ChannelsNote.Name = "m_ChannelsNote"
        '
        'm_CalKyowaButton
        '
        resources.ApplyResources(Me.m_CalKyowaButton, "m_CalKyowaButton")
        Me.m_CalKyowaButton.Name = "m_CalKyowaButton"
        Me.m_CalKyowaButton.UseVisualStyleBackColor = True
        '
        'm_ForcePlatesGroup
        '
        resources.ApplyResources(Me.m_ForcePlatesGroup, "m_ForcePlatesGroup")
        Me.m_ForcePlatesGroup.Controls.Add(Me.m_PlateGrid)
        Me.m_ForcePlatesGroup.Controls.Add(Me.m_RemoveButton)
        Me.m_ForcePlatesGroup.Controls.Add(Me.m_AddButton)
        Me.m_ForcePlatesGroup.Name = "m_ForcePlatesGroup"
        Me.m_ForcePlatesGroup.TabStop = False
        '
        'm_PlateGrid
        '
        Me.m_PlateGrid.AllowUserToAddRows = False
        Me.m_PlateGrid.AllowUserToDeleteRows = False
        Me.m_PlateGrid.AllowUserToResizeColumns = False
        Me.m_PlateGrid.AllowUserToResizeRows = False
        resources.ApplyResources(Me.m_PlateGrid, "m_PlateGrid")
        Me.m_PlateGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.m_PlateGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colDirty, Me.colIndex, Me.colType, Me.colEdit})
        Me.m_PlateGrid.Name = "m_PlateGrid"
        Me.m_PlateGrid.ReadOnly = True
        Me.m_PlateGrid.RowHeadersVisible = False
        Me.m_PlateGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'colDirty
        '
        Me.colDirty.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        resources.ApplyResources(Me.colDirty, "colDirty")
        Me.colDirty.Name = "colDirty"
        Me.colDirty.ReadOnly = True
        Me.colDirty.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.colDirty.Text = "Edit..."
        Me.colDirty.TextAlignment = System.Drawing.StringAlignment.Center
        '
        'colIndex
        '
        Me.colIndex.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        resources.ApplyResources(Me.colIndex, "colIndex")
        Me.colIndex.Name = "colIndex"
        Me.colIndex.ReadOnly = True
        Me.colIndex.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.colIndex.TextAlignment = System.Drawing.StringAlignment.Center
        '
        'colType
        '
        Me.colType.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        resources.ApplyResources(Me.colType, "colType")
        Me.colType.Name = "colType"
        Me.colType.ReadOnly = True
        Me.colType.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        '
        'colEdit
        '
        Me.colEdit.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        resources.ApplyResources(Me.colEdit, "colEdit")
        Me.colEdit.Name = "colEdit"
        Me.colEdit.ReadOnly = True
        Me.colEdit.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.colEdit.Text = "Edit..."
        Me.colEdit.UseColumnTextForButtonValue = True
        '
        'm_RemoveButton
        '
        resources.ApplyResources(Me.m_RemoveButton, "m_RemoveButton")
        Me.m_RemoveButton.Image = Global.coRTex.My.Resources.Resources.SB_Remove
        Me.m_RemoveButton.Name = "m_RemoveButton"
        Me.m_RemoveButton.UseVisualStyleBackColor = True
        '
        'm_AddButton
        '
        resources.ApplyResources(Me.m_AddButton, "m_AddButton")
        Me.m_AddButton.Image = Global.coRTex.My.Resources.Resources.SB_New
        Me.m_AddButton.Name = "m_AddButton"
        Me.m_AddButton.UseVisualStyleBackColor = True
        '
        'm_OKButton
        '
        resources.ApplyResources(Me.m_OKButton, "m_OKButton")
        Me.m_OKButton.Name = "m_OKButton"
        Me.m_OKButton.UseVisualStyleBackColor = True
        '
        'm_CancelButton
        '
        resources.ApplyResources(Me.m_CancelButton, "m_CancelButton")
        Me.m_CancelButton.Name = "m_CancelButton"
        Me.m_CancelButton.UseVisualStyleBackColor = True
        '
        'm_ApplyButton
        '
        resources.ApplyResources(Me.m_ApplyButton, "m_ApplyButton")
        Me.m_ApplyButton.Name = "m_ApplyButton"
        Me.m_ApplyButton.UseVisualStyleBackColor = True
        '
        'm_MenuStrip
        '
        Me.m_MenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.DigitalPlatesToolStripMenuItem, Me.CompatibilityScalingCheckBox})
        resources.ApplyResources(Me.m_MenuStrip, "m_MenuStrip")
        Me.m_MenuStrip.Name = "m_MenuStrip"
        Me.m_MenuStrip.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ImportForceplacalToolStripMenuItem, Me.ExportForceplacalToolStripMenuItem, Me.RefreshToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        resources.ApplyResources(Me.FileToolStripMenuItem, "FileToolStripMenuItem")
        '
        'ImportForceplacalToolStripMenuItem
        '
        Me.ImportForceplacalToolStripMenuItem.Name = "ImportForceplacalToolStripMenuItem"
        resources.ApplyResources(Me.ImportForceplacalToolStripMenuItem, "ImportForceplacalToolStripMenuItem")
        '
        'ExportForceplacalToolStripMenuItem
        '
        Me.ExportForceplacalToolStripMenuItem.Name = "ExportForceplacalToolStripMenuItem"
        resources.ApplyResources(Me.ExportForceplacalToolStripMenuItem, "ExportForceplacalToolStripMenuItem")
        '
        'RefreshToolStripMenuItem
        '
        Me.RefreshToolStripMenuItem.Name = "RefreshToolStripMenuItem"
        resources.ApplyResources(Me.RefreshToolStripMenuItem, "RefreshToolStripMenuItem")
        '
        'DigitalPlatesToolStripMenuItem
        '
        Me.DigitalPlatesToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuDigitalPlatesEnabled})
        Me.DigitalPlatesToolStripMenuItem.Name = "DigitalPlatesToolStripMenuItem"
        resources.ApplyResources(Me.DigitalPlatesToolStripMenuItem, "DigitalPlatesToolStripMenuItem")
        '
        'mnuDigitalPlatesEnabled
        '
        Me.mnuDigitalPlatesEnabled.Name = "mnuDigitalPlatesEnabled"
        resources.ApplyResources(Me.mnuDigitalPlatesEnabled, "mnuDigitalPlatesEnabled")
        '
        'CompatibilityScalingCheckBox
        '
        Me.CompatibilityScalingCheckBox.CheckOnClick = True
        Me.CompatibilityScalingCheckBox.Name = "CompatibilityScalingCheckBox"
        resources.ApplyResources(Me.CompatibilityScalingCheckBox, "CompatibilityScalingCheckBox")
        '
        'm_ForceplaCalImportDialog
        '
        Me.m_ForceplaCalImportDialog.FileName = "forcepla.cal"
        resources.ApplyResources(Me.m_ForceplaCalImportDialog, "m_ForceplaCalImportDialog")
        Me.m_ForceplaCalImportDialog.InitialDirectory = "CurDir()"
        Me.m_ForceplaCalImportDialog.RestoreDirectory = True
        '
        'm_ForceplaCalExportDialog
        '
        Me.m_ForceplaCalExportDialog.FileName = "forcepla.cal"
        resources.ApplyResources(Me.m_ForceplaCalExportDialog, "m_ForceplaCalExportDialog")
        Me.m_ForceplaCalExportDialog.InitialDirectory = "CurDir()"
        Me.m_ForceplaCalExportDialog.RestoreDirectory = True
        '
        'm_CaptureCalImportDialog
        '
        resources.ApplyResources(Me.m_CaptureCalImportDialog, "m_CaptureCalImportDialog")
        Me.m_CaptureCalImportDialog.RestoreDirectory = True
        '
        'm_CaptureCalExportDialog
        '
        resources.ApplyResources(Me.m_CaptureCalExportDialog, "m_CaptureCalExportDialog")
        '
        'm_gbNoiseFilters
        '
        Me.m_gbNoiseFilters.Controls.Add(Me.m_txtMergeDistance)
        Me.m_gbNoiseFilters.Controls.Add(Me.m_cbMergeIsEnabled)
        Me.m_gbNoiseFilters.Controls.Add(Me.m_txtForceThreshold)
        Me.m_gbNoiseFilters.Controls.Add(Me.m_txtCOPMargin)
        Me.m_gbNoiseFilters.Controls.Add(Me.m_cbOnPlate)
        Me.m_gbNoiseFilters.Controls.Add(Me.m_cbUseThreshold)
        resources.ApplyResources(Me.m_gbNoiseFilters, "m_gbNoiseFilters")
        Me.m_gbNoiseFilters.Name = "m_gbNoiseFilters"
        Me.m_gbNoiseFilters.TabStop = False
        '
        'm_txtMergeDistance
        '
        resources.ApplyResources(Me.m_txtMergeDistance, "m_txtMergeDistance")
        Me.m_txtMergeDistance.Input = "0"
        Me.m_txtMergeDistance.InputType = coRTex.MyTextEdit.DataType.Type_String
        Me.m_txtMergeDistance.LabelMargin = 128
        Me.m_txtMergeDistance.LabelText = "Distance (Cal Units)"
        Me.m_txtMergeDistance.Name = "m_txtMergeDistance"
        Me.m_txtMergeDistance.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'm_cbMergeIsEnabled
        '
        resources.ApplyResources(Me.m_cbMergeIsEnabled, "m_cbMergeIsEnabled")
        Me.m_cbMergeIsEnabled.Name = "m_cbMergeIsEnabled"
        Me.m_cbMergeIsEnabled.UseVisualStyleBackColor = True
        '
        'm_txtForceThreshold
        '
        resources.ApplyResources(Me.m_txtForceThreshold, "m_txtForceThreshold")
        Me.m_txtForceThreshold.Input = "5"
        Me.m_txtForceThreshold.InputType = coRTex.MyTextEdit.DataType.Type_Single
        Me.m_txtForceThreshold.LabelMargin = 128
        Me.m_txtForceThreshold.LabelText = "Force Threshold (N)"
        Me.m_txtForceThreshold.Name = "m_txtForceThreshold"
        Me.m_txtForceThreshold.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'm_txtCOPMargin
        '
        resources.ApplyResources(Me.m_txtCOPMargin, "m_txtCOPMargin")
        Me.m_txtCOPMargin.Input = "0"
        Me.m_txtCOPMargin.InputType = coRTex.MyTextEdit.DataType.Type_String
        Me.m_txtCOPMargin.LabelMargin = 128
        Me.m_txtCOPMargin.LabelText = "Margin (Cal Units)"
        Me.m_txtCOPMargin.Name = "m_txtCOPMargin"
        Me.m_txtCOPMargin.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'm_cbOnPlate
        '
        resources.ApplyResources(Me.m_cbOnPlate, "m_cbOnPlate")
        Me.m_cbOnPlate.Name = "m_cbOnPlate"
        Me.m_cbOnPlate.UseVisualStyleBackColor = True
        '
        'm_cbUseThreshold
        '
        resources.ApplyResources(Me.m_cbUseThreshold, "m_cbUseThreshold")
        Me.m_cbUseThreshold.Name = "m_cbUseThreshold"
        Me.m_cbUseThreshold.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.AttachedSteps_CheckBox)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'AttachedSteps_CheckBox
        '
        resources.ApplyResources(Me.AttachedSteps_CheckBox, "AttachedSteps_CheckBox")
        Me.AttachedSteps_CheckBox.Name = "AttachedSteps_CheckBox"
        Me.AttachedSteps_CheckBox.UseVisualStyleBackColor = True
        '
        'ForcePlateConfigPopup
        '
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(m_ChannelsNote)
        Me.Controls.Add(Me.m_CalKyowaButton)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.m_gbNoiseFilters)
        Me.Controls.Add(Me.m_ApplyButton)
        Me.Controls.Add(Me.m_CancelButton)
        Me.Controls.Add(Me.m_OKButton)
        Me.Controls.Add(Me.m_ForcePlatesGroup)
        Me.Controls.Add(Me.m_MenuStrip)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.HelpButton = True
        Me.HelpFile = "ForcePlateConfigPopup"
        Me.KeyPreview = True
        Me.MainMenuStrip = Me.m_MenuStrip
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ForcePlateConfigPopup"
        Me.m_ForcePlatesGroup.ResumeLayout(False)
        CType(Me.m_PlateGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.m_MenuStrip.ResumeLayout(False)
        Me.m_MenuStrip.PerformLayout()
        Me.m_gbNoiseFilters.ResumeLayout(False)
        Me.m_gbNoiseFilters.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents m_ForcePlatesGroup As System.Windows.Forms.GroupBox
    Private WithEvents m_RemoveButton As System.Windows.Forms.Button
    Private WithEvents m_AddButton As System.Windows.Forms.Button
    Friend WithEvents m_OKButton As System.Windows.Forms.Button
    Private WithEvents m_CancelButton As System.Windows.Forms.Button
    Private WithEvents m_ApplyButton As System.Windows.Forms.Button
    Private WithEvents m_MenuStrip As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImportForceplacalToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents m_ForceplaCalImportDialog As System.Windows.Forms.OpenFileDialog
    Private WithEvents m_ForceplaCalExportDialog As System.Windows.Forms.SaveFileDialog
    Private WithEvents RefreshToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents m_CalKyowaButton As System.Windows.Forms.Button
    Friend WithEvents ExportForceplacalToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents m_CaptureCalImportDialog As System.Windows.Forms.OpenFileDialog
    Private WithEvents m_CaptureCalExportDialog As System.Windows.Forms.SaveFileDialog
    Private WithEvents m_gbNoiseFilters As System.Windows.Forms.GroupBox
    Private WithEvents m_cbOnPlate As System.Windows.Forms.CheckBox
    Private WithEvents m_cbUseThreshold As System.Windows.Forms.CheckBox
    Private WithEvents m_txtForceThreshold As LabeledInput
    Private WithEvents m_txtCOPMargin As LabeledInput
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents AttachedSteps_CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents DigitalPlatesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDigitalPlatesEnabled As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents CompatibilityScalingCheckBox As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents m_PlateGrid As System.Windows.Forms.DataGridView
    Friend WithEvents colDirty As DevComponents.DotNetBar.Controls.DataGridViewLabelXColumn
    Friend WithEvents colIndex As DevComponents.DotNetBar.Controls.DataGridViewLabelXColumn
    Friend WithEvents colType As DevComponents.DotNetBar.Controls.DataGridViewLabelXColumn
    Friend WithEvents colEdit As System.Windows.Forms.DataGridViewButtonColumn
    Private WithEvents m_txtMergeDistance As LabeledInput
    Private WithEvents m_cbMergeIsEnabled As System.Windows.Forms.CheckBox
End Class
