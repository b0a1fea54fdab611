<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ThreeDPopup
#Region "Component designer generated code "
    'Windows Form Designer generated code 
    <System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub
    Private components As System.ComponentModel.IContainer
    Public WithEvents CheckJointForces As System.Windows.Forms.CheckBox
    Public WithEvents CheckJointMoments As System.Windows.Forms.CheckBox
    Public WithEvents Joint As System.Windows.Forms.GroupBox
    Public WithEvents CheckLinearVel As System.Windows.Forms.CheckBox
    Public WithEvents CheckLinearAcc As System.Windows.Forms.CheckBox
    Public WithEvents CheckAngularVel As System.Windows.Forms.CheckBox
    Public WithEvents CheckAngularAcc As System.Windows.Forms.CheckBox
    Public WithEvents CheckGravityVector As System.Windows.Forms.CheckBox
    Public WithEvents SegmentCOM As System.Windows.Forms.GroupBox
    Public WithEvents Kinetics_Frame As System.Windows.Forms.GroupBox
    Public WithEvents _RadioView_1 As System.Windows.Forms.RadioButton
    Public WithEvents _RadioView_0 As System.Windows.Forms.RadioButton
    Public WithEvents CheckAutoRotate As System.Windows.Forms.CheckBox
    Public WithEvents CheckRelativeViewing As System.Windows.Forms.CheckBox
    Public WithEvents CheckMirrored As System.Windows.Forms.CheckBox
    Public WithEvents CheckKeepCentered As System.Windows.Forms.CheckBox
    Public WithEvents Frame3 As System.Windows.Forms.GroupBox
    Public WithEvents CheckVolume As System.Windows.Forms.CheckBox
    Public WithEvents CheckFloor As System.Windows.Forms.CheckBox
    Public WithEvents CheckCameraFieldOfView As System.Windows.Forms.CheckBox
    Public WithEvents CheckCameraRays As System.Windows.Forms.CheckBox
    Public WithEvents CheckCameras As System.Windows.Forms.CheckBox
    Public WithEvents World As System.Windows.Forms.GroupBox
    Public WithEvents CheckMarkers As System.Windows.Forms.CheckBox
    Public WithEvents CheckLinks As System.Windows.Forms.CheckBox
    Public WithEvents CheckMarkerSetNames As System.Windows.Forms.CheckBox
    Public WithEvents CheckMarkerNumbers As System.Windows.Forms.CheckBox
    Public WithEvents CheckMarkerNames As System.Windows.Forms.CheckBox
    Public WithEvents CheckTrajectories As System.Windows.Forms.CheckBox
    Public WithEvents CheckVirtualMarkers As System.Windows.Forms.CheckBox
    Public WithEvents CheckUnnamedMarkers As System.Windows.Forms.CheckBox
    Public WithEvents CheckSkeleton As System.Windows.Forms.CheckBox
    Public WithEvents CheckSkin As System.Windows.Forms.CheckBox
    Public WithEvents CheckSkeletonAxes As System.Windows.Forms.CheckBox
    Public WithEvents CheckForces As System.Windows.Forms.CheckBox
    Public WithEvents CheckBackCalcMarkers As System.Windows.Forms.CheckBox
    Public WithEvents Subject As System.Windows.Forms.GroupBox
    Public ToolTip1 As System.Windows.Forms.ToolTip
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ThreeDPopup))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.gbView = New System.Windows.Forms.GroupBox()
        Me._ComboOrthoView = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.cbModelPose = New System.Windows.Forms.CheckBox()
        Me._RadioView_3 = New System.Windows.Forms.RadioButton()
        Me.txtBackdrop = New DevComponents.DotNetBar.Controls.TextBoxDropDown()
        Me._RadioView_0 = New System.Windows.Forms.RadioButton()
        Me._RadioView_1 = New System.Windows.Forms.RadioButton()
        Me._RadioView_2 = New System.Windows.Forms.RadioButton()
        Me.Subject = New System.Windows.Forms.GroupBox()
        Me.CheckSubregions = New System.Windows.Forms.CheckBox()
        Me.CheckButterflying = New System.Windows.Forms.CheckBox()
        Me.CheckMarkers = New System.Windows.Forms.CheckBox()
        Me.CheckLinks = New System.Windows.Forms.CheckBox()
        Me.CheckMarkerSetNames = New System.Windows.Forms.CheckBox()
        Me.CheckMarkerNumbers = New System.Windows.Forms.CheckBox()
        Me.CheckMarkerNames = New System.Windows.Forms.CheckBox()
        Me.CheckTrajectories = New System.Windows.Forms.CheckBox()
        Me.CheckVirtualMarkers = New System.Windows.Forms.CheckBox()
        Me.CheckUnnamedMarkers = New System.Windows.Forms.CheckBox()
        Me.CheckSkeleton = New System.Windows.Forms.CheckBox()
        Me.CheckSkin = New System.Windows.Forms.CheckBox()
        Me.CheckSkeletonAxes = New System.Windows.Forms.CheckBox()
        Me.CheckBackCalcMarkers = New System.Windows.Forms.CheckBox()
        Me.World = New System.Windows.Forms.GroupBox()
        Me.CheckStudioCameraFieldOfView = New System.Windows.Forms.CheckBox()
        Me.StudioCamDOFUpDown = New coRTex.MyUpDown()
        Me.NumCamerasUpDown = New coRTex.MyUpDown()
        Me.CamDOFUpDown = New coRTex.MyUpDown()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtSceneRotation = New coRTex.MyTextEdit()
        Me.txtSceneOrigin = New coRTex.MyTextEdit()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cbSceneFile = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.CheckScene = New System.Windows.Forms.CheckBox()
        Me.CheckCameraCoverage = New System.Windows.Forms.CheckBox()
        Me.CheckVolume = New System.Windows.Forms.CheckBox()
        Me.CheckFloor = New System.Windows.Forms.CheckBox()
        Me.CheckCameraFieldOfView = New System.Windows.Forms.CheckBox()
        Me.CheckCameraRays = New System.Windows.Forms.CheckBox()
        Me.CheckCameras = New System.Windows.Forms.CheckBox()
        Me.Frame3 = New System.Windows.Forms.GroupBox()
        Me.CheckAutoRotate = New System.Windows.Forms.CheckBox()
        Me.CheckRelativeViewing = New System.Windows.Forms.CheckBox()
        Me.CheckMirrored = New System.Windows.Forms.CheckBox()
        Me.CheckKeepCentered = New System.Windows.Forms.CheckBox()
        Me.ThreeDSettingsButton = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.ExpandableSplitter1 = New DevComponents.DotNetBar.ExpandableSplitter()
        Me.Kinetics_Frame = New System.Windows.Forms.GroupBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.CheckForceplateMoments = New System.Windows.Forms.CheckBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.CheckForces = New System.Windows.Forms.CheckBox()
        Me.ForceVectorScaleTextEdit = New coRTex.MyTextEdit()
        Me.CheckForceplateNumbers = New System.Windows.Forms.CheckBox()
        Me.CheckGlobalCOM = New System.Windows.Forms.CheckBox()
        Me.Joint = New System.Windows.Forms.GroupBox()
        Me.CheckJointForces = New System.Windows.Forms.CheckBox()
        Me.CheckJointMoments = New System.Windows.Forms.CheckBox()
        Me.SegmentCOM = New System.Windows.Forms.GroupBox()
        Me.CheckLinearVel = New System.Windows.Forms.CheckBox()
        Me.CheckLinearAcc = New System.Windows.Forms.CheckBox()
        Me.CheckAngularVel = New System.Windows.Forms.CheckBox()
        Me.CheckAngularAcc = New System.Windows.Forms.CheckBox()
        Me.CheckGravityVector = New System.Windows.Forms.CheckBox()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.CenterButton = New System.Windows.Forms.Button()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.gbView.SuspendLayout()
        Me.Subject.SuspendLayout()
        Me.World.SuspendLayout()
        Me.Frame3.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Kinetics_Frame.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.Joint.SuspendLayout()
        Me.SegmentCOM.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.gbView, 2, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Subject, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.World, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Frame3, 1, 1)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'gbView
        '
        Me.gbView.BackColor = System.Drawing.Color.Transparent
        Me.gbView.Controls.Add(Me._ComboOrthoView)
        Me.gbView.Controls.Add(Me.cbModelPose)
        Me.gbView.Controls.Add(Me._RadioView_3)
        Me.gbView.Controls.Add(Me.txtBackdrop)
        Me.gbView.Controls.Add(Me._RadioView_0)
        Me.gbView.Controls.Add(Me._RadioView_1)
        Me.gbView.Controls.Add(Me._RadioView_2)
        resources.ApplyResources(Me.gbView, "gbView")
        Me.gbView.ForeColor = System.Drawing.SystemColors.ControlText
        Me.gbView.Name = "gbView"
        Me.gbView.TabStop = False
        '
        '_ComboOrthoView
        '
        Me._ComboOrthoView.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me._ComboOrthoView.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me._ComboOrthoView, "_ComboOrthoView")
        Me._ComboOrthoView.FormattingEnabled = True
        Me._ComboOrthoView.Items.AddRange(New Object() {resources.GetString("_ComboOrthoView.Items"), resources.GetString("_ComboOrthoView.Items1"), resources.GetString("_ComboOrthoView.Items2"), resources.GetString("_ComboOrthoView.Items3"), resources.GetString("_ComboOrthoView.Items4"), resources.GetString("_ComboOrthoView.Items5")})
        Me._ComboOrthoView.Name = "_ComboOrthoView"
        Me._ComboOrthoView.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        '
        'cbModelPose
        '
        resources.ApplyResources(Me.cbModelPose, "cbModelPose")
        Me.cbModelPose.Name = "cbModelPose"
        Me.cbModelPose.UseVisualStyleBackColor = False
        '
        '_RadioView_3
        '
        resources.ApplyResources(Me._RadioView_3, "_RadioView_3")
        Me._RadioView_3.BackColor = System.Drawing.SystemColors.Control
        Me._RadioView_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._RadioView_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._RadioView_3.Name = "_RadioView_3"
        Me._RadioView_3.TabStop = True
        Me._RadioView_3.UseVisualStyleBackColor = False
        '
        'txtBackdrop
        '
        Me.txtBackdrop.BackgroundStyle.Class = "TextBoxBorder"
        Me.txtBackdrop.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtBackdrop.ButtonCustom.Visible = True
        resources.ApplyResources(Me.txtBackdrop, "txtBackdrop")
        Me.txtBackdrop.Name = "txtBackdrop"
        Me.txtBackdrop.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        '
        '_RadioView_0
        '
        resources.ApplyResources(Me._RadioView_0, "_RadioView_0")
        Me._RadioView_0.BackColor = System.Drawing.SystemColors.Control
        Me._RadioView_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._RadioView_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._RadioView_0.Name = "_RadioView_0"
        Me._RadioView_0.TabStop = True
        Me._RadioView_0.UseVisualStyleBackColor = False
        '
        '_RadioView_1
        '
        resources.ApplyResources(Me._RadioView_1, "_RadioView_1")
        Me._RadioView_1.BackColor = System.Drawing.SystemColors.Control
        Me._RadioView_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._RadioView_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._RadioView_1.Name = "_RadioView_1"
        Me._RadioView_1.TabStop = True
        Me._RadioView_1.UseVisualStyleBackColor = False
        '
        '_RadioView_2
        '
        resources.ApplyResources(Me._RadioView_2, "_RadioView_2")
        Me._RadioView_2.BackColor = System.Drawing.SystemColors.Control
        Me._RadioView_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._RadioView_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._RadioView_2.Name = "_RadioView_2"
        Me._RadioView_2.TabStop = True
        Me._RadioView_2.UseVisualStyleBackColor = False
        '
        'Subject
        '
        Me.Subject.BackColor = System.Drawing.Color.Transparent
        Me.Subject.Controls.Add(Me.CheckSubregions)
        Me.Subject.Controls.Add(Me.CheckButterflying)
        Me.Subject.Controls.Add(Me.CheckMarkers)
        Me.Subject.Controls.Add(Me.CheckLinks)
        Me.Subject.Controls.Add(Me.CheckMarkerSetNames)
        Me.Subject.Controls.Add(Me.CheckMarkerNumbers)
        Me.Subject.Controls.Add(Me.CheckMarkerNames)
        Me.Subject.Controls.Add(Me.CheckTrajectories)
        Me.Subject.Controls.Add(Me.CheckVirtualMarkers)
        Me.Subject.Controls.Add(Me.CheckUnnamedMarkers)
        Me.Subject.Controls.Add(Me.CheckSkeleton)
        Me.Subject.Controls.Add(Me.CheckSkin)
        Me.Subject.Controls.Add(Me.CheckSkeletonAxes)
        Me.Subject.Controls.Add(Me.CheckBackCalcMarkers)
        resources.ApplyResources(Me.Subject, "Subject")
        Me.Subject.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Subject.Name = "Subject"
        Me.TableLayoutPanel1.SetRowSpan(Me.Subject, 2)
        Me.Subject.TabStop = False
        '
        'CheckSubregions
        '
        resources.ApplyResources(Me.CheckSubregions, "CheckSubregions")
        Me.CheckSubregions.BackColor = System.Drawing.Color.Transparent
        Me.CheckSubregions.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckSubregions.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckSubregions.Name = "CheckSubregions"
        Me.CheckSubregions.UseVisualStyleBackColor = False
        '
        'CheckButterflying
        '
        resources.ApplyResources(Me.CheckButterflying, "CheckButterflying")
        Me.CheckButterflying.BackColor = System.Drawing.Color.Transparent
        Me.CheckButterflying.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckButterflying.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckButterflying.Name = "CheckButterflying"
        Me.CheckButterflying.UseVisualStyleBackColor = False
        '
        'CheckMarkers
        '
        resources.ApplyResources(Me.CheckMarkers, "CheckMarkers")
        Me.CheckMarkers.BackColor = System.Drawing.Color.Transparent
        Me.CheckMarkers.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckMarkers.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckMarkers.Name = "CheckMarkers"
        Me.CheckMarkers.UseVisualStyleBackColor = False
        '
        'CheckLinks
        '
        resources.ApplyResources(Me.CheckLinks, "CheckLinks")
        Me.CheckLinks.BackColor = System.Drawing.Color.Transparent
        Me.CheckLinks.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckLinks.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckLinks.Name = "CheckLinks"
        Me.CheckLinks.UseVisualStyleBackColor = False
        '
        'CheckMarkerSetNames
        '
        resources.ApplyResources(Me.CheckMarkerSetNames, "CheckMarkerSetNames")
        Me.CheckMarkerSetNames.BackColor = System.Drawing.Color.Transparent
        Me.CheckMarkerSetNames.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckMarkerSetNames.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckMarkerSetNames.Name = "CheckMarkerSetNames"
        Me.CheckMarkerSetNames.UseVisualStyleBackColor = False
        '
        'CheckMarkerNumbers
        '
        resources.ApplyResources(Me.CheckMarkerNumbers, "CheckMarkerNumbers")
        Me.CheckMarkerNumbers.BackColor = System.Drawing.Color.Transparent
        Me.CheckMarkerNumbers.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckMarkerNumbers.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckMarkerNumbers.Name = "CheckMarkerNumbers"
        Me.CheckMarkerNumbers.UseVisualStyleBackColor = False
        '
        'CheckMarkerNames
        '
        resources.ApplyResources(Me.CheckMarkerNames, "CheckMarkerNames")
        Me.CheckMarkerNames.BackColor = System.Drawing.Color.Transparent
        Me.CheckMarkerNames.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckMarkerNames.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckMarkerNames.Name = "CheckMarkerNames"
        Me.CheckMarkerNames.UseVisualStyleBackColor = False
        '
        'CheckTrajectories
        '
        resources.ApplyResources(Me.CheckTrajectories, "CheckTrajectories")
        Me.CheckTrajectories.BackColor = System.Drawing.Color.Transparent
        Me.CheckTrajectories.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckTrajectories.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckTrajectories.Name = "CheckTrajectories"
        Me.CheckTrajectories.UseVisualStyleBackColor = False
        '
        'CheckVirtualMarkers
        '
        resources.ApplyResources(Me.CheckVirtualMarkers, "CheckVirtualMarkers")
        Me.CheckVirtualMarkers.BackColor = System.Drawing.Color.Transparent
        Me.CheckVirtualMarkers.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckVirtualMarkers.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckVirtualMarkers.Name = "CheckVirtualMarkers"
        Me.CheckVirtualMarkers.UseVisualStyleBackColor = False
        '
        'CheckUnnamedMarkers
        '
        resources.ApplyResources(Me.CheckUnnamedMarkers, "CheckUnnamedMarkers")
        Me.CheckUnnamedMarkers.BackColor = System.Drawing.Color.Transparent
        Me.CheckUnnamedMarkers.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckUnnamedMarkers.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckUnnamedMarkers.Name = "CheckUnnamedMarkers"
        Me.CheckUnnamedMarkers.UseVisualStyleBackColor = False
        '
        'CheckSkeleton
        '
        resources.ApplyResources(Me.CheckSkeleton, "CheckSkeleton")
        Me.CheckSkeleton.BackColor = System.Drawing.Color.Transparent
        Me.CheckSkeleton.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckSkeleton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckSkeleton.Name = "CheckSkeleton"
        Me.CheckSkeleton.UseVisualStyleBackColor = False
        '
        'CheckSkin
        '
        resources.ApplyResources(Me.CheckSkin, "CheckSkin")
        Me.CheckSkin.BackColor = System.Drawing.Color.Transparent
        Me.CheckSkin.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckSkin.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckSkin.Name = "CheckSkin"
        Me.CheckSkin.UseVisualStyleBackColor = False
        '
        'CheckSkeletonAxes
        '
        resources.ApplyResources(Me.CheckSkeletonAxes, "CheckSkeletonAxes")
        Me.CheckSkeletonAxes.BackColor = System.Drawing.Color.Transparent
        Me.CheckSkeletonAxes.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckSkeletonAxes.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckSkeletonAxes.Name = "CheckSkeletonAxes"
        Me.CheckSkeletonAxes.UseVisualStyleBackColor = False
        '
        'CheckBackCalcMarkers
        '
        resources.ApplyResources(Me.CheckBackCalcMarkers, "CheckBackCalcMarkers")
        Me.CheckBackCalcMarkers.BackColor = System.Drawing.Color.Transparent
        Me.CheckBackCalcMarkers.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckBackCalcMarkers.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckBackCalcMarkers.Name = "CheckBackCalcMarkers"
        Me.CheckBackCalcMarkers.UseVisualStyleBackColor = False
        '
        'World
        '
        Me.World.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanel1.SetColumnSpan(Me.World, 2)
        Me.World.Controls.Add(Me.CheckStudioCameraFieldOfView)
        Me.World.Controls.Add(Me.StudioCamDOFUpDown)
        Me.World.Controls.Add(Me.NumCamerasUpDown)
        Me.World.Controls.Add(Me.CamDOFUpDown)
        Me.World.Controls.Add(Me.Label4)
        Me.World.Controls.Add(Me.Label3)
        Me.World.Controls.Add(Me.txtSceneRotation)
        Me.World.Controls.Add(Me.txtSceneOrigin)
        Me.World.Controls.Add(Me.Label2)
        Me.World.Controls.Add(Me.Label1)
        Me.World.Controls.Add(Me.cbSceneFile)
        Me.World.Controls.Add(Me.CheckScene)
        Me.World.Controls.Add(Me.CheckCameraCoverage)
        Me.World.Controls.Add(Me.CheckVolume)
        Me.World.Controls.Add(Me.CheckFloor)
        Me.World.Controls.Add(Me.CheckCameraFieldOfView)
        Me.World.Controls.Add(Me.CheckCameraRays)
        Me.World.Controls.Add(Me.CheckCameras)
        resources.ApplyResources(Me.World, "World")
        Me.World.ForeColor = System.Drawing.SystemColors.ControlText
        Me.World.Name = "World"
        Me.World.TabStop = False
        '
        'CheckStudioCameraFieldOfView
        '
        resources.ApplyResources(Me.CheckStudioCameraFieldOfView, "CheckStudioCameraFieldOfView")
        Me.CheckStudioCameraFieldOfView.Name = "CheckStudioCameraFieldOfView"
        Me.CheckStudioCameraFieldOfView.UseVisualStyleBackColor = True
        '
        'StudioCamDOFUpDown
        '
        resources.ApplyResources(Me.StudioCamDOFUpDown, "StudioCamDOFUpDown")
        Me.StudioCamDOFUpDown.BackColor = System.Drawing.SystemColors.Control
        Me.StudioCamDOFUpDown.DecimalPlaces = 0
        Me.StudioCamDOFUpDown.EnableButtons = True
        Me.StudioCamDOFUpDown.EnableSlider = True
        Me.StudioCamDOFUpDown.EnableVirtualSlider = False
        Me.StudioCamDOFUpDown.Maximum = 30000.0R
        Me.StudioCamDOFUpDown.MinDigits = 1
        Me.StudioCamDOFUpDown.Minimum = 0.0R
        Me.StudioCamDOFUpDown.Name = "StudioCamDOFUpDown"
        Me.StudioCamDOFUpDown.StepSize = 1.0R
        Me.StudioCamDOFUpDown.TextBoxWidth = 40
        Me.StudioCamDOFUpDown.Value = 0.0R
        '
        'NumCamerasUpDown
        '
        Me.NumCamerasUpDown.BackColor = System.Drawing.SystemColors.Control
        Me.NumCamerasUpDown.DecimalPlaces = 0
        Me.NumCamerasUpDown.EnableButtons = True
        Me.NumCamerasUpDown.EnableSlider = False
        Me.NumCamerasUpDown.EnableVirtualSlider = False
        resources.ApplyResources(Me.NumCamerasUpDown, "NumCamerasUpDown")
        Me.NumCamerasUpDown.Maximum = 1000.0R
        Me.NumCamerasUpDown.MinDigits = 1
        Me.NumCamerasUpDown.Minimum = 1.0R
        Me.NumCamerasUpDown.Name = "NumCamerasUpDown"
        Me.NumCamerasUpDown.StepSize = 1.0R
        Me.NumCamerasUpDown.TextBoxWidth = 28
        Me.NumCamerasUpDown.Value = 3.0R
        '
        'CamDOFUpDown
        '
        resources.ApplyResources(Me.CamDOFUpDown, "CamDOFUpDown")
        Me.CamDOFUpDown.BackColor = System.Drawing.SystemColors.Control
        Me.CamDOFUpDown.DecimalPlaces = 0
        Me.CamDOFUpDown.EnableButtons = True
        Me.CamDOFUpDown.EnableSlider = True
        Me.CamDOFUpDown.EnableVirtualSlider = False
        Me.CamDOFUpDown.Maximum = 30000.0R
        Me.CamDOFUpDown.MinDigits = 1
        Me.CamDOFUpDown.Minimum = 0.0R
        Me.CamDOFUpDown.Name = "CamDOFUpDown"
        Me.CamDOFUpDown.StepSize = 1.0R
        Me.CamDOFUpDown.TextBoxWidth = 40
        Me.CamDOFUpDown.Value = 0.0R
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Name = "Label4"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'txtSceneRotation
        '
        Me.txtSceneRotation.Alignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.txtSceneRotation.AllowEmpty = False
        Me.txtSceneRotation.BackColor = System.Drawing.SystemColors.Window
        Me.txtSceneRotation.BackColorOle = -2147483643
        Me.txtSceneRotation.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.txtSceneRotation, "txtSceneRotation")
        Me.txtSceneRotation.FontSize = 8.0!
        Me.txtSceneRotation.MinDigits = 1
        Me.txtSceneRotation.Name = "txtSceneRotation"
        Me.txtSceneRotation.Type = coRTex.MyTextEdit.DataType.Type_String
        '
        'txtSceneOrigin
        '
        Me.txtSceneOrigin.Alignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.txtSceneOrigin.AllowEmpty = False
        Me.txtSceneOrigin.BackColor = System.Drawing.SystemColors.Window
        Me.txtSceneOrigin.BackColorOle = -2147483643
        Me.txtSceneOrigin.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.txtSceneOrigin, "txtSceneOrigin")
        Me.txtSceneOrigin.FontSize = 8.0!
        Me.txtSceneOrigin.MinDigits = 1
        Me.txtSceneOrigin.Name = "txtSceneOrigin"
        Me.txtSceneOrigin.Type = coRTex.MyTextEdit.DataType.Type_String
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
        'cbSceneFile
        '
        resources.ApplyResources(Me.cbSceneFile, "cbSceneFile")
        Me.cbSceneFile.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cbSceneFile.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbSceneFile.FormattingEnabled = True
        Me.cbSceneFile.Name = "cbSceneFile"
        Me.cbSceneFile.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        '
        'CheckScene
        '
        resources.ApplyResources(Me.CheckScene, "CheckScene")
        Me.CheckScene.BackColor = System.Drawing.Color.Transparent
        Me.CheckScene.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckScene.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckScene.Name = "CheckScene"
        Me.CheckScene.UseVisualStyleBackColor = False
        '
        'CheckCameraCoverage
        '
        resources.ApplyResources(Me.CheckCameraCoverage, "CheckCameraCoverage")
        Me.CheckCameraCoverage.BackColor = System.Drawing.Color.Transparent
        Me.CheckCameraCoverage.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckCameraCoverage.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckCameraCoverage.Name = "CheckCameraCoverage"
        Me.CheckCameraCoverage.UseVisualStyleBackColor = False
        '
        'CheckVolume
        '
        resources.ApplyResources(Me.CheckVolume, "CheckVolume")
        Me.CheckVolume.BackColor = System.Drawing.Color.Transparent
        Me.CheckVolume.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckVolume.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckVolume.Name = "CheckVolume"
        Me.CheckVolume.UseVisualStyleBackColor = False
        '
        'CheckFloor
        '
        resources.ApplyResources(Me.CheckFloor, "CheckFloor")
        Me.CheckFloor.BackColor = System.Drawing.Color.Transparent
        Me.CheckFloor.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckFloor.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckFloor.Name = "CheckFloor"
        Me.CheckFloor.UseVisualStyleBackColor = False
        '
        'CheckCameraFieldOfView
        '
        resources.ApplyResources(Me.CheckCameraFieldOfView, "CheckCameraFieldOfView")
        Me.CheckCameraFieldOfView.BackColor = System.Drawing.Color.Transparent
        Me.CheckCameraFieldOfView.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckCameraFieldOfView.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckCameraFieldOfView.Name = "CheckCameraFieldOfView"
        Me.CheckCameraFieldOfView.UseVisualStyleBackColor = False
        '
        'CheckCameraRays
        '
        resources.ApplyResources(Me.CheckCameraRays, "CheckCameraRays")
        Me.CheckCameraRays.BackColor = System.Drawing.Color.Transparent
        Me.CheckCameraRays.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckCameraRays.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckCameraRays.Name = "CheckCameraRays"
        Me.CheckCameraRays.UseVisualStyleBackColor = False
        '
        'CheckCameras
        '
        resources.ApplyResources(Me.CheckCameras, "CheckCameras")
        Me.CheckCameras.BackColor = System.Drawing.Color.Transparent
        Me.CheckCameras.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckCameras.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckCameras.Name = "CheckCameras"
        Me.CheckCameras.UseVisualStyleBackColor = False
        '
        'Frame3
        '
        Me.Frame3.BackColor = System.Drawing.Color.Transparent
        Me.Frame3.Controls.Add(Me.CenterButton)
        Me.Frame3.Controls.Add(Me.CheckAutoRotate)
        Me.Frame3.Controls.Add(Me.CheckRelativeViewing)
        Me.Frame3.Controls.Add(Me.CheckMirrored)
        Me.Frame3.Controls.Add(Me.CheckKeepCentered)
        resources.ApplyResources(Me.Frame3, "Frame3")
        Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame3.Name = "Frame3"
        Me.Frame3.TabStop = False
        '
        'CheckAutoRotate
        '
        resources.ApplyResources(Me.CheckAutoRotate, "CheckAutoRotate")
        Me.CheckAutoRotate.BackColor = System.Drawing.Color.Transparent
        Me.CheckAutoRotate.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckAutoRotate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckAutoRotate.Name = "CheckAutoRotate"
        Me.CheckAutoRotate.UseVisualStyleBackColor = False
        '
        'CheckRelativeViewing
        '
        resources.ApplyResources(Me.CheckRelativeViewing, "CheckRelativeViewing")
        Me.CheckRelativeViewing.BackColor = System.Drawing.Color.Transparent
        Me.CheckRelativeViewing.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckRelativeViewing.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckRelativeViewing.Name = "CheckRelativeViewing"
        Me.CheckRelativeViewing.UseVisualStyleBackColor = False
        '
        'CheckMirrored
        '
        resources.ApplyResources(Me.CheckMirrored, "CheckMirrored")
        Me.CheckMirrored.BackColor = System.Drawing.Color.Transparent
        Me.CheckMirrored.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckMirrored.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckMirrored.Name = "CheckMirrored"
        Me.CheckMirrored.UseVisualStyleBackColor = False
        '
        'CheckKeepCentered
        '
        resources.ApplyResources(Me.CheckKeepCentered, "CheckKeepCentered")
        Me.CheckKeepCentered.BackColor = System.Drawing.Color.Transparent
        Me.CheckKeepCentered.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckKeepCentered.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckKeepCentered.Name = "CheckKeepCentered"
        Me.CheckKeepCentered.UseVisualStyleBackColor = False
        '
        'ThreeDSettingsButton
        '
        resources.ApplyResources(Me.ThreeDSettingsButton, "ThreeDSettingsButton")
        Me.ThreeDSettingsButton.Name = "ThreeDSettingsButton"
        Me.ThreeDSettingsButton.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Controls.Add(Me.TableLayoutPanel1)
        Me.Panel1.Controls.Add(Me.ExpandableSplitter1)
        Me.Panel1.Controls.Add(Me.Kinetics_Frame)
        Me.Panel1.Name = "Panel1"
        '
        'ExpandableSplitter1
        '
        Me.ExpandableSplitter1.BackColor = System.Drawing.SystemColors.Control
        Me.ExpandableSplitter1.BackColor2 = System.Drawing.Color.Empty
        Me.ExpandableSplitter1.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.None
        Me.ExpandableSplitter1.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.None
        resources.ApplyResources(Me.ExpandableSplitter1, "ExpandableSplitter1")
        Me.ExpandableSplitter1.ExpandableControl = Me.Kinetics_Frame
        Me.ExpandableSplitter1.ExpandFillColor = System.Drawing.Color.FromArgb(CType(CType(254, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(75, Byte), Integer))
        Me.ExpandableSplitter1.ExpandFillColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemPressedBackground
        Me.ExpandableSplitter1.ExpandLineColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.ExpandableSplitter1.ExpandLineColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.ExpandableSplitter1.GripDarkColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.ExpandableSplitter1.GripDarkColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.ExpandableSplitter1.GripLightColor = System.Drawing.Color.FromArgb(CType(CType(246, Byte), Integer), CType(CType(246, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.ExpandableSplitter1.GripLightColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.ExpandableSplitter1.HotBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(213, Byte), Integer), CType(CType(140, Byte), Integer))
        Me.ExpandableSplitter1.HotBackColor2 = System.Drawing.Color.Empty
        Me.ExpandableSplitter1.HotBackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.None
        Me.ExpandableSplitter1.HotBackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemCheckedBackground
        Me.ExpandableSplitter1.HotExpandFillColor = System.Drawing.Color.FromArgb(CType(CType(254, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(75, Byte), Integer))
        Me.ExpandableSplitter1.HotExpandFillColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemPressedBackground
        Me.ExpandableSplitter1.HotExpandLineColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.ExpandableSplitter1.HotExpandLineColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.ExpandableSplitter1.HotGripDarkColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.ExpandableSplitter1.HotGripDarkColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.ExpandableSplitter1.HotGripLightColor = System.Drawing.Color.FromArgb(CType(CType(246, Byte), Integer), CType(CType(246, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.ExpandableSplitter1.HotGripLightColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.ExpandableSplitter1.Name = "ExpandableSplitter1"
        Me.ExpandableSplitter1.Style = DevComponents.DotNetBar.eSplitterStyle.Office2007
        Me.ExpandableSplitter1.TabStop = False
        '
        'Kinetics_Frame
        '
        Me.Kinetics_Frame.BackColor = System.Drawing.Color.Transparent
        Me.Kinetics_Frame.Controls.Add(Me.GroupBox1)
        Me.Kinetics_Frame.Controls.Add(Me.CheckGlobalCOM)
        Me.Kinetics_Frame.Controls.Add(Me.Joint)
        Me.Kinetics_Frame.Controls.Add(Me.SegmentCOM)
        resources.ApplyResources(Me.Kinetics_Frame, "Kinetics_Frame")
        Me.Kinetics_Frame.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Kinetics_Frame.Name = "Kinetics_Frame"
        Me.Kinetics_Frame.TabStop = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.CheckForceplateMoments)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.CheckForces)
        Me.GroupBox1.Controls.Add(Me.ForceVectorScaleTextEdit)
        Me.GroupBox1.Controls.Add(Me.CheckForceplateNumbers)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'CheckForceplateMoments
        '
        resources.ApplyResources(Me.CheckForceplateMoments, "CheckForceplateMoments")
        Me.CheckForceplateMoments.Name = "CheckForceplateMoments"
        Me.CheckForceplateMoments.UseVisualStyleBackColor = True
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Name = "Label6"
        '
        'CheckForces
        '
        resources.ApplyResources(Me.CheckForces, "CheckForces")
        Me.CheckForces.BackColor = System.Drawing.Color.Transparent
        Me.CheckForces.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckForces.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckForces.Name = "CheckForces"
        Me.CheckForces.UseVisualStyleBackColor = False
        '
        'ForceVectorScaleTextEdit
        '
        Me.ForceVectorScaleTextEdit.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.ForceVectorScaleTextEdit.AllowEmpty = False
        Me.ForceVectorScaleTextEdit.BackColor = System.Drawing.SystemColors.Window
        Me.ForceVectorScaleTextEdit.BackColorOle = -2147483643
        Me.ForceVectorScaleTextEdit.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.ForceVectorScaleTextEdit, "ForceVectorScaleTextEdit")
        Me.ForceVectorScaleTextEdit.FontSize = 8.0!
        Me.ForceVectorScaleTextEdit.MinDigits = 1
        Me.ForceVectorScaleTextEdit.Name = "ForceVectorScaleTextEdit"
        Me.ForceVectorScaleTextEdit.Type = coRTex.MyTextEdit.DataType.Type_Integer
        '
        'CheckForceplateNumbers
        '
        resources.ApplyResources(Me.CheckForceplateNumbers, "CheckForceplateNumbers")
        Me.CheckForceplateNumbers.BackColor = System.Drawing.Color.Transparent
        Me.CheckForceplateNumbers.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckForceplateNumbers.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckForceplateNumbers.Name = "CheckForceplateNumbers"
        Me.CheckForceplateNumbers.UseVisualStyleBackColor = False
        '
        'CheckGlobalCOM
        '
        resources.ApplyResources(Me.CheckGlobalCOM, "CheckGlobalCOM")
        Me.CheckGlobalCOM.Name = "CheckGlobalCOM"
        Me.CheckGlobalCOM.UseVisualStyleBackColor = False
        '
        'Joint
        '
        Me.Joint.BackColor = System.Drawing.Color.Transparent
        Me.Joint.Controls.Add(Me.CheckJointForces)
        Me.Joint.Controls.Add(Me.CheckJointMoments)
        resources.ApplyResources(Me.Joint, "Joint")
        Me.Joint.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Joint.Name = "Joint"
        Me.Joint.TabStop = False
        '
        'CheckJointForces
        '
        resources.ApplyResources(Me.CheckJointForces, "CheckJointForces")
        Me.CheckJointForces.BackColor = System.Drawing.Color.Transparent
        Me.CheckJointForces.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckJointForces.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckJointForces.Name = "CheckJointForces"
        Me.CheckJointForces.UseVisualStyleBackColor = False
        '
        'CheckJointMoments
        '
        resources.ApplyResources(Me.CheckJointMoments, "CheckJointMoments")
        Me.CheckJointMoments.BackColor = System.Drawing.Color.Transparent
        Me.CheckJointMoments.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckJointMoments.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckJointMoments.Name = "CheckJointMoments"
        Me.CheckJointMoments.UseVisualStyleBackColor = False
        '
        'SegmentCOM
        '
        Me.SegmentCOM.BackColor = System.Drawing.Color.Transparent
        Me.SegmentCOM.Controls.Add(Me.CheckLinearVel)
        Me.SegmentCOM.Controls.Add(Me.CheckLinearAcc)
        Me.SegmentCOM.Controls.Add(Me.CheckAngularVel)
        Me.SegmentCOM.Controls.Add(Me.CheckAngularAcc)
        Me.SegmentCOM.Controls.Add(Me.CheckGravityVector)
        resources.ApplyResources(Me.SegmentCOM, "SegmentCOM")
        Me.SegmentCOM.ForeColor = System.Drawing.SystemColors.ControlText
        Me.SegmentCOM.Name = "SegmentCOM"
        Me.SegmentCOM.TabStop = False
        '
        'CheckLinearVel
        '
        resources.ApplyResources(Me.CheckLinearVel, "CheckLinearVel")
        Me.CheckLinearVel.BackColor = System.Drawing.Color.Transparent
        Me.CheckLinearVel.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckLinearVel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckLinearVel.Name = "CheckLinearVel"
        Me.CheckLinearVel.UseVisualStyleBackColor = False
        '
        'CheckLinearAcc
        '
        resources.ApplyResources(Me.CheckLinearAcc, "CheckLinearAcc")
        Me.CheckLinearAcc.BackColor = System.Drawing.Color.Transparent
        Me.CheckLinearAcc.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckLinearAcc.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckLinearAcc.Name = "CheckLinearAcc"
        Me.CheckLinearAcc.UseVisualStyleBackColor = False
        '
        'CheckAngularVel
        '
        resources.ApplyResources(Me.CheckAngularVel, "CheckAngularVel")
        Me.CheckAngularVel.BackColor = System.Drawing.Color.Transparent
        Me.CheckAngularVel.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckAngularVel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckAngularVel.Name = "CheckAngularVel"
        Me.CheckAngularVel.UseVisualStyleBackColor = False
        '
        'CheckAngularAcc
        '
        resources.ApplyResources(Me.CheckAngularAcc, "CheckAngularAcc")
        Me.CheckAngularAcc.BackColor = System.Drawing.Color.Transparent
        Me.CheckAngularAcc.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckAngularAcc.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckAngularAcc.Name = "CheckAngularAcc"
        Me.CheckAngularAcc.UseVisualStyleBackColor = False
        '
        'CheckGravityVector
        '
        resources.ApplyResources(Me.CheckGravityVector, "CheckGravityVector")
        Me.CheckGravityVector.BackColor = System.Drawing.Color.Transparent
        Me.CheckGravityVector.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckGravityVector.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckGravityVector.Name = "CheckGravityVector"
        Me.CheckGravityVector.UseVisualStyleBackColor = False
        '
        'TableLayoutPanel2
        '
        resources.ApplyResources(Me.TableLayoutPanel2, "TableLayoutPanel2")
        Me.TableLayoutPanel2.Controls.Add(Me.ThreeDSettingsButton, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.Panel1, 0, 0)
        Me.TableLayoutPanel2.GrowStyle = System.Windows.Forms.TableLayoutPanelGrowStyle.AddColumns
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        '
        'CenterButton
        '
        resources.ApplyResources(Me.CenterButton, "CenterButton")
        Me.CenterButton.Name = "CenterButton"
        Me.CenterButton.UseVisualStyleBackColor = True
        '
        'ThreeDPopup
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.Controls.Add(Me.TableLayoutPanel2)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "ThreeDPopup"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.gbView.ResumeLayout(False)
        Me.gbView.PerformLayout()
        Me.Subject.ResumeLayout(False)
        Me.Subject.PerformLayout()
        Me.World.ResumeLayout(False)
        Me.World.PerformLayout()
        Me.Frame3.ResumeLayout(False)
        Me.Frame3.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Kinetics_Frame.ResumeLayout(False)
        Me.Kinetics_Frame.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.Joint.ResumeLayout(False)
        Me.Joint.PerformLayout()
        Me.SegmentCOM.ResumeLayout(False)
        Me.SegmentCOM.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents CheckGlobalCOM As System.Windows.Forms.CheckBox
    Friend WithEvents ThreeDSettingsButton As System.Windows.Forms.Button
    Friend WithEvents CheckCameraCoverage As System.Windows.Forms.CheckBox
    Private WithEvents _ComboOrthoView As DevComponents.DotNetBar.Controls.ComboBoxEx
    Public WithEvents CheckForceplateNumbers As System.Windows.Forms.CheckBox
    Public WithEvents CheckButterflying As System.Windows.Forms.CheckBox
    Public WithEvents CheckScene As System.Windows.Forms.CheckBox
    Public WithEvents _RadioView_2 As System.Windows.Forms.RadioButton
    Private WithEvents cbSceneFile As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Private WithEvents gbView As System.Windows.Forms.GroupBox
    Private WithEvents txtBackdrop As DevComponents.DotNetBar.Controls.TextBoxDropDown
    Private WithEvents txtSceneOrigin As MyTextEdit
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents CheckSubregions As System.Windows.Forms.CheckBox
    Public WithEvents _RadioView_3 As System.Windows.Forms.RadioButton
    Public WithEvents cbModelPose As System.Windows.Forms.CheckBox
    Private WithEvents Label3 As System.Windows.Forms.Label
    Private WithEvents txtSceneRotation As MyTextEdit
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents CheckForceplateMoments As System.Windows.Forms.CheckBox
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Private WithEvents NumCamerasUpDown As MyUpDown
    Private WithEvents CamDOFUpDown As MyUpDown
    Private WithEvents Label4 As System.Windows.Forms.Label
    Private WithEvents Label6 As System.Windows.Forms.Label
    Private WithEvents ForceVectorScaleTextEdit As MyTextEdit
    Private WithEvents StudioCamDOFUpDown As MyUpDown
    Friend WithEvents CheckStudioCameraFieldOfView As System.Windows.Forms.CheckBox
    Private WithEvents ExpandableSplitter1 As DevComponents.DotNetBar.ExpandableSplitter
    Friend WithEvents CenterButton As Button
#End Region
End Class
