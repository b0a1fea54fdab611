<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RectifySettings
    Inherits MyUserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(disposing As Boolean)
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
        Dim resources As ComponentModel.ComponentResourceManager = New ComponentModel.ComponentResourceManager(GetType(RectifySettings))
        Me.Label7 = New System.Windows.Forms.Label()
        Me.LinkStrectchNewIdLabel = New System.Windows.Forms.Label()
        Me.LinkStrechBadLabel = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.LinkStretchFrame = New System.Windows.Forms.GroupBox()
        Me.LinkStretchBadUpDown = New coRTex.MyUpDown()
        Me.LinkStretchNewIDUpDown = New coRTex.MyUpDown()
        Me.LinkStretchFrame.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        '
        'LinkStrectchNewIdLabel
        '
        Me.LinkStrectchNewIdLabel.BackColor = System.Drawing.Color.Transparent
        Me.LinkStrectchNewIdLabel.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.LinkStrectchNewIdLabel, "LinkStrectchNewIdLabel")
        Me.LinkStrectchNewIdLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LinkStrectchNewIdLabel.Name = "LinkStrectchNewIdLabel"
        '
        'LinkStrechBadLabel
        '
        Me.LinkStrechBadLabel.BackColor = System.Drawing.Color.Transparent
        Me.LinkStrechBadLabel.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.LinkStrechBadLabel, "LinkStrechBadLabel")
        Me.LinkStrechBadLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LinkStrechBadLabel.Name = "LinkStrechBadLabel"
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Name = "Label8"
        '
        'LinkStretchFrame
        '
        resources.ApplyResources(Me.LinkStretchFrame, "LinkStretchFrame")
        Me.LinkStretchFrame.BackColor = System.Drawing.Color.Transparent
        Me.LinkStretchFrame.Controls.Add(Me.LinkStretchBadUpDown)
        Me.LinkStretchFrame.Controls.Add(Me.LinkStretchNewIDUpDown)
        Me.LinkStretchFrame.Controls.Add(Me.Label8)
        Me.LinkStretchFrame.Controls.Add(Me.LinkStrechBadLabel)
        Me.LinkStretchFrame.Controls.Add(Me.LinkStrectchNewIdLabel)
        Me.LinkStretchFrame.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LinkStretchFrame.Name = "LinkStretchFrame"
        Me.LinkStretchFrame.TabStop = False
        '
        'LinkStretchBadUpDown
        '
        Me.LinkStretchBadUpDown.BackColor = System.Drawing.SystemColors.Control
        Me.LinkStretchBadUpDown.DecimalPlaces = 0
        Me.LinkStretchBadUpDown.EnableButtons = True
        Me.LinkStretchBadUpDown.EnableSlider = False
        Me.LinkStretchBadUpDown.EnableVirtualSlider = False
        resources.ApplyResources(Me.LinkStretchBadUpDown, "LinkStretchBadUpDown")
        Me.LinkStretchBadUpDown.Maximum = 99.0R
        Me.LinkStretchBadUpDown.MinDigits = 1
        Me.LinkStretchBadUpDown.Minimum = 0.0R
        Me.LinkStretchBadUpDown.Name = "LinkStretchBadUpDown"
        Me.LinkStretchBadUpDown.StepSize = 1.0R
        Me.LinkStretchBadUpDown.Value = 12.0R
        '
        'LinkStretchNewIDUpDown
        '
        Me.LinkStretchNewIDUpDown.BackColor = System.Drawing.SystemColors.Control
        Me.LinkStretchNewIDUpDown.DecimalPlaces = 0
        Me.LinkStretchNewIDUpDown.EnableButtons = True
        Me.LinkStretchNewIDUpDown.EnableSlider = False
        Me.LinkStretchNewIDUpDown.EnableVirtualSlider = False
        resources.ApplyResources(Me.LinkStretchNewIDUpDown, "LinkStretchNewIDUpDown")
        Me.LinkStretchNewIDUpDown.Maximum = 99.0R
        Me.LinkStretchNewIDUpDown.MinDigits = 1
        Me.LinkStretchNewIDUpDown.Minimum = 0.0R
        Me.LinkStretchNewIDUpDown.Name = "LinkStretchNewIDUpDown"
        Me.LinkStretchNewIDUpDown.StepSize = 1.0R
        Me.LinkStretchNewIDUpDown.Value = 15.0R
        '
        'RectifySettings
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.LinkStretchFrame)
        Me.Controls.Add(Me.Label7)
        Me.DoubleBuffered = True
        Me.Name = "RectifySettings"
        Me.LinkStretchFrame.ResumeLayout(False)
        Me.LinkStretchFrame.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents LinkStrectchNewIdLabel As System.Windows.Forms.Label
    Friend WithEvents LinkStrechBadLabel As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents LinkStretchNewIDUpDown As MyUpDown
    Friend WithEvents LinkStretchFrame As System.Windows.Forms.GroupBox
    Friend WithEvents LinkStretchBadUpDown As MyUpDown
End Class
