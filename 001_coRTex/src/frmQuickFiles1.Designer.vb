Imports DevComponents.DotNetBar
Imports MacDirectoryBrowser
Imports SylaFen

Partial Class frmQuickFiles1
    Inherits SmartForm

    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Private WithEvents AutoShow_CB As System.Windows.Forms.CheckBox
    Friend WithEvents cmdExplore As System.Windows.Forms.Button
    Friend WithEvents cmdRefresh As System.Windows.Forms.Button
    Friend WithEvents GroupBoxFilter As System.Windows.Forms.GroupBox
    Private WithEvents CheckBoxAll As System.Windows.Forms.CheckBox
    Private WithEvents CheckBoxCal As System.Windows.Forms.CheckBox
    Private WithEvents CheckBoxMars As System.Windows.Forms.CheckBox
    Private WithEvents CheckBoxCap As System.Windows.Forms.CheckBox
    Friend WithEvents colName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colType As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colSize As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colModified As System.Windows.Forms.DataGridViewTextBoxColumn
    Private WithEvents MultiFilterCheckBox As System.Windows.Forms.CheckBox
    Private WithEvents ComboBoxHistory As DirHistoryList
    Friend WithEvents GroupBoxSave As System.Windows.Forms.GroupBox
    Private WithEvents btnSaveSetup As System.Windows.Forms.Button
    Private WithEvents btnSaveCapture As System.Windows.Forms.Button
    Private WithEvents GroupBoxOptions As System.Windows.Forms.GroupBox
    Private WithEvents btnSaveMarkerSet As System.Windows.Forms.Button
    Private WithEvents DirTree As DirectoryBrowser
    Friend WithEvents cmdLoadLegacy As System.Windows.Forms.Button
    Friend WithEvents cmdNewFolder As System.Windows.Forms.Button
    Friend WithEvents cmdSetAsWorkingFolder As Button
    Private WithEvents FileList As DevComponents.DotNetBar.Controls.DataGridViewX

    Private components As System.ComponentModel.IContainer

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Friend WithEvents sbr1 As System.Windows.Forms.StatusBar

    <DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmQuickFiles1))
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.DirTree = New DirectoryBrowser()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.FileList = New DevComponents.DotNetBar.Controls.DataGridViewX()
        Me.colName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colType = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colSize = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colModified = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cmdLoadLegacy = New System.Windows.Forms.Button()
        Me.cmdNewFolder = New System.Windows.Forms.Button()
        Me.cmdSetAsWorkingFolder = New Button()
        Me.GroupBoxOptions = New System.Windows.Forms.GroupBox()
        Me.AutoShow_CB = New System.Windows.Forms.CheckBox()
        Me.MultiFilterCheckBox = New System.Windows.Forms.CheckBox()
        Me.GroupBoxSave = New System.Windows.Forms.GroupBox()
        Me.btnSaveMarkerSet = New System.Windows.Forms.Button()
        Me.btnSaveSetup = New System.Windows.Forms.Button()
        Me.btnSaveCapture = New System.Windows.Forms.Button()
        Me.cmdExplore = New System.Windows.Forms.Button()
        Me.cmdRefresh = New System.Windows.Forms.Button()
        Me.GroupBoxFilter = New System.Windows.Forms.GroupBox()
        Me.CheckBoxCap = New System.Windows.Forms.CheckBox()
        Me.CheckBoxAll = New System.Windows.Forms.CheckBox()
        Me.CheckBoxCal = New System.Windows.Forms.CheckBox()
        Me.CheckBoxMars = New System.Windows.Forms.CheckBox()
        Me.sbr1 = New System.Windows.Forms.StatusBar()
        Me.ComboBoxHistory = New coRTex.DirHistoryList()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.FileList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBoxOptions.SuspendLayout()
        Me.GroupBoxSave.SuspendLayout()
        Me.GroupBoxFilter.SuspendLayout()
        Me.SuspendLayout()
        '
        'SplitContainer1
        '
        resources.ApplyResources(Me.SplitContainer1, "SplitContainer1")
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.DirTree)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.Panel1)
        '
        'DirTree
        '
        Me.DirTree.BackColor = System.Drawing.SystemColors.Control
        Me.DirTree.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.DirTree, "DirTree")
        Me.DirTree.Name = "DirTree"
        Me.DirTree.SelectedDirectory = Nothing
        Me.DirTree.ShowMyFolderButtons = True
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.FileList)
        Me.Panel1.Controls.Add(Me.cmdLoadLegacy)
        Me.Panel1.Controls.Add(Me.cmdNewFolder)
        Me.Panel1.Controls.Add(Me.cmdSetAsWorkingFolder)
        Me.Panel1.Controls.Add(Me.GroupBoxOptions)
        Me.Panel1.Controls.Add(Me.GroupBoxSave)
        Me.Panel1.Controls.Add(Me.cmdExplore)
        Me.Panel1.Controls.Add(Me.cmdRefresh)
        Me.Panel1.Controls.Add(Me.GroupBoxFilter)
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Name = "Panel1"
        '
        'FileList
        '
        Me.FileList.AllowUserToAddRows = False
        Me.FileList.AllowUserToDeleteRows = False
        Me.FileList.AllowUserToResizeRows = False
        resources.ApplyResources(Me.FileList, "FileList")
        Me.FileList.BackgroundColor = System.Drawing.Color.White
        Me.FileList.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        Me.FileList.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.FileList.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colName, Me.colType, Me.colSize, Me.colModified})
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.FileList.DefaultCellStyle = DataGridViewCellStyle5
        Me.FileList.GridColor = System.Drawing.Color.FromArgb(CType(CType(208, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(229, Byte), Integer))
        Me.FileList.HighlightSelectedColumnHeaders = False
        Me.FileList.MultiSelect = False
        Me.FileList.Name = "FileList"
        Me.FileList.RowHeadersVisible = False
        Me.FileList.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.FileList.UseCustomBackgroundColor = True
        '
        'colName
        '
        Me.colName.DataPropertyName = "Name"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.colName.DefaultCellStyle = DataGridViewCellStyle6
        resources.ApplyResources(Me.colName, "colName")
        Me.colName.Name = "colName"
        Me.colName.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        '
        'colType
        '
        Me.colType.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.colType.DataPropertyName = "Extension"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.colType.DefaultCellStyle = DataGridViewCellStyle7
        resources.ApplyResources(Me.colType, "colType")
        Me.colType.Name = "colType"
        Me.colType.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        '
        'colSize
        '
        Me.colSize.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.colSize.DataPropertyName = "Length"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.colSize.DefaultCellStyle = DataGridViewCellStyle8
        resources.ApplyResources(Me.colSize, "colSize")
        Me.colSize.Name = "colSize"
        Me.colSize.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        '
        'colModified
        '
        Me.colModified.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.colModified.DataPropertyName = "LastWriteTime"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.colModified.DefaultCellStyle = DataGridViewCellStyle9
        resources.ApplyResources(Me.colModified, "colModified")
        Me.colModified.Name = "colModified"
        Me.colModified.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        '
        'cmdLoadLegacy
        '
        resources.ApplyResources(Me.cmdLoadLegacy, "cmdLoadLegacy")
        Me.cmdLoadLegacy.Name = "cmdLoadLegacy"
        Me.cmdLoadLegacy.UseVisualStyleBackColor = True
        '
        'cmdNewFolder
        '
        resources.ApplyResources(Me.cmdNewFolder, "cmdNewFolder")
        Me.cmdNewFolder.Name = "cmdNewFolder"
        Me.cmdNewFolder.UseVisualStyleBackColor = True
        '
        'cmdSetAsWorkingFolder
        '
        resources.ApplyResources(Me.cmdSetAsWorkingFolder, "cmdSetAsWorkingFolder")
        Me.cmdSetAsWorkingFolder.Name = "cmdSetAsWorkingFolder"
        Me.cmdSetAsWorkingFolder.UseVisualStyleBackColor = True
        '
        'GroupBoxOptions
        '
        resources.ApplyResources(Me.GroupBoxOptions, "GroupBoxOptions")
        Me.GroupBoxOptions.Controls.Add(Me.AutoShow_CB)
        Me.GroupBoxOptions.Controls.Add(Me.MultiFilterCheckBox)
        Me.GroupBoxOptions.Name = "GroupBoxOptions"
        Me.GroupBoxOptions.TabStop = False
        '
        'AutoShow_CB
        '
        resources.ApplyResources(Me.AutoShow_CB, "AutoShow_CB")
        Me.AutoShow_CB.Name = "AutoShow_CB"
        Me.AutoShow_CB.UseVisualStyleBackColor = True
        '
        'MultiFilterCheckBox
        '
        resources.ApplyResources(Me.MultiFilterCheckBox, "MultiFilterCheckBox")
        Me.MultiFilterCheckBox.Name = "MultiFilterCheckBox"
        Me.MultiFilterCheckBox.UseVisualStyleBackColor = True
        '
        'GroupBoxSave
        '
        resources.ApplyResources(Me.GroupBoxSave, "GroupBoxSave")
        Me.GroupBoxSave.Controls.Add(Me.btnSaveMarkerSet)
        Me.GroupBoxSave.Controls.Add(Me.btnSaveSetup)
        Me.GroupBoxSave.Controls.Add(Me.btnSaveCapture)
        Me.GroupBoxSave.Name = "GroupBoxSave"
        Me.GroupBoxSave.TabStop = False
        '
        'btnSaveMarkerSet
        '
        resources.ApplyResources(Me.btnSaveMarkerSet, "btnSaveMarkerSet")
        Me.btnSaveMarkerSet.Name = "btnSaveMarkerSet"
        Me.btnSaveMarkerSet.UseVisualStyleBackColor = True
        '
        'btnSaveSetup
        '
        resources.ApplyResources(Me.btnSaveSetup, "btnSaveSetup")
        Me.btnSaveSetup.Name = "btnSaveSetup"
        Me.btnSaveSetup.UseVisualStyleBackColor = True
        '
        'btnSaveCapture
        '
        resources.ApplyResources(Me.btnSaveCapture, "btnSaveCapture")
        Me.btnSaveCapture.Name = "btnSaveCapture"
        Me.btnSaveCapture.UseVisualStyleBackColor = True
        '
        'cmdExplore
        '
        resources.ApplyResources(Me.cmdExplore, "cmdExplore")
        Me.cmdExplore.Name = "cmdExplore"
        Me.cmdExplore.UseVisualStyleBackColor = True
        '
        'cmdRefresh
        '
        resources.ApplyResources(Me.cmdRefresh, "cmdRefresh")
        Me.cmdRefresh.Name = "cmdRefresh"
        '
        'GroupBoxFilter
        '
        resources.ApplyResources(Me.GroupBoxFilter, "GroupBoxFilter")
        Me.GroupBoxFilter.Controls.Add(Me.CheckBoxCap)
        Me.GroupBoxFilter.Controls.Add(Me.CheckBoxAll)
        Me.GroupBoxFilter.Controls.Add(Me.CheckBoxCal)
        Me.GroupBoxFilter.Controls.Add(Me.CheckBoxMars)
        Me.GroupBoxFilter.Name = "GroupBoxFilter"
        Me.GroupBoxFilter.TabStop = False
        '
        'CheckBoxCap
        '
        resources.ApplyResources(Me.CheckBoxCap, "CheckBoxCap")
        Me.CheckBoxCap.Name = "CheckBoxCap"
        Me.CheckBoxCap.UseVisualStyleBackColor = True
        '
        'CheckBoxAll
        '
        resources.ApplyResources(Me.CheckBoxAll, "CheckBoxAll")
        Me.CheckBoxAll.Name = "CheckBoxAll"
        Me.CheckBoxAll.UseVisualStyleBackColor = True
        '
        'CheckBoxCal
        '
        resources.ApplyResources(Me.CheckBoxCal, "CheckBoxCal")
        Me.CheckBoxCal.Name = "CheckBoxCal"
        Me.CheckBoxCal.UseVisualStyleBackColor = True
        '
        'CheckBoxMars
        '
        resources.ApplyResources(Me.CheckBoxMars, "CheckBoxMars")
        Me.CheckBoxMars.Name = "CheckBoxMars"
        Me.CheckBoxMars.UseVisualStyleBackColor = True
        '
        'sbr1
        '
        resources.ApplyResources(Me.sbr1, "sbr1")
        Me.sbr1.Name = "sbr1"
        '
        'ComboBoxHistory
        '
        Me.ComboBoxHistory.CurrentDir = Nothing
        resources.ApplyResources(Me.ComboBoxHistory, "ComboBoxHistory")
        Me.ComboBoxHistory.Label = "Current Directory:"
        Me.ComboBoxHistory.Name = "ComboBoxHistory"
        Me.ComboBoxHistory.ShowButtons = False
        '
        'frmQuickFiles1
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.Controls.Add(Me.ComboBoxHistory)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.sbr1)
        Me.KeyPreview = True
        Me.MainFormAsParent = False
        Me.Name = "frmQuickFiles1"
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        CType(Me.FileList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBoxOptions.ResumeLayout(False)
        Me.GroupBoxOptions.PerformLayout()
        Me.GroupBoxSave.ResumeLayout(False)
        Me.GroupBoxFilter.ResumeLayout(False)
        Me.GroupBoxFilter.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
