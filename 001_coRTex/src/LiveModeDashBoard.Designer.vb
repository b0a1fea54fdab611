<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LiveModeDashBoard
    Inherits MyUserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents NewSubject_Button As System.Windows.Forms.Button
    Friend WithEvents EnableVMJoinCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents RunButton As System.Windows.Forms.Button
    Friend WithEvents VidSourceRawFilesOption As System.Windows.Forms.RadioButton
    Friend WithEvents VidSourceCamerasOption As System.Windows.Forms.RadioButton
    Friend WithEvents RunPanel As System.Windows.Forms.Panel
    Friend WithEvents EnableSolvingCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents CalcSkeletonStatusLight2 As System.Windows.Forms.PictureBox
    Friend WithEvents ResetIdsButton As System.Windows.Forms.Button
    Friend WithEvents EnableTrackingCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents EnableIdentifyingCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents TrackingStatusLight2 As System.Windows.Forms.PictureBox
    Friend WithEvents IdentifyingStatusLight2 As System.Windows.Forms.PictureBox
    Friend WithEvents Output1_StatusLight2 As System.Windows.Forms.PictureBox
    <Global.System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(LiveModeDashBoard))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.IdentifyingStatusLight2 = New System.Windows.Forms.PictureBox()
        Me.TrackingStatusLight2 = New System.Windows.Forms.PictureBox()
        Me.Output1_StatusLight2 = New System.Windows.Forms.PictureBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.FifoSlider = New System.Windows.Forms.TrackBar()
        Me.RecordingStatusPanel = New System.Windows.Forms.Panel()
        Me.Label_Recording = New System.Windows.Forms.Label()
        Me.Label_RecordingNumber = New System.Windows.Forms.Label()
        Me.LoadLastCaptureButton = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.ctlCameraButtons = New coRTex.CameraButtonsControl()
        Me.CalculatePanel = New System.Windows.Forms.Panel()
        Me.DetectEventsCheckBox = New System.Windows.Forms.CheckBox()
        Me.EnableVMJoinCheckBox = New System.Windows.Forms.CheckBox()
        Me.EnableSolvingCheckBox = New System.Windows.Forms.CheckBox()
        Me.EnableTrackingCheckBox = New System.Windows.Forms.CheckBox()
        Me.EnableIdentifyingCheckBox = New System.Windows.Forms.CheckBox()
        Me.CalcSkeletonStatusLight2 = New System.Windows.Forms.PictureBox()
        Me.RecordPanel = New System.Windows.Forms.Panel()
        Me.CaptureDurationTextBox = New coRTex.MyTextEdit()
        Me.RecordSettingsBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TrialNameTextBox = New coRTex.MyTextEdit()
        Me.OKtoOverwrite_CheckBox = New System.Windows.Forms.CheckBox()
        Me.SettingsSummaryLabel = New System.Windows.Forms.Label()
        Me.TrialNumberUpDown = New coRTex.MyUpDown()
        Me.TrialNumberLabel = New System.Windows.Forms.Label()
        Me.RecordButton = New System.Windows.Forms.Button()
        Me.TrialNameLabel = New System.Windows.Forms.Label()
        Me.SettingsButton = New System.Windows.Forms.Button()
        Me.NewSubject_Button = New System.Windows.Forms.Button()
        Me.RunPanel = New System.Windows.Forms.Panel()
        Me.RunButton = New System.Windows.Forms.Button()
        Me.VidSourceRawFilesOption = New System.Windows.Forms.RadioButton()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.FrameCount_Label = New System.Windows.Forms.Label()
        Me.TimeCode_Label = New System.Windows.Forms.Label()
        Me.VidSourceCamerasOption = New System.Windows.Forms.RadioButton()
        Me.ResetIdsButton = New System.Windows.Forms.Button()
        CType(Me.IdentifyingStatusLight2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackingStatusLight2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Output1_StatusLight2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FifoSlider, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RecordingStatusPanel.SuspendLayout()
        Me.CalculatePanel.SuspendLayout()
        CType(Me.CalcSkeletonStatusLight2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RecordPanel.SuspendLayout()
        CType(Me.RecordSettingsBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RunPanel.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.SuspendLayout()
        '
        'IdentifyingStatusLight2
        '
        Me.IdentifyingStatusLight2.BackColor = System.Drawing.Color.Red
        Me.IdentifyingStatusLight2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.IdentifyingStatusLight2.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.IdentifyingStatusLight2, "IdentifyingStatusLight2")
        Me.IdentifyingStatusLight2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.IdentifyingStatusLight2.Name = "IdentifyingStatusLight2"
        Me.IdentifyingStatusLight2.TabStop = False
        Me.ToolTip1.SetToolTip(Me.IdentifyingStatusLight2, resources.GetString("IdentifyingStatusLight2.ToolTip"))
        '
        'TrackingStatusLight2
        '
        Me.TrackingStatusLight2.BackColor = System.Drawing.Color.Red
        Me.TrackingStatusLight2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TrackingStatusLight2.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.TrackingStatusLight2, "TrackingStatusLight2")
        Me.TrackingStatusLight2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TrackingStatusLight2.Name = "TrackingStatusLight2"
        Me.TrackingStatusLight2.TabStop = False
        Me.ToolTip1.SetToolTip(Me.TrackingStatusLight2, resources.GetString("TrackingStatusLight2.ToolTip"))
        '
        'Output1_StatusLight2
        '
        resources.ApplyResources(Me.Output1_StatusLight2, "Output1_StatusLight2")
        Me.Output1_StatusLight2.BackColor = System.Drawing.Color.Red
        Me.Output1_StatusLight2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Output1_StatusLight2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Output1_StatusLight2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Output1_StatusLight2.Name = "Output1_StatusLight2"
        Me.Output1_StatusLight2.TabStop = False
        Me.ToolTip1.SetToolTip(Me.Output1_StatusLight2, resources.GetString("Output1_StatusLight2.ToolTip"))
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        Me.ToolTip1.SetToolTip(Me.Label2, resources.GetString("Label2.ToolTip"))
        '
        'FifoSlider
        '
        Me.FifoSlider.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        resources.ApplyResources(Me.FifoSlider, "FifoSlider")
        Me.FifoSlider.LargeChange = 1
        Me.FifoSlider.Maximum = 255
        Me.FifoSlider.Name = "FifoSlider"
        Me.FifoSlider.TickStyle = System.Windows.Forms.TickStyle.None
        Me.FifoSlider.Value = 1
        '
        'RecordingStatusPanel
        '
        resources.ApplyResources(Me.RecordingStatusPanel, "RecordingStatusPanel")
        Me.RecordingStatusPanel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.RecordingStatusPanel.Controls.Add(Me.Label_Recording)
        Me.RecordingStatusPanel.Controls.Add(Me.Label_RecordingNumber)
        Me.RecordingStatusPanel.Name = "RecordingStatusPanel"
        '
        'Label_Recording
        '
        Me.Label_Recording.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label_Recording, "Label_Recording")
        Me.Label_Recording.ForeColor = System.Drawing.Color.Red
        Me.Label_Recording.Name = "Label_Recording"
        '
        'Label_RecordingNumber
        '
        resources.ApplyResources(Me.Label_RecordingNumber, "Label_RecordingNumber")
        Me.Label_RecordingNumber.Name = "Label_RecordingNumber"
        '
        'LoadLastCaptureButton
        '
        resources.ApplyResources(Me.LoadLastCaptureButton, "LoadLastCaptureButton")
        Me.LoadLastCaptureButton.BackColor = System.Drawing.Color.Transparent
        Me.LoadLastCaptureButton.Name = "LoadLastCaptureButton"
        Me.LoadLastCaptureButton.UseVisualStyleBackColor = False
        '
        'Button3
        '
        Me.Button3.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Button3, "Button3")
        Me.Button3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button3.Name = "Button3"
        Me.Button3.UseVisualStyleBackColor = False
        '
        'ctlCameraButtons
        '
        resources.ApplyResources(Me.ctlCameraButtons, "ctlCameraButtons")
        Me.ctlCameraButtons.BackColor = System.Drawing.Color.Transparent
        Me.ctlCameraButtons.Name = "ctlCameraButtons"
        '
        'CalculatePanel
        '
        Me.CalculatePanel.BackColor = System.Drawing.Color.Transparent
        Me.CalculatePanel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CalculatePanel.Controls.Add(Me.DetectEventsCheckBox)
        Me.CalculatePanel.Controls.Add(Me.EnableVMJoinCheckBox)
        Me.CalculatePanel.Controls.Add(Me.EnableSolvingCheckBox)
        Me.CalculatePanel.Controls.Add(Me.EnableTrackingCheckBox)
        Me.CalculatePanel.Controls.Add(Me.EnableIdentifyingCheckBox)
        Me.CalculatePanel.Controls.Add(Me.IdentifyingStatusLight2)
        Me.CalculatePanel.Controls.Add(Me.TrackingStatusLight2)
        Me.CalculatePanel.Controls.Add(Me.CalcSkeletonStatusLight2)
        resources.ApplyResources(Me.CalculatePanel, "CalculatePanel")
        Me.CalculatePanel.Name = "CalculatePanel"
        '
        'DetectEventsCheckBox
        '
        resources.ApplyResources(Me.DetectEventsCheckBox, "DetectEventsCheckBox")
        Me.DetectEventsCheckBox.BackColor = System.Drawing.Color.Transparent
        Me.DetectEventsCheckBox.Cursor = System.Windows.Forms.Cursors.Default
        Me.DetectEventsCheckBox.ForeColor = System.Drawing.SystemColors.ControlText
        Me.DetectEventsCheckBox.Name = "DetectEventsCheckBox"
        Me.DetectEventsCheckBox.UseVisualStyleBackColor = False
        '
        'EnableVMJoinCheckBox
        '
        resources.ApplyResources(Me.EnableVMJoinCheckBox, "EnableVMJoinCheckBox")
        Me.EnableVMJoinCheckBox.BackColor = System.Drawing.Color.Transparent
        Me.EnableVMJoinCheckBox.Cursor = System.Windows.Forms.Cursors.Default
        Me.EnableVMJoinCheckBox.ForeColor = System.Drawing.SystemColors.ControlText
        Me.EnableVMJoinCheckBox.Name = "EnableVMJoinCheckBox"
        Me.EnableVMJoinCheckBox.UseVisualStyleBackColor = False
        '
        'EnableSolvingCheckBox
        '
        resources.ApplyResources(Me.EnableSolvingCheckBox, "EnableSolvingCheckBox")
        Me.EnableSolvingCheckBox.BackColor = System.Drawing.Color.Transparent
        Me.EnableSolvingCheckBox.Checked = True
        Me.EnableSolvingCheckBox.CheckState = System.Windows.Forms.CheckState.Checked
        Me.EnableSolvingCheckBox.Cursor = System.Windows.Forms.Cursors.Default
        Me.EnableSolvingCheckBox.ForeColor = System.Drawing.SystemColors.ControlText
        Me.EnableSolvingCheckBox.Name = "EnableSolvingCheckBox"
        Me.EnableSolvingCheckBox.UseVisualStyleBackColor = False
        '
        'EnableTrackingCheckBox
        '
        resources.ApplyResources(Me.EnableTrackingCheckBox, "EnableTrackingCheckBox")
        Me.EnableTrackingCheckBox.BackColor = System.Drawing.Color.Transparent
        Me.EnableTrackingCheckBox.Checked = True
        Me.EnableTrackingCheckBox.CheckState = System.Windows.Forms.CheckState.Checked
        Me.EnableTrackingCheckBox.Cursor = System.Windows.Forms.Cursors.Default
        Me.EnableTrackingCheckBox.ForeColor = System.Drawing.SystemColors.ControlText
        Me.EnableTrackingCheckBox.Name = "EnableTrackingCheckBox"
        Me.EnableTrackingCheckBox.UseVisualStyleBackColor = False
        '
        'EnableIdentifyingCheckBox
        '
        resources.ApplyResources(Me.EnableIdentifyingCheckBox, "EnableIdentifyingCheckBox")
        Me.EnableIdentifyingCheckBox.BackColor = System.Drawing.Color.Transparent
        Me.EnableIdentifyingCheckBox.Checked = True
        Me.EnableIdentifyingCheckBox.CheckState = System.Windows.Forms.CheckState.Checked
        Me.EnableIdentifyingCheckBox.Cursor = System.Windows.Forms.Cursors.Default
        Me.EnableIdentifyingCheckBox.ForeColor = System.Drawing.SystemColors.ControlText
        Me.EnableIdentifyingCheckBox.Name = "EnableIdentifyingCheckBox"
        Me.EnableIdentifyingCheckBox.UseVisualStyleBackColor = False
        '
        'CalcSkeletonStatusLight2
        '
        Me.CalcSkeletonStatusLight2.BackColor = System.Drawing.Color.Red
        Me.CalcSkeletonStatusLight2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CalcSkeletonStatusLight2.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.CalcSkeletonStatusLight2, "CalcSkeletonStatusLight2")
        Me.CalcSkeletonStatusLight2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CalcSkeletonStatusLight2.Name = "CalcSkeletonStatusLight2"
        Me.CalcSkeletonStatusLight2.TabStop = False
        '
        'RecordPanel
        '
        resources.ApplyResources(Me.RecordPanel, "RecordPanel")
        Me.RecordPanel.BackColor = System.Drawing.Color.Transparent
        Me.RecordPanel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.RecordPanel.Controls.Add(Me.CaptureDurationTextBox)
        Me.RecordPanel.Controls.Add(Me.Label2)
        Me.RecordPanel.Controls.Add(Me.Label1)
        Me.RecordPanel.Controls.Add(Me.TrialNameTextBox)
        Me.RecordPanel.Controls.Add(Me.OKtoOverwrite_CheckBox)
        Me.RecordPanel.Controls.Add(Me.SettingsSummaryLabel)
        Me.RecordPanel.Controls.Add(Me.TrialNumberUpDown)
        Me.RecordPanel.Controls.Add(Me.TrialNumberLabel)
        Me.RecordPanel.Controls.Add(Me.RecordButton)
        Me.RecordPanel.Controls.Add(Me.TrialNameLabel)
        Me.RecordPanel.Name = "RecordPanel"
        '
        'CaptureDurationTextBox
        '
        resources.ApplyResources(Me.CaptureDurationTextBox, "CaptureDurationTextBox")
        Me.CaptureDurationTextBox.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.CaptureDurationTextBox.AllowEmpty = False
        Me.CaptureDurationTextBox.BackColor = System.Drawing.SystemColors.Window
        Me.CaptureDurationTextBox.BackColorOle = -2147483643
        Me.CaptureDurationTextBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CaptureDurationTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.RecordSettingsBindingSource, "Duration", True))
        Me.CaptureDurationTextBox.FontSize = 8!
        Me.CaptureDurationTextBox.MinDigits = 1
        Me.CaptureDurationTextBox.Name = "CaptureDurationTextBox"
        Me.CaptureDurationTextBox.Type = coRTex.MyTextEdit.DataType.Type_Integer
        '
        'RecordSettingsBindingSource
        '
        Me.RecordSettingsBindingSource.DataSource = GetType(RecordSettings)
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'TrialNameTextBox
        '
        Me.TrialNameTextBox.Alignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.TrialNameTextBox.AllowEmpty = False
        resources.ApplyResources(Me.TrialNameTextBox, "TrialNameTextBox")
        Me.TrialNameTextBox.BackColor = System.Drawing.SystemColors.Window
        Me.TrialNameTextBox.BackColorOle = -2147483643
        Me.TrialNameTextBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TrialNameTextBox.FontSize = 8!
        Me.TrialNameTextBox.MinDigits = 1
        Me.TrialNameTextBox.Name = "TrialNameTextBox"
        Me.TrialNameTextBox.Type = coRTex.MyTextEdit.DataType.Type_String
        '
        'OKtoOverwrite_CheckBox
        '
        resources.ApplyResources(Me.OKtoOverwrite_CheckBox, "OKtoOverwrite_CheckBox")
        Me.OKtoOverwrite_CheckBox.AutoCheck = False
        Me.OKtoOverwrite_CheckBox.BackColor = System.Drawing.Color.Transparent
        Me.OKtoOverwrite_CheckBox.Cursor = System.Windows.Forms.Cursors.Default
        Me.OKtoOverwrite_CheckBox.ForeColor = System.Drawing.Color.Red
        Me.OKtoOverwrite_CheckBox.Name = "OKtoOverwrite_CheckBox"
        Me.OKtoOverwrite_CheckBox.UseVisualStyleBackColor = False
        '
        'SettingsSummaryLabel
        '
        Me.SettingsSummaryLabel.AutoEllipsis = True
        resources.ApplyResources(Me.SettingsSummaryLabel, "SettingsSummaryLabel")
        Me.SettingsSummaryLabel.Name = "SettingsSummaryLabel"
        '
        'TrialNumberUpDown
        '
        resources.ApplyResources(Me.TrialNumberUpDown, "TrialNumberUpDown")
        Me.TrialNumberUpDown.BackColor = System.Drawing.SystemColors.Control
        Me.TrialNumberUpDown.DecimalPlaces = 0
        Me.TrialNumberUpDown.EnableButtons = True
        Me.TrialNumberUpDown.EnableSlider = False
        Me.TrialNumberUpDown.EnableVirtualSlider = False
        Me.TrialNumberUpDown.Maximum = 9999.0R
        Me.TrialNumberUpDown.MinDigits = 1
        Me.TrialNumberUpDown.Minimum = 1.0R
        Me.TrialNumberUpDown.Name = "TrialNumberUpDown"
        Me.TrialNumberUpDown.StepSize = 1.0R
        Me.TrialNumberUpDown.TextBoxWidth = 24
        Me.TrialNumberUpDown.Value = 1.0R
        '
        'TrialNumberLabel
        '
        resources.ApplyResources(Me.TrialNumberLabel, "TrialNumberLabel")
        Me.TrialNumberLabel.BackColor = System.Drawing.Color.Transparent
        Me.TrialNumberLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.TrialNumberLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TrialNumberLabel.Name = "TrialNumberLabel"
        '
        'RecordButton
        '
        resources.ApplyResources(Me.RecordButton, "RecordButton")
        Me.RecordButton.Name = "RecordButton"
        Me.RecordButton.UseVisualStyleBackColor = True
        '
        'TrialNameLabel
        '
        resources.ApplyResources(Me.TrialNameLabel, "TrialNameLabel")
        Me.TrialNameLabel.BackColor = System.Drawing.Color.Transparent
        Me.TrialNameLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.TrialNameLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TrialNameLabel.Name = "TrialNameLabel"
        '
        'SettingsButton
        '
        resources.ApplyResources(Me.SettingsButton, "SettingsButton")
        Me.SettingsButton.Name = "SettingsButton"
        Me.SettingsButton.UseVisualStyleBackColor = True
        '
        'NewSubject_Button
        '
        Me.NewSubject_Button.BackColor = System.Drawing.Color.Transparent
        Me.NewSubject_Button.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.NewSubject_Button, "NewSubject_Button")
        Me.NewSubject_Button.ForeColor = System.Drawing.SystemColors.ControlText
        Me.NewSubject_Button.Name = "NewSubject_Button"
        Me.NewSubject_Button.UseVisualStyleBackColor = False
        '
        'RunPanel
        '
        Me.RunPanel.BackColor = System.Drawing.Color.Transparent
        Me.RunPanel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.RunPanel.Controls.Add(Me.RunButton)
        Me.RunPanel.Controls.Add(Me.VidSourceRawFilesOption)
        Me.RunPanel.Controls.Add(Me.Panel4)
        Me.RunPanel.Controls.Add(Me.VidSourceCamerasOption)
        Me.RunPanel.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.RunPanel, "RunPanel")
        Me.RunPanel.ForeColor = System.Drawing.SystemColors.WindowText
        Me.RunPanel.Name = "RunPanel"
        Me.RunPanel.TabStop = True
        '
        'RunButton
        '
        Me.RunButton.BackColor = System.Drawing.SystemColors.Control
        Me.RunButton.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.RunButton, "RunButton")
        Me.RunButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.RunButton.Image = My.Resources.Resources.Run_Image
        Me.RunButton.Name = "RunButton"
        Me.RunButton.UseMnemonic = False
        Me.RunButton.UseVisualStyleBackColor = False
        '
        'VidSourceRawFilesOption
        '
        Me.VidSourceRawFilesOption.BackColor = System.Drawing.Color.Transparent
        Me.VidSourceRawFilesOption.Checked = True
        Me.VidSourceRawFilesOption.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.VidSourceRawFilesOption, "VidSourceRawFilesOption")
        Me.VidSourceRawFilesOption.ForeColor = System.Drawing.SystemColors.ControlText
        Me.VidSourceRawFilesOption.Name = "VidSourceRawFilesOption"
        Me.VidSourceRawFilesOption.TabStop = True
        Me.VidSourceRawFilesOption.Tag = "VidRawFiles"
        Me.VidSourceRawFilesOption.UseVisualStyleBackColor = False
        '
        'Panel4
        '
        resources.ApplyResources(Me.Panel4, "Panel4")
        Me.Panel4.Controls.Add(Me.FrameCount_Label)
        Me.Panel4.Controls.Add(Me.TimeCode_Label)
        Me.Panel4.Name = "Panel4"
        '
        'FrameCount_Label
        '
        Me.FrameCount_Label.BackColor = System.Drawing.Color.Transparent
        Me.FrameCount_Label.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.FrameCount_Label, "FrameCount_Label")
        Me.FrameCount_Label.Name = "FrameCount_Label"
        '
        'TimeCode_Label
        '
        resources.ApplyResources(Me.TimeCode_Label, "TimeCode_Label")
        Me.TimeCode_Label.BackColor = System.Drawing.Color.Transparent
        Me.TimeCode_Label.Name = "TimeCode_Label"
        '
        'VidSourceCamerasOption
        '
        Me.VidSourceCamerasOption.BackColor = System.Drawing.Color.Transparent
        Me.VidSourceCamerasOption.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.VidSourceCamerasOption, "VidSourceCamerasOption")
        Me.VidSourceCamerasOption.ForeColor = System.Drawing.SystemColors.ControlText
        Me.VidSourceCamerasOption.Name = "VidSourceCamerasOption"
        Me.VidSourceCamerasOption.TabStop = True
        Me.VidSourceCamerasOption.Tag = "VidCameras"
        Me.VidSourceCamerasOption.UseVisualStyleBackColor = False
        '
        'ResetIdsButton
        '
        Me.ResetIdsButton.BackColor = System.Drawing.Color.Transparent
        Me.ResetIdsButton.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.ResetIdsButton, "ResetIdsButton")
        Me.ResetIdsButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ResetIdsButton.Name = "ResetIdsButton"
        Me.ResetIdsButton.UseVisualStyleBackColor = False
        '
        'LiveModeDashBoard
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Controls.Add(Me.ctlCameraButtons)
        Me.Controls.Add(Me.SettingsButton)
        Me.Controls.Add(Me.FifoSlider)
        Me.Controls.Add(Me.RecordingStatusPanel)
        Me.Controls.Add(Me.LoadLastCaptureButton)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.CalculatePanel)
        Me.Controls.Add(Me.RecordPanel)
        Me.Controls.Add(Me.NewSubject_Button)
        Me.Controls.Add(Me.RunPanel)
        Me.Controls.Add(Me.ResetIdsButton)
        Me.Controls.Add(Me.Output1_StatusLight2)
        Me.Name = "LiveModeDashBoard"
        CType(Me.IdentifyingStatusLight2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackingStatusLight2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Output1_StatusLight2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FifoSlider, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RecordingStatusPanel.ResumeLayout(False)
        Me.RecordingStatusPanel.PerformLayout()
        Me.CalculatePanel.ResumeLayout(False)
        Me.CalculatePanel.PerformLayout()
        CType(Me.CalcSkeletonStatusLight2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RecordPanel.ResumeLayout(False)
        Me.RecordPanel.PerformLayout()
        CType(Me.RecordSettingsBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RunPanel.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents RecordPanel As System.Windows.Forms.Panel
    Friend WithEvents RecordButton As System.Windows.Forms.Button
    Friend WithEvents LoadLastCaptureButton As System.Windows.Forms.Button
    Friend WithEvents SettingsSummaryLabel As System.Windows.Forms.Label
    Private WithEvents TrialNumberUpDown As MyUpDown
    Private WithEvents TrialNumberLabel As System.Windows.Forms.Label
    Private WithEvents TrialNameLabel As System.Windows.Forms.Label
    Friend WithEvents SettingsButton As System.Windows.Forms.Button
    Friend WithEvents CalculatePanel As System.Windows.Forms.Panel
    Friend WithEvents ctlCameraButtons As CameraButtonsControl
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Label_RecordingNumber As System.Windows.Forms.Label
    Friend WithEvents TimeCode_Label As System.Windows.Forms.Label
    Friend WithEvents FrameCount_Label As System.Windows.Forms.Label
    Friend WithEvents RecordingStatusPanel As System.Windows.Forms.Panel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Label_Recording As System.Windows.Forms.Label
    Friend WithEvents TrialNameTextBox As MyTextEdit
    Friend WithEvents FifoSlider As System.Windows.Forms.TrackBar
    Friend WithEvents DetectEventsCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents OKtoOverwrite_CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents CaptureDurationTextBox As MyTextEdit
    Friend WithEvents RecordSettingsBindingSource As BindingSource
End Class
