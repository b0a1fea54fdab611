<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ContinuousCalibration_Popup
    Inherits SmartForm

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ContinuousCalibration_Popup))
        Me.CreateAndRegisterAnchor_Button = New System.Windows.Forms.Button()
        Me.CreateAnchor_Button = New System.Windows.Forms.Button()
        Me.ReviewCameraCoverage_Button = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.MarkersAreStable_CB = New System.Windows.Forms.CheckBox()
        Me.CameraList = New System.Windows.Forms.Label()
        Me.SelectedCameras = New System.Windows.Forms.RadioButton()
        Me.AllCameras = New System.Windows.Forms.RadioButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.MarkerSetName_Label = New System.Windows.Forms.Label()
        Me.Enabled_CheckBox = New System.Windows.Forms.CheckBox()
        Me.CreateAnchorObject_Button = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'CreateAndRegisterAnchor_Button
        '
        resources.ApplyResources(Me.CreateAndRegisterAnchor_Button, "CreateAndRegisterAnchor_Button")
        Me.CreateAndRegisterAnchor_Button.Name = "CreateAndRegisterAnchor_Button"
        Me.CreateAndRegisterAnchor_Button.UseVisualStyleBackColor = True
        '
        'CreateAnchor_Button
        '
        resources.ApplyResources(Me.CreateAnchor_Button, "CreateAnchor_Button")
        Me.CreateAnchor_Button.Name = "CreateAnchor_Button"
        Me.CreateAnchor_Button.UseVisualStyleBackColor = True
        '
        'ReviewCameraCoverage_Button
        '
        resources.ApplyResources(Me.ReviewCameraCoverage_Button, "ReviewCameraCoverage_Button")
        Me.ReviewCameraCoverage_Button.Name = "ReviewCameraCoverage_Button"
        Me.ReviewCameraCoverage_Button.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.MarkersAreStable_CB)
        Me.GroupBox1.Controls.Add(Me.CameraList)
        Me.GroupBox1.Controls.Add(Me.SelectedCameras)
        Me.GroupBox1.Controls.Add(Me.AllCameras)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.MarkerSetName_Label)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'MarkersAreStable_CB
        '
        resources.ApplyResources(Me.MarkersAreStable_CB, "MarkersAreStable_CB")
        Me.MarkersAreStable_CB.Checked = True
        Me.MarkersAreStable_CB.CheckState = System.Windows.Forms.CheckState.Checked
        Me.MarkersAreStable_CB.Name = "MarkersAreStable_CB"
        Me.MarkersAreStable_CB.UseVisualStyleBackColor = True
        '
        'CameraList
        '
        resources.ApplyResources(Me.CameraList, "CameraList")
        Me.CameraList.Name = "CameraList"
        '
        'SelectedCameras
        '
        resources.ApplyResources(Me.SelectedCameras, "SelectedCameras")
        Me.SelectedCameras.Name = "SelectedCameras"
        Me.SelectedCameras.UseVisualStyleBackColor = True
        '
        'AllCameras
        '
        resources.ApplyResources(Me.AllCameras, "AllCameras")
        Me.AllCameras.Checked = True
        Me.AllCameras.Name = "AllCameras"
        Me.AllCameras.TabStop = True
        Me.AllCameras.UseVisualStyleBackColor = True
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'MarkerSetName_Label
        '
        resources.ApplyResources(Me.MarkerSetName_Label, "MarkerSetName_Label")
        Me.MarkerSetName_Label.Name = "MarkerSetName_Label"
        '
        'Enabled_CheckBox
        '
        resources.ApplyResources(Me.Enabled_CheckBox, "Enabled_CheckBox")
        Me.Enabled_CheckBox.Name = "Enabled_CheckBox"
        Me.Enabled_CheckBox.UseVisualStyleBackColor = True
        '
        'CreateAnchorObject_Button
        '
        resources.ApplyResources(Me.CreateAnchorObject_Button, "CreateAnchorObject_Button")
        Me.CreateAnchorObject_Button.Name = "CreateAnchorObject_Button"
        Me.CreateAnchorObject_Button.UseVisualStyleBackColor = True
        '
        'ContinuousCalibration_Popup
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.CreateAndRegisterAnchor_Button)
        Me.Controls.Add(Me.CreateAnchor_Button)
        Me.Controls.Add(Me.ReviewCameraCoverage_Button)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Enabled_CheckBox)
        Me.Controls.Add(Me.CreateAnchorObject_Button)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.HelpButton = True
        Me.HelpFile = "Continuous Calibration"
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ContinuousCalibration_Popup"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Enabled_CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents CreateAnchorObject_Button As System.Windows.Forms.Button
    Friend WithEvents MarkerSetName_Label As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents MarkersAreStable_CB As System.Windows.Forms.CheckBox
    Friend WithEvents CameraList As System.Windows.Forms.Label
    Friend WithEvents SelectedCameras As System.Windows.Forms.RadioButton
    Friend WithEvents AllCameras As System.Windows.Forms.RadioButton
    Friend WithEvents ReviewCameraCoverage_Button As System.Windows.Forms.Button
    Friend WithEvents CreateAnchor_Button As System.Windows.Forms.Button
    Friend WithEvents CreateAndRegisterAnchor_Button As System.Windows.Forms.Button
End Class
