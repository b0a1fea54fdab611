<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class KiteTrak
    Inherits coRTex.MyUserControl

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(KiteTrak))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.btnShowCalTable = New System.Windows.Forms.Button()
        Me.TextBoxIrisValue = New coRTex.MyTextEdit()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.LabelStatus = New System.Windows.Forms.Label()
        Me.ComboBoxEncoder = New System.Windows.Forms.ComboBox()
        Me.TextBoxFocusValue = New coRTex.MyTextEdit()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.ButtonEnable = New System.Windows.Forms.Button()
        Me.TextBoxEncoderSteps = New coRTex.MyTextEdit()
        Me.TextBoxZoomValue = New coRTex.MyTextEdit()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.CheckBoxDebug = New System.Windows.Forms.CheckBox()
        Me.m_lblCameraNumber = New System.Windows.Forms.Label()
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
        Me.labelFormat = New System.Windows.Forms.Label()
        Me.btn_GetValues = New System.Windows.Forms.Button()
        Me.cb_ViewFromCamera = New System.Windows.Forms.CheckBox()
        Me.Calibrate_Btn = New System.Windows.Forms.Button()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.FrameReductionUpDown = New System.Windows.Forms.NumericUpDown()
        Me.CamTrackCal_Grid = New coRTex.CamTrackCal_DetailsGrid()
        Me.VerifyTable_Btn = New System.Windows.Forms.Button()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.DecimalPlacesUpDown = New System.Windows.Forms.NumericUpDown()
        Me.DecimalPlacesCheckBox = New System.Windows.Forms.CheckBox()
        Me.CheckBoxVizCompatible = New System.Windows.Forms.CheckBox()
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
        Me.GroupBox1.Controls.Add(Me.TextBoxIrisValue)
        Me.GroupBox1.Controls.Add(Me.Label15)
        Me.GroupBox1.Controls.Add(Me.LabelStatus)
        Me.GroupBox1.Controls.Add(Me.ComboBoxEncoder)
        Me.GroupBox1.Controls.Add(Me.TextBoxFocusValue)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.ButtonEnable)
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
        'LabelStatus
        '
        Me.LabelStatus.BackColor = System.Drawing.SystemColors.Window
        Me.LabelStatus.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.LabelStatus, "LabelStatus")
        Me.LabelStatus.Name = "LabelStatus"
        '
        'ComboBoxEncoder
        '
        Me.ComboBoxEncoder.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.ComboBoxEncoder, "ComboBoxEncoder")
        Me.ComboBoxEncoder.FormattingEnabled = True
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
        'ButtonEnable
        '
        resources.ApplyResources(Me.ButtonEnable, "ButtonEnable")
        Me.ButtonEnable.Name = "ButtonEnable"
        Me.ButtonEnable.UseVisualStyleBackColor = True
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
        'm_lblCameraNumber
        '
        resources.ApplyResources(Me.m_lblCameraNumber, "m_lblCameraNumber")
        Me.m_lblCameraNumber.Name = "m_lblCameraNumber"
        '
        'Filter_GroupBox
        '
        Me.Filter_GroupBox.Controls.Add(Me.StationaryLock_GB)
        Me.Filter_GroupBox.Controls.Add(Me.Enable6DOFFiltering_CB)
        Me.Filter_GroupBox.Controls.Add(Me.Label2)
        Me.Filter_GroupBox.Controls.Add(Me.Label1)
        Me.Filter_GroupBox.Controls.Add(Me.FilteringDelay_UpDown)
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
        '
        '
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
        'labelFormat
        '
        resources.ApplyResources(Me.labelFormat, "labelFormat")
        Me.labelFormat.Name = "labelFormat"
        '
        'btn_GetValues
        '
        resources.ApplyResources(Me.btn_GetValues, "btn_GetValues")
        Me.btn_GetValues.Name = "btn_GetValues"
        Me.btn_GetValues.UseVisualStyleBackColor = True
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
        'CamTrackCal_Grid
        '
        resources.ApplyResources(Me.CamTrackCal_Grid, "CamTrackCal_Grid")
        Me.CamTrackCal_Grid.Name = "CamTrackCal_Grid"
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
        'CheckBoxVizCompatible
        '
        resources.ApplyResources(Me.CheckBoxVizCompatible, "CheckBoxVizCompatible")
        Me.CheckBoxVizCompatible.Name = "CheckBoxVizCompatible"
        Me.CheckBoxVizCompatible.UseVisualStyleBackColor = True
        '
        'KiteTrak
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Controls.Add(Me.CheckBoxVizCompatible)
        Me.Controls.Add(Me.m_lblCameraNumber)
        Me.Controls.Add(Me.DecimalPlacesCheckBox)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.DecimalPlacesUpDown)
        Me.Controls.Add(Me.VerifyTable_Btn)
        Me.Controls.Add(Me.CamTrackCal_Grid)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.FrameReductionUpDown)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Filter_GroupBox)
        Me.Controls.Add(Me.labelFormat)
        Me.Controls.Add(Me.btn_GetValues)
        Me.Controls.Add(Me.cb_ViewFromCamera)
        Me.Controls.Add(Me.Calibrate_Btn)
        Me.Name = "KiteTrak"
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
    Friend WithEvents labelFormat As System.Windows.Forms.Label
    Friend WithEvents btn_GetValues As System.Windows.Forms.Button
    Friend WithEvents cb_ViewFromCamera As System.Windows.Forms.CheckBox
    Friend WithEvents Calibrate_Btn As System.Windows.Forms.Button
    Friend WithEvents ButtonEnable As System.Windows.Forms.Button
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
    Friend WithEvents LabelStatus As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Private WithEvents FrameReductionUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents TextBoxIrisValue As coRTex.MyTextEdit
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Private WithEvents m_lblCameraNumber As System.Windows.Forms.Label
    Private WithEvents btnShowCalTable As System.Windows.Forms.Button
    Private WithEvents CamTrackCal_Grid As coRTex.CamTrackCal_DetailsGrid
    Friend WithEvents VerifyTable_Btn As System.Windows.Forms.Button
    Private WithEvents StationaryLock_GB As System.Windows.Forms.GroupBox
    Private WithEvents StationaryLock_OnBelow_CB As System.Windows.Forms.CheckBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Private WithEvents StationaryLock_Threshold_UD As DevComponents.Editors.IntegerInput
    Private WithEvents StationaryLock_Auto_RB As System.Windows.Forms.RadioButton
    Private WithEvents StationaryLock_Enabled_RB As System.Windows.Forms.RadioButton
    Private WithEvents StationaryLock_Disabled_RB As System.Windows.Forms.RadioButton
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Private WithEvents DecimalPlacesUpDown As System.Windows.Forms.NumericUpDown
    Private WithEvents DecimalPlacesCheckBox As System.Windows.Forms.CheckBox
    Private WithEvents CheckBoxVizCompatible As System.Windows.Forms.CheckBox
End Class
