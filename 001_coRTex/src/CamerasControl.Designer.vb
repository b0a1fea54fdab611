<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CamerasControl
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
		UserControl_Initialize()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Friend WithEvents CameraConfiguration_Button As System.Windows.Forms.Button
	Friend WithEvents EagleRebootButton As System.Windows.Forms.Button
	Friend WithEvents ShutterText As coRTex.MyTextEdit
	Friend WithEvents Label10 As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CamerasControl))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.CameraConfiguration_Button = New System.Windows.Forms.Button()
        Me.EagleRebootButton = New System.Windows.Forms.Button()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.InsightButton = New System.Windows.Forms.Button()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.FrameRate_GroupBox = New System.Windows.Forms.GroupBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.MyTextEditEagleFrameRate = New coRTex.MyTextEdit()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Shutter_GroupBox = New System.Windows.Forms.GroupBox()
        Me.ShutterText = New coRTex.MyTextEdit()
        Me.ThresholdGB = New System.Windows.Forms.GroupBox()
        Me.m_ThreshUpDown = New coRTex.MyUpDown()
        Me.BrightnessGB = New System.Windows.Forms.GroupBox()
        Me.m_BrightUpDown = New coRTex.MyUpDown()
        Me.MinLinesGB = New System.Windows.Forms.GroupBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.m_MaxLinesUpDown = New coRTex.MyUpDown()
        Me.m_MinLinesUpDown = New coRTex.MyUpDown()
        Me.ShowOn2DDisplay_CB = New System.Windows.Forms.CheckBox()
        Me.CameraAiming_Button = New System.Windows.Forms.Button()
        Me.FrameRate_GroupBox.SuspendLayout()
        Me.Shutter_GroupBox.SuspendLayout()
        Me.ThresholdGB.SuspendLayout()
        Me.BrightnessGB.SuspendLayout()
        Me.MinLinesGB.SuspendLayout()
        Me.SuspendLayout()
        '
        'CameraConfiguration_Button
        '
        resources.ApplyResources(Me.CameraConfiguration_Button, "CameraConfiguration_Button")
        Me.CameraConfiguration_Button.BackColor = System.Drawing.Color.Transparent
        Me.CameraConfiguration_Button.Cursor = System.Windows.Forms.Cursors.Default
        Me.CameraConfiguration_Button.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CameraConfiguration_Button.Name = "CameraConfiguration_Button"
        Me.CameraConfiguration_Button.UseVisualStyleBackColor = False
        '
        'EagleRebootButton
        '
        resources.ApplyResources(Me.EagleRebootButton, "EagleRebootButton")
        Me.EagleRebootButton.BackColor = System.Drawing.Color.Transparent
        Me.EagleRebootButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.EagleRebootButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.EagleRebootButton.Name = "EagleRebootButton"
        Me.EagleRebootButton.UseVisualStyleBackColor = False
        '
        'Label10
        '
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Name = "Label10"
        '
        'InsightButton
        '
        resources.ApplyResources(Me.InsightButton, "InsightButton")
        Me.InsightButton.BackColor = System.Drawing.Color.Transparent
        Me.InsightButton.Name = "InsightButton"
        Me.InsightButton.UseVisualStyleBackColor = False
        '
        'Label16
        '
        resources.ApplyResources(Me.Label16, "Label16")
        Me.Label16.Name = "Label16"
        '
        'FrameRate_GroupBox
        '
        resources.ApplyResources(Me.FrameRate_GroupBox, "FrameRate_GroupBox")
        Me.FrameRate_GroupBox.Controls.Add(Me.Label17)
        Me.FrameRate_GroupBox.Controls.Add(Me.MyTextEditEagleFrameRate)
        Me.FrameRate_GroupBox.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrameRate_GroupBox.Name = "FrameRate_GroupBox"
        Me.FrameRate_GroupBox.TabStop = False
        '
        'Label17
        '
        resources.ApplyResources(Me.Label17, "Label17")
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Name = "Label17"
        '
        'MyTextEditEagleFrameRate
        '
        Me.MyTextEditEagleFrameRate.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.MyTextEditEagleFrameRate.AllowEmpty = False
        Me.MyTextEditEagleFrameRate.BackColor = System.Drawing.SystemColors.Window
        Me.MyTextEditEagleFrameRate.BackColorOle = -2147483643
        Me.MyTextEditEagleFrameRate.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.MyTextEditEagleFrameRate, "MyTextEditEagleFrameRate")
        Me.MyTextEditEagleFrameRate.FontSize = 8.0!
        Me.MyTextEditEagleFrameRate.MinDigits = 1
        Me.MyTextEditEagleFrameRate.Name = "MyTextEditEagleFrameRate"
        Me.MyTextEditEagleFrameRate.Type = coRTex.MyTextEdit.DataType.Type_Single
        '
        'Label18
        '
        resources.ApplyResources(Me.Label18, "Label18")
        Me.Label18.Name = "Label18"
        '
        'Shutter_GroupBox
        '
        resources.ApplyResources(Me.Shutter_GroupBox, "Shutter_GroupBox")
        Me.Shutter_GroupBox.Controls.Add(Me.ShutterText)
        Me.Shutter_GroupBox.Controls.Add(Me.Label10)
        Me.Shutter_GroupBox.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Shutter_GroupBox.Name = "Shutter_GroupBox"
        Me.Shutter_GroupBox.TabStop = False
        '
        'ShutterText
        '
        Me.ShutterText.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.ShutterText.AllowEmpty = False
        Me.ShutterText.BackColor = System.Drawing.SystemColors.Window
        Me.ShutterText.BackColorOle = -2147483643
        Me.ShutterText.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.ShutterText, "ShutterText")
        Me.ShutterText.FontSize = 8.0!
        Me.ShutterText.MinDigits = 1
        Me.ShutterText.Name = "ShutterText"
        Me.ShutterText.Type = coRTex.MyTextEdit.DataType.Type_Integer
        '
        'ThresholdGB
        '
        resources.ApplyResources(Me.ThresholdGB, "ThresholdGB")
        Me.ThresholdGB.Controls.Add(Me.m_ThreshUpDown)
        Me.ThresholdGB.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ThresholdGB.Name = "ThresholdGB"
        Me.ThresholdGB.TabStop = False
        '
        'm_ThreshUpDown
        '
        resources.ApplyResources(Me.m_ThreshUpDown, "m_ThreshUpDown")
        Me.m_ThreshUpDown.BackColor = System.Drawing.SystemColors.Control
        Me.m_ThreshUpDown.DecimalPlaces = 0
        Me.m_ThreshUpDown.EnableButtons = True
        Me.m_ThreshUpDown.EnableSlider = True
        Me.m_ThreshUpDown.EnableVirtualSlider = True
        Me.m_ThreshUpDown.Maximum = 1000R
        Me.m_ThreshUpDown.MinDigits = 1
        Me.m_ThreshUpDown.Minimum = 10R
        Me.m_ThreshUpDown.Name = "m_ThreshUpDown"
        Me.m_ThreshUpDown.StepSize = 1R
        Me.m_ThreshUpDown.TextBoxWidth = 32
        Me.m_ThreshUpDown.Value = 10R
        '
        'BrightnessGB
        '
        resources.ApplyResources(Me.BrightnessGB, "BrightnessGB")
        Me.BrightnessGB.Controls.Add(Me.m_BrightUpDown)
        Me.BrightnessGB.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BrightnessGB.Name = "BrightnessGB"
        Me.BrightnessGB.TabStop = False
        '
        'm_BrightUpDown
        '
        resources.ApplyResources(Me.m_BrightUpDown, "m_BrightUpDown")
        Me.m_BrightUpDown.BackColor = System.Drawing.SystemColors.Control
        Me.m_BrightUpDown.DecimalPlaces = 0
        Me.m_BrightUpDown.EnableButtons = True
        Me.m_BrightUpDown.EnableSlider = True
        Me.m_BrightUpDown.EnableVirtualSlider = False
        Me.m_BrightUpDown.Maximum = 100R
        Me.m_BrightUpDown.MinDigits = 1
        Me.m_BrightUpDown.Minimum = 0R
        Me.m_BrightUpDown.Name = "m_BrightUpDown"
        Me.m_BrightUpDown.StepSize = 1R
        Me.m_BrightUpDown.TextBoxWidth = 32
        Me.m_BrightUpDown.Value = 100R
        '
        'MinLinesGB
        '
        resources.ApplyResources(Me.MinLinesGB, "MinLinesGB")
        Me.MinLinesGB.Controls.Add(Me.Label4)
        Me.MinLinesGB.Controls.Add(Me.Label6)
        Me.MinLinesGB.Controls.Add(Me.m_MaxLinesUpDown)
        Me.MinLinesGB.Controls.Add(Me.m_MinLinesUpDown)
        Me.MinLinesGB.ForeColor = System.Drawing.SystemColors.ControlText
        Me.MinLinesGB.Name = "MinLinesGB"
        Me.MinLinesGB.TabStop = False
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'm_MaxLinesUpDown
        '
        resources.ApplyResources(Me.m_MaxLinesUpDown, "m_MaxLinesUpDown")
        Me.m_MaxLinesUpDown.BackColor = System.Drawing.SystemColors.Control
        Me.m_MaxLinesUpDown.DecimalPlaces = 0
        Me.m_MaxLinesUpDown.EnableButtons = True
        Me.m_MaxLinesUpDown.EnableSlider = True
        Me.m_MaxLinesUpDown.EnableVirtualSlider = False
        Me.m_MaxLinesUpDown.Maximum = 100R
        Me.m_MaxLinesUpDown.MinDigits = 1
        Me.m_MaxLinesUpDown.Minimum = 1R
        Me.m_MaxLinesUpDown.Name = "m_MaxLinesUpDown"
        Me.m_MaxLinesUpDown.StepSize = 1R
        Me.m_MaxLinesUpDown.TextBoxWidth = 32
        Me.m_MaxLinesUpDown.Value = 1R
        '
        'm_MinLinesUpDown
        '
        resources.ApplyResources(Me.m_MinLinesUpDown, "m_MinLinesUpDown")
        Me.m_MinLinesUpDown.BackColor = System.Drawing.SystemColors.Control
        Me.m_MinLinesUpDown.DecimalPlaces = 0
        Me.m_MinLinesUpDown.EnableButtons = True
        Me.m_MinLinesUpDown.EnableSlider = True
        Me.m_MinLinesUpDown.EnableVirtualSlider = False
        Me.m_MinLinesUpDown.Maximum = 100R
        Me.m_MinLinesUpDown.MinDigits = 1
        Me.m_MinLinesUpDown.Minimum = 1R
        Me.m_MinLinesUpDown.Name = "m_MinLinesUpDown"
        Me.m_MinLinesUpDown.StepSize = 1R
        Me.m_MinLinesUpDown.TextBoxWidth = 32
        Me.m_MinLinesUpDown.Value = 1R
        '
        'ShowOn2DDisplay_CB
        '
        resources.ApplyResources(Me.ShowOn2DDisplay_CB, "ShowOn2DDisplay_CB")
        Me.ShowOn2DDisplay_CB.Name = "ShowOn2DDisplay_CB"
        Me.ShowOn2DDisplay_CB.UseVisualStyleBackColor = True
        '
        'CameraAiming_Button
        '
        resources.ApplyResources(Me.CameraAiming_Button, "CameraAiming_Button")
        Me.CameraAiming_Button.BackColor = System.Drawing.Color.Transparent
        Me.CameraAiming_Button.Name = "CameraAiming_Button"
        Me.CameraAiming_Button.UseVisualStyleBackColor = False
        '
        'CamerasControl
        '
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.CameraAiming_Button)
        Me.Controls.Add(Me.ShowOn2DDisplay_CB)
        Me.Controls.Add(Me.ThresholdGB)
        Me.Controls.Add(Me.BrightnessGB)
        Me.Controls.Add(Me.MinLinesGB)
        Me.Controls.Add(Me.Shutter_GroupBox)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.FrameRate_GroupBox)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.CameraConfiguration_Button)
        Me.Controls.Add(Me.InsightButton)
        Me.Controls.Add(Me.EagleRebootButton)
        Me.Name = "CamerasControl"
        Me.FrameRate_GroupBox.ResumeLayout(False)
        Me.FrameRate_GroupBox.PerformLayout()
        Me.Shutter_GroupBox.ResumeLayout(False)
        Me.Shutter_GroupBox.PerformLayout()
        Me.ThresholdGB.ResumeLayout(False)
        Me.BrightnessGB.ResumeLayout(False)
        Me.MinLinesGB.ResumeLayout(False)
        Me.MinLinesGB.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region
    Friend WithEvents MyTextEditEagleFrameRate As coRTex.MyTextEdit
    Friend WithEvents InsightButton As System.Windows.Forms.Button
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents FrameRate_GroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Shutter_GroupBox As System.Windows.Forms.GroupBox
    Private WithEvents ThresholdGB As GroupBox
    Private WithEvents m_ThreshUpDown As MyUpDown
    Private WithEvents BrightnessGB As GroupBox
    Private WithEvents m_BrightUpDown As MyUpDown
    Friend WithEvents MinLinesGB As GroupBox
    Friend WithEvents Label4 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents m_MaxLinesUpDown As MyUpDown
    Friend WithEvents m_MinLinesUpDown As MyUpDown
    Friend WithEvents ShowOn2DDisplay_CB As CheckBox
    Friend WithEvents CameraAiming_Button As Button
End Class
