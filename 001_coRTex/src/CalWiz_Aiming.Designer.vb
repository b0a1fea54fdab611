<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CalWiz_Aiming
    Inherits WizardPage_Base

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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CalWiz_Aiming))
        Me.DataGridView_Cameras = New coRTex.MyDataGridView()
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.ColumnNumber = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnFocalLength = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnPositioning = New System.Windows.Forms.DataGridViewComboBoxColumn()
        CType(Me.DataGridView_Cameras, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'DataGridView_Cameras
        '
        Me.DataGridView_Cameras.AllowUserToAddRows = False
        Me.DataGridView_Cameras.AllowUserToDeleteRows = False
        Me.DataGridView_Cameras.AllowUserToResizeColumns = False
        Me.DataGridView_Cameras.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(244, Byte), Integer))
        Me.DataGridView_Cameras.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        resources.ApplyResources(Me.DataGridView_Cameras, "DataGridView_Cameras")
        Me.DataGridView_Cameras.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGridView_Cameras.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.DataGridView_Cameras.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.DataGridView_Cameras.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColumnNumber, Me.ColumnFocalLength, Me.ColumnPositioning})
        Me.DataGridView_Cameras.Name = "DataGridView_Cameras"
        Me.DataGridView_Cameras.RowHeadersVisible = False
        Me.DataGridView_Cameras.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'LabelX1
        '
        resources.ApplyResources(Me.LabelX1, "LabelX1")
        Me.LabelX1.AntiAlias = False
        Me.LabelX1.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.LabelX1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX1.ForeColor = System.Drawing.Color.Black
        Me.LabelX1.Name = "LabelX1"
        Me.LabelX1.SingleLineColor = System.Drawing.Color.Black
        Me.LabelX1.TextLineAlignment = System.Drawing.StringAlignment.Near
        Me.LabelX1.WordWrap = True
        '
        'Panel1
        '
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.LabelX1)
        Me.Panel1.Name = "Panel1"
        '
        'ColumnNumber
        '
        Me.ColumnNumber.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColumnNumber.FillWeight = 42.6396!
        resources.ApplyResources(Me.ColumnNumber, "ColumnNumber")
        Me.ColumnNumber.Name = "ColumnNumber"
        Me.ColumnNumber.ReadOnly = True
        Me.ColumnNumber.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.ColumnNumber.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ColumnFocalLength
        '
        Me.ColumnFocalLength.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.ColumnFocalLength.FillWeight = 135.9916!
        resources.ApplyResources(Me.ColumnFocalLength, "ColumnFocalLength")
        Me.ColumnFocalLength.Name = "ColumnFocalLength"
        Me.ColumnFocalLength.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.ColumnFocalLength.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ColumnPositioning
        '
        Me.ColumnPositioning.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ColumnPositioning.FillWeight = 121.3689!
        resources.ApplyResources(Me.ColumnPositioning, "ColumnPositioning")
        Me.ColumnPositioning.Name = "ColumnPositioning"
        Me.ColumnPositioning.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        '
        'CalWiz_Aiming
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.DataGridView_Cameras)
        Me.Name = "CalWiz_Aiming"
        CType(Me.DataGridView_Cameras, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As Panel
    Public WithEvents DataGridView_Cameras As MyDataGridView
    Friend WithEvents ColumnNumber As DataGridViewTextBoxColumn
    Friend WithEvents ColumnFocalLength As DataGridViewTextBoxColumn
    Friend WithEvents ColumnPositioning As DataGridViewComboBoxColumn
    Private WithEvents LabelX1 As DevComponents.DotNetBar.LabelX
End Class
