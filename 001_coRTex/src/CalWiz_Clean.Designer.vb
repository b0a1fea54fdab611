<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CalWiz_Clean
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CalWiz_Clean))
        Me.CommentLabel = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.CreateMasks_Button = New System.Windows.Forms.Button()
        Me.DataGridView_CentroidCount = New System.Windows.Forms.DataGridView()
        Me.ExendMasks_Button = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        CType(Me.DataGridView_CentroidCount, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'CommentLabel
        '
        resources.ApplyResources(Me.CommentLabel, "CommentLabel")
        Me.CommentLabel.BackColor = System.Drawing.Color.Transparent
        Me.CommentLabel.Name = "CommentLabel"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Name = "Label1"
        '
        'CreateMasks_Button
        '
        resources.ApplyResources(Me.CreateMasks_Button, "CreateMasks_Button")
        Me.CreateMasks_Button.BackColor = System.Drawing.Color.Transparent
        Me.CreateMasks_Button.Name = "CreateMasks_Button"
        Me.CreateMasks_Button.UseVisualStyleBackColor = False
        '
        'DataGridView_CentroidCount
        '
        Me.DataGridView_CentroidCount.AllowUserToAddRows = False
        Me.DataGridView_CentroidCount.AllowUserToDeleteRows = False
        Me.DataGridView_CentroidCount.AllowUserToResizeColumns = False
        Me.DataGridView_CentroidCount.AllowUserToResizeRows = False
        resources.ApplyResources(Me.DataGridView_CentroidCount, "DataGridView_CentroidCount")
        Me.DataGridView_CentroidCount.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.DataGridView_CentroidCount.MultiSelect = False
        Me.DataGridView_CentroidCount.Name = "DataGridView_CentroidCount"
        Me.DataGridView_CentroidCount.ReadOnly = True
        Me.DataGridView_CentroidCount.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.DataGridView_CentroidCount.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DataGridView_CentroidCount.ShowCellToolTips = False
        Me.DataGridView_CentroidCount.ShowEditingIcon = False
        Me.DataGridView_CentroidCount.ShowRowErrors = False
        '
        'ExendMasks_Button
        '
        resources.ApplyResources(Me.ExendMasks_Button, "ExendMasks_Button")
        Me.ExendMasks_Button.BackColor = System.Drawing.Color.Transparent
        Me.ExendMasks_Button.Name = "ExendMasks_Button"
        Me.ExendMasks_Button.UseVisualStyleBackColor = False
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.White
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'CalWiz_Clean
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.ExendMasks_Button)
        Me.Controls.Add(Me.CommentLabel)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.CreateMasks_Button)
        Me.Controls.Add(Me.DataGridView_CentroidCount)
        Me.Name = "CalWiz_Clean"
        CType(Me.DataGridView_CentroidCount, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents DataGridView_CentroidCount As System.Windows.Forms.DataGridView
    Friend WithEvents CreateMasks_Button As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents CommentLabel As System.Windows.Forms.Label
    Friend WithEvents ExendMasks_Button As System.Windows.Forms.Button
    Friend WithEvents Label2 As Label
End Class
