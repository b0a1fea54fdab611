<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class HTRForm
#Region "Windows Form Designer generated code "
    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        MyBase.New()
        IsInitializing = True
        'This call is required by the Windows Form Designer.
        InitializeComponent()
        IsInitializing = False
        Form_Initialize()
    End Sub
    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents Lengths_CheckBox As System.Windows.Forms.CheckBox
    Public WithEvents Positions_CheckBox As System.Windows.Forms.CheckBox
    Public WithEvents Angles_CheckBox As System.Windows.Forms.CheckBox
    Public WithEvents HTRGrid As System.Windows.Forms.DataGridView
    Public WithEvents Line1 As System.Windows.Forms.Label
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(HTRForm))
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
		Me.Lengths_CheckBox = New System.Windows.Forms.CheckBox
		Me.Positions_CheckBox = New System.Windows.Forms.CheckBox
		Me.Angles_CheckBox = New System.Windows.Forms.CheckBox
		Me.HTRGrid = New System.Windows.Forms.DataGridView
		Me.Line1 = New System.Windows.Forms.Label
		CType(Me.HTRGrid, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'Lengths_CheckBox
		'
		Me.Lengths_CheckBox.BackColor = System.Drawing.SystemColors.Control
		Me.Lengths_CheckBox.Checked = True
		Me.Lengths_CheckBox.CheckState = System.Windows.Forms.CheckState.Checked
		Me.Lengths_CheckBox.Cursor = System.Windows.Forms.Cursors.Default
		resources.ApplyResources(Me.Lengths_CheckBox, "Lengths_CheckBox")
		Me.Lengths_CheckBox.ForeColor = System.Drawing.Color.Black
		Me.Lengths_CheckBox.Name = "Lengths_CheckBox"
		Me.Lengths_CheckBox.UseVisualStyleBackColor = False
		'
		'Positions_CheckBox
		'
		Me.Positions_CheckBox.BackColor = System.Drawing.SystemColors.Control
		Me.Positions_CheckBox.Checked = True
		Me.Positions_CheckBox.CheckState = System.Windows.Forms.CheckState.Checked
		Me.Positions_CheckBox.Cursor = System.Windows.Forms.Cursors.Default
		resources.ApplyResources(Me.Positions_CheckBox, "Positions_CheckBox")
		Me.Positions_CheckBox.ForeColor = System.Drawing.Color.Black
		Me.Positions_CheckBox.Name = "Positions_CheckBox"
		Me.Positions_CheckBox.UseVisualStyleBackColor = False
		'
		'Angles_CheckBox
		'
		Me.Angles_CheckBox.BackColor = System.Drawing.SystemColors.Control
		Me.Angles_CheckBox.Checked = True
		Me.Angles_CheckBox.CheckState = System.Windows.Forms.CheckState.Checked
		Me.Angles_CheckBox.Cursor = System.Windows.Forms.Cursors.Default
		resources.ApplyResources(Me.Angles_CheckBox, "Angles_CheckBox")
		Me.Angles_CheckBox.ForeColor = System.Drawing.Color.Black
		Me.Angles_CheckBox.Name = "Angles_CheckBox"
		Me.Angles_CheckBox.UseVisualStyleBackColor = False
		'
		'HTRGrid
		'
		resources.ApplyResources(Me.HTRGrid, "HTRGrid")
		Me.HTRGrid.Name = "HTRGrid"
		'
		'Line1
		'
		Me.Line1.BackColor = System.Drawing.Color.Black
		resources.ApplyResources(Me.Line1, "Line1")
		Me.Line1.Name = "Line1"
		'
		'HTRForm
		'
		resources.ApplyResources(Me, "$this")
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.Controls.Add(Me.Lengths_CheckBox)
		Me.Controls.Add(Me.Positions_CheckBox)
		Me.Controls.Add(Me.Angles_CheckBox)
		Me.Controls.Add(Me.HTRGrid)
		Me.Controls.Add(Me.Line1)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.KeyPreview = True
		Me.MaximizeBox = False
		Me.Name = "HTRForm"
		CType(Me.HTRGrid, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)

	End Sub
#End Region 
End Class
