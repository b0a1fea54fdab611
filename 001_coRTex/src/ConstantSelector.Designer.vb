<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ConstantSelector
    Inherits VariableSelector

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ConstantSelector))
        Me.btnSelect = New DevComponents.DotNetBar.ButtonX()
        Me.cboXYZ = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.txtValue = New MyTextEdit()
        Me.SuspendLayout()
        '
        'btnSelect
        '
        Me.btnSelect.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        resources.ApplyResources(Me.btnSelect, "btnSelect")
        Me.btnSelect.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueOrb
        Me.btnSelect.Image = CType(resources.GetObject("btnSelect.Image"), System.Drawing.Image)
        Me.btnSelect.Name = "btnSelect"
        Me.btnSelect.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        '
        'cboXYZ
        '
        Me.cboXYZ.DisplayMember = "Text"
        Me.cboXYZ.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cboXYZ.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboXYZ, "cboXYZ")
        Me.cboXYZ.FormattingEnabled = True
        Me.cboXYZ.Name = "cboXYZ"
        Me.cboXYZ.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        '
        'txtValue
        '
        Me.txtValue.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtValue.AllowEmpty = False
        Me.txtValue.BackColor = System.Drawing.SystemColors.Window
        Me.txtValue.BackColorOle = -2147483643
        resources.ApplyResources(Me.txtValue, "txtValue")
        Me.txtValue.FontSize = 8.0!
        Me.txtValue.MinDigits = 1
        Me.txtValue.Name = "txtValue"
        Me.txtValue.Type = MyTextEdit.DataType.Type_Single
        '
        'ConstantSelector
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.txtValue)
        Me.Name = "ConstantSelector"
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents txtValue As MyTextEdit
    Private WithEvents btnSelect As DevComponents.DotNetBar.ButtonX
    Private WithEvents cboXYZ As DevComponents.DotNetBar.Controls.ComboBoxEx


End Class
