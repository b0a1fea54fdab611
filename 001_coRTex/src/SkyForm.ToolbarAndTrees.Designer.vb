Partial Class SkyForm
    Inherits SmartForm

    Friend WithEvents sbr As System.Windows.Forms.StatusBar
    Friend WithEvents BottomToolStripPanel As System.Windows.Forms.ToolStripPanel
    Friend WithEvents TopToolStripPanel As System.Windows.Forms.ToolStripPanel
    Public WithEvents ToolbarMain As System.Windows.Forms.ToolStrip
    Public WithEvents ToolBarMain_NewScript As System.Windows.Forms.ToolStripButton
    Public WithEvents ToolBarMain_OpenScript As System.Windows.Forms.ToolStripButton
    Public WithEvents ToolBarMain_SaveScriptAs As System.Windows.Forms.ToolStripButton
    Public WithEvents ToolBarMain_Run As System.Windows.Forms.ToolStripButton
    Public WithEvents ToolBarMain_Help As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolBarMain_Cancel As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolBarMain_Options As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents OneTouchExecutionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RightToolStripPanel As System.Windows.Forms.ToolStripPanel
    Friend WithEvents LeftToolStripPanel As System.Windows.Forms.ToolStripPanel
    Friend WithEvents ContentPanel As System.Windows.Forms.ToolStripContentPanel
    Friend WithEvents Sky_ToolStripContainer As System.Windows.Forms.ToolStripContainer
    Friend WithEvents lblSkyFunctions As System.Windows.Forms.Label
    Friend WithEvents cbSkyFunctionFilter As System.Windows.Forms.ComboBox
    Friend WithEvents sbLine As System.Windows.Forms.StatusBar
    Friend WithEvents sbColumn As System.Windows.Forms.StatusBar
    Friend WithEvents ToolBarMain_CopyPerProject As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents tsLblLocalSkyScripts As System.Windows.Forms.ToolStripLabel
    Friend WithEvents tsBtnExploreLocal As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsLblGlobal As System.Windows.Forms.ToolStripLabel
    Friend WithEvents tsBtnExploreGlobal As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsLblNetwork As System.Windows.Forms.ToolStripLabel
    Friend WithEvents tsBtnExploreNetwork As System.Windows.Forms.ToolStripButton
    Friend WithEvents FileSystemWatcher_Local As System.IO.FileSystemWatcher
    Friend WithEvents FileSystemWatcher_Global As System.IO.FileSystemWatcher
    Friend WithEvents FileSystemWatcher_Network As System.IO.FileSystemWatcher
    Public WithEvents ToolBarMain_SaveScript As System.Windows.Forms.ToolStripButton
    Private WithEvents statusPanel As System.Windows.Forms.Panel
    Friend WithEvents TreeViewSkyFunctions As System.Windows.Forms.TreeView
    Friend WithEvents SkyFilesTreeView As TreeView
    Friend WithEvents SkyFilesGlobalTreeView As TreeView
    Friend WithEvents SkyFilesNetworkTreeView As TreeView
    Friend WithEvents ScriptTreeContextMenu As ContextMenuStrip
    Friend WithEvents CopyToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents PasteToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents DeleteToolStripMenuItem As ToolStripMenuItem
End Class
