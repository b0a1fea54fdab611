<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class KiteControl_DiagnosticSettings
    Inherits System.Windows.Forms.UserControl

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
        Me.StationaryLock_Auto_RB = New System.Windows.Forms.RadioButton()
        Me.StationaryLock_Enabled_RB = New System.Windows.Forms.RadioButton()
        Me.StationaryLock_Disabled_RB = New System.Windows.Forms.RadioButton()
        Me.SystemUnits_Label = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.StationaryLock_OnBelow_CB = New System.Windows.Forms.CheckBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.StationaryLock_Threshold_UD = New DevComponents.Editors.IntegerInput()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Lock_nFramesBack_UpDown = New System.Windows.Forms.NumericUpDown()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.m_grpStationaryLock = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.AngleLimit_MyTextEdit = New coRTex.MyTextEdit()
        Me.XYZLimit_MyTextEdit = New coRTex.MyTextEdit()
        Me.m_grpObjectTrackingSettings = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.m_txdResidualYellow = New DevComponents.Editors.DoubleInput()
        Me.m_txtResidualRed = New DevComponents.Editors.DoubleInput()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.m_grpCamTrakObjectSettings = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.m_txtRotationTestLength = New DevComponents.Editors.IntegerInput()
        Me.m_txtRotationNoise = New DevComponents.Editors.DoubleInput()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.GroupPanel1 = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.cb_ViewFromCamera = New System.Windows.Forms.CheckBox()
        CType(Me.StationaryLock_Threshold_UD, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Lock_nFramesBack_UpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.m_grpStationaryLock.SuspendLayout()
        Me.m_grpObjectTrackingSettings.SuspendLayout()
        CType(Me.m_txdResidualYellow, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.m_txtResidualRed, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.m_grpCamTrakObjectSettings.SuspendLayout()
        CType(Me.m_txtRotationTestLength, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.m_txtRotationNoise, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'StationaryLock_Auto_RB
        '
        Me.StationaryLock_Auto_RB.AutoSize = True
        Me.StationaryLock_Auto_RB.BackColor = System.Drawing.Color.Transparent
        Me.StationaryLock_Auto_RB.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.StationaryLock_Auto_RB.Location = New System.Drawing.Point(12, 49)
        Me.StationaryLock_Auto_RB.Name = "StationaryLock_Auto_RB"
        Me.StationaryLock_Auto_RB.Size = New System.Drawing.Size(89, 17)
        Me.StationaryLock_Auto_RB.TabIndex = 19
        Me.StationaryLock_Auto_RB.TabStop = True
        Me.StationaryLock_Auto_RB.Text = "Auto by zoom"
        Me.StationaryLock_Auto_RB.UseVisualStyleBackColor = False
        '
        'StationaryLock_Enabled_RB
        '
        Me.StationaryLock_Enabled_RB.AutoSize = True
        Me.StationaryLock_Enabled_RB.BackColor = System.Drawing.Color.Transparent
        Me.StationaryLock_Enabled_RB.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.StationaryLock_Enabled_RB.Location = New System.Drawing.Point(12, 3)
        Me.StationaryLock_Enabled_RB.Name = "StationaryLock_Enabled_RB"
        Me.StationaryLock_Enabled_RB.Size = New System.Drawing.Size(64, 17)
        Me.StationaryLock_Enabled_RB.TabIndex = 18
        Me.StationaryLock_Enabled_RB.TabStop = True
        Me.StationaryLock_Enabled_RB.Text = "Enabled"
        Me.StationaryLock_Enabled_RB.UseVisualStyleBackColor = False
        '
        'StationaryLock_Disabled_RB
        '
        Me.StationaryLock_Disabled_RB.AutoSize = True
        Me.StationaryLock_Disabled_RB.BackColor = System.Drawing.Color.Transparent
        Me.StationaryLock_Disabled_RB.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.StationaryLock_Disabled_RB.Location = New System.Drawing.Point(12, 26)
        Me.StationaryLock_Disabled_RB.Name = "StationaryLock_Disabled_RB"
        Me.StationaryLock_Disabled_RB.Size = New System.Drawing.Size(66, 17)
        Me.StationaryLock_Disabled_RB.TabIndex = 17
        Me.StationaryLock_Disabled_RB.TabStop = True
        Me.StationaryLock_Disabled_RB.Text = "Disabled"
        Me.StationaryLock_Disabled_RB.UseVisualStyleBackColor = False
        '
        'SystemUnits_Label
        '
        Me.SystemUnits_Label.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SystemUnits_Label.AutoSize = True
        Me.SystemUnits_Label.BackColor = System.Drawing.Color.Transparent
        Me.SystemUnits_Label.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.SystemUnits_Label.Location = New System.Drawing.Point(232, 7)
        Me.SystemUnits_Label.Name = "SystemUnits_Label"
        Me.SystemUnits_Label.Size = New System.Drawing.Size(43, 13)
        Me.SystemUnits_Label.TabIndex = 16
        Me.SystemUnits_Label.Text = "<Units>"
        '
        'Label13
        '
        Me.Label13.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label13.Location = New System.Drawing.Point(230, 26)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(47, 13)
        Me.Label13.TabIndex = 15
        Me.Label13.Text = "Degrees"
        '
        'StationaryLock_OnBelow_CB
        '
        Me.StationaryLock_OnBelow_CB.AutoSize = True
        Me.StationaryLock_OnBelow_CB.BackColor = System.Drawing.Color.Transparent
        Me.StationaryLock_OnBelow_CB.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.StationaryLock_OnBelow_CB.Location = New System.Drawing.Point(33, 95)
        Me.StationaryLock_OnBelow_CB.Name = "StationaryLock_OnBelow_CB"
        Me.StationaryLock_OnBelow_CB.Size = New System.Drawing.Size(150, 17)
        Me.StationaryLock_OnBelow_CB.TabIndex = 5
        Me.StationaryLock_OnBelow_CB.Text = "Auto below encoder value"
        Me.StationaryLock_OnBelow_CB.UseVisualStyleBackColor = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label6.Location = New System.Drawing.Point(30, 73)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(64, 13)
        Me.Label6.TabIndex = 4
        Me.Label6.Text = "Zoom Value"
        '
        'Label12
        '
        Me.Label12.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label12.Location = New System.Drawing.Point(126, 47)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(46, 13)
        Me.Label12.TabIndex = 12
        Me.Label12.Text = "Lock to:"
        '
        'StationaryLock_Threshold_UD
        '
        '
        '
        '
        Me.StationaryLock_Threshold_UD.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.StationaryLock_Threshold_UD.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.StationaryLock_Threshold_UD.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.StationaryLock_Threshold_UD.Location = New System.Drawing.Point(97, 69)
        Me.StationaryLock_Threshold_UD.Name = "StationaryLock_Threshold_UD"
        Me.StationaryLock_Threshold_UD.ShowUpDown = True
        Me.StationaryLock_Threshold_UD.Size = New System.Drawing.Size(104, 20)
        Me.StationaryLock_Threshold_UD.TabIndex = 3
        '
        'Label11
        '
        Me.Label11.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label11.Location = New System.Drawing.Point(230, 47)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(65, 13)
        Me.Label11.TabIndex = 11
        Me.Label11.Text = "frames back"
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label3.Location = New System.Drawing.Point(117, 6)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(55, 13)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "XYZ Limit:"
        '
        'Lock_nFramesBack_UpDown
        '
        Me.Lock_nFramesBack_UpDown.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Lock_nFramesBack_UpDown.Location = New System.Drawing.Point(178, 45)
        Me.Lock_nFramesBack_UpDown.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.Lock_nFramesBack_UpDown.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.Lock_nFramesBack_UpDown.Name = "Lock_nFramesBack_UpDown"
        Me.Lock_nFramesBack_UpDown.Size = New System.Drawing.Size(47, 20)
        Me.Lock_nFramesBack_UpDown.TabIndex = 10
        Me.Lock_nFramesBack_UpDown.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label4.Location = New System.Drawing.Point(111, 25)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(61, 13)
        Me.Label4.TabIndex = 9
        Me.Label4.Text = "Angle Limit:"
        '
        'm_grpStationaryLock
        '
        Me.m_grpStationaryLock.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        '
        '
        Me.m_grpStationaryLock.CanvasColor = System.Drawing.SystemColors.Control
        Me.m_grpStationaryLock.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.m_grpStationaryLock.Controls.Add(Me.StationaryLock_Auto_RB)
        Me.m_grpStationaryLock.Controls.Add(Me.StationaryLock_Disabled_RB)
        Me.m_grpStationaryLock.Controls.Add(Me.StationaryLock_Enabled_RB)
        Me.m_grpStationaryLock.Controls.Add(Me.Label4)
        Me.m_grpStationaryLock.Controls.Add(Me.Lock_nFramesBack_UpDown)
        Me.m_grpStationaryLock.Controls.Add(Me.SystemUnits_Label)
        Me.m_grpStationaryLock.Controls.Add(Me.Label3)
        Me.m_grpStationaryLock.Controls.Add(Me.Label13)
        Me.m_grpStationaryLock.Controls.Add(Me.Label11)
        Me.m_grpStationaryLock.Controls.Add(Me.StationaryLock_OnBelow_CB)
        Me.m_grpStationaryLock.Controls.Add(Me.StationaryLock_Threshold_UD)
        Me.m_grpStationaryLock.Controls.Add(Me.AngleLimit_MyTextEdit)
        Me.m_grpStationaryLock.Controls.Add(Me.Label12)
        Me.m_grpStationaryLock.Controls.Add(Me.Label6)
        Me.m_grpStationaryLock.Controls.Add(Me.XYZLimit_MyTextEdit)
        Me.m_grpStationaryLock.DisabledBackColor = System.Drawing.Color.Empty
        Me.m_grpStationaryLock.Location = New System.Drawing.Point(3, 86)
        Me.m_grpStationaryLock.Name = "m_grpStationaryLock"
        Me.m_grpStationaryLock.Size = New System.Drawing.Size(304, 135)
        '
        '
        '
        Me.m_grpStationaryLock.Style.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.m_grpStationaryLock.Style.BackColorGradientAngle = 90
        Me.m_grpStationaryLock.Style.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.m_grpStationaryLock.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.m_grpStationaryLock.Style.BorderBottomWidth = 1
        Me.m_grpStationaryLock.Style.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.m_grpStationaryLock.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.m_grpStationaryLock.Style.BorderLeftWidth = 1
        Me.m_grpStationaryLock.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.m_grpStationaryLock.Style.BorderRightWidth = 1
        Me.m_grpStationaryLock.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.m_grpStationaryLock.Style.BorderTopWidth = 1
        Me.m_grpStationaryLock.Style.CornerDiameter = 4
        Me.m_grpStationaryLock.Style.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        Me.m_grpStationaryLock.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.m_grpStationaryLock.Style.TextColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.m_grpStationaryLock.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        '
        '
        '
        Me.m_grpStationaryLock.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.m_grpStationaryLock.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.m_grpStationaryLock.TabIndex = 25
        Me.m_grpStationaryLock.Text = "Stationary Lock Settings"
        '
        'AngleLimit_MyTextEdit
        '
        Me.AngleLimit_MyTextEdit.Alignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.AngleLimit_MyTextEdit.AllowEmpty = False
        Me.AngleLimit_MyTextEdit.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.AngleLimit_MyTextEdit.BackColor = System.Drawing.SystemColors.Window
        Me.AngleLimit_MyTextEdit.BackColorOle = -2147483643
        Me.AngleLimit_MyTextEdit.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.AngleLimit_MyTextEdit.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.AngleLimit_MyTextEdit.FontSize = 8.0!
        Me.AngleLimit_MyTextEdit.Location = New System.Drawing.Point(178, 22)
        Me.AngleLimit_MyTextEdit.Margin = New System.Windows.Forms.Padding(0)
        Me.AngleLimit_MyTextEdit.MinDigits = 1
        Me.AngleLimit_MyTextEdit.Name = "AngleLimit_MyTextEdit"
        Me.AngleLimit_MyTextEdit.Size = New System.Drawing.Size(47, 20)
        Me.AngleLimit_MyTextEdit.TabIndex = 14
        Me.AngleLimit_MyTextEdit.Type = coRTex.MyTextEdit.DataType.Type_String
        '
        'XYZLimit_MyTextEdit
        '
        Me.XYZLimit_MyTextEdit.Alignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.XYZLimit_MyTextEdit.AllowEmpty = False
        Me.XYZLimit_MyTextEdit.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.XYZLimit_MyTextEdit.BackColor = System.Drawing.SystemColors.Window
        Me.XYZLimit_MyTextEdit.BackColorOle = -2147483643
        Me.XYZLimit_MyTextEdit.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.XYZLimit_MyTextEdit.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.XYZLimit_MyTextEdit.FontSize = 8.0!
        Me.XYZLimit_MyTextEdit.Location = New System.Drawing.Point(178, 3)
        Me.XYZLimit_MyTextEdit.Margin = New System.Windows.Forms.Padding(0)
        Me.XYZLimit_MyTextEdit.MinDigits = 1
        Me.XYZLimit_MyTextEdit.Name = "XYZLimit_MyTextEdit"
        Me.XYZLimit_MyTextEdit.Size = New System.Drawing.Size(47, 20)
        Me.XYZLimit_MyTextEdit.TabIndex = 13
        Me.XYZLimit_MyTextEdit.Type = coRTex.MyTextEdit.DataType.Type_String
        '
        'm_grpObjectTrackingSettings
        '
        Me.m_grpObjectTrackingSettings.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        '
        '
        Me.m_grpObjectTrackingSettings.CanvasColor = System.Drawing.SystemColors.Control
        Me.m_grpObjectTrackingSettings.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.m_grpObjectTrackingSettings.Controls.Add(Me.m_txdResidualYellow)
        Me.m_grpObjectTrackingSettings.Controls.Add(Me.m_txtResidualRed)
        Me.m_grpObjectTrackingSettings.Controls.Add(Me.Label7)
        Me.m_grpObjectTrackingSettings.Controls.Add(Me.Label1)
        Me.m_grpObjectTrackingSettings.DisabledBackColor = System.Drawing.Color.Empty
        Me.m_grpObjectTrackingSettings.Location = New System.Drawing.Point(3, 3)
        Me.m_grpObjectTrackingSettings.Name = "m_grpObjectTrackingSettings"
        Me.m_grpObjectTrackingSettings.Size = New System.Drawing.Size(304, 77)
        '
        '
        '
        Me.m_grpObjectTrackingSettings.Style.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.m_grpObjectTrackingSettings.Style.BackColorGradientAngle = 90
        Me.m_grpObjectTrackingSettings.Style.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.m_grpObjectTrackingSettings.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.m_grpObjectTrackingSettings.Style.BorderBottomWidth = 1
        Me.m_grpObjectTrackingSettings.Style.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.m_grpObjectTrackingSettings.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.m_grpObjectTrackingSettings.Style.BorderLeftWidth = 1
        Me.m_grpObjectTrackingSettings.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.m_grpObjectTrackingSettings.Style.BorderRightWidth = 1
        Me.m_grpObjectTrackingSettings.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.m_grpObjectTrackingSettings.Style.BorderTopWidth = 1
        Me.m_grpObjectTrackingSettings.Style.CornerDiameter = 4
        Me.m_grpObjectTrackingSettings.Style.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        Me.m_grpObjectTrackingSettings.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.m_grpObjectTrackingSettings.Style.TextColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.m_grpObjectTrackingSettings.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        '
        '
        '
        Me.m_grpObjectTrackingSettings.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.m_grpObjectTrackingSettings.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.m_grpObjectTrackingSettings.TabIndex = 26
        Me.m_grpObjectTrackingSettings.Text = "Tracking Settings"
        '
        'm_txdResidualYellow
        '
        '
        '
        '
        Me.m_txdResidualYellow.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.m_txdResidualYellow.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.m_txdResidualYellow.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.m_txdResidualYellow.Increment = 0.01R
        Me.m_txdResidualYellow.Location = New System.Drawing.Point(111, 3)
        Me.m_txdResidualYellow.Name = "m_txdResidualYellow"
        Me.m_txdResidualYellow.ShowUpDown = True
        Me.m_txdResidualYellow.Size = New System.Drawing.Size(90, 20)
        Me.m_txdResidualYellow.TabIndex = 15
        Me.m_txdResidualYellow.Value = 1.1R
        '
        'm_txtResidualRed
        '
        '
        '
        '
        Me.m_txtResidualRed.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.m_txtResidualRed.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.m_txtResidualRed.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.m_txtResidualRed.Increment = 0.01R
        Me.m_txtResidualRed.Location = New System.Drawing.Point(111, 29)
        Me.m_txtResidualRed.Name = "m_txtResidualRed"
        Me.m_txtResidualRed.ShowUpDown = True
        Me.m_txtResidualRed.Size = New System.Drawing.Size(90, 20)
        Me.m_txtResidualRed.TabIndex = 13
        Me.m_txtResidualRed.Value = 1.25R
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Location = New System.Drawing.Point(7, 7)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(88, 13)
        Me.Label7.TabIndex = 16
        Me.Label7.Text = "Residual warning"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(14, 33)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(81, 13)
        Me.Label1.TabIndex = 14
        Me.Label1.Text = "Residual critical"
        '
        'm_grpCamTrakObjectSettings
        '
        Me.m_grpCamTrakObjectSettings.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        '
        '
        Me.m_grpCamTrakObjectSettings.CanvasColor = System.Drawing.SystemColors.Control
        Me.m_grpCamTrakObjectSettings.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.m_grpCamTrakObjectSettings.Controls.Add(Me.Label8)
        Me.m_grpCamTrakObjectSettings.Controls.Add(Me.m_txtRotationTestLength)
        Me.m_grpCamTrakObjectSettings.Controls.Add(Me.m_txtRotationNoise)
        Me.m_grpCamTrakObjectSettings.Controls.Add(Me.Label5)
        Me.m_grpCamTrakObjectSettings.DisabledBackColor = System.Drawing.Color.Empty
        Me.m_grpCamTrakObjectSettings.Location = New System.Drawing.Point(3, 227)
        Me.m_grpCamTrakObjectSettings.Name = "m_grpCamTrakObjectSettings"
        Me.m_grpCamTrakObjectSettings.Size = New System.Drawing.Size(304, 76)
        '
        '
        '
        Me.m_grpCamTrakObjectSettings.Style.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.m_grpCamTrakObjectSettings.Style.BackColorGradientAngle = 90
        Me.m_grpCamTrakObjectSettings.Style.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.m_grpCamTrakObjectSettings.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.m_grpCamTrakObjectSettings.Style.BorderBottomWidth = 1
        Me.m_grpCamTrakObjectSettings.Style.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.m_grpCamTrakObjectSettings.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.m_grpCamTrakObjectSettings.Style.BorderLeftWidth = 1
        Me.m_grpCamTrakObjectSettings.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.m_grpCamTrakObjectSettings.Style.BorderRightWidth = 1
        Me.m_grpCamTrakObjectSettings.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.m_grpCamTrakObjectSettings.Style.BorderTopWidth = 1
        Me.m_grpCamTrakObjectSettings.Style.CornerDiameter = 4
        Me.m_grpCamTrakObjectSettings.Style.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        Me.m_grpCamTrakObjectSettings.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.m_grpCamTrakObjectSettings.Style.TextColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.m_grpCamTrakObjectSettings.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        '
        '
        '
        Me.m_grpCamTrakObjectSettings.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.m_grpCamTrakObjectSettings.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.m_grpCamTrakObjectSettings.TabIndex = 27
        Me.m_grpCamTrakObjectSettings.Text = "Kite Check Settings"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Location = New System.Drawing.Point(3, 33)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(98, 13)
        Me.Label8.TabIndex = 10
        Me.Label8.Text = "Rot test length (ms)"
        '
        'm_txtRotationTestLength
        '
        '
        '
        '
        Me.m_txtRotationTestLength.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.m_txtRotationTestLength.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.m_txtRotationTestLength.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.m_txtRotationTestLength.Increment = 250
        Me.m_txtRotationTestLength.Location = New System.Drawing.Point(107, 29)
        Me.m_txtRotationTestLength.Name = "m_txtRotationTestLength"
        Me.m_txtRotationTestLength.ShowUpDown = True
        Me.m_txtRotationTestLength.Size = New System.Drawing.Size(90, 20)
        Me.m_txtRotationTestLength.TabIndex = 9
        Me.m_txtRotationTestLength.Value = 5000
        '
        'm_txtRotationNoise
        '
        '
        '
        '
        Me.m_txtRotationNoise.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.m_txtRotationNoise.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.m_txtRotationNoise.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.m_txtRotationNoise.Increment = 0.01R
        Me.m_txtRotationNoise.Location = New System.Drawing.Point(107, 7)
        Me.m_txtRotationNoise.Name = "m_txtRotationNoise"
        Me.m_txtRotationNoise.ShowUpDown = True
        Me.m_txtRotationNoise.Size = New System.Drawing.Size(90, 20)
        Me.m_txtRotationNoise.TabIndex = 7
        Me.m_txtRotationNoise.Value = 0.01R
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Location = New System.Drawing.Point(22, 7)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(79, 13)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "Rot noise (deg)"
        '
        'GroupPanel1
        '
        Me.GroupPanel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        '
        '
        Me.GroupPanel1.CanvasColor = System.Drawing.SystemColors.Control
        Me.GroupPanel1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.GroupPanel1.Controls.Add(Me.cb_ViewFromCamera)
        Me.GroupPanel1.DisabledBackColor = System.Drawing.Color.Empty
        Me.GroupPanel1.Location = New System.Drawing.Point(3, 309)
        Me.GroupPanel1.Name = "GroupPanel1"
        Me.GroupPanel1.Size = New System.Drawing.Size(304, 44)
        '
        '
        '
        Me.GroupPanel1.Style.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.GroupPanel1.Style.BackColorGradientAngle = 90
        Me.GroupPanel1.Style.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.GroupPanel1.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel1.Style.BorderBottomWidth = 1
        Me.GroupPanel1.Style.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.GroupPanel1.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel1.Style.BorderLeftWidth = 1
        Me.GroupPanel1.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel1.Style.BorderRightWidth = 1
        Me.GroupPanel1.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel1.Style.BorderTopWidth = 1
        Me.GroupPanel1.Style.CornerDiameter = 4
        Me.GroupPanel1.Style.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        Me.GroupPanel1.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.GroupPanel1.Style.TextColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.GroupPanel1.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        '
        '
        '
        Me.GroupPanel1.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.GroupPanel1.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.GroupPanel1.TabIndex = 28
        Me.GroupPanel1.Text = "Render Options"
        '
        'cb_ViewFromCamera
        '
        Me.cb_ViewFromCamera.AutoSize = True
        Me.cb_ViewFromCamera.BackColor = System.Drawing.Color.Transparent
        Me.cb_ViewFromCamera.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cb_ViewFromCamera.Location = New System.Drawing.Point(12, 3)
        Me.cb_ViewFromCamera.Name = "cb_ViewFromCamera"
        Me.cb_ViewFromCamera.Size = New System.Drawing.Size(115, 17)
        Me.cb_ViewFromCamera.TabIndex = 15
        Me.cb_ViewFromCamera.Text = "Render Kite's View"
        Me.cb_ViewFromCamera.UseVisualStyleBackColor = False
        '
        'KiteControl_DiagnosticSettings
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Controls.Add(Me.GroupPanel1)
        Me.Controls.Add(Me.m_grpCamTrakObjectSettings)
        Me.Controls.Add(Me.m_grpObjectTrackingSettings)
        Me.Controls.Add(Me.m_grpStationaryLock)
        Me.Name = "KiteControl_DiagnosticSettings"
        Me.Size = New System.Drawing.Size(310, 356)
        CType(Me.StationaryLock_Threshold_UD, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Lock_nFramesBack_UpDown, System.ComponentModel.ISupportInitialize).EndInit()
        Me.m_grpStationaryLock.ResumeLayout(False)
        Me.m_grpStationaryLock.PerformLayout()
        Me.m_grpObjectTrackingSettings.ResumeLayout(False)
        Me.m_grpObjectTrackingSettings.PerformLayout()
        CType(Me.m_txdResidualYellow, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.m_txtResidualRed, System.ComponentModel.ISupportInitialize).EndInit()
        Me.m_grpCamTrakObjectSettings.ResumeLayout(False)
        Me.m_grpCamTrakObjectSettings.PerformLayout()
        CType(Me.m_txtRotationTestLength, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.m_txtRotationNoise, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupPanel1.ResumeLayout(False)
        Me.GroupPanel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents StationaryLock_Auto_RB As System.Windows.Forms.RadioButton
    Private WithEvents StationaryLock_Enabled_RB As System.Windows.Forms.RadioButton
    Private WithEvents StationaryLock_Disabled_RB As System.Windows.Forms.RadioButton
    Friend WithEvents SystemUnits_Label As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Private WithEvents StationaryLock_OnBelow_CB As System.Windows.Forms.CheckBox
    Friend WithEvents AngleLimit_MyTextEdit As MyTextEdit
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents XYZLimit_MyTextEdit As MyTextEdit
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Private WithEvents StationaryLock_Threshold_UD As DevComponents.Editors.IntegerInput
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Lock_nFramesBack_UpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Private WithEvents m_grpStationaryLock As DevComponents.DotNetBar.Controls.GroupPanel
    Private WithEvents m_grpObjectTrackingSettings As DevComponents.DotNetBar.Controls.GroupPanel
    Private WithEvents m_txdResidualYellow As DevComponents.Editors.DoubleInput
    Private WithEvents m_txtResidualRed As DevComponents.Editors.DoubleInput
    Private WithEvents Label7 As System.Windows.Forms.Label
    Private WithEvents Label1 As System.Windows.Forms.Label
    Private WithEvents m_grpCamTrakObjectSettings As DevComponents.DotNetBar.Controls.GroupPanel
    Private WithEvents Label8 As System.Windows.Forms.Label
    Private WithEvents m_txtRotationTestLength As DevComponents.Editors.IntegerInput
    Private WithEvents m_txtRotationNoise As DevComponents.Editors.DoubleInput
    Private WithEvents Label5 As System.Windows.Forms.Label
    Private WithEvents GroupPanel1 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents cb_ViewFromCamera As System.Windows.Forms.CheckBox
End Class
