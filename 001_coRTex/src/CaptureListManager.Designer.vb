<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class CaptureListManager
    Inherits SmartForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CaptureListManager))
        Me.MarkerSetList = New System.Windows.Forms.ListView()
        Me.CaptureList = New System.Windows.Forms.TreeView()
        Me.AvailableLabel = New System.Windows.Forms.Label()
        Me.UpdateCaptureButton = New System.Windows.Forms.Button()
        Me.CaptureNameInput = New System.Windows.Forms.TextBox()
        Me.CaptureNameLabel = New System.Windows.Forms.Label()
        Me.CaltureListLabel = New System.Windows.Forms.Label()
        Me.ToolBar = New System.Windows.Forms.ToolStrip()
        Me.NewCaptureListButton = New System.Windows.Forms.ToolStripButton()
        Me.LoadCaptureListButton = New System.Windows.Forms.ToolStripButton()
        Me.SaveCaptureListButton = New System.Windows.Forms.ToolStripButton()
        Me.SaveCaptureListAsButton = New System.Windows.Forms.ToolStripButton()
        Me.RefreshButton = New System.Windows.Forms.ToolStripButton()
        Me.FileSaver = New System.Windows.Forms.SaveFileDialog()
        Me.FileOpener = New System.Windows.Forms.OpenFileDialog()
        Me.AddCaptureButton = New System.Windows.Forms.Button()
        Me.LoadCaptureButton = New System.Windows.Forms.Button()
        Me.NextCaptureButton = New System.Windows.Forms.Button()
        Me.RemoveCaptureButton = New System.Windows.Forms.Button()
        Me.PrevCaptureButton = New System.Windows.Forms.Button()
        Me.ToolBar.SuspendLayout()
        Me.SuspendLayout()
        '
        'MarkerSetList
        '
        resources.ApplyResources(Me.MarkerSetList, "MarkerSetList")
        Me.MarkerSetList.CheckBoxes = True
        Me.MarkerSetList.Name = "MarkerSetList"
        Me.MarkerSetList.UseCompatibleStateImageBehavior = False
        Me.MarkerSetList.View = System.Windows.Forms.View.List
        '
        'CaptureList
        '
        resources.ApplyResources(Me.CaptureList, "CaptureList")
        Me.CaptureList.HideSelection = False
        Me.CaptureList.Name = "CaptureList"
        '
        'AvailableLabel
        '
        resources.ApplyResources(Me.AvailableLabel, "AvailableLabel")
        Me.AvailableLabel.Name = "AvailableLabel"
        '
        'UpdateCaptureButton
        '
        resources.ApplyResources(Me.UpdateCaptureButton, "UpdateCaptureButton")
        Me.UpdateCaptureButton.Name = "UpdateCaptureButton"
        Me.UpdateCaptureButton.UseVisualStyleBackColor = True
        '
        'CaptureNameInput
        '
        resources.ApplyResources(Me.CaptureNameInput, "CaptureNameInput")
        Me.CaptureNameInput.Name = "CaptureNameInput"
        '
        'CaptureNameLabel
        '
        resources.ApplyResources(Me.CaptureNameLabel, "CaptureNameLabel")
        Me.CaptureNameLabel.Name = "CaptureNameLabel"
        '
        'CaltureListLabel
        '
        resources.ApplyResources(Me.CaltureListLabel, "CaltureListLabel")
        Me.CaltureListLabel.Name = "CaltureListLabel"
        '
        'ToolBar
        '
        Me.ToolBar.AllowMerge = False
        Me.ToolBar.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolBar.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.ToolBar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewCaptureListButton, Me.LoadCaptureListButton, Me.SaveCaptureListButton, Me.SaveCaptureListAsButton, Me.RefreshButton})
        resources.ApplyResources(Me.ToolBar, "ToolBar")
        Me.ToolBar.Name = "ToolBar"
        Me.ToolBar.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.ToolBar.ShowItemToolTips = False
        Me.ToolBar.Stretch = True
        '
        'NewCaptureListButton
        '
        Me.NewCaptureListButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.NewCaptureListButton.Image = My.Resources.Resources._New
        resources.ApplyResources(Me.NewCaptureListButton, "NewCaptureListButton")
        Me.NewCaptureListButton.Name = "NewCaptureListButton"
        '
        'LoadCaptureListButton
        '
        Me.LoadCaptureListButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.LoadCaptureListButton.Image = My.Resources.Resources.open
        resources.ApplyResources(Me.LoadCaptureListButton, "LoadCaptureListButton")
        Me.LoadCaptureListButton.Name = "LoadCaptureListButton"
        '
        'SaveCaptureListButton
        '
        Me.SaveCaptureListButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.SaveCaptureListButton.Image = My.Resources.Resources.save_floppy
        resources.ApplyResources(Me.SaveCaptureListButton, "SaveCaptureListButton")
        Me.SaveCaptureListButton.Name = "SaveCaptureListButton"
        '
        'SaveCaptureListAsButton
        '
        Me.SaveCaptureListAsButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.SaveCaptureListAsButton.Image = My.Resources.Resources.saveas_floppy
        resources.ApplyResources(Me.SaveCaptureListAsButton, "SaveCaptureListAsButton")
        Me.SaveCaptureListAsButton.Name = "SaveCaptureListAsButton"
        '
        'RefreshButton
        '
        Me.RefreshButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.RefreshButton.Image = My.Resources.Resources.RefreshDoc
        resources.ApplyResources(Me.RefreshButton, "RefreshButton")
        Me.RefreshButton.Name = "RefreshButton"
        '
        'FileSaver
        '
        Me.FileSaver.DefaultExt = "clist"
        resources.ApplyResources(Me.FileSaver, "FileSaver")
        Me.FileSaver.InitialDirectory = "CurDir()"
        Me.FileSaver.RestoreDirectory = True
        '
        'FileOpener
        '
        resources.ApplyResources(Me.FileOpener, "FileOpener")
        Me.FileOpener.InitialDirectory = "CurDir()"
        Me.FileOpener.RestoreDirectory = True
        '
        'AddCaptureButton
        '
        resources.ApplyResources(Me.AddCaptureButton, "AddCaptureButton")
        Me.AddCaptureButton.Name = "AddCaptureButton"
        Me.AddCaptureButton.UseVisualStyleBackColor = True
        '
        'LoadCaptureButton
        '
        resources.ApplyResources(Me.LoadCaptureButton, "LoadCaptureButton")
        Me.LoadCaptureButton.Image = My.Resources.Resources.open
        Me.LoadCaptureButton.Name = "LoadCaptureButton"
        Me.LoadCaptureButton.UseVisualStyleBackColor = True
        '
        'NextCaptureButton
        '
        resources.ApplyResources(Me.NextCaptureButton, "NextCaptureButton")
        Me.NextCaptureButton.Image = My.Resources.Resources.SB_MoveDown
        Me.NextCaptureButton.Name = "NextCaptureButton"
        Me.NextCaptureButton.UseVisualStyleBackColor = True
        '
        'RemoveCaptureButton
        '
        resources.ApplyResources(Me.RemoveCaptureButton, "RemoveCaptureButton")
        Me.RemoveCaptureButton.Image = My.Resources.Resources.SB_Remove
        Me.RemoveCaptureButton.Name = "RemoveCaptureButton"
        Me.RemoveCaptureButton.UseVisualStyleBackColor = True
        '
        'PrevCaptureButton
        '
        resources.ApplyResources(Me.PrevCaptureButton, "PrevCaptureButton")
        Me.PrevCaptureButton.Image = My.Resources.Resources.SB_MoveUp
        Me.PrevCaptureButton.Name = "PrevCaptureButton"
        Me.PrevCaptureButton.UseVisualStyleBackColor = True
        '
        'CaptureListManager
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.AddCaptureButton)
        Me.Controls.Add(Me.ToolBar)
        Me.Controls.Add(Me.LoadCaptureButton)
        Me.Controls.Add(Me.NextCaptureButton)
        Me.Controls.Add(Me.RemoveCaptureButton)
        Me.Controls.Add(Me.PrevCaptureButton)
        Me.Controls.Add(Me.CaltureListLabel)
        Me.Controls.Add(Me.CaptureNameLabel)
        Me.Controls.Add(Me.CaptureNameInput)
        Me.Controls.Add(Me.UpdateCaptureButton)
        Me.Controls.Add(Me.AvailableLabel)
        Me.Controls.Add(Me.CaptureList)
        Me.Controls.Add(Me.MarkerSetList)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.Name = "CaptureListManager"
        Me.ToolBar.ResumeLayout(False)
        Me.ToolBar.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents MarkerSetList As ListView
    Private WithEvents CaptureList As TreeView
    Private WithEvents AvailableLabel As Label
    Private WithEvents UpdateCaptureButton As Button
    Private WithEvents CaptureNameInput As TextBox
    Private WithEvents CaptureNameLabel As Label
    Private WithEvents CaltureListLabel As Label
    Private WithEvents PrevCaptureButton As Button
    Private WithEvents RemoveCaptureButton As Button
    Private WithEvents NextCaptureButton As Button
    Private WithEvents LoadCaptureButton As Button
    Private WithEvents ToolBar As ToolStrip
    Private WithEvents NewCaptureListButton As ToolStripButton
    Private WithEvents LoadCaptureListButton As ToolStripButton
    Private WithEvents SaveCaptureListButton As ToolStripButton
    Private WithEvents SaveCaptureListAsButton As ToolStripButton
    Private WithEvents FileSaver As SaveFileDialog
    Friend WithEvents FileOpener As OpenFileDialog
    Private WithEvents AddCaptureButton As Button
    Private WithEvents RefreshButton As ToolStripButton
End Class
