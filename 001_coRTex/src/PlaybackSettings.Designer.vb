<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PlaybackSettings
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
        Dim resources As ComponentModel.ComponentResourceManager = New ComponentModel.ComponentResourceManager(GetType(PlaybackSettings))
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.DebugLooping = New System.Windows.Forms.CheckBox()
        Me.radiobutton_CPU_Speed = New System.Windows.Forms.RadioButton()
        Me.radiobutton_Real_Time = New System.Windows.Forms.RadioButton()
        Me.AVIFrameGB = New System.Windows.Forms.GroupBox()
        Me.AVIFrameOffsetUpDown = New coRTex.MyUpDown()
        Me.AudioFrameGB = New System.Windows.Forms.GroupBox()
        Me.WAVFrameOffsetUpDown = New coRTex.MyUpDown()
        Me.Frame1.SuspendLayout()
        Me.AVIFrameGB.SuspendLayout()
        Me.AudioFrameGB.SuspendLayout()
        Me.SuspendLayout()
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.Color.Transparent
        Me.Frame1.Controls.Add(Me.DebugLooping)
        Me.Frame1.Controls.Add(Me.radiobutton_CPU_Speed)
        Me.Frame1.Controls.Add(Me.radiobutton_Real_Time)
        resources.ApplyResources(Me.Frame1, "Frame1")
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Name = "Frame1"
        Me.Frame1.TabStop = False
        '
        'DebugLooping
        '
        resources.ApplyResources(Me.DebugLooping, "DebugLooping")
        Me.DebugLooping.BackColor = System.Drawing.Color.Transparent
        Me.DebugLooping.Cursor = System.Windows.Forms.Cursors.Default
        Me.DebugLooping.ForeColor = System.Drawing.SystemColors.ControlText
        Me.DebugLooping.Name = "DebugLooping"
        Me.DebugLooping.UseVisualStyleBackColor = False
        '
        'radiobutton_CPU_Speed
        '
        resources.ApplyResources(Me.radiobutton_CPU_Speed, "radiobutton_CPU_Speed")
        Me.radiobutton_CPU_Speed.BackColor = System.Drawing.Color.Transparent
        Me.radiobutton_CPU_Speed.Cursor = System.Windows.Forms.Cursors.Default
        Me.radiobutton_CPU_Speed.ForeColor = System.Drawing.SystemColors.ControlText
        Me.radiobutton_CPU_Speed.Name = "radiobutton_CPU_Speed"
        Me.radiobutton_CPU_Speed.UseVisualStyleBackColor = False
        '
        'radiobutton_Real_Time
        '
        resources.ApplyResources(Me.radiobutton_Real_Time, "radiobutton_Real_Time")
        Me.radiobutton_Real_Time.BackColor = System.Drawing.Color.Transparent
        Me.radiobutton_Real_Time.Checked = True
        Me.radiobutton_Real_Time.Cursor = System.Windows.Forms.Cursors.Default
        Me.radiobutton_Real_Time.ForeColor = System.Drawing.SystemColors.ControlText
        Me.radiobutton_Real_Time.Name = "radiobutton_Real_Time"
        Me.radiobutton_Real_Time.TabStop = True
        Me.radiobutton_Real_Time.UseVisualStyleBackColor = False
        '
        'AVIFrameGB
        '
        resources.ApplyResources(Me.AVIFrameGB, "AVIFrameGB")
        Me.AVIFrameGB.Controls.Add(Me.AVIFrameOffsetUpDown)
        Me.AVIFrameGB.ForeColor = System.Drawing.SystemColors.ControlText
        Me.AVIFrameGB.Name = "AVIFrameGB"
        Me.AVIFrameGB.TabStop = False
        '
        'AVIFrameOffsetUpDown
        '
        resources.ApplyResources(Me.AVIFrameOffsetUpDown, "AVIFrameOffsetUpDown")
        Me.AVIFrameOffsetUpDown.BackColor = System.Drawing.SystemColors.Control
        Me.AVIFrameOffsetUpDown.DecimalPlaces = 0
        Me.AVIFrameOffsetUpDown.EnableButtons = True
        Me.AVIFrameOffsetUpDown.EnableSlider = True
        Me.AVIFrameOffsetUpDown.EnableVirtualSlider = False
        Me.AVIFrameOffsetUpDown.Maximum = 500.0R
        Me.AVIFrameOffsetUpDown.MinDigits = 1
        Me.AVIFrameOffsetUpDown.Minimum = -500.0R
        Me.AVIFrameOffsetUpDown.Name = "AVIFrameOffsetUpDown"
        Me.AVIFrameOffsetUpDown.StepSize = 1.0R
        Me.AVIFrameOffsetUpDown.Value = 0.0R
        '
        'AudioFrameGB
        '
        resources.ApplyResources(Me.AudioFrameGB, "AudioFrameGB")
        Me.AudioFrameGB.Controls.Add(Me.WAVFrameOffsetUpDown)
        Me.AudioFrameGB.ForeColor = System.Drawing.SystemColors.ControlText
        Me.AudioFrameGB.Name = "AudioFrameGB"
        Me.AudioFrameGB.TabStop = False
        '
        'WAVFrameOffsetUpDown
        '
        resources.ApplyResources(Me.WAVFrameOffsetUpDown, "WAVFrameOffsetUpDown")
        Me.WAVFrameOffsetUpDown.BackColor = System.Drawing.SystemColors.Control
        Me.WAVFrameOffsetUpDown.DecimalPlaces = 0
        Me.WAVFrameOffsetUpDown.EnableButtons = True
        Me.WAVFrameOffsetUpDown.EnableSlider = True
        Me.WAVFrameOffsetUpDown.EnableVirtualSlider = False
        Me.WAVFrameOffsetUpDown.Maximum = 100.0R
        Me.WAVFrameOffsetUpDown.MinDigits = 1
        Me.WAVFrameOffsetUpDown.Minimum = -100.0R
        Me.WAVFrameOffsetUpDown.Name = "WAVFrameOffsetUpDown"
        Me.WAVFrameOffsetUpDown.StepSize = 1.0R
        Me.WAVFrameOffsetUpDown.Value = 0.0R
        '
        'PlaybackSettings
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.AudioFrameGB)
        Me.Controls.Add(Me.AVIFrameGB)
        Me.Controls.Add(Me.Frame1)
        Me.DoubleBuffered = True
        Me.Name = "PlaybackSettings"
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.AVIFrameGB.ResumeLayout(False)
        Me.AudioFrameGB.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Frame1 As System.Windows.Forms.GroupBox
    Friend WithEvents radiobutton_CPU_Speed As System.Windows.Forms.RadioButton
    Friend WithEvents radiobutton_Real_Time As System.Windows.Forms.RadioButton
    Friend WithEvents AVIFrameGB As System.Windows.Forms.GroupBox
    Friend WithEvents AVIFrameOffsetUpDown As MyUpDown
    Friend WithEvents DebugLooping As System.Windows.Forms.CheckBox
    Friend WithEvents AudioFrameGB As System.Windows.Forms.GroupBox
    Friend WithEvents WAVFrameOffsetUpDown As MyUpDown
End Class
