<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class VariableSelector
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(VariableSelector))
        Me.btnSelect = New DevComponents.DotNetBar.ButtonX()
        Me.cboXYZ = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.SuspendLayout()
        '
        'btnSelect
        '
        Me.btnSelect.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        resources.ApplyResources(Me.btnSelect, "btnSelect")
        Me.btnSelect.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        Me.btnSelect.Image = My.Resources.Resources.CheckMark2
        Me.btnSelect.Name = "btnSelect"
        Me.btnSelect.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        '
        'cboXYZ
        '
        Me.cboXYZ.DisplayMember = "Text"
        Me.cboXYZ.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cboXYZ.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboXYZ.FormattingEnabled = True
        resources.ApplyResources(Me.cboXYZ, "cboXYZ")
        Me.cboXYZ.Name = "cboXYZ"
        Me.cboXYZ.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        '
        'VariableSelector
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.cboXYZ)
        Me.Controls.Add(Me.btnSelect)
        Me.Name = "VariableSelector"
        Me.ResumeLayout(False)

    End Sub
    Protected WithEvents btnSelect As DevComponents.DotNetBar.ButtonX
    Protected WithEvents cboXYZ As DevComponents.DotNetBar.Controls.ComboBoxEx
End Class
