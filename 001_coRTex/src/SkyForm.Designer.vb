Partial Class SkyForm
    Inherits coRTex.SmartForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SkyForm))
        Me.Sky_ToolStripContainer = New System.Windows.Forms.ToolStripContainer()
        Me.PanelMiddle = New System.Windows.Forms.Panel()
        Me.PanelMiddleTop = New System.Windows.Forms.Panel()
        Me.m_DocumentTabs = New DevComponents.DotNetBar.TabControl()
        Me.TabControlPanel1 = New DevComponents.DotNetBar.TabControlPanel()
        Me.TabItem1 = New DevComponents.DotNetBar.TabItem(Me.components)
        Me.SplitMiddleBottom = New DevComponents.DotNetBar.ExpandableSplitter()
        Me.PanelMiddleBottom = New System.Windows.Forms.Panel()
        Me.SaveHelp_Button = New System.Windows.Forms.Button()
        Me.OutputText = New System.Windows.Forms.RichTextBox()
        Me.SplitRight = New DevComponents.DotNetBar.ExpandableSplitter()
        Me.PanelRight = New System.Windows.Forms.Panel()
        Me.lblSkyFunctions = New System.Windows.Forms.Label()
        Me.cbSkyFunctionFilter = New System.Windows.Forms.ComboBox()
        Me.TreeViewSkyFunctions = New System.Windows.Forms.TreeView()
        Me.SplitLeft = New DevComponents.DotNetBar.ExpandableSplitter()
        Me.PanelLeft = New System.Windows.Forms.TableLayoutPanel()
        Me.PanelLocalSky = New System.Windows.Forms.TableLayoutPanel()
        Me.SkyFilesTreeView = New System.Windows.Forms.TreeView()
        Me.ScriptTreeContextMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CopyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PasteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.NewFolderToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImageListTree = New System.Windows.Forms.ImageList(Me.components)
        Me.tsLocal = New System.Windows.Forms.ToolStrip()
        Me.tsLblLocalSkyScripts = New System.Windows.Forms.ToolStripLabel()
        Me.tsBtnExploreLocal = New System.Windows.Forms.ToolStripButton()
        Me.PanelGlobalSky = New System.Windows.Forms.TableLayoutPanel()
        Me.SkyFilesGlobalTreeView = New System.Windows.Forms.TreeView()
        Me.tsGlobal = New System.Windows.Forms.ToolStrip()
        Me.tsLblGlobal = New System.Windows.Forms.ToolStripLabel()
        Me.tsBtnExploreGlobal = New System.Windows.Forms.ToolStripButton()
        Me.PanelNetworkSky = New System.Windows.Forms.TableLayoutPanel()
        Me.SkyFilesNetworkTreeView = New System.Windows.Forms.TreeView()
        Me.tsNetwork = New System.Windows.Forms.ToolStrip()
        Me.tsLblNetwork = New System.Windows.Forms.ToolStripLabel()
        Me.tsBtnExploreNetwork = New System.Windows.Forms.ToolStripButton()
        Me.btnSetNetworkLocation = New System.Windows.Forms.ToolStripButton()
        Me.statusPanel = New System.Windows.Forms.Panel()
        Me.sbColumn = New System.Windows.Forms.StatusBar()
        Me.sbLine = New System.Windows.Forms.StatusBar()
        Me.sbr = New System.Windows.Forms.StatusBar()
        Me.StatusBarPanelAutoRun = New System.Windows.Forms.StatusBarPanel()
        Me.StatusBarPanelSpacer = New System.Windows.Forms.StatusBarPanel()
        Me.Msg = New System.Windows.Forms.StatusBarPanel()
        Me.ToolbarMain = New System.Windows.Forms.ToolStrip()
        Me.ToolBarMain_CopyPerProject = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolBarMain_NewScript = New System.Windows.Forms.ToolStripButton()
        Me.ToolBarMain_OpenScript = New System.Windows.Forms.ToolStripButton()
        Me.ToolBarMain_SaveScript = New System.Windows.Forms.ToolStripButton()
        Me.ToolBarMain_SaveScriptAs = New System.Windows.Forms.ToolStripButton()
        Me.ToolBarMain_PrintScript = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolBarMain_Run = New System.Windows.Forms.ToolStripButton()
        Me.ToolBarMain_Cancel = New System.Windows.Forms.ToolStripButton()
        Me.ToolMarMain_ClearOutput = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolBarMain_Options = New System.Windows.Forms.ToolStripDropDownButton()
        Me.OneTouchExecutionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuShowLocal = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuShowGlobal = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuShowMy = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolBarMain_Help = New System.Windows.Forms.ToolStripButton()
        Me.MainMenu = New System.Windows.Forms.MenuStrip()
        Me.mnuFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuNew = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuOpen = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSave = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSaveAs = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuActions = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuRun = New System.Windows.Forms.ToolStripMenuItem()
        Me.BottomToolStripPanel = New System.Windows.Forms.ToolStripPanel()
        Me.TopToolStripPanel = New System.Windows.Forms.ToolStripPanel()
        Me.RightToolStripPanel = New System.Windows.Forms.ToolStripPanel()
        Me.LeftToolStripPanel = New System.Windows.Forms.ToolStripPanel()
        Me.ContentPanel = New System.Windows.Forms.ToolStripContentPanel()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.FileSystemWatcher_Local = New System.IO.FileSystemWatcher()
        Me.FileSystemWatcher_Global = New System.IO.FileSystemWatcher()
        Me.FileSystemWatcher_Network = New System.IO.FileSystemWatcher()
        Me.Sky_ToolStripContainer.ContentPanel.SuspendLayout()
        Me.Sky_ToolStripContainer.TopToolStripPanel.SuspendLayout()
        Me.Sky_ToolStripContainer.SuspendLayout()
        Me.PanelMiddle.SuspendLayout()
        Me.PanelMiddleTop.SuspendLayout()
        CType(Me.m_DocumentTabs, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.m_DocumentTabs.SuspendLayout()
        Me.PanelMiddleBottom.SuspendLayout()
        Me.PanelRight.SuspendLayout()
        Me.PanelLeft.SuspendLayout()
        Me.PanelLocalSky.SuspendLayout()
        Me.ScriptTreeContextMenu.SuspendLayout()
        Me.tsLocal.SuspendLayout()
        Me.PanelGlobalSky.SuspendLayout()
        Me.tsGlobal.SuspendLayout()
        Me.PanelNetworkSky.SuspendLayout()
        Me.tsNetwork.SuspendLayout()
        Me.statusPanel.SuspendLayout()
        CType(Me.StatusBarPanelAutoRun, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StatusBarPanelSpacer, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Msg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolbarMain.SuspendLayout()
        Me.MainMenu.SuspendLayout()
        CType(Me.FileSystemWatcher_Local, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FileSystemWatcher_Global, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FileSystemWatcher_Network, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Sky_ToolStripContainer
        '
        Me.Sky_ToolStripContainer.AllowDrop = True
        '
        'Sky_ToolStripContainer.ContentPanel
        '
        Me.Sky_ToolStripContainer.ContentPanel.Controls.Add(Me.PanelMiddle)
        Me.Sky_ToolStripContainer.ContentPanel.Controls.Add(Me.SplitRight)
        Me.Sky_ToolStripContainer.ContentPanel.Controls.Add(Me.PanelRight)
        Me.Sky_ToolStripContainer.ContentPanel.Controls.Add(Me.SplitLeft)
        Me.Sky_ToolStripContainer.ContentPanel.Controls.Add(Me.PanelLeft)
        Me.Sky_ToolStripContainer.ContentPanel.Controls.Add(Me.statusPanel)
        resources.ApplyResources(Me.Sky_ToolStripContainer.ContentPanel, "Sky_ToolStripContainer.ContentPanel")
        resources.ApplyResources(Me.Sky_ToolStripContainer, "Sky_ToolStripContainer")
        Me.Sky_ToolStripContainer.Name = "Sky_ToolStripContainer"
        '
        'Sky_ToolStripContainer.TopToolStripPanel
        '
        Me.Sky_ToolStripContainer.TopToolStripPanel.Controls.Add(Me.ToolbarMain)
        Me.Sky_ToolStripContainer.TopToolStripPanel.Controls.Add(Me.MainMenu)
        Me.Sky_ToolStripContainer.TopToolStripPanel.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        '
        'PanelMiddle
        '
        Me.PanelMiddle.Controls.Add(Me.PanelMiddleTop)
        Me.PanelMiddle.Controls.Add(Me.SplitMiddleBottom)
        Me.PanelMiddle.Controls.Add(Me.PanelMiddleBottom)
        resources.ApplyResources(Me.PanelMiddle, "PanelMiddle")
        Me.PanelMiddle.Name = "PanelMiddle"
        '
        'PanelMiddleTop
        '
        Me.PanelMiddleTop.Controls.Add(Me.m_DocumentTabs)
        resources.ApplyResources(Me.PanelMiddleTop, "PanelMiddleTop")
        Me.PanelMiddleTop.Name = "PanelMiddleTop"
        '
        'm_DocumentTabs
        '
        Me.m_DocumentTabs.AutoCloseTabs = True
        Me.m_DocumentTabs.CanReorderTabs = True
        Me.m_DocumentTabs.CloseButtonOnTabsVisible = True
        Me.m_DocumentTabs.CloseButtonPosition = DevComponents.DotNetBar.eTabCloseButtonPosition.Right
        Me.m_DocumentTabs.CloseButtonVisible = True
        Me.m_DocumentTabs.Controls.Add(Me.TabControlPanel1)
        resources.ApplyResources(Me.m_DocumentTabs, "m_DocumentTabs")
        Me.m_DocumentTabs.Name = "m_DocumentTabs"
        Me.m_DocumentTabs.SelectedTabFont = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold)
        Me.m_DocumentTabs.SelectedTabIndex = 0
        Me.m_DocumentTabs.Style = DevComponents.DotNetBar.eTabStripStyle.Office2007Document
        Me.m_DocumentTabs.TabLayoutType = DevComponents.DotNetBar.eTabLayoutType.FixedWithNavigationBox
        Me.m_DocumentTabs.Tabs.Add(Me.TabItem1)
        '
        'TabControlPanel1
        '
        Me.TabControlPanel1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.TabControlPanel1.DisabledBackColor = System.Drawing.Color.Empty
        resources.ApplyResources(Me.TabControlPanel1, "TabControlPanel1")
        Me.TabControlPanel1.Name = "TabControlPanel1"
        Me.TabControlPanel1.Style.BackColor2.Color = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.TabControlPanel1.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.TabControlPanel1.Style.BorderColor.Color = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.TabControlPanel1.Style.BorderSide = DevComponents.DotNetBar.eBorderSide.Left Or DevComponents.DotNetBar.eBorderSide.Right Or DevComponents.DotNetBar.eBorderSide.Bottom
        Me.TabControlPanel1.Style.GradientAngle = 90
        Me.TabControlPanel1.TabItem = Me.TabItem1
        '
        'TabItem1
        '
        Me.TabItem1.AttachedControl = Me.TabControlPanel1
        Me.TabItem1.Name = "TabItem1"
        resources.ApplyResources(Me.TabItem1, "TabItem1")
        '
        'SplitMiddleBottom
        '
        Me.SplitMiddleBottom.BackColor = System.Drawing.SystemColors.ControlLight
        Me.SplitMiddleBottom.BackColor2 = System.Drawing.Color.Empty
        Me.SplitMiddleBottom.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.SplitMiddleBottom.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        resources.ApplyResources(Me.SplitMiddleBottom, "SplitMiddleBottom")
        Me.SplitMiddleBottom.ExpandableControl = Me.PanelMiddleBottom
        Me.SplitMiddleBottom.ExpandFillColor = System.Drawing.Color.FromArgb(CType(CType(254, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(75, Byte), Integer))
        Me.SplitMiddleBottom.ExpandFillColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemPressedBackground2
        Me.SplitMiddleBottom.ExpandLineColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.SplitMiddleBottom.ExpandLineColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemPressedBorder
        Me.SplitMiddleBottom.GripDarkColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.SplitMiddleBottom.GripDarkColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemPressedBorder
        Me.SplitMiddleBottom.GripLightColor = System.Drawing.Color.FromArgb(CType(CType(246, Byte), Integer), CType(CType(246, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.SplitMiddleBottom.GripLightColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemCheckedBackground2
        Me.SplitMiddleBottom.HotBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(213, Byte), Integer), CType(CType(140, Byte), Integer))
        Me.SplitMiddleBottom.HotBackColor2 = System.Drawing.Color.Empty
        Me.SplitMiddleBottom.HotBackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.SplitMiddleBottom.HotBackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.SplitMiddleBottom.HotExpandFillColor = System.Drawing.Color.FromArgb(CType(CType(254, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(75, Byte), Integer))
        Me.SplitMiddleBottom.HotExpandFillColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemPressedBackground2
        Me.SplitMiddleBottom.HotExpandLineColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.SplitMiddleBottom.HotExpandLineColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemPressedBorder
        Me.SplitMiddleBottom.HotGripDarkColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.SplitMiddleBottom.HotGripDarkColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemPressedBorder
        Me.SplitMiddleBottom.HotGripLightColor = System.Drawing.Color.FromArgb(CType(CType(246, Byte), Integer), CType(CType(246, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.SplitMiddleBottom.HotGripLightColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemCheckedBackground2
        Me.SplitMiddleBottom.Name = "SplitMiddleBottom"
        Me.SplitMiddleBottom.Style = DevComponents.DotNetBar.eSplitterStyle.Office2007
        Me.SplitMiddleBottom.TabStop = False
        '
        'PanelMiddleBottom
        '
        Me.PanelMiddleBottom.Controls.Add(Me.SaveHelp_Button)
        Me.PanelMiddleBottom.Controls.Add(Me.OutputText)
        resources.ApplyResources(Me.PanelMiddleBottom, "PanelMiddleBottom")
        Me.PanelMiddleBottom.Name = "PanelMiddleBottom"
        '
        'SaveHelp_Button
        '
        resources.ApplyResources(Me.SaveHelp_Button, "SaveHelp_Button")
        Me.SaveHelp_Button.Name = "SaveHelp_Button"
        Me.SaveHelp_Button.UseVisualStyleBackColor = True
        '
        'OutputText
        '
        resources.ApplyResources(Me.OutputText, "OutputText")
        Me.OutputText.EnableAutoDragDrop = True
        Me.OutputText.Name = "OutputText"
        Me.OutputText.TabStop = False
        '
        'SplitRight
        '
        Me.SplitRight.BackColor = System.Drawing.SystemColors.ControlLight
        Me.SplitRight.BackColor2 = System.Drawing.Color.Empty
        Me.SplitRight.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.SplitRight.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        resources.ApplyResources(Me.SplitRight, "SplitRight")
        Me.SplitRight.ExpandableControl = Me.PanelRight
        Me.SplitRight.ExpandFillColor = System.Drawing.Color.FromArgb(CType(CType(254, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(75, Byte), Integer))
        Me.SplitRight.ExpandFillColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemPressedBackground2
        Me.SplitRight.ExpandLineColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.SplitRight.ExpandLineColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemPressedBorder
        Me.SplitRight.GripDarkColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.SplitRight.GripDarkColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemPressedBorder
        Me.SplitRight.GripLightColor = System.Drawing.Color.FromArgb(CType(CType(246, Byte), Integer), CType(CType(246, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.SplitRight.GripLightColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemCheckedBackground2
        Me.SplitRight.HotBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(213, Byte), Integer), CType(CType(140, Byte), Integer))
        Me.SplitRight.HotBackColor2 = System.Drawing.Color.Empty
        Me.SplitRight.HotBackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.SplitRight.HotBackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.SplitRight.HotExpandFillColor = System.Drawing.Color.FromArgb(CType(CType(254, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(75, Byte), Integer))
        Me.SplitRight.HotExpandFillColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemPressedBackground2
        Me.SplitRight.HotExpandLineColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.SplitRight.HotExpandLineColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemPressedBorder
        Me.SplitRight.HotGripDarkColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.SplitRight.HotGripDarkColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemPressedBorder
        Me.SplitRight.HotGripLightColor = System.Drawing.Color.FromArgb(CType(CType(246, Byte), Integer), CType(CType(246, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.SplitRight.HotGripLightColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemCheckedBackground2
        Me.SplitRight.Name = "SplitRight"
        Me.SplitRight.Style = DevComponents.DotNetBar.eSplitterStyle.Office2007
        Me.SplitRight.TabStop = False
        '
        'PanelRight
        '
        Me.PanelRight.Controls.Add(Me.lblSkyFunctions)
        Me.PanelRight.Controls.Add(Me.cbSkyFunctionFilter)
        Me.PanelRight.Controls.Add(Me.TreeViewSkyFunctions)
        resources.ApplyResources(Me.PanelRight, "PanelRight")
        Me.PanelRight.Name = "PanelRight"
        '
        'lblSkyFunctions
        '
        resources.ApplyResources(Me.lblSkyFunctions, "lblSkyFunctions")
        Me.lblSkyFunctions.Name = "lblSkyFunctions"
        '
        'cbSkyFunctionFilter
        '
        resources.ApplyResources(Me.cbSkyFunctionFilter, "cbSkyFunctionFilter")
        Me.cbSkyFunctionFilter.FormattingEnabled = True
        Me.cbSkyFunctionFilter.Name = "cbSkyFunctionFilter"
        '
        'TreeViewSkyFunctions
        '
        resources.ApplyResources(Me.TreeViewSkyFunctions, "TreeViewSkyFunctions")
        Me.TreeViewSkyFunctions.Name = "TreeViewSkyFunctions"
        '
        'SplitLeft
        '
        Me.SplitLeft.BackColor = System.Drawing.SystemColors.ControlLight
        Me.SplitLeft.BackColor2 = System.Drawing.Color.Empty
        Me.SplitLeft.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.SplitLeft.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.SplitLeft.ExpandableControl = Me.PanelLeft
        Me.SplitLeft.ExpandFillColor = System.Drawing.Color.FromArgb(CType(CType(254, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(75, Byte), Integer))
        Me.SplitLeft.ExpandFillColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemPressedBackground2
        Me.SplitLeft.ExpandLineColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.SplitLeft.ExpandLineColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemPressedBorder
        Me.SplitLeft.GripDarkColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.SplitLeft.GripDarkColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemPressedBorder
        Me.SplitLeft.GripLightColor = System.Drawing.Color.FromArgb(CType(CType(246, Byte), Integer), CType(CType(246, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.SplitLeft.GripLightColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemCheckedBackground2
        Me.SplitLeft.HotBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(213, Byte), Integer), CType(CType(140, Byte), Integer))
        Me.SplitLeft.HotBackColor2 = System.Drawing.Color.Empty
        Me.SplitLeft.HotBackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.SplitLeft.HotBackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.SplitLeft.HotExpandFillColor = System.Drawing.Color.FromArgb(CType(CType(254, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(75, Byte), Integer))
        Me.SplitLeft.HotExpandFillColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemPressedBackground2
        Me.SplitLeft.HotExpandLineColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.SplitLeft.HotExpandLineColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemPressedBorder
        Me.SplitLeft.HotGripDarkColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.SplitLeft.HotGripDarkColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemPressedBorder
        Me.SplitLeft.HotGripLightColor = System.Drawing.Color.FromArgb(CType(CType(246, Byte), Integer), CType(CType(246, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.SplitLeft.HotGripLightColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemCheckedBackground2
        resources.ApplyResources(Me.SplitLeft, "SplitLeft")
        Me.SplitLeft.Name = "SplitLeft"
        Me.SplitLeft.Style = DevComponents.DotNetBar.eSplitterStyle.Office2007
        Me.SplitLeft.TabStop = False
        '
        'PanelLeft
        '
        resources.ApplyResources(Me.PanelLeft, "PanelLeft")
        Me.PanelLeft.Controls.Add(Me.PanelLocalSky, 0, 0)
        Me.PanelLeft.Controls.Add(Me.PanelGlobalSky, 0, 1)
        Me.PanelLeft.Controls.Add(Me.PanelNetworkSky, 0, 2)
        Me.PanelLeft.Name = "PanelLeft"
        '
        'PanelLocalSky
        '
        resources.ApplyResources(Me.PanelLocalSky, "PanelLocalSky")
        Me.PanelLocalSky.Controls.Add(Me.SkyFilesTreeView, 0, 1)
        Me.PanelLocalSky.Controls.Add(Me.tsLocal, 0, 0)
        Me.PanelLocalSky.Name = "PanelLocalSky"
        '
        'SkyFilesTreeView
        '
        Me.SkyFilesTreeView.AllowDrop = True
        Me.SkyFilesTreeView.ContextMenuStrip = Me.ScriptTreeContextMenu
        resources.ApplyResources(Me.SkyFilesTreeView, "SkyFilesTreeView")
        Me.SkyFilesTreeView.HideSelection = False
        Me.SkyFilesTreeView.ImageList = Me.ImageListTree
        Me.SkyFilesTreeView.Name = "SkyFilesTreeView"
        '
        'ScriptTreeContextMenu
        '
        Me.ScriptTreeContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CopyToolStripMenuItem, Me.PasteToolStripMenuItem, Me.DeleteToolStripMenuItem, Me.ToolStripSeparator9, Me.NewFolderToolStripMenuItem})
        Me.ScriptTreeContextMenu.Name = "ScriptTreeContextMenu"
        resources.ApplyResources(Me.ScriptTreeContextMenu, "ScriptTreeContextMenu")
        '
        'CopyToolStripMenuItem
        '
        Me.CopyToolStripMenuItem.Name = "CopyToolStripMenuItem"
        resources.ApplyResources(Me.CopyToolStripMenuItem, "CopyToolStripMenuItem")
        '
        'PasteToolStripMenuItem
        '
        Me.PasteToolStripMenuItem.Name = "PasteToolStripMenuItem"
        resources.ApplyResources(Me.PasteToolStripMenuItem, "PasteToolStripMenuItem")
        '
        'DeleteToolStripMenuItem
        '
        Me.DeleteToolStripMenuItem.Name = "DeleteToolStripMenuItem"
        resources.ApplyResources(Me.DeleteToolStripMenuItem, "DeleteToolStripMenuItem")
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        resources.ApplyResources(Me.ToolStripSeparator9, "ToolStripSeparator9")
        '
        'NewFolderToolStripMenuItem
        '
        Me.NewFolderToolStripMenuItem.Name = "NewFolderToolStripMenuItem"
        resources.ApplyResources(Me.NewFolderToolStripMenuItem, "NewFolderToolStripMenuItem")
        '
        'ImageListTree
        '
        Me.ImageListTree.ImageStream = CType(resources.GetObject("ImageListTree.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageListTree.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageListTree.Images.SetKeyName(0, "SkyScript.ico")
        Me.ImageListTree.Images.SetKeyName(1, "folder.ico")
        '
        'tsLocal
        '
        resources.ApplyResources(Me.tsLocal, "tsLocal")
        Me.tsLocal.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tsLocal.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsLblLocalSkyScripts, Me.tsBtnExploreLocal})
        Me.tsLocal.Name = "tsLocal"
        Me.tsLocal.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        '
        'tsLblLocalSkyScripts
        '
        Me.tsLblLocalSkyScripts.Name = "tsLblLocalSkyScripts"
        resources.ApplyResources(Me.tsLblLocalSkyScripts, "tsLblLocalSkyScripts")
        '
        'tsBtnExploreLocal
        '
        Me.tsBtnExploreLocal.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsBtnExploreLocal.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.tsBtnExploreLocal, "tsBtnExploreLocal")
        Me.tsBtnExploreLocal.Name = "tsBtnExploreLocal"
        '
        'PanelGlobalSky
        '
        resources.ApplyResources(Me.PanelGlobalSky, "PanelGlobalSky")
        Me.PanelGlobalSky.Controls.Add(Me.SkyFilesGlobalTreeView, 0, 1)
        Me.PanelGlobalSky.Controls.Add(Me.tsGlobal, 0, 0)
        Me.PanelGlobalSky.Name = "PanelGlobalSky"
        '
        'SkyFilesGlobalTreeView
        '
        Me.SkyFilesGlobalTreeView.AllowDrop = True
        Me.SkyFilesGlobalTreeView.ContextMenuStrip = Me.ScriptTreeContextMenu
        resources.ApplyResources(Me.SkyFilesGlobalTreeView, "SkyFilesGlobalTreeView")
        Me.SkyFilesGlobalTreeView.HideSelection = False
        Me.SkyFilesGlobalTreeView.ImageList = Me.ImageListTree
        Me.SkyFilesGlobalTreeView.Name = "SkyFilesGlobalTreeView"
        '
        'tsGlobal
        '
        Me.tsGlobal.AllowDrop = True
        resources.ApplyResources(Me.tsGlobal, "tsGlobal")
        Me.tsGlobal.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tsGlobal.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsLblGlobal, Me.tsBtnExploreGlobal})
        Me.tsGlobal.Name = "tsGlobal"
        Me.tsGlobal.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        '
        'tsLblGlobal
        '
        Me.tsLblGlobal.Image = My.Resources.Resources.globe
        Me.tsLblGlobal.Name = "tsLblGlobal"
        resources.ApplyResources(Me.tsLblGlobal, "tsLblGlobal")
        '
        'tsBtnExploreGlobal
        '
        Me.tsBtnExploreGlobal.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsBtnExploreGlobal.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.tsBtnExploreGlobal, "tsBtnExploreGlobal")
        Me.tsBtnExploreGlobal.Name = "tsBtnExploreGlobal"
        '
        'PanelNetworkSky
        '
        resources.ApplyResources(Me.PanelNetworkSky, "PanelNetworkSky")
        Me.PanelNetworkSky.Controls.Add(Me.SkyFilesNetworkTreeView, 0, 1)
        Me.PanelNetworkSky.Controls.Add(Me.tsNetwork, 0, 0)
        Me.PanelNetworkSky.Name = "PanelNetworkSky"
        '
        'SkyFilesNetworkTreeView
        '
        Me.SkyFilesNetworkTreeView.AllowDrop = True
        Me.SkyFilesNetworkTreeView.ContextMenuStrip = Me.ScriptTreeContextMenu
        resources.ApplyResources(Me.SkyFilesNetworkTreeView, "SkyFilesNetworkTreeView")
        Me.SkyFilesNetworkTreeView.HideSelection = False
        Me.SkyFilesNetworkTreeView.ImageList = Me.ImageListTree
        Me.SkyFilesNetworkTreeView.Name = "SkyFilesNetworkTreeView"
        '
        'tsNetwork
        '
        Me.tsNetwork.AllowDrop = True
        resources.ApplyResources(Me.tsNetwork, "tsNetwork")
        Me.tsNetwork.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tsNetwork.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsLblNetwork, Me.tsBtnExploreNetwork, Me.btnSetNetworkLocation})
        Me.tsNetwork.Name = "tsNetwork"
        Me.tsNetwork.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        '
        'tsLblNetwork
        '
        Me.tsLblNetwork.Image = My.Resources.Resources.star
        Me.tsLblNetwork.Name = "tsLblNetwork"
        resources.ApplyResources(Me.tsLblNetwork, "tsLblNetwork")
        '
        'tsBtnExploreNetwork
        '
        Me.tsBtnExploreNetwork.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsBtnExploreNetwork.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.tsBtnExploreNetwork, "tsBtnExploreNetwork")
        Me.tsBtnExploreNetwork.Name = "tsBtnExploreNetwork"
        '
        'btnSetNetworkLocation
        '
        Me.btnSetNetworkLocation.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btnSetNetworkLocation.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        resources.ApplyResources(Me.btnSetNetworkLocation, "btnSetNetworkLocation")
        Me.btnSetNetworkLocation.Name = "btnSetNetworkLocation"
        '
        'statusPanel
        '
        Me.statusPanel.Controls.Add(Me.sbColumn)
        Me.statusPanel.Controls.Add(Me.sbLine)
        Me.statusPanel.Controls.Add(Me.sbr)
        resources.ApplyResources(Me.statusPanel, "statusPanel")
        Me.statusPanel.Name = "statusPanel"
        '
        'sbColumn
        '
        resources.ApplyResources(Me.sbColumn, "sbColumn")
        Me.sbColumn.Name = "sbColumn"
        Me.sbColumn.SizingGrip = False
        '
        'sbLine
        '
        resources.ApplyResources(Me.sbLine, "sbLine")
        Me.sbLine.Name = "sbLine"
        Me.sbLine.SizingGrip = False
        '
        'sbr
        '
        resources.ApplyResources(Me.sbr, "sbr")
        Me.sbr.Name = "sbr"
        Me.sbr.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me.StatusBarPanelAutoRun, Me.StatusBarPanelSpacer, Me.Msg})
        Me.sbr.ShowPanels = True
        Me.sbr.SizingGrip = False
        '
        'StatusBarPanelAutoRun
        '
        resources.ApplyResources(Me.StatusBarPanelAutoRun, "StatusBarPanelAutoRun")
        Me.StatusBarPanelAutoRun.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Contents
        '
        'StatusBarPanelSpacer
        '
        Me.StatusBarPanelSpacer.BorderStyle = System.Windows.Forms.StatusBarPanelBorderStyle.None
        resources.ApplyResources(Me.StatusBarPanelSpacer, "StatusBarPanelSpacer")
        '
        'Msg
        '
        Me.Msg.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Spring
        Me.Msg.BorderStyle = System.Windows.Forms.StatusBarPanelBorderStyle.None
        resources.ApplyResources(Me.Msg, "Msg")
        '
        'ToolbarMain
        '
        resources.ApplyResources(Me.ToolbarMain, "ToolbarMain")
        Me.ToolbarMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolBarMain_CopyPerProject, Me.ToolStripSeparator3, Me.ToolBarMain_NewScript, Me.ToolBarMain_OpenScript, Me.ToolBarMain_SaveScript, Me.ToolBarMain_SaveScriptAs, Me.ToolBarMain_PrintScript, Me.ToolStripSeparator1, Me.ToolBarMain_Run, Me.ToolBarMain_Cancel, Me.ToolMarMain_ClearOutput, Me.ToolStripSeparator2, Me.ToolBarMain_Options, Me.ToolBarMain_Help})
        Me.ToolbarMain.Name = "ToolbarMain"
        Me.ToolbarMain.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        '
        'ToolBarMain_CopyPerProject
        '
        Me.ToolBarMain_CopyPerProject.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        resources.ApplyResources(Me.ToolBarMain_CopyPerProject, "ToolBarMain_CopyPerProject")
        Me.ToolBarMain_CopyPerProject.Name = "ToolBarMain_CopyPerProject"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        resources.ApplyResources(Me.ToolStripSeparator3, "ToolStripSeparator3")
        '
        'ToolBarMain_NewScript
        '
        resources.ApplyResources(Me.ToolBarMain_NewScript, "ToolBarMain_NewScript")
        Me.ToolBarMain_NewScript.Name = "ToolBarMain_NewScript"
        Me.ToolBarMain_NewScript.Tag = "New"
        '
        'ToolBarMain_OpenScript
        '
        resources.ApplyResources(Me.ToolBarMain_OpenScript, "ToolBarMain_OpenScript")
        Me.ToolBarMain_OpenScript.Name = "ToolBarMain_OpenScript"
        Me.ToolBarMain_OpenScript.Tag = "Open"
        '
        'ToolBarMain_SaveScript
        '
        resources.ApplyResources(Me.ToolBarMain_SaveScript, "ToolBarMain_SaveScript")
        Me.ToolBarMain_SaveScript.Name = "ToolBarMain_SaveScript"
        Me.ToolBarMain_SaveScript.Tag = "Save"
        '
        'ToolBarMain_SaveScriptAs
        '
        resources.ApplyResources(Me.ToolBarMain_SaveScriptAs, "ToolBarMain_SaveScriptAs")
        Me.ToolBarMain_SaveScriptAs.Name = "ToolBarMain_SaveScriptAs"
        Me.ToolBarMain_SaveScriptAs.Tag = "Save"
        '
        'ToolBarMain_PrintScript
        '
        Me.ToolBarMain_PrintScript.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        resources.ApplyResources(Me.ToolBarMain_PrintScript, "ToolBarMain_PrintScript")
        Me.ToolBarMain_PrintScript.Name = "ToolBarMain_PrintScript"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        resources.ApplyResources(Me.ToolStripSeparator1, "ToolStripSeparator1")
        '
        'ToolBarMain_Run
        '
        resources.ApplyResources(Me.ToolBarMain_Run, "ToolBarMain_Run")
        Me.ToolBarMain_Run.Name = "ToolBarMain_Run"
        '
        'ToolBarMain_Cancel
        '
        Me.ToolBarMain_Cancel.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        resources.ApplyResources(Me.ToolBarMain_Cancel, "ToolBarMain_Cancel")
        Me.ToolBarMain_Cancel.Name = "ToolBarMain_Cancel"
        '
        'ToolMarMain_ClearOutput
        '
        Me.ToolMarMain_ClearOutput.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        resources.ApplyResources(Me.ToolMarMain_ClearOutput, "ToolMarMain_ClearOutput")
        Me.ToolMarMain_ClearOutput.Name = "ToolMarMain_ClearOutput"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        resources.ApplyResources(Me.ToolStripSeparator2, "ToolStripSeparator2")
        '
        'ToolBarMain_Options
        '
        Me.ToolBarMain_Options.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolBarMain_Options.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OneTouchExecutionToolStripMenuItem, Me.ToolStripSeparator5, Me.mnuShowLocal, Me.mnuShowGlobal, Me.mnuShowMy})
        resources.ApplyResources(Me.ToolBarMain_Options, "ToolBarMain_Options")
        Me.ToolBarMain_Options.Name = "ToolBarMain_Options"
        '
        'OneTouchExecutionToolStripMenuItem
        '
        Me.OneTouchExecutionToolStripMenuItem.CheckOnClick = True
        Me.OneTouchExecutionToolStripMenuItem.Name = "OneTouchExecutionToolStripMenuItem"
        resources.ApplyResources(Me.OneTouchExecutionToolStripMenuItem, "OneTouchExecutionToolStripMenuItem")
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        resources.ApplyResources(Me.ToolStripSeparator5, "ToolStripSeparator5")
        '
        'mnuShowLocal
        '
        Me.mnuShowLocal.Checked = True
        Me.mnuShowLocal.CheckOnClick = True
        Me.mnuShowLocal.CheckState = System.Windows.Forms.CheckState.Checked
        Me.mnuShowLocal.Name = "mnuShowLocal"
        resources.ApplyResources(Me.mnuShowLocal, "mnuShowLocal")
        '
        'mnuShowGlobal
        '
        Me.mnuShowGlobal.Checked = True
        Me.mnuShowGlobal.CheckOnClick = True
        Me.mnuShowGlobal.CheckState = System.Windows.Forms.CheckState.Checked
        Me.mnuShowGlobal.Name = "mnuShowGlobal"
        resources.ApplyResources(Me.mnuShowGlobal, "mnuShowGlobal")
        '
        'mnuShowMy
        '
        Me.mnuShowMy.Checked = True
        Me.mnuShowMy.CheckOnClick = True
        Me.mnuShowMy.CheckState = System.Windows.Forms.CheckState.Checked
        Me.mnuShowMy.Name = "mnuShowMy"
        resources.ApplyResources(Me.mnuShowMy, "mnuShowMy")
        '
        'ToolBarMain_Help
        '
        resources.ApplyResources(Me.ToolBarMain_Help, "ToolBarMain_Help")
        Me.ToolBarMain_Help.Name = "ToolBarMain_Help"
        '
        'MainMenu
        '
        resources.ApplyResources(Me.MainMenu, "MainMenu")
        Me.MainMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile, Me.mnuActions})
        Me.MainMenu.Name = "MainMenu"
        '
        'mnuFile
        '
        Me.mnuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuNew, Me.mnuOpen, Me.mnuSave, Me.mnuSaveAs})
        Me.mnuFile.Name = "mnuFile"
        resources.ApplyResources(Me.mnuFile, "mnuFile")
        '
        'mnuNew
        '
        Me.mnuNew.Name = "mnuNew"
        resources.ApplyResources(Me.mnuNew, "mnuNew")
        '
        'mnuOpen
        '
        Me.mnuOpen.Name = "mnuOpen"
        resources.ApplyResources(Me.mnuOpen, "mnuOpen")
        '
        'mnuSave
        '
        Me.mnuSave.Name = "mnuSave"
        resources.ApplyResources(Me.mnuSave, "mnuSave")
        '
        'mnuSaveAs
        '
        Me.mnuSaveAs.Name = "mnuSaveAs"
        resources.ApplyResources(Me.mnuSaveAs, "mnuSaveAs")
        '
        'mnuActions
        '
        Me.mnuActions.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuRun})
        Me.mnuActions.Name = "mnuActions"
        resources.ApplyResources(Me.mnuActions, "mnuActions")
        '
        'mnuRun
        '
        Me.mnuRun.Name = "mnuRun"
        resources.ApplyResources(Me.mnuRun, "mnuRun")
        '
        'BottomToolStripPanel
        '
        resources.ApplyResources(Me.BottomToolStripPanel, "BottomToolStripPanel")
        Me.BottomToolStripPanel.Name = "BottomToolStripPanel"
        Me.BottomToolStripPanel.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.BottomToolStripPanel.RowMargin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        '
        'TopToolStripPanel
        '
        resources.ApplyResources(Me.TopToolStripPanel, "TopToolStripPanel")
        Me.TopToolStripPanel.Name = "TopToolStripPanel"
        Me.TopToolStripPanel.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.TopToolStripPanel.RowMargin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        '
        'RightToolStripPanel
        '
        resources.ApplyResources(Me.RightToolStripPanel, "RightToolStripPanel")
        Me.RightToolStripPanel.Name = "RightToolStripPanel"
        Me.RightToolStripPanel.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.RightToolStripPanel.RowMargin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        '
        'LeftToolStripPanel
        '
        resources.ApplyResources(Me.LeftToolStripPanel, "LeftToolStripPanel")
        Me.LeftToolStripPanel.Name = "LeftToolStripPanel"
        Me.LeftToolStripPanel.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.LeftToolStripPanel.RowMargin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        '
        'ContentPanel
        '
        resources.ApplyResources(Me.ContentPanel, "ContentPanel")
        '
        'FileSystemWatcher_Local
        '
        Me.FileSystemWatcher_Local.EnableRaisingEvents = True
        Me.FileSystemWatcher_Local.SynchronizingObject = Me
        '
        'FileSystemWatcher_Global
        '
        Me.FileSystemWatcher_Global.EnableRaisingEvents = True
        Me.FileSystemWatcher_Global.SynchronizingObject = Me
        '
        'FileSystemWatcher_Network
        '
        Me.FileSystemWatcher_Network.EnableRaisingEvents = True
        Me.FileSystemWatcher_Network.SynchronizingObject = Me
        '
        'SkyForm
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.Controls.Add(Me.Sky_ToolStripContainer)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.KeyPreview = True
        Me.MainMenuStrip = Me.MainMenu
        Me.Name = "SkyForm"
        Me.Sky_ToolStripContainer.ContentPanel.ResumeLayout(False)
        Me.Sky_ToolStripContainer.TopToolStripPanel.ResumeLayout(False)
        Me.Sky_ToolStripContainer.TopToolStripPanel.PerformLayout()
        Me.Sky_ToolStripContainer.ResumeLayout(False)
        Me.Sky_ToolStripContainer.PerformLayout()
        Me.PanelMiddle.ResumeLayout(False)
        Me.PanelMiddleTop.ResumeLayout(False)
        CType(Me.m_DocumentTabs, System.ComponentModel.ISupportInitialize).EndInit()
        Me.m_DocumentTabs.ResumeLayout(False)
        Me.PanelMiddleBottom.ResumeLayout(False)
        Me.PanelRight.ResumeLayout(False)
        Me.PanelRight.PerformLayout()
        Me.PanelLeft.ResumeLayout(False)
        Me.PanelLocalSky.ResumeLayout(False)
        Me.PanelLocalSky.PerformLayout()
        Me.ScriptTreeContextMenu.ResumeLayout(False)
        Me.tsLocal.ResumeLayout(False)
        Me.tsLocal.PerformLayout()
        Me.PanelGlobalSky.ResumeLayout(False)
        Me.PanelGlobalSky.PerformLayout()
        Me.tsGlobal.ResumeLayout(False)
        Me.tsGlobal.PerformLayout()
        Me.PanelNetworkSky.ResumeLayout(False)
        Me.PanelNetworkSky.PerformLayout()
        Me.tsNetwork.ResumeLayout(False)
        Me.tsNetwork.PerformLayout()
        Me.statusPanel.ResumeLayout(False)
        CType(Me.StatusBarPanelAutoRun, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StatusBarPanelSpacer, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Msg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolbarMain.ResumeLayout(False)
        Me.ToolbarMain.PerformLayout()
        Me.MainMenu.ResumeLayout(False)
        Me.MainMenu.PerformLayout()
        CType(Me.FileSystemWatcher_Local, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FileSystemWatcher_Global, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FileSystemWatcher_Network, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub


End Class
