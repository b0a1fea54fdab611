<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CybergloveEditor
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CybergloveEditor))
        Me.btnCalibrate = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'btnCalibrate
        '
        resources.ApplyResources(Me.btnCalibrate, "btnCalibrate")
        Me.btnCalibrate.Name = "btnCalibrate"
        Me.btnCalibrate.UseVisualStyleBackColor = true
        '
        'CybergloveEditor
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.Controls.Add(Me.btnCalibrate)
        Me.MinimumSize = New System.Drawing.Size(0, 43)
        Me.Name = "CybergloveEditor"
        Me.ResumeLayout(false)

End Sub
    Private WithEvents btnCalibrate As System.Windows.Forms.Button

End Class
