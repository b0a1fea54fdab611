<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EncoderSelector
    Inherits coRTex.VariableSelector

    'UserControl1 overrides dispose to clean up the component list.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(EncoderSelector))
        Me.btnSelect = New DevComponents.DotNetBar.ButtonX()
        Me.cboXYZ = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.cboEncoder = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.SuspendLayout()
        '
        'btnSelect
        '
        Me.btnSelect.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        resources.ApplyResources(Me.btnSelect, "btnSelect")
        Me.btnSelect.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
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
        'cboEncoder
        '
        Me.cboEncoder.DisplayMember = "Text"
        Me.cboEncoder.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cboEncoder.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboEncoder, "cboEncoder")
        Me.cboEncoder.FormattingEnabled = True
        Me.cboEncoder.Name = "cboEncoder"
        Me.cboEncoder.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        '
        'EncoderSelector
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.cboEncoder)
        Me.Name = "EncoderSelector"
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents cboEncoder As DevComponents.DotNetBar.Controls.ComboBoxEx
    Private Shadows WithEvents btnSelect As DevComponents.DotNetBar.ButtonX
    Private Shadows WithEvents cboXYZ As DevComponents.DotNetBar.Controls.ComboBoxEx

End Class
