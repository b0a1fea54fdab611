<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EventsSummary
    Inherits SmartForm

    'Form overrides dispose to clean up the component list.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(EventsSummary))
        Me.m_Grid = New System.Windows.Forms.DataGridView()
        Me.m_SummaryTree = New System.Windows.Forms.TreeView()
        Me.btnRefresh = New System.Windows.Forms.Button()
        CType(Me.m_Grid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'm_Grid
        '
        Me.m_Grid.BackgroundColor = System.Drawing.Color.White
        Me.m_Grid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        resources.ApplyResources(Me.m_Grid, "m_Grid")
        Me.m_Grid.Name = "m_Grid"
        '
        'm_SummaryTree
        '
        resources.ApplyResources(Me.m_SummaryTree, "m_SummaryTree")
        Me.m_SummaryTree.Name = "m_SummaryTree"
        '
        'btnRefresh
        '
        resources.ApplyResources(Me.btnRefresh, "btnRefresh")
        Me.btnRefresh.BackColor = System.Drawing.Color.Transparent
        Me.btnRefresh.Name = "btnRefresh"
        Me.btnRefresh.UseVisualStyleBackColor = False
        '
        'EventsSummary
        '
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.btnRefresh)
        Me.Controls.Add(Me.m_SummaryTree)
        Me.Controls.Add(Me.m_Grid)
        Me.KeyPreview = True
        Me.Name = "EventsSummary"
        Me.TopMost = True
        CType(Me.m_Grid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents m_Grid As System.Windows.Forms.DataGridView
    Private WithEvents m_SummaryTree As System.Windows.Forms.TreeView
    Private WithEvents btnRefresh As System.Windows.Forms.Button

End Class
