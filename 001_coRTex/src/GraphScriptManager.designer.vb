<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class GraphScriptManager
    Inherits System.Windows.Forms.Form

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(GraphScriptManager))
        Me.GraphDataFunc_1_Btn = New System.Windows.Forms.Button()
        Me.GraphDataFunc_2_Btn = New System.Windows.Forms.Button()
        Me.CompileDataScripts_Btn = New System.Windows.Forms.Button()
        Me.GraphScriptsTable = New System.Windows.Forms.DataGridView()
        Me.RowIndex = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.RowName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Script = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.AddGraph_Btn = New System.Windows.Forms.Button()
        Me.DeleteGraph_Btn = New System.Windows.Forms.Button()
        CType(Me.GraphScriptsTable, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GraphDataFunc_1_Btn
        '
        resources.ApplyResources(Me.GraphDataFunc_1_Btn, "GraphDataFunc_1_Btn")
        Me.GraphDataFunc_1_Btn.Name = "GraphDataFunc_1_Btn"
        Me.GraphDataFunc_1_Btn.UseVisualStyleBackColor = True
        '
        'GraphDataFunc_2_Btn
        '
        resources.ApplyResources(Me.GraphDataFunc_2_Btn, "GraphDataFunc_2_Btn")
        Me.GraphDataFunc_2_Btn.Name = "GraphDataFunc_2_Btn"
        Me.GraphDataFunc_2_Btn.UseVisualStyleBackColor = True
        '
        'CompileDataScripts_Btn
        '
        resources.ApplyResources(Me.CompileDataScripts_Btn, "CompileDataScripts_Btn")
        Me.CompileDataScripts_Btn.Name = "CompileDataScripts_Btn"
        Me.CompileDataScripts_Btn.UseVisualStyleBackColor = True
        '
        'GraphScriptsTable
        '
        Me.GraphScriptsTable.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GraphScriptsTable.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.RowIndex, Me.RowName, Me.Script})
        resources.ApplyResources(Me.GraphScriptsTable, "GraphScriptsTable")
        Me.GraphScriptsTable.Name = "GraphScriptsTable"
        '
        'RowIndex
        '
        resources.ApplyResources(Me.RowIndex, "RowIndex")
        Me.RowIndex.Name = "RowIndex"
        Me.RowIndex.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        '
        'RowName
        '
        resources.ApplyResources(Me.RowName, "RowName")
        Me.RowName.Name = "RowName"
        '
        'Script
        '
        resources.ApplyResources(Me.Script, "Script")
        Me.Script.Name = "Script"
        Me.Script.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Script.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'AddGraph_Btn
        '
        resources.ApplyResources(Me.AddGraph_Btn, "AddGraph_Btn")
        Me.AddGraph_Btn.Name = "AddGraph_Btn"
        Me.AddGraph_Btn.UseVisualStyleBackColor = True
        '
        'DeleteGraph_Btn
        '
        resources.ApplyResources(Me.DeleteGraph_Btn, "DeleteGraph_Btn")
        Me.DeleteGraph_Btn.Name = "DeleteGraph_Btn"
        Me.DeleteGraph_Btn.UseVisualStyleBackColor = True
        '
        'GraphScriptManager
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.DeleteGraph_Btn)
        Me.Controls.Add(Me.AddGraph_Btn)
        Me.Controls.Add(Me.GraphScriptsTable)
        Me.Controls.Add(Me.CompileDataScripts_Btn)
        Me.Controls.Add(Me.GraphDataFunc_2_Btn)
        Me.Controls.Add(Me.GraphDataFunc_1_Btn)
        Me.Name = "GraphScriptManager"
        CType(Me.GraphScriptsTable, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GraphDataFunc_1_Btn As System.Windows.Forms.Button
    Friend WithEvents GraphDataFunc_2_Btn As System.Windows.Forms.Button
    Friend WithEvents CompileDataScripts_Btn As System.Windows.Forms.Button
    Friend WithEvents GraphScriptsTable As System.Windows.Forms.DataGridView
    Friend WithEvents AddGraph_Btn As System.Windows.Forms.Button
    Friend WithEvents Col1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DeleteGraph_Btn As System.Windows.Forms.Button
    Friend WithEvents RowIndex As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents RowName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Script As System.Windows.Forms.DataGridViewComboBoxColumn
End Class
