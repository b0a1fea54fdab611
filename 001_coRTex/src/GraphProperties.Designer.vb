<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class GraphProperties
    Inherits SmartForm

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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(GraphProperties))
        Me.Menu_Series = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuInsertSeries = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDeleteSeries = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog()
        Me.Menu_Page = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuAddPage = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuInsertPage = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDeletePage = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAddGraph = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_Graph = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuInsertGraph = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDeleteGraph = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAddSeries = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_Pages = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuAddPage2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.XY_Graphs_Button = New System.Windows.Forms.Button()
        Me.CB_DrawCycles = New System.Windows.Forms.CheckBox()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.TreeView1 = New DevComponents.AdvTree.AdvTree()
        Me.m_NodeImages = New System.Windows.Forms.ImageList(Me.components)
        Me.Node1 = New DevComponents.AdvTree.Node()
        Me.NodeConnector1 = New DevComponents.AdvTree.NodeConnector()
        Me.ElementStyle1 = New DevComponents.DotNetBar.ElementStyle()
        Me.PropertyGrid1 = New DevComponents.DotNetBar.AdvPropertyGrid()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuLoadGraphsFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSaveGraphsFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSaveGraphsFileAs = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCloseGraphsFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuSaveGraphData = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSaveGraphDataSelectedRange = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuSaveGraphImage = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPrintGraphImage = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuClearAllPages = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCreateOrExtendNormalRange = New System.Windows.Forms.ToolStripMenuItem()
        Me.Label_RightClick = New System.Windows.Forms.Label()
        Me.StyleManager1 = New DevComponents.DotNetBar.StyleManager(Me.components)
        Me.Menu_Series.SuspendLayout()
        Me.Menu_Page.SuspendLayout()
        Me.Menu_Graph.SuspendLayout()
        Me.Menu_Pages.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.TreeView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PropertyGrid1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Menu_Series
        '
        Me.Menu_Series.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuInsertSeries, Me.mnuDeleteSeries})
        Me.Menu_Series.Name = "ContextMenuStrip1"
        resources.ApplyResources(Me.Menu_Series, "Menu_Series")
        '
        'mnuInsertSeries
        '
        Me.mnuInsertSeries.Name = "mnuInsertSeries"
        resources.ApplyResources(Me.mnuInsertSeries, "mnuInsertSeries")
        '
        'mnuDeleteSeries
        '
        Me.mnuDeleteSeries.Name = "mnuDeleteSeries"
        resources.ApplyResources(Me.mnuDeleteSeries, "mnuDeleteSeries")
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'PrintDialog1
        '
        Me.PrintDialog1.UseEXDialog = True
        '
        'Menu_Page
        '
        Me.Menu_Page.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuAddPage, Me.mnuInsertPage, Me.mnuDeletePage, Me.mnuAddGraph})
        Me.Menu_Page.Name = "Menu_Page"
        resources.ApplyResources(Me.Menu_Page, "Menu_Page")
        '
        'mnuAddPage
        '
        Me.mnuAddPage.Name = "mnuAddPage"
        resources.ApplyResources(Me.mnuAddPage, "mnuAddPage")
        '
        'mnuInsertPage
        '
        Me.mnuInsertPage.Name = "mnuInsertPage"
        resources.ApplyResources(Me.mnuInsertPage, "mnuInsertPage")
        '
        'mnuDeletePage
        '
        Me.mnuDeletePage.Name = "mnuDeletePage"
        resources.ApplyResources(Me.mnuDeletePage, "mnuDeletePage")
        '
        'mnuAddGraph
        '
        Me.mnuAddGraph.Name = "mnuAddGraph"
        resources.ApplyResources(Me.mnuAddGraph, "mnuAddGraph")
        '
        'Menu_Graph
        '
        Me.Menu_Graph.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuInsertGraph, Me.mnuDeleteGraph, Me.mnuAddSeries})
        Me.Menu_Graph.Name = "Menu_Graph"
        resources.ApplyResources(Me.Menu_Graph, "Menu_Graph")
        '
        'mnuInsertGraph
        '
        Me.mnuInsertGraph.Name = "mnuInsertGraph"
        resources.ApplyResources(Me.mnuInsertGraph, "mnuInsertGraph")
        '
        'mnuDeleteGraph
        '
        Me.mnuDeleteGraph.Name = "mnuDeleteGraph"
        resources.ApplyResources(Me.mnuDeleteGraph, "mnuDeleteGraph")
        '
        'mnuAddSeries
        '
        Me.mnuAddSeries.Name = "mnuAddSeries"
        resources.ApplyResources(Me.mnuAddSeries, "mnuAddSeries")
        '
        'Menu_Pages
        '
        Me.Menu_Pages.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuAddPage2})
        Me.Menu_Pages.Name = "Menu_Pages"
        resources.ApplyResources(Me.Menu_Pages, "Menu_Pages")
        '
        'mnuAddPage2
        '
        Me.mnuAddPage2.Name = "mnuAddPage2"
        resources.ApplyResources(Me.mnuAddPage2, "mnuAddPage2")
        '
        'XY_Graphs_Button
        '
        resources.ApplyResources(Me.XY_Graphs_Button, "XY_Graphs_Button")
        Me.XY_Graphs_Button.Name = "XY_Graphs_Button"
        Me.XY_Graphs_Button.UseVisualStyleBackColor = True
        '
        'CB_DrawCycles
        '
        resources.ApplyResources(Me.CB_DrawCycles, "CB_DrawCycles")
        Me.CB_DrawCycles.Name = "CB_DrawCycles"
        Me.CB_DrawCycles.UseVisualStyleBackColor = True
        '
        'SplitContainer1
        '
        resources.ApplyResources(Me.SplitContainer1, "SplitContainer1")
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.TreeView1)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.PropertyGrid1)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label2)
        '
        'TreeView1
        '
        Me.TreeView1.AccessibleRole = System.Windows.Forms.AccessibleRole.Outline
        Me.TreeView1.AllowDrop = True
        Me.TreeView1.BackColor = System.Drawing.SystemColors.Window
        '
        '
        '
        Me.TreeView1.BackgroundStyle.Class = "TreeBorderKey"
        Me.TreeView1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TreeView1.CellEdit = True
        resources.ApplyResources(Me.TreeView1, "TreeView1")
        Me.TreeView1.ImageList = Me.m_NodeImages
        Me.TreeView1.LicenseKey = "YOUR-DOTNETBAR-LICENSE-KEY"
        Me.TreeView1.MultiSelect = True
        Me.TreeView1.MultiSelectRule = DevComponents.AdvTree.eMultiSelectRule.AnyNode
        Me.TreeView1.Name = "TreeView1"
        Me.TreeView1.Nodes.AddRange(New DevComponents.AdvTree.Node() {Me.Node1})
        Me.TreeView1.NodesConnector = Me.NodeConnector1
        Me.TreeView1.NodeStyle = Me.ElementStyle1
        Me.TreeView1.PathSeparator = ";"
        Me.TreeView1.Styles.Add(Me.ElementStyle1)
        '
        'm_NodeImages
        '
        Me.m_NodeImages.ImageStream = CType(resources.GetObject("m_NodeImages.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.m_NodeImages.TransparentColor = System.Drawing.Color.Transparent
        Me.m_NodeImages.Images.SetKeyName(0, "PlainFile.png")
        Me.m_NodeImages.Images.SetKeyName(1, "Graph.png")
        Me.m_NodeImages.Images.SetKeyName(2, "Series.png")
        '
        'Node1
        '
        Me.Node1.Expanded = True
        Me.Node1.Name = "Node1"
        resources.ApplyResources(Me.Node1, "Node1")
        '
        'NodeConnector1
        '
        Me.NodeConnector1.LineColor = System.Drawing.SystemColors.ControlText
        '
        'ElementStyle1
        '
        Me.ElementStyle1.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ElementStyle1.Name = "ElementStyle1"
        Me.ElementStyle1.TextColor = System.Drawing.SystemColors.ControlText
        '
        'PropertyGrid1
        '
        resources.ApplyResources(Me.PropertyGrid1, "PropertyGrid1")
        Me.PropertyGrid1.GridLinesColor = System.Drawing.Color.WhiteSmoke
        Me.PropertyGrid1.HelpType = DevComponents.DotNetBar.ePropertyGridHelpType.SuperTooltip
        Me.PropertyGrid1.Name = "PropertyGrid1"
        Me.PropertyGrid1.PropertySort = DevComponents.DotNetBar.ePropertySort.Categorized
        Me.PropertyGrid1.ToolbarVisible = False
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Name = "Label2"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.ToolsToolStripMenuItem})
        resources.ApplyResources(Me.MenuStrip1, "MenuStrip1")
        Me.MenuStrip1.Name = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuLoadGraphsFile, Me.mnuSaveGraphsFile, Me.mnuSaveGraphsFileAs, Me.mnuCloseGraphsFile, Me.ToolStripSeparator1, Me.mnuSaveGraphData, Me.mnuSaveGraphDataSelectedRange, Me.ToolStripSeparator2, Me.mnuSaveGraphImage, Me.mnuPrintGraphImage})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        resources.ApplyResources(Me.FileToolStripMenuItem, "FileToolStripMenuItem")
        '
        'mnuLoadGraphsFile
        '
        Me.mnuLoadGraphsFile.Name = "mnuLoadGraphsFile"
        resources.ApplyResources(Me.mnuLoadGraphsFile, "mnuLoadGraphsFile")
        '
        'mnuSaveGraphsFile
        '
        Me.mnuSaveGraphsFile.Name = "mnuSaveGraphsFile"
        resources.ApplyResources(Me.mnuSaveGraphsFile, "mnuSaveGraphsFile")
        '
        'mnuSaveGraphsFileAs
        '
        Me.mnuSaveGraphsFileAs.Name = "mnuSaveGraphsFileAs"
        resources.ApplyResources(Me.mnuSaveGraphsFileAs, "mnuSaveGraphsFileAs")
        '
        'mnuCloseGraphsFile
        '
        Me.mnuCloseGraphsFile.Name = "mnuCloseGraphsFile"
        resources.ApplyResources(Me.mnuCloseGraphsFile, "mnuCloseGraphsFile")
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        resources.ApplyResources(Me.ToolStripSeparator1, "ToolStripSeparator1")
        '
        'mnuSaveGraphData
        '
        Me.mnuSaveGraphData.Name = "mnuSaveGraphData"
        resources.ApplyResources(Me.mnuSaveGraphData, "mnuSaveGraphData")
        '
        'mnuSaveGraphDataSelectedRange
        '
        Me.mnuSaveGraphDataSelectedRange.Name = "mnuSaveGraphDataSelectedRange"
        resources.ApplyResources(Me.mnuSaveGraphDataSelectedRange, "mnuSaveGraphDataSelectedRange")
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        resources.ApplyResources(Me.ToolStripSeparator2, "ToolStripSeparator2")
        '
        'mnuSaveGraphImage
        '
        Me.mnuSaveGraphImage.Name = "mnuSaveGraphImage"
        resources.ApplyResources(Me.mnuSaveGraphImage, "mnuSaveGraphImage")
        '
        'mnuPrintGraphImage
        '
        Me.mnuPrintGraphImage.Name = "mnuPrintGraphImage"
        resources.ApplyResources(Me.mnuPrintGraphImage, "mnuPrintGraphImage")
        '
        'ToolsToolStripMenuItem
        '
        Me.ToolsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuClearAllPages, Me.mnuCreateOrExtendNormalRange})
        Me.ToolsToolStripMenuItem.Name = "ToolsToolStripMenuItem"
        resources.ApplyResources(Me.ToolsToolStripMenuItem, "ToolsToolStripMenuItem")
        '
        'mnuClearAllPages
        '
        Me.mnuClearAllPages.Name = "mnuClearAllPages"
        resources.ApplyResources(Me.mnuClearAllPages, "mnuClearAllPages")
        '
        'mnuCreateOrExtendNormalRange
        '
        Me.mnuCreateOrExtendNormalRange.Name = "mnuCreateOrExtendNormalRange"
        resources.ApplyResources(Me.mnuCreateOrExtendNormalRange, "mnuCreateOrExtendNormalRange")
        '
        'Label_RightClick
        '
        resources.ApplyResources(Me.Label_RightClick, "Label_RightClick")
        Me.Label_RightClick.Name = "Label_RightClick"
        '
        'StyleManager1
        '
        Me.StyleManager1.ManagerStyle = DevComponents.DotNetBar.eStyle.Office2007Silver
        Me.StyleManager1.MetroColorParameters = New DevComponents.DotNetBar.Metro.ColorTables.MetroColorGeneratorParameters(System.Drawing.Color.White, System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(154, Byte), Integer)))
        '
        'GraphProperties
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.XY_Graphs_Button)
        Me.Controls.Add(Me.CB_DrawCycles)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.Label_RightClick)
        Me.HelpButton = True
        Me.HelpFile = "UserGraphs"
        Me.KeyPreview = True
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "GraphProperties"
        Me.Menu_Series.ResumeLayout(False)
        Me.Menu_Page.ResumeLayout(False)
        Me.Menu_Graph.ResumeLayout(False)
        Me.Menu_Pages.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        CType(Me.TreeView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PropertyGrid1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label2 As Label
    Friend WithEvents Menu_Series As ContextMenuStrip
    Friend WithEvents OpenFileDialog1 As OpenFileDialog
    Friend WithEvents SaveFileDialog1 As SaveFileDialog
    Friend WithEvents PrintDialog1 As PrintDialog
    Friend WithEvents mnuInsertSeries As ToolStripMenuItem
    Friend WithEvents mnuDeleteSeries As ToolStripMenuItem
    Friend WithEvents MenuStrip1 As MenuStrip
    Friend WithEvents FileToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents mnuLoadGraphsFile As ToolStripMenuItem
    Friend WithEvents mnuSaveGraphsFile As ToolStripMenuItem
    Friend WithEvents mnuSaveGraphsFileAs As ToolStripMenuItem
    Friend WithEvents ToolsToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents mnuClearAllPages As ToolStripMenuItem
    Friend WithEvents mnuCreateOrExtendNormalRange As ToolStripMenuItem
    Friend WithEvents Menu_Page As ContextMenuStrip
    Friend WithEvents mnuInsertPage As ToolStripMenuItem
    Friend WithEvents mnuDeletePage As ToolStripMenuItem
    Friend WithEvents mnuAddGraph As ToolStripMenuItem
    Friend WithEvents Menu_Graph As ContextMenuStrip
    Friend WithEvents mnuInsertGraph As ToolStripMenuItem
    Friend WithEvents mnuDeleteGraph As ToolStripMenuItem
    Friend WithEvents mnuAddSeries As ToolStripMenuItem
    Friend WithEvents mnuSaveGraphImage As ToolStripMenuItem
    Friend WithEvents mnuPrintGraphImage As ToolStripMenuItem
    Friend WithEvents CB_DrawCycles As CheckBox
    Friend WithEvents Label_RightClick As Label
    Friend WithEvents mnuAddPage As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents mnuSaveGraphData As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As ToolStripSeparator
    Friend WithEvents mnuSaveGraphDataSelectedRange As ToolStripMenuItem
    Friend WithEvents Menu_Pages As ContextMenuStrip
    Friend WithEvents mnuAddPage2 As ToolStripMenuItem
    Friend WithEvents SplitContainer1 As SplitContainer
    Friend WithEvents XY_Graphs_Button As Button
    Private WithEvents PropertyGrid1 As DevComponents.DotNetBar.AdvPropertyGrid
    Friend WithEvents StyleManager1 As DevComponents.DotNetBar.StyleManager

    Private WithEvents m_NodeImages As ImageList
    Friend WithEvents mnuCloseGraphsFile As ToolStripMenuItem
    Friend WithEvents TreeView1 As DevComponents.AdvTree.AdvTree
    Friend WithEvents Node1 As DevComponents.AdvTree.Node
    Friend WithEvents NodeConnector1 As DevComponents.AdvTree.NodeConnector
    Friend WithEvents ElementStyle1 As DevComponents.DotNetBar.ElementStyle
End Class
