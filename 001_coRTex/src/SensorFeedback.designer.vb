<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SensorFeedback
    Inherits MyUserControl

    'UserControl overrides Dispose to clean up the component list.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SensorFeedback))
        Me.UnfillPanel = New System.Windows.Forms.Panel()
        Me.FillPanel = New System.Windows.Forms.Panel()
        Me.Slider = New System.Windows.Forms.TrackBar()
        CType(Me.Slider, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'UnfillPanel
        '
        Me.UnfillPanel.BackColor = System.Drawing.SystemColors.Control
        Me.UnfillPanel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.UnfillPanel, "UnfillPanel")
        Me.UnfillPanel.Name = "UnfillPanel"
        '
        'FillPanel
        '
        Me.FillPanel.BackColor = System.Drawing.Color.LightSteelBlue
        Me.FillPanel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.FillPanel, "FillPanel")
        Me.FillPanel.Name = "FillPanel"
        '
        'Slider
        '
        Me.Slider.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.Slider, "Slider")
        Me.Slider.Maximum = 100
        Me.Slider.Name = "Slider"
        Me.Slider.TickFrequency = 25
        Me.Slider.TickStyle = System.Windows.Forms.TickStyle.None
        Me.Slider.Value = 1
        '
        'SensorFeedback
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.Controls.Add(Me.UnfillPanel)
        Me.Controls.Add(Me.Slider)
        Me.Controls.Add(Me.FillPanel)
        Me.Name = "SensorFeedback"
        CType(Me.Slider, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Private WithEvents UnfillPanel As System.Windows.Forms.Panel
    Private WithEvents FillPanel As System.Windows.Forms.Panel
    Private WithEvents Slider As System.Windows.Forms.TrackBar

End Class
