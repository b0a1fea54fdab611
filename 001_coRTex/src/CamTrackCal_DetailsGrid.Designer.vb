<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CamTrackCal_DetailsGrid
    Inherits System.Windows.Forms.UserControl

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CamTrackCal_DetailsGrid))
        Me.DataGridViewPoints = New System.Windows.Forms.DataGridView()
        CType(Me.DataGridViewPoints, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DataGridViewPoints
        '
        Me.DataGridViewPoints.AllowUserToAddRows = False
        Me.DataGridViewPoints.AllowUserToDeleteRows = False
        Me.DataGridViewPoints.AllowUserToResizeColumns = False
        Me.DataGridViewPoints.AllowUserToResizeRows = False
        Me.DataGridViewPoints.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGridViewPoints.CausesValidation = False
        Me.DataGridViewPoints.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        resources.ApplyResources(Me.DataGridViewPoints, "DataGridViewPoints")
        Me.DataGridViewPoints.MultiSelect = False
        Me.DataGridViewPoints.Name = "DataGridViewPoints"
        Me.DataGridViewPoints.ReadOnly = True
        Me.DataGridViewPoints.RowHeadersVisible = False
        Me.DataGridViewPoints.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'CamTrackCal_DetailsGrid
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.DataGridViewPoints)
        Me.Name = "CamTrackCal_DetailsGrid"
        CType(Me.DataGridViewPoints, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents DataGridViewPoints As DataGridView
End Class
