<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class ForcesForm
    Inherits SmartForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents ForcesGrid As System.Windows.Forms.DataGridView
    Public WithEvents MomentUnitsTxt As System.Windows.Forms.Label
    Public WithEvents PositionUnitsTxt As System.Windows.Forms.Label
    Public WithEvents ForceUnitsTxt As System.Windows.Forms.Label

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ForcesForm))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ZeroBtn = New System.Windows.Forms.Button()
        Me.UnitsCombo = New System.Windows.Forms.ComboBox()
        Me.ForcesGrid = New System.Windows.Forms.DataGridView()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnZero = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.ColumnFX = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnFY = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnFZ = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnX = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnY = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnZ = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnMZ = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MomentUnitsTxt = New System.Windows.Forms.Label()
        Me.PositionUnitsTxt = New System.Windows.Forms.Label()
        Me.ForceUnitsTxt = New System.Windows.Forms.Label()
        Me.ZeroForcesCombo = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtZeroTime = New DevComponents.Editors.DoubleInput()
        Me.pnlZeroTime = New System.Windows.Forms.Panel()
        Me.Label3 = New System.Windows.Forms.Label()
        CType(Me.ForcesGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtZeroTime, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlZeroTime.SuspendLayout()
        Me.SuspendLayout()
        '
        'ZeroBtn
        '
        resources.ApplyResources(Me.ZeroBtn, "ZeroBtn")
        Me.ZeroBtn.BackColor = System.Drawing.Color.Transparent
        Me.ZeroBtn.Name = "ZeroBtn"
        Me.ZeroBtn.UseVisualStyleBackColor = False
        '
        'UnitsCombo
        '
        resources.ApplyResources(Me.UnitsCombo, "UnitsCombo")
        Me.UnitsCombo.FormattingEnabled = True
        Me.UnitsCombo.Items.AddRange(New Object() {resources.GetString("UnitsCombo.Items"), resources.GetString("UnitsCombo.Items1"), resources.GetString("UnitsCombo.Items2")})
        Me.UnitsCombo.Name = "UnitsCombo"
        '
        'ForcesGrid
        '
        Me.ForcesGrid.AllowUserToAddRows = False
        Me.ForcesGrid.AllowUserToDeleteRows = False
        Me.ForcesGrid.AllowUserToResizeColumns = False
        Me.ForcesGrid.AllowUserToResizeRows = False
        resources.ApplyResources(Me.ForcesGrid, "ForcesGrid")
        Me.ForcesGrid.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        Me.ForcesGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.ColumnZero, Me.ColumnFX, Me.ColumnFY, Me.ColumnFZ, Me.ColumnX, Me.ColumnY, Me.ColumnZ, Me.ColumnMZ})
        Me.ForcesGrid.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.ForcesGrid.MultiSelect = False
        Me.ForcesGrid.Name = "ForcesGrid"
        Me.ForcesGrid.ReadOnly = True
        Me.ForcesGrid.RowHeadersVisible = False
        Me.ForcesGrid.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        '
        'Column1
        '
        Me.Column1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Column1.FillWeight = 25.0!
        resources.ApplyResources(Me.Column1, "Column1")
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        '
        'ColumnZero
        '
        Me.ColumnZero.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ColumnZero.FillWeight = 50.0!
        resources.ApplyResources(Me.ColumnZero, "ColumnZero")
        Me.ColumnZero.Name = "ColumnZero"
        Me.ColumnZero.ReadOnly = True
        '
        'ColumnFX
        '
        Me.ColumnFX.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ColumnFX.FillWeight = 50.0!
        resources.ApplyResources(Me.ColumnFX, "ColumnFX")
        Me.ColumnFX.Name = "ColumnFX"
        Me.ColumnFX.ReadOnly = True
        '
        'ColumnFY
        '
        Me.ColumnFY.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ColumnFY.FillWeight = 50.0!
        resources.ApplyResources(Me.ColumnFY, "ColumnFY")
        Me.ColumnFY.Name = "ColumnFY"
        Me.ColumnFY.ReadOnly = True
        '
        'ColumnFZ
        '
        Me.ColumnFZ.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ColumnFZ.FillWeight = 50.0!
        resources.ApplyResources(Me.ColumnFZ, "ColumnFZ")
        Me.ColumnFZ.Name = "ColumnFZ"
        Me.ColumnFZ.ReadOnly = True
        '
        'ColumnX
        '
        Me.ColumnX.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ColumnX.FillWeight = 50.0!
        resources.ApplyResources(Me.ColumnX, "ColumnX")
        Me.ColumnX.Name = "ColumnX"
        Me.ColumnX.ReadOnly = True
        '
        'ColumnY
        '
        Me.ColumnY.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ColumnY.FillWeight = 50.0!
        resources.ApplyResources(Me.ColumnY, "ColumnY")
        Me.ColumnY.Name = "ColumnY"
        Me.ColumnY.ReadOnly = True
        '
        'ColumnZ
        '
        Me.ColumnZ.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ColumnZ.FillWeight = 50.0!
        resources.ApplyResources(Me.ColumnZ, "ColumnZ")
        Me.ColumnZ.Name = "ColumnZ"
        Me.ColumnZ.ReadOnly = True
        '
        'ColumnMZ
        '
        Me.ColumnMZ.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ColumnMZ.FillWeight = 65.0!
        resources.ApplyResources(Me.ColumnMZ, "ColumnMZ")
        Me.ColumnMZ.Name = "ColumnMZ"
        Me.ColumnMZ.ReadOnly = True
        '
        'MomentUnitsTxt
        '
        resources.ApplyResources(Me.MomentUnitsTxt, "MomentUnitsTxt")
        Me.MomentUnitsTxt.BackColor = System.Drawing.Color.Transparent
        Me.MomentUnitsTxt.Cursor = System.Windows.Forms.Cursors.Default
        Me.MomentUnitsTxt.ForeColor = System.Drawing.SystemColors.ControlText
        Me.MomentUnitsTxt.Name = "MomentUnitsTxt"
        '
        'PositionUnitsTxt
        '
        resources.ApplyResources(Me.PositionUnitsTxt, "PositionUnitsTxt")
        Me.PositionUnitsTxt.BackColor = System.Drawing.Color.Transparent
        Me.PositionUnitsTxt.Cursor = System.Windows.Forms.Cursors.Default
        Me.PositionUnitsTxt.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PositionUnitsTxt.Name = "PositionUnitsTxt"
        '
        'ForceUnitsTxt
        '
        resources.ApplyResources(Me.ForceUnitsTxt, "ForceUnitsTxt")
        Me.ForceUnitsTxt.BackColor = System.Drawing.Color.Transparent
        Me.ForceUnitsTxt.Cursor = System.Windows.Forms.Cursors.Default
        Me.ForceUnitsTxt.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ForceUnitsTxt.Name = "ForceUnitsTxt"
        '
        'ZeroForcesCombo
        '
        Me.ZeroForcesCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ZeroForcesCombo.FormattingEnabled = True
        Me.ZeroForcesCombo.Items.AddRange(New Object() {resources.GetString("ZeroForcesCombo.Items"), resources.GetString("ZeroForcesCombo.Items1"), resources.GetString("ZeroForcesCombo.Items2"), resources.GetString("ZeroForcesCombo.Items3"), resources.GetString("ZeroForcesCombo.Items4")})
        resources.ApplyResources(Me.ZeroForcesCombo, "ZeroForcesCombo")
        Me.ZeroForcesCombo.Name = "ZeroForcesCombo"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Name = "Label1"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Name = "Label2"
        '
        'txtZeroTime
        '
        resources.ApplyResources(Me.txtZeroTime, "txtZeroTime")
        '
        '
        '
        Me.txtZeroTime.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.txtZeroTime.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtZeroTime.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.txtZeroTime.Increment = 0.1R
        Me.txtZeroTime.MaxValue = 10.0R
        Me.txtZeroTime.MinValue = 0.1R
        Me.txtZeroTime.Name = "txtZeroTime"
        Me.txtZeroTime.ShowUpDown = True
        Me.txtZeroTime.Value = 1.0R
        '
        'pnlZeroTime
        '
        resources.ApplyResources(Me.pnlZeroTime, "pnlZeroTime")
        Me.pnlZeroTime.BackColor = System.Drawing.Color.Transparent
        Me.pnlZeroTime.Controls.Add(Me.Label3)
        Me.pnlZeroTime.Controls.Add(Me.txtZeroTime)
        Me.pnlZeroTime.Name = "pnlZeroTime"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'ForcesForm
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.Controls.Add(Me.pnlZeroTime)
        Me.Controls.Add(Me.UnitsCombo)
        Me.Controls.Add(Me.ZeroForcesCombo)
        Me.Controls.Add(Me.ZeroBtn)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ForcesGrid)
        Me.Controls.Add(Me.MomentUnitsTxt)
        Me.Controls.Add(Me.PositionUnitsTxt)
        Me.Controls.Add(Me.ForceUnitsTxt)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ForcesForm"
        CType(Me.ForcesGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtZeroTime, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlZeroTime.ResumeLayout(False)
        Me.pnlZeroTime.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents UnitsCombo As System.Windows.Forms.ComboBox
    Friend WithEvents ZeroForcesCombo As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ZeroBtn As System.Windows.Forms.Button
    Friend WithEvents Column1 As DataGridViewTextBoxColumn
    Friend WithEvents ColumnZero As DataGridViewButtonColumn
    Friend WithEvents ColumnFX As DataGridViewTextBoxColumn
    Friend WithEvents ColumnFY As DataGridViewTextBoxColumn
    Friend WithEvents ColumnFZ As DataGridViewTextBoxColumn
    Friend WithEvents ColumnX As DataGridViewTextBoxColumn
    Friend WithEvents ColumnY As DataGridViewTextBoxColumn
    Friend WithEvents ColumnZ As DataGridViewTextBoxColumn
    Friend WithEvents ColumnMZ As DataGridViewTextBoxColumn
    Private WithEvents pnlZeroTime As Panel
    Private WithEvents Label3 As Label
    Private WithEvents txtZeroTime As DevComponents.Editors.DoubleInput
End Class
