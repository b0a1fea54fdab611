<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EventScriptPropertyEditorControl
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(EventScriptPropertyEditorControl))
        Me.btnEdit = New DevComponents.DotNetBar.ButtonX()
        Me.btnBrowse = New DevComponents.DotNetBar.ButtonX()
        Me.txtScriptName = New coRTex.MyTextEdit()
        Me.btnClear = New DevComponents.DotNetBar.ButtonX()
        Me.SuspendLayout()
        '
        'btnEdit
        '
        Me.btnEdit.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        resources.ApplyResources(Me.btnEdit, "btnEdit")
        Me.btnEdit.Image = My.Resources.Resources.PlainFile
        Me.btnEdit.Name = "btnEdit"
        Me.btnEdit.Style = CType(9, DevComponents.DotNetBar.eDotNetBarStyle)
        '
        'btnBrowse
        '
        Me.btnBrowse.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        resources.ApplyResources(Me.btnBrowse, "btnBrowse")
        Me.btnBrowse.Name = "btnBrowse"
        Me.btnBrowse.Style = CType(9, DevComponents.DotNetBar.eDotNetBarStyle)
        '
        'txtScriptName
        '
        Me.txtScriptName.Alignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.txtScriptName.AllowEmpty = True
        resources.ApplyResources(Me.txtScriptName, "txtScriptName")
        Me.txtScriptName.BackColor = System.Drawing.SystemColors.Window
        Me.txtScriptName.BackColorOle = -2147483643
        Me.txtScriptName.FontSize = 8.0!
        Me.txtScriptName.MinDigits = 1
        Me.txtScriptName.Name = "txtScriptName"
        Me.txtScriptName.Type = coRTex.MyTextEdit.DataType.Type_String
        '
        'btnClear
        '
        Me.btnClear.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        resources.ApplyResources(Me.btnClear, "btnClear")
        Me.btnClear.Image = My.Resources.Resources.SB_Remove
        Me.btnClear.Name = "btnClear"
        Me.btnClear.Style = CType(9, DevComponents.DotNetBar.eDotNetBarStyle)
        '
        'EventScriptPropertyEditorControl
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.btnClear)
        Me.Controls.Add(Me.txtScriptName)
        Me.Controls.Add(Me.btnEdit)
        Me.Controls.Add(Me.btnBrowse)
        Me.Name = "EventScriptPropertyEditorControl"
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents btnEdit As DevComponents.DotNetBar.ButtonX
    Private WithEvents btnBrowse As DevComponents.DotNetBar.ButtonX
    Private WithEvents txtScriptName As MyTextEdit
    Private WithEvents btnClear As DevComponents.DotNetBar.ButtonX
End Class
