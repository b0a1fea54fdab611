Imports FileDialogExtenders

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CaptureStatusConfig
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CaptureStatusConfig))
        Me.m_Grid = New System.Windows.Forms.DataGridView()
        Me.colName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colImage = New System.Windows.Forms.DataGridViewImageColumn()
        CType(Me.m_Grid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'm_Grid
        '
        Me.m_Grid.AllowUserToResizeColumns = False
        Me.m_Grid.AllowUserToResizeRows = False
        Me.m_Grid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.m_Grid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colName, Me.colImage})
        resources.ApplyResources(Me.m_Grid, "m_Grid")
        Me.m_Grid.MultiSelect = False
        Me.m_Grid.Name = "m_Grid"
        Me.m_Grid.RowHeadersVisible = False
        Me.m_Grid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'colName
        '
        Me.colName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        resources.ApplyResources(Me.colName, "colName")
        Me.colName.Name = "colName"
        '
        'colImage
        '
        Me.colImage.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        resources.ApplyResources(Me.colImage, "colImage")
        Me.colImage.ImageLayout = System.Windows.Forms.DataGridViewImageCellLayout.Zoom
        Me.colImage.Name = "colImage"
        Me.colImage.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        '
        'CaptureStatusConfig
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.m_Grid)
        Me.KeyPreview = True
        Me.Name = "CaptureStatusConfig"
        CType(Me.m_Grid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents m_Grid As DataGridView
    Friend WithEvents colName As DataGridViewTextBoxColumn
    Friend WithEvents colImage As DataGridViewImageColumn
End Class
