<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CaptureFileOptionsPanel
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
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CaptureFileOptionsPanel))
		Me.OptionsGroup = New System.Windows.Forms.GroupBox()
		Me.PanelToScrollGroupbox = New System.Windows.Forms.Panel()
		Me.GraphsOption = New System.Windows.Forms.CheckBox()
		Me.ENCOption = New System.Windows.Forms.CheckBox()
		Me.Label3 = New System.Windows.Forms.Label()
		Me.Label2 = New System.Windows.Forms.Label()
		Me.SkeletonDataOption = New System.Windows.Forms.CheckBox()
		Me.ADDOption = New System.Windows.Forms.CheckBox()
		Me.EMROption = New System.Windows.Forms.CheckBox()
		Me.CyberGlovesOption = New System.Windows.Forms.CheckBox()
		Me.EventDataOption = New System.Windows.Forms.CheckBox()
		Me.AudioOption = New System.Windows.Forms.CheckBox()
		Me.MarkerDataOption = New System.Windows.Forms.CheckBox()
		Me.TimeCodeOption = New System.Windows.Forms.CheckBox()
		Me.VCOption = New System.Windows.Forms.CheckBox()
		Me.SetupOption = New System.Windows.Forms.CheckBox()
		Me.MarkerSetsOption = New System.Windows.Forms.CheckBox()
		Me.AnalogOption = New System.Windows.Forms.CheckBox()
		Me.VideoOption = New System.Windows.Forms.CheckBox()
		Me.FileListGroup = New System.Windows.Forms.GroupBox()
		Me.FileTree = New coRTex.CaptureFileOutline()
		Me.OptionsGroup.SuspendLayout()
		Me.PanelToScrollGroupbox.SuspendLayout()
		Me.FileListGroup.SuspendLayout()
		Me.SuspendLayout()
		'
		'OptionsGroup
		'
		resources.ApplyResources(Me.OptionsGroup, "OptionsGroup")
		Me.OptionsGroup.BackColor = System.Drawing.Color.Transparent
		Me.OptionsGroup.Controls.Add(Me.PanelToScrollGroupbox)
		Me.OptionsGroup.ForeColor = System.Drawing.Color.Black
		Me.OptionsGroup.Name = "OptionsGroup"
		Me.OptionsGroup.TabStop = False
		'
		'PanelToScrollGroupbox
		'
		resources.ApplyResources(Me.PanelToScrollGroupbox, "PanelToScrollGroupbox")
		Me.PanelToScrollGroupbox.BackColor = System.Drawing.Color.Transparent
		Me.PanelToScrollGroupbox.Controls.Add(Me.GraphsOption)
		Me.PanelToScrollGroupbox.Controls.Add(Me.ENCOption)
		Me.PanelToScrollGroupbox.Controls.Add(Me.Label3)
		Me.PanelToScrollGroupbox.Controls.Add(Me.Label2)
		Me.PanelToScrollGroupbox.Controls.Add(Me.SkeletonDataOption)
		Me.PanelToScrollGroupbox.Controls.Add(Me.ADDOption)
		Me.PanelToScrollGroupbox.Controls.Add(Me.EMROption)
		Me.PanelToScrollGroupbox.Controls.Add(Me.CyberGlovesOption)
		Me.PanelToScrollGroupbox.Controls.Add(Me.EventDataOption)
		Me.PanelToScrollGroupbox.Controls.Add(Me.AudioOption)
		Me.PanelToScrollGroupbox.Controls.Add(Me.MarkerDataOption)
		Me.PanelToScrollGroupbox.Controls.Add(Me.TimeCodeOption)
		Me.PanelToScrollGroupbox.Controls.Add(Me.VCOption)
		Me.PanelToScrollGroupbox.Controls.Add(Me.SetupOption)
		Me.PanelToScrollGroupbox.Controls.Add(Me.MarkerSetsOption)
		Me.PanelToScrollGroupbox.Controls.Add(Me.AnalogOption)
		Me.PanelToScrollGroupbox.Controls.Add(Me.VideoOption)
		Me.PanelToScrollGroupbox.Name = "PanelToScrollGroupbox"
		'
		'GraphsOption
		'
		resources.ApplyResources(Me.GraphsOption, "GraphsOption")
		Me.GraphsOption.Name = "GraphsOption"
		Me.GraphsOption.UseVisualStyleBackColor = True
		'
		'ENCOption
		'
		resources.ApplyResources(Me.ENCOption, "ENCOption")
		Me.ENCOption.Name = "ENCOption"
		Me.ENCOption.UseVisualStyleBackColor = True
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
		'SkeletonDataOption
		'
		resources.ApplyResources(Me.SkeletonDataOption, "SkeletonDataOption")
		Me.SkeletonDataOption.Name = "SkeletonDataOption"
		Me.SkeletonDataOption.UseVisualStyleBackColor = True
		'
		'ADDOption
		'
		resources.ApplyResources(Me.ADDOption, "ADDOption")
		Me.ADDOption.Name = "ADDOption"
		Me.ADDOption.UseVisualStyleBackColor = True
		'
		'EMROption
		'
		resources.ApplyResources(Me.EMROption, "EMROption")
		Me.EMROption.Name = "EMROption"
		Me.EMROption.UseVisualStyleBackColor = True
		'
		'CyberGlovesOption
		'
		resources.ApplyResources(Me.CyberGlovesOption, "CyberGlovesOption")
		Me.CyberGlovesOption.Name = "CyberGlovesOption"
		Me.CyberGlovesOption.UseVisualStyleBackColor = True
		'
		'EventDataOption
		'
		resources.ApplyResources(Me.EventDataOption, "EventDataOption")
		Me.EventDataOption.Name = "EventDataOption"
		Me.EventDataOption.UseVisualStyleBackColor = True
		'
		'AudioOption
		'
		resources.ApplyResources(Me.AudioOption, "AudioOption")
		Me.AudioOption.Name = "AudioOption"
		Me.AudioOption.UseVisualStyleBackColor = True
		'
		'MarkerDataOption
		'
		resources.ApplyResources(Me.MarkerDataOption, "MarkerDataOption")
		Me.MarkerDataOption.Name = "MarkerDataOption"
		Me.MarkerDataOption.UseVisualStyleBackColor = True
		'
		'TimeCodeOption
		'
		resources.ApplyResources(Me.TimeCodeOption, "TimeCodeOption")
		Me.TimeCodeOption.Name = "TimeCodeOption"
		Me.TimeCodeOption.UseVisualStyleBackColor = True
		'
		'VCOption
		'
		resources.ApplyResources(Me.VCOption, "VCOption")
		Me.VCOption.Name = "VCOption"
		Me.VCOption.UseVisualStyleBackColor = True
		'
		'SetupOption
		'
		resources.ApplyResources(Me.SetupOption, "SetupOption")
		Me.SetupOption.Name = "SetupOption"
		Me.SetupOption.UseVisualStyleBackColor = True
		'
		'MarkerSetsOption
		'
		resources.ApplyResources(Me.MarkerSetsOption, "MarkerSetsOption")
		Me.MarkerSetsOption.Name = "MarkerSetsOption"
		Me.MarkerSetsOption.UseVisualStyleBackColor = True
		'
		'AnalogOption
		'
		resources.ApplyResources(Me.AnalogOption, "AnalogOption")
		Me.AnalogOption.Name = "AnalogOption"
		Me.AnalogOption.UseVisualStyleBackColor = True
		'
		'VideoOption
		'
		resources.ApplyResources(Me.VideoOption, "VideoOption")
		Me.VideoOption.Name = "VideoOption"
		Me.VideoOption.UseVisualStyleBackColor = True
		'
		'FileListGroup
		'
		resources.ApplyResources(Me.FileListGroup, "FileListGroup")
		Me.FileListGroup.BackColor = System.Drawing.Color.Transparent
		Me.FileListGroup.Controls.Add(Me.FileTree)
		Me.FileListGroup.ForeColor = System.Drawing.Color.Black
		Me.FileListGroup.Name = "FileListGroup"
		Me.FileListGroup.TabStop = False
		'
		'FileTree
		'
		resources.ApplyResources(Me.FileTree, "FileTree")
		Me.FileTree.Name = "FileTree"
		'
		'CaptureFileOptionsPanel
		'
		resources.ApplyResources(Me, "$this")
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.Color.Transparent
		Me.Controls.Add(Me.FileListGroup)
		Me.Controls.Add(Me.OptionsGroup)
		Me.Name = "CaptureFileOptionsPanel"
		Me.OptionsGroup.ResumeLayout(False)
		Me.PanelToScrollGroupbox.ResumeLayout(False)
		Me.PanelToScrollGroupbox.PerformLayout()
		Me.FileListGroup.ResumeLayout(False)
		Me.ResumeLayout(False)

	End Sub
	Private WithEvents OptionsGroup As GroupBox
	Private WithEvents FileListGroup As GroupBox
	Private WithEvents FileTree As CaptureFileOutline
	Friend WithEvents PanelToScrollGroupbox As Panel
	Friend WithEvents Label3 As Label
	Friend WithEvents Label2 As Label
	Private WithEvents SkeletonDataOption As CheckBox
	Private WithEvents ADDOption As CheckBox
	Private WithEvents EMROption As CheckBox
	Private WithEvents CyberGlovesOption As CheckBox
	Private WithEvents EventDataOption As CheckBox
	Private WithEvents AudioOption As CheckBox
	Private WithEvents MarkerDataOption As CheckBox
	Friend WithEvents TimeCodeOption As CheckBox
	Private WithEvents VCOption As CheckBox
	Private WithEvents SetupOption As CheckBox
	Private WithEvents MarkerSetsOption As CheckBox
	Private WithEvents AnalogOption As CheckBox
	Private WithEvents VideoOption As CheckBox
	Private WithEvents ENCOption As CheckBox
	Private WithEvents GraphsOption As CheckBox
End Class
