<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CameraDownload
    Inherits coRTex.SmartForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CameraDownload))
        Me.grpType = New System.Windows.Forms.GroupBox
        Me.grpProgress = New System.Windows.Forms.GroupBox
        Me.tbProgress = New System.Windows.Forms.TextBox
        Me.btnStartLegacyProcess = New System.Windows.Forms.Button
        Me.btnSelectFile = New System.Windows.Forms.Button
        Me.grpWhichCameras = New System.Windows.Forms.GroupBox
        Me.lblNote1 = New System.Windows.Forms.Label
        Me.rbAllCameras = New System.Windows.Forms.RadioButton
        Me.rbSelectedCameras = New System.Windows.Forms.RadioButton
        Me.rbLegacyType = New System.Windows.Forms.RadioButton
        Me.rbRaptorType = New System.Windows.Forms.RadioButton
        Me.dlgSelectFile = New System.Windows.Forms.OpenFileDialog
        Me.grpType.SuspendLayout()
        Me.grpProgress.SuspendLayout()
        Me.grpWhichCameras.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpType
        '
        resources.ApplyResources(Me.grpType, "grpType")
        Me.grpType.Controls.Add(Me.grpProgress)
        Me.grpType.Controls.Add(Me.btnStartLegacyProcess)
        Me.grpType.Controls.Add(Me.btnSelectFile)
        Me.grpType.Controls.Add(Me.grpWhichCameras)
        Me.grpType.Controls.Add(Me.rbLegacyType)
        Me.grpType.Controls.Add(Me.rbRaptorType)
        Me.grpType.Name = "grpType"
        Me.grpType.TabStop = False
        '
        'grpProgress
        '
        resources.ApplyResources(Me.grpProgress, "grpProgress")
        Me.grpProgress.Controls.Add(Me.tbProgress)
        Me.grpProgress.Name = "grpProgress"
        Me.grpProgress.TabStop = False
        '
        'tbProgress
        '
        resources.ApplyResources(Me.tbProgress, "tbProgress")
        Me.tbProgress.Name = "tbProgress"
        Me.tbProgress.ReadOnly = True
        '
        'btnStartLegacyProcess
        '
        resources.ApplyResources(Me.btnStartLegacyProcess, "btnStartLegacyProcess")
        Me.btnStartLegacyProcess.Name = "btnStartLegacyProcess"
        Me.btnStartLegacyProcess.UseVisualStyleBackColor = True
        '
        'btnSelectFile
        '
        resources.ApplyResources(Me.btnSelectFile, "btnSelectFile")
        Me.btnSelectFile.Name = "btnSelectFile"
        Me.btnSelectFile.UseVisualStyleBackColor = True
        '
        'grpWhichCameras
        '
        Me.grpWhichCameras.Controls.Add(Me.lblNote1)
        Me.grpWhichCameras.Controls.Add(Me.rbAllCameras)
        Me.grpWhichCameras.Controls.Add(Me.rbSelectedCameras)
        resources.ApplyResources(Me.grpWhichCameras, "grpWhichCameras")
        Me.grpWhichCameras.Name = "grpWhichCameras"
        Me.grpWhichCameras.TabStop = False
        '
        'lblNote1
        '
        resources.ApplyResources(Me.lblNote1, "lblNote1")
        Me.lblNote1.Name = "lblNote1"
        '
        'rbAllCameras
        '
        resources.ApplyResources(Me.rbAllCameras, "rbAllCameras")
        Me.rbAllCameras.Name = "rbAllCameras"
        Me.rbAllCameras.TabStop = True
        Me.rbAllCameras.UseVisualStyleBackColor = True
        '
        'rbSelectedCameras
        '
        resources.ApplyResources(Me.rbSelectedCameras, "rbSelectedCameras")
        Me.rbSelectedCameras.Name = "rbSelectedCameras"
        Me.rbSelectedCameras.TabStop = True
        Me.rbSelectedCameras.UseVisualStyleBackColor = True
        '
        'rbLegacyType
        '
        resources.ApplyResources(Me.rbLegacyType, "rbLegacyType")
        Me.rbLegacyType.Name = "rbLegacyType"
        Me.rbLegacyType.TabStop = True
        Me.rbLegacyType.UseVisualStyleBackColor = True
        '
        'rbRaptorType
        '
        resources.ApplyResources(Me.rbRaptorType, "rbRaptorType")
        Me.rbRaptorType.Name = "rbRaptorType"
        Me.rbRaptorType.TabStop = True
        Me.rbRaptorType.UseVisualStyleBackColor = True
        '
        'CameraDownload
        '
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.grpType)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "CameraDownload"
        Me.grpType.ResumeLayout(False)
        Me.grpType.PerformLayout()
        Me.grpProgress.ResumeLayout(False)
        Me.grpProgress.PerformLayout()
        Me.grpWhichCameras.ResumeLayout(False)
        Me.grpWhichCameras.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grpType As System.Windows.Forms.GroupBox
    Friend WithEvents rbLegacyType As System.Windows.Forms.RadioButton
    Friend WithEvents rbRaptorType As System.Windows.Forms.RadioButton
    Friend WithEvents grpWhichCameras As System.Windows.Forms.GroupBox
    Friend WithEvents rbAllCameras As System.Windows.Forms.RadioButton
    Friend WithEvents rbSelectedCameras As System.Windows.Forms.RadioButton
    Friend WithEvents lblNote1 As System.Windows.Forms.Label
    Friend WithEvents btnSelectFile As System.Windows.Forms.Button
    Friend WithEvents btnStartLegacyProcess As System.Windows.Forms.Button
    Friend WithEvents dlgSelectFile As System.Windows.Forms.OpenFileDialog
    Friend WithEvents grpProgress As System.Windows.Forms.GroupBox
    Friend WithEvents tbProgress As System.Windows.Forms.TextBox
End Class
