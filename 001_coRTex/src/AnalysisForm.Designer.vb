<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AnalysisForm
    Inherits SmartForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents Button_ExportTsFile As System.Windows.Forms.Button
    Public WithEvents Combo_Difference As System.Windows.Forms.ComboBox
    Public WithEvents Option_Pos As System.Windows.Forms.RadioButton
    Public WithEvents Option_Vel As System.Windows.Forms.RadioButton
    Public WithEvents Option_Acc As System.Windows.Forms.RadioButton
    Public WithEvents Label_Frames As System.Windows.Forms.Label
    Public WithEvents _TabPVA As System.Windows.Forms.TabPage
    Public WithEvents TwoMkrDistance_MarkersGrid As System.Windows.Forms.DataGridView
    Public WithEvents _TabDist As System.Windows.Forms.TabPage
    Public WithEvents FourMkrAngle_MarkersGrid As System.Windows.Forms.DataGridView
    Public WithEvents _TabAccel As System.Windows.Forms.TabPage
    Public WithEvents Tabs As System.Windows.Forms.TabControl
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AnalysisForm))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Combo_Difference = New System.Windows.Forms.ComboBox()
        Me.Button_ExportTsFile = New System.Windows.Forms.Button()
        Me.Tabs = New System.Windows.Forms.TabControl()
        Me._TabPVA = New System.Windows.Forms.TabPage()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Option_Pos = New System.Windows.Forms.RadioButton()
        Me.Option_Vel = New System.Windows.Forms.RadioButton()
        Me.Option_Acc = New System.Windows.Forms.RadioButton()
        Me.Label_Frames = New System.Windows.Forms.Label()
        Me._TabDist = New System.Windows.Forms.TabPage()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TwoMkrDistance_MarkersGrid = New System.Windows.Forms.DataGridView()
        Me.ColumnFirstMarker = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnSecondMarker = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me._TabAccel = New System.Windows.Forms.TabPage()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.FourMkrAngle_MarkersGrid = New System.Windows.Forms.DataGridView()
        Me.ColumnFrom1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnTo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnFrom2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnTo2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Tabs.SuspendLayout()
        Me._TabPVA.SuspendLayout()
        Me._TabDist.SuspendLayout()
        CType(Me.TwoMkrDistance_MarkersGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me._TabAccel.SuspendLayout()
        CType(Me.FourMkrAngle_MarkersGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Combo_Difference
        '
        Me.Combo_Difference.BackColor = System.Drawing.SystemColors.Window
        Me.Combo_Difference.Cursor = System.Windows.Forms.Cursors.Default
        Me.Combo_Difference.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.Combo_Difference, "Combo_Difference")
        Me.Combo_Difference.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Combo_Difference.Items.AddRange(New Object() {resources.GetString("Combo_Difference.Items"), resources.GetString("Combo_Difference.Items1"), resources.GetString("Combo_Difference.Items2"), resources.GetString("Combo_Difference.Items3")})
        Me.Combo_Difference.Name = "Combo_Difference"
        Me.ToolTip1.SetToolTip(Me.Combo_Difference, resources.GetString("Combo_Difference.ToolTip"))
        '
        'Button_ExportTsFile
        '
        Me.Button_ExportTsFile.BackColor = System.Drawing.SystemColors.Control
        Me.Button_ExportTsFile.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.Button_ExportTsFile, "Button_ExportTsFile")
        Me.Button_ExportTsFile.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button_ExportTsFile.Name = "Button_ExportTsFile"
        Me.Button_ExportTsFile.UseVisualStyleBackColor = False
        '
        'Tabs
        '
        resources.ApplyResources(Me.Tabs, "Tabs")
        Me.Tabs.Controls.Add(Me._TabPVA)
        Me.Tabs.Controls.Add(Me._TabDist)
        Me.Tabs.Controls.Add(Me._TabAccel)
        Me.Tabs.Multiline = True
        Me.Tabs.Name = "Tabs"
        Me.Tabs.SelectedIndex = 1
        '
        '_TabPVA
        '
        Me._TabPVA.Controls.Add(Me.Label3)
        Me._TabPVA.Controls.Add(Me.Combo_Difference)
        Me._TabPVA.Controls.Add(Me.Option_Pos)
        Me._TabPVA.Controls.Add(Me.Option_Vel)
        Me._TabPVA.Controls.Add(Me.Option_Acc)
        Me._TabPVA.Controls.Add(Me.Label_Frames)
        resources.ApplyResources(Me._TabPVA, "_TabPVA")
        Me._TabPVA.Name = "_TabPVA"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'Option_Pos
        '
        Me.Option_Pos.BackColor = System.Drawing.SystemColors.Control
        Me.Option_Pos.Checked = True
        Me.Option_Pos.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.Option_Pos, "Option_Pos")
        Me.Option_Pos.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Option_Pos.Name = "Option_Pos"
        Me.Option_Pos.TabStop = True
        Me.Option_Pos.UseVisualStyleBackColor = False
        '
        'Option_Vel
        '
        Me.Option_Vel.BackColor = System.Drawing.SystemColors.Control
        Me.Option_Vel.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.Option_Vel, "Option_Vel")
        Me.Option_Vel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Option_Vel.Name = "Option_Vel"
        Me.Option_Vel.TabStop = True
        Me.Option_Vel.UseVisualStyleBackColor = False
        '
        'Option_Acc
        '
        Me.Option_Acc.BackColor = System.Drawing.SystemColors.Control
        Me.Option_Acc.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.Option_Acc, "Option_Acc")
        Me.Option_Acc.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Option_Acc.Name = "Option_Acc"
        Me.Option_Acc.TabStop = True
        Me.Option_Acc.UseVisualStyleBackColor = False
        '
        'Label_Frames
        '
        resources.ApplyResources(Me.Label_Frames, "Label_Frames")
        Me.Label_Frames.BackColor = System.Drawing.SystemColors.Control
        Me.Label_Frames.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label_Frames.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label_Frames.Name = "Label_Frames"
        '
        '_TabDist
        '
        Me._TabDist.Controls.Add(Me.Label2)
        Me._TabDist.Controls.Add(Me.TwoMkrDistance_MarkersGrid)
        resources.ApplyResources(Me._TabDist, "_TabDist")
        Me._TabDist.Name = "_TabDist"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'TwoMkrDistance_MarkersGrid
        '
        Me.TwoMkrDistance_MarkersGrid.AllowUserToAddRows = False
        Me.TwoMkrDistance_MarkersGrid.AllowUserToDeleteRows = False
        Me.TwoMkrDistance_MarkersGrid.AllowUserToResizeRows = False
        resources.ApplyResources(Me.TwoMkrDistance_MarkersGrid, "TwoMkrDistance_MarkersGrid")
        Me.TwoMkrDistance_MarkersGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColumnFirstMarker, Me.ColumnSecondMarker})
        Me.TwoMkrDistance_MarkersGrid.MultiSelect = False
        Me.TwoMkrDistance_MarkersGrid.Name = "TwoMkrDistance_MarkersGrid"
        Me.TwoMkrDistance_MarkersGrid.ReadOnly = True
        Me.TwoMkrDistance_MarkersGrid.RowHeadersVisible = False
        Me.TwoMkrDistance_MarkersGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        '
        'ColumnFirstMarker
        '
        resources.ApplyResources(Me.ColumnFirstMarker, "ColumnFirstMarker")
        Me.ColumnFirstMarker.Name = "ColumnFirstMarker"
        Me.ColumnFirstMarker.ReadOnly = True
        '
        'ColumnSecondMarker
        '
        resources.ApplyResources(Me.ColumnSecondMarker, "ColumnSecondMarker")
        Me.ColumnSecondMarker.Name = "ColumnSecondMarker"
        Me.ColumnSecondMarker.ReadOnly = True
        '
        '_TabAccel
        '
        Me._TabAccel.Controls.Add(Me.Label1)
        Me._TabAccel.Controls.Add(Me.FourMkrAngle_MarkersGrid)
        resources.ApplyResources(Me._TabAccel, "_TabAccel")
        Me._TabAccel.Name = "_TabAccel"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'FourMkrAngle_MarkersGrid
        '
        Me.FourMkrAngle_MarkersGrid.AllowUserToAddRows = False
        Me.FourMkrAngle_MarkersGrid.AllowUserToDeleteRows = False
        Me.FourMkrAngle_MarkersGrid.AllowUserToResizeRows = False
        resources.ApplyResources(Me.FourMkrAngle_MarkersGrid, "FourMkrAngle_MarkersGrid")
        Me.FourMkrAngle_MarkersGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColumnFrom1, Me.ColumnTo, Me.ColumnFrom2, Me.ColumnTo2})
        Me.FourMkrAngle_MarkersGrid.MultiSelect = False
        Me.FourMkrAngle_MarkersGrid.Name = "FourMkrAngle_MarkersGrid"
        Me.FourMkrAngle_MarkersGrid.ReadOnly = True
        Me.FourMkrAngle_MarkersGrid.RowHeadersVisible = False
        Me.FourMkrAngle_MarkersGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        '
        'ColumnFrom1
        '
        resources.ApplyResources(Me.ColumnFrom1, "ColumnFrom1")
        Me.ColumnFrom1.Name = "ColumnFrom1"
        Me.ColumnFrom1.ReadOnly = True
        '
        'ColumnTo
        '
        resources.ApplyResources(Me.ColumnTo, "ColumnTo")
        Me.ColumnTo.Name = "ColumnTo"
        Me.ColumnTo.ReadOnly = True
        '
        'ColumnFrom2
        '
        resources.ApplyResources(Me.ColumnFrom2, "ColumnFrom2")
        Me.ColumnFrom2.Name = "ColumnFrom2"
        Me.ColumnFrom2.ReadOnly = True
        '
        'ColumnTo2
        '
        resources.ApplyResources(Me.ColumnTo2, "ColumnTo2")
        Me.ColumnTo2.Name = "ColumnTo2"
        Me.ColumnTo2.ReadOnly = True
        '
        'AnalysisForm
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.Controls.Add(Me.Button_ExportTsFile)
        Me.Controls.Add(Me.Tabs)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "AnalysisForm"
        Me.OnlyOneOfThese = True
        Me.Tabs.ResumeLayout(False)
        Me._TabPVA.ResumeLayout(False)
        Me._TabPVA.PerformLayout()
        Me._TabDist.ResumeLayout(False)
        Me._TabDist.PerformLayout()
        CType(Me.TwoMkrDistance_MarkersGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me._TabAccel.ResumeLayout(False)
        Me._TabAccel.PerformLayout()
        CType(Me.FourMkrAngle_MarkersGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ColumnFirstMarker As DataGridViewTextBoxColumn
    Friend WithEvents ColumnSecondMarker As DataGridViewTextBoxColumn
    Friend WithEvents ColumnFrom1 As DataGridViewTextBoxColumn
    Friend WithEvents ColumnTo As DataGridViewTextBoxColumn
    Friend WithEvents ColumnFrom2 As DataGridViewTextBoxColumn
    Friend WithEvents ColumnTo2 As DataGridViewTextBoxColumn
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Label2 As Label
End Class
