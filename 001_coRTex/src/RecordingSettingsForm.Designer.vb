<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RecordingSettingsForm
    Inherits coRTex.SmartForm

    'Form overrides dispose to clean up the component list.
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
        Me.components = New System.ComponentModel.Container()
        Dim MinDigits_TrialNumberLabel As System.Windows.Forms.Label
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(RecordingSettingsForm))
        Me.ComTriggerEnabledCheckBox = New System.Windows.Forms.CheckBox()
        Me.RecordSettingsBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.PostTriggerDurationLabel = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.PostTrigger_MaxFilesize_TB = New coRTex.MyTextEdit()
        Me.PostTrigger_MaxFrames_TB = New coRTex.MyTextEdit()
        Me.PostTriggerEnabledCheckBox = New System.Windows.Forms.CheckBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.MinDigits_TrialNumberTextBox = New coRTex.MyTextEdit()
        Me.AutoIncrementCheckBox = New System.Windows.Forms.CheckBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Record_SkeletonCheckBox = New System.Windows.Forms.CheckBox()
        Me.Record_AsyncCheckBox = New System.Windows.Forms.CheckBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Record_CyberGlovesCheckBox = New System.Windows.Forms.CheckBox()
        Me.Record_AudioCheckBox = New System.Windows.Forms.CheckBox()
        Me.Record_ReferenceVideoCheckBox = New System.Windows.Forms.CheckBox()
        Me.Record_TrackedBinaryCheckBox = New System.Windows.Forms.CheckBox()
        Me.Record_TrackedAsciiCheckBox = New System.Windows.Forms.CheckBox()
        Me.Record_EventsCheckBox = New System.Windows.Forms.CheckBox()
        Me.Record_AnalogCheckBox = New System.Windows.Forms.CheckBox()
        Me.Record_VCCheckBox = New System.Windows.Forms.CheckBox()
        Me.FanOffWhileRecording_CheckBox = New System.Windows.Forms.CheckBox()
        Me.ComboBoxComPort = New System.Windows.Forms.ComboBox()
        Me.RecordSettingsToolTip = New System.Windows.Forms.ToolTip(Me.components)
        MinDigits_TrialNumberLabel = New System.Windows.Forms.Label()
        CType(Me.RecordSettingsBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'MinDigits_TrialNumberLabel
        '
        resources.ApplyResources(MinDigits_TrialNumberLabel, "MinDigits_TrialNumberLabel")
        MinDigits_TrialNumberLabel.Name = "MinDigits_TrialNumberLabel"
        '
        'ComTriggerEnabledCheckBox
        '
        resources.ApplyResources(Me.ComTriggerEnabledCheckBox, "ComTriggerEnabledCheckBox")
        Me.ComTriggerEnabledCheckBox.BackColor = System.Drawing.Color.Transparent
        Me.ComTriggerEnabledCheckBox.Cursor = System.Windows.Forms.Cursors.Default
        Me.ComTriggerEnabledCheckBox.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Me.RecordSettingsBindingSource, "COMTriggerEnabled", True))
        Me.ComTriggerEnabledCheckBox.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ComTriggerEnabledCheckBox.Name = "ComTriggerEnabledCheckBox"
        Me.ComTriggerEnabledCheckBox.UseVisualStyleBackColor = False
        '
        'RecordSettingsBindingSource
        '
        Me.RecordSettingsBindingSource.DataSource = GetType(coRTex.RecordSettings)
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.PostTriggerDurationLabel)
        Me.GroupBox3.Controls.Add(Me.Label5)
        Me.GroupBox3.Controls.Add(Me.Label4)
        Me.GroupBox3.Controls.Add(Me.PostTrigger_MaxFilesize_TB)
        Me.GroupBox3.Controls.Add(Me.PostTrigger_MaxFrames_TB)
        Me.GroupBox3.Controls.Add(Me.PostTriggerEnabledCheckBox)
        resources.ApplyResources(Me.GroupBox3, "GroupBox3")
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabStop = False
        '
        'PostTriggerDurationLabel
        '
        resources.ApplyResources(Me.PostTriggerDurationLabel, "PostTriggerDurationLabel")
        Me.PostTriggerDurationLabel.Name = "PostTriggerDurationLabel"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'PostTrigger_MaxFilesize_TB
        '
        Me.PostTrigger_MaxFilesize_TB.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.PostTrigger_MaxFilesize_TB.AllowEmpty = False
        resources.ApplyResources(Me.PostTrigger_MaxFilesize_TB, "PostTrigger_MaxFilesize_TB")
        Me.PostTrigger_MaxFilesize_TB.BackColor = System.Drawing.SystemColors.Window
        Me.PostTrigger_MaxFilesize_TB.BackColorOle = -2147483643
        Me.PostTrigger_MaxFilesize_TB.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PostTrigger_MaxFilesize_TB.FontSize = 8.0!
        Me.PostTrigger_MaxFilesize_TB.MinDigits = 1
        Me.PostTrigger_MaxFilesize_TB.Name = "PostTrigger_MaxFilesize_TB"
        Me.PostTrigger_MaxFilesize_TB.Type = coRTex.MyTextEdit.DataType.Type_Integer
        '
        'PostTrigger_MaxFrames_TB
        '
        Me.PostTrigger_MaxFrames_TB.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.PostTrigger_MaxFrames_TB.AllowEmpty = False
        Me.PostTrigger_MaxFrames_TB.BackColor = System.Drawing.SystemColors.Window
        Me.PostTrigger_MaxFrames_TB.BackColorOle = -2147483643
        Me.PostTrigger_MaxFrames_TB.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.PostTrigger_MaxFrames_TB, "PostTrigger_MaxFrames_TB")
        Me.PostTrigger_MaxFrames_TB.FontSize = 8.0!
        Me.PostTrigger_MaxFrames_TB.MinDigits = 1
        Me.PostTrigger_MaxFrames_TB.Name = "PostTrigger_MaxFrames_TB"
        Me.PostTrigger_MaxFrames_TB.Type = coRTex.MyTextEdit.DataType.Type_Integer
        '
        'PostTriggerEnabledCheckBox
        '
        resources.ApplyResources(Me.PostTriggerEnabledCheckBox, "PostTriggerEnabledCheckBox")
        Me.PostTriggerEnabledCheckBox.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Me.RecordSettingsBindingSource, "PostTriggerEnabled", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.PostTriggerEnabledCheckBox.Name = "PostTriggerEnabledCheckBox"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(MinDigits_TrialNumberLabel)
        Me.GroupBox2.Controls.Add(Me.MinDigits_TrialNumberTextBox)
        Me.GroupBox2.Controls.Add(Me.AutoIncrementCheckBox)
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'MinDigits_TrialNumberTextBox
        '
        Me.MinDigits_TrialNumberTextBox.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.MinDigits_TrialNumberTextBox.AllowEmpty = False
        Me.MinDigits_TrialNumberTextBox.BackColor = System.Drawing.SystemColors.Window
        Me.MinDigits_TrialNumberTextBox.BackColorOle = -2147483643
        Me.MinDigits_TrialNumberTextBox.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.MinDigits_TrialNumberTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.RecordSettingsBindingSource, "MinDigits_TrialNumber", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        resources.ApplyResources(Me.MinDigits_TrialNumberTextBox, "MinDigits_TrialNumberTextBox")
        Me.MinDigits_TrialNumberTextBox.FontSize = 8.0!
        Me.MinDigits_TrialNumberTextBox.MinDigits = 1
        Me.MinDigits_TrialNumberTextBox.Name = "MinDigits_TrialNumberTextBox"
        Me.MinDigits_TrialNumberTextBox.Type = coRTex.MyTextEdit.DataType.Type_Integer
        '
        'AutoIncrementCheckBox
        '
        resources.ApplyResources(Me.AutoIncrementCheckBox, "AutoIncrementCheckBox")
        Me.AutoIncrementCheckBox.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Me.RecordSettingsBindingSource, "AutoIncrement", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.AutoIncrementCheckBox.Name = "AutoIncrementCheckBox"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Record_SkeletonCheckBox)
        Me.GroupBox1.Controls.Add(Me.Record_AsyncCheckBox)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Record_CyberGlovesCheckBox)
        Me.GroupBox1.Controls.Add(Me.Record_AudioCheckBox)
        Me.GroupBox1.Controls.Add(Me.Record_ReferenceVideoCheckBox)
        Me.GroupBox1.Controls.Add(Me.Record_TrackedBinaryCheckBox)
        Me.GroupBox1.Controls.Add(Me.Record_TrackedAsciiCheckBox)
        Me.GroupBox1.Controls.Add(Me.Record_EventsCheckBox)
        Me.GroupBox1.Controls.Add(Me.Record_AnalogCheckBox)
        Me.GroupBox1.Controls.Add(Me.Record_VCCheckBox)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        Me.RecordSettingsToolTip.SetToolTip(Me.GroupBox1, resources.GetString("GroupBox1.ToolTip"))
        '
        'Record_SkeletonCheckBox
        '
        resources.ApplyResources(Me.Record_SkeletonCheckBox, "Record_SkeletonCheckBox")
        Me.Record_SkeletonCheckBox.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Me.RecordSettingsBindingSource, "Record_Skeleton", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.Record_SkeletonCheckBox.Name = "Record_SkeletonCheckBox"
        Me.RecordSettingsToolTip.SetToolTip(Me.Record_SkeletonCheckBox, resources.GetString("Record_SkeletonCheckBox.ToolTip"))
        Me.Record_SkeletonCheckBox.UseVisualStyleBackColor = True
        '
        'Record_AsyncCheckBox
        '
        resources.ApplyResources(Me.Record_AsyncCheckBox, "Record_AsyncCheckBox")
        Me.Record_AsyncCheckBox.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Me.RecordSettingsBindingSource, "Record_Async", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.Record_AsyncCheckBox.Name = "Record_AsyncCheckBox"
        Me.RecordSettingsToolTip.SetToolTip(Me.Record_AsyncCheckBox, resources.GetString("Record_AsyncCheckBox.ToolTip"))
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'Record_CyberGlovesCheckBox
        '
        resources.ApplyResources(Me.Record_CyberGlovesCheckBox, "Record_CyberGlovesCheckBox")
        Me.Record_CyberGlovesCheckBox.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Me.RecordSettingsBindingSource, "Record_CyberGloves", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.Record_CyberGlovesCheckBox.Name = "Record_CyberGlovesCheckBox"
        '
        'Record_AudioCheckBox
        '
        resources.ApplyResources(Me.Record_AudioCheckBox, "Record_AudioCheckBox")
        Me.Record_AudioCheckBox.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Me.RecordSettingsBindingSource, "Record_Audio", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.Record_AudioCheckBox.Name = "Record_AudioCheckBox"
        '
        'Record_ReferenceVideoCheckBox
        '
        resources.ApplyResources(Me.Record_ReferenceVideoCheckBox, "Record_ReferenceVideoCheckBox")
        Me.Record_ReferenceVideoCheckBox.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Me.RecordSettingsBindingSource, "Record_ReferenceVideo", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.Record_ReferenceVideoCheckBox.Name = "Record_ReferenceVideoCheckBox"
        '
        'Record_TrackedBinaryCheckBox
        '
        resources.ApplyResources(Me.Record_TrackedBinaryCheckBox, "Record_TrackedBinaryCheckBox")
        Me.Record_TrackedBinaryCheckBox.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Me.RecordSettingsBindingSource, "Record_TrackedBinary", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.Record_TrackedBinaryCheckBox.Name = "Record_TrackedBinaryCheckBox"
        Me.RecordSettingsToolTip.SetToolTip(Me.Record_TrackedBinaryCheckBox, resources.GetString("Record_TrackedBinaryCheckBox.ToolTip"))
        '
        'Record_TrackedAsciiCheckBox
        '
        resources.ApplyResources(Me.Record_TrackedAsciiCheckBox, "Record_TrackedAsciiCheckBox")
        Me.Record_TrackedAsciiCheckBox.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Me.RecordSettingsBindingSource, "Record_TrackedAscii", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.Record_TrackedAsciiCheckBox.Name = "Record_TrackedAsciiCheckBox"
        '
        'Record_EventsCheckBox
        '
        resources.ApplyResources(Me.Record_EventsCheckBox, "Record_EventsCheckBox")
        Me.Record_EventsCheckBox.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Me.RecordSettingsBindingSource, "Record_Events", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.Record_EventsCheckBox.Name = "Record_EventsCheckBox"
        '
        'Record_AnalogCheckBox
        '
        resources.ApplyResources(Me.Record_AnalogCheckBox, "Record_AnalogCheckBox")
        Me.Record_AnalogCheckBox.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Me.RecordSettingsBindingSource, "Record_Analog", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.Record_AnalogCheckBox.Name = "Record_AnalogCheckBox"
        '
        'Record_VCCheckBox
        '
        resources.ApplyResources(Me.Record_VCCheckBox, "Record_VCCheckBox")
        Me.Record_VCCheckBox.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Me.RecordSettingsBindingSource, "Record_VC", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.Record_VCCheckBox.Name = "Record_VCCheckBox"
        Me.RecordSettingsToolTip.SetToolTip(Me.Record_VCCheckBox, resources.GetString("Record_VCCheckBox.ToolTip"))
        '
        'FanOffWhileRecording_CheckBox
        '
        resources.ApplyResources(Me.FanOffWhileRecording_CheckBox, "FanOffWhileRecording_CheckBox")
        Me.FanOffWhileRecording_CheckBox.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Me.RecordSettingsBindingSource, "TurnFanOffWhileRecording", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.FanOffWhileRecording_CheckBox.Name = "FanOffWhileRecording_CheckBox"
        Me.FanOffWhileRecording_CheckBox.UseVisualStyleBackColor = True
        '
        'ComboBoxComPort
        '
        Me.ComboBoxComPort.FormattingEnabled = True
        resources.ApplyResources(Me.ComboBoxComPort, "ComboBoxComPort")
        Me.ComboBoxComPort.Name = "ComboBoxComPort"
        '
        'RecordSettingsToolTip
        '
        Me.RecordSettingsToolTip.AutomaticDelay = 0
        Me.RecordSettingsToolTip.BackColor = System.Drawing.SystemColors.Control
        Me.RecordSettingsToolTip.ForeColor = System.Drawing.SystemColors.ControlText
        Me.RecordSettingsToolTip.OwnerDraw = True
        Me.RecordSettingsToolTip.ShowAlways = True
        '
        'RecordingSettingsForm
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.ComboBoxComPort)
        Me.Controls.Add(Me.FanOffWhileRecording_CheckBox)
        Me.Controls.Add(Me.ComTriggerEnabledCheckBox)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.KeyPreview = True
        Me.Name = "RecordingSettingsForm"
        CType(Me.RecordSettingsBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Record_VCCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents AutoIncrementCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Record_AnalogCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Record_EventsCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Record_AudioCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Record_ReferenceVideoCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Record_TrackedBinaryCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Record_TrackedAsciiCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Record_CyberGlovesCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents MinDigits_TrialNumberTextBox As MyTextEdit
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents PostTriggerEnabledCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Private WithEvents ComTriggerEnabledCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents RecordSettingsBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents PostTrigger_MaxFilesize_TB As MyTextEdit
    Friend WithEvents PostTrigger_MaxFrames_TB As MyTextEdit
    Friend WithEvents FanOffWhileRecording_CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents PostTriggerDurationLabel As System.Windows.Forms.Label
    Friend WithEvents Record_AsyncCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Record_SkeletonCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents ComboBoxComPort As System.Windows.Forms.ComboBox
    Friend WithEvents RecordSettingsToolTip As System.Windows.Forms.ToolTip
End Class
