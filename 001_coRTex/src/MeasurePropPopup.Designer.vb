<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class MeasurePropPopup
    Inherits SmartForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MeasurePropPopup))
        Me.Name_MyTextEdit = New coRTex.MyTextEdit()
        Me.lblMarkerSetName = New System.Windows.Forms.Label()
        Me.MeasurePropButton = New System.Windows.Forms.Button()
        Me.UpdateMeasurementButton = New System.Windows.Forms.Button()
        Me.FramesOptionFrame = New System.Windows.Forms.GroupBox()
        Me._FramesOption_3 = New System.Windows.Forms.RadioButton()
        Me._FramesOption_2 = New System.Windows.Forms.RadioButton()
        Me._FramesOption_1 = New System.Windows.Forms.RadioButton()
        Me._FramesOption_0 = New System.Windows.Forms.RadioButton()
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.TotalFramesLabel = New System.Windows.Forms.Label()
        Me.CompleteFramesLabel = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.OriginLabel = New System.Windows.Forms.Label()
        Me.OriginOption = New System.Windows.Forms.ComboBox()
        Me.FramesOptionFrame.SuspendLayout()
        Me.Frame1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Name_MyTextEdit
        '
        Me.Name_MyTextEdit.Alignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.Name_MyTextEdit.AllowEmpty = False
        Me.Name_MyTextEdit.BackColor = System.Drawing.SystemColors.Window
        Me.Name_MyTextEdit.BackColorOle = -2147483643
        Me.Name_MyTextEdit.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.Name_MyTextEdit, "Name_MyTextEdit")
        Me.Name_MyTextEdit.FontSize = 8.0!
        Me.Name_MyTextEdit.MinDigits = 1
        Me.Name_MyTextEdit.Name = "Name_MyTextEdit"
        Me.Name_MyTextEdit.Type = coRTex.MyTextEdit.DataType.Type_String
        '
        'lblMarkerSetName
        '
        resources.ApplyResources(Me.lblMarkerSetName, "lblMarkerSetName")
        Me.lblMarkerSetName.Name = "lblMarkerSetName"
        '
        'MeasurePropButton
        '
        Me.MeasurePropButton.BackColor = System.Drawing.SystemColors.Control
        Me.MeasurePropButton.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.MeasurePropButton, "MeasurePropButton")
        Me.MeasurePropButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.MeasurePropButton.Name = "MeasurePropButton"
        Me.MeasurePropButton.UseVisualStyleBackColor = False
        '
        'UpdateMeasurementButton
        '
        Me.UpdateMeasurementButton.BackColor = System.Drawing.SystemColors.Control
        Me.UpdateMeasurementButton.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.UpdateMeasurementButton, "UpdateMeasurementButton")
        Me.UpdateMeasurementButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.UpdateMeasurementButton.Name = "UpdateMeasurementButton"
        Me.UpdateMeasurementButton.UseVisualStyleBackColor = False
        '
        'FramesOptionFrame
        '
        Me.FramesOptionFrame.BackColor = System.Drawing.SystemColors.Control
        Me.FramesOptionFrame.Controls.Add(Me._FramesOption_3)
        Me.FramesOptionFrame.Controls.Add(Me._FramesOption_2)
        Me.FramesOptionFrame.Controls.Add(Me._FramesOption_1)
        Me.FramesOptionFrame.Controls.Add(Me._FramesOption_0)
        Me.FramesOptionFrame.FlatStyle = System.Windows.Forms.FlatStyle.System
        resources.ApplyResources(Me.FramesOptionFrame, "FramesOptionFrame")
        Me.FramesOptionFrame.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FramesOptionFrame.Name = "FramesOptionFrame"
        Me.FramesOptionFrame.TabStop = False
        '
        '_FramesOption_3
        '
        Me._FramesOption_3.BackColor = System.Drawing.SystemColors.Control
        Me._FramesOption_3.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me._FramesOption_3, "_FramesOption_3")
        Me._FramesOption_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._FramesOption_3.Name = "_FramesOption_3"
        Me._FramesOption_3.TabStop = True
        Me._FramesOption_3.UseVisualStyleBackColor = False
        '
        '_FramesOption_2
        '
        Me._FramesOption_2.BackColor = System.Drawing.SystemColors.Control
        Me._FramesOption_2.Checked = True
        Me._FramesOption_2.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me._FramesOption_2, "_FramesOption_2")
        Me._FramesOption_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._FramesOption_2.Name = "_FramesOption_2"
        Me._FramesOption_2.TabStop = True
        Me._FramesOption_2.UseVisualStyleBackColor = False
        '
        '_FramesOption_1
        '
        Me._FramesOption_1.BackColor = System.Drawing.SystemColors.Control
        Me._FramesOption_1.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me._FramesOption_1, "_FramesOption_1")
        Me._FramesOption_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._FramesOption_1.Name = "_FramesOption_1"
        Me._FramesOption_1.TabStop = True
        Me._FramesOption_1.UseVisualStyleBackColor = False
        '
        '_FramesOption_0
        '
        Me._FramesOption_0.BackColor = System.Drawing.SystemColors.Control
        Me._FramesOption_0.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me._FramesOption_0, "_FramesOption_0")
        Me._FramesOption_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._FramesOption_0.Name = "_FramesOption_0"
        Me._FramesOption_0.TabStop = True
        Me._FramesOption_0.UseVisualStyleBackColor = False
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.TotalFramesLabel)
        Me.Frame1.Controls.Add(Me.CompleteFramesLabel)
        Me.Frame1.Controls.Add(Me.Label2)
        Me.Frame1.Controls.Add(Me.Label1)
        Me.Frame1.FlatStyle = System.Windows.Forms.FlatStyle.System
        resources.ApplyResources(Me.Frame1, "Frame1")
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Name = "Frame1"
        Me.Frame1.TabStop = False
        '
        'TotalFramesLabel
        '
        Me.TotalFramesLabel.BackColor = System.Drawing.SystemColors.Control
        Me.TotalFramesLabel.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.TotalFramesLabel, "TotalFramesLabel")
        Me.TotalFramesLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TotalFramesLabel.Name = "TotalFramesLabel"
        '
        'CompleteFramesLabel
        '
        Me.CompleteFramesLabel.BackColor = System.Drawing.SystemColors.Control
        Me.CompleteFramesLabel.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.CompleteFramesLabel, "CompleteFramesLabel")
        Me.CompleteFramesLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CompleteFramesLabel.Name = "CompleteFramesLabel"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Name = "Label2"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Name = "Label1"
        '
        'OriginLabel
        '
        resources.ApplyResources(Me.OriginLabel, "OriginLabel")
        Me.OriginLabel.Name = "OriginLabel"
        '
        'OriginOption
        '
        Me.OriginOption.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.OriginOption.FormattingEnabled = True
        Me.OriginOption.Items.AddRange(New Object() {resources.GetString("OriginOption.Items"), resources.GetString("OriginOption.Items1"), resources.GetString("OriginOption.Items2")})
        resources.ApplyResources(Me.OriginOption, "OriginOption")
        Me.OriginOption.Name = "OriginOption"
        '
        'MeasurePropPopup
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.OriginOption)
        Me.Controls.Add(Me.OriginLabel)
        Me.Controls.Add(Me.Name_MyTextEdit)
        Me.Controls.Add(Me.lblMarkerSetName)
        Me.Controls.Add(Me.MeasurePropButton)
        Me.Controls.Add(Me.UpdateMeasurementButton)
        Me.Controls.Add(Me.FramesOptionFrame)
        Me.Controls.Add(Me.Frame1)
        Me.KeyPreview = True
        Me.Name = "MeasurePropPopup"
        Me.FramesOptionFrame.ResumeLayout(False)
        Me.Frame1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Name_MyTextEdit As MyTextEdit
    Friend WithEvents lblMarkerSetName As System.Windows.Forms.Label
    Public WithEvents MeasurePropButton As System.Windows.Forms.Button
    Public WithEvents UpdateMeasurementButton As System.Windows.Forms.Button
    Public WithEvents FramesOptionFrame As System.Windows.Forms.GroupBox
    Public WithEvents _FramesOption_3 As System.Windows.Forms.RadioButton
    Public WithEvents _FramesOption_2 As System.Windows.Forms.RadioButton
    Public WithEvents _FramesOption_1 As System.Windows.Forms.RadioButton
    Public WithEvents _FramesOption_0 As System.Windows.Forms.RadioButton
    Public WithEvents Frame1 As System.Windows.Forms.GroupBox
    Public WithEvents TotalFramesLabel As System.Windows.Forms.Label
    Public WithEvents CompleteFramesLabel As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents OriginLabel As Label
    Friend WithEvents OriginOption As ComboBox
End Class
