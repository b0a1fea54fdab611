Partial Class KiteCal_Wizard
    Inherits coRTex.SmartForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim c_lblSetupSelFocusZoomSetup As System.Windows.Forms.Label
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(KiteCal_Wizard))
        Dim Label30 As System.Windows.Forms.Label
        Dim Label31 As System.Windows.Forms.Label
        Dim m_lblZoom As System.Windows.Forms.Label
        Dim m_lblFocus As System.Windows.Forms.Label
        Dim InitialSetupLabel As System.Windows.Forms.Label
        Me.RedoBase = New System.Windows.Forms.GroupBox()
        Me.lblFocusValue2 = New System.Windows.Forms.Label()
        Me.lblZoomValue2 = New System.Windows.Forms.Label()
        Me.lblRedoBase = New System.Windows.Forms.TextBox()
        Me.ChoicesPanel = New System.Windows.Forms.Panel()
        Me.m_rbAdjustOffsetsManually = New System.Windows.Forms.RadioButton()
        Me.m_rbResSlipped = New System.Windows.Forms.RadioButton()
        Me.m_rbInitial = New System.Windows.Forms.RadioButton()
        Me.m_rbCalibratePositions = New System.Windows.Forms.RadioButton()
        Me.m_rbUpdateStudioOffset = New System.Windows.Forms.RadioButton()
        Me.m_rbMovedOnCamera = New System.Windows.Forms.RadioButton()
        Me.m_lblWarning = New System.Windows.Forms.Label()
        Me.SetupOffsets = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.m_gbDefaultOffset = New System.Windows.Forms.GroupBox()
        Me.DefaultOffset_Reset = New System.Windows.Forms.Button()
        Me.DefaultOffset_Undo = New System.Windows.Forms.Button()
        Me.DefaultOffset_RX = New coRTex.MyTextEdit()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.DefaultOffset_Z = New coRTex.MyTextEdit()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.DefaultOffset_RZ = New coRTex.MyTextEdit()
        Me.DefaultOffset_X = New coRTex.MyTextEdit()
        Me.DefaultOffset_Y = New coRTex.MyTextEdit()
        Me.DefaultOffset_RY = New coRTex.MyTextEdit()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.m_gbStudioOffset = New System.Windows.Forms.GroupBox()
        Me.StudioOffset_Reset = New System.Windows.Forms.Button()
        Me.StudioOffset_Undo = New System.Windows.Forms.Button()
        Me.StudioOffset_RX = New coRTex.MyTextEdit()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.StudioOffset_Z = New coRTex.MyTextEdit()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.StudioOffset_RZ = New coRTex.MyTextEdit()
        Me.StudioOffset_X = New coRTex.MyTextEdit()
        Me.StudioOffset_Y = New coRTex.MyTextEdit()
        Me.StudioOffset_RY = New coRTex.MyTextEdit()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.m_gbBaseOffset = New System.Windows.Forms.GroupBox()
        Me.CameraOffset_Reset = New System.Windows.Forms.Button()
        Me.CameraOffset_Undo = New System.Windows.Forms.Button()
        Me.BaseOffset_RX = New coRTex.MyTextEdit()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.BaseOffset_Z = New coRTex.MyTextEdit()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.BaseOffset_RZ = New coRTex.MyTextEdit()
        Me.BaseOffset_X = New coRTex.MyTextEdit()
        Me.BaseOffset_Y = New coRTex.MyTextEdit()
        Me.BaseOffset_RY = New coRTex.MyTextEdit()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.SetupLFrame = New System.Windows.Forms.GroupBox()
        Me.rbLarge = New System.Windows.Forms.RadioButton()
        Me.rbSmall = New System.Windows.Forms.RadioButton()
        Me.txtTFrameM2X = New coRTex.MyTextEdit()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.txtTFrameM1X = New coRTex.MyTextEdit()
        Me.txtTFrameM4Y = New coRTex.MyTextEdit()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtTFrameM2Y = New coRTex.MyTextEdit()
        Me.txtTFrameM1Y = New coRTex.MyTextEdit()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.txtTFrameM3Y = New coRTex.MyTextEdit()
        Me.txtTFrameM4Z = New coRTex.MyTextEdit()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtTFrameM3Z = New coRTex.MyTextEdit()
        Me.txtTFrameM3X = New coRTex.MyTextEdit()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.txtTFrameM2Z = New coRTex.MyTextEdit()
        Me.txtTFrameM4X = New coRTex.MyTextEdit()
        Me.txtTFrameM1Z = New coRTex.MyTextEdit()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Thresholds_GroupBox = New System.Windows.Forms.GroupBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.MaxSaturation_TB = New coRTex.MyTextEdit()
        Me.IncludeWhitePixels_CB = New System.Windows.Forms.CheckBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.MinWhiteRGB_TB = New coRTex.MyTextEdit()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.MinHue_TB = New coRTex.MyTextEdit()
        Me.MinVal_lbl = New System.Windows.Forms.Label()
        Me.Satuaration_lbl = New System.Windows.Forms.Label()
        Me.MinValue_TB = New coRTex.MyTextEdit()
        Me.MinSaturation_TB = New coRTex.MyTextEdit()
        Me.MaxHue_TB = New coRTex.MyTextEdit()
        Me.HueRange_lbl = New System.Windows.Forms.Label()
        Me.pnlOptions = New System.Windows.Forms.Panel()
        Me.ColorCentroidParameter_Button = New System.Windows.Forms.Button()
        Me.cbAutoRecord = New System.Windows.Forms.CheckBox()
        Me.IdealLens_CheckBox = New System.Windows.Forms.CheckBox()
        Me.ManualID_CheckBox = New System.Windows.Forms.CheckBox()
        Me.SelectFocusZoom = New System.Windows.Forms.GroupBox()
        Me.lblNumCalibrated2 = New System.Windows.Forms.Label()
        Me.CalGrid = New coRTex.CamTrackCalGrid()
        Me.lblFocusValue1 = New System.Windows.Forms.Label()
        Me.lblZoomValue1 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Finish = New System.Windows.Forms.GroupBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.rbCorrectVideo = New System.Windows.Forms.RadioButton()
        Me.rbDistortGraphics = New System.Windows.Forms.RadioButton()
        Me.rbNoDistortion = New System.Windows.Forms.RadioButton()
        Me.CamTrakPOV_CheckBox = New System.Windows.Forms.CheckBox()
        Me.Finish_TextBox = New System.Windows.Forms.TextBox()
        Me.CollectData = New System.Windows.Forms.GroupBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.NumberOfFrames_txt = New System.Windows.Forms.Label()
        Me.lblCurFocusZoom = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblCurFocus2ID = New System.Windows.Forms.Label()
        Me.AvgResidual_txt = New System.Windows.Forms.Label()
        Me.ManuallyID_TextBox = New System.Windows.Forms.TextBox()
        Me.btnColor = New System.Windows.Forms.Button()
        Me.DeleteFrame_Btn = New System.Windows.Forms.Button()
        Me.AddFrame_Btn = New System.Windows.Forms.Button()
        Me.AddFrames_TextBox = New System.Windows.Forms.TextBox()
        Me.InitialSetup = New System.Windows.Forms.GroupBox()
        Me.lblChooseStudio = New System.Windows.Forms.Label()
        Me.ComboBoxStudioCamera = New System.Windows.Forms.ComboBox()
        Me.btnDeleteTable = New System.Windows.Forms.Button()
        Me.lblKiteSetup = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.lblNumCalibrated1 = New System.Windows.Forms.Label()
        Me.ComboBoxEncoder = New System.Windows.Forms.ComboBox()
        Me.Cancel_Btn = New System.Windows.Forms.Button()
        Me.Prev_Btn = New System.Windows.Forms.Button()
        Me.Next_Btn = New System.Windows.Forms.Button()
        c_lblSetupSelFocusZoomSetup = New System.Windows.Forms.Label()
        Label30 = New System.Windows.Forms.Label()
        Label31 = New System.Windows.Forms.Label()
        m_lblZoom = New System.Windows.Forms.Label()
        m_lblFocus = New System.Windows.Forms.Label()
        InitialSetupLabel = New System.Windows.Forms.Label()
        Me.RedoBase.SuspendLayout()
        Me.ChoicesPanel.SuspendLayout()
        Me.SetupOffsets.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.m_gbDefaultOffset.SuspendLayout()
        Me.m_gbStudioOffset.SuspendLayout()
        Me.m_gbBaseOffset.SuspendLayout()
        Me.SetupLFrame.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Thresholds_GroupBox.SuspendLayout()
        Me.pnlOptions.SuspendLayout()
        Me.SelectFocusZoom.SuspendLayout()
        Me.Finish.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.CollectData.SuspendLayout()
        Me.InitialSetup.SuspendLayout()
        Me.SuspendLayout()
        '
        'c_lblSetupSelFocusZoomSetup
        '
        resources.ApplyResources(c_lblSetupSelFocusZoomSetup, "Label35")
        c_lblSetupSelFocusZoomSetup.Name = "Label35"
        '
        'Label30
        '
        resources.ApplyResources(Label30, "Label30")
        Label30.Name = "Label30"
        '
        'Label31
        '
        resources.ApplyResources(Label31, "Label31")
        Label31.Name = "Label31"
        '
        'm_lblZoom
        '
        resources.ApplyResources(m_lblZoom, "lblZoom")
        m_lblZoom.Name = "lblZoom"
        '
        'm_lblFocus
        '
        resources.ApplyResources(m_lblFocus, "lblFocus")
        m_lblFocus.Name = "lblFocus"
        '
        'InitialSetupLabel
        '
        resources.ApplyResources(InitialSetupLabel, "Label8")
        InitialSetupLabel.Name = "Label8"
        '
        'RedoBase
        '
        Me.RedoBase.Controls.Add(c_lblSetupSelFocusZoomSetup)
        Me.RedoBase.Controls.Add(Me.lblFocusValue2)
        Me.RedoBase.Controls.Add(Me.lblZoomValue2)
        Me.RedoBase.Controls.Add(Label30)
        Me.RedoBase.Controls.Add(Label31)
        Me.RedoBase.Controls.Add(Me.lblRedoBase)
        resources.ApplyResources(Me.RedoBase, "RedoBase")
        Me.RedoBase.Name = "RedoBase"
        Me.RedoBase.TabStop = False
        '
        'lblFocusValue2
        '
        Me.lblFocusValue2.BackColor = System.Drawing.SystemColors.Control
        Me.lblFocusValue2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblFocusValue2.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        resources.ApplyResources(Me.lblFocusValue2, "lblFocusValue2")
        Me.lblFocusValue2.Name = "lblFocusValue2"
        '
        'lblZoomValue2
        '
        Me.lblZoomValue2.BackColor = System.Drawing.SystemColors.Control
        Me.lblZoomValue2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblZoomValue2.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        resources.ApplyResources(Me.lblZoomValue2, "lblZoomValue2")
        Me.lblZoomValue2.Name = "lblZoomValue2"
        '
        'lblRedoBase
        '
        Me.lblRedoBase.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.lblRedoBase, "lblRedoBase")
        Me.lblRedoBase.Name = "lblRedoBase"
        Me.lblRedoBase.ReadOnly = True
        '
        'ChoicesPanel
        '
        Me.ChoicesPanel.Controls.Add(Me.m_rbAdjustOffsetsManually)
        Me.ChoicesPanel.Controls.Add(Me.m_rbResSlipped)
        Me.ChoicesPanel.Controls.Add(Me.m_rbInitial)
        Me.ChoicesPanel.Controls.Add(Me.m_rbCalibratePositions)
        Me.ChoicesPanel.Controls.Add(Me.m_rbUpdateStudioOffset)
        Me.ChoicesPanel.Controls.Add(Me.m_rbMovedOnCamera)
        Me.ChoicesPanel.Controls.Add(Me.m_lblWarning)
        resources.ApplyResources(Me.ChoicesPanel, "ChoicesPanel")
        Me.ChoicesPanel.Name = "ChoicesPanel"
        '
        'm_rbAdjustOffsetsManually
        '
        resources.ApplyResources(Me.m_rbAdjustOffsetsManually, "m_rbAdjustOffsetsManually")
        Me.m_rbAdjustOffsetsManually.Name = "m_rbAdjustOffsetsManually"
        Me.m_rbAdjustOffsetsManually.TabStop = True
        Me.m_rbAdjustOffsetsManually.UseVisualStyleBackColor = True
        '
        'm_rbResSlipped
        '
        resources.ApplyResources(Me.m_rbResSlipped, "m_rbResSlipped")
        Me.m_rbResSlipped.Name = "m_rbResSlipped"
        Me.m_rbResSlipped.TabStop = True
        Me.m_rbResSlipped.UseVisualStyleBackColor = True
        '
        'm_rbInitial
        '
        resources.ApplyResources(Me.m_rbInitial, "m_rbInitial")
        Me.m_rbInitial.Name = "m_rbInitial"
        Me.m_rbInitial.TabStop = True
        Me.m_rbInitial.UseVisualStyleBackColor = True
        '
        'm_rbCalibratePositions
        '
        resources.ApplyResources(Me.m_rbCalibratePositions, "m_rbCalibratePositions")
        Me.m_rbCalibratePositions.Name = "m_rbCalibratePositions"
        Me.m_rbCalibratePositions.TabStop = True
        Me.m_rbCalibratePositions.UseVisualStyleBackColor = True
        '
        'm_rbUpdateStudioOffset
        '
        resources.ApplyResources(Me.m_rbUpdateStudioOffset, "m_rbUpdateStudioOffset")
        Me.m_rbUpdateStudioOffset.Name = "m_rbUpdateStudioOffset"
        Me.m_rbUpdateStudioOffset.TabStop = True
        Me.m_rbUpdateStudioOffset.UseVisualStyleBackColor = True
        '
        'm_rbMovedOnCamera
        '
        resources.ApplyResources(Me.m_rbMovedOnCamera, "m_rbMovedOnCamera")
        Me.m_rbMovedOnCamera.Name = "m_rbMovedOnCamera"
        Me.m_rbMovedOnCamera.TabStop = True
        Me.m_rbMovedOnCamera.UseVisualStyleBackColor = True
        '
        'm_lblWarning
        '
        resources.ApplyResources(Me.m_lblWarning, "m_lblWarning")
        Me.m_lblWarning.Name = "m_lblWarning"
        '
        'SetupOffsets
        '
        Me.SetupOffsets.Controls.Add(Me.TableLayoutPanel1)
        resources.ApplyResources(Me.SetupOffsets, "SetupOffsets")
        Me.SetupOffsets.Name = "SetupOffsets"
        Me.SetupOffsets.TabStop = False
        '
        'TableLayoutPanel1
        '
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.m_gbDefaultOffset, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.m_gbStudioOffset, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.m_gbBaseOffset, 0, 1)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'm_gbDefaultOffset
        '
        Me.m_gbDefaultOffset.Controls.Add(Me.DefaultOffset_Reset)
        Me.m_gbDefaultOffset.Controls.Add(Me.DefaultOffset_Undo)
        Me.m_gbDefaultOffset.Controls.Add(Me.DefaultOffset_RX)
        Me.m_gbDefaultOffset.Controls.Add(Me.Label22)
        Me.m_gbDefaultOffset.Controls.Add(Me.Label23)
        Me.m_gbDefaultOffset.Controls.Add(Me.Label24)
        Me.m_gbDefaultOffset.Controls.Add(Me.DefaultOffset_Z)
        Me.m_gbDefaultOffset.Controls.Add(Me.Label25)
        Me.m_gbDefaultOffset.Controls.Add(Me.Label26)
        Me.m_gbDefaultOffset.Controls.Add(Me.DefaultOffset_RZ)
        Me.m_gbDefaultOffset.Controls.Add(Me.DefaultOffset_X)
        Me.m_gbDefaultOffset.Controls.Add(Me.DefaultOffset_Y)
        Me.m_gbDefaultOffset.Controls.Add(Me.DefaultOffset_RY)
        Me.m_gbDefaultOffset.Controls.Add(Me.Label27)
        resources.ApplyResources(Me.m_gbDefaultOffset, "m_gbDefaultOffset")
        Me.m_gbDefaultOffset.Name = "m_gbDefaultOffset"
        Me.m_gbDefaultOffset.TabStop = False
        '
        'DefaultOffset_Reset
        '
        resources.ApplyResources(Me.DefaultOffset_Reset, "DefaultOffset_Reset")
        Me.DefaultOffset_Reset.Name = "DefaultOffset_Reset"
        Me.DefaultOffset_Reset.UseVisualStyleBackColor = True
        '
        'DefaultOffset_Undo
        '
        resources.ApplyResources(Me.DefaultOffset_Undo, "DefaultOffset_Undo")
        Me.DefaultOffset_Undo.Name = "DefaultOffset_Undo"
        Me.DefaultOffset_Undo.UseVisualStyleBackColor = True
        '
        'DefaultOffset_RX
        '
        Me.DefaultOffset_RX.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.DefaultOffset_RX.AllowEmpty = False
        Me.DefaultOffset_RX.BackColor = System.Drawing.Color.WhiteSmoke
        Me.DefaultOffset_RX.BackColorOle = 16119285
        Me.DefaultOffset_RX.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.DefaultOffset_RX, "DefaultOffset_RX")
        Me.DefaultOffset_RX.FontSize = 8.0!
        Me.DefaultOffset_RX.MinDigits = 1
        Me.DefaultOffset_RX.Name = "DefaultOffset_RX"
        Me.DefaultOffset_RX.Type = coRTex.MyTextEdit.DataType.Type_Single
        '
        'Label22
        '
        resources.ApplyResources(Me.Label22, "Label22")
        Me.Label22.Name = "Label22"
        '
        'Label23
        '
        resources.ApplyResources(Me.Label23, "Label23")
        Me.Label23.Name = "Label23"
        '
        'Label24
        '
        resources.ApplyResources(Me.Label24, "Label24")
        Me.Label24.Name = "Label24"
        '
        'DefaultOffset_Z
        '
        Me.DefaultOffset_Z.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.DefaultOffset_Z.AllowEmpty = False
        Me.DefaultOffset_Z.BackColor = System.Drawing.Color.WhiteSmoke
        Me.DefaultOffset_Z.BackColorOle = 16119285
        Me.DefaultOffset_Z.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.DefaultOffset_Z, "DefaultOffset_Z")
        Me.DefaultOffset_Z.FontSize = 8.0!
        Me.DefaultOffset_Z.MinDigits = 1
        Me.DefaultOffset_Z.Name = "DefaultOffset_Z"
        Me.DefaultOffset_Z.Type = coRTex.MyTextEdit.DataType.Type_Single
        '
        'Label25
        '
        resources.ApplyResources(Me.Label25, "Label25")
        Me.Label25.Name = "Label25"
        '
        'Label26
        '
        resources.ApplyResources(Me.Label26, "Label26")
        Me.Label26.Name = "Label26"
        '
        'DefaultOffset_RZ
        '
        Me.DefaultOffset_RZ.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.DefaultOffset_RZ.AllowEmpty = False
        Me.DefaultOffset_RZ.BackColor = System.Drawing.Color.WhiteSmoke
        Me.DefaultOffset_RZ.BackColorOle = 16119285
        Me.DefaultOffset_RZ.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.DefaultOffset_RZ, "DefaultOffset_RZ")
        Me.DefaultOffset_RZ.FontSize = 8.0!
        Me.DefaultOffset_RZ.MinDigits = 1
        Me.DefaultOffset_RZ.Name = "DefaultOffset_RZ"
        Me.DefaultOffset_RZ.Type = coRTex.MyTextEdit.DataType.Type_Single
        '
        'DefaultOffset_X
        '
        Me.DefaultOffset_X.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.DefaultOffset_X.AllowEmpty = False
        Me.DefaultOffset_X.BackColor = System.Drawing.Color.WhiteSmoke
        Me.DefaultOffset_X.BackColorOle = 16119285
        Me.DefaultOffset_X.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.DefaultOffset_X, "DefaultOffset_X")
        Me.DefaultOffset_X.FontSize = 8.0!
        Me.DefaultOffset_X.MinDigits = 1
        Me.DefaultOffset_X.Name = "DefaultOffset_X"
        Me.DefaultOffset_X.Type = coRTex.MyTextEdit.DataType.Type_Single
        '
        'DefaultOffset_Y
        '
        Me.DefaultOffset_Y.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.DefaultOffset_Y.AllowEmpty = False
        Me.DefaultOffset_Y.BackColor = System.Drawing.Color.WhiteSmoke
        Me.DefaultOffset_Y.BackColorOle = 16119285
        Me.DefaultOffset_Y.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.DefaultOffset_Y, "DefaultOffset_Y")
        Me.DefaultOffset_Y.FontSize = 8.0!
        Me.DefaultOffset_Y.MinDigits = 1
        Me.DefaultOffset_Y.Name = "DefaultOffset_Y"
        Me.DefaultOffset_Y.Type = coRTex.MyTextEdit.DataType.Type_Single
        '
        'DefaultOffset_RY
        '
        Me.DefaultOffset_RY.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.DefaultOffset_RY.AllowEmpty = False
        Me.DefaultOffset_RY.BackColor = System.Drawing.Color.WhiteSmoke
        Me.DefaultOffset_RY.BackColorOle = 16119285
        Me.DefaultOffset_RY.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.DefaultOffset_RY, "DefaultOffset_RY")
        Me.DefaultOffset_RY.FontSize = 8.0!
        Me.DefaultOffset_RY.MinDigits = 1
        Me.DefaultOffset_RY.Name = "DefaultOffset_RY"
        Me.DefaultOffset_RY.Type = coRTex.MyTextEdit.DataType.Type_Single
        '
        'Label27
        '
        resources.ApplyResources(Me.Label27, "Label27")
        Me.Label27.Name = "Label27"
        '
        'm_gbStudioOffset
        '
        Me.m_gbStudioOffset.Controls.Add(Me.StudioOffset_Reset)
        Me.m_gbStudioOffset.Controls.Add(Me.StudioOffset_Undo)
        Me.m_gbStudioOffset.Controls.Add(Me.StudioOffset_RX)
        Me.m_gbStudioOffset.Controls.Add(Me.Label7)
        Me.m_gbStudioOffset.Controls.Add(Me.Label10)
        Me.m_gbStudioOffset.Controls.Add(Me.Label11)
        Me.m_gbStudioOffset.Controls.Add(Me.StudioOffset_Z)
        Me.m_gbStudioOffset.Controls.Add(Me.Label12)
        Me.m_gbStudioOffset.Controls.Add(Me.Label13)
        Me.m_gbStudioOffset.Controls.Add(Me.StudioOffset_RZ)
        Me.m_gbStudioOffset.Controls.Add(Me.StudioOffset_X)
        Me.m_gbStudioOffset.Controls.Add(Me.StudioOffset_Y)
        Me.m_gbStudioOffset.Controls.Add(Me.StudioOffset_RY)
        Me.m_gbStudioOffset.Controls.Add(Me.Label14)
        resources.ApplyResources(Me.m_gbStudioOffset, "m_gbStudioOffset")
        Me.m_gbStudioOffset.Name = "m_gbStudioOffset"
        Me.m_gbStudioOffset.TabStop = False
        '
        'StudioOffset_Reset
        '
        resources.ApplyResources(Me.StudioOffset_Reset, "StudioOffset_Reset")
        Me.StudioOffset_Reset.Name = "StudioOffset_Reset"
        Me.StudioOffset_Reset.UseVisualStyleBackColor = True
        '
        'StudioOffset_Undo
        '
        resources.ApplyResources(Me.StudioOffset_Undo, "StudioOffset_Undo")
        Me.StudioOffset_Undo.Name = "StudioOffset_Undo"
        Me.StudioOffset_Undo.UseVisualStyleBackColor = True
        '
        'StudioOffset_RX
        '
        Me.StudioOffset_RX.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.StudioOffset_RX.AllowEmpty = False
        Me.StudioOffset_RX.BackColor = System.Drawing.Color.WhiteSmoke
        Me.StudioOffset_RX.BackColorOle = 16119285
        Me.StudioOffset_RX.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.StudioOffset_RX, "StudioOffset_RX")
        Me.StudioOffset_RX.FontSize = 8.0!
        Me.StudioOffset_RX.MinDigits = 1
        Me.StudioOffset_RX.Name = "StudioOffset_RX"
        Me.StudioOffset_RX.Type = coRTex.MyTextEdit.DataType.Type_Single
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        '
        'Label10
        '
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.Name = "Label10"
        '
        'Label11
        '
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.Name = "Label11"
        '
        'StudioOffset_Z
        '
        Me.StudioOffset_Z.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.StudioOffset_Z.AllowEmpty = False
        Me.StudioOffset_Z.BackColor = System.Drawing.Color.WhiteSmoke
        Me.StudioOffset_Z.BackColorOle = 16119285
        Me.StudioOffset_Z.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.StudioOffset_Z, "StudioOffset_Z")
        Me.StudioOffset_Z.FontSize = 8.0!
        Me.StudioOffset_Z.MinDigits = 1
        Me.StudioOffset_Z.Name = "StudioOffset_Z"
        Me.StudioOffset_Z.Type = coRTex.MyTextEdit.DataType.Type_Single
        '
        'Label12
        '
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.Name = "Label12"
        '
        'Label13
        '
        resources.ApplyResources(Me.Label13, "Label13")
        Me.Label13.Name = "Label13"
        '
        'StudioOffset_RZ
        '
        Me.StudioOffset_RZ.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.StudioOffset_RZ.AllowEmpty = False
        Me.StudioOffset_RZ.BackColor = System.Drawing.Color.WhiteSmoke
        Me.StudioOffset_RZ.BackColorOle = 16119285
        Me.StudioOffset_RZ.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.StudioOffset_RZ, "StudioOffset_RZ")
        Me.StudioOffset_RZ.FontSize = 8.0!
        Me.StudioOffset_RZ.MinDigits = 1
        Me.StudioOffset_RZ.Name = "StudioOffset_RZ"
        Me.StudioOffset_RZ.Type = coRTex.MyTextEdit.DataType.Type_Single
        '
        'StudioOffset_X
        '
        Me.StudioOffset_X.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.StudioOffset_X.AllowEmpty = False
        Me.StudioOffset_X.BackColor = System.Drawing.Color.WhiteSmoke
        Me.StudioOffset_X.BackColorOle = 16119285
        Me.StudioOffset_X.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.StudioOffset_X, "StudioOffset_X")
        Me.StudioOffset_X.FontSize = 8.0!
        Me.StudioOffset_X.MinDigits = 1
        Me.StudioOffset_X.Name = "StudioOffset_X"
        Me.StudioOffset_X.Type = coRTex.MyTextEdit.DataType.Type_Single
        '
        'StudioOffset_Y
        '
        Me.StudioOffset_Y.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.StudioOffset_Y.AllowEmpty = False
        Me.StudioOffset_Y.BackColor = System.Drawing.Color.WhiteSmoke
        Me.StudioOffset_Y.BackColorOle = 16119285
        Me.StudioOffset_Y.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.StudioOffset_Y, "StudioOffset_Y")
        Me.StudioOffset_Y.FontSize = 8.0!
        Me.StudioOffset_Y.MinDigits = 1
        Me.StudioOffset_Y.Name = "StudioOffset_Y"
        Me.StudioOffset_Y.Type = coRTex.MyTextEdit.DataType.Type_Single
        '
        'StudioOffset_RY
        '
        Me.StudioOffset_RY.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.StudioOffset_RY.AllowEmpty = False
        Me.StudioOffset_RY.BackColor = System.Drawing.Color.WhiteSmoke
        Me.StudioOffset_RY.BackColorOle = 16119285
        Me.StudioOffset_RY.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.StudioOffset_RY, "StudioOffset_RY")
        Me.StudioOffset_RY.FontSize = 8.0!
        Me.StudioOffset_RY.MinDigits = 1
        Me.StudioOffset_RY.Name = "StudioOffset_RY"
        Me.StudioOffset_RY.Type = coRTex.MyTextEdit.DataType.Type_Single
        '
        'Label14
        '
        resources.ApplyResources(Me.Label14, "Label14")
        Me.Label14.Name = "Label14"
        '
        'm_gbBaseOffset
        '
        Me.m_gbBaseOffset.Controls.Add(Me.CameraOffset_Reset)
        Me.m_gbBaseOffset.Controls.Add(Me.CameraOffset_Undo)
        Me.m_gbBaseOffset.Controls.Add(Me.BaseOffset_RX)
        Me.m_gbBaseOffset.Controls.Add(Me.Label29)
        Me.m_gbBaseOffset.Controls.Add(Me.Label32)
        Me.m_gbBaseOffset.Controls.Add(Me.Label33)
        Me.m_gbBaseOffset.Controls.Add(Me.BaseOffset_Z)
        Me.m_gbBaseOffset.Controls.Add(Me.Label34)
        Me.m_gbBaseOffset.Controls.Add(Me.Label36)
        Me.m_gbBaseOffset.Controls.Add(Me.BaseOffset_RZ)
        Me.m_gbBaseOffset.Controls.Add(Me.BaseOffset_X)
        Me.m_gbBaseOffset.Controls.Add(Me.BaseOffset_Y)
        Me.m_gbBaseOffset.Controls.Add(Me.BaseOffset_RY)
        Me.m_gbBaseOffset.Controls.Add(Me.Label37)
        resources.ApplyResources(Me.m_gbBaseOffset, "m_gbBaseOffset")
        Me.m_gbBaseOffset.Name = "m_gbBaseOffset"
        Me.m_gbBaseOffset.TabStop = False
        '
        'CameraOffset_Reset
        '
        resources.ApplyResources(Me.CameraOffset_Reset, "CameraOffset_Reset")
        Me.CameraOffset_Reset.Name = "CameraOffset_Reset"
        Me.CameraOffset_Reset.UseVisualStyleBackColor = True
        '
        'CameraOffset_Undo
        '
        resources.ApplyResources(Me.CameraOffset_Undo, "CameraOffset_Undo")
        Me.CameraOffset_Undo.Name = "CameraOffset_Undo"
        Me.CameraOffset_Undo.UseVisualStyleBackColor = True
        '
        'BaseOffset_RX
        '
        Me.BaseOffset_RX.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.BaseOffset_RX.AllowEmpty = False
        Me.BaseOffset_RX.BackColor = System.Drawing.Color.WhiteSmoke
        Me.BaseOffset_RX.BackColorOle = 16119285
        Me.BaseOffset_RX.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.BaseOffset_RX, "BaseOffset_RX")
        Me.BaseOffset_RX.FontSize = 8.0!
        Me.BaseOffset_RX.MinDigits = 1
        Me.BaseOffset_RX.Name = "BaseOffset_RX"
        Me.BaseOffset_RX.Type = coRTex.MyTextEdit.DataType.Type_Single
        '
        'Label29
        '
        resources.ApplyResources(Me.Label29, "Label29")
        Me.Label29.Name = "Label29"
        '
        'Label32
        '
        resources.ApplyResources(Me.Label32, "Label32")
        Me.Label32.Name = "Label32"
        '
        'Label33
        '
        resources.ApplyResources(Me.Label33, "Label33")
        Me.Label33.Name = "Label33"
        '
        'BaseOffset_Z
        '
        Me.BaseOffset_Z.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.BaseOffset_Z.AllowEmpty = False
        Me.BaseOffset_Z.BackColor = System.Drawing.Color.WhiteSmoke
        Me.BaseOffset_Z.BackColorOle = 16119285
        Me.BaseOffset_Z.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.BaseOffset_Z, "BaseOffset_Z")
        Me.BaseOffset_Z.FontSize = 8.0!
        Me.BaseOffset_Z.MinDigits = 1
        Me.BaseOffset_Z.Name = "BaseOffset_Z"
        Me.BaseOffset_Z.Type = coRTex.MyTextEdit.DataType.Type_Single
        '
        'Label34
        '
        resources.ApplyResources(Me.Label34, "Label34")
        Me.Label34.Name = "Label34"
        '
        'Label36
        '
        resources.ApplyResources(Me.Label36, "Label36")
        Me.Label36.Name = "Label36"
        '
        'BaseOffset_RZ
        '
        Me.BaseOffset_RZ.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.BaseOffset_RZ.AllowEmpty = False
        Me.BaseOffset_RZ.BackColor = System.Drawing.Color.WhiteSmoke
        Me.BaseOffset_RZ.BackColorOle = 16119285
        Me.BaseOffset_RZ.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.BaseOffset_RZ, "BaseOffset_RZ")
        Me.BaseOffset_RZ.FontSize = 8.0!
        Me.BaseOffset_RZ.MinDigits = 1
        Me.BaseOffset_RZ.Name = "BaseOffset_RZ"
        Me.BaseOffset_RZ.Type = coRTex.MyTextEdit.DataType.Type_Single
        '
        'BaseOffset_X
        '
        Me.BaseOffset_X.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.BaseOffset_X.AllowEmpty = False
        Me.BaseOffset_X.BackColor = System.Drawing.Color.WhiteSmoke
        Me.BaseOffset_X.BackColorOle = 16119285
        Me.BaseOffset_X.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.BaseOffset_X, "BaseOffset_X")
        Me.BaseOffset_X.FontSize = 8.0!
        Me.BaseOffset_X.MinDigits = 1
        Me.BaseOffset_X.Name = "BaseOffset_X"
        Me.BaseOffset_X.Type = coRTex.MyTextEdit.DataType.Type_Single
        '
        'BaseOffset_Y
        '
        Me.BaseOffset_Y.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.BaseOffset_Y.AllowEmpty = False
        Me.BaseOffset_Y.BackColor = System.Drawing.Color.WhiteSmoke
        Me.BaseOffset_Y.BackColorOle = 16119285
        Me.BaseOffset_Y.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.BaseOffset_Y, "BaseOffset_Y")
        Me.BaseOffset_Y.FontSize = 8.0!
        Me.BaseOffset_Y.MinDigits = 1
        Me.BaseOffset_Y.Name = "BaseOffset_Y"
        Me.BaseOffset_Y.Type = coRTex.MyTextEdit.DataType.Type_Single
        '
        'BaseOffset_RY
        '
        Me.BaseOffset_RY.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.BaseOffset_RY.AllowEmpty = False
        Me.BaseOffset_RY.BackColor = System.Drawing.Color.WhiteSmoke
        Me.BaseOffset_RY.BackColorOle = 16119285
        Me.BaseOffset_RY.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.BaseOffset_RY, "BaseOffset_RY")
        Me.BaseOffset_RY.FontSize = 8.0!
        Me.BaseOffset_RY.MinDigits = 1
        Me.BaseOffset_RY.Name = "BaseOffset_RY"
        Me.BaseOffset_RY.Type = coRTex.MyTextEdit.DataType.Type_Single
        '
        'Label37
        '
        resources.ApplyResources(Me.Label37, "Label37")
        Me.Label37.Name = "Label37"
        '
        'SetupLFrame
        '
        Me.SetupLFrame.Controls.Add(Me.rbLarge)
        Me.SetupLFrame.Controls.Add(Me.rbSmall)
        Me.SetupLFrame.Controls.Add(Me.txtTFrameM2X)
        Me.SetupLFrame.Controls.Add(Me.PictureBox1)
        Me.SetupLFrame.Controls.Add(Me.Label21)
        Me.SetupLFrame.Controls.Add(Me.txtTFrameM1X)
        Me.SetupLFrame.Controls.Add(Me.txtTFrameM4Y)
        Me.SetupLFrame.Controls.Add(Me.Label15)
        Me.SetupLFrame.Controls.Add(Me.txtTFrameM2Y)
        Me.SetupLFrame.Controls.Add(Me.txtTFrameM1Y)
        Me.SetupLFrame.Controls.Add(Me.Label20)
        Me.SetupLFrame.Controls.Add(Me.txtTFrameM3Y)
        Me.SetupLFrame.Controls.Add(Me.txtTFrameM4Z)
        Me.SetupLFrame.Controls.Add(Me.Label5)
        Me.SetupLFrame.Controls.Add(Me.txtTFrameM3Z)
        Me.SetupLFrame.Controls.Add(Me.txtTFrameM3X)
        Me.SetupLFrame.Controls.Add(Me.Label19)
        Me.SetupLFrame.Controls.Add(Me.txtTFrameM2Z)
        Me.SetupLFrame.Controls.Add(Me.txtTFrameM4X)
        Me.SetupLFrame.Controls.Add(Me.txtTFrameM1Z)
        Me.SetupLFrame.Controls.Add(Me.Label17)
        Me.SetupLFrame.Controls.Add(Me.Label18)
        resources.ApplyResources(Me.SetupLFrame, "SetupLFrame")
        Me.SetupLFrame.Name = "SetupLFrame"
        Me.SetupLFrame.TabStop = False
        '
        'rbLarge
        '
        resources.ApplyResources(Me.rbLarge, "rbLarge")
        Me.rbLarge.Checked = True
        Me.rbLarge.Name = "rbLarge"
        Me.rbLarge.TabStop = True
        Me.rbLarge.UseVisualStyleBackColor = True
        '
        'rbSmall
        '
        resources.ApplyResources(Me.rbSmall, "rbSmall")
        Me.rbSmall.Name = "rbSmall"
        Me.rbSmall.UseVisualStyleBackColor = True
        '
        'txtTFrameM2X
        '
        Me.txtTFrameM2X.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtTFrameM2X.AllowEmpty = False
        Me.txtTFrameM2X.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtTFrameM2X.BackColorOle = 16119285
        Me.txtTFrameM2X.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.txtTFrameM2X, "txtTFrameM2X")
        Me.txtTFrameM2X.FontSize = 8.0!
        Me.txtTFrameM2X.MinDigits = 1
        Me.txtTFrameM2X.Name = "txtTFrameM2X"
        Me.txtTFrameM2X.Type = coRTex.MyTextEdit.DataType.Type_Single
        '
        'PictureBox1
        '
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox1.Image = My.Resources.Resources.TFrameSchematic_Large
        resources.ApplyResources(Me.PictureBox1, "PictureBox1")
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.TabStop = False
        '
        'Label21
        '
        resources.ApplyResources(Me.Label21, "Label21")
        Me.Label21.Name = "Label21"
        '
        'txtTFrameM1X
        '
        Me.txtTFrameM1X.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtTFrameM1X.AllowEmpty = False
        Me.txtTFrameM1X.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtTFrameM1X.BackColorOle = 16119285
        Me.txtTFrameM1X.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.txtTFrameM1X, "txtTFrameM1X")
        Me.txtTFrameM1X.FontSize = 8.0!
        Me.txtTFrameM1X.MinDigits = 1
        Me.txtTFrameM1X.Name = "txtTFrameM1X"
        Me.txtTFrameM1X.Type = coRTex.MyTextEdit.DataType.Type_Single
        '
        'txtTFrameM4Y
        '
        Me.txtTFrameM4Y.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtTFrameM4Y.AllowEmpty = False
        Me.txtTFrameM4Y.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtTFrameM4Y.BackColorOle = 16119285
        Me.txtTFrameM4Y.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.txtTFrameM4Y, "txtTFrameM4Y")
        Me.txtTFrameM4Y.FontSize = 8.0!
        Me.txtTFrameM4Y.MinDigits = 1
        Me.txtTFrameM4Y.Name = "txtTFrameM4Y"
        Me.txtTFrameM4Y.Type = coRTex.MyTextEdit.DataType.Type_Single
        '
        'Label15
        '
        resources.ApplyResources(Me.Label15, "Label15")
        Me.Label15.Name = "Label15"
        '
        'txtTFrameM2Y
        '
        Me.txtTFrameM2Y.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtTFrameM2Y.AllowEmpty = False
        Me.txtTFrameM2Y.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtTFrameM2Y.BackColorOle = 16119285
        Me.txtTFrameM2Y.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.txtTFrameM2Y, "txtTFrameM2Y")
        Me.txtTFrameM2Y.FontSize = 8.0!
        Me.txtTFrameM2Y.MinDigits = 1
        Me.txtTFrameM2Y.Name = "txtTFrameM2Y"
        Me.txtTFrameM2Y.Type = coRTex.MyTextEdit.DataType.Type_Single
        '
        'txtTFrameM1Y
        '
        Me.txtTFrameM1Y.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtTFrameM1Y.AllowEmpty = False
        Me.txtTFrameM1Y.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtTFrameM1Y.BackColorOle = 16119285
        Me.txtTFrameM1Y.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.txtTFrameM1Y, "txtTFrameM1Y")
        Me.txtTFrameM1Y.FontSize = 8.0!
        Me.txtTFrameM1Y.MinDigits = 1
        Me.txtTFrameM1Y.Name = "txtTFrameM1Y"
        Me.txtTFrameM1Y.Type = coRTex.MyTextEdit.DataType.Type_Single
        '
        'Label20
        '
        resources.ApplyResources(Me.Label20, "Label20")
        Me.Label20.Name = "Label20"
        '
        'txtTFrameM3Y
        '
        Me.txtTFrameM3Y.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtTFrameM3Y.AllowEmpty = False
        Me.txtTFrameM3Y.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtTFrameM3Y.BackColorOle = 16119285
        Me.txtTFrameM3Y.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.txtTFrameM3Y, "txtTFrameM3Y")
        Me.txtTFrameM3Y.FontSize = 8.0!
        Me.txtTFrameM3Y.MinDigits = 1
        Me.txtTFrameM3Y.Name = "txtTFrameM3Y"
        Me.txtTFrameM3Y.Type = coRTex.MyTextEdit.DataType.Type_Single
        '
        'txtTFrameM4Z
        '
        Me.txtTFrameM4Z.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtTFrameM4Z.AllowEmpty = False
        Me.txtTFrameM4Z.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtTFrameM4Z.BackColorOle = 16119285
        Me.txtTFrameM4Z.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.txtTFrameM4Z, "txtTFrameM4Z")
        Me.txtTFrameM4Z.FontSize = 8.0!
        Me.txtTFrameM4Z.MinDigits = 1
        Me.txtTFrameM4Z.Name = "txtTFrameM4Z"
        Me.txtTFrameM4Z.Type = coRTex.MyTextEdit.DataType.Type_Single
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'txtTFrameM3Z
        '
        Me.txtTFrameM3Z.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtTFrameM3Z.AllowEmpty = False
        Me.txtTFrameM3Z.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtTFrameM3Z.BackColorOle = 16119285
        Me.txtTFrameM3Z.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.txtTFrameM3Z, "txtTFrameM3Z")
        Me.txtTFrameM3Z.FontSize = 8.0!
        Me.txtTFrameM3Z.MinDigits = 1
        Me.txtTFrameM3Z.Name = "txtTFrameM3Z"
        Me.txtTFrameM3Z.Type = coRTex.MyTextEdit.DataType.Type_Single
        '
        'txtTFrameM3X
        '
        Me.txtTFrameM3X.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtTFrameM3X.AllowEmpty = False
        Me.txtTFrameM3X.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtTFrameM3X.BackColorOle = 16119285
        Me.txtTFrameM3X.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.txtTFrameM3X, "txtTFrameM3X")
        Me.txtTFrameM3X.FontSize = 8.0!
        Me.txtTFrameM3X.MinDigits = 1
        Me.txtTFrameM3X.Name = "txtTFrameM3X"
        Me.txtTFrameM3X.Type = coRTex.MyTextEdit.DataType.Type_Single
        '
        'Label19
        '
        resources.ApplyResources(Me.Label19, "Label19")
        Me.Label19.Name = "Label19"
        '
        'txtTFrameM2Z
        '
        Me.txtTFrameM2Z.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtTFrameM2Z.AllowEmpty = False
        Me.txtTFrameM2Z.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtTFrameM2Z.BackColorOle = 16119285
        Me.txtTFrameM2Z.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.txtTFrameM2Z, "txtTFrameM2Z")
        Me.txtTFrameM2Z.FontSize = 8.0!
        Me.txtTFrameM2Z.MinDigits = 1
        Me.txtTFrameM2Z.Name = "txtTFrameM2Z"
        Me.txtTFrameM2Z.Type = coRTex.MyTextEdit.DataType.Type_Single
        '
        'txtTFrameM4X
        '
        Me.txtTFrameM4X.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtTFrameM4X.AllowEmpty = False
        Me.txtTFrameM4X.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtTFrameM4X.BackColorOle = 16119285
        Me.txtTFrameM4X.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.txtTFrameM4X, "txtTFrameM4X")
        Me.txtTFrameM4X.FontSize = 8.0!
        Me.txtTFrameM4X.MinDigits = 1
        Me.txtTFrameM4X.Name = "txtTFrameM4X"
        Me.txtTFrameM4X.Type = coRTex.MyTextEdit.DataType.Type_Single
        '
        'txtTFrameM1Z
        '
        Me.txtTFrameM1Z.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtTFrameM1Z.AllowEmpty = False
        Me.txtTFrameM1Z.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtTFrameM1Z.BackColorOle = 16119285
        Me.txtTFrameM1Z.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.txtTFrameM1Z, "txtTFrameM1Z")
        Me.txtTFrameM1Z.FontSize = 8.0!
        Me.txtTFrameM1Z.MinDigits = 1
        Me.txtTFrameM1Z.Name = "txtTFrameM1Z"
        Me.txtTFrameM1Z.Type = coRTex.MyTextEdit.DataType.Type_Single
        '
        'Label17
        '
        resources.ApplyResources(Me.Label17, "Label17")
        Me.Label17.Name = "Label17"
        '
        'Label18
        '
        resources.ApplyResources(Me.Label18, "Label18")
        Me.Label18.Name = "Label18"
        '
        'Thresholds_GroupBox
        '
        Me.Thresholds_GroupBox.Controls.Add(Me.Label28)
        Me.Thresholds_GroupBox.Controls.Add(Me.MaxSaturation_TB)
        Me.Thresholds_GroupBox.Controls.Add(Me.IncludeWhitePixels_CB)
        Me.Thresholds_GroupBox.Controls.Add(Me.Label6)
        Me.Thresholds_GroupBox.Controls.Add(Me.MinWhiteRGB_TB)
        Me.Thresholds_GroupBox.Controls.Add(Me.Label16)
        Me.Thresholds_GroupBox.Controls.Add(Me.MinHue_TB)
        Me.Thresholds_GroupBox.Controls.Add(Me.MinVal_lbl)
        Me.Thresholds_GroupBox.Controls.Add(Me.Satuaration_lbl)
        Me.Thresholds_GroupBox.Controls.Add(Me.MinValue_TB)
        Me.Thresholds_GroupBox.Controls.Add(Me.MinSaturation_TB)
        Me.Thresholds_GroupBox.Controls.Add(Me.MaxHue_TB)
        Me.Thresholds_GroupBox.Controls.Add(Me.HueRange_lbl)
        resources.ApplyResources(Me.Thresholds_GroupBox, "Thresholds_GroupBox")
        Me.Thresholds_GroupBox.Name = "Thresholds_GroupBox"
        Me.Thresholds_GroupBox.TabStop = False
        '
        'Label28
        '
        resources.ApplyResources(Me.Label28, "Label28")
        Me.Label28.Name = "Label28"
        '
        'MaxSaturation_TB
        '
        Me.MaxSaturation_TB.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.MaxSaturation_TB.AllowEmpty = False
        Me.MaxSaturation_TB.BackColor = System.Drawing.Color.WhiteSmoke
        Me.MaxSaturation_TB.BackColorOle = 16119285
        Me.MaxSaturation_TB.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.MaxSaturation_TB, "MaxSaturation_TB")
        Me.MaxSaturation_TB.FontSize = 8.0!
        Me.MaxSaturation_TB.MinDigits = 1
        Me.MaxSaturation_TB.Name = "MaxSaturation_TB"
        Me.MaxSaturation_TB.Type = coRTex.MyTextEdit.DataType.Type_String
        '
        'IncludeWhitePixels_CB
        '
        resources.ApplyResources(Me.IncludeWhitePixels_CB, "IncludeWhitePixels_CB")
        Me.IncludeWhitePixels_CB.Name = "IncludeWhitePixels_CB"
        Me.IncludeWhitePixels_CB.UseVisualStyleBackColor = True
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'MinWhiteRGB_TB
        '
        Me.MinWhiteRGB_TB.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.MinWhiteRGB_TB.AllowEmpty = False
        Me.MinWhiteRGB_TB.BackColor = System.Drawing.Color.WhiteSmoke
        Me.MinWhiteRGB_TB.BackColorOle = 16119285
        Me.MinWhiteRGB_TB.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.MinWhiteRGB_TB, "MinWhiteRGB_TB")
        Me.MinWhiteRGB_TB.FontSize = 8.0!
        Me.MinWhiteRGB_TB.MinDigits = 1
        Me.MinWhiteRGB_TB.Name = "MinWhiteRGB_TB"
        Me.MinWhiteRGB_TB.Type = coRTex.MyTextEdit.DataType.Type_String
        '
        'Label16
        '
        resources.ApplyResources(Me.Label16, "Label16")
        Me.Label16.Name = "Label16"
        '
        'MinHue_TB
        '
        Me.MinHue_TB.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.MinHue_TB.AllowEmpty = False
        Me.MinHue_TB.BackColor = System.Drawing.Color.WhiteSmoke
        Me.MinHue_TB.BackColorOle = 16119285
        Me.MinHue_TB.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.MinHue_TB, "MinHue_TB")
        Me.MinHue_TB.FontSize = 8.0!
        Me.MinHue_TB.MinDigits = 1
        Me.MinHue_TB.Name = "MinHue_TB"
        Me.MinHue_TB.Type = coRTex.MyTextEdit.DataType.Type_String
        '
        'MinVal_lbl
        '
        resources.ApplyResources(Me.MinVal_lbl, "MinVal_lbl")
        Me.MinVal_lbl.Name = "MinVal_lbl"
        '
        'Satuaration_lbl
        '
        resources.ApplyResources(Me.Satuaration_lbl, "Satuaration_lbl")
        Me.Satuaration_lbl.Name = "Satuaration_lbl"
        '
        'MinValue_TB
        '
        Me.MinValue_TB.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.MinValue_TB.AllowEmpty = False
        Me.MinValue_TB.BackColor = System.Drawing.Color.WhiteSmoke
        Me.MinValue_TB.BackColorOle = 16119285
        Me.MinValue_TB.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.MinValue_TB, "MinValue_TB")
        Me.MinValue_TB.FontSize = 8.0!
        Me.MinValue_TB.MinDigits = 1
        Me.MinValue_TB.Name = "MinValue_TB"
        Me.MinValue_TB.Type = coRTex.MyTextEdit.DataType.Type_String
        '
        'MinSaturation_TB
        '
        Me.MinSaturation_TB.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.MinSaturation_TB.AllowEmpty = False
        Me.MinSaturation_TB.BackColor = System.Drawing.Color.WhiteSmoke
        Me.MinSaturation_TB.BackColorOle = 16119285
        Me.MinSaturation_TB.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.MinSaturation_TB, "MinSaturation_TB")
        Me.MinSaturation_TB.FontSize = 8.0!
        Me.MinSaturation_TB.MinDigits = 1
        Me.MinSaturation_TB.Name = "MinSaturation_TB"
        Me.MinSaturation_TB.Type = coRTex.MyTextEdit.DataType.Type_String
        '
        'MaxHue_TB
        '
        Me.MaxHue_TB.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.MaxHue_TB.AllowEmpty = False
        Me.MaxHue_TB.BackColor = System.Drawing.Color.WhiteSmoke
        Me.MaxHue_TB.BackColorOle = 16119285
        Me.MaxHue_TB.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.MaxHue_TB, "MaxHue_TB")
        Me.MaxHue_TB.FontSize = 8.0!
        Me.MaxHue_TB.MinDigits = 1
        Me.MaxHue_TB.Name = "MaxHue_TB"
        Me.MaxHue_TB.Type = coRTex.MyTextEdit.DataType.Type_String
        '
        'HueRange_lbl
        '
        resources.ApplyResources(Me.HueRange_lbl, "HueRange_lbl")
        Me.HueRange_lbl.Name = "HueRange_lbl"
        '
        'pnlOptions
        '
        Me.pnlOptions.Controls.Add(Me.ColorCentroidParameter_Button)
        Me.pnlOptions.Controls.Add(Me.cbAutoRecord)
        Me.pnlOptions.Controls.Add(Me.IdealLens_CheckBox)
        Me.pnlOptions.Controls.Add(Me.ManualID_CheckBox)
        resources.ApplyResources(Me.pnlOptions, "pnlOptions")
        Me.pnlOptions.Name = "pnlOptions"
        '
        'ColorCentroidParameter_Button
        '
        resources.ApplyResources(Me.ColorCentroidParameter_Button, "ColorCentroidParameter_Button")
        Me.ColorCentroidParameter_Button.Name = "ColorCentroidParameter_Button"
        Me.ColorCentroidParameter_Button.UseVisualStyleBackColor = True
        '
        'cbAutoRecord
        '
        resources.ApplyResources(Me.cbAutoRecord, "cbAutoRecord")
        Me.cbAutoRecord.Name = "cbAutoRecord"
        Me.cbAutoRecord.UseVisualStyleBackColor = True
        '
        'IdealLens_CheckBox
        '
        resources.ApplyResources(Me.IdealLens_CheckBox, "IdealLens_CheckBox")
        Me.IdealLens_CheckBox.Checked = True
        Me.IdealLens_CheckBox.CheckState = System.Windows.Forms.CheckState.Checked
        Me.IdealLens_CheckBox.Name = "IdealLens_CheckBox"
        Me.IdealLens_CheckBox.UseVisualStyleBackColor = True
        '
        'ManualID_CheckBox
        '
        resources.ApplyResources(Me.ManualID_CheckBox, "ManualID_CheckBox")
        Me.ManualID_CheckBox.Checked = True
        Me.ManualID_CheckBox.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ManualID_CheckBox.Name = "ManualID_CheckBox"
        Me.ManualID_CheckBox.UseVisualStyleBackColor = True
        '
        'SelectFocusZoom
        '
        Me.SelectFocusZoom.Controls.Add(Me.lblNumCalibrated2)
        Me.SelectFocusZoom.Controls.Add(Me.CalGrid)
        Me.SelectFocusZoom.Controls.Add(Me.lblFocusValue1)
        Me.SelectFocusZoom.Controls.Add(Me.lblZoomValue1)
        Me.SelectFocusZoom.Controls.Add(m_lblZoom)
        Me.SelectFocusZoom.Controls.Add(Me.Label4)
        Me.SelectFocusZoom.Controls.Add(m_lblFocus)
        resources.ApplyResources(Me.SelectFocusZoom, "SelectFocusZoom")
        Me.SelectFocusZoom.Name = "SelectFocusZoom"
        Me.SelectFocusZoom.TabStop = False
        '
        'lblNumCalibrated2
        '
        resources.ApplyResources(Me.lblNumCalibrated2, "lblNumCalibrated2")
        Me.lblNumCalibrated2.Name = "lblNumCalibrated2"
        '
        'CalGrid
        '
        Me.CalGrid.IsInCalWizard = True
        resources.ApplyResources(Me.CalGrid, "CalGrid")
        Me.CalGrid.Name = "CalGrid"
        Me.CalGrid.ShowDeleteColumn = True
        Me.CalGrid.ShowInfoColumn = True
        '
        'lblFocusValue1
        '
        Me.lblFocusValue1.BackColor = System.Drawing.SystemColors.Control
        Me.lblFocusValue1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblFocusValue1.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        resources.ApplyResources(Me.lblFocusValue1, "lblFocusValue1")
        Me.lblFocusValue1.Name = "lblFocusValue1"
        '
        'lblZoomValue1
        '
        Me.lblZoomValue1.BackColor = System.Drawing.SystemColors.Control
        Me.lblZoomValue1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblZoomValue1.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        resources.ApplyResources(Me.lblZoomValue1, "lblZoomValue1")
        Me.lblZoomValue1.Name = "lblZoomValue1"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'Finish
        '
        Me.Finish.Controls.Add(Me.GroupBox2)
        Me.Finish.Controls.Add(Me.CamTrakPOV_CheckBox)
        Me.Finish.Controls.Add(Me.Finish_TextBox)
        resources.ApplyResources(Me.Finish, "Finish")
        Me.Finish.Name = "Finish"
        Me.Finish.TabStop = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.rbCorrectVideo)
        Me.GroupBox2.Controls.Add(Me.rbDistortGraphics)
        Me.GroupBox2.Controls.Add(Me.rbNoDistortion)
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'rbCorrectVideo
        '
        resources.ApplyResources(Me.rbCorrectVideo, "rbCorrectVideo")
        Me.rbCorrectVideo.Name = "rbCorrectVideo"
        Me.rbCorrectVideo.TabStop = True
        Me.rbCorrectVideo.UseVisualStyleBackColor = True
        '
        'rbDistortGraphics
        '
        resources.ApplyResources(Me.rbDistortGraphics, "rbDistortGraphics")
        Me.rbDistortGraphics.Name = "rbDistortGraphics"
        Me.rbDistortGraphics.TabStop = True
        Me.rbDistortGraphics.UseVisualStyleBackColor = True
        '
        'rbNoDistortion
        '
        resources.ApplyResources(Me.rbNoDistortion, "rbNoDistortion")
        Me.rbNoDistortion.Name = "rbNoDistortion"
        Me.rbNoDistortion.TabStop = True
        Me.rbNoDistortion.UseVisualStyleBackColor = True
        '
        'CamTrakPOV_CheckBox
        '
        resources.ApplyResources(Me.CamTrakPOV_CheckBox, "CamTrakPOV_CheckBox")
        Me.CamTrakPOV_CheckBox.Name = "CamTrakPOV_CheckBox"
        Me.CamTrakPOV_CheckBox.UseVisualStyleBackColor = True
        '
        'Finish_TextBox
        '
        Me.Finish_TextBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Finish_TextBox, "Finish_TextBox")
        Me.Finish_TextBox.Name = "Finish_TextBox"
        Me.Finish_TextBox.ReadOnly = True
        '
        'CollectData
        '
        Me.CollectData.Controls.Add(Me.Label3)
        Me.CollectData.Controls.Add(Me.Label1)
        Me.CollectData.Controls.Add(Me.NumberOfFrames_txt)
        Me.CollectData.Controls.Add(Me.lblCurFocusZoom)
        Me.CollectData.Controls.Add(Me.Label2)
        Me.CollectData.Controls.Add(Me.lblCurFocus2ID)
        Me.CollectData.Controls.Add(Me.AvgResidual_txt)
        Me.CollectData.Controls.Add(Me.ManuallyID_TextBox)
        Me.CollectData.Controls.Add(Me.btnColor)
        Me.CollectData.Controls.Add(Me.DeleteFrame_Btn)
        Me.CollectData.Controls.Add(Me.AddFrame_Btn)
        Me.CollectData.Controls.Add(Me.AddFrames_TextBox)
        resources.ApplyResources(Me.CollectData, "CollectData")
        Me.CollectData.Name = "CollectData"
        Me.CollectData.TabStop = False
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'NumberOfFrames_txt
        '
        resources.ApplyResources(Me.NumberOfFrames_txt, "NumberOfFrames_txt")
        Me.NumberOfFrames_txt.Name = "NumberOfFrames_txt"
        '
        'lblCurFocusZoom
        '
        resources.ApplyResources(Me.lblCurFocusZoom, "lblCurFocusZoom")
        Me.lblCurFocusZoom.Name = "lblCurFocusZoom"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'lblCurFocus2ID
        '
        resources.ApplyResources(Me.lblCurFocus2ID, "lblCurFocus2ID")
        Me.lblCurFocus2ID.Name = "lblCurFocus2ID"
        '
        'AvgResidual_txt
        '
        resources.ApplyResources(Me.AvgResidual_txt, "AvgResidual_txt")
        Me.AvgResidual_txt.Name = "AvgResidual_txt"
        '
        'ManuallyID_TextBox
        '
        Me.ManuallyID_TextBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.ManuallyID_TextBox, "ManuallyID_TextBox")
        Me.ManuallyID_TextBox.Name = "ManuallyID_TextBox"
        '
        'btnColor
        '
        resources.ApplyResources(Me.btnColor, "btnColor")
        Me.btnColor.Name = "btnColor"
        Me.btnColor.UseVisualStyleBackColor = True
        '
        'DeleteFrame_Btn
        '
        resources.ApplyResources(Me.DeleteFrame_Btn, "DeleteFrame_Btn")
        Me.DeleteFrame_Btn.Name = "DeleteFrame_Btn"
        Me.DeleteFrame_Btn.UseVisualStyleBackColor = True
        '
        'AddFrame_Btn
        '
        resources.ApplyResources(Me.AddFrame_Btn, "AddFrame_Btn")
        Me.AddFrame_Btn.Name = "AddFrame_Btn"
        Me.AddFrame_Btn.UseVisualStyleBackColor = True
        '
        'AddFrames_TextBox
        '
        Me.AddFrames_TextBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.AddFrames_TextBox, "AddFrames_TextBox")
        Me.AddFrames_TextBox.Name = "AddFrames_TextBox"
        Me.AddFrames_TextBox.ReadOnly = True
        '
        'InitialSetup
        '
        Me.InitialSetup.Controls.Add(Me.lblChooseStudio)
        Me.InitialSetup.Controls.Add(Me.ComboBoxStudioCamera)
        Me.InitialSetup.Controls.Add(Me.btnDeleteTable)
        Me.InitialSetup.Controls.Add(InitialSetupLabel)
        Me.InitialSetup.Controls.Add(Me.lblKiteSetup)
        Me.InitialSetup.Controls.Add(Me.Label9)
        Me.InitialSetup.Controls.Add(Me.lblNumCalibrated1)
        Me.InitialSetup.Controls.Add(Me.ComboBoxEncoder)
        resources.ApplyResources(Me.InitialSetup, "InitialSetup")
        Me.InitialSetup.Name = "InitialSetup"
        Me.InitialSetup.TabStop = False
        '
        'lblChooseStudio
        '
        resources.ApplyResources(Me.lblChooseStudio, "lblChooseStudio")
        Me.lblChooseStudio.Name = "lblChooseStudio"
        '
        'ComboBoxStudioCamera
        '
        Me.ComboBoxStudioCamera.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxStudioCamera.FormattingEnabled = True
        resources.ApplyResources(Me.ComboBoxStudioCamera, "ComboBoxStudioCamera")
        Me.ComboBoxStudioCamera.Name = "ComboBoxStudioCamera"
        '
        'btnDeleteTable
        '
        resources.ApplyResources(Me.btnDeleteTable, "btnDeleteTable")
        Me.btnDeleteTable.Name = "btnDeleteTable"
        Me.btnDeleteTable.UseVisualStyleBackColor = True
        '
        'lblKiteSetup
        '
        Me.lblKiteSetup.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.lblKiteSetup, "lblKiteSetup")
        Me.lblKiteSetup.Name = "lblKiteSetup"
        Me.lblKiteSetup.ReadOnly = True
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.Name = "Label9"
        '
        'lblNumCalibrated1
        '
        resources.ApplyResources(Me.lblNumCalibrated1, "lblNumCalibrated1")
        Me.lblNumCalibrated1.Name = "lblNumCalibrated1"
        '
        'ComboBoxEncoder
        '
        Me.ComboBoxEncoder.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxEncoder.FormattingEnabled = True
        resources.ApplyResources(Me.ComboBoxEncoder, "ComboBoxEncoder")
        Me.ComboBoxEncoder.Name = "ComboBoxEncoder"
        '
        'Cancel_Btn
        '
        resources.ApplyResources(Me.Cancel_Btn, "Cancel_Btn")
        Me.Cancel_Btn.Name = "Cancel_Btn"
        Me.Cancel_Btn.UseVisualStyleBackColor = True
        '
        'Prev_Btn
        '
        resources.ApplyResources(Me.Prev_Btn, "Prev_Btn")
        Me.Prev_Btn.Name = "Prev_Btn"
        Me.Prev_Btn.UseVisualStyleBackColor = True
        '
        'Next_Btn
        '
        resources.ApplyResources(Me.Next_Btn, "Next_Btn")
        Me.Next_Btn.Name = "Next_Btn"
        Me.Next_Btn.UseVisualStyleBackColor = True
        '
        'KiteCal_Wizard
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Thresholds_GroupBox)
        Me.Controls.Add(Me.RedoBase)
        Me.Controls.Add(Me.ChoicesPanel)
        Me.Controls.Add(Me.SetupOffsets)
        Me.Controls.Add(Me.SetupLFrame)
        Me.Controls.Add(Me.pnlOptions)
        Me.Controls.Add(Me.SelectFocusZoom)
        Me.Controls.Add(Me.Finish)
        Me.Controls.Add(Me.CollectData)
        Me.Controls.Add(Me.InitialSetup)
        Me.Controls.Add(Me.Cancel_Btn)
        Me.Controls.Add(Me.Prev_Btn)
        Me.Controls.Add(Me.Next_Btn)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.HelpButton = True
        Me.HelpFile = "KiteCal_Wizard"
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "KiteCal_Wizard"
        Me.ShowInTaskbar = False
        Me.RedoBase.ResumeLayout(False)
        Me.RedoBase.PerformLayout()
        Me.ChoicesPanel.ResumeLayout(False)
        Me.ChoicesPanel.PerformLayout()
        Me.SetupOffsets.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.m_gbDefaultOffset.ResumeLayout(False)
        Me.m_gbDefaultOffset.PerformLayout()
        Me.m_gbStudioOffset.ResumeLayout(False)
        Me.m_gbStudioOffset.PerformLayout()
        Me.m_gbBaseOffset.ResumeLayout(False)
        Me.m_gbBaseOffset.PerformLayout()
        Me.SetupLFrame.ResumeLayout(False)
        Me.SetupLFrame.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Thresholds_GroupBox.ResumeLayout(False)
        Me.Thresholds_GroupBox.PerformLayout()
        Me.pnlOptions.ResumeLayout(False)
        Me.pnlOptions.PerformLayout()
        Me.SelectFocusZoom.ResumeLayout(False)
        Me.SelectFocusZoom.PerformLayout()
        Me.Finish.ResumeLayout(False)
        Me.Finish.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.CollectData.ResumeLayout(False)
        Me.CollectData.PerformLayout()
        Me.InitialSetup.ResumeLayout(False)
        Me.InitialSetup.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
