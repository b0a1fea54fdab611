<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class AnalogUserSyncDialog
    Inherits SmartForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If components IsNot Nothing Then components.Dispose()
        End If
        MyBase.Dispose(Disposing)
    End Sub
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents SelectedChannels_Option As System.Windows.Forms.RadioButton
    Public WithEvents AllChannels_Option As System.Windows.Forms.RadioButton
    Public WithEvents OKButton As System.Windows.Forms.Button
    Public WithEvents Label1 As System.Windows.Forms.Label
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AnalogUserSyncDialog))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.SelectedChannels_Option = New System.Windows.Forms.RadioButton()
        Me.AllChannels_Option = New System.Windows.Forms.RadioButton()
        Me.OKButton = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.MyUpDownOffset = New MyUpDown()
        Me.SuspendLayout()
        '
        'SelectedChannels_Option
        '
        Me.SelectedChannels_Option.BackColor = System.Drawing.SystemColors.Control
        Me.SelectedChannels_Option.Checked = True
        Me.SelectedChannels_Option.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.SelectedChannels_Option, "SelectedChannels_Option")
        Me.SelectedChannels_Option.ForeColor = System.Drawing.SystemColors.ControlText
        Me.SelectedChannels_Option.Name = "SelectedChannels_Option"
        Me.SelectedChannels_Option.TabStop = True
        Me.SelectedChannels_Option.UseVisualStyleBackColor = False
        '
        'AllChannels_Option
        '
        Me.AllChannels_Option.BackColor = System.Drawing.SystemColors.Control
        Me.AllChannels_Option.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.AllChannels_Option, "AllChannels_Option")
        Me.AllChannels_Option.ForeColor = System.Drawing.SystemColors.ControlText
        Me.AllChannels_Option.Name = "AllChannels_Option"
        Me.AllChannels_Option.TabStop = True
        Me.AllChannels_Option.UseVisualStyleBackColor = False
        '
        'OKButton
        '
        Me.OKButton.BackColor = System.Drawing.SystemColors.Control
        Me.OKButton.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.OKButton, "OKButton")
        Me.OKButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OKButton.Name = "OKButton"
        Me.OKButton.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Name = "Label1"
        '
        'MyUpDownOffset
        '
        Me.MyUpDownOffset.BackColor = System.Drawing.SystemColors.Control
        Me.MyUpDownOffset.DecimalPlaces = 0
        Me.MyUpDownOffset.EnableButtons = True
        Me.MyUpDownOffset.EnableSlider = True
        Me.MyUpDownOffset.EnableVirtualSlider = True
        resources.ApplyResources(Me.MyUpDownOffset, "MyUpDownOffset")
        Me.MyUpDownOffset.Maximum = 1500.0R
        Me.MyUpDownOffset.MinDigits = 1
        Me.MyUpDownOffset.Minimum = -1500.0R
        Me.MyUpDownOffset.Name = "MyUpDownOffset"
        Me.MyUpDownOffset.StepSize = 1.0R
        Me.MyUpDownOffset.TextBoxWidth = 54
        Me.MyUpDownOffset.Value = 0.0R
        '
        'AnalogUserSyncDialog
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.Controls.Add(Me.MyUpDownOffset)
        Me.Controls.Add(Me.SelectedChannels_Option)
        Me.Controls.Add(Me.AllChannels_Option)
        Me.Controls.Add(Me.OKButton)
        Me.Controls.Add(Me.Label1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "AnalogUserSyncDialog"
        Me.ShowInTaskbar = False
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents MyUpDownOffset As MyUpDown
End Class
