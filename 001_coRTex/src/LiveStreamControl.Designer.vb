<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LiveStreamControl
    Inherits ApplicationControl

    'UserControl overrides dispose to clean up the component list.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(LiveStreamControl))
        Me.m_pnlFrameCounter = New DevComponents.DotNetBar.PanelEx()
        Me.FrameCount_Label = New System.Windows.Forms.Label()
        Me.TimeCode_Label = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.m_CustomPanel = New DevComponents.DotNetBar.ExpandablePanel()
        Me.m_ObjectsPanel = New DevComponents.DotNetBar.ExpandablePanel()
        Me.lblNoMarkerSets = New System.Windows.Forms.Label()
        Me.m_SettingsPanel = New DevComponents.DotNetBar.ExpandablePanel()
        Me.m_EncodersPanel = New DevComponents.DotNetBar.ExpandablePanel()
        Me.m_lblTitle = New System.Windows.Forms.Label()
        Me.m_StatusPanel = New DevComponents.DotNetBar.ExpandablePanel()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.m_diagCameraNetwork = New coRTex.LiveStreamDiagnostic()
        Me.m_diagCalibration = New coRTex.LiveStreamDiagnostic()
        Me.m_diagGenlock = New coRTex.LiveStreamDiagnostic()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.m_pnlRecording = New DevComponents.DotNetBar.PanelEx()
        Me.TrialNameTextBox = New coRTex.MyTextEdit()
        Me.OKtoOverwrite_CheckBox = New System.Windows.Forms.CheckBox()
        Me.TrialNumberUpDown = New coRTex.MyUpDown()
        Me.TrialNumberLabel = New System.Windows.Forms.Label()
        Me.RecordButton = New System.Windows.Forms.Button()
        Me.TrialNameLabel = New System.Windows.Forms.Label()
        Me.m_pnlCapturePlayback = New System.Windows.Forms.TableLayoutPanel()
        Me.UnloadButton = New System.Windows.Forms.Button()
        Me.RunButton = New System.Windows.Forms.Button()
        Me.m_LoadCaptureHelper = New coRTex.LoadCaptureHelper()
        Me.ButtonX1 = New DevComponents.DotNetBar.ButtonX()
        Me.ExpandablePanel1 = New DevComponents.DotNetBar.ExpandablePanel()
        Me.m_pnlFrameCounter.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.m_ObjectsPanel.SuspendLayout()
        Me.m_StatusPanel.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.m_pnlRecording.SuspendLayout()
        Me.m_pnlCapturePlayback.SuspendLayout()
        Me.SuspendLayout()
        '
        'm_pnlFrameCounter
        '
        resources.ApplyResources(Me.m_pnlFrameCounter, "m_pnlFrameCounter")
        Me.m_pnlFrameCounter.CanvasColor = System.Drawing.SystemColors.Control
        Me.m_pnlFrameCounter.ColorSchemeStyle = CType(9, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.m_pnlFrameCounter.Controls.Add(Me.FrameCount_Label)
        Me.m_pnlFrameCounter.Controls.Add(Me.TimeCode_Label)
        Me.m_pnlFrameCounter.DisabledBackColor = System.Drawing.Color.Empty
        Me.m_pnlFrameCounter.Name = "m_pnlFrameCounter"
        Me.m_pnlFrameCounter.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.m_pnlFrameCounter.Style.BackColor1.ColorSchemePart = CType(51, DevComponents.DotNetBar.eColorSchemePart)
        Me.m_pnlFrameCounter.Style.BackColor2.ColorSchemePart = CType(52, DevComponents.DotNetBar.eColorSchemePart)
        Me.m_pnlFrameCounter.Style.Border = CType(1, DevComponents.DotNetBar.eBorderType)
        Me.m_pnlFrameCounter.Style.BorderColor.ColorSchemePart = CType(53, DevComponents.DotNetBar.eColorSchemePart)
        Me.m_pnlFrameCounter.Style.ForeColor.ColorSchemePart = CType(54, DevComponents.DotNetBar.eColorSchemePart)
        Me.m_pnlFrameCounter.Style.GradientAngle = 90
        '
        'FrameCount_Label
        '
        resources.ApplyResources(Me.FrameCount_Label, "FrameCount_Label")
        Me.FrameCount_Label.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.FrameCount_Label.Name = "FrameCount_Label"
        '
        'TimeCode_Label
        '
        resources.ApplyResources(Me.TimeCode_Label, "TimeCode_Label")
        Me.TimeCode_Label.Name = "TimeCode_Label"
        '
        'TableLayoutPanel1
        '
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.m_CustomPanel, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.m_ObjectsPanel, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.m_SettingsPanel, 0, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.m_EncodersPanel, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.m_lblTitle, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.m_StatusPanel, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel2, 0, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.m_pnlCapturePlayback, 0, 7)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'm_CustomPanel
        '
        resources.ApplyResources(Me.m_CustomPanel, "m_CustomPanel")
        Me.m_CustomPanel.CanvasColor = System.Drawing.SystemColors.Control
        Me.m_CustomPanel.ColorSchemeStyle = CType(9, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.m_CustomPanel.DisabledBackColor = System.Drawing.Color.Empty
        Me.m_CustomPanel.ExpandButtonVisible = False
        Me.m_CustomPanel.HideControlsWhenCollapsed = True
        Me.m_CustomPanel.Name = "m_CustomPanel"
        Me.m_CustomPanel.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.m_CustomPanel.Style.BackColor1.ColorSchemePart = CType(51, DevComponents.DotNetBar.eColorSchemePart)
        Me.m_CustomPanel.Style.BackColor2.ColorSchemePart = CType(52, DevComponents.DotNetBar.eColorSchemePart)
        Me.m_CustomPanel.Style.Border = CType(1, DevComponents.DotNetBar.eBorderType)
        Me.m_CustomPanel.Style.BorderColor.ColorSchemePart = CType(8, DevComponents.DotNetBar.eColorSchemePart)
        Me.m_CustomPanel.Style.ForeColor.ColorSchemePart = CType(40, DevComponents.DotNetBar.eColorSchemePart)
        Me.m_CustomPanel.Style.GradientAngle = 90
        Me.m_CustomPanel.TitleStyle.Alignment = System.Drawing.StringAlignment.Center
        Me.m_CustomPanel.TitleStyle.BackColor1.ColorSchemePart = CType(51, DevComponents.DotNetBar.eColorSchemePart)
        Me.m_CustomPanel.TitleStyle.BackColor2.ColorSchemePart = CType(52, DevComponents.DotNetBar.eColorSchemePart)
        Me.m_CustomPanel.TitleStyle.Border = CType(4, DevComponents.DotNetBar.eBorderType)
        Me.m_CustomPanel.TitleStyle.BorderColor.ColorSchemePart = CType(53, DevComponents.DotNetBar.eColorSchemePart)
        Me.m_CustomPanel.TitleStyle.ForeColor.ColorSchemePart = CType(54, DevComponents.DotNetBar.eColorSchemePart)
        Me.m_CustomPanel.TitleStyle.GradientAngle = 90
        '
        'm_ObjectsPanel
        '
        resources.ApplyResources(Me.m_ObjectsPanel, "m_ObjectsPanel")
        Me.m_ObjectsPanel.CanvasColor = System.Drawing.SystemColors.Control
        Me.m_ObjectsPanel.ColorSchemeStyle = CType(9, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.m_ObjectsPanel.Controls.Add(Me.lblNoMarkerSets)
        Me.m_ObjectsPanel.DisabledBackColor = System.Drawing.Color.Empty
        Me.m_ObjectsPanel.ExpandButtonVisible = False
        Me.m_ObjectsPanel.HideControlsWhenCollapsed = True
        Me.m_ObjectsPanel.Name = "m_ObjectsPanel"
        Me.m_ObjectsPanel.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.m_ObjectsPanel.Style.BackColor1.ColorSchemePart = CType(51, DevComponents.DotNetBar.eColorSchemePart)
        Me.m_ObjectsPanel.Style.BackColor2.ColorSchemePart = CType(52, DevComponents.DotNetBar.eColorSchemePart)
        Me.m_ObjectsPanel.Style.Border = CType(1, DevComponents.DotNetBar.eBorderType)
        Me.m_ObjectsPanel.Style.BorderColor.ColorSchemePart = CType(8, DevComponents.DotNetBar.eColorSchemePart)
        Me.m_ObjectsPanel.Style.ForeColor.ColorSchemePart = CType(40, DevComponents.DotNetBar.eColorSchemePart)
        Me.m_ObjectsPanel.Style.GradientAngle = 90
        Me.m_ObjectsPanel.TitleStyle.Alignment = System.Drawing.StringAlignment.Center
        Me.m_ObjectsPanel.TitleStyle.BackColor1.ColorSchemePart = CType(51, DevComponents.DotNetBar.eColorSchemePart)
        Me.m_ObjectsPanel.TitleStyle.BackColor2.ColorSchemePart = CType(52, DevComponents.DotNetBar.eColorSchemePart)
        Me.m_ObjectsPanel.TitleStyle.Border = CType(4, DevComponents.DotNetBar.eBorderType)
        Me.m_ObjectsPanel.TitleStyle.BorderColor.ColorSchemePart = CType(53, DevComponents.DotNetBar.eColorSchemePart)
        Me.m_ObjectsPanel.TitleStyle.ForeColor.ColorSchemePart = CType(54, DevComponents.DotNetBar.eColorSchemePart)
        Me.m_ObjectsPanel.TitleStyle.GradientAngle = 90
        '
        'lblNoMarkerSets
        '
        resources.ApplyResources(Me.lblNoMarkerSets, "lblNoMarkerSets")
        Me.lblNoMarkerSets.BackColor = System.Drawing.Color.Transparent
        Me.lblNoMarkerSets.Name = "lblNoMarkerSets"
        '
        'm_SettingsPanel
        '
        resources.ApplyResources(Me.m_SettingsPanel, "m_SettingsPanel")
        Me.m_SettingsPanel.CanvasColor = System.Drawing.SystemColors.Control
        Me.m_SettingsPanel.ColorSchemeStyle = CType(9, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.m_SettingsPanel.DisabledBackColor = System.Drawing.Color.Empty
        Me.m_SettingsPanel.HideControlsWhenCollapsed = True
        Me.m_SettingsPanel.Name = "m_SettingsPanel"
        Me.m_SettingsPanel.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.m_SettingsPanel.Style.BackColor1.ColorSchemePart = CType(51, DevComponents.DotNetBar.eColorSchemePart)
        Me.m_SettingsPanel.Style.BackColor2.ColorSchemePart = CType(52, DevComponents.DotNetBar.eColorSchemePart)
        Me.m_SettingsPanel.Style.Border = CType(1, DevComponents.DotNetBar.eBorderType)
        Me.m_SettingsPanel.Style.BorderColor.ColorSchemePart = CType(8, DevComponents.DotNetBar.eColorSchemePart)
        Me.m_SettingsPanel.Style.ForeColor.ColorSchemePart = CType(40, DevComponents.DotNetBar.eColorSchemePart)
        Me.m_SettingsPanel.Style.GradientAngle = 90
        Me.m_SettingsPanel.TitleStyle.Alignment = System.Drawing.StringAlignment.Center
        Me.m_SettingsPanel.TitleStyle.BackColor1.ColorSchemePart = CType(51, DevComponents.DotNetBar.eColorSchemePart)
        Me.m_SettingsPanel.TitleStyle.BackColor2.ColorSchemePart = CType(52, DevComponents.DotNetBar.eColorSchemePart)
        Me.m_SettingsPanel.TitleStyle.Border = CType(4, DevComponents.DotNetBar.eBorderType)
        Me.m_SettingsPanel.TitleStyle.BorderColor.ColorSchemePart = CType(53, DevComponents.DotNetBar.eColorSchemePart)
        Me.m_SettingsPanel.TitleStyle.ForeColor.ColorSchemePart = CType(54, DevComponents.DotNetBar.eColorSchemePart)
        Me.m_SettingsPanel.TitleStyle.GradientAngle = 90
        '
        'm_EncodersPanel
        '
        resources.ApplyResources(Me.m_EncodersPanel, "m_EncodersPanel")
        Me.m_EncodersPanel.CanvasColor = System.Drawing.SystemColors.Control
        Me.m_EncodersPanel.ColorSchemeStyle = CType(9, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.m_EncodersPanel.DisabledBackColor = System.Drawing.Color.Empty
        Me.m_EncodersPanel.ExpandButtonVisible = False
        Me.m_EncodersPanel.HideControlsWhenCollapsed = True
        Me.m_EncodersPanel.Name = "m_EncodersPanel"
        Me.m_EncodersPanel.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.m_EncodersPanel.Style.BackColor1.ColorSchemePart = CType(51, DevComponents.DotNetBar.eColorSchemePart)
        Me.m_EncodersPanel.Style.BackColor2.ColorSchemePart = CType(52, DevComponents.DotNetBar.eColorSchemePart)
        Me.m_EncodersPanel.Style.Border = CType(1, DevComponents.DotNetBar.eBorderType)
        Me.m_EncodersPanel.Style.BorderColor.ColorSchemePart = CType(8, DevComponents.DotNetBar.eColorSchemePart)
        Me.m_EncodersPanel.Style.ForeColor.ColorSchemePart = CType(40, DevComponents.DotNetBar.eColorSchemePart)
        Me.m_EncodersPanel.Style.GradientAngle = 90
        Me.m_EncodersPanel.TitleStyle.Alignment = System.Drawing.StringAlignment.Center
        Me.m_EncodersPanel.TitleStyle.BackColor1.ColorSchemePart = CType(51, DevComponents.DotNetBar.eColorSchemePart)
        Me.m_EncodersPanel.TitleStyle.BackColor2.ColorSchemePart = CType(52, DevComponents.DotNetBar.eColorSchemePart)
        Me.m_EncodersPanel.TitleStyle.Border = CType(4, DevComponents.DotNetBar.eBorderType)
        Me.m_EncodersPanel.TitleStyle.BorderColor.ColorSchemePart = CType(53, DevComponents.DotNetBar.eColorSchemePart)
        Me.m_EncodersPanel.TitleStyle.ForeColor.ColorSchemePart = CType(54, DevComponents.DotNetBar.eColorSchemePart)
        Me.m_EncodersPanel.TitleStyle.GradientAngle = 90
        '
        'm_lblTitle
        '
        resources.ApplyResources(Me.m_lblTitle, "m_lblTitle")
        Me.m_lblTitle.Name = "m_lblTitle"
        '
        'm_StatusPanel
        '
        resources.ApplyResources(Me.m_StatusPanel, "m_StatusPanel")
        Me.m_StatusPanel.CanvasColor = System.Drawing.SystemColors.Control
        Me.m_StatusPanel.ColorSchemeStyle = CType(9, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.m_StatusPanel.Controls.Add(Me.TableLayoutPanel3)
        Me.m_StatusPanel.DisabledBackColor = System.Drawing.Color.Empty
        Me.m_StatusPanel.ExpandButtonVisible = False
        Me.m_StatusPanel.HideControlsWhenCollapsed = True
        Me.m_StatusPanel.Name = "m_StatusPanel"
        Me.m_StatusPanel.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.m_StatusPanel.Style.BackColor1.ColorSchemePart = CType(51, DevComponents.DotNetBar.eColorSchemePart)
        Me.m_StatusPanel.Style.BackColor2.ColorSchemePart = CType(52, DevComponents.DotNetBar.eColorSchemePart)
        Me.m_StatusPanel.Style.Border = CType(1, DevComponents.DotNetBar.eBorderType)
        Me.m_StatusPanel.Style.BorderColor.ColorSchemePart = CType(8, DevComponents.DotNetBar.eColorSchemePart)
        Me.m_StatusPanel.Style.ForeColor.ColorSchemePart = CType(40, DevComponents.DotNetBar.eColorSchemePart)
        Me.m_StatusPanel.Style.GradientAngle = 90
        Me.m_StatusPanel.TitleStyle.Alignment = System.Drawing.StringAlignment.Center
        Me.m_StatusPanel.TitleStyle.BackColor1.ColorSchemePart = CType(51, DevComponents.DotNetBar.eColorSchemePart)
        Me.m_StatusPanel.TitleStyle.BackColor2.ColorSchemePart = CType(52, DevComponents.DotNetBar.eColorSchemePart)
        Me.m_StatusPanel.TitleStyle.Border = CType(4, DevComponents.DotNetBar.eBorderType)
        Me.m_StatusPanel.TitleStyle.BorderColor.ColorSchemePart = CType(53, DevComponents.DotNetBar.eColorSchemePart)
        Me.m_StatusPanel.TitleStyle.ForeColor.ColorSchemePart = CType(54, DevComponents.DotNetBar.eColorSchemePart)
        Me.m_StatusPanel.TitleStyle.GradientAngle = 90
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.TableLayoutPanel3, "TableLayoutPanel3")
        Me.TableLayoutPanel3.Controls.Add(Me.m_diagCameraNetwork, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.m_diagCalibration, 0, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.m_diagGenlock, 0, 2)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        '
        'm_diagCameraNetwork
        '
        resources.ApplyResources(Me.m_diagCameraNetwork, "m_diagCameraNetwork")
        Me.m_diagCameraNetwork.BackColor = System.Drawing.Color.Transparent
        Me.m_diagCameraNetwork.Button1Text = "Fix"
        Me.m_diagCameraNetwork.Button2Text = "Button2"
        Me.m_diagCameraNetwork.Button3Text = "Button3"
        Me.m_diagCameraNetwork.CallbackData = Nothing
        Me.m_diagCameraNetwork.DiagnosticName = "Camera Network"
        Me.m_diagCameraNetwork.DiagnosticType = ""
        Me.m_diagCameraNetwork.Name = "m_diagCameraNetwork"
        Me.m_diagCameraNetwork.ShowButton1 = True
        Me.m_diagCameraNetwork.ShowButton2 = False
        Me.m_diagCameraNetwork.ShowButton3 = False
        Me.m_diagCameraNetwork.ShowLight = True
        Me.m_diagCameraNetwork.TypeColumnWidth = 75
        '
        'm_diagCalibration
        '
        resources.ApplyResources(Me.m_diagCalibration, "m_diagCalibration")
        Me.m_diagCalibration.BackColor = System.Drawing.Color.Transparent
        Me.m_diagCalibration.Button1Text = "Fix"
        Me.m_diagCalibration.Button2Text = "Button2"
        Me.m_diagCalibration.Button3Text = "Button3"
        Me.m_diagCalibration.CallbackData = Nothing
        Me.m_diagCalibration.DiagnosticName = "System Calibration"
        Me.m_diagCalibration.DiagnosticType = ""
        Me.m_diagCalibration.Name = "m_diagCalibration"
        Me.m_diagCalibration.ShowButton1 = True
        Me.m_diagCalibration.ShowButton2 = False
        Me.m_diagCalibration.ShowButton3 = False
        Me.m_diagCalibration.ShowLight = True
        Me.m_diagCalibration.TypeColumnWidth = 75
        '
        'm_diagGenlock
        '
        resources.ApplyResources(Me.m_diagGenlock, "m_diagGenlock")
        Me.m_diagGenlock.BackColor = System.Drawing.Color.Transparent
        Me.m_diagGenlock.Button1Text = "Fix"
        Me.m_diagGenlock.Button2Text = "Button2"
        Me.m_diagGenlock.Button3Text = "Button3"
        Me.m_diagGenlock.CallbackData = Nothing
        Me.m_diagGenlock.DiagnosticName = "Genlock Signal"
        Me.m_diagGenlock.DiagnosticType = ""
        Me.m_diagGenlock.Name = "m_diagGenlock"
        Me.m_diagGenlock.ShowButton1 = False
        Me.m_diagGenlock.ShowButton2 = False
        Me.m_diagGenlock.ShowButton3 = False
        Me.m_diagGenlock.ShowLight = True
        Me.m_diagGenlock.TypeColumnWidth = 75
        '
        'TableLayoutPanel2
        '
        resources.ApplyResources(Me.TableLayoutPanel2, "TableLayoutPanel2")
        Me.TableLayoutPanel2.Controls.Add(Me.m_pnlFrameCounter, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.m_pnlRecording, 0, 0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        '
        'm_pnlRecording
        '
        resources.ApplyResources(Me.m_pnlRecording, "m_pnlRecording")
        Me.m_pnlRecording.CanvasColor = System.Drawing.SystemColors.Control
        Me.m_pnlRecording.ColorSchemeStyle = CType(9, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.m_pnlRecording.Controls.Add(Me.TrialNameTextBox)
        Me.m_pnlRecording.Controls.Add(Me.OKtoOverwrite_CheckBox)
        Me.m_pnlRecording.Controls.Add(Me.TrialNumberUpDown)
        Me.m_pnlRecording.Controls.Add(Me.TrialNumberLabel)
        Me.m_pnlRecording.Controls.Add(Me.RecordButton)
        Me.m_pnlRecording.Controls.Add(Me.TrialNameLabel)
        Me.m_pnlRecording.DisabledBackColor = System.Drawing.Color.Empty
        Me.m_pnlRecording.Name = "m_pnlRecording"
        Me.m_pnlRecording.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.m_pnlRecording.Style.BackColor1.ColorSchemePart = CType(51, DevComponents.DotNetBar.eColorSchemePart)
        Me.m_pnlRecording.Style.BackColor2.ColorSchemePart = CType(52, DevComponents.DotNetBar.eColorSchemePart)
        Me.m_pnlRecording.Style.Border = CType(1, DevComponents.DotNetBar.eBorderType)
        Me.m_pnlRecording.Style.BorderColor.ColorSchemePart = CType(53, DevComponents.DotNetBar.eColorSchemePart)
        Me.m_pnlRecording.Style.ForeColor.ColorSchemePart = CType(54, DevComponents.DotNetBar.eColorSchemePart)
        Me.m_pnlRecording.Style.GradientAngle = 90
        '
        'TrialNameTextBox
        '
        Me.TrialNameTextBox.Alignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.TrialNameTextBox.AllowEmpty = False
        resources.ApplyResources(Me.TrialNameTextBox, "TrialNameTextBox")
        Me.TrialNameTextBox.BackColor = System.Drawing.SystemColors.Window
        Me.TrialNameTextBox.BackColorOle = CType(-2147483643, Long)
        Me.TrialNameTextBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TrialNameTextBox.FontSize = 8.0!
        Me.TrialNameTextBox.MinDigits = 1
        Me.TrialNameTextBox.Name = "TrialNameTextBox"
        Me.TrialNameTextBox.Type = coRTex.MyTextEdit.DataType.Type_String
        '
        'OKtoOverwrite_CheckBox
        '
        resources.ApplyResources(Me.OKtoOverwrite_CheckBox, "OKtoOverwrite_CheckBox")
        Me.OKtoOverwrite_CheckBox.BackColor = System.Drawing.Color.Transparent
        Me.OKtoOverwrite_CheckBox.Cursor = System.Windows.Forms.Cursors.Default
        Me.OKtoOverwrite_CheckBox.ForeColor = System.Drawing.Color.Red
        Me.OKtoOverwrite_CheckBox.Name = "OKtoOverwrite_CheckBox"
        Me.OKtoOverwrite_CheckBox.UseVisualStyleBackColor = False
        '
        'TrialNumberUpDown
        '
        Me.TrialNumberUpDown.BackColor = System.Drawing.SystemColors.Control
        Me.TrialNumberUpDown.DecimalPlaces = 0
        Me.TrialNumberUpDown.EnableButtons = True
        Me.TrialNumberUpDown.EnableSlider = False
        Me.TrialNumberUpDown.EnableVirtualSlider = False
        resources.ApplyResources(Me.TrialNumberUpDown, "TrialNumberUpDown")
        Me.TrialNumberUpDown.Maximum = 9999.0R
        Me.TrialNumberUpDown.MinDigits = 1
        Me.TrialNumberUpDown.Minimum = 1.0R
        Me.TrialNumberUpDown.Name = "TrialNumberUpDown"
        Me.TrialNumberUpDown.StepSize = 1.0R
        Me.TrialNumberUpDown.TextBoxWidth = 23
        Me.TrialNumberUpDown.Value = 1.0R
        '
        'TrialNumberLabel
        '
        resources.ApplyResources(Me.TrialNumberLabel, "TrialNumberLabel")
        Me.TrialNumberLabel.BackColor = System.Drawing.Color.Transparent
        Me.TrialNumberLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.TrialNumberLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TrialNumberLabel.Name = "TrialNumberLabel"
        '
        'RecordButton
        '
        resources.ApplyResources(Me.RecordButton, "RecordButton")
        Me.RecordButton.Name = "RecordButton"
        Me.RecordButton.UseVisualStyleBackColor = True
        '
        'TrialNameLabel
        '
        resources.ApplyResources(Me.TrialNameLabel, "TrialNameLabel")
        Me.TrialNameLabel.BackColor = System.Drawing.Color.Transparent
        Me.TrialNameLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.TrialNameLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TrialNameLabel.Name = "TrialNameLabel"
        '
        'm_pnlCapturePlayback
        '
        resources.ApplyResources(Me.m_pnlCapturePlayback, "m_pnlCapturePlayback")
        Me.m_pnlCapturePlayback.Controls.Add(Me.UnloadButton, 2, 0)
        Me.m_pnlCapturePlayback.Controls.Add(Me.RunButton, 1, 0)
        Me.m_pnlCapturePlayback.Controls.Add(Me.m_LoadCaptureHelper, 0, 0)
        Me.m_pnlCapturePlayback.Name = "m_pnlCapturePlayback"
        '
        'UnloadButton
        '
        Me.UnloadButton.BackColor = System.Drawing.SystemColors.Control
        Me.UnloadButton.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.UnloadButton, "UnloadButton")
        Me.UnloadButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.UnloadButton.Image = My.Resources.Resources.X
        Me.UnloadButton.Name = "UnloadButton"
        Me.UnloadButton.UseMnemonic = False
        Me.UnloadButton.UseVisualStyleBackColor = False
        '
        'RunButton
        '
        Me.RunButton.BackColor = System.Drawing.SystemColors.Control
        Me.RunButton.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.RunButton, "RunButton")
        Me.RunButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.RunButton.Image = My.Resources.Resources.Run_Image
        Me.RunButton.Name = "RunButton"
        Me.RunButton.UseMnemonic = False
        Me.RunButton.UseVisualStyleBackColor = False
        '
        'm_LoadCaptureHelper
        '
        resources.ApplyResources(Me.m_LoadCaptureHelper, "m_LoadCaptureHelper")
        Me.m_LoadCaptureHelper.LoadSetupSetting = True
        Me.m_LoadCaptureHelper.Name = "m_LoadCaptureHelper"
        '
        'ButtonX1
        '
        Me.ButtonX1.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        resources.ApplyResources(Me.ButtonX1, "ButtonX1")
        Me.ButtonX1.Name = "ButtonX1"
        '
        'ExpandablePanel1
        '
        Me.ExpandablePanel1.DisabledBackColor = System.Drawing.Color.Empty
        resources.ApplyResources(Me.ExpandablePanel1, "ExpandablePanel1")
        Me.ExpandablePanel1.Name = "ExpandablePanel1"
        '
        'LiveStreamControl
        '
        Me.Controls.Add(Me.TableLayoutPanel1)
        resources.ApplyResources(Me, "$this")
        Me.Name = "LiveStreamControl"
        Me.m_pnlFrameCounter.ResumeLayout(False)
        Me.m_pnlFrameCounter.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.m_ObjectsPanel.ResumeLayout(False)
        Me.m_ObjectsPanel.PerformLayout()
        Me.m_StatusPanel.ResumeLayout(False)
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.m_pnlRecording.ResumeLayout(False)
        Me.m_pnlRecording.PerformLayout()
        Me.m_pnlCapturePlayback.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Private WithEvents ButtonX1 As DevComponents.DotNetBar.ButtonX
    Private WithEvents m_StatusPanel As DevComponents.DotNetBar.ExpandablePanel
    Private WithEvents m_EncodersPanel As DevComponents.DotNetBar.ExpandablePanel
    Private WithEvents ExpandablePanel1 As DevComponents.DotNetBar.ExpandablePanel
    Private WithEvents m_ObjectsPanel As DevComponents.DotNetBar.ExpandablePanel
    Friend WithEvents FrameCount_Label As System.Windows.Forms.Label
    Friend WithEvents TimeCode_Label As System.Windows.Forms.Label
    Private WithEvents m_pnlFrameCounter As DevComponents.DotNetBar.PanelEx
    Private WithEvents m_lblTitle As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Private WithEvents m_pnlRecording As DevComponents.DotNetBar.PanelEx
    Private WithEvents OKtoOverwrite_CheckBox As System.Windows.Forms.CheckBox
    Private WithEvents TrialNumberLabel As System.Windows.Forms.Label
    Friend WithEvents RecordButton As System.Windows.Forms.Button
    Private WithEvents TrialNameLabel As System.Windows.Forms.Label
    Protected WithEvents m_diagCalibration As LiveStreamDiagnostic
    Protected WithEvents m_diagCameraNetwork As LiveStreamDiagnostic
    Private WithEvents m_LoadCaptureHelper As LoadCaptureHelper
    Private WithEvents m_CustomPanel As DevComponents.DotNetBar.ExpandablePanel
    Private WithEvents m_SettingsPanel As DevComponents.DotNetBar.ExpandablePanel
    Protected WithEvents TrialNameTextBox As MyTextEdit
    Protected WithEvents TrialNumberUpDown As MyUpDown
    Private WithEvents lblNoMarkerSets As System.Windows.Forms.Label
    Private WithEvents RunButton As System.Windows.Forms.Button
    Private WithEvents m_pnlCapturePlayback As System.Windows.Forms.TableLayoutPanel
    Private WithEvents UnloadButton As System.Windows.Forms.Button
    Protected WithEvents m_diagGenlock As LiveStreamDiagnostic
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel

End Class
