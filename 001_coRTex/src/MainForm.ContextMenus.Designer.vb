Partial Class MainForm
    Inherits SmartForm

    Friend WithEvents ToolStripMenuItem_TwoD_AutoMask As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_TwoD_SoftwareMasksOnly As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_TwoD_ShowRawData As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_TwoD_ShowRawCentroids As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_TwoD_ShowCorrectedCentroids As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_TwoD_ShowNames As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_TwoD_ShowNumbers As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_TwoD_ShowVolumeFloor As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator19 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator20 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ContextMenuStrip_XYZ As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolStripMenuItem_XYZ_ZoomFramesIn As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_XYZ_ZoomFramesOut As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_XYZ_UnZoomAmplitude As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_XYZ_AutoScale As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_XYZ_UniformScale As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator21 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem_XYZ_ShowResiduals As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripProgressBar As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents ContextMenuStripVideo As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolStripMenuItem_Video_AdjustFrameOffset As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_Tools_MassModelEditor As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextMenuKinetics As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnuSkeletonGraphs_ShowValues As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSkeletonGraphs_UniformScale As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents ToolStripMenuItem_TwoD_ShowGreyscaleImage As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MakeSlideToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SettingsToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ContextMenuStripStatusBar As ContextMenuStrip
    Private WithEvents ToolStripMenuItemStatusBarEnabled As ToolStripMenuItem
    Private WithEvents ToolStripMenuItemViewStatusBarHistory As ToolStripMenuItem
    Friend WithEvents mnuUserGraphs As ContextMenuStrip
    Friend WithEvents mnuUserGraphs_Settings As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_Tools_HotKeys As ToolStripMenuItem
    Private WithEvents ToolStripMenuItem_DataViews_DocView As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_DataViews_WebView As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_DataViews_EmptyView As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_DataViews_SolverStats As ToolStripMenuItem
End Class
