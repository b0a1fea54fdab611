<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TrackingSettings
    Inherits coRTex.MyUserControl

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(TrackingSettings))
        Me.TrackParmFrame = New System.Windows.Forms.GroupBox()
        Me.TrackMaxPredErrText = New coRTex.MyTextEdit()
        Me.MinCamerasUpDown = New coRTex.MyUpDown()
        Me.TrackMinSeparationText = New coRTex.MyTextEdit()
        Me.TrackMaxSpeedText = New coRTex.MyTextEdit()
        Me.TrackMaxResidualsText = New coRTex.MyTextEdit()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TrackMaxPredictErrorLabel = New System.Windows.Forms.Label()
        Me.TrackMinSeparationLabel = New System.Windows.Forms.Label()
        Me.TrackMaxSpeedLabel = New System.Windows.Forms.Label()
        Me.TrackMaxResLabel = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.MissingAllowed_Text = New coRTex.MyTextEdit()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TrackParmFrame.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TrackParmFrame
        '
        Me.TrackParmFrame.BackColor = System.Drawing.Color.Transparent
        Me.TrackParmFrame.Controls.Add(Me.TrackMaxPredErrText)
        Me.TrackParmFrame.Controls.Add(Me.MinCamerasUpDown)
        Me.TrackParmFrame.Controls.Add(Me.TrackMinSeparationText)
        Me.TrackParmFrame.Controls.Add(Me.TrackMaxSpeedText)
        Me.TrackParmFrame.Controls.Add(Me.TrackMaxResidualsText)
        Me.TrackParmFrame.Controls.Add(Me.Label1)
        Me.TrackParmFrame.Controls.Add(Me.TrackMaxPredictErrorLabel)
        Me.TrackParmFrame.Controls.Add(Me.TrackMinSeparationLabel)
        Me.TrackParmFrame.Controls.Add(Me.TrackMaxSpeedLabel)
        Me.TrackParmFrame.Controls.Add(Me.TrackMaxResLabel)
        resources.ApplyResources(Me.TrackParmFrame, "TrackParmFrame")
        Me.TrackParmFrame.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TrackParmFrame.Name = "TrackParmFrame"
        Me.TrackParmFrame.TabStop = False
        '
        'TrackMaxPredErrText
        '
        Me.TrackMaxPredErrText.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.TrackMaxPredErrText.AllowEmpty = False
        Me.TrackMaxPredErrText.BackColor = System.Drawing.SystemColors.Window
        Me.TrackMaxPredErrText.BackColorOle = -2147483643
        Me.TrackMaxPredErrText.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.TrackMaxPredErrText, "TrackMaxPredErrText")
        Me.TrackMaxPredErrText.FontSize = 8.0!
        Me.TrackMaxPredErrText.MinDigits = 1
        Me.TrackMaxPredErrText.Name = "TrackMaxPredErrText"
        Me.TrackMaxPredErrText.Type = coRTex.MyTextEdit.DataType.Type_String
        '
        'MinCamerasUpDown
        '
        Me.MinCamerasUpDown.BackColor = System.Drawing.SystemColors.Control
        Me.MinCamerasUpDown.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.MinCamerasUpDown.DecimalPlaces = 0
        Me.MinCamerasUpDown.EnableButtons = True
        Me.MinCamerasUpDown.EnableSlider = False
        Me.MinCamerasUpDown.EnableVirtualSlider = False
        resources.ApplyResources(Me.MinCamerasUpDown, "MinCamerasUpDown")
        Me.MinCamerasUpDown.Maximum = 9R
        Me.MinCamerasUpDown.MinDigits = 1
        Me.MinCamerasUpDown.Minimum = 2R
        Me.MinCamerasUpDown.Name = "MinCamerasUpDown"
        Me.MinCamerasUpDown.StepSize = 1R
        Me.MinCamerasUpDown.TextBoxWidth = 16
        Me.MinCamerasUpDown.Value = 2R
        '
        'TrackMinSeparationText
        '
        Me.TrackMinSeparationText.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.TrackMinSeparationText.AllowEmpty = False
        Me.TrackMinSeparationText.BackColor = System.Drawing.SystemColors.Window
        Me.TrackMinSeparationText.BackColorOle = -2147483643
        Me.TrackMinSeparationText.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.TrackMinSeparationText, "TrackMinSeparationText")
        Me.TrackMinSeparationText.FontSize = 8.0!
        Me.TrackMinSeparationText.MinDigits = 1
        Me.TrackMinSeparationText.Name = "TrackMinSeparationText"
        Me.TrackMinSeparationText.Type = coRTex.MyTextEdit.DataType.Type_String
        '
        'TrackMaxSpeedText
        '
        Me.TrackMaxSpeedText.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.TrackMaxSpeedText.AllowEmpty = False
        Me.TrackMaxSpeedText.BackColor = System.Drawing.SystemColors.Window
        Me.TrackMaxSpeedText.BackColorOle = -2147483643
        Me.TrackMaxSpeedText.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.TrackMaxSpeedText, "TrackMaxSpeedText")
        Me.TrackMaxSpeedText.FontSize = 8.0!
        Me.TrackMaxSpeedText.MinDigits = 1
        Me.TrackMaxSpeedText.Name = "TrackMaxSpeedText"
        Me.TrackMaxSpeedText.Type = coRTex.MyTextEdit.DataType.Type_String
        '
        'TrackMaxResidualsText
        '
        Me.TrackMaxResidualsText.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.TrackMaxResidualsText.AllowEmpty = False
        Me.TrackMaxResidualsText.BackColor = System.Drawing.SystemColors.Window
        Me.TrackMaxResidualsText.BackColorOle = -2147483643
        Me.TrackMaxResidualsText.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.TrackMaxResidualsText, "TrackMaxResidualsText")
        Me.TrackMaxResidualsText.FontSize = 8.0!
        Me.TrackMaxResidualsText.MinDigits = 1
        Me.TrackMaxResidualsText.Name = "TrackMaxResidualsText"
        Me.TrackMaxResidualsText.Type = coRTex.MyTextEdit.DataType.Type_String
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Name = "Label1"
        '
        'TrackMaxPredictErrorLabel
        '
        Me.TrackMaxPredictErrorLabel.BackColor = System.Drawing.Color.Transparent
        Me.TrackMaxPredictErrorLabel.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.TrackMaxPredictErrorLabel, "TrackMaxPredictErrorLabel")
        Me.TrackMaxPredictErrorLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TrackMaxPredictErrorLabel.Name = "TrackMaxPredictErrorLabel"
        '
        'TrackMinSeparationLabel
        '
        Me.TrackMinSeparationLabel.BackColor = System.Drawing.Color.Transparent
        Me.TrackMinSeparationLabel.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.TrackMinSeparationLabel, "TrackMinSeparationLabel")
        Me.TrackMinSeparationLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TrackMinSeparationLabel.Name = "TrackMinSeparationLabel"
        '
        'TrackMaxSpeedLabel
        '
        Me.TrackMaxSpeedLabel.BackColor = System.Drawing.Color.Transparent
        Me.TrackMaxSpeedLabel.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.TrackMaxSpeedLabel, "TrackMaxSpeedLabel")
        Me.TrackMaxSpeedLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TrackMaxSpeedLabel.Name = "TrackMaxSpeedLabel"
        '
        'TrackMaxResLabel
        '
        Me.TrackMaxResLabel.BackColor = System.Drawing.Color.Transparent
        Me.TrackMaxResLabel.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.TrackMaxResLabel, "TrackMaxResLabel")
        Me.TrackMaxResLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TrackMaxResLabel.Name = "TrackMaxResLabel"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.MissingAllowed_Text)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.ForeColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'MissingAllowed_Text
        '
        Me.MissingAllowed_Text.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.MissingAllowed_Text.AllowEmpty = False
        Me.MissingAllowed_Text.BackColor = System.Drawing.SystemColors.Window
        Me.MissingAllowed_Text.BackColorOle = -2147483643
        Me.MissingAllowed_Text.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.MissingAllowed_Text, "MissingAllowed_Text")
        Me.MissingAllowed_Text.FontSize = 8.0!
        Me.MissingAllowed_Text.MinDigits = 1
        Me.MissingAllowed_Text.Name = "MissingAllowed_Text"
        Me.MissingAllowed_Text.Type = coRTex.MyTextEdit.DataType.Type_Integer
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'TrackingSettings
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.TrackParmFrame)
        Me.Name = "TrackingSettings"
        Me.TrackParmFrame.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TrackParmFrame As System.Windows.Forms.GroupBox
    Friend WithEvents TrackMaxPredErrText As coRTex.MyTextEdit
    Friend WithEvents TrackMinSeparationText As coRTex.MyTextEdit
    Friend WithEvents TrackMaxSpeedText As coRTex.MyTextEdit
    Friend WithEvents TrackMaxResidualsText As coRTex.MyTextEdit
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TrackMaxPredictErrorLabel As System.Windows.Forms.Label
    Friend WithEvents TrackMinSeparationLabel As System.Windows.Forms.Label
    Friend WithEvents TrackMaxSpeedLabel As System.Windows.Forms.Label
    Friend WithEvents TrackMaxResLabel As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents MissingAllowed_Text As coRTex.MyTextEdit
    Friend WithEvents MinCamerasUpDown As coRTex.MyUpDown
End Class
