<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ForcePlateEditor
    Inherits SmartForm

    'Form overrides dispose to clean up the component list.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ForcePlateEditor))
        Me.m_PanelPlateType = New System.Windows.Forms.Panel()
        Me.m_TypeInput = New System.Windows.Forms.ComboBox()
        Me.m_TypeLabel = New System.Windows.Forms.Label()
        Me.m_PanelScale = New System.Windows.Forms.Panel()
        Me.m_ScaleInput = New coRTex.MyTextEdit()
        Me.m_ScaleLabel = New System.Windows.Forms.Label()
        Me.m_PanelWidth = New System.Windows.Forms.Panel()
        Me.m_WidthInput = New coRTex.MyTextEdit()
        Me.m_WidthLabel = New System.Windows.Forms.Label()
        Me.m_UnitsLabel1 = New System.Windows.Forms.Label()
        Me.m_PanelLength = New System.Windows.Forms.Panel()
        Me.m_LengthInput = New coRTex.MyTextEdit()
        Me.m_LengthLabel = New System.Windows.Forms.Label()
        Me.m_UnitsLabel2 = New System.Windows.Forms.Label()
        Me.m_PanelSerialNum = New System.Windows.Forms.Panel()
        Me.m_SerialNumberInput = New coRTex.MyTextEdit()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.m_PanelAsyncDevice = New System.Windows.Forms.Panel()
        Me.m_AsyncPlateCombo = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.m_TableH = New System.Windows.Forms.TableLayoutPanel()
        Me.m_TableVRight = New System.Windows.Forms.TableLayoutPanel()
        Me.m_gbCalMatrix = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.m_CalibMatrixInput = New coRTex.MatrixInputPanel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.m_CalibInputTxtButton = New System.Windows.Forms.Button()
        Me.m_UnitsLabel6 = New System.Windows.Forms.Label()
        Me.m_KDZerosLabel = New System.Windows.Forms.Label()
        Me.m_KDRangeLabel = New System.Windows.Forms.Label()
        Me.m_KDCalPlus = New System.Windows.Forms.Label()
        Me.m_KDCalMinus = New System.Windows.Forms.Label()
        Me.m_KDConvLabel = New System.Windows.Forms.Label()
        Me.m_KDXYConv = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.m_TrackingCB = New System.Windows.Forms.CheckBox()
        Me.m_TrackingSegmentLabel = New System.Windows.Forms.Label()
        Me.m_TrackingObjectLabel = New System.Windows.Forms.Label()
        Me.m_TrackingSegmentInput = New System.Windows.Forms.ComboBox()
        Me.m_TrackingObjectInput = New System.Windows.Forms.ComboBox()
        Me.m_gbPositionOffset = New System.Windows.Forms.GroupBox()
        Me.m_TrackingTOffsetTxtButton = New System.Windows.Forms.Button()
        Me.m_TrackingTOffsetInput = New coRTex.MatrixInputPanel()
        Me.m_UnitsLabel5 = New System.Windows.Forms.Label()
        Me.m_gbRotationOffset = New System.Windows.Forms.GroupBox()
        Me.m_TrackingROffsetInput = New coRTex.MatrixInputPanel()
        Me.m_TrackingROffsetTxtButton = New System.Windows.Forms.Button()
        Me.m_TableVLeft = New System.Windows.Forms.TableLayoutPanel()
        Me.m_SpecGroup = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.m_btnTreadmetrixLocate = New System.Windows.Forms.Button()
        Me.m_gbPosition = New System.Windows.Forms.GroupBox()
        Me.m_LabOriginTxtButton = New System.Windows.Forms.Button()
        Me.m_OriginInput = New coRTex.MatrixInputPanel()
        Me.m_UnitsLabel3 = New System.Windows.Forms.Label()
        Me.m_gbRotationMatrix = New System.Windows.Forms.GroupBox()
        Me.m_LabMatrixTxtButton = New System.Windows.Forms.Button()
        Me.m_OrientMatrixInput = New coRTex.MatrixInputPanel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btnReadFromDevice = New System.Windows.Forms.Button()
        Me.m_gbElectOrigin = New System.Windows.Forms.GroupBox()
        Me.m_ElectOriginInput = New coRTex.MatrixInputPanel()
        Me.m_UnitsLabel4 = New System.Windows.Forms.Label()
        Me.m_ElectOriginTxtButton = New System.Windows.Forms.Button()
        Me.m_PanelPlateType.SuspendLayout()
        Me.m_PanelScale.SuspendLayout()
        Me.m_PanelWidth.SuspendLayout()
        Me.m_PanelLength.SuspendLayout()
        Me.m_PanelSerialNum.SuspendLayout()
        Me.m_PanelAsyncDevice.SuspendLayout()
        Me.m_TableH.SuspendLayout()
        Me.m_TableVRight.SuspendLayout()
        Me.m_gbCalMatrix.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.m_gbPositionOffset.SuspendLayout()
        Me.m_gbRotationOffset.SuspendLayout()
        Me.m_TableVLeft.SuspendLayout()
        Me.m_SpecGroup.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.m_gbPosition.SuspendLayout()
        Me.m_gbRotationMatrix.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.m_gbElectOrigin.SuspendLayout()
        Me.SuspendLayout()
        '
        'm_PanelPlateType
        '
        resources.ApplyResources(Me.m_PanelPlateType, "m_PanelPlateType")
        Me.m_PanelPlateType.Controls.Add(Me.m_TypeInput)
        Me.m_PanelPlateType.Controls.Add(Me.m_TypeLabel)
        Me.m_PanelPlateType.Name = "m_PanelPlateType"
        '
        'm_TypeInput
        '
        resources.ApplyResources(Me.m_TypeInput, "m_TypeInput")
        Me.m_TypeInput.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.m_TypeInput.FormattingEnabled = True
        Me.m_TypeInput.Name = "m_TypeInput"
        '
        'm_TypeLabel
        '
        resources.ApplyResources(Me.m_TypeLabel, "m_TypeLabel")
        Me.m_TypeLabel.Name = "m_TypeLabel"
        '
        'm_PanelScale
        '
        resources.ApplyResources(Me.m_PanelScale, "m_PanelScale")
        Me.m_PanelScale.Controls.Add(Me.m_ScaleInput)
        Me.m_PanelScale.Controls.Add(Me.m_ScaleLabel)
        Me.m_PanelScale.Name = "m_PanelScale"
        '
        'm_ScaleInput
        '
        Me.m_ScaleInput.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.m_ScaleInput.AllowEmpty = False
        resources.ApplyResources(Me.m_ScaleInput, "m_ScaleInput")
        Me.m_ScaleInput.BackColor = System.Drawing.SystemColors.Window
        Me.m_ScaleInput.BackColorOle = -2147483643
        Me.m_ScaleInput.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.m_ScaleInput.FontSize = 8.0!
        Me.m_ScaleInput.MinDigits = 1
        Me.m_ScaleInput.Name = "m_ScaleInput"
        Me.m_ScaleInput.Type = coRTex.MyTextEdit.DataType.Type_Double
        '
        'm_ScaleLabel
        '
        resources.ApplyResources(Me.m_ScaleLabel, "m_ScaleLabel")
        Me.m_ScaleLabel.Name = "m_ScaleLabel"
        '
        'm_PanelWidth
        '
        resources.ApplyResources(Me.m_PanelWidth, "m_PanelWidth")
        Me.m_PanelWidth.Controls.Add(Me.m_WidthInput)
        Me.m_PanelWidth.Controls.Add(Me.m_WidthLabel)
        Me.m_PanelWidth.Controls.Add(Me.m_UnitsLabel1)
        Me.m_PanelWidth.Name = "m_PanelWidth"
        '
        'm_WidthInput
        '
        Me.m_WidthInput.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.m_WidthInput.AllowEmpty = False
        resources.ApplyResources(Me.m_WidthInput, "m_WidthInput")
        Me.m_WidthInput.BackColor = System.Drawing.SystemColors.Window
        Me.m_WidthInput.BackColorOle = -2147483643
        Me.m_WidthInput.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.m_WidthInput.FontSize = 8.0!
        Me.m_WidthInput.MinDigits = 1
        Me.m_WidthInput.Name = "m_WidthInput"
        Me.m_WidthInput.Type = coRTex.MyTextEdit.DataType.Type_Double
        '
        'm_WidthLabel
        '
        resources.ApplyResources(Me.m_WidthLabel, "m_WidthLabel")
        Me.m_WidthLabel.Name = "m_WidthLabel"
        '
        'm_UnitsLabel1
        '
        resources.ApplyResources(Me.m_UnitsLabel1, "m_UnitsLabel1")
        Me.m_UnitsLabel1.Name = "m_UnitsLabel1"
        '
        'm_PanelLength
        '
        resources.ApplyResources(Me.m_PanelLength, "m_PanelLength")
        Me.m_PanelLength.Controls.Add(Me.m_LengthInput)
        Me.m_PanelLength.Controls.Add(Me.m_LengthLabel)
        Me.m_PanelLength.Controls.Add(Me.m_UnitsLabel2)
        Me.m_PanelLength.Name = "m_PanelLength"
        '
        'm_LengthInput
        '
        Me.m_LengthInput.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.m_LengthInput.AllowEmpty = False
        resources.ApplyResources(Me.m_LengthInput, "m_LengthInput")
        Me.m_LengthInput.BackColor = System.Drawing.SystemColors.Window
        Me.m_LengthInput.BackColorOle = -2147483643
        Me.m_LengthInput.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.m_LengthInput.FontSize = 8.0!
        Me.m_LengthInput.MinDigits = 1
        Me.m_LengthInput.Name = "m_LengthInput"
        Me.m_LengthInput.Type = coRTex.MyTextEdit.DataType.Type_Double
        '
        'm_LengthLabel
        '
        resources.ApplyResources(Me.m_LengthLabel, "m_LengthLabel")
        Me.m_LengthLabel.Name = "m_LengthLabel"
        '
        'm_UnitsLabel2
        '
        resources.ApplyResources(Me.m_UnitsLabel2, "m_UnitsLabel2")
        Me.m_UnitsLabel2.Name = "m_UnitsLabel2"
        '
        'm_PanelSerialNum
        '
        resources.ApplyResources(Me.m_PanelSerialNum, "m_PanelSerialNum")
        Me.m_PanelSerialNum.Controls.Add(Me.m_SerialNumberInput)
        Me.m_PanelSerialNum.Controls.Add(Me.Label1)
        Me.m_PanelSerialNum.Name = "m_PanelSerialNum"
        '
        'm_SerialNumberInput
        '
        Me.m_SerialNumberInput.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.m_SerialNumberInput.AllowEmpty = False
        resources.ApplyResources(Me.m_SerialNumberInput, "m_SerialNumberInput")
        Me.m_SerialNumberInput.BackColor = System.Drawing.SystemColors.Window
        Me.m_SerialNumberInput.BackColorOle = -2147483643
        Me.m_SerialNumberInput.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.m_SerialNumberInput.FontSize = 8.0!
        Me.m_SerialNumberInput.MinDigits = 1
        Me.m_SerialNumberInput.Name = "m_SerialNumberInput"
        Me.m_SerialNumberInput.Type = coRTex.MyTextEdit.DataType.Type_String
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'm_PanelAsyncDevice
        '
        resources.ApplyResources(Me.m_PanelAsyncDevice, "m_PanelAsyncDevice")
        Me.m_PanelAsyncDevice.Controls.Add(Me.m_AsyncPlateCombo)
        Me.m_PanelAsyncDevice.Controls.Add(Me.Label2)
        Me.m_PanelAsyncDevice.Name = "m_PanelAsyncDevice"
        '
        'm_AsyncPlateCombo
        '
        resources.ApplyResources(Me.m_AsyncPlateCombo, "m_AsyncPlateCombo")
        Me.m_AsyncPlateCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.m_AsyncPlateCombo.FormattingEnabled = True
        Me.m_AsyncPlateCombo.Name = "m_AsyncPlateCombo"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'm_TableH
        '
        resources.ApplyResources(Me.m_TableH, "m_TableH")
        Me.m_TableH.Controls.Add(Me.m_TableVRight, 0, 0)
        Me.m_TableH.Controls.Add(Me.m_TableVLeft, 0, 0)
        Me.m_TableH.Name = "m_TableH"
        '
        'm_TableVRight
        '
        resources.ApplyResources(Me.m_TableVRight, "m_TableVRight")
        Me.m_TableVRight.Controls.Add(Me.m_gbCalMatrix, 0, 0)
        Me.m_TableVRight.Controls.Add(Me.GroupBox1, 0, 1)
        Me.m_TableVRight.Name = "m_TableVRight"
        '
        'm_gbCalMatrix
        '
        resources.ApplyResources(Me.m_gbCalMatrix, "m_gbCalMatrix")
        Me.m_gbCalMatrix.Controls.Add(Me.TableLayoutPanel1)
        Me.m_gbCalMatrix.Controls.Add(Me.m_KDZerosLabel)
        Me.m_gbCalMatrix.Controls.Add(Me.m_KDRangeLabel)
        Me.m_gbCalMatrix.Controls.Add(Me.m_KDCalPlus)
        Me.m_gbCalMatrix.Controls.Add(Me.m_KDCalMinus)
        Me.m_gbCalMatrix.Controls.Add(Me.m_KDConvLabel)
        Me.m_gbCalMatrix.Controls.Add(Me.m_KDXYConv)
        Me.m_gbCalMatrix.Name = "m_gbCalMatrix"
        Me.m_gbCalMatrix.TabStop = False
        '
        'TableLayoutPanel1
        '
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.BackColor = System.Drawing.SystemColors.Control
        Me.TableLayoutPanel1.Controls.Add(Me.m_CalibMatrixInput, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel2, 1, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'm_CalibMatrixInput
        '
        resources.ApplyResources(Me.m_CalibMatrixInput, "m_CalibMatrixInput")
        Me.m_CalibMatrixInput.Name = "m_CalibMatrixInput"
        Me.m_CalibMatrixInput.NumberOfCols = 12
        Me.m_CalibMatrixInput.NumberOfRows = 12
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.SystemColors.Control
        Me.Panel2.Controls.Add(Me.m_CalibInputTxtButton)
        Me.Panel2.Controls.Add(Me.m_UnitsLabel6)
        resources.ApplyResources(Me.Panel2, "Panel2")
        Me.Panel2.Name = "Panel2"
        '
        'm_CalibInputTxtButton
        '
        Me.m_CalibInputTxtButton.BackgroundImage = My.Resources.Resources.NOTEBOOK
        resources.ApplyResources(Me.m_CalibInputTxtButton, "m_CalibInputTxtButton")
        Me.m_CalibInputTxtButton.Name = "m_CalibInputTxtButton"
        Me.m_CalibInputTxtButton.UseVisualStyleBackColor = True
        '
        'm_UnitsLabel6
        '
        resources.ApplyResources(Me.m_UnitsLabel6, "m_UnitsLabel6")
        Me.m_UnitsLabel6.Name = "m_UnitsLabel6"
        '
        'm_KDZerosLabel
        '
        resources.ApplyResources(Me.m_KDZerosLabel, "m_KDZerosLabel")
        Me.m_KDZerosLabel.Name = "m_KDZerosLabel"
        '
        'm_KDRangeLabel
        '
        resources.ApplyResources(Me.m_KDRangeLabel, "m_KDRangeLabel")
        Me.m_KDRangeLabel.Name = "m_KDRangeLabel"
        '
        'm_KDCalPlus
        '
        resources.ApplyResources(Me.m_KDCalPlus, "m_KDCalPlus")
        Me.m_KDCalPlus.Name = "m_KDCalPlus"
        '
        'm_KDCalMinus
        '
        resources.ApplyResources(Me.m_KDCalMinus, "m_KDCalMinus")
        Me.m_KDCalMinus.Name = "m_KDCalMinus"
        '
        'm_KDConvLabel
        '
        resources.ApplyResources(Me.m_KDConvLabel, "m_KDConvLabel")
        Me.m_KDConvLabel.Name = "m_KDConvLabel"
        '
        'm_KDXYConv
        '
        resources.ApplyResources(Me.m_KDXYConv, "m_KDXYConv")
        Me.m_KDXYConv.Name = "m_KDXYConv"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.m_TrackingCB)
        Me.GroupBox1.Controls.Add(Me.m_TrackingSegmentLabel)
        Me.GroupBox1.Controls.Add(Me.m_TrackingObjectLabel)
        Me.GroupBox1.Controls.Add(Me.m_TrackingSegmentInput)
        Me.GroupBox1.Controls.Add(Me.m_TrackingObjectInput)
        Me.GroupBox1.Controls.Add(Me.m_gbPositionOffset)
        Me.GroupBox1.Controls.Add(Me.m_gbRotationOffset)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'm_TrackingCB
        '
        resources.ApplyResources(Me.m_TrackingCB, "m_TrackingCB")
        Me.m_TrackingCB.Name = "m_TrackingCB"
        Me.m_TrackingCB.UseVisualStyleBackColor = True
        '
        'm_TrackingSegmentLabel
        '
        resources.ApplyResources(Me.m_TrackingSegmentLabel, "m_TrackingSegmentLabel")
        Me.m_TrackingSegmentLabel.Name = "m_TrackingSegmentLabel"
        '
        'm_TrackingObjectLabel
        '
        resources.ApplyResources(Me.m_TrackingObjectLabel, "m_TrackingObjectLabel")
        Me.m_TrackingObjectLabel.Name = "m_TrackingObjectLabel"
        '
        'm_TrackingSegmentInput
        '
        Me.m_TrackingSegmentInput.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.m_TrackingSegmentInput, "m_TrackingSegmentInput")
        Me.m_TrackingSegmentInput.FormattingEnabled = True
        Me.m_TrackingSegmentInput.Items.AddRange(New Object() {resources.GetString("m_TrackingSegmentInput.Items"), resources.GetString("m_TrackingSegmentInput.Items1"), resources.GetString("m_TrackingSegmentInput.Items2"), resources.GetString("m_TrackingSegmentInput.Items3"), resources.GetString("m_TrackingSegmentInput.Items4")})
        Me.m_TrackingSegmentInput.Name = "m_TrackingSegmentInput"
        '
        'm_TrackingObjectInput
        '
        Me.m_TrackingObjectInput.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.m_TrackingObjectInput, "m_TrackingObjectInput")
        Me.m_TrackingObjectInput.FormattingEnabled = True
        Me.m_TrackingObjectInput.Items.AddRange(New Object() {resources.GetString("m_TrackingObjectInput.Items"), resources.GetString("m_TrackingObjectInput.Items1"), resources.GetString("m_TrackingObjectInput.Items2"), resources.GetString("m_TrackingObjectInput.Items3"), resources.GetString("m_TrackingObjectInput.Items4")})
        Me.m_TrackingObjectInput.Name = "m_TrackingObjectInput"
        '
        'm_gbPositionOffset
        '
        Me.m_gbPositionOffset.Controls.Add(Me.m_TrackingTOffsetTxtButton)
        Me.m_gbPositionOffset.Controls.Add(Me.m_TrackingTOffsetInput)
        Me.m_gbPositionOffset.Controls.Add(Me.m_UnitsLabel5)
        resources.ApplyResources(Me.m_gbPositionOffset, "m_gbPositionOffset")
        Me.m_gbPositionOffset.Name = "m_gbPositionOffset"
        Me.m_gbPositionOffset.TabStop = False
        '
        'm_TrackingTOffsetTxtButton
        '
        resources.ApplyResources(Me.m_TrackingTOffsetTxtButton, "m_TrackingTOffsetTxtButton")
        Me.m_TrackingTOffsetTxtButton.BackgroundImage = My.Resources.Resources.NOTEBOOK
        Me.m_TrackingTOffsetTxtButton.Name = "m_TrackingTOffsetTxtButton"
        Me.m_TrackingTOffsetTxtButton.UseVisualStyleBackColor = True
        '
        'm_TrackingTOffsetInput
        '
        resources.ApplyResources(Me.m_TrackingTOffsetInput, "m_TrackingTOffsetInput")
        Me.m_TrackingTOffsetInput.Name = "m_TrackingTOffsetInput"
        Me.m_TrackingTOffsetInput.NumberOfCols = 3
        Me.m_TrackingTOffsetInput.NumberOfRows = 1
        '
        'm_UnitsLabel5
        '
        resources.ApplyResources(Me.m_UnitsLabel5, "m_UnitsLabel5")
        Me.m_UnitsLabel5.Name = "m_UnitsLabel5"
        '
        'm_gbRotationOffset
        '
        Me.m_gbRotationOffset.Controls.Add(Me.m_TrackingROffsetInput)
        Me.m_gbRotationOffset.Controls.Add(Me.m_TrackingROffsetTxtButton)
        resources.ApplyResources(Me.m_gbRotationOffset, "m_gbRotationOffset")
        Me.m_gbRotationOffset.Name = "m_gbRotationOffset"
        Me.m_gbRotationOffset.TabStop = False
        '
        'm_TrackingROffsetInput
        '
        resources.ApplyResources(Me.m_TrackingROffsetInput, "m_TrackingROffsetInput")
        Me.m_TrackingROffsetInput.Name = "m_TrackingROffsetInput"
        Me.m_TrackingROffsetInput.NumberOfCols = 3
        Me.m_TrackingROffsetInput.NumberOfRows = 3
        '
        'm_TrackingROffsetTxtButton
        '
        Me.m_TrackingROffsetTxtButton.BackgroundImage = My.Resources.Resources.NOTEBOOK
        resources.ApplyResources(Me.m_TrackingROffsetTxtButton, "m_TrackingROffsetTxtButton")
        Me.m_TrackingROffsetTxtButton.Name = "m_TrackingROffsetTxtButton"
        Me.m_TrackingROffsetTxtButton.UseVisualStyleBackColor = True
        '
        'm_TableVLeft
        '
        resources.ApplyResources(Me.m_TableVLeft, "m_TableVLeft")
        Me.m_TableVLeft.Controls.Add(Me.m_SpecGroup, 0, 0)
        Me.m_TableVLeft.Controls.Add(Me.m_btnTreadmetrixLocate, 0, 3)
        Me.m_TableVLeft.Controls.Add(Me.m_gbPosition, 0, 1)
        Me.m_TableVLeft.Controls.Add(Me.m_gbRotationMatrix, 0, 2)
        Me.m_TableVLeft.Controls.Add(Me.Panel1, 0, 4)
        Me.m_TableVLeft.Name = "m_TableVLeft"
        '
        'm_SpecGroup
        '
        Me.m_SpecGroup.Controls.Add(Me.TableLayoutPanel2)
        resources.ApplyResources(Me.m_SpecGroup, "m_SpecGroup")
        Me.m_SpecGroup.Name = "m_SpecGroup"
        Me.m_SpecGroup.TabStop = False
        '
        'TableLayoutPanel2
        '
        resources.ApplyResources(Me.TableLayoutPanel2, "TableLayoutPanel2")
        Me.TableLayoutPanel2.Controls.Add(Me.m_PanelAsyncDevice, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.m_PanelSerialNum, 0, 5)
        Me.TableLayoutPanel2.Controls.Add(Me.m_PanelLength, 0, 4)
        Me.TableLayoutPanel2.Controls.Add(Me.m_PanelWidth, 0, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.m_PanelScale, 0, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.m_PanelPlateType, 0, 0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        '
        'm_btnTreadmetrixLocate
        '
        resources.ApplyResources(Me.m_btnTreadmetrixLocate, "m_btnTreadmetrixLocate")
        Me.m_btnTreadmetrixLocate.Name = "m_btnTreadmetrixLocate"
        Me.m_btnTreadmetrixLocate.UseVisualStyleBackColor = True
        '
        'm_gbPosition
        '
        Me.m_gbPosition.Controls.Add(Me.m_LabOriginTxtButton)
        Me.m_gbPosition.Controls.Add(Me.m_OriginInput)
        Me.m_gbPosition.Controls.Add(Me.m_UnitsLabel3)
        resources.ApplyResources(Me.m_gbPosition, "m_gbPosition")
        Me.m_gbPosition.Name = "m_gbPosition"
        Me.m_gbPosition.TabStop = False
        '
        'm_LabOriginTxtButton
        '
        resources.ApplyResources(Me.m_LabOriginTxtButton, "m_LabOriginTxtButton")
        Me.m_LabOriginTxtButton.BackgroundImage = My.Resources.Resources.NOTEBOOK
        Me.m_LabOriginTxtButton.Name = "m_LabOriginTxtButton"
        Me.m_LabOriginTxtButton.UseVisualStyleBackColor = True
        '
        'm_OriginInput
        '
        resources.ApplyResources(Me.m_OriginInput, "m_OriginInput")
        Me.m_OriginInput.Name = "m_OriginInput"
        Me.m_OriginInput.NumberOfCols = 3
        Me.m_OriginInput.NumberOfRows = 1
        '
        'm_UnitsLabel3
        '
        resources.ApplyResources(Me.m_UnitsLabel3, "m_UnitsLabel3")
        Me.m_UnitsLabel3.Name = "m_UnitsLabel3"
        '
        'm_gbRotationMatrix
        '
        Me.m_gbRotationMatrix.Controls.Add(Me.m_LabMatrixTxtButton)
        Me.m_gbRotationMatrix.Controls.Add(Me.m_OrientMatrixInput)
        resources.ApplyResources(Me.m_gbRotationMatrix, "m_gbRotationMatrix")
        Me.m_gbRotationMatrix.Name = "m_gbRotationMatrix"
        Me.m_gbRotationMatrix.TabStop = False
        '
        'm_LabMatrixTxtButton
        '
        resources.ApplyResources(Me.m_LabMatrixTxtButton, "m_LabMatrixTxtButton")
        Me.m_LabMatrixTxtButton.BackgroundImage = My.Resources.Resources.NOTEBOOK
        Me.m_LabMatrixTxtButton.Name = "m_LabMatrixTxtButton"
        Me.m_LabMatrixTxtButton.UseVisualStyleBackColor = True
        '
        'm_OrientMatrixInput
        '
        resources.ApplyResources(Me.m_OrientMatrixInput, "m_OrientMatrixInput")
        Me.m_OrientMatrixInput.Name = "m_OrientMatrixInput"
        Me.m_OrientMatrixInput.NumberOfCols = 3
        Me.m_OrientMatrixInput.NumberOfRows = 3
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.btnReadFromDevice)
        Me.Panel1.Controls.Add(Me.m_gbElectOrigin)
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Name = "Panel1"
        '
        'btnReadFromDevice
        '
        resources.ApplyResources(Me.btnReadFromDevice, "btnReadFromDevice")
        Me.btnReadFromDevice.Name = "btnReadFromDevice"
        Me.btnReadFromDevice.UseVisualStyleBackColor = True
        '
        'm_gbElectOrigin
        '
        Me.m_gbElectOrigin.Controls.Add(Me.m_ElectOriginInput)
        Me.m_gbElectOrigin.Controls.Add(Me.m_UnitsLabel4)
        Me.m_gbElectOrigin.Controls.Add(Me.m_ElectOriginTxtButton)
        resources.ApplyResources(Me.m_gbElectOrigin, "m_gbElectOrigin")
        Me.m_gbElectOrigin.Name = "m_gbElectOrigin"
        Me.m_gbElectOrigin.TabStop = False
        '
        'm_ElectOriginInput
        '
        resources.ApplyResources(Me.m_ElectOriginInput, "m_ElectOriginInput")
        Me.m_ElectOriginInput.Name = "m_ElectOriginInput"
        Me.m_ElectOriginInput.NumberOfCols = 3
        Me.m_ElectOriginInput.NumberOfRows = 1
        '
        'm_UnitsLabel4
        '
        resources.ApplyResources(Me.m_UnitsLabel4, "m_UnitsLabel4")
        Me.m_UnitsLabel4.Name = "m_UnitsLabel4"
        '
        'm_ElectOriginTxtButton
        '
        Me.m_ElectOriginTxtButton.BackgroundImage = My.Resources.Resources.NOTEBOOK
        resources.ApplyResources(Me.m_ElectOriginTxtButton, "m_ElectOriginTxtButton")
        Me.m_ElectOriginTxtButton.Name = "m_ElectOriginTxtButton"
        Me.m_ElectOriginTxtButton.UseVisualStyleBackColor = True
        '
        'ForcePlateEditor
        '
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.m_TableH)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ForcePlateEditor"
        Me.m_PanelPlateType.ResumeLayout(False)
        Me.m_PanelPlateType.PerformLayout()
        Me.m_PanelScale.ResumeLayout(False)
        Me.m_PanelScale.PerformLayout()
        Me.m_PanelWidth.ResumeLayout(False)
        Me.m_PanelWidth.PerformLayout()
        Me.m_PanelLength.ResumeLayout(False)
        Me.m_PanelLength.PerformLayout()
        Me.m_PanelSerialNum.ResumeLayout(False)
        Me.m_PanelSerialNum.PerformLayout()
        Me.m_PanelAsyncDevice.ResumeLayout(False)
        Me.m_PanelAsyncDevice.PerformLayout()
        Me.m_TableH.ResumeLayout(False)
        Me.m_TableH.PerformLayout()
        Me.m_TableVRight.ResumeLayout(False)
        Me.m_TableVRight.PerformLayout()
        Me.m_gbCalMatrix.ResumeLayout(False)
        Me.m_gbCalMatrix.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.m_gbPositionOffset.ResumeLayout(False)
        Me.m_gbPositionOffset.PerformLayout()
        Me.m_gbRotationOffset.ResumeLayout(False)
        Me.m_gbRotationOffset.PerformLayout()
        Me.m_TableVLeft.ResumeLayout(False)
        Me.m_SpecGroup.ResumeLayout(False)
        Me.m_SpecGroup.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.m_gbPosition.ResumeLayout(False)
        Me.m_gbPosition.PerformLayout()
        Me.m_gbRotationMatrix.ResumeLayout(False)
        Me.m_gbRotationMatrix.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.m_gbElectOrigin.ResumeLayout(False)
        Me.m_gbElectOrigin.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents m_SpecGroup As System.Windows.Forms.GroupBox
    Private WithEvents m_UnitsLabel2 As System.Windows.Forms.Label
    Private WithEvents m_UnitsLabel1 As System.Windows.Forms.Label
    Private WithEvents m_TypeInput As System.Windows.Forms.ComboBox
    Private WithEvents m_TypeLabel As System.Windows.Forms.Label
    Private WithEvents m_LengthInput As coRTex.MyTextEdit
    Private WithEvents m_LengthLabel As System.Windows.Forms.Label
    Private WithEvents m_WidthInput As coRTex.MyTextEdit
    Private WithEvents m_WidthLabel As System.Windows.Forms.Label
    Private WithEvents m_ScaleInput As coRTex.MyTextEdit
    Private WithEvents m_ScaleLabel As System.Windows.Forms.Label
    Private WithEvents m_gbPosition As System.Windows.Forms.GroupBox
    Private WithEvents m_LabOriginTxtButton As System.Windows.Forms.Button
    Private WithEvents m_OriginInput As coRTex.MatrixInputPanel
    Private WithEvents m_UnitsLabel3 As System.Windows.Forms.Label
    Private WithEvents m_gbRotationMatrix As System.Windows.Forms.GroupBox
    Private WithEvents m_LabMatrixTxtButton As System.Windows.Forms.Button
    Private WithEvents m_OrientMatrixInput As coRTex.MatrixInputPanel
    Private WithEvents m_gbCalMatrix As System.Windows.Forms.GroupBox
    Private WithEvents m_CalibMatrixInput As coRTex.MatrixInputPanel
    Private WithEvents m_KDZerosLabel As System.Windows.Forms.Label
    Private WithEvents m_KDRangeLabel As System.Windows.Forms.Label
    Private WithEvents m_KDCalPlus As System.Windows.Forms.Label
    Private WithEvents m_KDCalMinus As System.Windows.Forms.Label
    Private WithEvents m_KDConvLabel As System.Windows.Forms.Label
    Private WithEvents m_KDXYConv As System.Windows.Forms.Label
    Private WithEvents m_gbElectOrigin As System.Windows.Forms.GroupBox
    Private WithEvents m_ElectOriginInput As coRTex.MatrixInputPanel
    Private WithEvents m_UnitsLabel4 As System.Windows.Forms.Label
    Private WithEvents m_ElectOriginTxtButton As System.Windows.Forms.Button
    Private WithEvents m_gbRotationOffset As System.Windows.Forms.GroupBox
    Private WithEvents m_TrackingROffsetInput As coRTex.MatrixInputPanel
    Private WithEvents m_TrackingROffsetTxtButton As System.Windows.Forms.Button
    Private WithEvents m_gbPositionOffset As System.Windows.Forms.GroupBox
    Private WithEvents m_TrackingTOffsetTxtButton As System.Windows.Forms.Button
    Private WithEvents m_TrackingTOffsetInput As coRTex.MatrixInputPanel
    Private WithEvents m_UnitsLabel5 As System.Windows.Forms.Label
    Private WithEvents m_TrackingCB As System.Windows.Forms.CheckBox
    Private WithEvents m_TrackingObjectInput As System.Windows.Forms.ComboBox
    Private WithEvents m_TrackingSegmentLabel As System.Windows.Forms.Label
    Private WithEvents m_TrackingSegmentInput As System.Windows.Forms.ComboBox
    Private WithEvents m_TrackingObjectLabel As System.Windows.Forms.Label
    Private WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Private WithEvents m_CalibInputTxtButton As System.Windows.Forms.Button
    Private WithEvents m_UnitsLabel6 As System.Windows.Forms.Label
    Private WithEvents m_SerialNumberInput As MyTextEdit
    Private WithEvents m_btnTreadmetrixLocate As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Private WithEvents Label1 As System.Windows.Forms.Label
    Private WithEvents m_TableH As System.Windows.Forms.TableLayoutPanel
    Private WithEvents m_TableVLeft As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents m_TableVRight As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Private WithEvents m_AsyncPlateCombo As System.Windows.Forms.ComboBox
    Private WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents m_PanelPlateType As System.Windows.Forms.Panel
    Friend WithEvents m_PanelScale As System.Windows.Forms.Panel
    Friend WithEvents m_PanelWidth As System.Windows.Forms.Panel
    Friend WithEvents m_PanelLength As System.Windows.Forms.Panel
    Friend WithEvents m_PanelSerialNum As System.Windows.Forms.Panel
    Friend WithEvents m_PanelAsyncDevice As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Private WithEvents btnReadFromDevice As System.Windows.Forms.Button
End Class
