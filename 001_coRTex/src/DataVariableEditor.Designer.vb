<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DataVariableEditor
    Inherits coRTex.SmartForm

    'Form overrides dispose to clean up the component list.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DataVariableEditor))
        Me.ButtonItem1 = New DevComponents.DotNetBar.ButtonItem()
        Me.ElementStyle4 = New DevComponents.DotNetBar.ElementStyle()
        Me.m_VariableList = New DevComponents.AdvTree.AdvTree()
        Me.m_MarkerDistanceSelector = New coRTex.TwoMarkerSelector()
        Me.m_MarkerSetTemplateResidualSelector = New coRTex.MarkerSetSelector()
        Me.m_MarkerSet3dResidualSelector = New coRTex.MarkerSetSelector()
        Me.m_MarkerSetSolveResidualSelector = New coRTex.MarkerSetSelector()
        Me.m_EncoderZoomSelector = New coRTex.EncoderSelector()
        Me.m_AsyncDataSelector = New coRTex.AsyncDeviceDataSelector()
        Me.m_FourMarkerAngleSelector = New coRTex.FourMarkerSelector()
        Me.m_ConstantSelector = New coRTex.ConstantSelector()
        Me.m_NodeMarkerSets = New DevComponents.AdvTree.Node()
        Me.m_NodeMarkerSetTemplateResidual = New DevComponents.AdvTree.Node()
        Me.m_NodeMarkerSetTemplateResidualSelector = New DevComponents.AdvTree.Node()
        Me.ElementStyle3 = New DevComponents.DotNetBar.ElementStyle()
        Me.ElementStyle5 = New DevComponents.DotNetBar.ElementStyle()
        Me.m_NodeMarkerSet3dResidual = New DevComponents.AdvTree.Node()
        Me.m_NodeMarkerSet3dResidualSelector = New DevComponents.AdvTree.Node()
        Me.ElementStyle7 = New DevComponents.DotNetBar.ElementStyle()
        Me.m_NodeMarkerSetSolveResidual = New DevComponents.AdvTree.Node()
        Me.m_NodeMarkerSetSolveResidualSelector = New DevComponents.AdvTree.Node()
        Me.ElementStyle2 = New DevComponents.DotNetBar.ElementStyle()
        Me.ElementStyle1 = New DevComponents.DotNetBar.ElementStyle()
        Me.m_NodeMarkers = New DevComponents.AdvTree.Node()
        Me.m_NodeMarkerPosition = New DevComponents.AdvTree.Node()
        Me.m_NodeMarkerPositionSelector = New DevComponents.AdvTree.Node()
        Me.m_MarkerPositionSelector = New coRTex.MarkerSelector()
        Me.m_NodeMarkerVelocity = New DevComponents.AdvTree.Node()
        Me.m_NodeMarkerVelocitySelector = New DevComponents.AdvTree.Node()
        Me.m_MarkerVelocitySelector = New coRTex.MarkerSelector()
        Me.m_NodeMarkerAcceleration = New DevComponents.AdvTree.Node()
        Me.m_NodeMarkerAccelerationSelector = New DevComponents.AdvTree.Node()
        Me.m_MarkerAccelerationSelector = New coRTex.MarkerSelector()
        Me.m_NodeMarkerResidual = New DevComponents.AdvTree.Node()
        Me.m_NodeMarkerResidualSelector = New DevComponents.AdvTree.Node()
        Me.m_MarkerResidualSelector = New coRTex.MarkerSelector()
        Me.m_NodeVirtualMarkers = New DevComponents.AdvTree.Node()
        Me.m_NodeVirtualMarkerPosition = New DevComponents.AdvTree.Node()
        Me.m_NodeVirtualMarkerPositionSelector = New DevComponents.AdvTree.Node()
        Me.m_VirtualMarkerPositionSelector = New coRTex.VirtualMarkerSelector()
        Me.m_NodeVirtualMarkerVelocity = New DevComponents.AdvTree.Node()
        Me.m_NodeVirtualMarkerVelocitySelector = New DevComponents.AdvTree.Node()
        Me.m_VirtualMarkerVelocitySelector = New coRTex.VirtualMarkerSelector()
        Me.m_NodeVirtualMarkerAcceleration = New DevComponents.AdvTree.Node()
        Me.m_NodeVirtualMarkerAccelerationSelector = New DevComponents.AdvTree.Node()
        Me.m_VirtualMarkerAccelerationSelector = New coRTex.VirtualMarkerSelector()
        Me.m_NodeSegments = New DevComponents.AdvTree.Node()
        Me.m_NodeSegmentPosition = New DevComponents.AdvTree.Node()
        Me.m_NodeSegmentPositionSelector = New DevComponents.AdvTree.Node()
        Me.m_SegmentPositionSelector = New coRTex.SegmentSelector()
        Me.m_NodeSegmentRotation = New DevComponents.AdvTree.Node()
        Me.m_NodeSegmentRotationSelector = New DevComponents.AdvTree.Node()
        Me.m_SegmentRotationSelector = New coRTex.SegmentRotationSelector()
        Me.m_NodeSegmentLength = New DevComponents.AdvTree.Node()
        Me.m_NodeSegmentLengthSelector = New DevComponents.AdvTree.Node()
        Me.m_SegmentLengthSelector = New coRTex.SegmentSelector()
        Me.m_KineticsNodes = New DevComponents.AdvTree.Node()
        Me.m_NodeSegmentVelocity = New DevComponents.AdvTree.Node()
        Me.m_NodeSegmentVelocitySelector = New DevComponents.AdvTree.Node()
        Me.m_SegmentVelocitySelector = New coRTex.SegmentSelector()
        Me.m_NodeSegmentAcceleration = New DevComponents.AdvTree.Node()
        Me.m_NodeSegmentAccelerationSelector = New DevComponents.AdvTree.Node()
        Me.m_SegmentAccelerationSelector = New coRTex.SegmentSelector()
        Me.m_NodeSegmentAngularVelocity = New DevComponents.AdvTree.Node()
        Me.m_NodeSegmentAngularVelocitySelector = New DevComponents.AdvTree.Node()
        Me.m_SegmentAngularVelocitySelector = New coRTex.SegmentSelector()
        Me.m_NodeSegmentAngularAcceleration = New DevComponents.AdvTree.Node()
        Me.m_NodeSegmentAngularAccelerationSelector = New DevComponents.AdvTree.Node()
        Me.m_SegmentAngularAccelerationSelector = New coRTex.SegmentSelector()
        Me.m_NodeSegmentPower = New DevComponents.AdvTree.Node()
        Me.m_NodeSegmentPowerSelector = New DevComponents.AdvTree.Node()
        Me.m_SegmentPowerSelector = New coRTex.SegmentSelector()
        Me.m_NodeSegmentCenterOfMass = New DevComponents.AdvTree.Node()
        Me.m_NodeSegmentCenterOfMassSelector = New DevComponents.AdvTree.Node()
        Me.m_SegmentCenterOfMassSelector = New coRTex.SegmentSelector()
        Me.m_NodeSegmentMoment = New DevComponents.AdvTree.Node()
        Me.m_NodeSegmentMomentSelector = New DevComponents.AdvTree.Node()
        Me.m_SegmentMomentSelector = New coRTex.SegmentSelector()
        Me.m_NodeSegmentForce = New DevComponents.AdvTree.Node()
        Me.m_NodeSegmentForceSelector = New DevComponents.AdvTree.Node()
        Me.m_SegmentForceSelector = New coRTex.SegmentSelector()
        Me.m_NodeKineticsCenterOfPressure = New DevComponents.AdvTree.Node()
        Me.m_NodeKineticsCenterOfPressureSelector = New DevComponents.AdvTree.Node()
        Me.m_KineticsCenterOfPressureSelector = New coRTex.ForcePlateSelector()
        Me.m_NodeGroundReactionForces = New DevComponents.AdvTree.Node()
        Me.m_NodeKineticsGroundReactionForcesSelector = New DevComponents.AdvTree.Node()
        Me.m_KineticsGroundReactionForcesSelector = New coRTex.ForcePlateSelector()
        Me.m_NodeKineticsFreeMoment = New DevComponents.AdvTree.Node()
        Me.m_NodeKineticsFreeMomentSelector = New DevComponents.AdvTree.Node()
        Me.m_KineticsFreeMomentSelector = New coRTex.ForcePlateSelector()
        Me.m_NodeAnalogSystem = New DevComponents.AdvTree.Node()
        Me.m_NodeAnalogVoltage = New DevComponents.AdvTree.Node()
        Me.m_NodeAnalogVoltageSelector = New DevComponents.AdvTree.Node()
        Me.m_AnalogChannelVoltageSelector = New coRTex.AnalogChannelSelector()
        Me.m_NodeForcePlateCenterOfPressure = New DevComponents.AdvTree.Node()
        Me.m_NodeForcePlateCenterOfPressureSelector = New DevComponents.AdvTree.Node()
        Me.m_ForcePlateCenterOfPressureSelector = New coRTex.ForcePlateSelector()
        Me.m_NodeForcePlateForce = New DevComponents.AdvTree.Node()
        Me.m_NodeForcePlateForceSelector = New DevComponents.AdvTree.Node()
        Me.m_ForcePlateForceSelector = New coRTex.ForcePlateSelector()
        Me.m_NodeForcePlateFreeMoment = New DevComponents.AdvTree.Node()
        Me.m_NodeForcePlateFreeMomentSelector = New DevComponents.AdvTree.Node()
        Me.m_ForcePlateFreeMomentSelector = New coRTex.ForcePlateSelector()
        Me.m_NodeMisc = New DevComponents.AdvTree.Node()
        Me.m_NodeConstant = New DevComponents.AdvTree.Node()
        Me.m_NodeConstantSelector = New DevComponents.AdvTree.Node()
        Me.m_NodeSDK2Latency = New DevComponents.AdvTree.Node()
        Me.m_NodeSDK2LatencySelector = New DevComponents.AdvTree.Node()
        Me.m_SDK2LatencySelector = New coRTex.VariableSelector()
        Me.m_NodeUser = New DevComponents.AdvTree.Node()
        Me.m_NodeUserDataVariableSelector = New DevComponents.AdvTree.Node()
        Me.m_UserDataVariableSelector = New coRTex.UserDataVariableSelector()
        Me.m_NodeCameraResidual = New DevComponents.AdvTree.Node()
        Me.m_NodeCameraResidualSelector = New DevComponents.AdvTree.Node()
        Me.m_CameraResidualSelector = New coRTex.CameraSelector()
        Me.m_NodeEncoderFocus = New DevComponents.AdvTree.Node()
        Me.m_NodeEncoderFocusSelector = New DevComponents.AdvTree.Node()
        Me.m_EncoderFocusSelector = New coRTex.EncoderSelector()
        Me.m_NodeEncoderZoom = New DevComponents.AdvTree.Node()
        Me.m_NodeEncoderZoomSelector = New DevComponents.AdvTree.Node()
        Me.m_NodeAnalysis = New DevComponents.AdvTree.Node()
        Me.m_NodeMarkerDistance = New DevComponents.AdvTree.Node()
        Me.m_NodeMarkerDistanceSelector = New DevComponents.AdvTree.Node()
        Me.m_NodeFourMarkerAngle = New DevComponents.AdvTree.Node()
        Me.m_NodeFourMarkerAngleSelector = New DevComponents.AdvTree.Node()
        Me.m_NodeAsyncDevices = New DevComponents.AdvTree.Node()
        Me.m_NodeAsyncChannels = New DevComponents.AdvTree.Node()
        Me.m_NodeBertecChannelSelector = New DevComponents.AdvTree.Node()
        Me.ElementStyle6 = New DevComponents.DotNetBar.ElementStyle()
        Me.m_KistlerDataSelector = New coRTex.AsyncDeviceDataSelector()
        Me.m_DelsysDataSelector = New coRTex.AsyncDeviceDataSelector()
        Me.m_TobiiDataSelector = New coRTex.AsyncDeviceDataSelector()
        Me.PanelEx1 = New DevComponents.DotNetBar.PanelEx()
        CType(Me.m_VariableList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.m_VariableList.SuspendLayout()
        Me.PanelEx1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ButtonItem1
        '
        Me.ButtonItem1.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.ButtonItem1.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.ButtonItem1.Name = "ButtonItem1"
        resources.ApplyResources(Me.ButtonItem1, "ButtonItem1")
        '
        'ElementStyle4
        '
        Me.ElementStyle4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ElementStyle4.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.ElementStyle4.BackColorGradientAngle = 90
        Me.ElementStyle4.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ElementStyle4.BorderBottomWidth = 1
        Me.ElementStyle4.BorderColor = System.Drawing.Color.DarkGray
        Me.ElementStyle4.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ElementStyle4.BorderLeftWidth = 1
        Me.ElementStyle4.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ElementStyle4.BorderRightWidth = 1
        Me.ElementStyle4.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ElementStyle4.BorderTopWidth = 1
        Me.ElementStyle4.CornerDiameter = 4
        Me.ElementStyle4.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        Me.ElementStyle4.Description = "BlueLight"
        Me.ElementStyle4.Name = "ElementStyle4"
        Me.ElementStyle4.PaddingBottom = 1
        Me.ElementStyle4.PaddingLeft = 1
        Me.ElementStyle4.PaddingRight = 1
        Me.ElementStyle4.PaddingTop = 1
        Me.ElementStyle4.TextColor = System.Drawing.Color.FromArgb(CType(CType(69, Byte), Integer), CType(CType(84, Byte), Integer), CType(CType(115, Byte), Integer))
        '
        'm_VariableList
        '
        Me.m_VariableList.AccessibleRole = System.Windows.Forms.AccessibleRole.Outline
        Me.m_VariableList.AllowDrop = True
        Me.m_VariableList.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.m_VariableList.BackgroundStyle.BackColorGradientAngle = 50
        Me.m_VariableList.BackgroundStyle.Class = "TreeBorderKey"
        Me.m_VariableList.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        Me.m_VariableList.Controls.Add(Me.m_MarkerDistanceSelector)
        Me.m_VariableList.Controls.Add(Me.m_AsyncDataSelector)
        resources.ApplyResources(Me.m_VariableList, "m_VariableList")
        Me.m_VariableList.ExpandButtonType = DevComponents.AdvTree.eExpandButtonType.Triangle
        Me.m_VariableList.LicenseKey = "YOUR-DOTNETBAR-LICENSE-KEY"
        Me.m_VariableList.Name = "m_VariableList"
        Me.m_VariableList.Nodes.AddRange(New DevComponents.AdvTree.Node() {Me.m_NodeMarkerSets, Me.m_NodeMarkers, Me.m_NodeVirtualMarkers, Me.m_NodeSegments, Me.m_KineticsNodes, Me.m_NodeAnalogSystem, Me.m_NodeMisc, Me.m_NodeAnalysis, Me.m_NodeAsyncDevices})
        Me.m_VariableList.PathSeparator = ";"
        Me.m_VariableList.Styles.Add(Me.ElementStyle1)
        Me.m_VariableList.Styles.Add(Me.ElementStyle2)
        Me.m_VariableList.Styles.Add(Me.ElementStyle3)
        Me.m_VariableList.Styles.Add(Me.ElementStyle5)
        Me.m_VariableList.Styles.Add(Me.ElementStyle6)
        Me.m_VariableList.Styles.Add(Me.ElementStyle7)
        '
        'm_MarkerDistanceSelector
        '
        Me.m_MarkerDistanceSelector.BackColor = System.Drawing.Color.Transparent
        Me.m_MarkerDistanceSelector.DataType = DataTypes.DataVariableType.ANALYSIS_TWO_MARKER_DIST
        resources.ApplyResources(Me.m_MarkerDistanceSelector, "m_MarkerDistanceSelector")
        Me.m_MarkerDistanceSelector.IsVectorBased = False
        Me.m_MarkerDistanceSelector.MagnitudeIsOption = False
        Me.m_MarkerDistanceSelector.Name = "m_MarkerDistanceSelector"
        Me.m_MarkerDistanceSelector.VectorType = coRTex.VariableSelector.DataVariableVectorType.XYZ
        '
        'm_MarkerSetTemplateResidualSelector
        '
        Me.m_MarkerSetTemplateResidualSelector.BackColor = System.Drawing.Color.Transparent
        Me.m_MarkerSetTemplateResidualSelector.DataType = DataTypes.DataVariableType.MARKERSET_TEMPLATE_RES
        resources.ApplyResources(Me.m_MarkerSetTemplateResidualSelector, "m_MarkerSetTemplateResidualSelector")
        Me.m_MarkerSetTemplateResidualSelector.IsVectorBased = False
        Me.m_MarkerSetTemplateResidualSelector.MagnitudeIsOption = False
        Me.m_MarkerSetTemplateResidualSelector.Name = "m_MarkerSetTemplateResidualSelector"
        Me.m_MarkerSetTemplateResidualSelector.VectorType = coRTex.VariableSelector.DataVariableVectorType.XYZ
        '
        'm_MarkerSet3dResidualSelector
        '
        Me.m_MarkerSet3dResidualSelector.BackColor = System.Drawing.Color.Transparent
        Me.m_MarkerSet3dResidualSelector.DataType = DataTypes.DataVariableType.MARKERSET_AVG_3D_RES
        resources.ApplyResources(Me.m_MarkerSet3dResidualSelector, "m_MarkerSet3dResidualSelector")
        Me.m_MarkerSet3dResidualSelector.IsVectorBased = False
        Me.m_MarkerSet3dResidualSelector.MagnitudeIsOption = False
        Me.m_MarkerSet3dResidualSelector.Name = "m_MarkerSet3dResidualSelector"
        Me.m_MarkerSet3dResidualSelector.VectorType = coRTex.VariableSelector.DataVariableVectorType.XYZ
        '
        'm_MarkerSetSolveResidualSelector
        '
        Me.m_MarkerSetSolveResidualSelector.BackColor = System.Drawing.Color.Transparent
        Me.m_MarkerSetSolveResidualSelector.DataType = DataTypes.DataVariableType.MARKERSET_SOLVE_RES
        resources.ApplyResources(Me.m_MarkerSetSolveResidualSelector, "m_MarkerSetSolveResidualSelector")
        Me.m_MarkerSetSolveResidualSelector.IsVectorBased = False
        Me.m_MarkerSetSolveResidualSelector.MagnitudeIsOption = False
        Me.m_MarkerSetSolveResidualSelector.Name = "m_MarkerSetSolveResidualSelector"
        Me.m_MarkerSetSolveResidualSelector.VectorType = coRTex.VariableSelector.DataVariableVectorType.XYZ
        '
        'm_EncoderZoomSelector
        '
        Me.m_EncoderZoomSelector.BackColor = System.Drawing.Color.Transparent
        Me.m_EncoderZoomSelector.DataType = DataTypes.DataVariableType.ENCODER_ZOOM
        resources.ApplyResources(Me.m_EncoderZoomSelector, "m_EncoderZoomSelector")
        Me.m_EncoderZoomSelector.IsVectorBased = False
        Me.m_EncoderZoomSelector.MagnitudeIsOption = False
        Me.m_EncoderZoomSelector.Name = "m_EncoderZoomSelector"
        Me.m_EncoderZoomSelector.VectorType = coRTex.VariableSelector.DataVariableVectorType.XYZ
        '
        'm_AsyncDataSelector
        '
        resources.ApplyResources(Me.m_AsyncDataSelector, "m_AsyncDataSelector")
        Me.m_AsyncDataSelector.BackColor = System.Drawing.Color.Transparent
        Me.m_AsyncDataSelector.DataType = DataTypes.DataVariableType.ASYNC_DEVICE_DATA
        Me.m_AsyncDataSelector.IsVectorBased = False
        Me.m_AsyncDataSelector.MagnitudeIsOption = False
        Me.m_AsyncDataSelector.Name = "m_AsyncDataSelector"
        Me.m_AsyncDataSelector.Tag = ""
        Me.m_AsyncDataSelector.VectorType = coRTex.VariableSelector.DataVariableVectorType.XYZ
        '
        'm_FourMarkerAngleSelector
        '
        Me.m_FourMarkerAngleSelector.BackColor = System.Drawing.Color.Transparent
        Me.m_FourMarkerAngleSelector.DataType = DataTypes.DataVariableType.ANALYSIS_FOUR_MARKER_ANGLE
        resources.ApplyResources(Me.m_FourMarkerAngleSelector, "m_FourMarkerAngleSelector")
        Me.m_FourMarkerAngleSelector.IsVectorBased = False
        Me.m_FourMarkerAngleSelector.MagnitudeIsOption = False
        Me.m_FourMarkerAngleSelector.Name = "m_FourMarkerAngleSelector"
        Me.m_FourMarkerAngleSelector.VectorType = coRTex.VariableSelector.DataVariableVectorType.XYZ
        '
        'm_ConstantSelector
        '
        Me.m_ConstantSelector.BackColor = System.Drawing.Color.Transparent
        Me.m_ConstantSelector.DataType = DataTypes.DataVariableType.CONSTANT
        resources.ApplyResources(Me.m_ConstantSelector, "m_ConstantSelector")
        Me.m_ConstantSelector.IsVectorBased = False
        Me.m_ConstantSelector.MagnitudeIsOption = False
        Me.m_ConstantSelector.Name = "m_ConstantSelector"
        Me.m_ConstantSelector.VectorType = coRTex.VariableSelector.DataVariableVectorType.XYZ
        '
        'm_NodeMarkerSets
        '
        Me.m_NodeMarkerSets.FullRowBackground = True
        Me.m_NodeMarkerSets.Name = "m_NodeMarkerSets"
        Me.m_NodeMarkerSets.Nodes.AddRange(New DevComponents.AdvTree.Node() {Me.m_NodeMarkerSetTemplateResidual, Me.m_NodeMarkerSet3dResidual, Me.m_NodeMarkerSetSolveResidual})
        Me.m_NodeMarkerSets.Style = Me.ElementStyle1
        Me.m_NodeMarkerSets.StyleExpanded = Me.ElementStyle1
        resources.ApplyResources(Me.m_NodeMarkerSets, "m_NodeMarkerSets")
        '
        'm_NodeMarkerSetTemplateResidual
        '
        Me.m_NodeMarkerSetTemplateResidual.Expanded = True
        Me.m_NodeMarkerSetTemplateResidual.FullRowBackground = True
        Me.m_NodeMarkerSetTemplateResidual.Name = "m_NodeMarkerSetTemplateResidual"
        Me.m_NodeMarkerSetTemplateResidual.Nodes.AddRange(New DevComponents.AdvTree.Node() {Me.m_NodeMarkerSetTemplateResidualSelector})
        Me.m_NodeMarkerSetTemplateResidual.Style = Me.ElementStyle5
        resources.ApplyResources(Me.m_NodeMarkerSetTemplateResidual, "m_NodeMarkerSetTemplateResidual")
        '
        'm_NodeMarkerSetTemplateResidualSelector
        '
        Me.m_NodeMarkerSetTemplateResidualSelector.FullRowBackground = True
        Me.m_NodeMarkerSetTemplateResidualSelector.HostedControl = Me.m_MarkerSetTemplateResidualSelector
        Me.m_NodeMarkerSetTemplateResidualSelector.Name = "m_NodeMarkerSetTemplateResidualSelector"
        Me.m_NodeMarkerSetTemplateResidualSelector.Style = Me.ElementStyle3
        '
        'ElementStyle3
        '
        Me.ElementStyle3.BackColor = System.Drawing.Color.White
        Me.ElementStyle3.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(228, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.ElementStyle3.BackColorGradientAngle = 90
        Me.ElementStyle3.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ElementStyle3.BorderBottomWidth = 1
        Me.ElementStyle3.BorderColor = System.Drawing.Color.DarkGray
        Me.ElementStyle3.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ElementStyle3.BorderLeftWidth = 1
        Me.ElementStyle3.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ElementStyle3.BorderRightWidth = 1
        Me.ElementStyle3.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ElementStyle3.BorderTopWidth = 1
        Me.ElementStyle3.CornerDiameter = 4
        Me.ElementStyle3.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        Me.ElementStyle3.Description = "Gray"
        Me.ElementStyle3.Name = "ElementStyle3"
        Me.ElementStyle3.PaddingBottom = 1
        Me.ElementStyle3.PaddingLeft = 1
        Me.ElementStyle3.PaddingRight = 1
        Me.ElementStyle3.PaddingTop = 1
        Me.ElementStyle3.TextColor = System.Drawing.Color.Black
        '
        'ElementStyle5
        '
        Me.ElementStyle5.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ElementStyle5.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.ElementStyle5.BackColorGradientAngle = 90
        Me.ElementStyle5.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ElementStyle5.BorderBottomWidth = 1
        Me.ElementStyle5.BorderColor = System.Drawing.Color.DarkGray
        Me.ElementStyle5.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ElementStyle5.BorderLeftWidth = 1
        Me.ElementStyle5.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ElementStyle5.BorderRightWidth = 1
        Me.ElementStyle5.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ElementStyle5.BorderTopWidth = 1
        Me.ElementStyle5.CornerDiameter = 4
        Me.ElementStyle5.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        Me.ElementStyle5.Description = "BlueLight"
        Me.ElementStyle5.Name = "ElementStyle5"
        Me.ElementStyle5.PaddingBottom = 1
        Me.ElementStyle5.PaddingLeft = 1
        Me.ElementStyle5.PaddingRight = 1
        Me.ElementStyle5.PaddingTop = 1
        Me.ElementStyle5.TextColor = System.Drawing.Color.FromArgb(CType(CType(69, Byte), Integer), CType(CType(84, Byte), Integer), CType(CType(115, Byte), Integer))
        '
        'm_NodeMarkerSet3dResidual
        '
        Me.m_NodeMarkerSet3dResidual.Expanded = True
        Me.m_NodeMarkerSet3dResidual.FullRowBackground = True
        Me.m_NodeMarkerSet3dResidual.Name = "m_NodeMarkerSet3dResidual"
        Me.m_NodeMarkerSet3dResidual.Nodes.AddRange(New DevComponents.AdvTree.Node() {Me.m_NodeMarkerSet3dResidualSelector})
        Me.m_NodeMarkerSet3dResidual.Style = Me.ElementStyle7
        resources.ApplyResources(Me.m_NodeMarkerSet3dResidual, "m_NodeMarkerSet3dResidual")
        '
        'm_NodeMarkerSet3dResidualSelector
        '
        Me.m_NodeMarkerSet3dResidualSelector.FullRowBackground = True
        Me.m_NodeMarkerSet3dResidualSelector.HostedControl = Me.m_MarkerSet3dResidualSelector
        Me.m_NodeMarkerSet3dResidualSelector.Name = "m_NodeMarkerSet3dResidualSelector"
        Me.m_NodeMarkerSet3dResidualSelector.Style = Me.ElementStyle3
        '
        'ElementStyle7
        '
        Me.ElementStyle7.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ElementStyle7.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.ElementStyle7.BackColorGradientAngle = 90
        Me.ElementStyle7.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ElementStyle7.BorderBottomWidth = 1
        Me.ElementStyle7.BorderColor = System.Drawing.Color.DarkGray
        Me.ElementStyle7.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ElementStyle7.BorderLeftWidth = 1
        Me.ElementStyle7.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ElementStyle7.BorderRightWidth = 1
        Me.ElementStyle7.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ElementStyle7.BorderTopWidth = 1
        Me.ElementStyle7.CornerDiameter = 4
        Me.ElementStyle7.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        Me.ElementStyle7.Description = "BlueLight"
        Me.ElementStyle7.Name = "ElementStyle7"
        Me.ElementStyle7.PaddingBottom = 1
        Me.ElementStyle7.PaddingLeft = 1
        Me.ElementStyle7.PaddingRight = 1
        Me.ElementStyle7.PaddingTop = 1
        Me.ElementStyle7.TextColor = System.Drawing.Color.FromArgb(CType(CType(69, Byte), Integer), CType(CType(84, Byte), Integer), CType(CType(115, Byte), Integer))
        '
        'm_NodeMarkerSetSolveResidual
        '
        Me.m_NodeMarkerSetSolveResidual.Expanded = True
        Me.m_NodeMarkerSetSolveResidual.FullRowBackground = True
        Me.m_NodeMarkerSetSolveResidual.Name = "m_NodeMarkerSetSolveResidual"
        Me.m_NodeMarkerSetSolveResidual.Nodes.AddRange(New DevComponents.AdvTree.Node() {Me.m_NodeMarkerSetSolveResidualSelector})
        Me.m_NodeMarkerSetSolveResidual.Style = Me.ElementStyle2
        resources.ApplyResources(Me.m_NodeMarkerSetSolveResidual, "m_NodeMarkerSetSolveResidual")
        '
        'm_NodeMarkerSetSolveResidualSelector
        '
        Me.m_NodeMarkerSetSolveResidualSelector.Expanded = True
        Me.m_NodeMarkerSetSolveResidualSelector.FullRowBackground = True
        Me.m_NodeMarkerSetSolveResidualSelector.HostedControl = Me.m_MarkerSetSolveResidualSelector
        Me.m_NodeMarkerSetSolveResidualSelector.Name = "m_NodeMarkerSetSolveResidualSelector"
        Me.m_NodeMarkerSetSolveResidualSelector.Style = Me.ElementStyle3
        '
        'ElementStyle2
        '
        Me.ElementStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ElementStyle2.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.ElementStyle2.BackColorGradientAngle = 90
        Me.ElementStyle2.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ElementStyle2.BorderBottomWidth = 1
        Me.ElementStyle2.BorderColor = System.Drawing.Color.DarkGray
        Me.ElementStyle2.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ElementStyle2.BorderLeftWidth = 1
        Me.ElementStyle2.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ElementStyle2.BorderRightWidth = 1
        Me.ElementStyle2.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ElementStyle2.BorderTopWidth = 1
        Me.ElementStyle2.CornerDiameter = 4
        Me.ElementStyle2.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        Me.ElementStyle2.Description = "BlueLight"
        Me.ElementStyle2.Name = "ElementStyle2"
        Me.ElementStyle2.PaddingBottom = 1
        Me.ElementStyle2.PaddingLeft = 1
        Me.ElementStyle2.PaddingRight = 1
        Me.ElementStyle2.PaddingTop = 1
        Me.ElementStyle2.TextColor = System.Drawing.Color.FromArgb(CType(CType(69, Byte), Integer), CType(CType(84, Byte), Integer), CType(CType(115, Byte), Integer))
        '
        'ElementStyle1
        '
        Me.ElementStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.ElementStyle1.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(138, Byte), Integer), CType(CType(168, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.ElementStyle1.BackColorGradientAngle = 90
        Me.ElementStyle1.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ElementStyle1.BorderBottomWidth = 1
        Me.ElementStyle1.BorderColor = System.Drawing.Color.DarkGray
        Me.ElementStyle1.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ElementStyle1.BorderLeftWidth = 1
        Me.ElementStyle1.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ElementStyle1.BorderRightWidth = 1
        Me.ElementStyle1.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ElementStyle1.BorderTopWidth = 1
        Me.ElementStyle1.CornerDiameter = 4
        Me.ElementStyle1.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        Me.ElementStyle1.Description = "Blue"
        Me.ElementStyle1.Name = "ElementStyle1"
        Me.ElementStyle1.PaddingBottom = 1
        Me.ElementStyle1.PaddingLeft = 1
        Me.ElementStyle1.PaddingRight = 1
        Me.ElementStyle1.PaddingTop = 1
        Me.ElementStyle1.TextColor = System.Drawing.Color.Black
        '
        'm_NodeMarkers
        '
        Me.m_NodeMarkers.FullRowBackground = True
        Me.m_NodeMarkers.Name = "m_NodeMarkers"
        Me.m_NodeMarkers.Nodes.AddRange(New DevComponents.AdvTree.Node() {Me.m_NodeMarkerPosition, Me.m_NodeMarkerVelocity, Me.m_NodeMarkerAcceleration, Me.m_NodeMarkerResidual})
        Me.m_NodeMarkers.Style = Me.ElementStyle1
        Me.m_NodeMarkers.StyleExpanded = Me.ElementStyle1
        resources.ApplyResources(Me.m_NodeMarkers, "m_NodeMarkers")
        '
        'm_NodeMarkerPosition
        '
        Me.m_NodeMarkerPosition.Expanded = True
        Me.m_NodeMarkerPosition.FullRowBackground = True
        Me.m_NodeMarkerPosition.Name = "m_NodeMarkerPosition"
        Me.m_NodeMarkerPosition.Nodes.AddRange(New DevComponents.AdvTree.Node() {Me.m_NodeMarkerPositionSelector})
        Me.m_NodeMarkerPosition.Style = Me.ElementStyle2
        resources.ApplyResources(Me.m_NodeMarkerPosition, "m_NodeMarkerPosition")
        '
        'm_NodeMarkerPositionSelector
        '
        Me.m_NodeMarkerPositionSelector.FullRowBackground = True
        Me.m_NodeMarkerPositionSelector.HostedControl = Me.m_MarkerPositionSelector
        Me.m_NodeMarkerPositionSelector.Name = "m_NodeMarkerPositionSelector"
        Me.m_NodeMarkerPositionSelector.Style = Me.ElementStyle3
        '
        'm_MarkerPositionSelector
        '
        Me.m_MarkerPositionSelector.BackColor = System.Drawing.Color.Transparent
        Me.m_MarkerPositionSelector.DataType = DataTypes.DataVariableType.MARKER_POSITION
        resources.ApplyResources(Me.m_MarkerPositionSelector, "m_MarkerPositionSelector")
        Me.m_MarkerPositionSelector.IsVectorBased = True
        Me.m_MarkerPositionSelector.MagnitudeIsOption = False
        Me.m_MarkerPositionSelector.Name = "m_MarkerPositionSelector"
        Me.m_MarkerPositionSelector.VectorType = coRTex.VariableSelector.DataVariableVectorType.XYZ
        '
        'm_NodeMarkerVelocity
        '
        Me.m_NodeMarkerVelocity.Expanded = True
        Me.m_NodeMarkerVelocity.FullRowBackground = True
        Me.m_NodeMarkerVelocity.Name = "m_NodeMarkerVelocity"
        Me.m_NodeMarkerVelocity.Nodes.AddRange(New DevComponents.AdvTree.Node() {Me.m_NodeMarkerVelocitySelector})
        Me.m_NodeMarkerVelocity.Style = Me.ElementStyle2
        resources.ApplyResources(Me.m_NodeMarkerVelocity, "m_NodeMarkerVelocity")
        '
        'm_NodeMarkerVelocitySelector
        '
        Me.m_NodeMarkerVelocitySelector.Expanded = True
        Me.m_NodeMarkerVelocitySelector.FullRowBackground = True
        Me.m_NodeMarkerVelocitySelector.HostedControl = Me.m_MarkerVelocitySelector
        Me.m_NodeMarkerVelocitySelector.Name = "m_NodeMarkerVelocitySelector"
        Me.m_NodeMarkerVelocitySelector.Style = Me.ElementStyle3
        '
        'm_MarkerVelocitySelector
        '
        Me.m_MarkerVelocitySelector.BackColor = System.Drawing.Color.Transparent
        Me.m_MarkerVelocitySelector.DataType = DataTypes.DataVariableType.MARKER_VELOCITY
        resources.ApplyResources(Me.m_MarkerVelocitySelector, "m_MarkerVelocitySelector")
        Me.m_MarkerVelocitySelector.IsVectorBased = True
        Me.m_MarkerVelocitySelector.MagnitudeIsOption = True
        Me.m_MarkerVelocitySelector.Name = "m_MarkerVelocitySelector"
        Me.m_MarkerVelocitySelector.VectorType = coRTex.VariableSelector.DataVariableVectorType.XYZ
        '
        'm_NodeMarkerAcceleration
        '
        Me.m_NodeMarkerAcceleration.Expanded = True
        Me.m_NodeMarkerAcceleration.FullRowBackground = True
        Me.m_NodeMarkerAcceleration.Name = "m_NodeMarkerAcceleration"
        Me.m_NodeMarkerAcceleration.Nodes.AddRange(New DevComponents.AdvTree.Node() {Me.m_NodeMarkerAccelerationSelector})
        Me.m_NodeMarkerAcceleration.Style = Me.ElementStyle2
        resources.ApplyResources(Me.m_NodeMarkerAcceleration, "m_NodeMarkerAcceleration")
        '
        'm_NodeMarkerAccelerationSelector
        '
        Me.m_NodeMarkerAccelerationSelector.Expanded = True
        Me.m_NodeMarkerAccelerationSelector.FullRowBackground = True
        Me.m_NodeMarkerAccelerationSelector.HostedControl = Me.m_MarkerAccelerationSelector
        Me.m_NodeMarkerAccelerationSelector.Name = "m_NodeMarkerAccelerationSelector"
        Me.m_NodeMarkerAccelerationSelector.Style = Me.ElementStyle3
        '
        'm_MarkerAccelerationSelector
        '
        resources.ApplyResources(Me.m_MarkerAccelerationSelector, "m_MarkerAccelerationSelector")
        Me.m_MarkerAccelerationSelector.BackColor = System.Drawing.Color.Transparent
        Me.m_MarkerAccelerationSelector.DataType = DataTypes.DataVariableType.MARKER_ACCELERATION
        Me.m_MarkerAccelerationSelector.IsVectorBased = True
        Me.m_MarkerAccelerationSelector.MagnitudeIsOption = True
        Me.m_MarkerAccelerationSelector.Name = "m_MarkerAccelerationSelector"
        Me.m_MarkerAccelerationSelector.VectorType = coRTex.VariableSelector.DataVariableVectorType.XYZ
        '
        'm_NodeMarkerResidual
        '
        Me.m_NodeMarkerResidual.Expanded = True
        Me.m_NodeMarkerResidual.FullRowBackground = True
        Me.m_NodeMarkerResidual.Name = "m_NodeMarkerResidual"
        Me.m_NodeMarkerResidual.Nodes.AddRange(New DevComponents.AdvTree.Node() {Me.m_NodeMarkerResidualSelector})
        Me.m_NodeMarkerResidual.Style = Me.ElementStyle2
        resources.ApplyResources(Me.m_NodeMarkerResidual, "m_NodeMarkerResidual")
        '
        'm_NodeMarkerResidualSelector
        '
        Me.m_NodeMarkerResidualSelector.Expanded = True
        Me.m_NodeMarkerResidualSelector.FullRowBackground = True
        Me.m_NodeMarkerResidualSelector.HostedControl = Me.m_MarkerResidualSelector
        Me.m_NodeMarkerResidualSelector.Name = "m_NodeMarkerResidualSelector"
        Me.m_NodeMarkerResidualSelector.Style = Me.ElementStyle3
        '
        'm_MarkerResidualSelector
        '
        Me.m_MarkerResidualSelector.BackColor = System.Drawing.Color.Transparent
        Me.m_MarkerResidualSelector.DataType = DataTypes.DataVariableType.MARKER_RESIDUAL
        resources.ApplyResources(Me.m_MarkerResidualSelector, "m_MarkerResidualSelector")
        Me.m_MarkerResidualSelector.IsVectorBased = False
        Me.m_MarkerResidualSelector.MagnitudeIsOption = False
        Me.m_MarkerResidualSelector.Name = "m_MarkerResidualSelector"
        Me.m_MarkerResidualSelector.VectorType = coRTex.VariableSelector.DataVariableVectorType.XYZ
        '
        'm_NodeVirtualMarkers
        '
        Me.m_NodeVirtualMarkers.FullRowBackground = True
        Me.m_NodeVirtualMarkers.Name = "m_NodeVirtualMarkers"
        Me.m_NodeVirtualMarkers.Nodes.AddRange(New DevComponents.AdvTree.Node() {Me.m_NodeVirtualMarkerPosition, Me.m_NodeVirtualMarkerVelocity, Me.m_NodeVirtualMarkerAcceleration})
        Me.m_NodeVirtualMarkers.Style = Me.ElementStyle1
        resources.ApplyResources(Me.m_NodeVirtualMarkers, "m_NodeVirtualMarkers")
        '
        'm_NodeVirtualMarkerPosition
        '
        Me.m_NodeVirtualMarkerPosition.Expanded = True
        Me.m_NodeVirtualMarkerPosition.FullRowBackground = True
        Me.m_NodeVirtualMarkerPosition.Name = "m_NodeVirtualMarkerPosition"
        Me.m_NodeVirtualMarkerPosition.Nodes.AddRange(New DevComponents.AdvTree.Node() {Me.m_NodeVirtualMarkerPositionSelector})
        Me.m_NodeVirtualMarkerPosition.Style = Me.ElementStyle2
        resources.ApplyResources(Me.m_NodeVirtualMarkerPosition, "m_NodeVirtualMarkerPosition")
        '
        'm_NodeVirtualMarkerPositionSelector
        '
        Me.m_NodeVirtualMarkerPositionSelector.Expanded = True
        Me.m_NodeVirtualMarkerPositionSelector.FullRowBackground = True
        Me.m_NodeVirtualMarkerPositionSelector.HostedControl = Me.m_VirtualMarkerPositionSelector
        Me.m_NodeVirtualMarkerPositionSelector.Name = "m_NodeVirtualMarkerPositionSelector"
        Me.m_NodeVirtualMarkerPositionSelector.Style = Me.ElementStyle3
        '
        'm_VirtualMarkerPositionSelector
        '
        Me.m_VirtualMarkerPositionSelector.BackColor = System.Drawing.Color.Transparent
        Me.m_VirtualMarkerPositionSelector.DataType = DataTypes.DataVariableType.VIRTUAL_MARKER_POSITION
        resources.ApplyResources(Me.m_VirtualMarkerPositionSelector, "m_VirtualMarkerPositionSelector")
        Me.m_VirtualMarkerPositionSelector.IsVectorBased = True
        Me.m_VirtualMarkerPositionSelector.MagnitudeIsOption = False
        Me.m_VirtualMarkerPositionSelector.Name = "m_VirtualMarkerPositionSelector"
        Me.m_VirtualMarkerPositionSelector.VectorType = coRTex.VariableSelector.DataVariableVectorType.XYZ
        '
        'm_NodeVirtualMarkerVelocity
        '
        Me.m_NodeVirtualMarkerVelocity.Expanded = True
        Me.m_NodeVirtualMarkerVelocity.FullRowBackground = True
        Me.m_NodeVirtualMarkerVelocity.Name = "m_NodeVirtualMarkerVelocity"
        Me.m_NodeVirtualMarkerVelocity.Nodes.AddRange(New DevComponents.AdvTree.Node() {Me.m_NodeVirtualMarkerVelocitySelector})
        Me.m_NodeVirtualMarkerVelocity.Style = Me.ElementStyle2
        resources.ApplyResources(Me.m_NodeVirtualMarkerVelocity, "m_NodeVirtualMarkerVelocity")
        '
        'm_NodeVirtualMarkerVelocitySelector
        '
        Me.m_NodeVirtualMarkerVelocitySelector.Expanded = True
        Me.m_NodeVirtualMarkerVelocitySelector.FullRowBackground = True
        Me.m_NodeVirtualMarkerVelocitySelector.HostedControl = Me.m_VirtualMarkerVelocitySelector
        Me.m_NodeVirtualMarkerVelocitySelector.Name = "m_NodeVirtualMarkerVelocitySelector"
        Me.m_NodeVirtualMarkerVelocitySelector.Style = Me.ElementStyle3
        '
        'm_VirtualMarkerVelocitySelector
        '
        Me.m_VirtualMarkerVelocitySelector.BackColor = System.Drawing.Color.Transparent
        Me.m_VirtualMarkerVelocitySelector.DataType = DataTypes.DataVariableType.VIRTUAL_MARKER_VELOCITY
        resources.ApplyResources(Me.m_VirtualMarkerVelocitySelector, "m_VirtualMarkerVelocitySelector")
        Me.m_VirtualMarkerVelocitySelector.IsVectorBased = True
        Me.m_VirtualMarkerVelocitySelector.MagnitudeIsOption = True
        Me.m_VirtualMarkerVelocitySelector.Name = "m_VirtualMarkerVelocitySelector"
        Me.m_VirtualMarkerVelocitySelector.VectorType = coRTex.VariableSelector.DataVariableVectorType.XYZ
        '
        'm_NodeVirtualMarkerAcceleration
        '
        Me.m_NodeVirtualMarkerAcceleration.Expanded = True
        Me.m_NodeVirtualMarkerAcceleration.FullRowBackground = True
        Me.m_NodeVirtualMarkerAcceleration.Name = "m_NodeVirtualMarkerAcceleration"
        Me.m_NodeVirtualMarkerAcceleration.Nodes.AddRange(New DevComponents.AdvTree.Node() {Me.m_NodeVirtualMarkerAccelerationSelector})
        Me.m_NodeVirtualMarkerAcceleration.Style = Me.ElementStyle2
        resources.ApplyResources(Me.m_NodeVirtualMarkerAcceleration, "m_NodeVirtualMarkerAcceleration")
        '
        'm_NodeVirtualMarkerAccelerationSelector
        '
        Me.m_NodeVirtualMarkerAccelerationSelector.Expanded = True
        Me.m_NodeVirtualMarkerAccelerationSelector.FullRowBackground = True
        Me.m_NodeVirtualMarkerAccelerationSelector.HostedControl = Me.m_VirtualMarkerAccelerationSelector
        Me.m_NodeVirtualMarkerAccelerationSelector.Name = "m_NodeVirtualMarkerAccelerationSelector"
        Me.m_NodeVirtualMarkerAccelerationSelector.Style = Me.ElementStyle3
        '
        'm_VirtualMarkerAccelerationSelector
        '
        Me.m_VirtualMarkerAccelerationSelector.BackColor = System.Drawing.Color.Transparent
        Me.m_VirtualMarkerAccelerationSelector.DataType = DataTypes.DataVariableType.VIRTUAL_MARKER_ACCELERATION
        resources.ApplyResources(Me.m_VirtualMarkerAccelerationSelector, "m_VirtualMarkerAccelerationSelector")
        Me.m_VirtualMarkerAccelerationSelector.IsVectorBased = True
        Me.m_VirtualMarkerAccelerationSelector.MagnitudeIsOption = True
        Me.m_VirtualMarkerAccelerationSelector.Name = "m_VirtualMarkerAccelerationSelector"
        Me.m_VirtualMarkerAccelerationSelector.VectorType = coRTex.VariableSelector.DataVariableVectorType.XYZ
        '
        'm_NodeSegments
        '
        Me.m_NodeSegments.FullRowBackground = True
        Me.m_NodeSegments.Name = "m_NodeSegments"
        Me.m_NodeSegments.Nodes.AddRange(New DevComponents.AdvTree.Node() {Me.m_NodeSegmentPosition, Me.m_NodeSegmentRotation, Me.m_NodeSegmentLength})
        Me.m_NodeSegments.Style = Me.ElementStyle1
        resources.ApplyResources(Me.m_NodeSegments, "m_NodeSegments")
        '
        'm_NodeSegmentPosition
        '
        Me.m_NodeSegmentPosition.FullRowBackground = True
        Me.m_NodeSegmentPosition.Name = "m_NodeSegmentPosition"
        Me.m_NodeSegmentPosition.Nodes.AddRange(New DevComponents.AdvTree.Node() {Me.m_NodeSegmentPositionSelector})
        Me.m_NodeSegmentPosition.Style = Me.ElementStyle2
        resources.ApplyResources(Me.m_NodeSegmentPosition, "m_NodeSegmentPosition")
        '
        'm_NodeSegmentPositionSelector
        '
        Me.m_NodeSegmentPositionSelector.Expanded = True
        Me.m_NodeSegmentPositionSelector.FullRowBackground = True
        Me.m_NodeSegmentPositionSelector.HostedControl = Me.m_SegmentPositionSelector
        Me.m_NodeSegmentPositionSelector.Name = "m_NodeSegmentPositionSelector"
        Me.m_NodeSegmentPositionSelector.Style = Me.ElementStyle3
        '
        'm_SegmentPositionSelector
        '
        Me.m_SegmentPositionSelector.BackColor = System.Drawing.Color.Transparent
        Me.m_SegmentPositionSelector.DataType = DataTypes.DataVariableType.SEGMENT_POSITION
        resources.ApplyResources(Me.m_SegmentPositionSelector, "m_SegmentPositionSelector")
        Me.m_SegmentPositionSelector.FullBody = False
        Me.m_SegmentPositionSelector.IsVectorBased = True
        Me.m_SegmentPositionSelector.MagnitudeIsOption = False
        Me.m_SegmentPositionSelector.Name = "m_SegmentPositionSelector"
        Me.m_SegmentPositionSelector.VectorType = coRTex.VariableSelector.DataVariableVectorType.XYZ
        '
        'm_NodeSegmentRotation
        '
        Me.m_NodeSegmentRotation.FullRowBackground = True
        Me.m_NodeSegmentRotation.Name = "m_NodeSegmentRotation"
        Me.m_NodeSegmentRotation.Nodes.AddRange(New DevComponents.AdvTree.Node() {Me.m_NodeSegmentRotationSelector})
        Me.m_NodeSegmentRotation.Style = Me.ElementStyle2
        resources.ApplyResources(Me.m_NodeSegmentRotation, "m_NodeSegmentRotation")
        '
        'm_NodeSegmentRotationSelector
        '
        Me.m_NodeSegmentRotationSelector.Expanded = True
        Me.m_NodeSegmentRotationSelector.FullRowBackground = True
        Me.m_NodeSegmentRotationSelector.HostedControl = Me.m_SegmentRotationSelector
        Me.m_NodeSegmentRotationSelector.Name = "m_NodeSegmentRotationSelector"
        Me.m_NodeSegmentRotationSelector.Style = Me.ElementStyle3
        '
        'm_SegmentRotationSelector
        '
        Me.m_SegmentRotationSelector.BackColor = System.Drawing.Color.Transparent
        Me.m_SegmentRotationSelector.DataType = DataTypes.DataVariableType.SEGMENT_ROTATION
        resources.ApplyResources(Me.m_SegmentRotationSelector, "m_SegmentRotationSelector")
        Me.m_SegmentRotationSelector.FullBody = False
        Me.m_SegmentRotationSelector.IncludeGlobal = True
        Me.m_SegmentRotationSelector.IncludeParent = True
        Me.m_SegmentRotationSelector.IsVectorBased = True
        Me.m_SegmentRotationSelector.MagnitudeIsOption = False
        Me.m_SegmentRotationSelector.Name = "m_SegmentRotationSelector"
        Me.m_SegmentRotationSelector.VectorType = coRTex.VariableSelector.DataVariableVectorType.XYZ
        '
        'm_NodeSegmentLength
        '
        Me.m_NodeSegmentLength.FullRowBackground = True
        Me.m_NodeSegmentLength.Name = "m_NodeSegmentLength"
        Me.m_NodeSegmentLength.Nodes.AddRange(New DevComponents.AdvTree.Node() {Me.m_NodeSegmentLengthSelector})
        Me.m_NodeSegmentLength.Style = Me.ElementStyle2
        resources.ApplyResources(Me.m_NodeSegmentLength, "m_NodeSegmentLength")
        '
        'm_NodeSegmentLengthSelector
        '
        Me.m_NodeSegmentLengthSelector.Expanded = True
        Me.m_NodeSegmentLengthSelector.FullRowBackground = True
        Me.m_NodeSegmentLengthSelector.HostedControl = Me.m_SegmentLengthSelector
        Me.m_NodeSegmentLengthSelector.Name = "m_NodeSegmentLengthSelector"
        Me.m_NodeSegmentLengthSelector.Style = Me.ElementStyle3
        '
        'm_SegmentLengthSelector
        '
        Me.m_SegmentLengthSelector.BackColor = System.Drawing.Color.Transparent
        Me.m_SegmentLengthSelector.DataType = DataTypes.DataVariableType.SEGMENT_LENGTH
        resources.ApplyResources(Me.m_SegmentLengthSelector, "m_SegmentLengthSelector")
        Me.m_SegmentLengthSelector.FullBody = False
        Me.m_SegmentLengthSelector.IsVectorBased = False
        Me.m_SegmentLengthSelector.MagnitudeIsOption = False
        Me.m_SegmentLengthSelector.Name = "m_SegmentLengthSelector"
        Me.m_SegmentLengthSelector.VectorType = coRTex.VariableSelector.DataVariableVectorType.XYZ
        '
        'm_KineticsNodes
        '
        Me.m_KineticsNodes.FullRowBackground = True
        Me.m_KineticsNodes.Name = "m_KineticsNodes"
        Me.m_KineticsNodes.Nodes.AddRange(New DevComponents.AdvTree.Node() {Me.m_NodeSegmentVelocity, Me.m_NodeSegmentAcceleration, Me.m_NodeSegmentAngularVelocity, Me.m_NodeSegmentAngularAcceleration, Me.m_NodeSegmentPower, Me.m_NodeSegmentCenterOfMass, Me.m_NodeSegmentMoment, Me.m_NodeSegmentForce, Me.m_NodeKineticsCenterOfPressure, Me.m_NodeGroundReactionForces, Me.m_NodeKineticsFreeMoment})
        Me.m_KineticsNodes.Style = Me.ElementStyle1
        resources.ApplyResources(Me.m_KineticsNodes, "m_KineticsNodes")
        '
        'm_NodeSegmentVelocity
        '
        Me.m_NodeSegmentVelocity.FullRowBackground = True
        Me.m_NodeSegmentVelocity.Name = "m_NodeSegmentVelocity"
        Me.m_NodeSegmentVelocity.Nodes.AddRange(New DevComponents.AdvTree.Node() {Me.m_NodeSegmentVelocitySelector})
        Me.m_NodeSegmentVelocity.Style = Me.ElementStyle2
        resources.ApplyResources(Me.m_NodeSegmentVelocity, "m_NodeSegmentVelocity")
        '
        'm_NodeSegmentVelocitySelector
        '
        Me.m_NodeSegmentVelocitySelector.Expanded = True
        Me.m_NodeSegmentVelocitySelector.FullRowBackground = True
        Me.m_NodeSegmentVelocitySelector.HostedControl = Me.m_SegmentVelocitySelector
        Me.m_NodeSegmentVelocitySelector.Name = "m_NodeSegmentVelocitySelector"
        Me.m_NodeSegmentVelocitySelector.Style = Me.ElementStyle3
        '
        'm_SegmentVelocitySelector
        '
        Me.m_SegmentVelocitySelector.BackColor = System.Drawing.Color.Transparent
        Me.m_SegmentVelocitySelector.DataType = DataTypes.DataVariableType.SEGMENT_VELOCITY
        resources.ApplyResources(Me.m_SegmentVelocitySelector, "m_SegmentVelocitySelector")
        Me.m_SegmentVelocitySelector.FullBody = True
        Me.m_SegmentVelocitySelector.IsVectorBased = True
        Me.m_SegmentVelocitySelector.MagnitudeIsOption = True
        Me.m_SegmentVelocitySelector.Name = "m_SegmentVelocitySelector"
        Me.m_SegmentVelocitySelector.VectorType = coRTex.VariableSelector.DataVariableVectorType.XYZ
        '
        'm_NodeSegmentAcceleration
        '
        Me.m_NodeSegmentAcceleration.FullRowBackground = True
        Me.m_NodeSegmentAcceleration.Name = "m_NodeSegmentAcceleration"
        Me.m_NodeSegmentAcceleration.Nodes.AddRange(New DevComponents.AdvTree.Node() {Me.m_NodeSegmentAccelerationSelector})
        Me.m_NodeSegmentAcceleration.Style = Me.ElementStyle2
        resources.ApplyResources(Me.m_NodeSegmentAcceleration, "m_NodeSegmentAcceleration")
        '
        'm_NodeSegmentAccelerationSelector
        '
        Me.m_NodeSegmentAccelerationSelector.Expanded = True
        Me.m_NodeSegmentAccelerationSelector.FullRowBackground = True
        Me.m_NodeSegmentAccelerationSelector.HostedControl = Me.m_SegmentAccelerationSelector
        Me.m_NodeSegmentAccelerationSelector.Name = "m_NodeSegmentAccelerationSelector"
        Me.m_NodeSegmentAccelerationSelector.Style = Me.ElementStyle3
        '
        'm_SegmentAccelerationSelector
        '
        Me.m_SegmentAccelerationSelector.BackColor = System.Drawing.Color.Transparent
        Me.m_SegmentAccelerationSelector.DataType = DataTypes.DataVariableType.SEGMENT_ACCELERATION
        resources.ApplyResources(Me.m_SegmentAccelerationSelector, "m_SegmentAccelerationSelector")
        Me.m_SegmentAccelerationSelector.FullBody = True
        Me.m_SegmentAccelerationSelector.IsVectorBased = True
        Me.m_SegmentAccelerationSelector.MagnitudeIsOption = True
        Me.m_SegmentAccelerationSelector.Name = "m_SegmentAccelerationSelector"
        Me.m_SegmentAccelerationSelector.VectorType = coRTex.VariableSelector.DataVariableVectorType.XYZ
        '
        'm_NodeSegmentAngularVelocity
        '
        Me.m_NodeSegmentAngularVelocity.FullRowBackground = True
        Me.m_NodeSegmentAngularVelocity.Name = "m_NodeSegmentAngularVelocity"
        Me.m_NodeSegmentAngularVelocity.Nodes.AddRange(New DevComponents.AdvTree.Node() {Me.m_NodeSegmentAngularVelocitySelector})
        Me.m_NodeSegmentAngularVelocity.Style = Me.ElementStyle2
        resources.ApplyResources(Me.m_NodeSegmentAngularVelocity, "m_NodeSegmentAngularVelocity")
        '
        'm_NodeSegmentAngularVelocitySelector
        '
        Me.m_NodeSegmentAngularVelocitySelector.Expanded = True
        Me.m_NodeSegmentAngularVelocitySelector.FullRowBackground = True
        Me.m_NodeSegmentAngularVelocitySelector.HostedControl = Me.m_SegmentAngularVelocitySelector
        Me.m_NodeSegmentAngularVelocitySelector.Name = "m_NodeSegmentAngularVelocitySelector"
        Me.m_NodeSegmentAngularVelocitySelector.Style = Me.ElementStyle3
        '
        'm_SegmentAngularVelocitySelector
        '
        Me.m_SegmentAngularVelocitySelector.BackColor = System.Drawing.Color.Transparent
        Me.m_SegmentAngularVelocitySelector.DataType = DataTypes.DataVariableType.SEGMENT_ANGULAR_VELOCITY
        resources.ApplyResources(Me.m_SegmentAngularVelocitySelector, "m_SegmentAngularVelocitySelector")
        Me.m_SegmentAngularVelocitySelector.FullBody = True
        Me.m_SegmentAngularVelocitySelector.IsVectorBased = True
        Me.m_SegmentAngularVelocitySelector.MagnitudeIsOption = True
        Me.m_SegmentAngularVelocitySelector.Name = "m_SegmentAngularVelocitySelector"
        Me.m_SegmentAngularVelocitySelector.VectorType = coRTex.VariableSelector.DataVariableVectorType.XYZ
        '
        'm_NodeSegmentAngularAcceleration
        '
        Me.m_NodeSegmentAngularAcceleration.FullRowBackground = True
        Me.m_NodeSegmentAngularAcceleration.Name = "m_NodeSegmentAngularAcceleration"
        Me.m_NodeSegmentAngularAcceleration.Nodes.AddRange(New DevComponents.AdvTree.Node() {Me.m_NodeSegmentAngularAccelerationSelector})
        Me.m_NodeSegmentAngularAcceleration.Style = Me.ElementStyle2
        resources.ApplyResources(Me.m_NodeSegmentAngularAcceleration, "m_NodeSegmentAngularAcceleration")
        '
        'm_NodeSegmentAngularAccelerationSelector
        '
        Me.m_NodeSegmentAngularAccelerationSelector.Expanded = True
        Me.m_NodeSegmentAngularAccelerationSelector.FullRowBackground = True
        Me.m_NodeSegmentAngularAccelerationSelector.HostedControl = Me.m_SegmentAngularAccelerationSelector
        Me.m_NodeSegmentAngularAccelerationSelector.Name = "m_NodeSegmentAngularAccelerationSelector"
        Me.m_NodeSegmentAngularAccelerationSelector.Style = Me.ElementStyle3
        '
        'm_SegmentAngularAccelerationSelector
        '
        Me.m_SegmentAngularAccelerationSelector.BackColor = System.Drawing.Color.Transparent
        Me.m_SegmentAngularAccelerationSelector.DataType = DataTypes.DataVariableType.SEGMENT_ANGULAR_ACCELERATION
        resources.ApplyResources(Me.m_SegmentAngularAccelerationSelector, "m_SegmentAngularAccelerationSelector")
        Me.m_SegmentAngularAccelerationSelector.FullBody = True
        Me.m_SegmentAngularAccelerationSelector.IsVectorBased = True
        Me.m_SegmentAngularAccelerationSelector.MagnitudeIsOption = True
        Me.m_SegmentAngularAccelerationSelector.Name = "m_SegmentAngularAccelerationSelector"
        Me.m_SegmentAngularAccelerationSelector.VectorType = coRTex.VariableSelector.DataVariableVectorType.XYZ
        '
        'm_NodeSegmentPower
        '
        Me.m_NodeSegmentPower.FullRowBackground = True
        Me.m_NodeSegmentPower.Name = "m_NodeSegmentPower"
        Me.m_NodeSegmentPower.Nodes.AddRange(New DevComponents.AdvTree.Node() {Me.m_NodeSegmentPowerSelector})
        Me.m_NodeSegmentPower.Style = Me.ElementStyle2
        resources.ApplyResources(Me.m_NodeSegmentPower, "m_NodeSegmentPower")
        '
        'm_NodeSegmentPowerSelector
        '
        Me.m_NodeSegmentPowerSelector.Expanded = True
        Me.m_NodeSegmentPowerSelector.FullRowBackground = True
        Me.m_NodeSegmentPowerSelector.HostedControl = Me.m_SegmentPowerSelector
        Me.m_NodeSegmentPowerSelector.Name = "m_NodeSegmentPowerSelector"
        Me.m_NodeSegmentPowerSelector.Style = Me.ElementStyle3
        '
        'm_SegmentPowerSelector
        '
        Me.m_SegmentPowerSelector.BackColor = System.Drawing.Color.Transparent
        Me.m_SegmentPowerSelector.DataType = DataTypes.DataVariableType.SEGMENT_POWER
        resources.ApplyResources(Me.m_SegmentPowerSelector, "m_SegmentPowerSelector")
        Me.m_SegmentPowerSelector.FullBody = False
        Me.m_SegmentPowerSelector.IsVectorBased = True
        Me.m_SegmentPowerSelector.MagnitudeIsOption = True
        Me.m_SegmentPowerSelector.Name = "m_SegmentPowerSelector"
        Me.m_SegmentPowerSelector.VectorType = coRTex.VariableSelector.DataVariableVectorType.XYZ
        '
        'm_NodeSegmentCenterOfMass
        '
        Me.m_NodeSegmentCenterOfMass.FullRowBackground = True
        Me.m_NodeSegmentCenterOfMass.Name = "m_NodeSegmentCenterOfMass"
        Me.m_NodeSegmentCenterOfMass.Nodes.AddRange(New DevComponents.AdvTree.Node() {Me.m_NodeSegmentCenterOfMassSelector})
        Me.m_NodeSegmentCenterOfMass.Style = Me.ElementStyle2
        resources.ApplyResources(Me.m_NodeSegmentCenterOfMass, "m_NodeSegmentCenterOfMass")
        '
        'm_NodeSegmentCenterOfMassSelector
        '
        Me.m_NodeSegmentCenterOfMassSelector.Expanded = True
        Me.m_NodeSegmentCenterOfMassSelector.FullRowBackground = True
        Me.m_NodeSegmentCenterOfMassSelector.HostedControl = Me.m_SegmentCenterOfMassSelector
        Me.m_NodeSegmentCenterOfMassSelector.Name = "m_NodeSegmentCenterOfMassSelector"
        Me.m_NodeSegmentCenterOfMassSelector.Style = Me.ElementStyle3
        '
        'm_SegmentCenterOfMassSelector
        '
        Me.m_SegmentCenterOfMassSelector.BackColor = System.Drawing.Color.Transparent
        Me.m_SegmentCenterOfMassSelector.DataType = DataTypes.DataVariableType.SEGMENT_COM
        resources.ApplyResources(Me.m_SegmentCenterOfMassSelector, "m_SegmentCenterOfMassSelector")
        Me.m_SegmentCenterOfMassSelector.FullBody = True
        Me.m_SegmentCenterOfMassSelector.IsVectorBased = True
        Me.m_SegmentCenterOfMassSelector.MagnitudeIsOption = False
        Me.m_SegmentCenterOfMassSelector.Name = "m_SegmentCenterOfMassSelector"
        Me.m_SegmentCenterOfMassSelector.VectorType = coRTex.VariableSelector.DataVariableVectorType.XYZ
        '
        'm_NodeSegmentMoment
        '
        Me.m_NodeSegmentMoment.FullRowBackground = True
        Me.m_NodeSegmentMoment.Name = "m_NodeSegmentMoment"
        Me.m_NodeSegmentMoment.Nodes.AddRange(New DevComponents.AdvTree.Node() {Me.m_NodeSegmentMomentSelector})
        Me.m_NodeSegmentMoment.Style = Me.ElementStyle2
        resources.ApplyResources(Me.m_NodeSegmentMoment, "m_NodeSegmentMoment")
        '
        'm_NodeSegmentMomentSelector
        '
        Me.m_NodeSegmentMomentSelector.Expanded = True
        Me.m_NodeSegmentMomentSelector.FullRowBackground = True
        Me.m_NodeSegmentMomentSelector.HostedControl = Me.m_SegmentMomentSelector
        Me.m_NodeSegmentMomentSelector.Name = "m_NodeSegmentMomentSelector"
        Me.m_NodeSegmentMomentSelector.Style = Me.ElementStyle3
        '
        'm_SegmentMomentSelector
        '
        Me.m_SegmentMomentSelector.BackColor = System.Drawing.Color.Transparent
        Me.m_SegmentMomentSelector.DataType = DataTypes.DataVariableType.SEGMENT_MOMENT
        resources.ApplyResources(Me.m_SegmentMomentSelector, "m_SegmentMomentSelector")
        Me.m_SegmentMomentSelector.FullBody = True
        Me.m_SegmentMomentSelector.IsVectorBased = True
        Me.m_SegmentMomentSelector.MagnitudeIsOption = True
        Me.m_SegmentMomentSelector.Name = "m_SegmentMomentSelector"
        Me.m_SegmentMomentSelector.VectorType = coRTex.VariableSelector.DataVariableVectorType.XYZ
        '
        'm_NodeSegmentForce
        '
        Me.m_NodeSegmentForce.FullRowBackground = True
        Me.m_NodeSegmentForce.Name = "m_NodeSegmentForce"
        Me.m_NodeSegmentForce.Nodes.AddRange(New DevComponents.AdvTree.Node() {Me.m_NodeSegmentForceSelector})
        Me.m_NodeSegmentForce.Style = Me.ElementStyle2
        resources.ApplyResources(Me.m_NodeSegmentForce, "m_NodeSegmentForce")
        '
        'm_NodeSegmentForceSelector
        '
        Me.m_NodeSegmentForceSelector.Expanded = True
        Me.m_NodeSegmentForceSelector.FullRowBackground = True
        Me.m_NodeSegmentForceSelector.HostedControl = Me.m_SegmentForceSelector
        Me.m_NodeSegmentForceSelector.Name = "m_NodeSegmentForceSelector"
        Me.m_NodeSegmentForceSelector.Style = Me.ElementStyle3
        '
        'm_SegmentForceSelector
        '
        Me.m_SegmentForceSelector.BackColor = System.Drawing.Color.Transparent
        Me.m_SegmentForceSelector.DataType = DataTypes.DataVariableType.SEGMENT_FORCE
        resources.ApplyResources(Me.m_SegmentForceSelector, "m_SegmentForceSelector")
        Me.m_SegmentForceSelector.FullBody = True
        Me.m_SegmentForceSelector.IsVectorBased = True
        Me.m_SegmentForceSelector.MagnitudeIsOption = True
        Me.m_SegmentForceSelector.Name = "m_SegmentForceSelector"
        Me.m_SegmentForceSelector.VectorType = coRTex.VariableSelector.DataVariableVectorType.XYZ
        '
        'm_NodeKineticsCenterOfPressure
        '
        Me.m_NodeKineticsCenterOfPressure.FullRowBackground = True
        Me.m_NodeKineticsCenterOfPressure.Name = "m_NodeKineticsCenterOfPressure"
        Me.m_NodeKineticsCenterOfPressure.Nodes.AddRange(New DevComponents.AdvTree.Node() {Me.m_NodeKineticsCenterOfPressureSelector})
        Me.m_NodeKineticsCenterOfPressure.Style = Me.ElementStyle2
        resources.ApplyResources(Me.m_NodeKineticsCenterOfPressure, "m_NodeKineticsCenterOfPressure")
        '
        'm_NodeKineticsCenterOfPressureSelector
        '
        Me.m_NodeKineticsCenterOfPressureSelector.Expanded = True
        Me.m_NodeKineticsCenterOfPressureSelector.FullRowBackground = True
        Me.m_NodeKineticsCenterOfPressureSelector.HostedControl = Me.m_KineticsCenterOfPressureSelector
        Me.m_NodeKineticsCenterOfPressureSelector.Name = "m_NodeKineticsCenterOfPressureSelector"
        Me.m_NodeKineticsCenterOfPressureSelector.Style = Me.ElementStyle3
        '
        'm_KineticsCenterOfPressureSelector
        '
        Me.m_KineticsCenterOfPressureSelector.BackColor = System.Drawing.Color.Transparent
        Me.m_KineticsCenterOfPressureSelector.DataType = DataTypes.DataVariableType.KINETICS_COP
        resources.ApplyResources(Me.m_KineticsCenterOfPressureSelector, "m_KineticsCenterOfPressureSelector")
        Me.m_KineticsCenterOfPressureSelector.IsVectorBased = True
        Me.m_KineticsCenterOfPressureSelector.MagnitudeIsOption = True
        Me.m_KineticsCenterOfPressureSelector.Name = "m_KineticsCenterOfPressureSelector"
        Me.m_KineticsCenterOfPressureSelector.VectorType = coRTex.VariableSelector.DataVariableVectorType.XYZ
        '
        'm_NodeGroundReactionForces
        '
        Me.m_NodeGroundReactionForces.FullRowBackground = True
        Me.m_NodeGroundReactionForces.Name = "m_NodeGroundReactionForces"
        Me.m_NodeGroundReactionForces.Nodes.AddRange(New DevComponents.AdvTree.Node() {Me.m_NodeKineticsGroundReactionForcesSelector})
        Me.m_NodeGroundReactionForces.Style = Me.ElementStyle2
        resources.ApplyResources(Me.m_NodeGroundReactionForces, "m_NodeGroundReactionForces")
        '
        'm_NodeKineticsGroundReactionForcesSelector
        '
        Me.m_NodeKineticsGroundReactionForcesSelector.Expanded = True
        Me.m_NodeKineticsGroundReactionForcesSelector.FullRowBackground = True
        Me.m_NodeKineticsGroundReactionForcesSelector.HostedControl = Me.m_KineticsGroundReactionForcesSelector
        Me.m_NodeKineticsGroundReactionForcesSelector.Name = "m_NodeKineticsGroundReactionForcesSelector"
        Me.m_NodeKineticsGroundReactionForcesSelector.Style = Me.ElementStyle3
        '
        'm_KineticsGroundReactionForcesSelector
        '
        Me.m_KineticsGroundReactionForcesSelector.BackColor = System.Drawing.Color.Transparent
        Me.m_KineticsGroundReactionForcesSelector.DataType = DataTypes.DataVariableType.KINETICS_GRF
        resources.ApplyResources(Me.m_KineticsGroundReactionForcesSelector, "m_KineticsGroundReactionForcesSelector")
        Me.m_KineticsGroundReactionForcesSelector.IsVectorBased = True
        Me.m_KineticsGroundReactionForcesSelector.MagnitudeIsOption = True
        Me.m_KineticsGroundReactionForcesSelector.Name = "m_KineticsGroundReactionForcesSelector"
        Me.m_KineticsGroundReactionForcesSelector.VectorType = coRTex.VariableSelector.DataVariableVectorType.XYZ
        '
        'm_NodeKineticsFreeMoment
        '
        Me.m_NodeKineticsFreeMoment.FullRowBackground = True
        Me.m_NodeKineticsFreeMoment.Name = "m_NodeKineticsFreeMoment"
        Me.m_NodeKineticsFreeMoment.Nodes.AddRange(New DevComponents.AdvTree.Node() {Me.m_NodeKineticsFreeMomentSelector})
        Me.m_NodeKineticsFreeMoment.Style = Me.ElementStyle2
        resources.ApplyResources(Me.m_NodeKineticsFreeMoment, "m_NodeKineticsFreeMoment")
        '
        'm_NodeKineticsFreeMomentSelector
        '
        Me.m_NodeKineticsFreeMomentSelector.FullRowBackground = True
        Me.m_NodeKineticsFreeMomentSelector.HostedControl = Me.m_KineticsFreeMomentSelector
        Me.m_NodeKineticsFreeMomentSelector.Name = "m_NodeKineticsFreeMomentSelector"
        Me.m_NodeKineticsFreeMomentSelector.Style = Me.ElementStyle3
        '
        'm_KineticsFreeMomentSelector
        '
        Me.m_KineticsFreeMomentSelector.BackColor = System.Drawing.Color.Transparent
        Me.m_KineticsFreeMomentSelector.DataType = DataTypes.DataVariableType.KINETICS_FREE_MOMENT
        resources.ApplyResources(Me.m_KineticsFreeMomentSelector, "m_KineticsFreeMomentSelector")
        Me.m_KineticsFreeMomentSelector.IsVectorBased = False
        Me.m_KineticsFreeMomentSelector.MagnitudeIsOption = False
        Me.m_KineticsFreeMomentSelector.Name = "m_KineticsFreeMomentSelector"
        Me.m_KineticsFreeMomentSelector.VectorType = coRTex.VariableSelector.DataVariableVectorType.XYZ
        '
        'm_NodeAnalogSystem
        '
        Me.m_NodeAnalogSystem.FullRowBackground = True
        Me.m_NodeAnalogSystem.Name = "m_NodeAnalogSystem"
        Me.m_NodeAnalogSystem.Nodes.AddRange(New DevComponents.AdvTree.Node() {Me.m_NodeAnalogVoltage, Me.m_NodeForcePlateCenterOfPressure, Me.m_NodeForcePlateForce, Me.m_NodeForcePlateFreeMoment})
        Me.m_NodeAnalogSystem.Style = Me.ElementStyle1
        resources.ApplyResources(Me.m_NodeAnalogSystem, "m_NodeAnalogSystem")
        '
        'm_NodeAnalogVoltage
        '
        Me.m_NodeAnalogVoltage.Expanded = True
        Me.m_NodeAnalogVoltage.FullRowBackground = True
        Me.m_NodeAnalogVoltage.Name = "m_NodeAnalogVoltage"
        Me.m_NodeAnalogVoltage.Nodes.AddRange(New DevComponents.AdvTree.Node() {Me.m_NodeAnalogVoltageSelector})
        Me.m_NodeAnalogVoltage.Style = Me.ElementStyle2
        resources.ApplyResources(Me.m_NodeAnalogVoltage, "m_NodeAnalogVoltage")
        '
        'm_NodeAnalogVoltageSelector
        '
        Me.m_NodeAnalogVoltageSelector.Expanded = True
        Me.m_NodeAnalogVoltageSelector.FullRowBackground = True
        Me.m_NodeAnalogVoltageSelector.HostedControl = Me.m_AnalogChannelVoltageSelector
        Me.m_NodeAnalogVoltageSelector.Name = "m_NodeAnalogVoltageSelector"
        Me.m_NodeAnalogVoltageSelector.Style = Me.ElementStyle3
        '
        'm_AnalogChannelVoltageSelector
        '
        Me.m_AnalogChannelVoltageSelector.BackColor = System.Drawing.Color.Transparent
        Me.m_AnalogChannelVoltageSelector.DataType = DataTypes.DataVariableType.ANALOG_VOLTAGE
        resources.ApplyResources(Me.m_AnalogChannelVoltageSelector, "m_AnalogChannelVoltageSelector")
        Me.m_AnalogChannelVoltageSelector.IsVectorBased = False
        Me.m_AnalogChannelVoltageSelector.MagnitudeIsOption = False
        Me.m_AnalogChannelVoltageSelector.Name = "m_AnalogChannelVoltageSelector"
        Me.m_AnalogChannelVoltageSelector.VectorType = coRTex.VariableSelector.DataVariableVectorType.XYZ
        '
        'm_NodeForcePlateCenterOfPressure
        '
        Me.m_NodeForcePlateCenterOfPressure.Expanded = True
        Me.m_NodeForcePlateCenterOfPressure.FullRowBackground = True
        Me.m_NodeForcePlateCenterOfPressure.Name = "m_NodeForcePlateCenterOfPressure"
        Me.m_NodeForcePlateCenterOfPressure.Nodes.AddRange(New DevComponents.AdvTree.Node() {Me.m_NodeForcePlateCenterOfPressureSelector})
        Me.m_NodeForcePlateCenterOfPressure.Style = Me.ElementStyle2
        resources.ApplyResources(Me.m_NodeForcePlateCenterOfPressure, "m_NodeForcePlateCenterOfPressure")
        '
        'm_NodeForcePlateCenterOfPressureSelector
        '
        Me.m_NodeForcePlateCenterOfPressureSelector.Expanded = True
        Me.m_NodeForcePlateCenterOfPressureSelector.FullRowBackground = True
        Me.m_NodeForcePlateCenterOfPressureSelector.HostedControl = Me.m_ForcePlateCenterOfPressureSelector
        Me.m_NodeForcePlateCenterOfPressureSelector.Name = "m_NodeForcePlateCenterOfPressureSelector"
        Me.m_NodeForcePlateCenterOfPressureSelector.Style = Me.ElementStyle3
        '
        'm_ForcePlateCenterOfPressureSelector
        '
        Me.m_ForcePlateCenterOfPressureSelector.BackColor = System.Drawing.Color.Transparent
        Me.m_ForcePlateCenterOfPressureSelector.DataType = DataTypes.DataVariableType.FORCEPLATE_COP
        resources.ApplyResources(Me.m_ForcePlateCenterOfPressureSelector, "m_ForcePlateCenterOfPressureSelector")
        Me.m_ForcePlateCenterOfPressureSelector.IsVectorBased = True
        Me.m_ForcePlateCenterOfPressureSelector.MagnitudeIsOption = False
        Me.m_ForcePlateCenterOfPressureSelector.Name = "m_ForcePlateCenterOfPressureSelector"
        Me.m_ForcePlateCenterOfPressureSelector.VectorType = coRTex.VariableSelector.DataVariableVectorType.XYZ
        '
        'm_NodeForcePlateForce
        '
        Me.m_NodeForcePlateForce.Expanded = True
        Me.m_NodeForcePlateForce.FullRowBackground = True
        Me.m_NodeForcePlateForce.Name = "m_NodeForcePlateForce"
        Me.m_NodeForcePlateForce.Nodes.AddRange(New DevComponents.AdvTree.Node() {Me.m_NodeForcePlateForceSelector})
        Me.m_NodeForcePlateForce.Style = Me.ElementStyle2
        resources.ApplyResources(Me.m_NodeForcePlateForce, "m_NodeForcePlateForce")
        '
        'm_NodeForcePlateForceSelector
        '
        Me.m_NodeForcePlateForceSelector.Expanded = True
        Me.m_NodeForcePlateForceSelector.FullRowBackground = True
        Me.m_NodeForcePlateForceSelector.HostedControl = Me.m_ForcePlateForceSelector
        Me.m_NodeForcePlateForceSelector.Name = "m_NodeForcePlateForceSelector"
        Me.m_NodeForcePlateForceSelector.Style = Me.ElementStyle3
        '
        'm_ForcePlateForceSelector
        '
        Me.m_ForcePlateForceSelector.BackColor = System.Drawing.Color.Transparent
        Me.m_ForcePlateForceSelector.DataType = DataTypes.DataVariableType.FORCEPLATE_FORCE
        resources.ApplyResources(Me.m_ForcePlateForceSelector, "m_ForcePlateForceSelector")
        Me.m_ForcePlateForceSelector.IsVectorBased = True
        Me.m_ForcePlateForceSelector.MagnitudeIsOption = True
        Me.m_ForcePlateForceSelector.Name = "m_ForcePlateForceSelector"
        Me.m_ForcePlateForceSelector.VectorType = coRTex.VariableSelector.DataVariableVectorType.XYZ
        '
        'm_NodeForcePlateFreeMoment
        '
        Me.m_NodeForcePlateFreeMoment.Expanded = True
        Me.m_NodeForcePlateFreeMoment.FullRowBackground = True
        Me.m_NodeForcePlateFreeMoment.Name = "m_NodeForcePlateFreeMoment"
        Me.m_NodeForcePlateFreeMoment.Nodes.AddRange(New DevComponents.AdvTree.Node() {Me.m_NodeForcePlateFreeMomentSelector})
        Me.m_NodeForcePlateFreeMoment.Style = Me.ElementStyle2
        resources.ApplyResources(Me.m_NodeForcePlateFreeMoment, "m_NodeForcePlateFreeMoment")
        '
        'm_NodeForcePlateFreeMomentSelector
        '
        Me.m_NodeForcePlateFreeMomentSelector.Expanded = True
        Me.m_NodeForcePlateFreeMomentSelector.FullRowBackground = True
        Me.m_NodeForcePlateFreeMomentSelector.HostedControl = Me.m_ForcePlateFreeMomentSelector
        Me.m_NodeForcePlateFreeMomentSelector.Name = "m_NodeForcePlateFreeMomentSelector"
        Me.m_NodeForcePlateFreeMomentSelector.Style = Me.ElementStyle3
        '
        'm_ForcePlateFreeMomentSelector
        '
        Me.m_ForcePlateFreeMomentSelector.BackColor = System.Drawing.Color.Transparent
        Me.m_ForcePlateFreeMomentSelector.DataType = DataTypes.DataVariableType.FORCEPLATE_FREE_MOMENT
        resources.ApplyResources(Me.m_ForcePlateFreeMomentSelector, "m_ForcePlateFreeMomentSelector")
        Me.m_ForcePlateFreeMomentSelector.IsVectorBased = False
        Me.m_ForcePlateFreeMomentSelector.MagnitudeIsOption = False
        Me.m_ForcePlateFreeMomentSelector.Name = "m_ForcePlateFreeMomentSelector"
        Me.m_ForcePlateFreeMomentSelector.VectorType = coRTex.VariableSelector.DataVariableVectorType.XYZ
        '
        'm_NodeMisc
        '
        Me.m_NodeMisc.Expanded = True
        Me.m_NodeMisc.FullRowBackground = True
        Me.m_NodeMisc.Name = "m_NodeMisc"
        Me.m_NodeMisc.Nodes.AddRange(New DevComponents.AdvTree.Node() {Me.m_NodeConstant, Me.m_NodeSDK2Latency, Me.m_NodeUser, Me.m_NodeCameraResidual, Me.m_NodeEncoderFocus, Me.m_NodeEncoderZoom})
        Me.m_NodeMisc.Style = Me.ElementStyle1
        resources.ApplyResources(Me.m_NodeMisc, "m_NodeMisc")
        '
        'm_NodeConstant
        '
        Me.m_NodeConstant.FullRowBackground = True
        Me.m_NodeConstant.Name = "m_NodeConstant"
        Me.m_NodeConstant.Nodes.AddRange(New DevComponents.AdvTree.Node() {Me.m_NodeConstantSelector})
        Me.m_NodeConstant.Style = Me.ElementStyle2
        resources.ApplyResources(Me.m_NodeConstant, "m_NodeConstant")
        '
        'm_NodeConstantSelector
        '
        Me.m_NodeConstantSelector.FullRowBackground = True
        Me.m_NodeConstantSelector.HostedControl = Me.m_ConstantSelector
        Me.m_NodeConstantSelector.Name = "m_NodeConstantSelector"
        Me.m_NodeConstantSelector.Style = Me.ElementStyle3
        '
        'm_NodeSDK2Latency
        '
        Me.m_NodeSDK2Latency.FullRowBackground = True
        Me.m_NodeSDK2Latency.Name = "m_NodeSDK2Latency"
        Me.m_NodeSDK2Latency.Nodes.AddRange(New DevComponents.AdvTree.Node() {Me.m_NodeSDK2LatencySelector})
        Me.m_NodeSDK2Latency.Style = Me.ElementStyle2
        resources.ApplyResources(Me.m_NodeSDK2Latency, "m_NodeSDK2Latency")
        '
        'm_NodeSDK2LatencySelector
        '
        Me.m_NodeSDK2LatencySelector.Expanded = True
        Me.m_NodeSDK2LatencySelector.FullRowBackground = True
        Me.m_NodeSDK2LatencySelector.HostedControl = Me.m_SDK2LatencySelector
        Me.m_NodeSDK2LatencySelector.Name = "m_NodeSDK2LatencySelector"
        Me.m_NodeSDK2LatencySelector.Style = Me.ElementStyle3
        '
        'm_SDK2LatencySelector
        '
        Me.m_SDK2LatencySelector.BackColor = System.Drawing.Color.Transparent
        Me.m_SDK2LatencySelector.DataType = DataTypes.DataVariableType.SDK2_LATENCY
        resources.ApplyResources(Me.m_SDK2LatencySelector, "m_SDK2LatencySelector")
        Me.m_SDK2LatencySelector.IsVectorBased = False
        Me.m_SDK2LatencySelector.MagnitudeIsOption = False
        Me.m_SDK2LatencySelector.Name = "m_SDK2LatencySelector"
        Me.m_SDK2LatencySelector.VectorType = coRTex.VariableSelector.DataVariableVectorType.XYZ
        '
        'm_NodeUser
        '
        Me.m_NodeUser.FullRowBackground = True
        Me.m_NodeUser.Name = "m_NodeUser"
        Me.m_NodeUser.Nodes.AddRange(New DevComponents.AdvTree.Node() {Me.m_NodeUserDataVariableSelector})
        Me.m_NodeUser.Style = Me.ElementStyle1
        resources.ApplyResources(Me.m_NodeUser, "m_NodeUser")
        '
        'm_NodeUserDataVariableSelector
        '
        Me.m_NodeUserDataVariableSelector.Expanded = True
        Me.m_NodeUserDataVariableSelector.FullRowBackground = True
        Me.m_NodeUserDataVariableSelector.HostedControl = Me.m_UserDataVariableSelector
        Me.m_NodeUserDataVariableSelector.Name = "m_NodeUserDataVariableSelector"
        Me.m_NodeUserDataVariableSelector.Style = Me.ElementStyle3
        '
        'm_UserDataVariableSelector
        '
        Me.m_UserDataVariableSelector.BackColor = System.Drawing.Color.Transparent
        Me.m_UserDataVariableSelector.DataType = DataTypes.DataVariableType.USER_DEFINED
        resources.ApplyResources(Me.m_UserDataVariableSelector, "m_UserDataVariableSelector")
        Me.m_UserDataVariableSelector.IsVectorBased = False
        Me.m_UserDataVariableSelector.MagnitudeIsOption = False
        Me.m_UserDataVariableSelector.MaxCalculations = -1
        Me.m_UserDataVariableSelector.Name = "m_UserDataVariableSelector"
        Me.m_UserDataVariableSelector.VariablesReadOnly = False
        Me.m_UserDataVariableSelector.VectorType = coRTex.VariableSelector.DataVariableVectorType.XYZ
        '
        'm_NodeCameraResidual
        '
        Me.m_NodeCameraResidual.FullRowBackground = True
        Me.m_NodeCameraResidual.Name = "m_NodeCameraResidual"
        Me.m_NodeCameraResidual.Nodes.AddRange(New DevComponents.AdvTree.Node() {Me.m_NodeCameraResidualSelector})
        Me.m_NodeCameraResidual.Style = Me.ElementStyle2
        resources.ApplyResources(Me.m_NodeCameraResidual, "m_NodeCameraResidual")
        '
        'm_NodeCameraResidualSelector
        '
        Me.m_NodeCameraResidualSelector.Expanded = True
        Me.m_NodeCameraResidualSelector.FullRowBackground = True
        Me.m_NodeCameraResidualSelector.HostedControl = Me.m_CameraResidualSelector
        Me.m_NodeCameraResidualSelector.Name = "m_NodeCameraResidualSelector"
        Me.m_NodeCameraResidualSelector.Style = Me.ElementStyle3
        '
        'm_CameraResidualSelector
        '
        Me.m_CameraResidualSelector.BackColor = System.Drawing.Color.Transparent
        Me.m_CameraResidualSelector.DataType = DataTypes.DataVariableType.CAMERA_RESIDUAL
        resources.ApplyResources(Me.m_CameraResidualSelector, "m_CameraResidualSelector")
        Me.m_CameraResidualSelector.IsVectorBased = True
        Me.m_CameraResidualSelector.MagnitudeIsOption = True
        Me.m_CameraResidualSelector.Name = "m_CameraResidualSelector"
        Me.m_CameraResidualSelector.VectorType = coRTex.VariableSelector.DataVariableVectorType.UV
        '
        'm_NodeEncoderFocus
        '
        Me.m_NodeEncoderFocus.FullRowBackground = True
        Me.m_NodeEncoderFocus.Name = "m_NodeEncoderFocus"
        Me.m_NodeEncoderFocus.Nodes.AddRange(New DevComponents.AdvTree.Node() {Me.m_NodeEncoderFocusSelector})
        Me.m_NodeEncoderFocus.Style = Me.ElementStyle2
        resources.ApplyResources(Me.m_NodeEncoderFocus, "m_NodeEncoderFocus")
        '
        'm_NodeEncoderFocusSelector
        '
        Me.m_NodeEncoderFocusSelector.FullRowBackground = True
        Me.m_NodeEncoderFocusSelector.HostedControl = Me.m_EncoderFocusSelector
        Me.m_NodeEncoderFocusSelector.Name = "m_NodeEncoderFocusSelector"
        Me.m_NodeEncoderFocusSelector.Style = Me.ElementStyle3
        '
        'm_EncoderFocusSelector
        '
        Me.m_EncoderFocusSelector.BackColor = System.Drawing.Color.Transparent
        Me.m_EncoderFocusSelector.DataType = DataTypes.DataVariableType.ENCODER_FOCUS
        resources.ApplyResources(Me.m_EncoderFocusSelector, "m_EncoderFocusSelector")
        Me.m_EncoderFocusSelector.IsVectorBased = False
        Me.m_EncoderFocusSelector.MagnitudeIsOption = False
        Me.m_EncoderFocusSelector.Name = "m_EncoderFocusSelector"
        Me.m_EncoderFocusSelector.VectorType = coRTex.VariableSelector.DataVariableVectorType.XYZ
        '
        'm_NodeEncoderZoom
        '
        Me.m_NodeEncoderZoom.FullRowBackground = True
        Me.m_NodeEncoderZoom.Name = "m_NodeEncoderZoom"
        Me.m_NodeEncoderZoom.Nodes.AddRange(New DevComponents.AdvTree.Node() {Me.m_NodeEncoderZoomSelector})
        Me.m_NodeEncoderZoom.Style = Me.ElementStyle2
        resources.ApplyResources(Me.m_NodeEncoderZoom, "m_NodeEncoderZoom")
        '
        'm_NodeEncoderZoomSelector
        '
        Me.m_NodeEncoderZoomSelector.FullRowBackground = True
        Me.m_NodeEncoderZoomSelector.HostedControl = Me.m_EncoderZoomSelector
        Me.m_NodeEncoderZoomSelector.Name = "m_NodeEncoderZoomSelector"
        Me.m_NodeEncoderZoomSelector.Style = Me.ElementStyle3
        '
        'm_NodeAnalysis
        '
        Me.m_NodeAnalysis.Expanded = True
        Me.m_NodeAnalysis.FullRowBackground = True
        Me.m_NodeAnalysis.Name = "m_NodeAnalysis"
        Me.m_NodeAnalysis.Nodes.AddRange(New DevComponents.AdvTree.Node() {Me.m_NodeMarkerDistance, Me.m_NodeFourMarkerAngle})
        Me.m_NodeAnalysis.Style = Me.ElementStyle1
        resources.ApplyResources(Me.m_NodeAnalysis, "m_NodeAnalysis")
        '
        'm_NodeMarkerDistance
        '
        Me.m_NodeMarkerDistance.Expanded = True
        Me.m_NodeMarkerDistance.FullRowBackground = True
        Me.m_NodeMarkerDistance.Name = "m_NodeMarkerDistance"
        Me.m_NodeMarkerDistance.Nodes.AddRange(New DevComponents.AdvTree.Node() {Me.m_NodeMarkerDistanceSelector})
        Me.m_NodeMarkerDistance.Style = Me.ElementStyle2
        resources.ApplyResources(Me.m_NodeMarkerDistance, "m_NodeMarkerDistance")
        '
        'm_NodeMarkerDistanceSelector
        '
        Me.m_NodeMarkerDistanceSelector.Expanded = True
        Me.m_NodeMarkerDistanceSelector.FullRowBackground = True
        Me.m_NodeMarkerDistanceSelector.HostedControl = Me.m_MarkerDistanceSelector
        Me.m_NodeMarkerDistanceSelector.Name = "m_NodeMarkerDistanceSelector"
        Me.m_NodeMarkerDistanceSelector.Style = Me.ElementStyle3
        '
        'm_NodeFourMarkerAngle
        '
        Me.m_NodeFourMarkerAngle.FullRowBackground = True
        Me.m_NodeFourMarkerAngle.Name = "m_NodeFourMarkerAngle"
        Me.m_NodeFourMarkerAngle.Nodes.AddRange(New DevComponents.AdvTree.Node() {Me.m_NodeFourMarkerAngleSelector})
        Me.m_NodeFourMarkerAngle.Style = Me.ElementStyle2
        resources.ApplyResources(Me.m_NodeFourMarkerAngle, "m_NodeFourMarkerAngle")
        '
        'm_NodeFourMarkerAngleSelector
        '
        Me.m_NodeFourMarkerAngleSelector.Expanded = True
        Me.m_NodeFourMarkerAngleSelector.FullRowBackground = True
        Me.m_NodeFourMarkerAngleSelector.HostedControl = Me.m_FourMarkerAngleSelector
        Me.m_NodeFourMarkerAngleSelector.Name = "m_NodeFourMarkerAngleSelector"
        Me.m_NodeFourMarkerAngleSelector.Style = Me.ElementStyle3
        '
        'm_NodeAsyncDevices
        '
        Me.m_NodeAsyncDevices.Expanded = True
        Me.m_NodeAsyncDevices.FullRowBackground = True
        Me.m_NodeAsyncDevices.Name = "m_NodeAsyncDevices"
        Me.m_NodeAsyncDevices.Nodes.AddRange(New DevComponents.AdvTree.Node() {Me.m_NodeAsyncChannels})
        Me.m_NodeAsyncDevices.Style = Me.ElementStyle1
        Me.m_NodeAsyncDevices.StyleExpanded = Me.ElementStyle1
        resources.ApplyResources(Me.m_NodeAsyncDevices, "m_NodeAsyncDevices")
        Me.m_NodeAsyncDevices.Visible = False
        '
        'm_NodeAsyncChannels
        '
        Me.m_NodeAsyncChannels.Expanded = True
        Me.m_NodeAsyncChannels.FullRowBackground = True
        Me.m_NodeAsyncChannels.Name = "m_NodeAsyncChannels"
        Me.m_NodeAsyncChannels.Nodes.AddRange(New DevComponents.AdvTree.Node() {Me.m_NodeBertecChannelSelector})
        Me.m_NodeAsyncChannels.Style = Me.ElementStyle2
        resources.ApplyResources(Me.m_NodeAsyncChannels, "m_NodeAsyncChannels")
        '
        'm_NodeBertecChannelSelector
        '
        Me.m_NodeBertecChannelSelector.FullRowBackground = True
        Me.m_NodeBertecChannelSelector.HostedControl = Me.m_AsyncDataSelector
        Me.m_NodeBertecChannelSelector.Name = "m_NodeBertecChannelSelector"
        Me.m_NodeBertecChannelSelector.Style = Me.ElementStyle3
        '
        'ElementStyle6
        '
        Me.ElementStyle6.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.ElementStyle6.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(138, Byte), Integer), CType(CType(168, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.ElementStyle6.BackColorGradientAngle = 90
        Me.ElementStyle6.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ElementStyle6.BorderBottomWidth = 1
        Me.ElementStyle6.BorderColor = System.Drawing.Color.DarkGray
        Me.ElementStyle6.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ElementStyle6.BorderLeftWidth = 1
        Me.ElementStyle6.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ElementStyle6.BorderRightWidth = 1
        Me.ElementStyle6.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ElementStyle6.BorderTopWidth = 1
        Me.ElementStyle6.CornerDiameter = 4
        Me.ElementStyle6.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        Me.ElementStyle6.Description = "Blue"
        Me.ElementStyle6.Name = "ElementStyle6"
        Me.ElementStyle6.PaddingBottom = 1
        Me.ElementStyle6.PaddingLeft = 1
        Me.ElementStyle6.PaddingRight = 1
        Me.ElementStyle6.PaddingTop = 1
        Me.ElementStyle6.TextColor = System.Drawing.Color.Black
        '
        'm_KistlerDataSelector
        '
        resources.ApplyResources(Me.m_KistlerDataSelector, "m_KistlerDataSelector")
        Me.m_KistlerDataSelector.BackColor = System.Drawing.Color.Transparent
        Me.m_KistlerDataSelector.DataType = DataTypes.DataVariableType.ASYNC_DEVICE_DATA
        Me.m_KistlerDataSelector.IsVectorBased = False
        Me.m_KistlerDataSelector.MagnitudeIsOption = False
        Me.m_KistlerDataSelector.Name = "m_KistlerDataSelector"
        Me.m_KistlerDataSelector.Tag = "Kistler"
        Me.m_KistlerDataSelector.VectorType = coRTex.VariableSelector.DataVariableVectorType.XYZ
        '
        'm_DelsysDataSelector
        '
        resources.ApplyResources(Me.m_DelsysDataSelector, "m_DelsysDataSelector")
        Me.m_DelsysDataSelector.BackColor = System.Drawing.Color.Transparent
        Me.m_DelsysDataSelector.DataType = DataTypes.DataVariableType.ASYNC_DEVICE_DATA
        Me.m_DelsysDataSelector.IsVectorBased = False
        Me.m_DelsysDataSelector.MagnitudeIsOption = False
        Me.m_DelsysDataSelector.Name = "m_DelsysDataSelector"
        Me.m_DelsysDataSelector.Tag = "Delsys"
        Me.m_DelsysDataSelector.VectorType = coRTex.VariableSelector.DataVariableVectorType.XYZ
        '
        'm_TobiiDataSelector
        '
        resources.ApplyResources(Me.m_TobiiDataSelector, "m_TobiiDataSelector")
        Me.m_TobiiDataSelector.BackColor = System.Drawing.Color.Transparent
        Me.m_TobiiDataSelector.DataType = DataTypes.DataVariableType.ASYNC_DEVICE_DATA
        Me.m_TobiiDataSelector.IsVectorBased = False
        Me.m_TobiiDataSelector.MagnitudeIsOption = False
        Me.m_TobiiDataSelector.Name = "m_TobiiDataSelector"
        Me.m_TobiiDataSelector.Tag = "Tobii"
        Me.m_TobiiDataSelector.VectorType = coRTex.VariableSelector.DataVariableVectorType.XYZ
        '
        'PanelEx1
        '
        Me.PanelEx1.CanvasColor = System.Drawing.SystemColors.Control
        Me.PanelEx1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.PanelEx1.Controls.Add(Me.m_VariableList)
        Me.PanelEx1.DisabledBackColor = System.Drawing.Color.Empty
        resources.ApplyResources(Me.PanelEx1, "PanelEx1")
        Me.PanelEx1.Name = "PanelEx1"
        Me.PanelEx1.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelEx1.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.PanelEx1.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.PanelEx1.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.PanelEx1.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.PanelEx1.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.PanelEx1.Style.GradientAngle = 90
        '
        'DataVariableEditor
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.PanelEx1)
        Me.KeyPreview = True
        Me.Name = "DataVariableEditor"
        CType(Me.m_VariableList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.m_VariableList.ResumeLayout(False)
        Me.m_VariableList.PerformLayout()
        Me.PanelEx1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents m_NodeMarkerPosition As DevComponents.AdvTree.Node
    Private WithEvents m_NodeMarkerVelocity As DevComponents.AdvTree.Node
    Private WithEvents m_NodeMarkerAcceleration As DevComponents.AdvTree.Node
    Private WithEvents m_NodeMarkers As DevComponents.AdvTree.Node
    Private WithEvents m_NodeVirtualMarkers As DevComponents.AdvTree.Node
    Private WithEvents m_NodeSegments As DevComponents.AdvTree.Node
    Private WithEvents m_NodeSegmentPosition As DevComponents.AdvTree.Node
    Private WithEvents m_NodeSegmentRotation As DevComponents.AdvTree.Node
    Private WithEvents m_NodeUser As DevComponents.AdvTree.Node
    Private WithEvents m_NodeMarkerPositionSelector As DevComponents.AdvTree.Node
    Friend WithEvents ElementStyle3 As DevComponents.DotNetBar.ElementStyle
    Private WithEvents m_NodeMarkerAccelerationSelector As DevComponents.AdvTree.Node
    Private WithEvents m_NodeMarkerVelocitySelector As DevComponents.AdvTree.Node
    Private WithEvents m_VariableList As DevComponents.AdvTree.AdvTree
    Private WithEvents m_NodeSegmentVelocity As DevComponents.AdvTree.Node
    Private WithEvents m_NodeSegmentAcceleration As DevComponents.AdvTree.Node
    Private WithEvents m_NodeSegmentVelocitySelector As DevComponents.AdvTree.Node
    Private WithEvents m_NodeSegmentAccelerationSelector As DevComponents.AdvTree.Node
    Private WithEvents m_NodeSegmentAngularVelocity As DevComponents.AdvTree.Node
    Private WithEvents m_NodeSegmentAngularAcceleration As DevComponents.AdvTree.Node
    Private WithEvents m_NodeSegmentAngularVelocitySelector As DevComponents.AdvTree.Node
    Private WithEvents m_NodeSegmentAngularAccelerationSelector As DevComponents.AdvTree.Node
    Private WithEvents m_NodeSegmentPower As DevComponents.AdvTree.Node
    Private WithEvents m_NodeSegmentPowerSelector As DevComponents.AdvTree.Node
    Private WithEvents m_NodeSegmentLength As DevComponents.AdvTree.Node
    Private WithEvents m_NodeSegmentLengthSelector As DevComponents.AdvTree.Node
    Private WithEvents m_NodeSegmentCenterOfMass As DevComponents.AdvTree.Node
    Private WithEvents m_NodeSegmentCenterOfMassSelector As DevComponents.AdvTree.Node
    Private WithEvents m_NodeSegmentMoment As DevComponents.AdvTree.Node
    Private WithEvents m_NodeSegmentMomentSelector As DevComponents.AdvTree.Node
    Private WithEvents m_NodeSegmentForce As DevComponents.AdvTree.Node
    Private WithEvents m_NodeSegmentForceSelector As DevComponents.AdvTree.Node
    Private WithEvents m_NodeMarkerResidual As DevComponents.AdvTree.Node
    Private WithEvents m_NodeMarkerResidualSelector As DevComponents.AdvTree.Node
    Private WithEvents m_NodeVirtualMarkerPosition As DevComponents.AdvTree.Node
    Private WithEvents m_NodeVirtualMarkerPositionSelector As DevComponents.AdvTree.Node
    Private WithEvents m_NodeVirtualMarkerVelocity As DevComponents.AdvTree.Node
    Private WithEvents m_NodeVirtualMarkerVelocitySelector As DevComponents.AdvTree.Node
    Private WithEvents m_NodeVirtualMarkerAcceleration As DevComponents.AdvTree.Node
    Private WithEvents m_NodeVirtualMarkerAccelerationSelector As DevComponents.AdvTree.Node
    Private WithEvents m_NodeAnalogVoltage As DevComponents.AdvTree.Node
    Private WithEvents m_NodeAnalogVoltageSelector As DevComponents.AdvTree.Node
    Private WithEvents m_NodeForcePlateForce As DevComponents.AdvTree.Node
    Private WithEvents m_NodeForcePlateForceSelector As DevComponents.AdvTree.Node
    Private WithEvents m_VirtualMarkerPositionSelector As coRTex.VirtualMarkerSelector
    Private WithEvents m_VirtualMarkerVelocitySelector As coRTex.VirtualMarkerSelector
    Private WithEvents m_VirtualMarkerAccelerationSelector As coRTex.VirtualMarkerSelector
    Private WithEvents m_SegmentPowerSelector As coRTex.SegmentSelector
    Private WithEvents m_SegmentAngularAccelerationSelector As coRTex.SegmentSelector
    Private WithEvents m_SegmentAngularVelocitySelector As coRTex.SegmentSelector
    Private WithEvents m_SegmentAccelerationSelector As coRTex.SegmentSelector
    Private WithEvents m_SegmentVelocitySelector As coRTex.SegmentSelector
    Private WithEvents m_SegmentPositionSelector As coRTex.SegmentSelector
    Private WithEvents m_MarkerPositionSelector As coRTex.MarkerSelector
    Private WithEvents m_MarkerVelocitySelector As coRTex.MarkerSelector
    Private WithEvents m_MarkerResidualSelector As coRTex.MarkerSelector
    Private WithEvents m_SegmentCenterOfMassSelector As coRTex.SegmentSelector
    Private WithEvents m_SegmentMomentSelector As coRTex.SegmentSelector
    Private WithEvents m_SegmentForceSelector As coRTex.SegmentSelector
    Private WithEvents m_SegmentLengthSelector As coRTex.SegmentSelector
    Private WithEvents m_SegmentRotationSelector As coRTex.SegmentRotationSelector
    Private WithEvents m_AnalogChannelVoltageSelector As coRTex.AnalogChannelSelector
    Private WithEvents m_NodeAnalogSystem As DevComponents.AdvTree.Node
    Friend WithEvents ElementStyle4 As DevComponents.DotNetBar.ElementStyle
    Private WithEvents m_NodeForcePlateCenterOfPressure As DevComponents.AdvTree.Node
    Private WithEvents m_NodeForcePlateCenterOfPressureSelector As DevComponents.AdvTree.Node
    Private WithEvents m_NodeForcePlateFreeMoment As DevComponents.AdvTree.Node
    Private WithEvents m_NodeForcePlateFreeMomentSelector As DevComponents.AdvTree.Node
    Private WithEvents m_ForcePlateCenterOfPressureSelector As coRTex.ForcePlateSelector
    Private WithEvents m_ForcePlateFreeMomentSelector As coRTex.ForcePlateSelector
    Private WithEvents m_ForcePlateForceSelector As coRTex.ForcePlateSelector
    Private WithEvents m_NodeUserDataVariableSelector As DevComponents.AdvTree.Node
    Private WithEvents m_UserDataVariableSelector As coRTex.UserDataVariableSelector
    Private WithEvents m_NodeConstant As DevComponents.AdvTree.Node
    Private WithEvents m_NodeConstantSelector As DevComponents.AdvTree.Node
    Private WithEvents m_ConstantSelector As coRTex.ConstantSelector
    Private WithEvents m_NodeMarkerSets As DevComponents.AdvTree.Node
    Private WithEvents m_NodeMarkerSetTemplateResidual As DevComponents.AdvTree.Node
    Friend WithEvents ElementStyle5 As DevComponents.DotNetBar.ElementStyle
    Private WithEvents m_NodeMarkerSet3dResidual As DevComponents.AdvTree.Node
    Friend WithEvents ElementStyle7 As DevComponents.DotNetBar.ElementStyle
    Friend WithEvents ElementStyle6 As DevComponents.DotNetBar.ElementStyle
    Private WithEvents m_NodeMarkerSetTemplateResidualSelector As DevComponents.AdvTree.Node
    Private WithEvents m_MarkerSetTemplateResidualSelector As coRTex.MarkerSetSelector
    Private WithEvents m_MarkerSet3dResidualSelector As coRTex.MarkerSetSelector
    Private WithEvents m_MarkerSetSolveResidualSelector As coRTex.MarkerSetSelector
    Private WithEvents m_NodeMarkerSet3dResidualSelector As DevComponents.AdvTree.Node
    Private WithEvents m_NodeMarkerSetSolveResidual As DevComponents.AdvTree.Node
    Private WithEvents m_NodeMarkerSetSolveResidualSelector As DevComponents.AdvTree.Node
    Private WithEvents m_NodeCameraResidual As DevComponents.AdvTree.Node
    Private WithEvents m_NodeCameraResidualSelector As DevComponents.AdvTree.Node
    Private WithEvents m_NodeMisc As DevComponents.AdvTree.Node
    Private WithEvents m_MarkerAccelerationSelector As coRTex.MarkerSelector
    Private WithEvents m_CameraResidualSelector As coRTex.CameraSelector
    Private WithEvents m_NodeSDK2Latency As DevComponents.AdvTree.Node
    Private WithEvents m_NodeSDK2LatencySelector As DevComponents.AdvTree.Node
    Private WithEvents m_SDK2LatencySelector As VariableSelector
    Private WithEvents m_NodeAnalysis As DevComponents.AdvTree.Node
    Private WithEvents m_NodeMarkerDistance As DevComponents.AdvTree.Node
    Private WithEvents m_NodeMarkerDistanceSelector As DevComponents.AdvTree.Node
    Private WithEvents m_NodeFourMarkerAngle As DevComponents.AdvTree.Node
    Private WithEvents m_NodeFourMarkerAngleSelector As DevComponents.AdvTree.Node
    Private WithEvents m_MarkerDistanceSelector As coRTex.TwoMarkerSelector
    Private WithEvents m_FourMarkerAngleSelector As coRTex.FourMarkerSelector
    Private WithEvents ButtonItem1 As DevComponents.DotNetBar.ButtonItem
    Private WithEvents m_NodeSegmentPositionSelector As DevComponents.AdvTree.Node
    Private WithEvents m_NodeSegmentRotationSelector As DevComponents.AdvTree.Node
    Private WithEvents PanelEx1 As DevComponents.DotNetBar.PanelEx
    Private WithEvents m_KineticsNodes As DevComponents.AdvTree.Node
    Private WithEvents m_NodeEncoderZoom As DevComponents.AdvTree.Node
    Private WithEvents m_NodeEncoderFocus As DevComponents.AdvTree.Node
    Private WithEvents m_NodeEncoderZoomSelector As DevComponents.AdvTree.Node
    Private WithEvents m_NodeEncoderFocusSelector As DevComponents.AdvTree.Node
    Private WithEvents m_EncoderZoomSelector As coRTex.EncoderSelector
    Private WithEvents m_EncoderFocusSelector As EncoderSelector
    Private WithEvents m_KineticsCenterOfPressureSelector As ForcePlateSelector
    Private WithEvents m_KineticsGroundReactionForcesSelector As ForcePlateSelector
    Private WithEvents m_KineticsFreeMomentSelector As ForcePlateSelector
    Private WithEvents m_NodeKineticsCenterOfPressure As DevComponents.AdvTree.Node
    Private WithEvents m_NodeKineticsCenterOfPressureSelector As DevComponents.AdvTree.Node
    Private WithEvents m_NodeGroundReactionForces As DevComponents.AdvTree.Node
    Private WithEvents m_NodeKineticsGroundReactionForcesSelector As DevComponents.AdvTree.Node
    Private WithEvents m_NodeKineticsFreeMoment As DevComponents.AdvTree.Node
    Private WithEvents m_NodeKineticsFreeMomentSelector As DevComponents.AdvTree.Node
    Friend WithEvents ElementStyle2 As DevComponents.DotNetBar.ElementStyle
    Friend WithEvents ElementStyle1 As DevComponents.DotNetBar.ElementStyle
    Private WithEvents m_NodeAsyncDevices As DevComponents.AdvTree.Node
    Friend WithEvents m_NodeBertecChannelSelector As DevComponents.AdvTree.Node
    Friend WithEvents m_AsyncDataSelector As coRTex.AsyncDeviceDataSelector
    Friend WithEvents m_KistlerDataSelector As coRTex.AsyncDeviceDataSelector
    Friend WithEvents m_DelsysDataSelector As AsyncDeviceDataSelector
    Friend WithEvents m_ME6000DataSelector As AsyncDeviceDataSelector
    Friend WithEvents m_TobiiDataSelector As coRTex.AsyncDeviceDataSelector
    Private WithEvents m_NodeAsyncChannels As DevComponents.AdvTree.Node
End Class
