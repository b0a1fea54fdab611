<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CameraSettings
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
    Me.components = New System.ComponentModel.Container()
    Dim Label3 As System.Windows.Forms.Label
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CameraSettings))
    Dim GroupBox4 As System.Windows.Forms.GroupBox
    Dim GroupBox5 As System.Windows.Forms.GroupBox
    Dim Label1 As System.Windows.Forms.Label
    Dim Label5 As System.Windows.Forms.Label
    Dim Label22 As System.Windows.Forms.Label
    Dim Label23 As System.Windows.Forms.Label
    Dim Label24 As System.Windows.Forms.Label
    Dim Label25 As System.Windows.Forms.Label
    Me.btnFocusInfinity = New System.Windows.Forms.Button()
    Me.btnFocusDec10 = New System.Windows.Forms.Button()
    Me.btnFocusInc100 = New System.Windows.Forms.Button()
    Me.btnFocusDec50 = New System.Windows.Forms.Button()
    Me.btnFocusInc50 = New System.Windows.Forms.Button()
    Me.btnFocusDec100 = New System.Windows.Forms.Button()
    Me.btnFocusInc10 = New System.Windows.Forms.Button()
    Me.brnFocusZero = New System.Windows.Forms.Button()
    Me.btnapertureOpen = New System.Windows.Forms.Button()
    Me.btnapertureDec1 = New System.Windows.Forms.Button()
    Me.btnapertureInc10 = New System.Windows.Forms.Button()
    Me.btnapertureDec5 = New System.Windows.Forms.Button()
    Me.btnapertureInc5 = New System.Windows.Forms.Button()
    Me.btnapertureDec10 = New System.Windows.Forms.Button()
    Me.btnapertureInc1 = New System.Windows.Forms.Button()
    Me.btnapertureClosed = New System.Windows.Forms.Button()
    Me.gsMarginLabel = New System.Windows.Forms.Label()
    Me.lblAsymLimit = New System.Windows.Forms.Label()
    Me.GSThresh = New System.Windows.Forms.Label()
    Me.lblZoom = New System.Windows.Forms.Label()
    Me.lblLensID = New System.Windows.Forms.Label()
    Me.gbCentroidMode = New System.Windows.Forms.GroupBox()
    Me.rbEdgeCent = New System.Windows.Forms.RadioButton()
    Me.rbGSCent = New System.Windows.Forms.RadioButton()
    Me.gbGSViz = New System.Windows.Forms.GroupBox()
    Me.rbGSVizUnprocessed = New System.Windows.Forms.RadioButton()
    Me.rbGSVizAboveThreshold = New System.Windows.Forms.RadioButton()
    Me.rbGSVizAboveFloor = New System.Windows.Forms.RadioButton()
    Me.gbAdvanced = New System.Windows.Forms.GroupBox()
    Me.sldAsymLimit = New coRTex.MyUpDown()
    Me.sldGSMar = New coRTex.MyUpDown()
    Me.sldGSMin = New coRTex.MyUpDown()
    Me.PropertyGrid1 = New System.Windows.Forms.PropertyGrid()
    Me.Label16 = New System.Windows.Forms.Label()
    Me.SetMasterCamera_Button = New System.Windows.Forms.Button()
    Me.GroupBox3 = New System.Windows.Forms.GroupBox()
    Me.Label6 = New System.Windows.Forms.Label()
    Me.MasterCameraSync_Combo = New System.Windows.Forms.ComboBox()
    Me.SlaveCameraSync_Combo = New System.Windows.Forms.ComboBox()
    Me.Label15 = New System.Windows.Forms.Label()
    Me.NewRomButton = New System.Windows.Forms.Button()
    Me.SunLightFilter_cb = New System.Windows.Forms.CheckBox()
    Me.GroupBox2 = New System.Windows.Forms.GroupBox()
    Me.Label7 = New System.Windows.Forms.Label()
    Me.DedicatedNicAddressCombo = New coRTex.cComboBoxAdv()
    Me.TellCamsTheNetwork_Button = New System.Windows.Forms.Button()
    Me.TabControl1 = New DevComponents.DotNetBar.TabControl()
    Me.TabControlPanel1 = New DevComponents.DotNetBar.TabControlPanel()
    Me.R12_SubSampleMode_CheckBox = New System.Windows.Forms.CheckBox()
    Me.ConfigurationTab = New DevComponents.DotNetBar.TabItem(Me.components)
    Me.TabControlPanel2 = New DevComponents.DotNetBar.TabControlPanel()
    Me.GroupBox1 = New System.Windows.Forms.GroupBox()
    Me.ShapeAnalysisOption_Weak = New System.Windows.Forms.RadioButton()
    Me.ShapeAnalysisOption_Normal = New System.Windows.Forms.RadioButton()
    Me.ShapeAnalysisOption_None = New System.Windows.Forms.RadioButton()
    Me.GreyScaleTab = New DevComponents.DotNetBar.TabItem(Me.components)
    Me.TabControlPanel3 = New DevComponents.DotNetBar.TabControlPanel()
    Me.GroupBox6 = New System.Windows.Forms.GroupBox()
    Me.CondorTab = New DevComponents.DotNetBar.TabItem(Me.components)
    Me.TabControlPanel10 = New DevComponents.DotNetBar.TabControlPanel()
    Me.GroupBox12 = New System.Windows.Forms.GroupBox()
    Me.RadioButton1 = New System.Windows.Forms.RadioButton()
    Me.RadioButton2 = New System.Windows.Forms.RadioButton()
    Me.RadioButton3 = New System.Windows.Forms.RadioButton()
    Me.GroupBox13 = New System.Windows.Forms.GroupBox()
    Me.RadioButton4 = New System.Windows.Forms.RadioButton()
    Me.RadioButton5 = New System.Windows.Forms.RadioButton()
    Me.GroupBox14 = New System.Windows.Forms.GroupBox()
    Me.MyUpDown1 = New coRTex.MyUpDown()
    Me.MyUpDown2 = New coRTex.MyUpDown()
    Me.MyUpDown3 = New coRTex.MyUpDown()
    Me.GroupBox15 = New System.Windows.Forms.GroupBox()
    Me.RadioButton6 = New System.Windows.Forms.RadioButton()
    Me.RadioButton7 = New System.Windows.Forms.RadioButton()
    Me.RadioButton8 = New System.Windows.Forms.RadioButton()
    Label3 = New System.Windows.Forms.Label()
    GroupBox4 = New System.Windows.Forms.GroupBox()
    GroupBox5 = New System.Windows.Forms.GroupBox()
    Label1 = New System.Windows.Forms.Label()
    Label5 = New System.Windows.Forms.Label()
    Label22 = New System.Windows.Forms.Label()
    Label23 = New System.Windows.Forms.Label()
    Label24 = New System.Windows.Forms.Label()
    Label25 = New System.Windows.Forms.Label()
    GroupBox4.SuspendLayout()
    GroupBox5.SuspendLayout()
    Me.gbCentroidMode.SuspendLayout()
    Me.gbGSViz.SuspendLayout()
    Me.gbAdvanced.SuspendLayout()
    Me.GroupBox3.SuspendLayout()
    Me.GroupBox2.SuspendLayout()
    CType(Me.TabControl1, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.TabControl1.SuspendLayout()
    Me.TabControlPanel1.SuspendLayout()
    Me.TabControlPanel2.SuspendLayout()
    Me.GroupBox1.SuspendLayout()
    Me.TabControlPanel3.SuspendLayout()
    Me.GroupBox6.SuspendLayout()
    Me.TabControlPanel10.SuspendLayout()
    Me.GroupBox12.SuspendLayout()
    Me.GroupBox13.SuspendLayout()
    Me.GroupBox14.SuspendLayout()
    Me.GroupBox15.SuspendLayout()
    Me.SuspendLayout()
    '
    'Label3
    '
    resources.ApplyResources(Label3, "Label3")
    Label3.BackColor = System.Drawing.Color.Transparent
    Label3.Name = "Label3"
    '
    'GroupBox4
    '
    GroupBox4.BackColor = System.Drawing.Color.Transparent
    GroupBox4.Controls.Add(Me.btnFocusInfinity)
    GroupBox4.Controls.Add(Me.btnFocusDec10)
    GroupBox4.Controls.Add(Me.btnFocusInc100)
    GroupBox4.Controls.Add(Me.btnFocusDec50)
    GroupBox4.Controls.Add(Me.btnFocusInc50)
    GroupBox4.Controls.Add(Me.btnFocusDec100)
    GroupBox4.Controls.Add(Me.btnFocusInc10)
    GroupBox4.Controls.Add(Me.brnFocusZero)
    resources.ApplyResources(GroupBox4, "GroupBox4")
    GroupBox4.Name = "GroupBox4"
    GroupBox4.TabStop = False
    '
    'btnFocusInfinity
    '
    resources.ApplyResources(Me.btnFocusInfinity, "btnFocusInfinity")
    Me.btnFocusInfinity.Name = "btnFocusInfinity"
    Me.btnFocusInfinity.UseVisualStyleBackColor = True
    '
    'btnFocusDec10
    '
    resources.ApplyResources(Me.btnFocusDec10, "btnFocusDec10")
    Me.btnFocusDec10.Name = "btnFocusDec10"
    Me.btnFocusDec10.UseVisualStyleBackColor = True
    '
    'btnFocusInc100
    '
    resources.ApplyResources(Me.btnFocusInc100, "btnFocusInc100")
    Me.btnFocusInc100.Name = "btnFocusInc100"
    Me.btnFocusInc100.UseVisualStyleBackColor = True
    '
    'btnFocusDec50
    '
    resources.ApplyResources(Me.btnFocusDec50, "btnFocusDec50")
    Me.btnFocusDec50.Name = "btnFocusDec50"
    Me.btnFocusDec50.UseVisualStyleBackColor = True
    '
    'btnFocusInc50
    '
    resources.ApplyResources(Me.btnFocusInc50, "btnFocusInc50")
    Me.btnFocusInc50.Name = "btnFocusInc50"
    Me.btnFocusInc50.UseVisualStyleBackColor = True
    '
    'btnFocusDec100
    '
    resources.ApplyResources(Me.btnFocusDec100, "btnFocusDec100")
    Me.btnFocusDec100.Name = "btnFocusDec100"
    Me.btnFocusDec100.UseVisualStyleBackColor = True
    '
    'btnFocusInc10
    '
    resources.ApplyResources(Me.btnFocusInc10, "btnFocusInc10")
    Me.btnFocusInc10.Name = "btnFocusInc10"
    Me.btnFocusInc10.UseVisualStyleBackColor = True
    '
    'brnFocusZero
    '
    resources.ApplyResources(Me.brnFocusZero, "brnFocusZero")
    Me.brnFocusZero.Name = "brnFocusZero"
    Me.brnFocusZero.UseVisualStyleBackColor = True
    '
    'GroupBox5
    '
    GroupBox5.BackColor = System.Drawing.Color.Transparent
    GroupBox5.Controls.Add(Me.btnapertureOpen)
    GroupBox5.Controls.Add(Me.btnapertureDec1)
    GroupBox5.Controls.Add(Me.btnapertureInc10)
    GroupBox5.Controls.Add(Me.btnapertureDec5)
    GroupBox5.Controls.Add(Me.btnapertureInc5)
    GroupBox5.Controls.Add(Me.btnapertureDec10)
    GroupBox5.Controls.Add(Me.btnapertureInc1)
    GroupBox5.Controls.Add(Me.btnapertureClosed)
    resources.ApplyResources(GroupBox5, "GroupBox5")
    GroupBox5.Name = "GroupBox5"
    GroupBox5.TabStop = False
    '
    'btnapertureOpen
    '
    resources.ApplyResources(Me.btnapertureOpen, "btnapertureOpen")
    Me.btnapertureOpen.Name = "btnapertureOpen"
    Me.btnapertureOpen.UseVisualStyleBackColor = True
    '
    'btnapertureDec1
    '
    resources.ApplyResources(Me.btnapertureDec1, "btnapertureDec1")
    Me.btnapertureDec1.Name = "btnapertureDec1"
    Me.btnapertureDec1.UseVisualStyleBackColor = True
    '
    'btnapertureInc10
    '
    resources.ApplyResources(Me.btnapertureInc10, "btnapertureInc10")
    Me.btnapertureInc10.Name = "btnapertureInc10"
    Me.btnapertureInc10.UseVisualStyleBackColor = True
    '
    'btnapertureDec5
    '
    resources.ApplyResources(Me.btnapertureDec5, "btnapertureDec5")
    Me.btnapertureDec5.Name = "btnapertureDec5"
    Me.btnapertureDec5.UseVisualStyleBackColor = True
    '
    'btnapertureInc5
    '
    resources.ApplyResources(Me.btnapertureInc5, "btnapertureInc5")
    Me.btnapertureInc5.Name = "btnapertureInc5"
    Me.btnapertureInc5.UseVisualStyleBackColor = True
    '
    'btnapertureDec10
    '
    resources.ApplyResources(Me.btnapertureDec10, "btnapertureDec10")
    Me.btnapertureDec10.Name = "btnapertureDec10"
    Me.btnapertureDec10.UseVisualStyleBackColor = True
    '
    'btnapertureInc1
    '
    resources.ApplyResources(Me.btnapertureInc1, "btnapertureInc1")
    Me.btnapertureInc1.Name = "btnapertureInc1"
    Me.btnapertureInc1.UseVisualStyleBackColor = True
    '
    'btnapertureClosed
    '
    resources.ApplyResources(Me.btnapertureClosed, "btnapertureClosed")
    Me.btnapertureClosed.Name = "btnapertureClosed"
    Me.btnapertureClosed.UseVisualStyleBackColor = True
    '
    'Label1
    '
    resources.ApplyResources(Label1, "Label1")
    Label1.BackColor = System.Drawing.Color.Transparent
    Label1.Name = "Label1"
    '
    'Label5
    '
    resources.ApplyResources(Label5, "Label5")
    Label5.BackColor = System.Drawing.Color.Transparent
    Label5.Name = "Label5"
    '
    'Label22
    '
    resources.ApplyResources(Label22, "Label22")
    Label22.BackColor = System.Drawing.Color.Transparent
    Label22.Name = "Label22"
    '
    'Label23
    '
    resources.ApplyResources(Label23, "Label23")
    Label23.BackColor = System.Drawing.Color.Transparent
    Label23.Name = "Label23"
    '
    'Label24
    '
    resources.ApplyResources(Label24, "Label24")
    Label24.BackColor = System.Drawing.Color.Transparent
    Label24.Name = "Label24"
    '
    'Label25
    '
    resources.ApplyResources(Label25, "Label25")
    Label25.BackColor = System.Drawing.Color.Transparent
    Label25.Name = "Label25"
    '
    'gsMarginLabel
    '
    resources.ApplyResources(Me.gsMarginLabel, "gsMarginLabel")
    Me.gsMarginLabel.BackColor = System.Drawing.Color.Transparent
    Me.gsMarginLabel.Name = "gsMarginLabel"
    '
    'lblAsymLimit
    '
    resources.ApplyResources(Me.lblAsymLimit, "lblAsymLimit")
    Me.lblAsymLimit.BackColor = System.Drawing.Color.Transparent
    Me.lblAsymLimit.Name = "lblAsymLimit"
    '
    'GSThresh
    '
    resources.ApplyResources(Me.GSThresh, "GSThresh")
    Me.GSThresh.BackColor = System.Drawing.Color.Transparent
    Me.GSThresh.Name = "GSThresh"
    '
    'lblZoom
    '
    resources.ApplyResources(Me.lblZoom, "lblZoom")
    Me.lblZoom.BackColor = System.Drawing.Color.Transparent
    Me.lblZoom.Name = "lblZoom"
    '
    'lblLensID
    '
    resources.ApplyResources(Me.lblLensID, "lblLensID")
    Me.lblLensID.BackColor = System.Drawing.Color.Transparent
    Me.lblLensID.Name = "lblLensID"
    '
    'gbCentroidMode
    '
    Me.gbCentroidMode.BackColor = System.Drawing.Color.Transparent
    Me.gbCentroidMode.Controls.Add(Me.rbEdgeCent)
    Me.gbCentroidMode.Controls.Add(Me.rbGSCent)
    Me.gbCentroidMode.ForeColor = System.Drawing.Color.Black
    resources.ApplyResources(Me.gbCentroidMode, "gbCentroidMode")
    Me.gbCentroidMode.Name = "gbCentroidMode"
    Me.gbCentroidMode.TabStop = False
    '
    'rbEdgeCent
    '
    resources.ApplyResources(Me.rbEdgeCent, "rbEdgeCent")
    Me.rbEdgeCent.Name = "rbEdgeCent"
    Me.rbEdgeCent.Tag = "1"
    Me.rbEdgeCent.UseVisualStyleBackColor = True
    '
    'rbGSCent
    '
    resources.ApplyResources(Me.rbGSCent, "rbGSCent")
    Me.rbGSCent.BackColor = System.Drawing.Color.Transparent
    Me.rbGSCent.Name = "rbGSCent"
    Me.rbGSCent.Tag = "2"
    Me.rbGSCent.UseVisualStyleBackColor = False
    '
    'gbGSViz
    '
    Me.gbGSViz.BackColor = System.Drawing.Color.Transparent
    Me.gbGSViz.Controls.Add(Me.rbGSVizUnprocessed)
    Me.gbGSViz.Controls.Add(Me.rbGSVizAboveThreshold)
    Me.gbGSViz.Controls.Add(Me.rbGSVizAboveFloor)
    Me.gbGSViz.ForeColor = System.Drawing.Color.Black
    resources.ApplyResources(Me.gbGSViz, "gbGSViz")
    Me.gbGSViz.Name = "gbGSViz"
    Me.gbGSViz.TabStop = False
    '
    'rbGSVizUnprocessed
    '
    resources.ApplyResources(Me.rbGSVizUnprocessed, "rbGSVizUnprocessed")
    Me.rbGSVizUnprocessed.BackColor = System.Drawing.Color.Transparent
    Me.rbGSVizUnprocessed.Name = "rbGSVizUnprocessed"
    Me.rbGSVizUnprocessed.Tag = "0"
    Me.rbGSVizUnprocessed.UseVisualStyleBackColor = False
    '
    'rbGSVizAboveThreshold
    '
    resources.ApplyResources(Me.rbGSVizAboveThreshold, "rbGSVizAboveThreshold")
    Me.rbGSVizAboveThreshold.BackColor = System.Drawing.Color.Transparent
    Me.rbGSVizAboveThreshold.Name = "rbGSVizAboveThreshold"
    Me.rbGSVizAboveThreshold.Tag = "2"
    Me.rbGSVizAboveThreshold.UseVisualStyleBackColor = False
    '
    'rbGSVizAboveFloor
    '
    resources.ApplyResources(Me.rbGSVizAboveFloor, "rbGSVizAboveFloor")
    Me.rbGSVizAboveFloor.BackColor = System.Drawing.Color.Transparent
    Me.rbGSVizAboveFloor.Name = "rbGSVizAboveFloor"
    Me.rbGSVizAboveFloor.Tag = "1"
    Me.rbGSVizAboveFloor.UseVisualStyleBackColor = False
    '
    'gbAdvanced
    '
    resources.ApplyResources(Me.gbAdvanced, "gbAdvanced")
    Me.gbAdvanced.BackColor = System.Drawing.Color.Transparent
    Me.gbAdvanced.Controls.Add(Me.lblAsymLimit)
    Me.gbAdvanced.Controls.Add(Me.sldAsymLimit)
    Me.gbAdvanced.Controls.Add(Me.gsMarginLabel)
    Me.gbAdvanced.Controls.Add(Me.GSThresh)
    Me.gbAdvanced.Controls.Add(Me.sldGSMar)
    Me.gbAdvanced.Controls.Add(Me.sldGSMin)
    Me.gbAdvanced.ForeColor = System.Drawing.Color.Black
    Me.gbAdvanced.Name = "gbAdvanced"
    Me.gbAdvanced.TabStop = False
    '
    'sldAsymLimit
    '
    resources.ApplyResources(Me.sldAsymLimit, "sldAsymLimit")
    Me.sldAsymLimit.BackColor = System.Drawing.SystemColors.Control
    Me.sldAsymLimit.DecimalPlaces = 0
    Me.sldAsymLimit.EnableButtons = True
    Me.sldAsymLimit.EnableSlider = True
    Me.sldAsymLimit.EnableVirtualSlider = False
    Me.sldAsymLimit.Maximum = 20.0R
    Me.sldAsymLimit.MinDigits = 1
    Me.sldAsymLimit.Minimum = 0.0R
    Me.sldAsymLimit.Name = "sldAsymLimit"
    Me.sldAsymLimit.StepSize = 1.0R
    Me.sldAsymLimit.TextBoxWidth = 54
    Me.sldAsymLimit.Value = 2.0R
    '
    'sldGSMar
    '
    resources.ApplyResources(Me.sldGSMar, "sldGSMar")
    Me.sldGSMar.BackColor = System.Drawing.SystemColors.Control
    Me.sldGSMar.DecimalPlaces = 0
    Me.sldGSMar.EnableButtons = True
    Me.sldGSMar.EnableSlider = True
    Me.sldGSMar.EnableVirtualSlider = False
    Me.sldGSMar.Maximum = 10.0R
    Me.sldGSMar.MinDigits = 1
    Me.sldGSMar.Minimum = 0.0R
    Me.sldGSMar.Name = "sldGSMar"
    Me.sldGSMar.StepSize = 1.0R
    Me.sldGSMar.TextBoxWidth = 54
    Me.sldGSMar.Value = 2.0R
    '
    'sldGSMin
    '
    resources.ApplyResources(Me.sldGSMin, "sldGSMin")
    Me.sldGSMin.BackColor = System.Drawing.SystemColors.Control
    Me.sldGSMin.DecimalPlaces = 0
    Me.sldGSMin.EnableButtons = True
    Me.sldGSMin.EnableSlider = True
    Me.sldGSMin.EnableVirtualSlider = False
    Me.sldGSMin.Maximum = 1023.0R
    Me.sldGSMin.MinDigits = 1
    Me.sldGSMin.Minimum = 0.0R
    Me.sldGSMin.Name = "sldGSMin"
    Me.sldGSMin.StepSize = 1.0R
    Me.sldGSMin.TextBoxWidth = 54
    Me.sldGSMin.Value = 2.0R
    '
    'PropertyGrid1
    '
    resources.ApplyResources(Me.PropertyGrid1, "PropertyGrid1")
    Me.PropertyGrid1.Name = "PropertyGrid1"
    Me.PropertyGrid1.PropertySort = System.Windows.Forms.PropertySort.Categorized
    Me.PropertyGrid1.ToolbarVisible = False
    '
    'Label16
    '
    resources.ApplyResources(Me.Label16, "Label16")
    Me.Label16.BackColor = System.Drawing.Color.Transparent
    Me.Label16.Name = "Label16"
    '
    'SetMasterCamera_Button
    '
    Me.SetMasterCamera_Button.BackColor = System.Drawing.SystemColors.Control
    resources.ApplyResources(Me.SetMasterCamera_Button, "SetMasterCamera_Button")
    Me.SetMasterCamera_Button.Name = "SetMasterCamera_Button"
    Me.SetMasterCamera_Button.UseVisualStyleBackColor = False
    '
    'GroupBox3
    '
    Me.GroupBox3.BackColor = System.Drawing.Color.Transparent
    Me.GroupBox3.Controls.Add(Me.Label6)
    Me.GroupBox3.Controls.Add(Me.MasterCameraSync_Combo)
    Me.GroupBox3.Controls.Add(Me.SlaveCameraSync_Combo)
    Me.GroupBox3.Controls.Add(Me.Label15)
    Me.GroupBox3.ForeColor = System.Drawing.SystemColors.ControlText
    resources.ApplyResources(Me.GroupBox3, "GroupBox3")
    Me.GroupBox3.Name = "GroupBox3"
    Me.GroupBox3.TabStop = False
    '
    'Label6
    '
    resources.ApplyResources(Me.Label6, "Label6")
    Me.Label6.Name = "Label6"
    '
    'MasterCameraSync_Combo
    '
    Me.MasterCameraSync_Combo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    Me.MasterCameraSync_Combo.FormattingEnabled = True
    Me.MasterCameraSync_Combo.Items.AddRange(New Object() {resources.GetString("MasterCameraSync_Combo.Items"), resources.GetString("MasterCameraSync_Combo.Items1"), resources.GetString("MasterCameraSync_Combo.Items2"), resources.GetString("MasterCameraSync_Combo.Items3"), resources.GetString("MasterCameraSync_Combo.Items4")})
    resources.ApplyResources(Me.MasterCameraSync_Combo, "MasterCameraSync_Combo")
    Me.MasterCameraSync_Combo.Name = "MasterCameraSync_Combo"
    '
    'SlaveCameraSync_Combo
    '
    Me.SlaveCameraSync_Combo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    Me.SlaveCameraSync_Combo.FormattingEnabled = True
    Me.SlaveCameraSync_Combo.Items.AddRange(New Object() {resources.GetString("SlaveCameraSync_Combo.Items"), resources.GetString("SlaveCameraSync_Combo.Items1")})
    resources.ApplyResources(Me.SlaveCameraSync_Combo, "SlaveCameraSync_Combo")
    Me.SlaveCameraSync_Combo.Name = "SlaveCameraSync_Combo"
    '
    'Label15
    '
    resources.ApplyResources(Me.Label15, "Label15")
    Me.Label15.Name = "Label15"
    '
    'NewRomButton
    '
    Me.NewRomButton.BackColor = System.Drawing.SystemColors.Control
    Me.NewRomButton.Cursor = System.Windows.Forms.Cursors.Default
    resources.ApplyResources(Me.NewRomButton, "NewRomButton")
    Me.NewRomButton.ForeColor = System.Drawing.SystemColors.ControlText
    Me.NewRomButton.Name = "NewRomButton"
    Me.NewRomButton.UseVisualStyleBackColor = False
    '
    'SunLightFilter_cb
    '
    resources.ApplyResources(Me.SunLightFilter_cb, "SunLightFilter_cb")
    Me.SunLightFilter_cb.BackColor = System.Drawing.Color.Transparent
    Me.SunLightFilter_cb.Cursor = System.Windows.Forms.Cursors.Default
    Me.SunLightFilter_cb.ForeColor = System.Drawing.SystemColors.ControlText
    Me.SunLightFilter_cb.Name = "SunLightFilter_cb"
    Me.SunLightFilter_cb.UseVisualStyleBackColor = False
    '
    'GroupBox2
    '
    Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
    Me.GroupBox2.Controls.Add(Me.Label7)
    Me.GroupBox2.Controls.Add(Me.DedicatedNicAddressCombo)
    Me.GroupBox2.Controls.Add(Me.TellCamsTheNetwork_Button)
    Me.GroupBox2.ForeColor = System.Drawing.SystemColors.ControlText
    resources.ApplyResources(Me.GroupBox2, "GroupBox2")
    Me.GroupBox2.Name = "GroupBox2"
    Me.GroupBox2.TabStop = False
    '
    'Label7
    '
    resources.ApplyResources(Me.Label7, "Label7")
    Me.Label7.Name = "Label7"
    '
    'DedicatedNicAddressCombo
    '
    Me.DedicatedNicAddressCombo.BackColor = System.Drawing.SystemColors.Window
    Me.DedicatedNicAddressCombo.Cursor = System.Windows.Forms.Cursors.Default
    Me.DedicatedNicAddressCombo.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
    resources.ApplyResources(Me.DedicatedNicAddressCombo, "DedicatedNicAddressCombo")
    Me.DedicatedNicAddressCombo.ForeColor = System.Drawing.SystemColors.WindowText
    Me.DedicatedNicAddressCombo.Name = "DedicatedNicAddressCombo"
    '
    'TellCamsTheNetwork_Button
    '
    resources.ApplyResources(Me.TellCamsTheNetwork_Button, "TellCamsTheNetwork_Button")
    Me.TellCamsTheNetwork_Button.BackColor = System.Drawing.SystemColors.Control
    Me.TellCamsTheNetwork_Button.Name = "TellCamsTheNetwork_Button"
    Me.TellCamsTheNetwork_Button.UseVisualStyleBackColor = False
    '
    'TabControl1
    '
    Me.TabControl1.CanReorderTabs = True
    '
    '
    '
    Me.TabControl1.ColorScheme.TabBackground = System.Drawing.SystemColors.Control
    Me.TabControl1.ColorScheme.TabBackground2 = System.Drawing.SystemColors.Control
    Me.TabControl1.ColorScheme.TabItemBackground = System.Drawing.SystemColors.Control
    Me.TabControl1.ColorScheme.TabItemBackground2 = System.Drawing.SystemColors.Control
    Me.TabControl1.ColorScheme.TabItemBorder = System.Drawing.Color.Black
    Me.TabControl1.ColorScheme.TabItemBorderDark = System.Drawing.Color.White
    Me.TabControl1.ColorScheme.TabItemHotBackground = System.Drawing.SystemColors.Control
    Me.TabControl1.ColorScheme.TabItemHotBackground2 = System.Drawing.SystemColors.Control
    Me.TabControl1.ColorScheme.TabItemHotBorder = System.Drawing.Color.Black
    Me.TabControl1.ColorScheme.TabItemHotBorderDark = System.Drawing.Color.White
    Me.TabControl1.ColorScheme.TabItemHotBorderLight = System.Drawing.Color.White
    Me.TabControl1.ColorScheme.TabItemSelectedBackground = System.Drawing.SystemColors.Control
    Me.TabControl1.ColorScheme.TabItemSelectedBackground2 = System.Drawing.SystemColors.Control
    Me.TabControl1.ColorScheme.TabItemSelectedBorder = System.Drawing.Color.Black
    Me.TabControl1.ColorScheme.TabPanelBackground = System.Drawing.SystemColors.Control
    Me.TabControl1.ColorScheme.TabPanelBackground2 = System.Drawing.SystemColors.Control
    Me.TabControl1.ColorScheme.TabPanelBorder = System.Drawing.Color.Black
    Me.TabControl1.Controls.Add(Me.TabControlPanel1)
    Me.TabControl1.Controls.Add(Me.TabControlPanel2)
    Me.TabControl1.Controls.Add(Me.TabControlPanel3)
    resources.ApplyResources(Me.TabControl1, "TabControl1")
    Me.TabControl1.Name = "TabControl1"
    Me.TabControl1.SelectedTabFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
    Me.TabControl1.SelectedTabIndex = 0
    Me.TabControl1.TabAlignment = DevComponents.DotNetBar.eTabStripAlignment.Top
    Me.TabControl1.TabLayoutType = DevComponents.DotNetBar.eTabLayoutType.FixedWithNavigationBox
    Me.TabControl1.Tabs.Add(Me.ConfigurationTab)
    Me.TabControl1.Tabs.Add(Me.GreyScaleTab)
    Me.TabControl1.Tabs.Add(Me.CondorTab)
    '
    'TabControlPanel1
    '
    resources.ApplyResources(Me.TabControlPanel1, "TabControlPanel1")
    Me.TabControlPanel1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
    Me.TabControlPanel1.Controls.Add(Me.R12_SubSampleMode_CheckBox)
    Me.TabControlPanel1.Controls.Add(Me.GroupBox3)
    Me.TabControlPanel1.Controls.Add(Me.PropertyGrid1)
    Me.TabControlPanel1.Controls.Add(Me.GroupBox2)
    Me.TabControlPanel1.Controls.Add(Me.Label16)
    Me.TabControlPanel1.Controls.Add(Me.SunLightFilter_cb)
    Me.TabControlPanel1.Controls.Add(Me.SetMasterCamera_Button)
    Me.TabControlPanel1.Controls.Add(Me.NewRomButton)
    Me.TabControlPanel1.DisabledBackColor = System.Drawing.Color.Empty
    Me.TabControlPanel1.Name = "TabControlPanel1"
    Me.TabControlPanel1.Style.BackColor1.Color = System.Drawing.SystemColors.Control
    Me.TabControlPanel1.Style.BackColor2.Color = System.Drawing.SystemColors.Control
    Me.TabControlPanel1.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
    Me.TabControlPanel1.Style.BorderColor.Color = System.Drawing.Color.Black
    Me.TabControlPanel1.Style.BorderSide = CType(((DevComponents.DotNetBar.eBorderSide.Top Or DevComponents.DotNetBar.eBorderSide.Bottom) _
                Or DevComponents.DotNetBar.eBorderSide.Right), DevComponents.DotNetBar.eBorderSide)
    Me.TabControlPanel1.TabItem = Me.ConfigurationTab
    '
    'R12_SubSampleMode_CheckBox
    '
    resources.ApplyResources(Me.R12_SubSampleMode_CheckBox, "R12_SubSampleMode_CheckBox")
    Me.R12_SubSampleMode_CheckBox.BackColor = System.Drawing.Color.Transparent
    Me.R12_SubSampleMode_CheckBox.Name = "R12_SubSampleMode_CheckBox"
    Me.R12_SubSampleMode_CheckBox.UseVisualStyleBackColor = False
    '
    'ConfigurationTab
    '
    Me.ConfigurationTab.AttachedControl = Me.TabControlPanel1
    Me.ConfigurationTab.Name = "ConfigurationTab"
    resources.ApplyResources(Me.ConfigurationTab, "ConfigurationTab")
    '
    'TabControlPanel2
    '
    resources.ApplyResources(Me.TabControlPanel2, "TabControlPanel2")
    Me.TabControlPanel2.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
    Me.TabControlPanel2.Controls.Add(Me.GroupBox1)
    Me.TabControlPanel2.Controls.Add(Me.gbCentroidMode)
    Me.TabControlPanel2.Controls.Add(Me.gbAdvanced)
    Me.TabControlPanel2.Controls.Add(Me.gbGSViz)
    Me.TabControlPanel2.Controls.Add(Label3)
    Me.TabControlPanel2.DisabledBackColor = System.Drawing.Color.Empty
    Me.TabControlPanel2.Name = "TabControlPanel2"
    Me.TabControlPanel2.Style.BackColor1.Color = System.Drawing.SystemColors.Control
    Me.TabControlPanel2.Style.BackColor2.Color = System.Drawing.SystemColors.Control
    Me.TabControlPanel2.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
    Me.TabControlPanel2.Style.BorderColor.Color = System.Drawing.Color.Black
    Me.TabControlPanel2.Style.BorderSide = CType(((DevComponents.DotNetBar.eBorderSide.Top Or DevComponents.DotNetBar.eBorderSide.Bottom) _
                Or DevComponents.DotNetBar.eBorderSide.Right), DevComponents.DotNetBar.eBorderSide)
    Me.TabControlPanel2.TabItem = Me.GreyScaleTab
    '
    'GroupBox1
    '
    Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
    Me.GroupBox1.Controls.Add(Me.ShapeAnalysisOption_Weak)
    Me.GroupBox1.Controls.Add(Me.ShapeAnalysisOption_Normal)
    Me.GroupBox1.Controls.Add(Me.ShapeAnalysisOption_None)
    Me.GroupBox1.ForeColor = System.Drawing.SystemColors.ControlText
    resources.ApplyResources(Me.GroupBox1, "GroupBox1")
    Me.GroupBox1.Name = "GroupBox1"
    Me.GroupBox1.TabStop = False
    '
    'ShapeAnalysisOption_Weak
    '
    resources.ApplyResources(Me.ShapeAnalysisOption_Weak, "ShapeAnalysisOption_Weak")
    Me.ShapeAnalysisOption_Weak.Name = "ShapeAnalysisOption_Weak"
    Me.ShapeAnalysisOption_Weak.TabStop = True
    Me.ShapeAnalysisOption_Weak.UseVisualStyleBackColor = True
    '
    'ShapeAnalysisOption_Normal
    '
    resources.ApplyResources(Me.ShapeAnalysisOption_Normal, "ShapeAnalysisOption_Normal")
    Me.ShapeAnalysisOption_Normal.Name = "ShapeAnalysisOption_Normal"
    Me.ShapeAnalysisOption_Normal.TabStop = True
    Me.ShapeAnalysisOption_Normal.UseVisualStyleBackColor = True
    '
    'ShapeAnalysisOption_None
    '
    resources.ApplyResources(Me.ShapeAnalysisOption_None, "ShapeAnalysisOption_None")
    Me.ShapeAnalysisOption_None.Name = "ShapeAnalysisOption_None"
    Me.ShapeAnalysisOption_None.TabStop = True
    Me.ShapeAnalysisOption_None.UseVisualStyleBackColor = True
    '
    'GreyScaleTab
    '
    Me.GreyScaleTab.AttachedControl = Me.TabControlPanel2
    Me.GreyScaleTab.Name = "GreyScaleTab"
    resources.ApplyResources(Me.GreyScaleTab, "GreyScaleTab")
    '
    'TabControlPanel3
    '
    resources.ApplyResources(Me.TabControlPanel3, "TabControlPanel3")
    Me.TabControlPanel3.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
    Me.TabControlPanel3.Controls.Add(Me.GroupBox6)
    Me.TabControlPanel3.Controls.Add(GroupBox5)
    Me.TabControlPanel3.Controls.Add(GroupBox4)
    Me.TabControlPanel3.DisabledBackColor = System.Drawing.Color.Empty
    Me.TabControlPanel3.Name = "TabControlPanel3"
    Me.TabControlPanel3.Style.BackColor1.Color = System.Drawing.SystemColors.Control
    Me.TabControlPanel3.Style.BackColor2.Color = System.Drawing.SystemColors.Control
    Me.TabControlPanel3.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
    Me.TabControlPanel3.Style.BorderColor.Color = System.Drawing.Color.Black
    Me.TabControlPanel3.Style.BorderSide = CType(((DevComponents.DotNetBar.eBorderSide.Top Or DevComponents.DotNetBar.eBorderSide.Bottom) _
                Or DevComponents.DotNetBar.eBorderSide.Right), DevComponents.DotNetBar.eBorderSide)
    Me.TabControlPanel3.TabItem = Me.CondorTab
    '
    'GroupBox6
    '
    Me.GroupBox6.BackColor = System.Drawing.Color.Transparent
    Me.GroupBox6.Controls.Add(Me.lblLensID)
    Me.GroupBox6.Controls.Add(Me.lblZoom)
    Me.GroupBox6.Controls.Add(Label5)
    Me.GroupBox6.Controls.Add(Label1)
    resources.ApplyResources(Me.GroupBox6, "GroupBox6")
    Me.GroupBox6.Name = "GroupBox6"
    Me.GroupBox6.TabStop = False
    '
    'CondorTab
    '
    Me.CondorTab.AttachedControl = Me.TabControlPanel3
    Me.CondorTab.Name = "CondorTab"
    resources.ApplyResources(Me.CondorTab, "CondorTab")
    '
    'TabControlPanel10
    '
    resources.ApplyResources(Me.TabControlPanel10, "TabControlPanel10")
    Me.TabControlPanel10.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
    Me.TabControlPanel10.Controls.Add(Me.GroupBox12)
    Me.TabControlPanel10.Controls.Add(Me.GroupBox13)
    Me.TabControlPanel10.Controls.Add(Me.GroupBox14)
    Me.TabControlPanel10.Controls.Add(Me.GroupBox15)
    Me.TabControlPanel10.Controls.Add(Label25)
    Me.TabControlPanel10.DisabledBackColor = System.Drawing.Color.Empty
    Me.TabControlPanel10.Name = "TabControlPanel10"
    Me.TabControlPanel10.Style.BackColor1.Color = System.Drawing.SystemColors.Control
    Me.TabControlPanel10.Style.BackColor2.Color = System.Drawing.SystemColors.Control
    Me.TabControlPanel10.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
    Me.TabControlPanel10.Style.BorderColor.Color = System.Drawing.Color.Black
    Me.TabControlPanel10.Style.BorderSide = CType(((DevComponents.DotNetBar.eBorderSide.Top Or DevComponents.DotNetBar.eBorderSide.Bottom) _
                Or DevComponents.DotNetBar.eBorderSide.Right), DevComponents.DotNetBar.eBorderSide)
    '
    'GroupBox12
    '
    Me.GroupBox12.BackColor = System.Drawing.Color.Transparent
    Me.GroupBox12.Controls.Add(Me.RadioButton1)
    Me.GroupBox12.Controls.Add(Me.RadioButton2)
    Me.GroupBox12.Controls.Add(Me.RadioButton3)
    Me.GroupBox12.ForeColor = System.Drawing.SystemColors.ControlText
    resources.ApplyResources(Me.GroupBox12, "GroupBox12")
    Me.GroupBox12.Name = "GroupBox12"
    Me.GroupBox12.TabStop = False
    '
    'RadioButton1
    '
    resources.ApplyResources(Me.RadioButton1, "RadioButton1")
    Me.RadioButton1.Name = "RadioButton1"
    Me.RadioButton1.TabStop = True
    Me.RadioButton1.UseVisualStyleBackColor = True
    '
    'RadioButton2
    '
    resources.ApplyResources(Me.RadioButton2, "RadioButton2")
    Me.RadioButton2.BackColor = System.Drawing.Color.Transparent
    Me.RadioButton2.Name = "RadioButton2"
    Me.RadioButton2.TabStop = True
    Me.RadioButton2.UseVisualStyleBackColor = False
    '
    'RadioButton3
    '
    resources.ApplyResources(Me.RadioButton3, "RadioButton3")
    Me.RadioButton3.BackColor = System.Drawing.Color.Transparent
    Me.RadioButton3.Name = "RadioButton3"
    Me.RadioButton3.TabStop = True
    Me.RadioButton3.UseVisualStyleBackColor = False
    '
    'GroupBox13
    '
    Me.GroupBox13.BackColor = System.Drawing.Color.Transparent
    Me.GroupBox13.Controls.Add(Me.RadioButton4)
    Me.GroupBox13.Controls.Add(Me.RadioButton5)
    Me.GroupBox13.ForeColor = System.Drawing.Color.Black
    resources.ApplyResources(Me.GroupBox13, "GroupBox13")
    Me.GroupBox13.Name = "GroupBox13"
    Me.GroupBox13.TabStop = False
    '
    'RadioButton4
    '
    resources.ApplyResources(Me.RadioButton4, "RadioButton4")
    Me.RadioButton4.BackColor = System.Drawing.Color.Transparent
    Me.RadioButton4.Name = "RadioButton4"
    Me.RadioButton4.Tag = "1"
    Me.RadioButton4.UseVisualStyleBackColor = False
    '
    'RadioButton5
    '
    resources.ApplyResources(Me.RadioButton5, "RadioButton5")
    Me.RadioButton5.Name = "RadioButton5"
    Me.RadioButton5.Tag = "2"
    Me.RadioButton5.UseVisualStyleBackColor = True
    '
    'GroupBox14
    '
    resources.ApplyResources(Me.GroupBox14, "GroupBox14")
    Me.GroupBox14.BackColor = System.Drawing.Color.Transparent
    Me.GroupBox14.Controls.Add(Label22)
    Me.GroupBox14.Controls.Add(Me.MyUpDown1)
    Me.GroupBox14.Controls.Add(Label23)
    Me.GroupBox14.Controls.Add(Label24)
    Me.GroupBox14.Controls.Add(Me.MyUpDown2)
    Me.GroupBox14.Controls.Add(Me.MyUpDown3)
    Me.GroupBox14.ForeColor = System.Drawing.Color.Black
    Me.GroupBox14.Name = "GroupBox14"
    Me.GroupBox14.TabStop = False
    '
    'MyUpDown1
    '
    resources.ApplyResources(Me.MyUpDown1, "MyUpDown1")
    Me.MyUpDown1.BackColor = System.Drawing.SystemColors.Control
    Me.MyUpDown1.DecimalPlaces = 0
    Me.MyUpDown1.EnableButtons = True
    Me.MyUpDown1.EnableSlider = True
    Me.MyUpDown1.EnableVirtualSlider = False
    Me.MyUpDown1.Maximum = 6.0R
    Me.MyUpDown1.MinDigits = 1
    Me.MyUpDown1.Minimum = 0.0R
    Me.MyUpDown1.Name = "MyUpDown1"
    Me.MyUpDown1.StepSize = 1.0R
    Me.MyUpDown1.TextBoxWidth = 54
    Me.MyUpDown1.Value = 2.0R
    '
    'MyUpDown2
    '
    resources.ApplyResources(Me.MyUpDown2, "MyUpDown2")
    Me.MyUpDown2.BackColor = System.Drawing.SystemColors.Control
    Me.MyUpDown2.DecimalPlaces = 0
    Me.MyUpDown2.EnableButtons = True
    Me.MyUpDown2.EnableSlider = True
    Me.MyUpDown2.EnableVirtualSlider = False
    Me.MyUpDown2.Maximum = 10.0R
    Me.MyUpDown2.MinDigits = 1
    Me.MyUpDown2.Minimum = 0.0R
    Me.MyUpDown2.Name = "MyUpDown2"
    Me.MyUpDown2.StepSize = 1.0R
    Me.MyUpDown2.TextBoxWidth = 54
    Me.MyUpDown2.Value = 2.0R
    '
    'MyUpDown3
    '
    resources.ApplyResources(Me.MyUpDown3, "MyUpDown3")
    Me.MyUpDown3.BackColor = System.Drawing.SystemColors.Control
    Me.MyUpDown3.DecimalPlaces = 0
    Me.MyUpDown3.EnableButtons = True
    Me.MyUpDown3.EnableSlider = True
    Me.MyUpDown3.EnableVirtualSlider = False
    Me.MyUpDown3.Maximum = 1023.0R
    Me.MyUpDown3.MinDigits = 1
    Me.MyUpDown3.Minimum = 0.0R
    Me.MyUpDown3.Name = "MyUpDown3"
    Me.MyUpDown3.StepSize = 1.0R
    Me.MyUpDown3.TextBoxWidth = 54
    Me.MyUpDown3.Value = 2.0R
    '
    'GroupBox15
    '
    Me.GroupBox15.BackColor = System.Drawing.Color.Transparent
    Me.GroupBox15.Controls.Add(Me.RadioButton6)
    Me.GroupBox15.Controls.Add(Me.RadioButton7)
    Me.GroupBox15.Controls.Add(Me.RadioButton8)
    Me.GroupBox15.ForeColor = System.Drawing.Color.Black
    resources.ApplyResources(Me.GroupBox15, "GroupBox15")
    Me.GroupBox15.Name = "GroupBox15"
    Me.GroupBox15.TabStop = False
    '
    'RadioButton6
    '
    resources.ApplyResources(Me.RadioButton6, "RadioButton6")
    Me.RadioButton6.Name = "RadioButton6"
    Me.RadioButton6.Tag = "0"
    Me.RadioButton6.UseVisualStyleBackColor = True
    '
    'RadioButton7
    '
    resources.ApplyResources(Me.RadioButton7, "RadioButton7")
    Me.RadioButton7.Name = "RadioButton7"
    Me.RadioButton7.Tag = "2"
    Me.RadioButton7.UseVisualStyleBackColor = True
    '
    'RadioButton8
    '
    resources.ApplyResources(Me.RadioButton8, "RadioButton8")
    Me.RadioButton8.Name = "RadioButton8"
    Me.RadioButton8.Tag = "1"
    Me.RadioButton8.UseVisualStyleBackColor = True
    '
    'CameraSettings
    '
    resources.ApplyResources(Me, "$this")
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.Controls.Add(Me.TabControl1)
    Me.DoubleBuffered = True
    Me.Name = "CameraSettings"
    GroupBox4.ResumeLayout(False)
    GroupBox5.ResumeLayout(False)
    Me.gbCentroidMode.ResumeLayout(False)
    Me.gbCentroidMode.PerformLayout()
    Me.gbGSViz.ResumeLayout(False)
    Me.gbGSViz.PerformLayout()
    Me.gbAdvanced.ResumeLayout(False)
    Me.gbAdvanced.PerformLayout()
    Me.GroupBox3.ResumeLayout(False)
    Me.GroupBox3.PerformLayout()
    Me.GroupBox2.ResumeLayout(False)
    Me.GroupBox2.PerformLayout()
    CType(Me.TabControl1, System.ComponentModel.ISupportInitialize).EndInit()
    Me.TabControl1.ResumeLayout(False)
    Me.TabControlPanel1.ResumeLayout(False)
    Me.TabControlPanel1.PerformLayout()
    Me.TabControlPanel2.ResumeLayout(False)
    Me.TabControlPanel2.PerformLayout()
    Me.GroupBox1.ResumeLayout(False)
    Me.GroupBox1.PerformLayout()
    Me.TabControlPanel3.ResumeLayout(False)
    Me.GroupBox6.ResumeLayout(False)
    Me.GroupBox6.PerformLayout()
    Me.TabControlPanel10.ResumeLayout(False)
    Me.TabControlPanel10.PerformLayout()
    Me.GroupBox12.ResumeLayout(False)
    Me.GroupBox12.PerformLayout()
    Me.GroupBox13.ResumeLayout(False)
    Me.GroupBox13.PerformLayout()
    Me.GroupBox14.ResumeLayout(False)
    Me.GroupBox14.PerformLayout()
    Me.GroupBox15.ResumeLayout(False)
    Me.GroupBox15.PerformLayout()
    Me.ResumeLayout(False)
  End Sub

    Private WithEvents rbGSCent As System.Windows.Forms.RadioButton
    Private WithEvents rbEdgeCent As System.Windows.Forms.RadioButton
    Private WithEvents rbGSVizUnprocessed As System.Windows.Forms.RadioButton
    Private WithEvents rbGSVizAboveThreshold As System.Windows.Forms.RadioButton
    Private WithEvents rbGSVizAboveFloor As System.Windows.Forms.RadioButton
    Private WithEvents sldGSMin As MyUpDown
    Private WithEvents sldGSMar As MyUpDown
    Friend WithEvents gbCentroidMode As System.Windows.Forms.GroupBox
    Friend WithEvents gbGSViz As System.Windows.Forms.GroupBox
    Private WithEvents sldAsymLimit As MyUpDown
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents SlaveCameraSync_Combo As System.Windows.Forms.ComboBox
    Friend WithEvents MasterCameraSync_Combo As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents DedicatedNicAddressCombo As coRTex.cComboBoxAdv
    Friend WithEvents TellCamsTheNetwork_Button As System.Windows.Forms.Button
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents NewRomButton As System.Windows.Forms.Button
    Friend WithEvents SunLightFilter_cb As System.Windows.Forms.CheckBox
    Friend WithEvents PropertyGrid1 As System.Windows.Forms.PropertyGrid
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents SetMasterCamera_Button As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents ShapeAnalysisOption_Weak As System.Windows.Forms.RadioButton
    Friend WithEvents ShapeAnalysisOption_Normal As System.Windows.Forms.RadioButton
    Friend WithEvents ShapeAnalysisOption_None As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Private WithEvents btnapertureOpen As System.Windows.Forms.Button
    Private WithEvents btnapertureDec1 As System.Windows.Forms.Button
    Private WithEvents btnapertureInc10 As System.Windows.Forms.Button
    Private WithEvents btnapertureDec5 As System.Windows.Forms.Button
    Private WithEvents btnapertureInc5 As System.Windows.Forms.Button
    Private WithEvents btnapertureDec10 As System.Windows.Forms.Button
    Private WithEvents btnapertureInc1 As System.Windows.Forms.Button
    Private WithEvents btnapertureClosed As System.Windows.Forms.Button
    Private WithEvents btnFocusInfinity As System.Windows.Forms.Button
    Private WithEvents btnFocusDec10 As System.Windows.Forms.Button
    Private WithEvents btnFocusInc100 As System.Windows.Forms.Button
    Private WithEvents btnFocusDec50 As System.Windows.Forms.Button
    Private WithEvents btnFocusInc50 As System.Windows.Forms.Button
    Private WithEvents btnFocusDec100 As System.Windows.Forms.Button
    Private WithEvents btnFocusInc10 As System.Windows.Forms.Button
    Private WithEvents brnFocusZero As System.Windows.Forms.Button
    Friend WithEvents GroupBox12 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton3 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox13 As System.Windows.Forms.GroupBox
    Private WithEvents RadioButton4 As System.Windows.Forms.RadioButton
    Private WithEvents RadioButton5 As System.Windows.Forms.RadioButton
    Private WithEvents GroupBox14 As System.Windows.Forms.GroupBox
    Private WithEvents MyUpDown1 As MyUpDown
    Private WithEvents MyUpDown2 As MyUpDown
    Private WithEvents MyUpDown3 As MyUpDown
    Friend WithEvents GroupBox15 As System.Windows.Forms.GroupBox
    Private WithEvents RadioButton6 As System.Windows.Forms.RadioButton
    Private WithEvents RadioButton7 As System.Windows.Forms.RadioButton
    Private WithEvents RadioButton8 As System.Windows.Forms.RadioButton
    Friend WithEvents lblZoom As System.Windows.Forms.Label
    Friend WithEvents lblLensID As System.Windows.Forms.Label
    Friend WithEvents GSThresh As System.Windows.Forms.Label
    Friend WithEvents gsMarginLabel As System.Windows.Forms.Label
    Friend WithEvents lblAsymLimit As System.Windows.Forms.Label
    Private WithEvents TabControl1 As DevComponents.DotNetBar.TabControl
    Private WithEvents TabControlPanel1 As DevComponents.DotNetBar.TabControlPanel
    Private WithEvents ConfigurationTab As DevComponents.DotNetBar.TabItem
    Private WithEvents TabControlPanel2 As DevComponents.DotNetBar.TabControlPanel
    Private WithEvents GreyScaleTab As DevComponents.DotNetBar.TabItem
    Private WithEvents TabControlPanel3 As DevComponents.DotNetBar.TabControlPanel
    Private WithEvents CondorTab As DevComponents.DotNetBar.TabItem
    Private WithEvents TabControlPanel10 As DevComponents.DotNetBar.TabControlPanel
    Friend WithEvents R12_SubSampleMode_CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents gbAdvanced As System.Windows.Forms.GroupBox

End Class
