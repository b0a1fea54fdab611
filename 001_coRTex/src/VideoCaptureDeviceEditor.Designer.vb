<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class VideoCaptureDeviceEditor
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(VideoCaptureDeviceEditor))
        Me.CheckBoxEnable = New System.Windows.Forms.CheckBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.ComboBoxOtherSound = New System.Windows.Forms.ComboBox
        Me.RadioButtonOtherSound = New System.Windows.Forms.RadioButton
        Me.RadioButtonNoSound = New System.Windows.Forms.RadioButton
        Me.RadioButtonCam = New System.Windows.Forms.RadioButton
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.ComboBoxFileOther = New System.Windows.Forms.ComboBox
        Me.RadioButtonFileOther = New System.Windows.Forms.RadioButton
        Me.RadioButtonFileDefault = New System.Windows.Forms.RadioButton
        Me.Label1 = New System.Windows.Forms.Label
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.RadioButtonVideoOnly = New System.Windows.Forms.RadioButton
        Me.RadioButtonInterleaved = New System.Windows.Forms.RadioButton
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog
        Me.btnReset = New System.Windows.Forms.Button
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.ComboBoxCompression = New System.Windows.Forms.ComboBox
        Me.btnProperties = New System.Windows.Forms.Button
        Me.cbInterlaced = New System.Windows.Forms.CheckBox
        Me.btnCalibrate = New System.Windows.Forms.Button
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.SuspendLayout()
        '
        'CheckBoxEnable
        '
        resources.ApplyResources(Me.CheckBoxEnable, "CheckBoxEnable")
        Me.CheckBoxEnable.BackColor = System.Drawing.Color.Transparent
        Me.CheckBoxEnable.Name = "CheckBoxEnable"
        Me.CheckBoxEnable.UseVisualStyleBackColor = False
        '
        'GroupBox1
        '
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.ComboBoxOtherSound)
        Me.GroupBox1.Controls.Add(Me.RadioButtonOtherSound)
        Me.GroupBox1.Controls.Add(Me.RadioButtonNoSound)
        Me.GroupBox1.Controls.Add(Me.RadioButtonCam)
        Me.GroupBox1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'ComboBoxOtherSound
        '
        resources.ApplyResources(Me.ComboBoxOtherSound, "ComboBoxOtherSound")
        Me.ComboBoxOtherSound.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxOtherSound.FormattingEnabled = True
        Me.ComboBoxOtherSound.Name = "ComboBoxOtherSound"
        '
        'RadioButtonOtherSound
        '
        resources.ApplyResources(Me.RadioButtonOtherSound, "RadioButtonOtherSound")
        Me.RadioButtonOtherSound.BackColor = System.Drawing.Color.Transparent
        Me.RadioButtonOtherSound.Name = "RadioButtonOtherSound"
        Me.RadioButtonOtherSound.UseVisualStyleBackColor = False
        '
        'RadioButtonNoSound
        '
        resources.ApplyResources(Me.RadioButtonNoSound, "RadioButtonNoSound")
        Me.RadioButtonNoSound.BackColor = System.Drawing.Color.Transparent
        Me.RadioButtonNoSound.Name = "RadioButtonNoSound"
        Me.RadioButtonNoSound.UseVisualStyleBackColor = False
        '
        'RadioButtonCam
        '
        resources.ApplyResources(Me.RadioButtonCam, "RadioButtonCam")
        Me.RadioButtonCam.BackColor = System.Drawing.Color.Transparent
        Me.RadioButtonCam.Checked = True
        Me.RadioButtonCam.Name = "RadioButtonCam"
        Me.RadioButtonCam.TabStop = True
        Me.RadioButtonCam.UseVisualStyleBackColor = False
        '
        'GroupBox2
        '
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.ComboBoxFileOther)
        Me.GroupBox2.Controls.Add(Me.RadioButtonFileOther)
        Me.GroupBox2.Controls.Add(Me.RadioButtonFileDefault)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'ComboBoxFileOther
        '
        resources.ApplyResources(Me.ComboBoxFileOther, "ComboBoxFileOther")
        Me.ComboBoxFileOther.FormattingEnabled = True
        Me.ComboBoxFileOther.Name = "ComboBoxFileOther"
        '
        'RadioButtonFileOther
        '
        resources.ApplyResources(Me.RadioButtonFileOther, "RadioButtonFileOther")
        Me.RadioButtonFileOther.BackColor = System.Drawing.Color.Transparent
        Me.RadioButtonFileOther.Name = "RadioButtonFileOther"
        Me.RadioButtonFileOther.UseVisualStyleBackColor = False
        '
        'RadioButtonFileDefault
        '
        resources.ApplyResources(Me.RadioButtonFileDefault, "RadioButtonFileDefault")
        Me.RadioButtonFileDefault.BackColor = System.Drawing.Color.Transparent
        Me.RadioButtonFileDefault.Checked = True
        Me.RadioButtonFileDefault.Name = "RadioButtonFileDefault"
        Me.RadioButtonFileDefault.TabStop = True
        Me.RadioButtonFileDefault.UseVisualStyleBackColor = False
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Name = "Label1"
        '
        'GroupBox3
        '
        resources.ApplyResources(Me.GroupBox3, "GroupBox3")
        Me.GroupBox3.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox3.Controls.Add(Me.RadioButtonVideoOnly)
        Me.GroupBox3.Controls.Add(Me.RadioButtonInterleaved)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabStop = False
        '
        'RadioButtonVideoOnly
        '
        resources.ApplyResources(Me.RadioButtonVideoOnly, "RadioButtonVideoOnly")
        Me.RadioButtonVideoOnly.BackColor = System.Drawing.Color.Transparent
        Me.RadioButtonVideoOnly.Name = "RadioButtonVideoOnly"
        Me.RadioButtonVideoOnly.TabStop = True
        Me.RadioButtonVideoOnly.UseVisualStyleBackColor = False
        '
        'RadioButtonInterleaved
        '
        resources.ApplyResources(Me.RadioButtonInterleaved, "RadioButtonInterleaved")
        Me.RadioButtonInterleaved.BackColor = System.Drawing.Color.Transparent
        Me.RadioButtonInterleaved.Checked = True
        Me.RadioButtonInterleaved.Name = "RadioButtonInterleaved"
        Me.RadioButtonInterleaved.TabStop = True
        Me.RadioButtonInterleaved.UseVisualStyleBackColor = False
        '
        'btnReset
        '
        resources.ApplyResources(Me.btnReset, "btnReset")
        Me.btnReset.Name = "btnReset"
        Me.btnReset.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        resources.ApplyResources(Me.GroupBox4, "GroupBox4")
        Me.GroupBox4.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox4.Controls.Add(Me.ComboBoxCompression)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.TabStop = False
        '
        'ComboBoxCompression
        '
        resources.ApplyResources(Me.ComboBoxCompression, "ComboBoxCompression")
        Me.ComboBoxCompression.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxCompression.DropDownWidth = 174
        Me.ComboBoxCompression.FormattingEnabled = True
        Me.ComboBoxCompression.Name = "ComboBoxCompression"
        '
        'btnProperties
        '
        resources.ApplyResources(Me.btnProperties, "btnProperties")
        Me.btnProperties.Name = "btnProperties"
        Me.btnProperties.UseVisualStyleBackColor = True
        '
        'cbInterlaced
        '
        resources.ApplyResources(Me.cbInterlaced, "cbInterlaced")
        Me.cbInterlaced.BackColor = System.Drawing.Color.Transparent
        Me.cbInterlaced.Name = "cbInterlaced"
        Me.cbInterlaced.UseVisualStyleBackColor = False
        '
        'btnCalibrate
        '
        resources.ApplyResources(Me.btnCalibrate, "btnCalibrate")
        Me.btnCalibrate.Name = "btnCalibrate"
        Me.btnCalibrate.UseVisualStyleBackColor = True
        '
        'VideoCaptureDeviceEditor
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.Controls.Add(Me.btnCalibrate)
        Me.Controls.Add(Me.cbInterlaced)
        Me.Controls.Add(Me.btnProperties)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.btnReset)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.CheckBoxEnable)
        Me.Name = "VideoCaptureDeviceEditor"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents CheckBoxEnable As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents ComboBoxOtherSound As System.Windows.Forms.ComboBox
    Friend WithEvents RadioButtonOtherSound As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonNoSound As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonCam As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButtonFileOther As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonFileDefault As System.Windows.Forms.RadioButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ComboBoxFileOther As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButtonVideoOnly As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonInterleaved As System.Windows.Forms.RadioButton
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents btnReset As System.Windows.Forms.Button
    Private WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents ComboBoxCompression As System.Windows.Forms.ComboBox
    Private WithEvents btnProperties As System.Windows.Forms.Button
    Friend WithEvents cbInterlaced As System.Windows.Forms.CheckBox
    Friend WithEvents btnCalibrate As Windows.Forms.Button
End Class
