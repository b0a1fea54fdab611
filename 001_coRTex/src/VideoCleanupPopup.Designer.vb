<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class VideoCleanupPopup
    Inherits SmartForm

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
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(VideoCleanupPopup))
        Me.m_Grid = New System.Windows.Forms.DataGridView()
        Me.colDeviceName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colDeviceAlias = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colDeleteAlias = New DevComponents.DotNetBar.Controls.DataGridViewButtonXColumn()
        Me.colCalibrated = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.colDeleteCal = New DevComponents.DotNetBar.Controls.DataGridViewButtonXColumn()
        CType(Me.m_Grid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'm_Grid
        '
        Me.m_Grid.AllowUserToAddRows = False
        Me.m_Grid.AllowUserToDeleteRows = False
        Me.m_Grid.AllowUserToResizeColumns = False
        Me.m_Grid.AllowUserToResizeRows = False
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle9.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle9.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.m_Grid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle9
        Me.m_Grid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.m_Grid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colDeviceName, Me.colDeviceAlias, Me.colDeleteAlias, Me.colCalibrated, Me.colDeleteCal})
        resources.ApplyResources(Me.m_Grid, "m_Grid")
        Me.m_Grid.MultiSelect = False
        Me.m_Grid.Name = "m_Grid"
        Me.m_Grid.RowHeadersVisible = False
        Me.m_Grid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.m_Grid.ShowCellErrors = False
        Me.m_Grid.ShowCellToolTips = False
        Me.m_Grid.ShowEditingIcon = False
        Me.m_Grid.ShowRowErrors = False
        '
        'colDeviceName
        '
        Me.colDeviceName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.colDeviceName.DataPropertyName = "DeviceID"
        resources.ApplyResources(Me.colDeviceName, "colDeviceName")
        Me.colDeviceName.Name = "colDeviceName"
        Me.colDeviceName.ReadOnly = True
        '
        'colDeviceAlias
        '
        Me.colDeviceAlias.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.colDeviceAlias.DataPropertyName = "DeviceAlias"
        resources.ApplyResources(Me.colDeviceAlias, "colDeviceAlias")
        Me.colDeviceAlias.Name = "colDeviceAlias"
        Me.colDeviceAlias.ReadOnly = True
        '
        'colDeleteAlias
        '
        Me.colDeleteAlias.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        resources.ApplyResources(Me.colDeleteAlias, "colDeleteAlias")
        Me.colDeleteAlias.Image = CType(resources.GetObject("colDeleteAlias.Image"), System.Drawing.Image)
        Me.colDeleteAlias.Name = "colDeleteAlias"
        Me.colDeleteAlias.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colDeleteAlias.Text = Nothing
        '
        'colCalibrated
        '
        Me.colCalibrated.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.colCalibrated.DataPropertyName = "Calibrated"
        resources.ApplyResources(Me.colCalibrated, "colCalibrated")
        Me.colCalibrated.Name = "colCalibrated"
        Me.colCalibrated.ReadOnly = True
        '
        'colDeleteCal
        '
        Me.colDeleteCal.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        resources.ApplyResources(Me.colDeleteCal, "colDeleteCal")
        Me.colDeleteCal.Image = CType(resources.GetObject("colDeleteCal.Image"), System.Drawing.Image)
        Me.colDeleteCal.Name = "colDeleteCal"
        Me.colDeleteCal.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colDeleteCal.Text = Nothing
        '
        'VideoCleanupPopup
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.m_Grid)
        Me.KeyPreview = True
        Me.Name = "VideoCleanupPopup"
        CType(Me.m_Grid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents m_Grid As System.Windows.Forms.DataGridView
    Friend WithEvents colDeviceName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colDeviceAlias As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colDeleteAlias As DevComponents.DotNetBar.Controls.DataGridViewButtonXColumn
    Friend WithEvents colCalibrated As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents colDeleteCal As DevComponents.DotNetBar.Controls.DataGridViewButtonXColumn


End Class
