<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CaptureControl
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CaptureControl))
        Me.CapToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.gridProperties = New System.Windows.Forms.PropertyGrid()
        Me.splitterTop = New DevComponents.DotNetBar.ExpandableSplitter()
        Me.tblMSProperties = New System.Windows.Forms.TableLayoutPanel()
        Me.CB_ShowRetarget = New System.Windows.Forms.CheckBox()
        Me.btnEditProp = New System.Windows.Forms.Button()
        Me.btnRedoCamTrakProp = New System.Windows.Forms.Button()
        Me.gridMMS = New DevComponents.DotNetBar.AdvPropertyGrid()
        Me.splitterBottom = New DevComponents.DotNetBar.ExpandableSplitter()
        Me.PanelMain = New System.Windows.Forms.Panel()
        Me.GridTabs = New DevComponents.DotNetBar.TabControl()
        Me.TabControlPanel1 = New DevComponents.DotNetBar.TabControlPanel()
        Me.MarkersGrid = New coRTex.DefGrid()
        Me.TabControlPanel5 = New DevComponents.DotNetBar.TabControlPanel()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.Button_ImportProp = New System.Windows.Forms.Button()
        Me.RigidBodiesGrid = New coRTex.DefGrid()
        Me.RigidBodiesTab = New DevComponents.DotNetBar.TabItem(Me.components)
        Me.TabControlPanel3 = New DevComponents.DotNetBar.TabControlPanel()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.btnCreateLinks = New System.Windows.Forms.Button()
        Me.LinksGrid = New coRTex.DefGrid()
        Me.LinksTab = New DevComponents.DotNetBar.TabItem(Me.components)
        Me.TabControlPanel2 = New DevComponents.DotNetBar.TabControlPanel()
        Me.VMarkersGrid = New coRTex.DefGrid()
        Me.VMarkersTab = New DevComponents.DotNetBar.TabItem(Me.components)
        Me.TabControlPanel4 = New DevComponents.DotNetBar.TabControlPanel()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.SegmentsGrid = New coRTex.DefGrid()
        Me.btnSkeletonAction = New System.Windows.Forms.Button()
        Me.SegmentsTab = New DevComponents.DotNetBar.TabItem(Me.components)
        Me.TabControlPanel7 = New DevComponents.DotNetBar.TabControlPanel()
        Me.GlovesGrid = New coRTex.DefGrid()
        Me.GlovesTab = New DevComponents.DotNetBar.TabItem(Me.components)
        Me.TabControlPanel6 = New DevComponents.DotNetBar.TabControlPanel()
        Me.UMarkersGrid = New coRTex.DefGrid()
        Me.UMarkersTab = New DevComponents.DotNetBar.TabItem(Me.components)
        Me.MarkersTab = New DevComponents.DotNetBar.TabItem(Me.components)
        Me.MainMarkerSetDefBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.tblMSProperties.SuspendLayout()
        CType(Me.gridMMS, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelMain.SuspendLayout()
        CType(Me.GridTabs, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GridTabs.SuspendLayout()
        Me.TabControlPanel1.SuspendLayout()
        Me.TabControlPanel5.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        Me.TabControlPanel3.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TabControlPanel2.SuspendLayout()
        Me.TabControlPanel4.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.TabControlPanel7.SuspendLayout()
        Me.TabControlPanel6.SuspendLayout()
        CType(Me.MainMarkerSetDefBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'gridProperties
        '
        resources.ApplyResources(Me.gridProperties, "gridProperties")
        Me.gridProperties.Name = "gridProperties"
        Me.gridProperties.PropertySort = System.Windows.Forms.PropertySort.Categorized
        Me.gridProperties.ToolbarVisible = False
        '
        'splitterTop
        '
        Me.splitterTop.BackColor = System.Drawing.SystemColors.ControlLight
        Me.splitterTop.BackColor2 = System.Drawing.Color.Empty
        Me.splitterTop.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.None
        Me.splitterTop.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.None
        resources.ApplyResources(Me.splitterTop, "splitterTop")
        Me.splitterTop.ExpandableControl = Me.tblMSProperties
        Me.splitterTop.ExpandFillColor = System.Drawing.Color.FromArgb(CType(CType(254, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(75, Byte), Integer))
        Me.splitterTop.ExpandFillColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemPressedBackground
        Me.splitterTop.ExpandLineColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.splitterTop.ExpandLineColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.splitterTop.GripDarkColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.splitterTop.GripDarkColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.splitterTop.GripLightColor = System.Drawing.Color.FromArgb(CType(CType(246, Byte), Integer), CType(CType(246, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.splitterTop.GripLightColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.splitterTop.HotBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(213, Byte), Integer), CType(CType(140, Byte), Integer))
        Me.splitterTop.HotBackColor2 = System.Drawing.Color.Empty
        Me.splitterTop.HotBackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.None
        Me.splitterTop.HotBackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemCheckedBackground
        Me.splitterTop.HotExpandFillColor = System.Drawing.Color.FromArgb(CType(CType(254, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(75, Byte), Integer))
        Me.splitterTop.HotExpandFillColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemPressedBackground
        Me.splitterTop.HotExpandLineColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.splitterTop.HotExpandLineColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.splitterTop.HotGripDarkColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.splitterTop.HotGripDarkColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.splitterTop.HotGripLightColor = System.Drawing.Color.FromArgb(CType(CType(246, Byte), Integer), CType(CType(246, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.splitterTop.HotGripLightColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.splitterTop.Name = "splitterTop"
        Me.splitterTop.Style = DevComponents.DotNetBar.eSplitterStyle.Mozilla
        Me.splitterTop.TabStop = False
        '
        'tblMSProperties
        '
        resources.ApplyResources(Me.tblMSProperties, "tblMSProperties")
        Me.tblMSProperties.Controls.Add(Me.CB_ShowRetarget, 0, 1)
        Me.tblMSProperties.Controls.Add(Me.btnEditProp, 0, 2)
        Me.tblMSProperties.Controls.Add(Me.btnRedoCamTrakProp, 0, 3)
        Me.tblMSProperties.Controls.Add(Me.gridMMS, 0, 0)
        Me.tblMSProperties.Name = "tblMSProperties"
        '
        'CB_ShowRetarget
        '
        resources.ApplyResources(Me.CB_ShowRetarget, "CB_ShowRetarget")
        Me.CB_ShowRetarget.Name = "CB_ShowRetarget"
        Me.CB_ShowRetarget.UseVisualStyleBackColor = True
        '
        'btnEditProp
        '
        resources.ApplyResources(Me.btnEditProp, "btnEditProp")
        Me.btnEditProp.Name = "btnEditProp"
        Me.btnEditProp.UseVisualStyleBackColor = True
        '
        'btnRedoCamTrakProp
        '
        resources.ApplyResources(Me.btnRedoCamTrakProp, "btnRedoCamTrakProp")
        Me.btnRedoCamTrakProp.Name = "btnRedoCamTrakProp"
        Me.btnRedoCamTrakProp.UseVisualStyleBackColor = True
        '
        'gridMMS
        '
        resources.ApplyResources(Me.gridMMS, "gridMMS")
        Me.gridMMS.GridLinesColor = System.Drawing.Color.WhiteSmoke
        Me.gridMMS.HelpType = DevComponents.DotNetBar.ePropertyGridHelpType.None
        Me.gridMMS.Name = "gridMMS"
        Me.gridMMS.PropertySort = DevComponents.DotNetBar.ePropertySort.Categorized
        Me.gridMMS.ToolbarVisible = False
        '
        'splitterBottom
        '
        Me.splitterBottom.BackColor = System.Drawing.SystemColors.ControlLight
        Me.splitterBottom.BackColor2 = System.Drawing.Color.Empty
        Me.splitterBottom.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.None
        Me.splitterBottom.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.None
        resources.ApplyResources(Me.splitterBottom, "splitterBottom")
        Me.splitterBottom.ExpandableControl = Me.gridProperties
        Me.splitterBottom.ExpandFillColor = System.Drawing.Color.FromArgb(CType(CType(254, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(75, Byte), Integer))
        Me.splitterBottom.ExpandFillColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemPressedBackground
        Me.splitterBottom.ExpandLineColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.splitterBottom.ExpandLineColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.splitterBottom.GripDarkColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.splitterBottom.GripDarkColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.splitterBottom.GripLightColor = System.Drawing.Color.FromArgb(CType(CType(246, Byte), Integer), CType(CType(246, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.splitterBottom.GripLightColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.splitterBottom.HotBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(213, Byte), Integer), CType(CType(140, Byte), Integer))
        Me.splitterBottom.HotBackColor2 = System.Drawing.Color.Empty
        Me.splitterBottom.HotBackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.None
        Me.splitterBottom.HotBackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemCheckedBackground
        Me.splitterBottom.HotExpandFillColor = System.Drawing.Color.FromArgb(CType(CType(254, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(75, Byte), Integer))
        Me.splitterBottom.HotExpandFillColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemPressedBackground
        Me.splitterBottom.HotExpandLineColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.splitterBottom.HotExpandLineColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.splitterBottom.HotGripDarkColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.splitterBottom.HotGripDarkColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.splitterBottom.HotGripLightColor = System.Drawing.Color.FromArgb(CType(CType(246, Byte), Integer), CType(CType(246, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.splitterBottom.HotGripLightColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.splitterBottom.Name = "splitterBottom"
        Me.splitterBottom.Style = DevComponents.DotNetBar.eSplitterStyle.Mozilla
        Me.splitterBottom.TabStop = False
        '
        'PanelMain
        '
        Me.PanelMain.BackColor = System.Drawing.SystemColors.Control
        Me.PanelMain.Controls.Add(Me.GridTabs)
        Me.PanelMain.Controls.Add(Me.splitterBottom)
        Me.PanelMain.Controls.Add(Me.gridProperties)
        Me.PanelMain.Controls.Add(Me.splitterTop)
        Me.PanelMain.Controls.Add(Me.tblMSProperties)
        resources.ApplyResources(Me.PanelMain, "PanelMain")
        Me.PanelMain.Name = "PanelMain"
        '
        'GridTabs
        '
        Me.GridTabs.CanReorderTabs = True
        Me.GridTabs.Controls.Add(Me.TabControlPanel1)
        Me.GridTabs.Controls.Add(Me.TabControlPanel5)
        Me.GridTabs.Controls.Add(Me.TabControlPanel3)
        Me.GridTabs.Controls.Add(Me.TabControlPanel2)
        Me.GridTabs.Controls.Add(Me.TabControlPanel4)
        Me.GridTabs.Controls.Add(Me.TabControlPanel7)
        Me.GridTabs.Controls.Add(Me.TabControlPanel6)
        resources.ApplyResources(Me.GridTabs, "GridTabs")
        Me.GridTabs.Name = "GridTabs"
        Me.GridTabs.SelectedTabFont = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridTabs.SelectedTabIndex = 0
        Me.GridTabs.Style = DevComponents.DotNetBar.eTabStripStyle.VS2005Document
        Me.GridTabs.TabAlignment = DevComponents.DotNetBar.eTabStripAlignment.Top
        Me.GridTabs.TabLayoutType = DevComponents.DotNetBar.eTabLayoutType.FixedWithNavigationBox
        Me.GridTabs.Tabs.Add(Me.MarkersTab)
        Me.GridTabs.Tabs.Add(Me.VMarkersTab)
        Me.GridTabs.Tabs.Add(Me.LinksTab)
        Me.GridTabs.Tabs.Add(Me.SegmentsTab)
        Me.GridTabs.Tabs.Add(Me.RigidBodiesTab)
        Me.GridTabs.Tabs.Add(Me.UMarkersTab)
        Me.GridTabs.Tabs.Add(Me.GlovesTab)
        '
        'TabControlPanel1
        '
        Me.TabControlPanel1.Controls.Add(Me.MarkersGrid)
        Me.TabControlPanel1.DisabledBackColor = System.Drawing.Color.Empty
        resources.ApplyResources(Me.TabControlPanel1, "TabControlPanel1")
        Me.TabControlPanel1.Name = "TabControlPanel1"
        Me.TabControlPanel1.Style.BackColor1.Color = System.Drawing.Color.FromArgb(CType(CType(232, Byte), Integer), CType(CType(234, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.TabControlPanel1.Style.BackColor2.Color = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.TabControlPanel1.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.TabControlPanel1.Style.BorderColor.Color = System.Drawing.Color.FromArgb(CType(CType(111, Byte), Integer), CType(CType(112, Byte), Integer), CType(CType(116, Byte), Integer))
        Me.TabControlPanel1.Style.BorderSide = CType(((DevComponents.DotNetBar.eBorderSide.Left Or DevComponents.DotNetBar.eBorderSide.Right) _
            Or DevComponents.DotNetBar.eBorderSide.Bottom), DevComponents.DotNetBar.eBorderSide)
        '
        'MarkersGrid
        '
        resources.ApplyResources(Me.MarkersGrid, "MarkersGrid")
        Me.MarkersGrid.ColHeaderText1 = "Index"
        Me.MarkersGrid.ColHeaderText2 = "Name"
        Me.MarkersGrid.HandleSelectionChanged = True
        Me.MarkersGrid.IsEditable = True
        Me.MarkersGrid.Name = "MarkersGrid"
        Me.MarkersGrid.UseHeaderSelection = True
        '
        'TabControlPanel5
        '
        Me.TabControlPanel5.Controls.Add(Me.TableLayoutPanel4)
        Me.TabControlPanel5.DisabledBackColor = System.Drawing.Color.Empty
        resources.ApplyResources(Me.TabControlPanel5, "TabControlPanel5")
        Me.TabControlPanel5.Name = "TabControlPanel5"
        Me.TabControlPanel5.Style.BackColor1.Color = System.Drawing.Color.FromArgb(CType(CType(232, Byte), Integer), CType(CType(234, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.TabControlPanel5.Style.BackColor2.Color = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.TabControlPanel5.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.TabControlPanel5.Style.BorderColor.Color = System.Drawing.Color.FromArgb(CType(CType(111, Byte), Integer), CType(CType(112, Byte), Integer), CType(CType(116, Byte), Integer))
        Me.TabControlPanel5.Style.BorderSide = CType(((DevComponents.DotNetBar.eBorderSide.Left Or DevComponents.DotNetBar.eBorderSide.Right) _
            Or DevComponents.DotNetBar.eBorderSide.Bottom), DevComponents.DotNetBar.eBorderSide)
        Me.TabControlPanel5.TabItem = Me.RigidBodiesTab
        '
        'TableLayoutPanel4
        '
        resources.ApplyResources(Me.TableLayoutPanel4, "TableLayoutPanel4")
        Me.TableLayoutPanel4.Controls.Add(Me.Button_ImportProp, 0, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.RigidBodiesGrid, 0, 0)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        '
        'Button_ImportProp
        '
        resources.ApplyResources(Me.Button_ImportProp, "Button_ImportProp")
        Me.Button_ImportProp.Name = "Button_ImportProp"
        Me.Button_ImportProp.UseVisualStyleBackColor = True
        '
        'RigidBodiesGrid
        '
        resources.ApplyResources(Me.RigidBodiesGrid, "RigidBodiesGrid")
        Me.RigidBodiesGrid.ColHeaderText1 = "Index"
        Me.RigidBodiesGrid.ColHeaderText2 = "Name"
        Me.RigidBodiesGrid.HandleSelectionChanged = True
        Me.RigidBodiesGrid.IsEditable = True
        Me.RigidBodiesGrid.Name = "RigidBodiesGrid"
        Me.RigidBodiesGrid.UseHeaderSelection = True
        '
        'RigidBodiesTab
        '
        Me.RigidBodiesTab.AttachedControl = Me.TabControlPanel5
        Me.RigidBodiesTab.Name = "RigidBodiesTab"
        resources.ApplyResources(Me.RigidBodiesTab, "RigidBodiesTab")
        '
        'TabControlPanel3
        '
        Me.TabControlPanel3.Controls.Add(Me.TableLayoutPanel1)
        Me.TabControlPanel3.DisabledBackColor = System.Drawing.Color.Empty
        resources.ApplyResources(Me.TabControlPanel3, "TabControlPanel3")
        Me.TabControlPanel3.Name = "TabControlPanel3"
        Me.TabControlPanel3.Style.BackColor1.Color = System.Drawing.Color.FromArgb(CType(CType(232, Byte), Integer), CType(CType(234, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.TabControlPanel3.Style.BackColor2.Color = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.TabControlPanel3.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.TabControlPanel3.Style.BorderColor.Color = System.Drawing.Color.FromArgb(CType(CType(111, Byte), Integer), CType(CType(112, Byte), Integer), CType(CType(116, Byte), Integer))
        Me.TabControlPanel3.Style.BorderSide = CType(((DevComponents.DotNetBar.eBorderSide.Left Or DevComponents.DotNetBar.eBorderSide.Right) _
            Or DevComponents.DotNetBar.eBorderSide.Bottom), DevComponents.DotNetBar.eBorderSide)
        Me.TabControlPanel3.TabItem = Me.LinksTab
        '
        'TableLayoutPanel1
        '
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.btnCreateLinks, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.LinksGrid, 0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'btnCreateLinks
        '
        resources.ApplyResources(Me.btnCreateLinks, "btnCreateLinks")
        Me.btnCreateLinks.Name = "btnCreateLinks"
        Me.btnCreateLinks.UseVisualStyleBackColor = True
        '
        'LinksGrid
        '
        resources.ApplyResources(Me.LinksGrid, "LinksGrid")
        Me.LinksGrid.ColHeaderText1 = "Index"
        Me.LinksGrid.ColHeaderText2 = "Name"
        Me.LinksGrid.HandleSelectionChanged = True
        Me.LinksGrid.IsEditable = True
        Me.LinksGrid.Name = "LinksGrid"
        Me.LinksGrid.UseHeaderSelection = True
        '
        'LinksTab
        '
        Me.LinksTab.AttachedControl = Me.TabControlPanel3
        Me.LinksTab.Name = "LinksTab"
        resources.ApplyResources(Me.LinksTab, "LinksTab")
        '
        'TabControlPanel2
        '
        Me.TabControlPanel2.Controls.Add(Me.VMarkersGrid)
        Me.TabControlPanel2.DisabledBackColor = System.Drawing.Color.Empty
        resources.ApplyResources(Me.TabControlPanel2, "TabControlPanel2")
        Me.TabControlPanel2.Name = "TabControlPanel2"
        Me.TabControlPanel2.Style.BackColor1.Color = System.Drawing.Color.FromArgb(CType(CType(232, Byte), Integer), CType(CType(234, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.TabControlPanel2.Style.BackColor2.Color = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.TabControlPanel2.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.TabControlPanel2.Style.BorderColor.Color = System.Drawing.Color.FromArgb(CType(CType(111, Byte), Integer), CType(CType(112, Byte), Integer), CType(CType(116, Byte), Integer))
        Me.TabControlPanel2.Style.BorderSide = CType(((DevComponents.DotNetBar.eBorderSide.Left Or DevComponents.DotNetBar.eBorderSide.Right) _
            Or DevComponents.DotNetBar.eBorderSide.Bottom), DevComponents.DotNetBar.eBorderSide)
        Me.TabControlPanel2.TabItem = Me.VMarkersTab
        '
        'VMarkersGrid
        '
        resources.ApplyResources(Me.VMarkersGrid, "VMarkersGrid")
        Me.VMarkersGrid.ColHeaderText1 = "Index"
        Me.VMarkersGrid.ColHeaderText2 = "Name"
        Me.VMarkersGrid.HandleSelectionChanged = True
        Me.VMarkersGrid.IsEditable = True
        Me.VMarkersGrid.Name = "VMarkersGrid"
        Me.VMarkersGrid.UseHeaderSelection = True
        '
        'VMarkersTab
        '
        Me.VMarkersTab.AttachedControl = Me.TabControlPanel2
        Me.VMarkersTab.Name = "VMarkersTab"
        resources.ApplyResources(Me.VMarkersTab, "VMarkersTab")
        '
        'TabControlPanel4
        '
        Me.TabControlPanel4.Controls.Add(Me.TableLayoutPanel2)
        Me.TabControlPanel4.DisabledBackColor = System.Drawing.Color.Empty
        resources.ApplyResources(Me.TabControlPanel4, "TabControlPanel4")
        Me.TabControlPanel4.Name = "TabControlPanel4"
        Me.TabControlPanel4.Style.BackColor1.Color = System.Drawing.Color.FromArgb(CType(CType(232, Byte), Integer), CType(CType(234, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.TabControlPanel4.Style.BackColor2.Color = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.TabControlPanel4.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.TabControlPanel4.Style.BorderColor.Color = System.Drawing.Color.FromArgb(CType(CType(111, Byte), Integer), CType(CType(112, Byte), Integer), CType(CType(116, Byte), Integer))
        Me.TabControlPanel4.Style.BorderSide = CType(((DevComponents.DotNetBar.eBorderSide.Left Or DevComponents.DotNetBar.eBorderSide.Right) _
            Or DevComponents.DotNetBar.eBorderSide.Bottom), DevComponents.DotNetBar.eBorderSide)
        Me.TabControlPanel4.TabItem = Me.SegmentsTab
        '
        'TableLayoutPanel2
        '
        resources.ApplyResources(Me.TableLayoutPanel2, "TableLayoutPanel2")
        Me.TableLayoutPanel2.Controls.Add(Me.SegmentsGrid, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.btnSkeletonAction, 0, 1)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        '
        'SegmentsGrid
        '
        resources.ApplyResources(Me.SegmentsGrid, "SegmentsGrid")
        Me.SegmentsGrid.ColHeaderText1 = "Index"
        Me.SegmentsGrid.ColHeaderText2 = "Name"
        Me.SegmentsGrid.HandleSelectionChanged = True
        Me.SegmentsGrid.IsEditable = True
        Me.SegmentsGrid.Name = "SegmentsGrid"
        Me.SegmentsGrid.UseHeaderSelection = True
        '
        'btnSkeletonAction
        '
        resources.ApplyResources(Me.btnSkeletonAction, "btnSkeletonAction")
        Me.btnSkeletonAction.Name = "btnSkeletonAction"
        Me.btnSkeletonAction.UseVisualStyleBackColor = True
        '
        'SegmentsTab
        '
        Me.SegmentsTab.AttachedControl = Me.TabControlPanel4
        Me.SegmentsTab.Name = "SegmentsTab"
        resources.ApplyResources(Me.SegmentsTab, "SegmentsTab")
        '
        'TabControlPanel7
        '
        Me.TabControlPanel7.Controls.Add(Me.GlovesGrid)
        Me.TabControlPanel7.DisabledBackColor = System.Drawing.Color.Empty
        resources.ApplyResources(Me.TabControlPanel7, "TabControlPanel7")
        Me.TabControlPanel7.Name = "TabControlPanel7"
        Me.TabControlPanel7.Style.BackColor1.Color = System.Drawing.Color.FromArgb(CType(CType(232, Byte), Integer), CType(CType(234, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.TabControlPanel7.Style.BackColor2.Color = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.TabControlPanel7.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.TabControlPanel7.Style.BorderColor.Color = System.Drawing.Color.FromArgb(CType(CType(111, Byte), Integer), CType(CType(112, Byte), Integer), CType(CType(116, Byte), Integer))
        Me.TabControlPanel7.Style.BorderSide = CType(((DevComponents.DotNetBar.eBorderSide.Left Or DevComponents.DotNetBar.eBorderSide.Right) _
            Or DevComponents.DotNetBar.eBorderSide.Bottom), DevComponents.DotNetBar.eBorderSide)
        Me.TabControlPanel7.TabItem = Me.GlovesTab
        '
        'GlovesGrid
        '
        resources.ApplyResources(Me.GlovesGrid, "GlovesGrid")
        Me.GlovesGrid.ColHeaderText1 = ""
        Me.GlovesGrid.ColHeaderText2 = "DOF"
        Me.GlovesGrid.HandleSelectionChanged = True
        Me.GlovesGrid.IsEditable = True
        Me.GlovesGrid.Name = "GlovesGrid"
        Me.GlovesGrid.UseHeaderSelection = False
        '
        'GlovesTab
        '
        Me.GlovesTab.AttachedControl = Me.TabControlPanel7
        Me.GlovesTab.Name = "GlovesTab"
        resources.ApplyResources(Me.GlovesTab, "GlovesTab")
        '
        'TabControlPanel6
        '
        Me.TabControlPanel6.Controls.Add(Me.UMarkersGrid)
        Me.TabControlPanel6.DisabledBackColor = System.Drawing.Color.Empty
        resources.ApplyResources(Me.TabControlPanel6, "TabControlPanel6")
        Me.TabControlPanel6.Name = "TabControlPanel6"
        Me.TabControlPanel6.Style.BackColor1.Color = System.Drawing.Color.FromArgb(CType(CType(232, Byte), Integer), CType(CType(234, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.TabControlPanel6.Style.BackColor2.Color = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.TabControlPanel6.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.TabControlPanel6.Style.BorderColor.Color = System.Drawing.Color.FromArgb(CType(CType(111, Byte), Integer), CType(CType(112, Byte), Integer), CType(CType(116, Byte), Integer))
        Me.TabControlPanel6.Style.BorderSide = CType(((DevComponents.DotNetBar.eBorderSide.Left Or DevComponents.DotNetBar.eBorderSide.Right) _
            Or DevComponents.DotNetBar.eBorderSide.Bottom), DevComponents.DotNetBar.eBorderSide)
        Me.TabControlPanel6.TabItem = Me.UMarkersTab
        '
        'UMarkersGrid
        '
        resources.ApplyResources(Me.UMarkersGrid, "UMarkersGrid")
        Me.UMarkersGrid.ColHeaderText1 = "Index"
        Me.UMarkersGrid.ColHeaderText2 = "Name"
        Me.UMarkersGrid.HandleSelectionChanged = True
        Me.UMarkersGrid.IsEditable = True
        Me.UMarkersGrid.Name = "UMarkersGrid"
        Me.UMarkersGrid.UseHeaderSelection = True
        '
        'UMarkersTab
        '
        Me.UMarkersTab.AttachedControl = Me.TabControlPanel6
        Me.UMarkersTab.Name = "UMarkersTab"
        resources.ApplyResources(Me.UMarkersTab, "UMarkersTab")
        '
        'MarkersTab
        '
        Me.MarkersTab.AttachedControl = Me.TabControlPanel1
        Me.MarkersTab.Name = "MarkersTab"
        resources.ApplyResources(Me.MarkersTab, "MarkersTab")
        '
        'MainMarkerSetDefBindingSource
        '
        Me.MainMarkerSetDefBindingSource.DataSource = GetType(coRTex.MainMarkerSetDef)
        '
        'CaptureControl
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.Controls.Add(Me.PanelMain)
        Me.Name = "CaptureControl"
        Me.tblMSProperties.ResumeLayout(False)
        Me.tblMSProperties.PerformLayout()
        CType(Me.gridMMS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelMain.ResumeLayout(False)
        CType(Me.GridTabs, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GridTabs.ResumeLayout(False)
        Me.TabControlPanel1.ResumeLayout(False)
        Me.TabControlPanel5.ResumeLayout(False)
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.TabControlPanel3.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TabControlPanel2.ResumeLayout(False)
        Me.TabControlPanel4.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TabControlPanel7.ResumeLayout(False)
        Me.TabControlPanel6.ResumeLayout(False)
        CType(Me.MainMarkerSetDefBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents MarkersGrid As DefGrid
    Private WithEvents LinksGrid As DefGrid
    Private WithEvents SegmentsGrid As DefGrid

    Private WithEvents CapToolTip As System.Windows.Forms.ToolTip
    Private WithEvents UMarkersGrid As DefGrid
    Friend WithEvents VMarkersGrid As DefGrid
    Private WithEvents gridProperties As System.Windows.Forms.PropertyGrid
    Friend WithEvents MainMarkerSetDefBindingSource As System.Windows.Forms.BindingSource
    Private WithEvents RigidBodiesGrid As DefGrid
    Private WithEvents splitterBottom As DevComponents.DotNetBar.ExpandableSplitter
    Friend WithEvents gridMMS As DevComponents.DotNetBar.AdvPropertyGrid
    Private WithEvents splitterTop As DevComponents.DotNetBar.ExpandableSplitter
    Private WithEvents PanelMain As System.Windows.Forms.Panel
    Private WithEvents GridTabs As DevComponents.DotNetBar.TabControl
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Private WithEvents btnCreateLinks As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Private WithEvents btnSkeletonAction As System.Windows.Forms.Button
    Private WithEvents TabControlPanel6 As DevComponents.DotNetBar.TabControlPanel
    Private WithEvents UMarkersTab As DevComponents.DotNetBar.TabItem
    Private WithEvents TabControlPanel5 As DevComponents.DotNetBar.TabControlPanel
    Private WithEvents RigidBodiesTab As DevComponents.DotNetBar.TabItem
    Private WithEvents TabControlPanel4 As DevComponents.DotNetBar.TabControlPanel
    Private WithEvents SegmentsTab As DevComponents.DotNetBar.TabItem
    Private WithEvents TabControlPanel3 As DevComponents.DotNetBar.TabControlPanel
    Private WithEvents LinksTab As DevComponents.DotNetBar.TabItem
    Private WithEvents TabControlPanel2 As DevComponents.DotNetBar.TabControlPanel
    Private WithEvents VMarkersTab As DevComponents.DotNetBar.TabItem
    Private WithEvents TabControlPanel1 As DevComponents.DotNetBar.TabControlPanel
    Private WithEvents MarkersTab As DevComponents.DotNetBar.TabItem
    Private WithEvents GlovesGrid As DefGrid
    Private WithEvents GlovesTab As DevComponents.DotNetBar.TabItem
    Private WithEvents TabControlPanel7 As DevComponents.DotNetBar.TabControlPanel
    Private WithEvents tblMSProperties As System.Windows.Forms.TableLayoutPanel
    Private WithEvents btnEditProp As Button
    Private WithEvents btnRedoCamTrakProp As Button
    Friend WithEvents TableLayoutPanel4 As TableLayoutPanel
    Friend WithEvents Button_ImportProp As Button
    Friend WithEvents CB_ShowRetarget As CheckBox
End Class
