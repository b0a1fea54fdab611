<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Friend Class ExportOptionsForm
    Inherits SmartForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If components IsNot Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub

    'Required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ExportOptionsForm))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ExportTrimmedCapture_Button = New System.Windows.Forms.Button()
        Me.Frame2 = New System.Windows.Forms.GroupBox()
        Me.cbTrimHTR = New System.Windows.Forms.CheckBox()
        Me.cbTrimGTR = New System.Windows.Forms.CheckBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cbTrimADD = New System.Windows.Forms.CheckBox()
        Me.cbTrimCGV = New System.Windows.Forms.CheckBox()
        Me.cbTrimEVT = New System.Windows.Forms.CheckBox()
        Me.cbTrimWAV = New System.Windows.Forms.CheckBox()
        Me.cbTrimVCX = New System.Windows.Forms.CheckBox()
        Me.cbTrimANB = New System.Windows.Forms.CheckBox()
        Me.cbTrimTRC = New System.Windows.Forms.CheckBox()
        Me.cbTrimTRB = New System.Windows.Forms.CheckBox()
        Me.cbTrimAVI = New System.Windows.Forms.CheckBox()
        Me.DirectoryFrame = New System.Windows.Forms.GroupBox()
        Me.ExportDirOption = New System.Windows.Forms.RadioButton()
        Me.OriginalDirOption = New System.Windows.Forms.RadioButton()
        Me.ExportDirLabel = New System.Windows.Forms.Label()
        Me.OriginalDirLabel = New System.Windows.Forms.Label()
        Me.MarkersFrame = New System.Windows.Forms.GroupBox()
        Me.DiscardVirtual_CheckBox = New System.Windows.Forms.CheckBox()
        Me.DiscardUnnamed_CheckBox = New System.Windows.Forms.CheckBox()
        Me.FramesFrame = New System.Windows.Forms.GroupBox()
        Me.SubSample_CheckBox = New System.Windows.Forms.CheckBox()
        Me.SubSampleStep_UpDown = New System.Windows.Forms.NumericUpDown()
        Me.Check_AutoSelectFrames = New System.Windows.Forms.CheckBox()
        Me._Option_Frames_0 = New System.Windows.Forms.RadioButton()
        Me._Option_Frames_1 = New System.Windows.Forms.RadioButton()
        Me.CancelButton_Renamed = New System.Windows.Forms.Button()
        Me.OKButton = New System.Windows.Forms.Button()
        Me.cbAutoLoad = New System.Windows.Forms.CheckBox()
        Me.Frame2.SuspendLayout()
        Me.DirectoryFrame.SuspendLayout()
        Me.MarkersFrame.SuspendLayout()
        Me.FramesFrame.SuspendLayout()
        CType(Me.SubSampleStep_UpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ExportTrimmedCapture_Button
        '
        Me.ExportTrimmedCapture_Button.BackColor = System.Drawing.Color.Transparent
        Me.ExportTrimmedCapture_Button.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.ExportTrimmedCapture_Button, "ExportTrimmedCapture_Button")
        Me.ExportTrimmedCapture_Button.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ExportTrimmedCapture_Button.Name = "ExportTrimmedCapture_Button"
        Me.ExportTrimmedCapture_Button.UseVisualStyleBackColor = False
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.Color.Transparent
        Me.Frame2.Controls.Add(Me.cbTrimHTR)
        Me.Frame2.Controls.Add(Me.cbTrimGTR)
        Me.Frame2.Controls.Add(Me.Label3)
        Me.Frame2.Controls.Add(Me.Label2)
        Me.Frame2.Controls.Add(Me.cbTrimADD)
        Me.Frame2.Controls.Add(Me.cbTrimCGV)
        Me.Frame2.Controls.Add(Me.cbTrimEVT)
        Me.Frame2.Controls.Add(Me.cbTrimWAV)
        Me.Frame2.Controls.Add(Me.cbTrimVCX)
        Me.Frame2.Controls.Add(Me.cbTrimANB)
        Me.Frame2.Controls.Add(Me.cbTrimTRC)
        Me.Frame2.Controls.Add(Me.cbTrimTRB)
        Me.Frame2.Controls.Add(Me.cbTrimAVI)
        resources.ApplyResources(Me.Frame2, "Frame2")
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Name = "Frame2"
        Me.Frame2.TabStop = False
        '
        'cbTrimHTR
        '
        resources.ApplyResources(Me.cbTrimHTR, "cbTrimHTR")
        Me.cbTrimHTR.BackColor = System.Drawing.Color.Transparent
        Me.cbTrimHTR.Checked = True
        Me.cbTrimHTR.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbTrimHTR.Cursor = System.Windows.Forms.Cursors.Default
        Me.cbTrimHTR.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cbTrimHTR.Name = "cbTrimHTR"
        Me.cbTrimHTR.UseVisualStyleBackColor = False
        '
        'cbTrimGTR
        '
        resources.ApplyResources(Me.cbTrimGTR, "cbTrimGTR")
        Me.cbTrimGTR.BackColor = System.Drawing.Color.Transparent
        Me.cbTrimGTR.Checked = True
        Me.cbTrimGTR.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbTrimGTR.Cursor = System.Windows.Forms.Cursors.Default
        Me.cbTrimGTR.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cbTrimGTR.Name = "cbTrimGTR"
        Me.cbTrimGTR.UseVisualStyleBackColor = False
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Name = "Label3"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Name = "Label2"
        '
        'cbTrimADD
        '
        resources.ApplyResources(Me.cbTrimADD, "cbTrimADD")
        Me.cbTrimADD.BackColor = System.Drawing.Color.Transparent
        Me.cbTrimADD.Checked = True
        Me.cbTrimADD.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbTrimADD.Name = "cbTrimADD"
        Me.cbTrimADD.UseVisualStyleBackColor = False
        '
        'cbTrimCGV
        '
        resources.ApplyResources(Me.cbTrimCGV, "cbTrimCGV")
        Me.cbTrimCGV.BackColor = System.Drawing.Color.Transparent
        Me.cbTrimCGV.Checked = True
        Me.cbTrimCGV.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbTrimCGV.Name = "cbTrimCGV"
        Me.cbTrimCGV.UseVisualStyleBackColor = False
        '
        'cbTrimEVT
        '
        resources.ApplyResources(Me.cbTrimEVT, "cbTrimEVT")
        Me.cbTrimEVT.BackColor = System.Drawing.Color.Transparent
        Me.cbTrimEVT.Checked = True
        Me.cbTrimEVT.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbTrimEVT.Cursor = System.Windows.Forms.Cursors.Default
        Me.cbTrimEVT.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cbTrimEVT.Name = "cbTrimEVT"
        Me.cbTrimEVT.UseVisualStyleBackColor = False
        '
        'cbTrimWAV
        '
        resources.ApplyResources(Me.cbTrimWAV, "cbTrimWAV")
        Me.cbTrimWAV.BackColor = System.Drawing.Color.Transparent
        Me.cbTrimWAV.Checked = True
        Me.cbTrimWAV.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbTrimWAV.Cursor = System.Windows.Forms.Cursors.Default
        Me.cbTrimWAV.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cbTrimWAV.Name = "cbTrimWAV"
        Me.cbTrimWAV.UseVisualStyleBackColor = False
        '
        'cbTrimVCX
        '
        resources.ApplyResources(Me.cbTrimVCX, "cbTrimVCX")
        Me.cbTrimVCX.BackColor = System.Drawing.Color.Transparent
        Me.cbTrimVCX.Checked = True
        Me.cbTrimVCX.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbTrimVCX.Cursor = System.Windows.Forms.Cursors.Default
        Me.cbTrimVCX.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cbTrimVCX.Name = "cbTrimVCX"
        Me.cbTrimVCX.UseVisualStyleBackColor = False
        '
        'cbTrimANB
        '
        resources.ApplyResources(Me.cbTrimANB, "cbTrimANB")
        Me.cbTrimANB.BackColor = System.Drawing.Color.Transparent
        Me.cbTrimANB.Checked = True
        Me.cbTrimANB.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbTrimANB.Cursor = System.Windows.Forms.Cursors.Default
        Me.cbTrimANB.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cbTrimANB.Name = "cbTrimANB"
        Me.cbTrimANB.UseVisualStyleBackColor = False
        '
        'cbTrimTRC
        '
        resources.ApplyResources(Me.cbTrimTRC, "cbTrimTRC")
        Me.cbTrimTRC.BackColor = System.Drawing.Color.Transparent
        Me.cbTrimTRC.Checked = True
        Me.cbTrimTRC.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbTrimTRC.Cursor = System.Windows.Forms.Cursors.Default
        Me.cbTrimTRC.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cbTrimTRC.Name = "cbTrimTRC"
        Me.cbTrimTRC.UseVisualStyleBackColor = False
        '
        'cbTrimTRB
        '
        resources.ApplyResources(Me.cbTrimTRB, "cbTrimTRB")
        Me.cbTrimTRB.BackColor = System.Drawing.Color.Transparent
        Me.cbTrimTRB.Checked = True
        Me.cbTrimTRB.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbTrimTRB.Cursor = System.Windows.Forms.Cursors.Default
        Me.cbTrimTRB.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cbTrimTRB.Name = "cbTrimTRB"
        Me.cbTrimTRB.UseVisualStyleBackColor = False
        '
        'cbTrimAVI
        '
        resources.ApplyResources(Me.cbTrimAVI, "cbTrimAVI")
        Me.cbTrimAVI.BackColor = System.Drawing.Color.Transparent
        Me.cbTrimAVI.Checked = True
        Me.cbTrimAVI.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbTrimAVI.Cursor = System.Windows.Forms.Cursors.Default
        Me.cbTrimAVI.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cbTrimAVI.Name = "cbTrimAVI"
        Me.cbTrimAVI.UseVisualStyleBackColor = False
        '
        'DirectoryFrame
        '
        Me.DirectoryFrame.BackColor = System.Drawing.Color.Transparent
        Me.DirectoryFrame.Controls.Add(Me.ExportDirOption)
        Me.DirectoryFrame.Controls.Add(Me.OriginalDirOption)
        Me.DirectoryFrame.Controls.Add(Me.ExportDirLabel)
        Me.DirectoryFrame.Controls.Add(Me.OriginalDirLabel)
        resources.ApplyResources(Me.DirectoryFrame, "DirectoryFrame")
        Me.DirectoryFrame.ForeColor = System.Drawing.SystemColors.ControlText
        Me.DirectoryFrame.Name = "DirectoryFrame"
        Me.DirectoryFrame.TabStop = False
        '
        'ExportDirOption
        '
        resources.ApplyResources(Me.ExportDirOption, "ExportDirOption")
        Me.ExportDirOption.BackColor = System.Drawing.Color.Transparent
        Me.ExportDirOption.Cursor = System.Windows.Forms.Cursors.Default
        Me.ExportDirOption.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ExportDirOption.Name = "ExportDirOption"
        Me.ExportDirOption.TabStop = True
        Me.ExportDirOption.UseVisualStyleBackColor = False
        '
        'OriginalDirOption
        '
        resources.ApplyResources(Me.OriginalDirOption, "OriginalDirOption")
        Me.OriginalDirOption.BackColor = System.Drawing.Color.Transparent
        Me.OriginalDirOption.Checked = True
        Me.OriginalDirOption.Cursor = System.Windows.Forms.Cursors.Default
        Me.OriginalDirOption.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OriginalDirOption.Name = "OriginalDirOption"
        Me.OriginalDirOption.TabStop = True
        Me.OriginalDirOption.UseVisualStyleBackColor = False
        '
        'ExportDirLabel
        '
        Me.ExportDirLabel.BackColor = System.Drawing.Color.Transparent
        Me.ExportDirLabel.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ExportDirLabel.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.ExportDirLabel, "ExportDirLabel")
        Me.ExportDirLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ExportDirLabel.Name = "ExportDirLabel"
        '
        'OriginalDirLabel
        '
        Me.OriginalDirLabel.BackColor = System.Drawing.Color.Transparent
        Me.OriginalDirLabel.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.OriginalDirLabel.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.OriginalDirLabel, "OriginalDirLabel")
        Me.OriginalDirLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OriginalDirLabel.Name = "OriginalDirLabel"
        '
        'MarkersFrame
        '
        Me.MarkersFrame.BackColor = System.Drawing.Color.Transparent
        Me.MarkersFrame.Controls.Add(Me.DiscardVirtual_CheckBox)
        Me.MarkersFrame.Controls.Add(Me.DiscardUnnamed_CheckBox)
        resources.ApplyResources(Me.MarkersFrame, "MarkersFrame")
        Me.MarkersFrame.ForeColor = System.Drawing.SystemColors.ControlText
        Me.MarkersFrame.Name = "MarkersFrame"
        Me.MarkersFrame.TabStop = False
        '
        'DiscardVirtual_CheckBox
        '
        Me.DiscardVirtual_CheckBox.BackColor = System.Drawing.Color.Transparent
        Me.DiscardVirtual_CheckBox.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.DiscardVirtual_CheckBox, "DiscardVirtual_CheckBox")
        Me.DiscardVirtual_CheckBox.ForeColor = System.Drawing.SystemColors.ControlText
        Me.DiscardVirtual_CheckBox.Name = "DiscardVirtual_CheckBox"
        Me.DiscardVirtual_CheckBox.UseVisualStyleBackColor = False
        '
        'DiscardUnnamed_CheckBox
        '
        Me.DiscardUnnamed_CheckBox.BackColor = System.Drawing.Color.Transparent
        Me.DiscardUnnamed_CheckBox.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.DiscardUnnamed_CheckBox, "DiscardUnnamed_CheckBox")
        Me.DiscardUnnamed_CheckBox.ForeColor = System.Drawing.SystemColors.ControlText
        Me.DiscardUnnamed_CheckBox.Name = "DiscardUnnamed_CheckBox"
        Me.DiscardUnnamed_CheckBox.UseVisualStyleBackColor = False
        '
        'FramesFrame
        '
        Me.FramesFrame.BackColor = System.Drawing.Color.Transparent
        Me.FramesFrame.Controls.Add(Me.SubSample_CheckBox)
        Me.FramesFrame.Controls.Add(Me.SubSampleStep_UpDown)
        Me.FramesFrame.Controls.Add(Me.Check_AutoSelectFrames)
        Me.FramesFrame.Controls.Add(Me._Option_Frames_0)
        Me.FramesFrame.Controls.Add(Me._Option_Frames_1)
        resources.ApplyResources(Me.FramesFrame, "FramesFrame")
        Me.FramesFrame.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FramesFrame.Name = "FramesFrame"
        Me.FramesFrame.TabStop = False
        '
        'SubSample_CheckBox
        '
        resources.ApplyResources(Me.SubSample_CheckBox, "SubSample_CheckBox")
        Me.SubSample_CheckBox.BackColor = System.Drawing.Color.Transparent
        Me.SubSample_CheckBox.Name = "SubSample_CheckBox"
        Me.SubSample_CheckBox.UseVisualStyleBackColor = False
        '
        'SubSampleStep_UpDown
        '
        resources.ApplyResources(Me.SubSampleStep_UpDown, "SubSampleStep_UpDown")
        Me.SubSampleStep_UpDown.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.SubSampleStep_UpDown.Name = "SubSampleStep_UpDown"
        Me.SubSampleStep_UpDown.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Check_AutoSelectFrames
        '
        Me.Check_AutoSelectFrames.BackColor = System.Drawing.SystemColors.Control
        Me.Check_AutoSelectFrames.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.Check_AutoSelectFrames, "Check_AutoSelectFrames")
        Me.Check_AutoSelectFrames.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Check_AutoSelectFrames.Name = "Check_AutoSelectFrames"
        Me.Check_AutoSelectFrames.UseVisualStyleBackColor = False
        '
        '_Option_Frames_0
        '
        Me._Option_Frames_0.BackColor = System.Drawing.Color.Transparent
        Me._Option_Frames_0.Checked = True
        Me._Option_Frames_0.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me._Option_Frames_0, "_Option_Frames_0")
        Me._Option_Frames_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Option_Frames_0.Name = "_Option_Frames_0"
        Me._Option_Frames_0.TabStop = True
        Me._Option_Frames_0.UseVisualStyleBackColor = False
        '
        '_Option_Frames_1
        '
        Me._Option_Frames_1.BackColor = System.Drawing.Color.Transparent
        Me._Option_Frames_1.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me._Option_Frames_1, "_Option_Frames_1")
        Me._Option_Frames_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Option_Frames_1.Name = "_Option_Frames_1"
        Me._Option_Frames_1.TabStop = True
        Me._Option_Frames_1.UseVisualStyleBackColor = False
        '
        'CancelButton_Renamed
        '
        Me.CancelButton_Renamed.BackColor = System.Drawing.Color.Transparent
        Me.CancelButton_Renamed.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.CancelButton_Renamed, "CancelButton_Renamed")
        Me.CancelButton_Renamed.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CancelButton_Renamed.Name = "CancelButton_Renamed"
        Me.CancelButton_Renamed.UseVisualStyleBackColor = False
        '
        'OKButton
        '
        Me.OKButton.BackColor = System.Drawing.Color.Transparent
        Me.OKButton.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.OKButton, "OKButton")
        Me.OKButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OKButton.Name = "OKButton"
        Me.OKButton.UseVisualStyleBackColor = False
        '
        'cbAutoLoad
        '
        resources.ApplyResources(Me.cbAutoLoad, "cbAutoLoad")
        Me.cbAutoLoad.BackColor = System.Drawing.Color.Transparent
        Me.cbAutoLoad.Name = "cbAutoLoad"
        Me.cbAutoLoad.UseVisualStyleBackColor = False
        '
        'ExportOptionsForm
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.Controls.Add(Me.cbAutoLoad)
        Me.Controls.Add(Me.ExportTrimmedCapture_Button)
        Me.Controls.Add(Me.Frame2)
        Me.Controls.Add(Me.DirectoryFrame)
        Me.Controls.Add(Me.MarkersFrame)
        Me.Controls.Add(Me.FramesFrame)
        Me.Controls.Add(Me.CancelButton_Renamed)
        Me.Controls.Add(Me.OKButton)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "ExportOptionsForm"
        Me.Frame2.ResumeLayout(False)
        Me.Frame2.PerformLayout()
        Me.DirectoryFrame.ResumeLayout(False)
        Me.DirectoryFrame.PerformLayout()
        Me.MarkersFrame.ResumeLayout(False)
        Me.FramesFrame.ResumeLayout(False)
        Me.FramesFrame.PerformLayout()
        CType(Me.SubSampleStep_UpDown, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents ExportTrimmedCapture_Button As System.Windows.Forms.Button
    Public WithEvents cbTrimVCX As System.Windows.Forms.CheckBox
    Public WithEvents cbTrimANB As System.Windows.Forms.CheckBox
    Public WithEvents cbTrimTRC As System.Windows.Forms.CheckBox
    Public WithEvents cbTrimTRB As System.Windows.Forms.CheckBox
    Public WithEvents cbTrimAVI As System.Windows.Forms.CheckBox
    Public WithEvents Frame2 As System.Windows.Forms.GroupBox
    Public WithEvents ExportDirOption As System.Windows.Forms.RadioButton
    Public WithEvents OriginalDirOption As System.Windows.Forms.RadioButton
    Public WithEvents ExportDirLabel As System.Windows.Forms.Label
    Public WithEvents OriginalDirLabel As System.Windows.Forms.Label
    Public WithEvents DirectoryFrame As System.Windows.Forms.GroupBox
    Public WithEvents DiscardVirtual_CheckBox As System.Windows.Forms.CheckBox
    Public WithEvents DiscardUnnamed_CheckBox As System.Windows.Forms.CheckBox
    Public WithEvents MarkersFrame As System.Windows.Forms.GroupBox
    Public WithEvents Check_AutoSelectFrames As System.Windows.Forms.CheckBox
    Public WithEvents _Option_Frames_0 As System.Windows.Forms.RadioButton
    Public WithEvents _Option_Frames_1 As System.Windows.Forms.RadioButton
    Public WithEvents FramesFrame As System.Windows.Forms.GroupBox
    Public WithEvents CancelButton_Renamed As System.Windows.Forms.Button
    Public WithEvents OKButton As System.Windows.Forms.Button
    Private WithEvents cbAutoLoad As System.Windows.Forms.CheckBox
    Friend WithEvents SubSample_CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents SubSampleStep_UpDown As System.Windows.Forms.NumericUpDown
    Public WithEvents cbTrimWAV As System.Windows.Forms.CheckBox
    Public WithEvents cbTrimEVT As System.Windows.Forms.CheckBox
    Friend WithEvents cbTrimCGV As System.Windows.Forms.CheckBox
    Friend WithEvents cbTrimADD As System.Windows.Forms.CheckBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents cbTrimGTR As System.Windows.Forms.CheckBox
    Public WithEvents cbTrimHTR As System.Windows.Forms.CheckBox
End Class
