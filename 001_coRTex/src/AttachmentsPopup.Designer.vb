<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AttachmentsPopup
    Inherits SmartEditor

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
    Private components As System.ComponentModel.IContainer
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents Label1 As System.Windows.Forms.Label
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AttachmentsPopup))
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Label1 = New System.Windows.Forms.Label()
        Me.AttachmentsGridX = New DevComponents.DotNetBar.Controls.DataGridViewX()
        Me.MarkerX = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.OffsetX = New DevComponents.DotNetBar.Controls.DataGridViewDoubleInputColumn()
        Me.OffSetY = New DevComponents.DotNetBar.Controls.DataGridViewDoubleInputColumn()
        Me.OffsetZ = New DevComponents.DotNetBar.Controls.DataGridViewDoubleInputColumn()
        Me.WeightX = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.StyleManager1 = New DevComponents.DotNetBar.StyleManager(Me.components)
        CType(Me.AttachmentsGridX, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Name = "Label1"
        '
        'AttachmentsGridX
        '
        Me.AttachmentsGridX.AllowUserToAddRows = False
        Me.AttachmentsGridX.AllowUserToDeleteRows = False
        Me.AttachmentsGridX.AllowUserToResizeColumns = False
        Me.AttachmentsGridX.AllowUserToResizeRows = False
        resources.ApplyResources(Me.AttachmentsGridX, "AttachmentsGridX")
        Me.AttachmentsGridX.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.AttachmentsGridX.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.MarkerX, Me.OffsetX, Me.OffSetY, Me.OffsetZ, Me.WeightX})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Arial", 8.0!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.AttachmentsGridX.DefaultCellStyle = DataGridViewCellStyle2
        Me.AttachmentsGridX.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnKeystroke
        Me.AttachmentsGridX.GridColor = System.Drawing.Color.FromArgb(CType(CType(208, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(229, Byte), Integer))
        Me.AttachmentsGridX.MultiSelect = False
        Me.AttachmentsGridX.Name = "AttachmentsGridX"
        Me.AttachmentsGridX.RowHeadersVisible = False
        Me.AttachmentsGridX.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        '
        'MarkerX
        '
        Me.MarkerX.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        resources.ApplyResources(Me.MarkerX, "MarkerX")
        Me.MarkerX.Name = "MarkerX"
        Me.MarkerX.ReadOnly = True
        Me.MarkerX.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.MarkerX.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'OffsetX
        '
        Me.OffsetX.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.OffsetX.BackgroundStyle.BackColor = System.Drawing.SystemColors.Window
        Me.OffsetX.BackgroundStyle.Class = "DataGridViewNumericBorder"
        Me.OffsetX.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.OffsetX.BackgroundStyle.TextColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Me.OffsetX, "OffsetX")
        Me.OffsetX.Increment = 1.0R
        Me.OffsetX.InputHorizontalAlignment = DevComponents.Editors.eHorizontalAlignment.Left
        Me.OffsetX.Name = "OffsetX"
        Me.OffsetX.ReadOnly = True
        Me.OffsetX.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.OffsetX.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'OffSetY
        '
        Me.OffSetY.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.OffSetY.BackgroundStyle.BackColor = System.Drawing.SystemColors.Window
        Me.OffSetY.BackgroundStyle.Class = "DataGridViewNumericBorder"
        Me.OffSetY.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.OffSetY.BackgroundStyle.TextColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Me.OffSetY, "OffSetY")
        Me.OffSetY.Increment = 1.0R
        Me.OffSetY.InputHorizontalAlignment = DevComponents.Editors.eHorizontalAlignment.Left
        Me.OffSetY.Name = "OffSetY"
        Me.OffSetY.ReadOnly = True
        Me.OffSetY.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.OffSetY.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'OffsetZ
        '
        Me.OffsetZ.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.OffsetZ.BackgroundStyle.BackColor = System.Drawing.SystemColors.Window
        Me.OffsetZ.BackgroundStyle.Class = "DataGridViewNumericBorder"
        Me.OffsetZ.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.OffsetZ.BackgroundStyle.TextColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Me.OffsetZ, "OffsetZ")
        Me.OffsetZ.Increment = 1.0R
        Me.OffsetZ.InputHorizontalAlignment = DevComponents.Editors.eHorizontalAlignment.Left
        Me.OffsetZ.Name = "OffsetZ"
        Me.OffsetZ.ReadOnly = True
        Me.OffsetZ.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.OffsetZ.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'WeightX
        '
        Me.WeightX.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        resources.ApplyResources(Me.WeightX, "WeightX")
        Me.WeightX.Name = "WeightX"
        Me.WeightX.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.WeightX.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'StyleManager1
        '
        Me.StyleManager1.ManagerStyle = DevComponents.DotNetBar.eStyle.Office2007Silver
        '
        'AttachmentsPopup
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.Controls.Add(Me.AttachmentsGridX)
        Me.Controls.Add(Me.Label1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.KeyPreview = True
        Me.Name = "AttachmentsPopup"
        Me.OnlyOneOfThese = True
        CType(Me.AttachmentsGridX, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents StyleManager1 As DevComponents.DotNetBar.StyleManager

    Private WithEvents AttachmentsGridX As DevComponents.DotNetBar.Controls.DataGridViewX
    Friend WithEvents MarkerX As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents OffsetX As DevComponents.DotNetBar.Controls.DataGridViewDoubleInputColumn
    Friend WithEvents OffSetY As DevComponents.DotNetBar.Controls.DataGridViewDoubleInputColumn
    Friend WithEvents OffsetZ As DevComponents.DotNetBar.Controls.DataGridViewDoubleInputColumn
    Friend WithEvents WeightX As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
