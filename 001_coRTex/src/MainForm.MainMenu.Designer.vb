Partial Class MainForm
    Inherits SmartForm

    Friend WithEvents MenuStripMainForm As System.Windows.Forms.MenuStrip
    Friend WithEvents DialogOpen As System.Windows.Forms.OpenFileDialog
    Friend WithEvents DialogSave As System.Windows.Forms.SaveFileDialog
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Timer1 As System.Timers.Timer
    Friend WithEvents ContextMenuStripPostEdit As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolStripMenuItem_PostEdit_Show As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem_PostEdit_QuickID As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents LayoutsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_Layouts_Pane As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1_Layouts_Panes_Top_Bottom As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_Layouts_Panes_Left_Right As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DataViewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_Layouts_Split_Top As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_Layouts_PanesSplitBottom As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_Layout_Panes_Split_Left As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_Layouts_PanesSplitRight As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_Layouts_4Panes As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_Layouts_Toggle_One_Pane As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_DataViews_3D_Display As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_DataViews_XYZGraph As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_DataViews_SkeletonGraphs As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_DataViews_AnalogDisplay As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_DataViews_AnalysisGraphs As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_DataViews_PresentationGraphs As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_Tools_TimeLines As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_Tools_VirtualMarkerDefinitions As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_Tools_NewSubject As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_Tools_ForcePlateForces As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_Tools_Colors As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_Tools_Misc As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_Help_AboutMACFS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_Help_Mouse As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_File_Exit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripContainer1 As System.Windows.Forms.ToolStripContainer
End Class
