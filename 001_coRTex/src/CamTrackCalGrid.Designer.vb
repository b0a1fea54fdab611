<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CamTrackCalGrid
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
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CamTrackCalGrid))
        Me.CalGrid = New DevComponents.DotNetBar.Controls.DataGridViewX()
        Me.colZoom = New DevComponents.DotNetBar.Controls.DataGridViewLabelXColumn()
        Me.colFocus = New DevComponents.DotNetBar.Controls.DataGridViewLabelXColumn()
        Me.colDetails = New DevComponents.DotNetBar.Controls.DataGridViewButtonXColumn()
        Me.colDelete = New DevComponents.DotNetBar.Controls.DataGridViewButtonXColumn()
        Me.colIsBase = New DevComponents.DotNetBar.Controls.DataGridViewLabelXColumn()
        CType(Me.CalGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'CalGrid
        '
        Me.CalGrid.AllowUserToAddRows = False
        Me.CalGrid.AllowUserToDeleteRows = False
        Me.CalGrid.AllowUserToResizeColumns = False
        Me.CalGrid.AllowUserToResizeRows = False
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.CalGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.CalGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.CalGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colZoom, Me.colFocus, Me.colDetails, Me.colDelete, Me.colIsBase})
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.CalGrid.DefaultCellStyle = DataGridViewCellStyle5
        resources.ApplyResources(Me.CalGrid, "CalGrid")
        Me.CalGrid.EnableHeadersVisualStyles = False
        Me.CalGrid.GridColor = System.Drawing.Color.FromArgb(CType(CType(208, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(229, Byte), Integer))
        Me.CalGrid.HighlightSelectedColumnHeaders = False
        Me.CalGrid.MultiSelect = False
        Me.CalGrid.Name = "CalGrid"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.CalGrid.RowHeadersDefaultCellStyle = DataGridViewCellStyle6
        Me.CalGrid.RowHeadersVisible = False
        Me.CalGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'colZoom
        '
        Me.colZoom.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        resources.ApplyResources(Me.colZoom, "colZoom")
        Me.colZoom.Name = "colZoom"
        Me.colZoom.ReadOnly = True
        Me.colZoom.TextAlignment = System.Drawing.StringAlignment.[Center]
        '
        'colFocus
        '
        Me.colFocus.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        resources.ApplyResources(Me.colFocus, "colFocus")
        Me.colFocus.Name = "colFocus"
        Me.colFocus.ReadOnly = True
        Me.colFocus.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colFocus.TextAlignment = System.Drawing.StringAlignment.[Center]
        '
        'colDetails
        '
        Me.colDetails.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        resources.ApplyResources(Me.colDetails, "colDetails")
        Me.colDetails.Image = CType(resources.GetObject("colDetails.Image"), System.Drawing.Image)
        Me.colDetails.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.colDetails.Name = "colDetails"
        Me.colDetails.ReadOnly = True
        Me.colDetails.Text = Nothing
        '
        'colDelete
        '
        Me.colDelete.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        resources.ApplyResources(Me.colDelete, "colDelete")
        Me.colDelete.Image = CType(resources.GetObject("colDelete.Image"), System.Drawing.Image)
        Me.colDelete.Name = "colDelete"
        Me.colDelete.ReadOnly = True
        Me.colDelete.Text = Nothing
        '
        'colIsBase
        '
        Me.colIsBase.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        resources.ApplyResources(Me.colIsBase, "colIsBase")
        Me.colIsBase.Name = "colIsBase"
        Me.colIsBase.ReadOnly = True
        '
        'CamTrackCalGrid
        '
        Me.Controls.Add(Me.CalGrid)
        Me.Name = "CamTrackCalGrid"
        resources.ApplyResources(Me, "$this")
        CType(Me.CalGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents CalGrid As DevComponents.DotNetBar.Controls.DataGridViewX
    Friend WithEvents colZoom As DevComponents.DotNetBar.Controls.DataGridViewLabelXColumn
    Friend WithEvents colFocus As DevComponents.DotNetBar.Controls.DataGridViewLabelXColumn
    Friend WithEvents colDetails As DevComponents.DotNetBar.Controls.DataGridViewButtonXColumn
    Friend WithEvents colDelete As DevComponents.DotNetBar.Controls.DataGridViewButtonXColumn
    Friend WithEvents colIsBase As DevComponents.DotNetBar.Controls.DataGridViewLabelXColumn
End Class
