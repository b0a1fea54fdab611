Imports System.Windows.Forms

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CamTrak3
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CamTrak3))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.btnShowCalTable = New System.Windows.Forms.Button()
        Me.m_lblMMS = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.TextBoxIrisValue = New coRTex.MyTextEdit()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.ComboBoxEncoder = New System.Windows.Forms.ComboBox()
        Me.TextBoxFocusValue = New coRTex.MyTextEdit()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.TextBoxEncoderSteps = New coRTex.MyTextEdit()
        Me.TextBoxZoomValue = New coRTex.MyTextEdit()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.CheckBoxDebug = New System.Windows.Forms.CheckBox()
        Me.Filter_GroupBox = New System.Windows.Forms.GroupBox()
        Me.StationaryLock_GB = New System.Windows.Forms.GroupBox()
        Me.StationaryLock_Auto_RB = New System.Windows.Forms.RadioButton()
        Me.StationaryLock_Enabled_RB = New System.Windows.Forms.RadioButton()
        Me.StationaryLock_Disabled_RB = New System.Windows.Forms.RadioButton()
        Me.SystemUnits_Label = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.StationaryLock_OnBelow_CB = New System.Windows.Forms.CheckBox()
        Me.AngleLimit_MyTextEdit = New coRTex.MyTextEdit()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.XYZLimit_MyTextEdit = New coRTex.MyTextEdit()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.StationaryLock_Threshold_UD = New DevComponents.Editors.IntegerInput()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Lock_nFramesBack_UpDown = New System.Windows.Forms.NumericUpDown()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Enable6DOFFiltering_CB = New System.Windows.Forms.CheckBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.FilteringDelay_UpDown = New System.Windows.Forms.NumericUpDown()
        Me.EnableMarkerFiltering_CB = New System.Windows.Forms.CheckBox()
        Me.cb_ViewFromCamera = New System.Windows.Forms.CheckBox()
        Me.Calibrate_Btn = New System.Windows.Forms.Button()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.FrameReductionUpDown = New System.Windows.Forms.NumericUpDown()
        Me.VerifyTable_Btn = New System.Windows.Forms.Button()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.DecimalPlacesUpDown = New System.Windows.Forms.NumericUpDown()
        Me.DecimalPlacesCheckBox = New System.Windows.Forms.CheckBox()
        Me.GroupBox1.SuspendLayout()
        Me.Filter_GroupBox.SuspendLayout()
        Me.StationaryLock_GB.SuspendLayout()
        CType(Me.StationaryLock_Threshold_UD, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Lock_nFramesBack_UpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FilteringDelay_UpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FrameReductionUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DecimalPlacesUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.btnShowCalTable)
        Me.GroupBox1.Controls.Add(Me.m_lblMMS)
        Me.GroupBox1.Controls.Add(Me.Label16)
        Me.GroupBox1.Controls.Add(Me.TextBoxIrisValue)
        Me.GroupBox1.Controls.Add(Me.Label15)
        Me.GroupBox1.Controls.Add(Me.ComboBoxEncoder)
        Me.GroupBox1.Controls.Add(Me.TextBoxFocusValue)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.TextBoxEncoderSteps)
        Me.GroupBox1.Controls.Add(Me.TextBoxZoomValue)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.CheckBoxDebug)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'btnShowCalTable
        '
        resources.ApplyResources(Me.btnShowCalTable, "btnShowCalTable")
        Me.btnShowCalTable.Name = "btnShowCalTable"
        Me.btnShowCalTable.UseVisualStyleBackColor = True
        '
        'm_lblMMS
        '
        resources.ApplyResources(Me.m_lblMMS, "m_lblMMS")
        Me.m_lblMMS.Name = "m_lblMMS"
        '
        'Label16
        '
        resources.ApplyResources(Me.Label16, "Label16")
        Me.Label16.Name = "Label16"
        '
        'TextBoxIrisValue
        '
        Me.TextBoxIrisValue.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.TextBoxIrisValue.AllowEmpty = False
        Me.TextBoxIrisValue.BackColor = System.Drawing.SystemColors.Window
        Me.TextBoxIrisValue.BackColorOle = -2147483643
        resources.ApplyResources(Me.TextBoxIrisValue, "TextBoxIrisValue")
        Me.TextBoxIrisValue.FontSize = 8.0!
        Me.TextBoxIrisValue.MinDigits = 1
        Me.TextBoxIrisValue.Name = "TextBoxIrisValue"
        Me.TextBoxIrisValue.Type = coRTex.MyTextEdit.DataType.Type_String
        '
        'Label15
        '
        resources.ApplyResources(Me.Label15, "Label15")
        Me.Label15.Name = "Label15"
        '
        'ComboBoxEncoder
        '
        Me.ComboBoxEncoder.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxEncoder.FormattingEnabled = True
        resources.ApplyResources(Me.ComboBoxEncoder, "ComboBoxEncoder")
        Me.ComboBoxEncoder.Name = "ComboBoxEncoder"
        '
        'TextBoxFocusValue
        '
        Me.TextBoxFocusValue.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.TextBoxFocusValue.AllowEmpty = False
        Me.TextBoxFocusValue.BackColor = System.Drawing.SystemColors.Window
        Me.TextBoxFocusValue.BackColorOle = -2147483643
        resources.ApplyResources(Me.TextBoxFocusValue, "TextBoxFocusValue")
        Me.TextBoxFocusValue.FontSize = 8.0!
        Me.TextBoxFocusValue.MinDigits = 1
        Me.TextBoxFocusValue.Name = "TextBoxFocusValue"
        Me.TextBoxFocusValue.Type = coRTex.MyTextEdit.DataType.Type_String
        '
        'Label10
        '
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.Name = "Label10"
        '
        'TextBoxEncoderSteps
        '
        Me.TextBoxEncoderSteps.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.TextBoxEncoderSteps.AllowEmpty = False
        Me.TextBoxEncoderSteps.BackColor = System.Drawing.SystemColors.Window
        Me.TextBoxEncoderSteps.BackColorOle = -2147483643
        resources.ApplyResources(Me.TextBoxEncoderSteps, "TextBoxEncoderSteps")
        Me.TextBoxEncoderSteps.FontSize = 8.0!
        Me.TextBoxEncoderSteps.MinDigits = 1
        Me.TextBoxEncoderSteps.Name = "TextBoxEncoderSteps"
        Me.TextBoxEncoderSteps.Type = coRTex.MyTextEdit.DataType.Type_String
        '
        'TextBoxZoomValue
        '
        Me.TextBoxZoomValue.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.TextBoxZoomValue.AllowEmpty = False
        Me.TextBoxZoomValue.BackColor = System.Drawing.SystemColors.Window
        Me.TextBoxZoomValue.BackColorOle = -2147483643
        resources.ApplyResources(Me.TextBoxZoomValue, "TextBoxZoomValue")
        Me.TextBoxZoomValue.FontSize = 8.0!
        Me.TextBoxZoomValue.MinDigits = 1
        Me.TextBoxZoomValue.Name = "TextBoxZoomValue"
        Me.TextBoxZoomValue.Type = coRTex.MyTextEdit.DataType.Type_String
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.Name = "Label9"
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        '
        'CheckBoxDebug
        '
        resources.ApplyResources(Me.CheckBoxDebug, "CheckBoxDebug")
        Me.CheckBoxDebug.Name = "CheckBoxDebug"
        Me.CheckBoxDebug.UseVisualStyleBackColor = True
        '
        'Filter_GroupBox
        '
        Me.Filter_GroupBox.Controls.Add(Me.StationaryLock_GB)
        Me.Filter_GroupBox.Controls.Add(Me.Enable6DOFFiltering_CB)
        Me.Filter_GroupBox.Controls.Add(Me.Label2)
        Me.Filter_GroupBox.Controls.Add(Me.Label1)
        Me.Filter_GroupBox.Controls.Add(Me.FilteringDelay_UpDown)
        Me.Filter_GroupBox.Controls.Add(Me.EnableMarkerFiltering_CB)
        resources.ApplyResources(Me.Filter_GroupBox, "Filter_GroupBox")
        Me.Filter_GroupBox.Name = "Filter_GroupBox"
        Me.Filter_GroupBox.TabStop = False
        '
        'StationaryLock_GB
        '
        Me.StationaryLock_GB.Controls.Add(Me.StationaryLock_Auto_RB)
        Me.StationaryLock_GB.Controls.Add(Me.StationaryLock_Enabled_RB)
        Me.StationaryLock_GB.Controls.Add(Me.StationaryLock_Disabled_RB)
        Me.StationaryLock_GB.Controls.Add(Me.SystemUnits_Label)
        Me.StationaryLock_GB.Controls.Add(Me.Label13)
        Me.StationaryLock_GB.Controls.Add(Me.StationaryLock_OnBelow_CB)
        Me.StationaryLock_GB.Controls.Add(Me.AngleLimit_MyTextEdit)
        Me.StationaryLock_GB.Controls.Add(Me.Label6)
        Me.StationaryLock_GB.Controls.Add(Me.XYZLimit_MyTextEdit)
        Me.StationaryLock_GB.Controls.Add(Me.Label12)
        Me.StationaryLock_GB.Controls.Add(Me.StationaryLock_Threshold_UD)
        Me.StationaryLock_GB.Controls.Add(Me.Label11)
        Me.StationaryLock_GB.Controls.Add(Me.Label3)
        Me.StationaryLock_GB.Controls.Add(Me.Lock_nFramesBack_UpDown)
        Me.StationaryLock_GB.Controls.Add(Me.Label4)
        resources.ApplyResources(Me.StationaryLock_GB, "StationaryLock_GB")
        Me.StationaryLock_GB.Name = "StationaryLock_GB"
        Me.StationaryLock_GB.TabStop = False
        '
        'StationaryLock_Auto_RB
        '
        resources.ApplyResources(Me.StationaryLock_Auto_RB, "StationaryLock_Auto_RB")
        Me.StationaryLock_Auto_RB.Name = "StationaryLock_Auto_RB"
        Me.StationaryLock_Auto_RB.TabStop = True
        Me.StationaryLock_Auto_RB.UseVisualStyleBackColor = True
        '
        'StationaryLock_Enabled_RB
        '
        resources.ApplyResources(Me.StationaryLock_Enabled_RB, "StationaryLock_Enabled_RB")
        Me.StationaryLock_Enabled_RB.Name = "StationaryLock_Enabled_RB"
        Me.StationaryLock_Enabled_RB.TabStop = True
        Me.StationaryLock_Enabled_RB.UseVisualStyleBackColor = True
        '
        'StationaryLock_Disabled_RB
        '
        resources.ApplyResources(Me.StationaryLock_Disabled_RB, "StationaryLock_Disabled_RB")
        Me.StationaryLock_Disabled_RB.Name = "StationaryLock_Disabled_RB"
        Me.StationaryLock_Disabled_RB.TabStop = True
        Me.StationaryLock_Disabled_RB.UseVisualStyleBackColor = True
        '
        'SystemUnits_Label
        '
        resources.ApplyResources(Me.SystemUnits_Label, "SystemUnits_Label")
        Me.SystemUnits_Label.Name = "SystemUnits_Label"
        '
        'Label13
        '
        resources.ApplyResources(Me.Label13, "Label13")
        Me.Label13.Name = "Label13"
        '
        'StationaryLock_OnBelow_CB
        '
        resources.ApplyResources(Me.StationaryLock_OnBelow_CB, "StationaryLock_OnBelow_CB")
        Me.StationaryLock_OnBelow_CB.Name = "StationaryLock_OnBelow_CB"
        Me.StationaryLock_OnBelow_CB.UseVisualStyleBackColor = True
        '
        'AngleLimit_MyTextEdit
        '
        Me.AngleLimit_MyTextEdit.Alignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.AngleLimit_MyTextEdit.AllowEmpty = False
        Me.AngleLimit_MyTextEdit.BackColor = System.Drawing.SystemColors.Window
        Me.AngleLimit_MyTextEdit.BackColorOle = -2147483643
        Me.AngleLimit_MyTextEdit.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.AngleLimit_MyTextEdit, "AngleLimit_MyTextEdit")
        Me.AngleLimit_MyTextEdit.FontSize = 8.0!
        Me.AngleLimit_MyTextEdit.MinDigits = 1
        Me.AngleLimit_MyTextEdit.Name = "AngleLimit_MyTextEdit"
        Me.AngleLimit_MyTextEdit.Type = coRTex.MyTextEdit.DataType.Type_String
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'XYZLimit_MyTextEdit
        '
        Me.XYZLimit_MyTextEdit.Alignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.XYZLimit_MyTextEdit.AllowEmpty = False
        Me.XYZLimit_MyTextEdit.BackColor = System.Drawing.SystemColors.Window
        Me.XYZLimit_MyTextEdit.BackColorOle = -2147483643
        Me.XYZLimit_MyTextEdit.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.XYZLimit_MyTextEdit, "XYZLimit_MyTextEdit")
        Me.XYZLimit_MyTextEdit.FontSize = 8.0!
        Me.XYZLimit_MyTextEdit.MinDigits = 1
        Me.XYZLimit_MyTextEdit.Name = "XYZLimit_MyTextEdit"
        Me.XYZLimit_MyTextEdit.Type = coRTex.MyTextEdit.DataType.Type_String
        '
        'Label12
        '
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.Name = "Label12"
        '
        'StationaryLock_Threshold_UD
        '
        Me.StationaryLock_Threshold_UD.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.StationaryLock_Threshold_UD.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.StationaryLock_Threshold_UD.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        resources.ApplyResources(Me.StationaryLock_Threshold_UD, "StationaryLock_Threshold_UD")
        Me.StationaryLock_Threshold_UD.Name = "StationaryLock_Threshold_UD"
        Me.StationaryLock_Threshold_UD.ShowUpDown = True
        '
        'Label11
        '
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.Name = "Label11"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'Lock_nFramesBack_UpDown
        '
        resources.ApplyResources(Me.Lock_nFramesBack_UpDown, "Lock_nFramesBack_UpDown")
        Me.Lock_nFramesBack_UpDown.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.Lock_nFramesBack_UpDown.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.Lock_nFramesBack_UpDown.Name = "Lock_nFramesBack_UpDown"
        Me.Lock_nFramesBack_UpDown.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'Enable6DOFFiltering_CB
        '
        resources.ApplyResources(Me.Enable6DOFFiltering_CB, "Enable6DOFFiltering_CB")
        Me.Enable6DOFFiltering_CB.Name = "Enable6DOFFiltering_CB"
        Me.Enable6DOFFiltering_CB.UseVisualStyleBackColor = True
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'FilteringDelay_UpDown
        '
        resources.ApplyResources(Me.FilteringDelay_UpDown, "FilteringDelay_UpDown")
        Me.FilteringDelay_UpDown.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.FilteringDelay_UpDown.Name = "FilteringDelay_UpDown"
        '
        'EnableMarkerFiltering_CB
        '
        resources.ApplyResources(Me.EnableMarkerFiltering_CB, "EnableMarkerFiltering_CB")
        Me.EnableMarkerFiltering_CB.Name = "EnableMarkerFiltering_CB"
        Me.EnableMarkerFiltering_CB.UseVisualStyleBackColor = True
        '
        'cb_ViewFromCamera
        '
        resources.ApplyResources(Me.cb_ViewFromCamera, "cb_ViewFromCamera")
        Me.cb_ViewFromCamera.Name = "cb_ViewFromCamera"
        Me.cb_ViewFromCamera.UseVisualStyleBackColor = True
        '
        'Calibrate_Btn
        '
        resources.ApplyResources(Me.Calibrate_Btn, "Calibrate_Btn")
        Me.Calibrate_Btn.Name = "Calibrate_Btn"
        Me.Calibrate_Btn.UseVisualStyleBackColor = True
        '
        'Label14
        '
        resources.ApplyResources(Me.Label14, "Label14")
        Me.Label14.Name = "Label14"
        '
        'FrameReductionUpDown
        '
        resources.ApplyResources(Me.FrameReductionUpDown, "FrameReductionUpDown")
        Me.FrameReductionUpDown.Maximum = New Decimal(New Integer() {500, 0, 0, 0})
        Me.FrameReductionUpDown.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.FrameReductionUpDown.Name = "FrameReductionUpDown"
        Me.FrameReductionUpDown.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'VerifyTable_Btn
        '
        resources.ApplyResources(Me.VerifyTable_Btn, "VerifyTable_Btn")
        Me.VerifyTable_Btn.Name = "VerifyTable_Btn"
        Me.VerifyTable_Btn.UseVisualStyleBackColor = True
        '
        'Label18
        '
        resources.ApplyResources(Me.Label18, "Label18")
        Me.Label18.Name = "Label18"
        '
        'DecimalPlacesUpDown
        '
        resources.ApplyResources(Me.DecimalPlacesUpDown, "DecimalPlacesUpDown")
        Me.DecimalPlacesUpDown.Maximum = New Decimal(New Integer() {500, 0, 0, 0})
        Me.DecimalPlacesUpDown.Minimum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.DecimalPlacesUpDown.Name = "DecimalPlacesUpDown"
        Me.DecimalPlacesUpDown.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'DecimalPlacesCheckBox
        '
        resources.ApplyResources(Me.DecimalPlacesCheckBox, "DecimalPlacesCheckBox")
        Me.DecimalPlacesCheckBox.Name = "DecimalPlacesCheckBox"
        Me.DecimalPlacesCheckBox.UseVisualStyleBackColor = True
        '
        'CamTrak3
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Controls.Add(Me.DecimalPlacesCheckBox)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.DecimalPlacesUpDown)
        Me.Controls.Add(Me.VerifyTable_Btn)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.FrameReductionUpDown)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Filter_GroupBox)
        Me.Controls.Add(Me.cb_ViewFromCamera)
        Me.Controls.Add(Me.Calibrate_Btn)
        Me.Name = "CamTrak3"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.Filter_GroupBox.ResumeLayout(False)
        Me.Filter_GroupBox.PerformLayout()
        Me.StationaryLock_GB.ResumeLayout(False)
        Me.StationaryLock_GB.PerformLayout()
        CType(Me.StationaryLock_Threshold_UD, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Lock_nFramesBack_UpDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FilteringDelay_UpDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FrameReductionUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DecimalPlacesUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents TextBoxEncoderSteps As coRTex.MyTextEdit
    Friend WithEvents TextBoxZoomValue As coRTex.MyTextEdit
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Filter_GroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Enable6DOFFiltering_CB As System.Windows.Forms.CheckBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents FilteringDelay_UpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents EnableMarkerFiltering_CB As System.Windows.Forms.CheckBox
    Friend WithEvents cb_ViewFromCamera As System.Windows.Forms.CheckBox
    Friend WithEvents Calibrate_Btn As System.Windows.Forms.Button
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents TextBoxFocusValue As coRTex.MyTextEdit
    Friend WithEvents ComboBoxEncoder As System.Windows.Forms.ComboBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Lock_nFramesBack_UpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents AngleLimit_MyTextEdit As coRTex.MyTextEdit
    Friend WithEvents XYZLimit_MyTextEdit As coRTex.MyTextEdit
    Friend WithEvents SystemUnits_Label As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents CheckBoxDebug As System.Windows.Forms.CheckBox
    Friend WithEvents Label14 As Label
    Private WithEvents FrameReductionUpDown As NumericUpDown
    Friend WithEvents TextBoxIrisValue As MyTextEdit
    Friend WithEvents Label15 As Label
    Private WithEvents m_lblMMS As Label
    Friend WithEvents Label16 As Label
    Private WithEvents btnShowCalTable As Button
    Friend WithEvents VerifyTable_Btn As Button
    Private WithEvents StationaryLock_GB As GroupBox
    Private WithEvents StationaryLock_OnBelow_CB As CheckBox
    Friend WithEvents Label6 As Label
    Private WithEvents StationaryLock_Threshold_UD As DevComponents.Editors.IntegerInput
    Private WithEvents StationaryLock_Auto_RB As RadioButton
    Private WithEvents StationaryLock_Enabled_RB As RadioButton
    Private WithEvents StationaryLock_Disabled_RB As RadioButton
    Friend WithEvents Label18 As Label
    Private WithEvents DecimalPlacesUpDown As NumericUpDown
    Private WithEvents DecimalPlacesCheckBox As CheckBox
End Class
