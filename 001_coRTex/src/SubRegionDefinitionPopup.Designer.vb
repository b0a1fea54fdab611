<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SubRegionDefinitionPopup
    Inherits SmartEditor

    'Form overrides dispose to clean up the component list.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SubRegionDefinitionPopup))
        Dim DataGridViewCellStyle24 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle25 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle26 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle27 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle28 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle29 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.AttachmentsGrid = New DevComponents.DotNetBar.Controls.DataGridViewX()
        Me.MarkerIndex = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MarkerName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.X = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Y = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Z = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MaxError = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.AttachmentsGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'AttachmentsGrid
        '
        Me.AttachmentsGrid.AllowUserToAddRows = False
        Me.AttachmentsGrid.AllowUserToDeleteRows = False
        Me.AttachmentsGrid.AllowUserToResizeColumns = False
        Me.AttachmentsGrid.AllowUserToResizeRows = False
        Me.AttachmentsGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.AttachmentsGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.MarkerIndex, Me.MarkerName, Me.X, Me.Y, Me.Z, Me.MaxError})
        DataGridViewCellStyle24.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle24.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle24.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle24.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle24.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle24.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle24.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.AttachmentsGrid.DefaultCellStyle = DataGridViewCellStyle24
        Me.AttachmentsGrid.GridColor = System.Drawing.Color.FromArgb(CType(CType(208, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(229, Byte), Integer))
        Me.AttachmentsGrid.HighlightSelectedColumnHeaders = False
        resources.ApplyResources(Me.AttachmentsGrid, "AttachmentsGrid")
        Me.AttachmentsGrid.MultiSelect = False
        Me.AttachmentsGrid.Name = "AttachmentsGrid"
        Me.AttachmentsGrid.PaintEnhancedSelection = False
        Me.AttachmentsGrid.RowHeadersVisible = False
        Me.AttachmentsGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        '
        'MarkerIndex
        '
        DataGridViewCellStyle25.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.MarkerIndex.DefaultCellStyle = DataGridViewCellStyle25
        resources.ApplyResources(Me.MarkerIndex, "MarkerIndex")
        Me.MarkerIndex.Name = "MarkerIndex"
        Me.MarkerIndex.ReadOnly = True
        Me.MarkerIndex.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.MarkerIndex.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'MarkerName
        '
        Me.MarkerName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        resources.ApplyResources(Me.MarkerName, "MarkerName")
        Me.MarkerName.Name = "MarkerName"
        Me.MarkerName.ReadOnly = True
        Me.MarkerName.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.MarkerName.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'X
        '
        DataGridViewCellStyle26.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.X.DefaultCellStyle = DataGridViewCellStyle26
        resources.ApplyResources(Me.X, "X")
        Me.X.Name = "X"
        Me.X.ReadOnly = True
        Me.X.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.X.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Y
        '
        DataGridViewCellStyle27.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Y.DefaultCellStyle = DataGridViewCellStyle27
        resources.ApplyResources(Me.Y, "Y")
        Me.Y.Name = "Y"
        Me.Y.ReadOnly = True
        Me.Y.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Y.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Z
        '
        DataGridViewCellStyle28.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Z.DefaultCellStyle = DataGridViewCellStyle28
        resources.ApplyResources(Me.Z, "Z")
        Me.Z.Name = "Z"
        Me.Z.ReadOnly = True
        Me.Z.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Z.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'MaxError
        '
        DataGridViewCellStyle29.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.MaxError.DefaultCellStyle = DataGridViewCellStyle29
        resources.ApplyResources(Me.MaxError, "MaxError")
        Me.MaxError.Name = "MaxError"
        Me.MaxError.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.MaxError.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'SubRegionDefinitionPopup
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.AttachmentsGrid)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "SubRegionDefinitionPopup"
        CType(Me.AttachmentsGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents AttachmentsGrid As DevComponents.DotNetBar.Controls.DataGridViewX
    Friend WithEvents MarkerIndex As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MarkerName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents X As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Y As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Z As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MaxError As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
