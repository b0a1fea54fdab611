<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FusionForm
#Region "Windows Form Designer generated code "
    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
        Form_Initialize()
    End Sub
    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Public WithEvents btnClearMRU As System.Windows.Forms.Button
    Public WithEvents btnQuickLoad As System.Windows.Forms.Button
    Public WithEvents cboMRU As System.Windows.Forms.ComboBox
    Public WithEvents fraMRU As System.Windows.Forms.GroupBox
    Public WithEvents btnUnloadObjects As System.Windows.Forms.Button
    Public WithEvents btnLoadObjects As System.Windows.Forms.Button
    Public WithEvents btnPause As System.Windows.Forms.Button
    Public WithEvents btnRun As System.Windows.Forms.Button
    Public BrowserSave As System.Windows.Forms.SaveFileDialog
    Public WithEvents btnSaveSelectedAsGroup As System.Windows.Forms.Button
    Public WithEvents btnSaveAsGroup As System.Windows.Forms.Button
    Public WithEvents btnClearObjects As System.Windows.Forms.Button
    Public WithEvents btnUnselectAllObjects As System.Windows.Forms.Button
    Public WithEvents btnSelectAllObjects As System.Windows.Forms.Button
    Public WithEvents btnMoveObjectDown As System.Windows.Forms.Button
    Public WithEvents btnMoveObjectUp As System.Windows.Forms.Button
    Public WithEvents btnRemoveSelectedObjects As System.Windows.Forms.Button
    Public WithEvents btnAddSelectedFiles As System.Windows.Forms.Button
    Public WithEvents listObjects As System.Windows.Forms.ListBox
    Public WithEvents btnUnselectAllFiles As System.Windows.Forms.Button
    Public WithEvents btnSelectAllFiles As System.Windows.Forms.Button
    Public WithEvents listFiles As System.Windows.Forms.ListBox
    Public WithEvents btnRefreshFiles As System.Windows.Forms.Button
    Public WithEvents fraFileTypes As System.Windows.Forms.GroupBox
    Public WithEvents lblStatus As System.Windows.Forms.Label
#End Region 
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FusionForm))
Me.fraMRU = New System.Windows.Forms.GroupBox
Me.btnClearMRU = New System.Windows.Forms.Button
Me.btnQuickLoad = New System.Windows.Forms.Button
Me.cboMRU = New System.Windows.Forms.ComboBox
Me.btnUnloadObjects = New System.Windows.Forms.Button
Me.btnLoadObjects = New System.Windows.Forms.Button
Me.btnPause = New System.Windows.Forms.Button
Me.btnRun = New System.Windows.Forms.Button
Me.BrowserSave = New System.Windows.Forms.SaveFileDialog
Me.btnSaveSelectedAsGroup = New System.Windows.Forms.Button
Me.btnSaveAsGroup = New System.Windows.Forms.Button
Me.btnClearObjects = New System.Windows.Forms.Button
Me.btnUnselectAllObjects = New System.Windows.Forms.Button
Me.btnSelectAllObjects = New System.Windows.Forms.Button
Me.btnMoveObjectDown = New System.Windows.Forms.Button
Me.btnMoveObjectUp = New System.Windows.Forms.Button
Me.btnRemoveSelectedObjects = New System.Windows.Forms.Button
Me.btnAddSelectedFiles = New System.Windows.Forms.Button
Me.listObjects = New System.Windows.Forms.ListBox
Me.btnUnselectAllFiles = New System.Windows.Forms.Button
Me.btnSelectAllFiles = New System.Windows.Forms.Button
Me.listFiles = New System.Windows.Forms.ListBox
Me.fraFileTypes = New System.Windows.Forms.GroupBox
Me._btnFileType_MARS = New System.Windows.Forms.CheckBox
Me.btnRefreshFiles = New System.Windows.Forms.Button
Me._btnFileType_ZIN = New System.Windows.Forms.CheckBox
Me._btnFileType_PROP = New System.Windows.Forms.CheckBox
Me._btnFileType_PRJ = New System.Windows.Forms.CheckBox
Me.lblStatus = New System.Windows.Forms.Label
Me.fraMRU.SuspendLayout()
Me.fraFileTypes.SuspendLayout()
Me.SuspendLayout()
'
'fraMRU
'
Me.fraMRU.BackColor = System.Drawing.SystemColors.Control
Me.fraMRU.Controls.Add(Me.btnClearMRU)
Me.fraMRU.Controls.Add(Me.btnQuickLoad)
Me.fraMRU.Controls.Add(Me.cboMRU)
resources.ApplyResources(Me.fraMRU, "fraMRU")
Me.fraMRU.ForeColor = System.Drawing.SystemColors.ControlText
Me.fraMRU.Name = "fraMRU"
Me.fraMRU.TabStop = False
'
'btnClearMRU
'
Me.btnClearMRU.BackColor = System.Drawing.SystemColors.Control
Me.btnClearMRU.Cursor = System.Windows.Forms.Cursors.Default
resources.ApplyResources(Me.btnClearMRU, "btnClearMRU")
Me.btnClearMRU.ForeColor = System.Drawing.SystemColors.ControlText
Me.btnClearMRU.Name = "btnClearMRU"
Me.btnClearMRU.UseVisualStyleBackColor = False
'
'btnQuickLoad
'
Me.btnQuickLoad.BackColor = System.Drawing.SystemColors.Control
Me.btnQuickLoad.Cursor = System.Windows.Forms.Cursors.Default
resources.ApplyResources(Me.btnQuickLoad, "btnQuickLoad")
Me.btnQuickLoad.ForeColor = System.Drawing.SystemColors.ControlText
Me.btnQuickLoad.Name = "btnQuickLoad"
Me.btnQuickLoad.UseVisualStyleBackColor = False
'
'cboMRU
'
Me.cboMRU.BackColor = System.Drawing.SystemColors.Window
Me.cboMRU.Cursor = System.Windows.Forms.Cursors.Default
Me.cboMRU.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
resources.ApplyResources(Me.cboMRU, "cboMRU")
Me.cboMRU.ForeColor = System.Drawing.SystemColors.WindowText
Me.cboMRU.Name = "cboMRU"
'
'btnUnloadObjects
'
Me.btnUnloadObjects.BackColor = System.Drawing.SystemColors.Control
Me.btnUnloadObjects.Cursor = System.Windows.Forms.Cursors.Default
resources.ApplyResources(Me.btnUnloadObjects, "btnUnloadObjects")
Me.btnUnloadObjects.ForeColor = System.Drawing.SystemColors.ControlText
Me.btnUnloadObjects.Name = "btnUnloadObjects"
Me.btnUnloadObjects.UseVisualStyleBackColor = False
'
'btnLoadObjects
'
Me.btnLoadObjects.BackColor = System.Drawing.SystemColors.Control
Me.btnLoadObjects.Cursor = System.Windows.Forms.Cursors.Default
resources.ApplyResources(Me.btnLoadObjects, "btnLoadObjects")
Me.btnLoadObjects.ForeColor = System.Drawing.SystemColors.ControlText
Me.btnLoadObjects.Name = "btnLoadObjects"
Me.btnLoadObjects.UseVisualStyleBackColor = False
'
'btnPause
'
Me.btnPause.BackColor = System.Drawing.SystemColors.Control
Me.btnPause.Cursor = System.Windows.Forms.Cursors.Default
resources.ApplyResources(Me.btnPause, "btnPause")
Me.btnPause.ForeColor = System.Drawing.SystemColors.ControlText
Me.btnPause.Name = "btnPause"
Me.btnPause.UseVisualStyleBackColor = False
'
'btnRun
'
Me.btnRun.BackColor = System.Drawing.SystemColors.Control
Me.btnRun.Cursor = System.Windows.Forms.Cursors.Default
resources.ApplyResources(Me.btnRun, "btnRun")
Me.btnRun.ForeColor = System.Drawing.SystemColors.ControlText
Me.btnRun.Name = "btnRun"
Me.btnRun.UseVisualStyleBackColor = False
'
'BrowserSave
'
Me.BrowserSave.RestoreDirectory = True
'
'btnSaveSelectedAsGroup
'
Me.btnSaveSelectedAsGroup.BackColor = System.Drawing.SystemColors.Control
Me.btnSaveSelectedAsGroup.Cursor = System.Windows.Forms.Cursors.Default
resources.ApplyResources(Me.btnSaveSelectedAsGroup, "btnSaveSelectedAsGroup")
Me.btnSaveSelectedAsGroup.ForeColor = System.Drawing.SystemColors.ControlText
Me.btnSaveSelectedAsGroup.Name = "btnSaveSelectedAsGroup"
Me.btnSaveSelectedAsGroup.UseVisualStyleBackColor = False
'
'btnSaveAsGroup
'
Me.btnSaveAsGroup.BackColor = System.Drawing.SystemColors.Control
Me.btnSaveAsGroup.Cursor = System.Windows.Forms.Cursors.Default
resources.ApplyResources(Me.btnSaveAsGroup, "btnSaveAsGroup")
Me.btnSaveAsGroup.ForeColor = System.Drawing.SystemColors.ControlText
Me.btnSaveAsGroup.Name = "btnSaveAsGroup"
Me.btnSaveAsGroup.UseVisualStyleBackColor = False
'
'btnClearObjects
'
Me.btnClearObjects.BackColor = System.Drawing.SystemColors.Control
Me.btnClearObjects.Cursor = System.Windows.Forms.Cursors.Default
resources.ApplyResources(Me.btnClearObjects, "btnClearObjects")
Me.btnClearObjects.ForeColor = System.Drawing.SystemColors.ControlText
Me.btnClearObjects.Name = "btnClearObjects"
Me.btnClearObjects.UseVisualStyleBackColor = False
'
'btnUnselectAllObjects
'
Me.btnUnselectAllObjects.BackColor = System.Drawing.SystemColors.Control
Me.btnUnselectAllObjects.Cursor = System.Windows.Forms.Cursors.Default
resources.ApplyResources(Me.btnUnselectAllObjects, "btnUnselectAllObjects")
Me.btnUnselectAllObjects.ForeColor = System.Drawing.SystemColors.ControlText
Me.btnUnselectAllObjects.Name = "btnUnselectAllObjects"
Me.btnUnselectAllObjects.UseVisualStyleBackColor = False
'
'btnSelectAllObjects
'
Me.btnSelectAllObjects.BackColor = System.Drawing.SystemColors.Control
Me.btnSelectAllObjects.Cursor = System.Windows.Forms.Cursors.Default
resources.ApplyResources(Me.btnSelectAllObjects, "btnSelectAllObjects")
Me.btnSelectAllObjects.ForeColor = System.Drawing.SystemColors.ControlText
Me.btnSelectAllObjects.Name = "btnSelectAllObjects"
Me.btnSelectAllObjects.UseVisualStyleBackColor = False
'
'btnMoveObjectDown
'
Me.btnMoveObjectDown.BackColor = System.Drawing.SystemColors.Control
Me.btnMoveObjectDown.Cursor = System.Windows.Forms.Cursors.Default
resources.ApplyResources(Me.btnMoveObjectDown, "btnMoveObjectDown")
Me.btnMoveObjectDown.ForeColor = System.Drawing.SystemColors.ControlText
Me.btnMoveObjectDown.Name = "btnMoveObjectDown"
Me.btnMoveObjectDown.UseVisualStyleBackColor = False
'
'btnMoveObjectUp
'
Me.btnMoveObjectUp.BackColor = System.Drawing.SystemColors.Control
Me.btnMoveObjectUp.Cursor = System.Windows.Forms.Cursors.Default
resources.ApplyResources(Me.btnMoveObjectUp, "btnMoveObjectUp")
Me.btnMoveObjectUp.ForeColor = System.Drawing.SystemColors.ControlText
Me.btnMoveObjectUp.Name = "btnMoveObjectUp"
Me.btnMoveObjectUp.UseVisualStyleBackColor = False
'
'btnRemoveSelectedObjects
'
Me.btnRemoveSelectedObjects.BackColor = System.Drawing.SystemColors.Control
Me.btnRemoveSelectedObjects.Cursor = System.Windows.Forms.Cursors.Default
resources.ApplyResources(Me.btnRemoveSelectedObjects, "btnRemoveSelectedObjects")
Me.btnRemoveSelectedObjects.ForeColor = System.Drawing.SystemColors.ControlText
Me.btnRemoveSelectedObjects.Name = "btnRemoveSelectedObjects"
Me.btnRemoveSelectedObjects.UseVisualStyleBackColor = False
'
'btnAddSelectedFiles
'
Me.btnAddSelectedFiles.BackColor = System.Drawing.SystemColors.Control
Me.btnAddSelectedFiles.Cursor = System.Windows.Forms.Cursors.Default
resources.ApplyResources(Me.btnAddSelectedFiles, "btnAddSelectedFiles")
Me.btnAddSelectedFiles.ForeColor = System.Drawing.SystemColors.ControlText
Me.btnAddSelectedFiles.Name = "btnAddSelectedFiles"
Me.btnAddSelectedFiles.UseVisualStyleBackColor = False
'
'listObjects
'
Me.listObjects.AllowDrop = True
Me.listObjects.BackColor = System.Drawing.SystemColors.Window
Me.listObjects.Cursor = System.Windows.Forms.Cursors.Default
resources.ApplyResources(Me.listObjects, "listObjects")
Me.listObjects.ForeColor = System.Drawing.SystemColors.WindowText
Me.listObjects.Name = "listObjects"
Me.listObjects.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
'
'btnUnselectAllFiles
'
Me.btnUnselectAllFiles.BackColor = System.Drawing.SystemColors.Control
Me.btnUnselectAllFiles.Cursor = System.Windows.Forms.Cursors.Default
resources.ApplyResources(Me.btnUnselectAllFiles, "btnUnselectAllFiles")
Me.btnUnselectAllFiles.ForeColor = System.Drawing.SystemColors.ControlText
Me.btnUnselectAllFiles.Name = "btnUnselectAllFiles"
Me.btnUnselectAllFiles.UseVisualStyleBackColor = False
'
'btnSelectAllFiles
'
Me.btnSelectAllFiles.BackColor = System.Drawing.SystemColors.Control
Me.btnSelectAllFiles.Cursor = System.Windows.Forms.Cursors.Default
resources.ApplyResources(Me.btnSelectAllFiles, "btnSelectAllFiles")
Me.btnSelectAllFiles.ForeColor = System.Drawing.SystemColors.ControlText
Me.btnSelectAllFiles.Name = "btnSelectAllFiles"
Me.btnSelectAllFiles.UseVisualStyleBackColor = False
'
'listFiles
'
Me.listFiles.BackColor = System.Drawing.SystemColors.Window
Me.listFiles.Cursor = System.Windows.Forms.Cursors.Default
resources.ApplyResources(Me.listFiles, "listFiles")
Me.listFiles.ForeColor = System.Drawing.SystemColors.WindowText
Me.listFiles.FormattingEnabled = True
Me.listFiles.Name = "listFiles"
Me.listFiles.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
'
'fraFileTypes
'
Me.fraFileTypes.BackColor = System.Drawing.SystemColors.Control
Me.fraFileTypes.Controls.Add(Me._btnFileType_MARS)
Me.fraFileTypes.Controls.Add(Me.btnRefreshFiles)
Me.fraFileTypes.Controls.Add(Me._btnFileType_ZIN)
Me.fraFileTypes.Controls.Add(Me._btnFileType_PROP)
Me.fraFileTypes.Controls.Add(Me._btnFileType_PRJ)
resources.ApplyResources(Me.fraFileTypes, "fraFileTypes")
Me.fraFileTypes.ForeColor = System.Drawing.SystemColors.ControlText
Me.fraFileTypes.Name = "fraFileTypes"
Me.fraFileTypes.TabStop = False
'
'_btnFileType_MARS
'
Me._btnFileType_MARS.BackColor = System.Drawing.SystemColors.Control
Me._btnFileType_MARS.Cursor = System.Windows.Forms.Cursors.Default
resources.ApplyResources(Me._btnFileType_MARS, "_btnFileType_MARS")
Me._btnFileType_MARS.ForeColor = System.Drawing.SystemColors.ControlText
Me._btnFileType_MARS.Name = "_btnFileType_MARS"
Me._btnFileType_MARS.UseVisualStyleBackColor = False
'
'btnRefreshFiles
'
Me.btnRefreshFiles.BackColor = System.Drawing.SystemColors.Control
Me.btnRefreshFiles.Cursor = System.Windows.Forms.Cursors.Default
resources.ApplyResources(Me.btnRefreshFiles, "btnRefreshFiles")
Me.btnRefreshFiles.ForeColor = System.Drawing.SystemColors.ControlText
Me.btnRefreshFiles.Name = "btnRefreshFiles"
Me.btnRefreshFiles.UseVisualStyleBackColor = False
'
'_btnFileType_ZIN
'
Me._btnFileType_ZIN.BackColor = System.Drawing.SystemColors.Control
Me._btnFileType_ZIN.Cursor = System.Windows.Forms.Cursors.Default
resources.ApplyResources(Me._btnFileType_ZIN, "_btnFileType_ZIN")
Me._btnFileType_ZIN.ForeColor = System.Drawing.SystemColors.ControlText
Me._btnFileType_ZIN.Name = "_btnFileType_ZIN"
Me._btnFileType_ZIN.UseVisualStyleBackColor = False
'
'_btnFileType_PROP
'
Me._btnFileType_PROP.BackColor = System.Drawing.SystemColors.Control
Me._btnFileType_PROP.Cursor = System.Windows.Forms.Cursors.Default
resources.ApplyResources(Me._btnFileType_PROP, "_btnFileType_PROP")
Me._btnFileType_PROP.ForeColor = System.Drawing.SystemColors.ControlText
Me._btnFileType_PROP.Name = "_btnFileType_PROP"
Me._btnFileType_PROP.UseVisualStyleBackColor = False
'
'_btnFileType_PRJ
'
Me._btnFileType_PRJ.BackColor = System.Drawing.SystemColors.Control
Me._btnFileType_PRJ.Cursor = System.Windows.Forms.Cursors.Default
resources.ApplyResources(Me._btnFileType_PRJ, "_btnFileType_PRJ")
Me._btnFileType_PRJ.ForeColor = System.Drawing.SystemColors.ControlText
Me._btnFileType_PRJ.Name = "_btnFileType_PRJ"
Me._btnFileType_PRJ.UseVisualStyleBackColor = False
'
'lblStatus
'
Me.lblStatus.BackColor = System.Drawing.SystemColors.Control
Me.lblStatus.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
Me.lblStatus.Cursor = System.Windows.Forms.Cursors.Default
resources.ApplyResources(Me.lblStatus, "lblStatus")
Me.lblStatus.ForeColor = System.Drawing.SystemColors.ControlText
Me.lblStatus.Name = "lblStatus"
'
'FusionForm
'
Me.AllowDrop = True
resources.ApplyResources(Me, "$this")
Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
Me.BackColor = System.Drawing.SystemColors.Control
Me.Controls.Add(Me.fraMRU)
Me.Controls.Add(Me.btnUnloadObjects)
Me.Controls.Add(Me.btnLoadObjects)
Me.Controls.Add(Me.btnPause)
Me.Controls.Add(Me.btnRun)
Me.Controls.Add(Me.btnSaveSelectedAsGroup)
Me.Controls.Add(Me.btnSaveAsGroup)
Me.Controls.Add(Me.btnClearObjects)
Me.Controls.Add(Me.btnUnselectAllObjects)
Me.Controls.Add(Me.btnSelectAllObjects)
Me.Controls.Add(Me.btnMoveObjectDown)
Me.Controls.Add(Me.btnMoveObjectUp)
Me.Controls.Add(Me.btnRemoveSelectedObjects)
Me.Controls.Add(Me.btnAddSelectedFiles)
Me.Controls.Add(Me.listObjects)
Me.Controls.Add(Me.btnUnselectAllFiles)
Me.Controls.Add(Me.btnSelectAllFiles)
Me.Controls.Add(Me.listFiles)
Me.Controls.Add(Me.fraFileTypes)
Me.Controls.Add(Me.lblStatus)
Me.Cursor = System.Windows.Forms.Cursors.Default
Me.KeyPreview = True
Me.Name = "FusionForm"
Me.fraMRU.ResumeLayout(False)
Me.fraFileTypes.ResumeLayout(False)
Me.ResumeLayout(False)

End Sub
    Private WithEvents _btnFileType_PRJ As System.Windows.Forms.CheckBox
    Private WithEvents _btnFileType_MARS As System.Windows.Forms.CheckBox
    Private WithEvents _btnFileType_PROP As System.Windows.Forms.CheckBox
    Private WithEvents _btnFileType_ZIN As System.Windows.Forms.CheckBox
End Class
