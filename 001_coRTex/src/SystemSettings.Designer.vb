<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SystemSettings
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SystemSettings))
        Me.LiveToolStripCheckBox = New System.Windows.Forms.CheckBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.VJoinCheckTemplateEnabledCheckBox = New System.Windows.Forms.CheckBox()
        Me.NumMarkerSlotsGB = New System.Windows.Forms.GroupBox()
        Me.MarkerSlotsTB = New coRTex.MyTextEdit()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.AVI_IP_Combo = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TimeCodeGB = New System.Windows.Forms.GroupBox()
        Me.TimeCodeCombo = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.SDKStreamingGB = New System.Windows.Forms.GroupBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.SDK2RequestPortTB = New coRTex.MyTextEdit()
        Me.FrameReductionUpDown = New System.Windows.Forms.NumericUpDown()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.SDK2MulticastPortTB = New coRTex.MyTextEdit()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.SDKEnabledCB = New System.Windows.Forms.CheckBox()
        Me.IPAddressCombo = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.SoundGB = New System.Windows.Forms.GroupBox()
        Me.QuietModeCheckBox = New System.Windows.Forms.CheckBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.NumCamerasGB = New System.Windows.Forms.GroupBox()
        Me.CamerasTB = New coRTex.MyTextEdit()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.NoForcePlateOption_CB = New System.Windows.Forms.ComboBox()
        Me.Option_MiddleMouseTrue = New System.Windows.Forms.RadioButton()
        Me.Option_MiddleMouseFalse = New System.Windows.Forms.RadioButton()
        Me.Frame_XYZFrameSelectOptions = New System.Windows.Forms.GroupBox()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.GaitWalkAxis_CB = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.FlirReferenceVideo_CB = New System.Windows.Forms.CheckBox()
        Me.GroupBox4.SuspendLayout()
        Me.NumMarkerSlotsGB.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.TimeCodeGB.SuspendLayout()
        Me.SDKStreamingGB.SuspendLayout()
        CType(Me.FrameReductionUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SoundGB.SuspendLayout()
        Me.NumCamerasGB.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.Frame_XYZFrameSelectOptions.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'LiveToolStripCheckBox
        '
        resources.ApplyResources(Me.LiveToolStripCheckBox, "LiveToolStripCheckBox")
        Me.LiveToolStripCheckBox.Name = "LiveToolStripCheckBox"
        Me.LiveToolStripCheckBox.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        resources.ApplyResources(Me.GroupBox4, "GroupBox4")
        Me.GroupBox4.Controls.Add(Me.VJoinCheckTemplateEnabledCheckBox)
        Me.GroupBox4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.TabStop = False
        '
        'VJoinCheckTemplateEnabledCheckBox
        '
        resources.ApplyResources(Me.VJoinCheckTemplateEnabledCheckBox, "VJoinCheckTemplateEnabledCheckBox")
        Me.VJoinCheckTemplateEnabledCheckBox.Name = "VJoinCheckTemplateEnabledCheckBox"
        '
        'NumMarkerSlotsGB
        '
        Me.NumMarkerSlotsGB.Controls.Add(Me.MarkerSlotsTB)
        Me.NumMarkerSlotsGB.Controls.Add(Me.Label2)
        resources.ApplyResources(Me.NumMarkerSlotsGB, "NumMarkerSlotsGB")
        Me.NumMarkerSlotsGB.ForeColor = System.Drawing.SystemColors.ControlText
        Me.NumMarkerSlotsGB.Name = "NumMarkerSlotsGB"
        Me.NumMarkerSlotsGB.TabStop = False
        '
        'MarkerSlotsTB
        '
        Me.MarkerSlotsTB.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.MarkerSlotsTB.AllowEmpty = False
        Me.MarkerSlotsTB.BackColor = System.Drawing.SystemColors.Window
        Me.MarkerSlotsTB.BackColorOle = -2147483643
        Me.MarkerSlotsTB.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.MarkerSlotsTB, "MarkerSlotsTB")
        Me.MarkerSlotsTB.FontSize = 8.0!
        Me.MarkerSlotsTB.MinDigits = 1
        Me.MarkerSlotsTB.Name = "MarkerSlotsTB"
        Me.MarkerSlotsTB.Type = coRTex.MyTextEdit.DataType.Type_Integer
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Name = "Label2"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.AVI_IP_Combo)
        Me.GroupBox3.Controls.Add(Me.Label7)
        Me.GroupBox3.ForeColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Me.GroupBox3, "GroupBox3")
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabStop = False
        '
        'AVI_IP_Combo
        '
        resources.ApplyResources(Me.AVI_IP_Combo, "AVI_IP_Combo")
        Me.AVI_IP_Combo.BackColor = System.Drawing.SystemColors.Window
        Me.AVI_IP_Combo.Cursor = System.Windows.Forms.Cursors.Default
        Me.AVI_IP_Combo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.AVI_IP_Combo.Items.AddRange(New Object() {resources.GetString("AVI_IP_Combo.Items"), resources.GetString("AVI_IP_Combo.Items1"), resources.GetString("AVI_IP_Combo.Items2")})
        Me.AVI_IP_Combo.Name = "AVI_IP_Combo"
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Name = "Label7"
        '
        'TimeCodeGB
        '
        resources.ApplyResources(Me.TimeCodeGB, "TimeCodeGB")
        Me.TimeCodeGB.Controls.Add(Me.TimeCodeCombo)
        Me.TimeCodeGB.Controls.Add(Me.Label6)
        Me.TimeCodeGB.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TimeCodeGB.Name = "TimeCodeGB"
        Me.TimeCodeGB.TabStop = False
        '
        'TimeCodeCombo
        '
        Me.TimeCodeCombo.BackColor = System.Drawing.SystemColors.Window
        Me.TimeCodeCombo.Cursor = System.Windows.Forms.Cursors.Default
        Me.TimeCodeCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.TimeCodeCombo, "TimeCodeCombo")
        Me.TimeCodeCombo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TimeCodeCombo.Items.AddRange(New Object() {resources.GetString("TimeCodeCombo.Items"), resources.GetString("TimeCodeCombo.Items1"), resources.GetString("TimeCodeCombo.Items2"), resources.GetString("TimeCodeCombo.Items3"), resources.GetString("TimeCodeCombo.Items4")})
        Me.TimeCodeCombo.Name = "TimeCodeCombo"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Name = "Label6"
        '
        'SDKStreamingGB
        '
        resources.ApplyResources(Me.SDKStreamingGB, "SDKStreamingGB")
        Me.SDKStreamingGB.Controls.Add(Me.Label14)
        Me.SDKStreamingGB.Controls.Add(Me.SDK2RequestPortTB)
        Me.SDKStreamingGB.Controls.Add(Me.FrameReductionUpDown)
        Me.SDKStreamingGB.Controls.Add(Me.Label10)
        Me.SDKStreamingGB.Controls.Add(Me.SDK2MulticastPortTB)
        Me.SDKStreamingGB.Controls.Add(Me.Label9)
        Me.SDKStreamingGB.Controls.Add(Me.SDKEnabledCB)
        Me.SDKStreamingGB.Controls.Add(Me.IPAddressCombo)
        Me.SDKStreamingGB.Controls.Add(Me.Label1)
        Me.SDKStreamingGB.ForeColor = System.Drawing.SystemColors.ControlText
        Me.SDKStreamingGB.Name = "SDKStreamingGB"
        Me.SDKStreamingGB.TabStop = False
        '
        'Label14
        '
        resources.ApplyResources(Me.Label14, "Label14")
        Me.Label14.Name = "Label14"
        '
        'SDK2RequestPortTB
        '
        Me.SDK2RequestPortTB.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.SDK2RequestPortTB.AllowEmpty = False
        Me.SDK2RequestPortTB.BackColor = System.Drawing.SystemColors.Window
        Me.SDK2RequestPortTB.BackColorOle = -2147483643
        Me.SDK2RequestPortTB.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.SDK2RequestPortTB, "SDK2RequestPortTB")
        Me.SDK2RequestPortTB.FontSize = 8.0!
        Me.SDK2RequestPortTB.MinDigits = 1
        Me.SDK2RequestPortTB.Name = "SDK2RequestPortTB"
        Me.SDK2RequestPortTB.Type = coRTex.MyTextEdit.DataType.Type_Integer
        '
        'FrameReductionUpDown
        '
        resources.ApplyResources(Me.FrameReductionUpDown, "FrameReductionUpDown")
        Me.FrameReductionUpDown.Maximum = New Decimal(New Integer() {500, 0, 0, 0})
        Me.FrameReductionUpDown.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.FrameReductionUpDown.Name = "FrameReductionUpDown"
        Me.FrameReductionUpDown.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label10
        '
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Name = "Label10"
        '
        'SDK2MulticastPortTB
        '
        Me.SDK2MulticastPortTB.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.SDK2MulticastPortTB.AllowEmpty = False
        Me.SDK2MulticastPortTB.BackColor = System.Drawing.SystemColors.Window
        Me.SDK2MulticastPortTB.BackColorOle = -2147483643
        Me.SDK2MulticastPortTB.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.SDK2MulticastPortTB, "SDK2MulticastPortTB")
        Me.SDK2MulticastPortTB.FontSize = 8.0!
        Me.SDK2MulticastPortTB.MinDigits = 1
        Me.SDK2MulticastPortTB.Name = "SDK2MulticastPortTB"
        Me.SDK2MulticastPortTB.Type = coRTex.MyTextEdit.DataType.Type_Integer
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Name = "Label9"
        '
        'SDKEnabledCB
        '
        resources.ApplyResources(Me.SDKEnabledCB, "SDKEnabledCB")
        Me.SDKEnabledCB.BackColor = System.Drawing.Color.Transparent
        Me.SDKEnabledCB.Cursor = System.Windows.Forms.Cursors.Default
        Me.SDKEnabledCB.ForeColor = System.Drawing.SystemColors.ControlText
        Me.SDKEnabledCB.Name = "SDKEnabledCB"
        Me.SDKEnabledCB.UseVisualStyleBackColor = False
        '
        'IPAddressCombo
        '
        Me.IPAddressCombo.BackColor = System.Drawing.SystemColors.Window
        Me.IPAddressCombo.Cursor = System.Windows.Forms.Cursors.Default
        Me.IPAddressCombo.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        resources.ApplyResources(Me.IPAddressCombo, "IPAddressCombo")
        Me.IPAddressCombo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.IPAddressCombo.Name = "IPAddressCombo"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Name = "Label1"
        '
        'SoundGB
        '
        resources.ApplyResources(Me.SoundGB, "SoundGB")
        Me.SoundGB.Controls.Add(Me.QuietModeCheckBox)
        Me.SoundGB.ForeColor = System.Drawing.SystemColors.ControlText
        Me.SoundGB.Name = "SoundGB"
        Me.SoundGB.TabStop = False
        '
        'QuietModeCheckBox
        '
        resources.ApplyResources(Me.QuietModeCheckBox, "QuietModeCheckBox")
        Me.QuietModeCheckBox.BackColor = System.Drawing.Color.Transparent
        Me.QuietModeCheckBox.Cursor = System.Windows.Forms.Cursors.Default
        Me.QuietModeCheckBox.ForeColor = System.Drawing.SystemColors.ControlText
        Me.QuietModeCheckBox.Name = "QuietModeCheckBox"
        Me.QuietModeCheckBox.UseVisualStyleBackColor = False
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Name = "Label3"
        '
        'NumCamerasGB
        '
        Me.NumCamerasGB.Controls.Add(Me.CamerasTB)
        Me.NumCamerasGB.Controls.Add(Me.Label3)
        resources.ApplyResources(Me.NumCamerasGB, "NumCamerasGB")
        Me.NumCamerasGB.ForeColor = System.Drawing.SystemColors.ControlText
        Me.NumCamerasGB.Name = "NumCamerasGB"
        Me.NumCamerasGB.TabStop = False
        '
        'CamerasTB
        '
        Me.CamerasTB.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.CamerasTB.AllowEmpty = False
        Me.CamerasTB.BackColor = System.Drawing.SystemColors.Window
        Me.CamerasTB.BackColorOle = -2147483643
        Me.CamerasTB.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.CamerasTB, "CamerasTB")
        Me.CamerasTB.FontSize = 8.0!
        Me.CamerasTB.MinDigits = 1
        Me.CamerasTB.Name = "CamerasTB"
        Me.CamerasTB.Type = coRTex.MyTextEdit.DataType.Type_Integer
        '
        'GroupBox1
        '
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Controls.Add(Me.NoForcePlateOption_CB)
        Me.GroupBox1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'NoForcePlateOption_CB
        '
        resources.ApplyResources(Me.NoForcePlateOption_CB, "NoForcePlateOption_CB")
        Me.NoForcePlateOption_CB.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.NoForcePlateOption_CB.FormattingEnabled = True
        Me.NoForcePlateOption_CB.Items.AddRange(New Object() {resources.GetString("NoForcePlateOption_CB.Items"), resources.GetString("NoForcePlateOption_CB.Items1"), resources.GetString("NoForcePlateOption_CB.Items2")})
        Me.NoForcePlateOption_CB.Name = "NoForcePlateOption_CB"
        '
        'Option_MiddleMouseTrue
        '
        Me.Option_MiddleMouseTrue.BackColor = System.Drawing.Color.Transparent
        Me.Option_MiddleMouseTrue.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.Option_MiddleMouseTrue, "Option_MiddleMouseTrue")
        Me.Option_MiddleMouseTrue.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Option_MiddleMouseTrue.Name = "Option_MiddleMouseTrue"
        Me.Option_MiddleMouseTrue.TabStop = True
        Me.Option_MiddleMouseTrue.UseVisualStyleBackColor = False
        '
        'Option_MiddleMouseFalse
        '
        Me.Option_MiddleMouseFalse.BackColor = System.Drawing.Color.Transparent
        Me.Option_MiddleMouseFalse.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.Option_MiddleMouseFalse, "Option_MiddleMouseFalse")
        Me.Option_MiddleMouseFalse.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Option_MiddleMouseFalse.Name = "Option_MiddleMouseFalse"
        Me.Option_MiddleMouseFalse.TabStop = True
        Me.Option_MiddleMouseFalse.UseVisualStyleBackColor = False
        '
        'Frame_XYZFrameSelectOptions
        '
        Me.Frame_XYZFrameSelectOptions.BackColor = System.Drawing.Color.Transparent
        Me.Frame_XYZFrameSelectOptions.Controls.Add(Me.Option_MiddleMouseFalse)
        Me.Frame_XYZFrameSelectOptions.Controls.Add(Me.Option_MiddleMouseTrue)
        resources.ApplyResources(Me.Frame_XYZFrameSelectOptions, "Frame_XYZFrameSelectOptions")
        Me.Frame_XYZFrameSelectOptions.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame_XYZFrameSelectOptions.Name = "Frame_XYZFrameSelectOptions"
        Me.Frame_XYZFrameSelectOptions.TabStop = False
        '
        'GroupBox5
        '
        resources.ApplyResources(Me.GroupBox5, "GroupBox5")
        Me.GroupBox5.Controls.Add(Me.GaitWalkAxis_CB)
        Me.GroupBox5.Controls.Add(Me.Label8)
        Me.GroupBox5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.TabStop = False
        '
        'GaitWalkAxis_CB
        '
        Me.GaitWalkAxis_CB.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.GaitWalkAxis_CB, "GaitWalkAxis_CB")
        Me.GaitWalkAxis_CB.FormattingEnabled = True
        Me.GaitWalkAxis_CB.Items.AddRange(New Object() {resources.GetString("GaitWalkAxis_CB.Items"), resources.GetString("GaitWalkAxis_CB.Items1"), resources.GetString("GaitWalkAxis_CB.Items2")})
        Me.GaitWalkAxis_CB.Name = "GaitWalkAxis_CB"
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Name = "Label8"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.FlirReferenceVideo_CB)
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'FlirReferenceVideo_CB
        '
        resources.ApplyResources(Me.FlirReferenceVideo_CB, "FlirReferenceVideo_CB")
        Me.FlirReferenceVideo_CB.Name = "FlirReferenceVideo_CB"
        Me.FlirReferenceVideo_CB.UseVisualStyleBackColor = True
        '
        'SystemSettings
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.LiveToolStripCheckBox)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.NumMarkerSlotsGB)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.NumCamerasGB)
        Me.Controls.Add(Me.Frame_XYZFrameSelectOptions)
        Me.Controls.Add(Me.TimeCodeGB)
        Me.Controls.Add(Me.SDKStreamingGB)
        Me.Controls.Add(Me.SoundGB)
        Me.DoubleBuffered = True
        Me.Name = "SystemSettings"
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.NumMarkerSlotsGB.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.TimeCodeGB.ResumeLayout(False)
        Me.TimeCodeGB.PerformLayout()
        Me.SDKStreamingGB.ResumeLayout(False)
        Me.SDKStreamingGB.PerformLayout()
        CType(Me.FrameReductionUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SoundGB.ResumeLayout(False)
        Me.SoundGB.PerformLayout()
        Me.NumCamerasGB.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.Frame_XYZFrameSelectOptions.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents NumMarkerSlotsGB As System.Windows.Forms.GroupBox
    Private WithEvents MarkerSlotsTB As coRTex.MyTextEdit
    Private WithEvents Label2 As System.Windows.Forms.Label
    Private WithEvents TimeCodeGB As System.Windows.Forms.GroupBox
    Private WithEvents TimeCodeCombo As System.Windows.Forms.ComboBox
    Private WithEvents Label6 As System.Windows.Forms.Label
    Private WithEvents SDKStreamingGB As System.Windows.Forms.GroupBox
    Private WithEvents SDKEnabledCB As System.Windows.Forms.CheckBox
    Private WithEvents IPAddressCombo As System.Windows.Forms.ComboBox
    Private WithEvents Label1 As System.Windows.Forms.Label
    Private WithEvents SoundGB As System.Windows.Forms.GroupBox
    Private WithEvents QuietModeCheckBox As System.Windows.Forms.CheckBox
    Private WithEvents CamerasTB As coRTex.MyTextEdit
    Private WithEvents Label3 As System.Windows.Forms.Label
    Private WithEvents NumCamerasGB As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents NoForcePlateOption_CB As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Private WithEvents AVI_IP_Combo As System.Windows.Forms.ComboBox
    Private WithEvents Label7 As System.Windows.Forms.Label
    Private WithEvents SDK2MulticastPortTB As coRTex.MyTextEdit
    Private WithEvents Label9 As System.Windows.Forms.Label
    Private WithEvents SDK2RequestPortTB As coRTex.MyTextEdit
    Private WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents VJoinCheckTemplateEnabledCheckBox As System.Windows.Forms.CheckBox
    Public WithEvents Option_MiddleMouseTrue As System.Windows.Forms.RadioButton
    Public WithEvents Option_MiddleMouseFalse As System.Windows.Forms.RadioButton
    Public WithEvents Frame_XYZFrameSelectOptions As System.Windows.Forms.GroupBox
    Private WithEvents LiveToolStripCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Private WithEvents FrameReductionUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents GaitWalkAxis_CB As System.Windows.Forms.ComboBox
    Private WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents FlirReferenceVideo_CB As System.Windows.Forms.CheckBox
End Class
