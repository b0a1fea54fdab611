<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AsyncDeviceDataSelector
    Inherits coRTex.VariableSelector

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AsyncDeviceDataSelector))
        Me.cboDeviceSelect = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.cboChannelSelect = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.SuspendLayout()
        '
        'btnSelect
        '
        Me.btnSelect.Image = CType(resources.GetObject("btnSelect.Image"), System.Drawing.Image)
        resources.ApplyResources(Me.btnSelect, "btnSelect")
        '
        'cboXYZ
        '
        resources.ApplyResources(Me.cboXYZ, "cboXYZ")
        '
        'cboDeviceSelect
        '
        Me.cboDeviceSelect.DisplayMember = "Text"
        Me.cboDeviceSelect.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cboDeviceSelect.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDeviceSelect.FormattingEnabled = True
        resources.ApplyResources(Me.cboDeviceSelect, "cboDeviceSelect")
        Me.cboDeviceSelect.Name = "cboDeviceSelect"
        Me.cboDeviceSelect.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        '
        'cboChannelSelect
        '
        Me.cboChannelSelect.DisplayMember = "Text"
        Me.cboChannelSelect.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cboChannelSelect.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboChannelSelect.FormattingEnabled = True
        resources.ApplyResources(Me.cboChannelSelect, "cboChannelSelect")
        Me.cboChannelSelect.Name = "cboChannelSelect"
        Me.cboChannelSelect.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        '
        'AsyncDeviceDataSelector
        '
        resources.ApplyResources(Me, "$this")
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.cboChannelSelect)
        Me.Controls.Add(Me.cboDeviceSelect)
        Me.DataType = coRTex.DataTypes.DataVariableType.ASYNC_DEVICE_DATA
        Me.Name = "AsyncDeviceDataSelector"
        Me.Controls.SetChildIndex(Me.cboDeviceSelect, 0)
        Me.Controls.SetChildIndex(Me.cboChannelSelect, 0)
        Me.Controls.SetChildIndex(Me.btnSelect, 0)
        Me.Controls.SetChildIndex(Me.cboXYZ, 0)
        Me.ResumeLayout(False)

    End Sub

    Private WithEvents cboDeviceSelect As DevComponents.DotNetBar.Controls.ComboBoxEx
    Private WithEvents cboChannelSelect As DevComponents.DotNetBar.Controls.ComboBoxEx
End Class
