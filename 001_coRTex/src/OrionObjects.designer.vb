<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class OrionObjects
    Inherits coRTex.MyUserControl

    'UserControl overrides dispose to clean up the component list.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(OrionObjects))
        Me.btnLocalRefresh = New System.Windows.Forms.Button()
        Me.btnLocalUnselectAll = New System.Windows.Forms.Button()
        Me.btnLocalSelectAll = New System.Windows.Forms.Button()
        Me.btnDeleteLocal = New System.Windows.Forms.Button()
        Me.btnMakeSystem = New System.Windows.Forms.Button()
        Me.Label_LocalObjects = New System.Windows.Forms.Label()
        Me.CheckedList_LocalObjects = New System.Windows.Forms.CheckedListBox()
        Me.btnSystemRefresh = New System.Windows.Forms.Button()
        Me.btnSystemUnselectAll = New System.Windows.Forms.Button()
        Me.btnSystemSelectAll = New System.Windows.Forms.Button()
        Me.btnDeleteSystem = New System.Windows.Forms.Button()
        Me.btnMakeLocal = New System.Windows.Forms.Button()
        Me.Label_SystemObjects = New System.Windows.Forms.Label()
        Me.List_SystemObjects = New System.Windows.Forms.ListBox()
        Me.btnFusion = New System.Windows.Forms.Button()
        Me.PanelLocal = New System.Windows.Forms.Panel()
        Me.PanelSystem = New System.Windows.Forms.Panel()
        Me.PanelMain = New System.Windows.Forms.Panel()
        Me.SplitMain = New DevComponents.DotNetBar.ExpandableSplitter()
        Me.PanelLocal.SuspendLayout()
        Me.PanelSystem.SuspendLayout()
        Me.PanelMain.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnLocalRefresh
        '
        resources.ApplyResources(Me.btnLocalRefresh, "btnLocalRefresh")
        Me.btnLocalRefresh.Name = "btnLocalRefresh"
        Me.btnLocalRefresh.UseVisualStyleBackColor = True
        '
        'btnLocalUnselectAll
        '
        resources.ApplyResources(Me.btnLocalUnselectAll, "btnLocalUnselectAll")
        Me.btnLocalUnselectAll.Name = "btnLocalUnselectAll"
        Me.btnLocalUnselectAll.UseVisualStyleBackColor = True
        '
        'btnLocalSelectAll
        '
        resources.ApplyResources(Me.btnLocalSelectAll, "btnLocalSelectAll")
        Me.btnLocalSelectAll.Name = "btnLocalSelectAll"
        Me.btnLocalSelectAll.UseVisualStyleBackColor = True
        '
        'btnDeleteLocal
        '
        resources.ApplyResources(Me.btnDeleteLocal, "btnDeleteLocal")
        Me.btnDeleteLocal.Image = My.Resources.Resources.SB_Remove
        Me.btnDeleteLocal.Name = "btnDeleteLocal"
        Me.btnDeleteLocal.UseVisualStyleBackColor = True
        '
        'btnMakeSystem
        '
        resources.ApplyResources(Me.btnMakeSystem, "btnMakeSystem")
        Me.btnMakeSystem.Image = My.Resources.Resources.SB_MoveDown
        Me.btnMakeSystem.Name = "btnMakeSystem"
        Me.btnMakeSystem.UseVisualStyleBackColor = True
        '
        'Label_LocalObjects
        '
        resources.ApplyResources(Me.Label_LocalObjects, "Label_LocalObjects")
        Me.Label_LocalObjects.Name = "Label_LocalObjects"
        '
        'CheckedList_LocalObjects
        '
        resources.ApplyResources(Me.CheckedList_LocalObjects, "CheckedList_LocalObjects")
        Me.CheckedList_LocalObjects.BackColor = System.Drawing.Color.White
        Me.CheckedList_LocalObjects.FormattingEnabled = True
        Me.CheckedList_LocalObjects.Name = "CheckedList_LocalObjects"
        Me.CheckedList_LocalObjects.ThreeDCheckBoxes = True
        '
        'btnSystemRefresh
        '
        resources.ApplyResources(Me.btnSystemRefresh, "btnSystemRefresh")
        Me.btnSystemRefresh.Name = "btnSystemRefresh"
        Me.btnSystemRefresh.UseVisualStyleBackColor = True
        '
        'btnSystemUnselectAll
        '
        resources.ApplyResources(Me.btnSystemUnselectAll, "btnSystemUnselectAll")
        Me.btnSystemUnselectAll.Name = "btnSystemUnselectAll"
        Me.btnSystemUnselectAll.UseVisualStyleBackColor = True
        '
        'btnSystemSelectAll
        '
        resources.ApplyResources(Me.btnSystemSelectAll, "btnSystemSelectAll")
        Me.btnSystemSelectAll.Name = "btnSystemSelectAll"
        Me.btnSystemSelectAll.UseVisualStyleBackColor = True
        '
        'btnDeleteSystem
        '
        resources.ApplyResources(Me.btnDeleteSystem, "btnDeleteSystem")
        Me.btnDeleteSystem.Image = My.Resources.Resources.SB_Remove
        Me.btnDeleteSystem.Name = "btnDeleteSystem"
        Me.btnDeleteSystem.UseVisualStyleBackColor = True
        '
        'btnMakeLocal
        '
        resources.ApplyResources(Me.btnMakeLocal, "btnMakeLocal")
        Me.btnMakeLocal.Image = My.Resources.Resources.SB_MoveUp
        Me.btnMakeLocal.Name = "btnMakeLocal"
        Me.btnMakeLocal.UseVisualStyleBackColor = True
        '
        'Label_SystemObjects
        '
        resources.ApplyResources(Me.Label_SystemObjects, "Label_SystemObjects")
        Me.Label_SystemObjects.Name = "Label_SystemObjects"
        '
        'List_SystemObjects
        '
        resources.ApplyResources(Me.List_SystemObjects, "List_SystemObjects")
        Me.List_SystemObjects.BackColor = System.Drawing.Color.White
        Me.List_SystemObjects.FormattingEnabled = True
        Me.List_SystemObjects.Name = "List_SystemObjects"
        Me.List_SystemObjects.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        '
        'btnFusion
        '
        resources.ApplyResources(Me.btnFusion, "btnFusion")
        Me.btnFusion.Name = "btnFusion"
        Me.btnFusion.UseVisualStyleBackColor = True
        '
        'PanelLocal
        '
        Me.PanelLocal.Controls.Add(Me.btnLocalRefresh)
        Me.PanelLocal.Controls.Add(Me.btnLocalUnselectAll)
        Me.PanelLocal.Controls.Add(Me.btnLocalSelectAll)
        Me.PanelLocal.Controls.Add(Me.btnDeleteLocal)
        Me.PanelLocal.Controls.Add(Me.btnMakeSystem)
        Me.PanelLocal.Controls.Add(Me.Label_LocalObjects)
        Me.PanelLocal.Controls.Add(Me.CheckedList_LocalObjects)
        resources.ApplyResources(Me.PanelLocal, "PanelLocal")
        Me.PanelLocal.Name = "PanelLocal"
        '
        'PanelSystem
        '
        Me.PanelSystem.Controls.Add(Me.btnSystemRefresh)
        Me.PanelSystem.Controls.Add(Me.btnSystemUnselectAll)
        Me.PanelSystem.Controls.Add(Me.btnSystemSelectAll)
        Me.PanelSystem.Controls.Add(Me.btnDeleteSystem)
        Me.PanelSystem.Controls.Add(Me.btnMakeLocal)
        Me.PanelSystem.Controls.Add(Me.Label_SystemObjects)
        Me.PanelSystem.Controls.Add(Me.List_SystemObjects)
        resources.ApplyResources(Me.PanelSystem, "PanelSystem")
        Me.PanelSystem.Name = "PanelSystem"
        '
        'PanelMain
        '
        resources.ApplyResources(Me.PanelMain, "PanelMain")
        Me.PanelMain.Controls.Add(Me.PanelLocal)
        Me.PanelMain.Controls.Add(Me.SplitMain)
        Me.PanelMain.Controls.Add(Me.PanelSystem)
        Me.PanelMain.Name = "PanelMain"
        '
        'SplitMain
        '
        Me.SplitMain.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.SplitMain.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(101, Byte), Integer), CType(CType(147, Byte), Integer), CType(CType(207, Byte), Integer))
        Me.SplitMain.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.SplitMain.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        resources.ApplyResources(Me.SplitMain, "SplitMain")
        Me.SplitMain.ExpandableControl = Me.PanelSystem
        Me.SplitMain.ExpandFillColor = System.Drawing.Color.FromArgb(CType(CType(101, Byte), Integer), CType(CType(147, Byte), Integer), CType(CType(207, Byte), Integer))
        Me.SplitMain.ExpandFillColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.SplitMain.ExpandLineColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.SplitMain.ExpandLineColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.SplitMain.GripDarkColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.SplitMain.GripDarkColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.SplitMain.GripLightColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.SplitMain.GripLightColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.SplitMain.HotBackColor = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(151, Byte), Integer), CType(CType(61, Byte), Integer))
        Me.SplitMain.HotBackColor2 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(184, Byte), Integer), CType(CType(94, Byte), Integer))
        Me.SplitMain.HotBackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemPressedBackground2
        Me.SplitMain.HotBackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemCheckedBackground
        Me.SplitMain.HotExpandFillColor = System.Drawing.Color.FromArgb(CType(CType(101, Byte), Integer), CType(CType(147, Byte), Integer), CType(CType(207, Byte), Integer))
        Me.SplitMain.HotExpandFillColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.SplitMain.HotExpandLineColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.SplitMain.HotExpandLineColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.SplitMain.HotGripDarkColor = System.Drawing.Color.FromArgb(CType(CType(101, Byte), Integer), CType(CType(147, Byte), Integer), CType(CType(207, Byte), Integer))
        Me.SplitMain.HotGripDarkColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.SplitMain.HotGripLightColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.SplitMain.HotGripLightColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.SplitMain.Name = "SplitMain"
        Me.SplitMain.Style = DevComponents.DotNetBar.eSplitterStyle.Office2007
        Me.SplitMain.TabStop = False
        '
        'OrionObjects
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.PanelMain)
        Me.Controls.Add(Me.btnFusion)
        Me.Name = "OrionObjects"
        Me.PanelLocal.ResumeLayout(False)
        Me.PanelLocal.PerformLayout()
        Me.PanelSystem.ResumeLayout(False)
        Me.PanelSystem.PerformLayout()
        Me.PanelMain.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label_LocalObjects As System.Windows.Forms.Label
    Friend WithEvents Label_SystemObjects As System.Windows.Forms.Label
    Private WithEvents btnMakeLocal As System.Windows.Forms.Button
    Private WithEvents btnMakeSystem As System.Windows.Forms.Button
    Private WithEvents btnDeleteLocal As System.Windows.Forms.Button
    Private WithEvents btnDeleteSystem As System.Windows.Forms.Button
    Private WithEvents btnLocalUnselectAll As System.Windows.Forms.Button
    Private WithEvents btnLocalSelectAll As System.Windows.Forms.Button
    Private WithEvents btnSystemUnselectAll As System.Windows.Forms.Button
    Private WithEvents btnSystemSelectAll As System.Windows.Forms.Button
    Private WithEvents btnLocalRefresh As System.Windows.Forms.Button
    Private WithEvents btnSystemRefresh As System.Windows.Forms.Button
    Private WithEvents btnFusion As System.Windows.Forms.Button
    Private WithEvents PanelLocal As System.Windows.Forms.Panel
    Private WithEvents PanelSystem As System.Windows.Forms.Panel
    Private WithEvents PanelMain As System.Windows.Forms.Panel
    Private WithEvents SplitMain As DevComponents.DotNetBar.ExpandableSplitter
    Private WithEvents CheckedList_LocalObjects As System.Windows.Forms.CheckedListBox
    Private WithEvents List_SystemObjects As System.Windows.Forms.ListBox
End Class
