<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class VideoDeviceSelector
    Inherits MyUserControl

    'UserControl overrides dispose to clean up the component list.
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(VideoDeviceSelector))
        Me.KnownReferenceVideoDevicesBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.deviceGrid = New System.Windows.Forms.DataGridView()
        Me.colName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colConnected = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.colAVI = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colCalibrated = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.colSelect = New System.Windows.Forms.DataGridViewButtonColumn()
        CType(Me.KnownReferenceVideoDevicesBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.deviceGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'KnownReferenceVideoDevicesBindingSource
        '
        Me.KnownReferenceVideoDevicesBindingSource.DataSource = GetType(VideoDeviceSelector.KnownReferenceVideoDevices)
        '
        'deviceGrid
        '
        Me.deviceGrid.AllowUserToAddRows = False
        Me.deviceGrid.AllowUserToDeleteRows = False
        Me.deviceGrid.AllowUserToResizeRows = False
        Me.deviceGrid.AutoGenerateColumns = False
        Me.deviceGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.deviceGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colName, Me.colConnected, Me.colAVI, Me.colCalibrated, Me.colSelect})
        Me.deviceGrid.DataSource = Me.KnownReferenceVideoDevicesBindingSource
        resources.ApplyResources(Me.deviceGrid, "deviceGrid")
        Me.deviceGrid.Name = "deviceGrid"
        Me.deviceGrid.RowHeadersVisible = False
        Me.deviceGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.deviceGrid.ShowCellErrors = False
        Me.deviceGrid.ShowEditingIcon = False
        Me.deviceGrid.ShowRowErrors = False
        '
        'colName
        '
        Me.colName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.colName.DataPropertyName = "Name"
        resources.ApplyResources(Me.colName, "colName")
        Me.colName.Name = "colName"
        Me.colName.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'colConnected
        '
        Me.colConnected.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.colConnected.DataPropertyName = "Connected"
        resources.ApplyResources(Me.colConnected, "colConnected")
        Me.colConnected.Name = "colConnected"
        Me.colConnected.ReadOnly = True
        '
        'colAVI
        '
        Me.colAVI.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.colAVI.DataPropertyName = "AviFileName"
        resources.ApplyResources(Me.colAVI, "colAVI")
        Me.colAVI.Name = "colAVI"
        Me.colAVI.ReadOnly = True
        Me.colAVI.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'colCalibrated
        '
        Me.colCalibrated.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.colCalibrated.DataPropertyName = "Calibrated"
        resources.ApplyResources(Me.colCalibrated, "colCalibrated")
        Me.colCalibrated.Name = "colCalibrated"
        Me.colCalibrated.ReadOnly = True
        '
        'colSelect
        '
        Me.colSelect.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        resources.ApplyResources(Me.colSelect, "colSelect")
        Me.colSelect.Name = "colSelect"
        Me.colSelect.Text = "Select"
        Me.colSelect.UseColumnTextForButtonValue = True
        '
        'VideoDeviceSelector
        '
        Me.Controls.Add(Me.deviceGrid)
        Me.Name = "VideoDeviceSelector"
        resources.ApplyResources(Me, "$this")
        CType(Me.KnownReferenceVideoDevicesBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.deviceGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents deviceGrid As System.Windows.Forms.DataGridView
    Friend WithEvents KnownReferenceVideoDevicesBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents colName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colConnected As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents colAVI As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colCalibrated As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents colSelect As System.Windows.Forms.DataGridViewButtonColumn

End Class
