Imports System.Windows.Forms

Partial Class MainForm
    Inherits SmartForm

    Private WithEvents PitchTrakToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents BattingTrakToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents JumpTrakToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents LiftTrakToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents RunTrakToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents GolfTrakToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents FootTrakToolStripMenuItem As ToolStripMenuItem
    Private WithEvents ManageAdditionalCapturesToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents CyclopsCeilingCalToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents CamTrakRenderingDelayToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents mnuAnalyzeTemplate As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_XYZ_ShowValues As ToolStripMenuItem
    Friend WithEvents CalibrationOriginSnapToPropToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator8 As ToolStripSeparator
    Friend WithEvents ShowGridToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents EnterAGridSizeAndPressEnterToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents GridSizeToolStripTextBox As ToolStripTextBox
    Friend WithEvents mnuNewSession As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator10 As ToolStripSeparator
    Friend WithEvents AsyncDeviceGraphsToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SkyFeedbackToolStripMenuItem As ToolStripMenuItem
    Private WithEvents mnuADDGraphsAddPage As ToolStripMenuItem
    Private WithEvents mnuADDGraphsRemovePage As ToolStripMenuItem
    Private WithEvents mnuADDGraphsEditPage As ToolStripMenuItem
    Friend WithEvents ContextMenuADD As ContextMenuStrip
    Friend WithEvents ToolStripSeparator22 As ToolStripSeparator
    Friend WithEvents ToolStripSeparator24 As ToolStripSeparator
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents ToolStripMenuItem_File_LoadCalibration As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_File_LoadAnalogSetup As ToolStripMenuItem
    Friend WithEvents LoadEventDefinitionsToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents MarkerSetsToolStripMenuItem As ToolStripMenuItem
    Private WithEvents mnuNewMarkerSet As ToolStripMenuItem
    Private WithEvents mnuAddMarkerSet As ToolStripMenuItem
    Private WithEvents mnuRemoveMarkerSet As ToolStripMenuItem
    Private WithEvents mnuReplaceMarkerSet As ToolStripMenuItem
    Private WithEvents mnuSaveMarkerSet As ToolStripMenuItem
    Private WithEvents mnuSaveMarkerSetAs As ToolStripMenuItem
    Private WithEvents mnuSaveAllMarkerSets As ToolStripMenuItem
    Friend WithEvents ImportExportToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ImportLegacyDataToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator23 As ToolStripSeparator
    Friend WithEvents ToolStripMenuItem_File_Export_Htr_file As ToolStripMenuItem
End Class
