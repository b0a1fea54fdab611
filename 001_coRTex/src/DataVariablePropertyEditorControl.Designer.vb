<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DataVariablePropertyEditorControl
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DataVariablePropertyEditorControl))
        Me.btnClear = New DevComponents.DotNetBar.ButtonX()
        Me.btnEdit = New DevComponents.DotNetBar.ButtonX()
        Me.txtVariableName = New DevComponents.DotNetBar.LabelX()
        Me.SuspendLayout()
        '
        'btnClear
        '
        Me.btnClear.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        resources.ApplyResources(Me.btnClear, "btnClear")
        Me.btnClear.Image = My.Resources.Resources.SB_Remove
        Me.btnClear.Name = "btnClear"
        Me.btnClear.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        '
        'btnEdit
        '
        Me.btnEdit.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        resources.ApplyResources(Me.btnEdit, "btnEdit")
        Me.btnEdit.Name = "btnEdit"
        Me.btnEdit.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        '
        'txtVariableName
        '
        resources.ApplyResources(Me.txtVariableName, "txtVariableName")
        '
        '
        '
        Me.txtVariableName.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtVariableName.Name = "txtVariableName"
        Me.txtVariableName.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        '
        'DataVariablePropertyEditorControl
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.txtVariableName)
        Me.Controls.Add(Me.btnClear)
        Me.Controls.Add(Me.btnEdit)
        Me.Name = "DataVariablePropertyEditorControl"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents btnClear As DevComponents.DotNetBar.ButtonX
    Private WithEvents btnEdit As DevComponents.DotNetBar.ButtonX
    Private WithEvents txtVariableName As DevComponents.DotNetBar.LabelX
End Class
