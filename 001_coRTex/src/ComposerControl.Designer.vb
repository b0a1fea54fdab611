<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ComposerControl
    Inherits MyUserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Public WithEvents Toolbar1 As System.Windows.Forms.ToolStrip
    Friend WithEvents mnuCreate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDelete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuRename As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSetToPane As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSep1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuTestImportFromCurrentSession As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuTestCreateItems As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuTreePopup As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuNewGraph As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuNewRegion As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAddToGraph As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSubObjectPopup As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCreateSlide As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDeleteSlide As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents sep08 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuMoveUp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMoveDown As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSlideViewPopup As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFloatWindow As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuUserControlPopup As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextMenuSlideView As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents TabImageList As System.Windows.Forms.ImageList
    Private WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabThumbnails As System.Windows.Forms.TabPage
    Friend WithEvents TabDetails As System.Windows.Forms.TabPage
    Private WithEvents TreeView1 As System.Windows.Forms.TreeView
    Private WithEvents SavePresDialog As System.Windows.Forms.SaveFileDialog
    Private WithEvents FolderDialog As System.Windows.Forms.FolderBrowserDialog
    Private WithEvents OpenPresDialog As System.Windows.Forms.OpenFileDialog
    Private WithEvents SlideView1 As SlideView
    Private WithEvents menuAddFiles As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents menuNewSlide As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents menuRemoveSlide As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents menuMoveUp As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents menuMoveDown As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents menuUpdateSlide As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents menuRemoveFile As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents FileImport As System.Windows.Forms.OpenFileDialog
    Private WithEvents TreeViewImageList As System.Windows.Forms.ImageList
    Private WithEvents menuInclude As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents menuExclude As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents NewButton As System.Windows.Forms.ToolStripButton
    Private WithEvents OpenButton As System.Windows.Forms.ToolStripButton
    Private WithEvents SaveAsButton As System.Windows.Forms.ToolStripButton
    Private WithEvents PreviewButton As System.Windows.Forms.ToolStripButton
    Private WithEvents PackAndGoButton As System.Windows.Forms.ToolStripButton
    Private WithEvents SaveButton As System.Windows.Forms.ToolStripButton
    Private WithEvents Panel1 As System.Windows.Forms.Panel
    Private WithEvents PresLabel As System.Windows.Forms.Label
    Private WithEvents PresToolTip As System.Windows.Forms.ToolTip
    Private WithEvents SaveZipDialog As System.Windows.Forms.SaveFileDialog
    Private WithEvents menuLoadSlide As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents NewSlideButton As System.Windows.Forms.ToolStripButton
    Private WithEvents UpdateSlideButton As System.Windows.Forms.ToolStripButton
    Private WithEvents RemoveSlideButton As System.Windows.Forms.ToolStripButton
    Private WithEvents AuthoringPanel As System.Windows.Forms.TableLayoutPanel
    Private WithEvents BrowserPanel As System.Windows.Forms.Panel

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ComposerControl))
        Me.OpenPresDialog = New System.Windows.Forms.OpenFileDialog()
        Me.SavePresDialog = New System.Windows.Forms.SaveFileDialog()
        Me.Toolbar1 = New System.Windows.Forms.ToolStrip()
        Me.NewButton = New System.Windows.Forms.ToolStripButton()
        Me.OpenButton = New System.Windows.Forms.ToolStripButton()
        Me.SaveButton = New System.Windows.Forms.ToolStripButton()
        Me.SaveAsButton = New System.Windows.Forms.ToolStripButton()
        Me.PackAndGoButton = New System.Windows.Forms.ToolStripButton()
        Me.PreviewButton = New System.Windows.Forms.ToolStripButton()
        Me.NewSlideButton = New System.Windows.Forms.ToolStripButton()
        Me.UpdateSlideButton = New System.Windows.Forms.ToolStripButton()
        Me.RemoveSlideButton = New System.Windows.Forms.ToolStripButton()
        Me.mnuTreePopup = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCreate = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDelete = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuRename = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSetToPane = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuTestImportFromCurrentSession = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTestCreateItems = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSubObjectPopup = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuNewGraph = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuNewRegion = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAddToGraph = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSlideViewPopup = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCreateSlide = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDeleteSlide = New System.Windows.Forms.ToolStripMenuItem()
        Me.sep08 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuMoveUp = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMoveDown = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuUserControlPopup = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFloatWindow = New System.Windows.Forms.ToolStripMenuItem()
        Me.TreeViewImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.ContextMenuSlideView = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.menuNewSlide = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuLoadSlide = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuUpdateSlide = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuRemoveSlide = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.menuMoveUp = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuMoveDown = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuInclude = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuExclude = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.menuAddFiles = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuRemoveFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.PresLabel = New System.Windows.Forms.Label()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabDetails = New System.Windows.Forms.TabPage()
        Me.TreeView1 = New System.Windows.Forms.TreeView()
        Me.TabThumbnails = New System.Windows.Forms.TabPage()
        Me.SlideView1 = New coRTex.SlideView()
        Me.TabImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.BrowserPanel = New System.Windows.Forms.Panel()
        Me.FolderDialog = New System.Windows.Forms.FolderBrowserDialog()
        Me.FileImport = New System.Windows.Forms.OpenFileDialog()
        Me.PresToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.SaveZipDialog = New System.Windows.Forms.SaveFileDialog()
        Me.AuthoringPanel = New System.Windows.Forms.TableLayoutPanel()
        Me.Toolbar1.SuspendLayout()
        Me.ContextMenuSlideView.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabDetails.SuspendLayout()
        Me.TabThumbnails.SuspendLayout()
        Me.AuthoringPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'OpenPresDialog
        '
        Me.OpenPresDialog.DefaultExt = "xml"
        resources.ApplyResources(Me.OpenPresDialog, "OpenPresDialog")
        Me.OpenPresDialog.RestoreDirectory = True
        '
        'SavePresDialog
        '
        Me.SavePresDialog.DefaultExt = "xml"
        resources.ApplyResources(Me.SavePresDialog, "SavePresDialog")
        Me.SavePresDialog.RestoreDirectory = True
        '
        'Toolbar1
        '
        Me.Toolbar1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.Toolbar1.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.Toolbar1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewButton, Me.OpenButton, Me.SaveButton, Me.SaveAsButton, Me.PackAndGoButton, Me.PreviewButton, Me.NewSlideButton, Me.UpdateSlideButton, Me.RemoveSlideButton})
        Me.Toolbar1.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.Flow
        resources.ApplyResources(Me.Toolbar1, "Toolbar1")
        Me.Toolbar1.Name = "Toolbar1"
        Me.Toolbar1.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        '
        'NewButton
        '
        Me.NewButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.NewButton, "NewButton")
        Me.NewButton.Name = "NewButton"
        '
        'OpenButton
        '
        Me.OpenButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.OpenButton.Image = My.Resources.Resources.open
        resources.ApplyResources(Me.OpenButton, "OpenButton")
        Me.OpenButton.Name = "OpenButton"
        '
        'SaveButton
        '
        Me.SaveButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.SaveButton.Image = My.Resources.Resources.save_floppy
        resources.ApplyResources(Me.SaveButton, "SaveButton")
        Me.SaveButton.Name = "SaveButton"
        '
        'SaveAsButton
        '
        Me.SaveAsButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.SaveAsButton.Image = My.Resources.Resources.saveas_floppy
        resources.ApplyResources(Me.SaveAsButton, "SaveAsButton")
        Me.SaveAsButton.Name = "SaveAsButton"
        '
        'PackAndGoButton
        '
        Me.PackAndGoButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.PackAndGoButton, "PackAndGoButton")
        Me.PackAndGoButton.Name = "PackAndGoButton"
        '
        'PreviewButton
        '
        Me.PreviewButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.PreviewButton, "PreviewButton")
        Me.PreviewButton.Name = "PreviewButton"
        '
        'NewSlideButton
        '
        Me.NewSlideButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.NewSlideButton.Image = My.Resources.Resources.SB_New
        resources.ApplyResources(Me.NewSlideButton, "NewSlideButton")
        Me.NewSlideButton.Name = "NewSlideButton"
        '
        'UpdateSlideButton
        '
        Me.UpdateSlideButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.UpdateSlideButton.Image = My.Resources.Resources.CycleOrange
        resources.ApplyResources(Me.UpdateSlideButton, "UpdateSlideButton")
        Me.UpdateSlideButton.Name = "UpdateSlideButton"
        '
        'RemoveSlideButton
        '
        Me.RemoveSlideButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.RemoveSlideButton.Image = My.Resources.Resources.SB_Remove
        resources.ApplyResources(Me.RemoveSlideButton, "RemoveSlideButton")
        Me.RemoveSlideButton.Name = "RemoveSlideButton"
        '
        'mnuTreePopup
        '
        Me.mnuTreePopup.Name = "mnuTreePopup"
        resources.ApplyResources(Me.mnuTreePopup, "mnuTreePopup")
        '
        'mnuCreate
        '
        resources.ApplyResources(Me.mnuCreate, "mnuCreate")
        Me.mnuCreate.Name = "mnuCreate"
        '
        'mnuDelete
        '
        resources.ApplyResources(Me.mnuDelete, "mnuDelete")
        Me.mnuDelete.Name = "mnuDelete"
        '
        'mnuRename
        '
        resources.ApplyResources(Me.mnuRename, "mnuRename")
        Me.mnuRename.Name = "mnuRename"
        '
        'mnuSetToPane
        '
        resources.ApplyResources(Me.mnuSetToPane, "mnuSetToPane")
        Me.mnuSetToPane.Name = "mnuSetToPane"
        '
        'mnuSep1
        '
        Me.mnuSep1.Name = "mnuSep1"
        resources.ApplyResources(Me.mnuSep1, "mnuSep1")
        '
        'mnuTestImportFromCurrentSession
        '
        Me.mnuTestImportFromCurrentSession.Name = "mnuTestImportFromCurrentSession"
        resources.ApplyResources(Me.mnuTestImportFromCurrentSession, "mnuTestImportFromCurrentSession")
        '
        'mnuTestCreateItems
        '
        Me.mnuTestCreateItems.Name = "mnuTestCreateItems"
        resources.ApplyResources(Me.mnuTestCreateItems, "mnuTestCreateItems")
        '
        'mnuSubObjectPopup
        '
        Me.mnuSubObjectPopup.Name = "mnuSubObjectPopup"
        resources.ApplyResources(Me.mnuSubObjectPopup, "mnuSubObjectPopup")
        '
        'mnuNewGraph
        '
        Me.mnuNewGraph.Name = "mnuNewGraph"
        resources.ApplyResources(Me.mnuNewGraph, "mnuNewGraph")
        '
        'mnuNewRegion
        '
        Me.mnuNewRegion.Name = "mnuNewRegion"
        resources.ApplyResources(Me.mnuNewRegion, "mnuNewRegion")
        '
        'mnuAddToGraph
        '
        Me.mnuAddToGraph.Name = "mnuAddToGraph"
        resources.ApplyResources(Me.mnuAddToGraph, "mnuAddToGraph")
        '
        'mnuSlideViewPopup
        '
        Me.mnuSlideViewPopup.Name = "mnuSlideViewPopup"
        resources.ApplyResources(Me.mnuSlideViewPopup, "mnuSlideViewPopup")
        '
        'mnuCreateSlide
        '
        Me.mnuCreateSlide.Name = "mnuCreateSlide"
        resources.ApplyResources(Me.mnuCreateSlide, "mnuCreateSlide")
        '
        'mnuDeleteSlide
        '
        Me.mnuDeleteSlide.Name = "mnuDeleteSlide"
        resources.ApplyResources(Me.mnuDeleteSlide, "mnuDeleteSlide")
        '
        'sep08
        '
        Me.sep08.Name = "sep08"
        resources.ApplyResources(Me.sep08, "sep08")
        '
        'mnuMoveUp
        '
        Me.mnuMoveUp.Name = "mnuMoveUp"
        resources.ApplyResources(Me.mnuMoveUp, "mnuMoveUp")
        '
        'mnuMoveDown
        '
        Me.mnuMoveDown.Name = "mnuMoveDown"
        resources.ApplyResources(Me.mnuMoveDown, "mnuMoveDown")
        '
        'mnuUserControlPopup
        '
        Me.mnuUserControlPopup.Name = "mnuUserControlPopup"
        resources.ApplyResources(Me.mnuUserControlPopup, "mnuUserControlPopup")
        '
        'mnuFloatWindow
        '
        Me.mnuFloatWindow.Name = "mnuFloatWindow"
        resources.ApplyResources(Me.mnuFloatWindow, "mnuFloatWindow")
        '
        'TreeViewImageList
        '
        Me.TreeViewImageList.ImageStream = CType(resources.GetObject("TreeViewImageList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.TreeViewImageList.TransparentColor = System.Drawing.Color.Transparent
        Me.TreeViewImageList.Images.SetKeyName(0, "ball_red.png")
        Me.TreeViewImageList.Images.SetKeyName(1, "ball_green.png")
        Me.TreeViewImageList.Images.SetKeyName(2, "PlainFile.png")
        Me.TreeViewImageList.Images.SetKeyName(3, "HtmlFile.png")
        Me.TreeViewImageList.Images.SetKeyName(4, "StickyFile.png")
        Me.TreeViewImageList.Images.SetKeyName(5, "DataView.png")
        Me.TreeViewImageList.Images.SetKeyName(6, "Database.png")
        Me.TreeViewImageList.Images.SetKeyName(7, "MultiPlainFile.png")
        '
        'ContextMenuSlideView
        '
        Me.ContextMenuSlideView.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menuNewSlide, Me.menuLoadSlide, Me.menuUpdateSlide, Me.menuRemoveSlide, Me.ToolStripSeparator3, Me.menuMoveUp, Me.menuMoveDown, Me.menuInclude, Me.menuExclude, Me.ToolStripSeparator2, Me.menuAddFiles, Me.menuRemoveFile})
        Me.ContextMenuSlideView.Name = "ContextMenuTreeView"
        resources.ApplyResources(Me.ContextMenuSlideView, "ContextMenuSlideView")
        '
        'menuNewSlide
        '
        Me.menuNewSlide.Image = My.Resources.Resources.SB_New
        Me.menuNewSlide.Name = "menuNewSlide"
        resources.ApplyResources(Me.menuNewSlide, "menuNewSlide")
        '
        'menuLoadSlide
        '
        Me.menuLoadSlide.Image = My.Resources.Resources.open
        Me.menuLoadSlide.Name = "menuLoadSlide"
        resources.ApplyResources(Me.menuLoadSlide, "menuLoadSlide")
        '
        'menuUpdateSlide
        '
        Me.menuUpdateSlide.Image = My.Resources.Resources.CycleOrange
        Me.menuUpdateSlide.Name = "menuUpdateSlide"
        resources.ApplyResources(Me.menuUpdateSlide, "menuUpdateSlide")
        '
        'menuRemoveSlide
        '
        Me.menuRemoveSlide.Image = My.Resources.Resources.SB_Remove
        Me.menuRemoveSlide.Name = "menuRemoveSlide"
        resources.ApplyResources(Me.menuRemoveSlide, "menuRemoveSlide")
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        resources.ApplyResources(Me.ToolStripSeparator3, "ToolStripSeparator3")
        '
        'menuMoveUp
        '
        Me.menuMoveUp.Image = My.Resources.Resources.SB_MoveUp
        Me.menuMoveUp.Name = "menuMoveUp"
        resources.ApplyResources(Me.menuMoveUp, "menuMoveUp")
        '
        'menuMoveDown
        '
        Me.menuMoveDown.Image = My.Resources.Resources.SB_MoveDown
        Me.menuMoveDown.Name = "menuMoveDown"
        resources.ApplyResources(Me.menuMoveDown, "menuMoveDown")
        '
        'menuInclude
        '
        Me.menuInclude.Image = My.Resources.Resources.ball_green
        Me.menuInclude.Name = "menuInclude"
        resources.ApplyResources(Me.menuInclude, "menuInclude")
        '
        'menuExclude
        '
        Me.menuExclude.Image = My.Resources.Resources.ball_red
        Me.menuExclude.Name = "menuExclude"
        resources.ApplyResources(Me.menuExclude, "menuExclude")
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        resources.ApplyResources(Me.ToolStripSeparator2, "ToolStripSeparator2")
        '
        'menuAddFiles
        '
        Me.menuAddFiles.Image = My.Resources.Resources.AddFile
        Me.menuAddFiles.Name = "menuAddFiles"
        resources.ApplyResources(Me.menuAddFiles, "menuAddFiles")
        '
        'menuRemoveFile
        '
        Me.menuRemoveFile.Image = My.Resources.Resources.DeleteFile
        Me.menuRemoveFile.Name = "menuRemoveFile"
        resources.ApplyResources(Me.menuRemoveFile, "menuRemoveFile")
        '
        'Panel1
        '
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.PresLabel)
        Me.Panel1.Name = "Panel1"
        '
        'PresLabel
        '
        resources.ApplyResources(Me.PresLabel, "PresLabel")
        Me.PresLabel.Name = "PresLabel"
        '
        'TabControl1
        '
        resources.ApplyResources(Me.TabControl1, "TabControl1")
        Me.TabControl1.Controls.Add(Me.TabDetails)
        Me.TabControl1.Controls.Add(Me.TabThumbnails)
        Me.TabControl1.ImageList = Me.TabImageList
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        '
        'TabDetails
        '
        Me.TabDetails.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TabDetails.Controls.Add(Me.TreeView1)
        resources.ApplyResources(Me.TabDetails, "TabDetails")
        Me.TabDetails.Name = "TabDetails"
        Me.TabDetails.UseVisualStyleBackColor = True
        '
        'TreeView1
        '
        Me.TreeView1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TreeView1.ContextMenuStrip = Me.ContextMenuSlideView
        resources.ApplyResources(Me.TreeView1, "TreeView1")
        Me.TreeView1.HideSelection = False
        Me.TreeView1.ImageList = Me.TreeViewImageList
        Me.TreeView1.LabelEdit = True
        Me.TreeView1.Name = "TreeView1"
        '
        'TabThumbnails
        '
        Me.TabThumbnails.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TabThumbnails.Controls.Add(Me.SlideView1)
        resources.ApplyResources(Me.TabThumbnails, "TabThumbnails")
        Me.TabThumbnails.Name = "TabThumbnails"
        Me.TabThumbnails.UseVisualStyleBackColor = True
        '
        'SlideView1
        '
        Me.SlideView1.BackColor = System.Drawing.SystemColors.Control
        Me.SlideView1.ContextMenuStrip = Me.ContextMenuSlideView
        resources.ApplyResources(Me.SlideView1, "SlideView1")
        Me.SlideView1.Name = "SlideView1"
        '
        'TabImageList
        '
        Me.TabImageList.ImageStream = CType(resources.GetObject("TabImageList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.TabImageList.TransparentColor = System.Drawing.Color.Transparent
        Me.TabImageList.Images.SetKeyName(0, "ball_green.png")
        Me.TabImageList.Images.SetKeyName(1, "Tab-Slides.png")
        '
        'BrowserPanel
        '
        resources.ApplyResources(Me.BrowserPanel, "BrowserPanel")
        Me.BrowserPanel.Name = "BrowserPanel"
        '
        'FileImport
        '
        Me.FileImport.FileName = "*.*"
        resources.ApplyResources(Me.FileImport, "FileImport")
        Me.FileImport.Multiselect = True
        Me.FileImport.RestoreDirectory = True
        '
        'PresToolTip
        '
        Me.PresToolTip.AutoPopDelay = 5000
        Me.PresToolTip.InitialDelay = 500
        Me.PresToolTip.ReshowDelay = 100
        '
        'SaveZipDialog
        '
        Me.SaveZipDialog.DefaultExt = "zip"
        resources.ApplyResources(Me.SaveZipDialog, "SaveZipDialog")
        Me.SaveZipDialog.RestoreDirectory = True
        '
        'AuthoringPanel
        '
        resources.ApplyResources(Me.AuthoringPanel, "AuthoringPanel")
        Me.AuthoringPanel.Controls.Add(Me.Toolbar1, 0, 0)
        Me.AuthoringPanel.Controls.Add(Me.TabControl1, 0, 2)
        Me.AuthoringPanel.Controls.Add(Me.Panel1, 0, 1)
        Me.AuthoringPanel.Name = "AuthoringPanel"
        '
        'ComposerControl
        '
        Me.Controls.Add(Me.AuthoringPanel)
        Me.Controls.Add(Me.BrowserPanel)
        resources.ApplyResources(Me, "$this")
        Me.Name = "ComposerControl"
        Me.Toolbar1.ResumeLayout(False)
        Me.Toolbar1.PerformLayout()
        Me.ContextMenuSlideView.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabDetails.ResumeLayout(False)
        Me.TabThumbnails.ResumeLayout(False)
        Me.AuthoringPanel.ResumeLayout(False)
        Me.AuthoringPanel.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
