<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ChannelInput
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ChannelInput))
        Me.ChannelName = New System.Windows.Forms.Label()
        Me.VoltageCombo = New System.Windows.Forms.ComboBox()
        Me.SuspendLayout()
        '
        'ChannelName
        '
        resources.ApplyResources(Me.ChannelName, "ChannelName")
        Me.ChannelName.Name = "ChannelName"
        '
        'VoltageCombo
        '
        resources.ApplyResources(Me.VoltageCombo, "VoltageCombo")
        Me.VoltageCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.VoltageCombo.FormattingEnabled = True
        Me.VoltageCombo.Items.AddRange(New Object() {resources.GetString("VoltageCombo.Items"), resources.GetString("VoltageCombo.Items1"), resources.GetString("VoltageCombo.Items2"), resources.GetString("VoltageCombo.Items3"), resources.GetString("VoltageCombo.Items4"), resources.GetString("VoltageCombo.Items5"), resources.GetString("VoltageCombo.Items6"), resources.GetString("VoltageCombo.Items7")})
        Me.VoltageCombo.Name = "VoltageCombo"
        '
        'ChannelInput
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.VoltageCombo)
        Me.Controls.Add(Me.ChannelName)
        Me.Name = "ChannelInput"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents ChannelName As System.Windows.Forms.Label
    Private WithEvents VoltageCombo As System.Windows.Forms.ComboBox

End Class
