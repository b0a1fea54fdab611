<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SeriesVsSeriesGraph_Form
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
        Dim Label1 As System.Windows.Forms.Label
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SeriesVsSeriesGraph_Form))
        Me.m_GraphEditMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.LoadXYGraphsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveXYGraphsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveXYGraphsAsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AddPageToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RemovePageToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AddGraphToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RemoveGraphToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MoveUpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MoveDownToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.m_LayoutTable = New System.Windows.Forms.TableLayoutPanel()
        Me.m_SelectorPanel = New System.Windows.Forms.Panel()
        Me.m_VerticalSeries_Label = New System.Windows.Forms.Label()
        Me.m_HorizontalSeries_Label = New System.Windows.Forms.Label()
        Me.m_HorizontalSeriesSelector = New DevComponents.DotNetBar.Controls.ComboTree()
        Me.m_VerticalSeriesSelector = New DevComponents.DotNetBar.Controls.ComboTree()
        Me.m_GraphTree = New System.Windows.Forms.TreeView()
        Me.m_LoadXYGraphsDialog = New System.Windows.Forms.OpenFileDialog()
        Me.m_SaveXYGraphsDialog = New System.Windows.Forms.SaveFileDialog()
        Label1 = New System.Windows.Forms.Label()
        Me.m_GraphEditMenu.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.m_LayoutTable.SuspendLayout()
        Me.m_SelectorPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        resources.ApplyResources(Label1, "Label1")
        Label1.BackColor = System.Drawing.Color.White
        Label1.ContextMenuStrip = Me.m_GraphEditMenu
        Label1.Name = "Label1"
        '
        'm_GraphEditMenu
        '
        Me.m_GraphEditMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.LoadXYGraphsToolStripMenuItem, Me.SaveXYGraphsToolStripMenuItem, Me.SaveXYGraphsAsToolStripMenuItem, Me.AddPageToolStripMenuItem, Me.RemovePageToolStripMenuItem, Me.AddGraphToolStripMenuItem, Me.RemoveGraphToolStripMenuItem, Me.MoveUpToolStripMenuItem, Me.MoveDownToolStripMenuItem})
        Me.m_GraphEditMenu.Name = "m_GraphEditMenu"
        resources.ApplyResources(Me.m_GraphEditMenu, "m_GraphEditMenu")
        '
        'LoadXYGraphsToolStripMenuItem
        '
        Me.LoadXYGraphsToolStripMenuItem.Name = "LoadXYGraphsToolStripMenuItem"
        resources.ApplyResources(Me.LoadXYGraphsToolStripMenuItem, "LoadXYGraphsToolStripMenuItem")
        '
        'SaveXYGraphsToolStripMenuItem
        '
        Me.SaveXYGraphsToolStripMenuItem.Name = "SaveXYGraphsToolStripMenuItem"
        resources.ApplyResources(Me.SaveXYGraphsToolStripMenuItem, "SaveXYGraphsToolStripMenuItem")
        '
        'SaveXYGraphsAsToolStripMenuItem
        '
        Me.SaveXYGraphsAsToolStripMenuItem.Name = "SaveXYGraphsAsToolStripMenuItem"
        resources.ApplyResources(Me.SaveXYGraphsAsToolStripMenuItem, "SaveXYGraphsAsToolStripMenuItem")
        '
        'AddPageToolStripMenuItem
        '
        Me.AddPageToolStripMenuItem.Name = "AddPageToolStripMenuItem"
        resources.ApplyResources(Me.AddPageToolStripMenuItem, "AddPageToolStripMenuItem")
        '
        'RemovePageToolStripMenuItem
        '
        Me.RemovePageToolStripMenuItem.Name = "RemovePageToolStripMenuItem"
        resources.ApplyResources(Me.RemovePageToolStripMenuItem, "RemovePageToolStripMenuItem")
        '
        'AddGraphToolStripMenuItem
        '
        Me.AddGraphToolStripMenuItem.Name = "AddGraphToolStripMenuItem"
        resources.ApplyResources(Me.AddGraphToolStripMenuItem, "AddGraphToolStripMenuItem")
        '
        'RemoveGraphToolStripMenuItem
        '
        Me.RemoveGraphToolStripMenuItem.Name = "RemoveGraphToolStripMenuItem"
        resources.ApplyResources(Me.RemoveGraphToolStripMenuItem, "RemoveGraphToolStripMenuItem")
        '
        'MoveUpToolStripMenuItem
        '
        Me.MoveUpToolStripMenuItem.Image = My.Resources.Resources.SB_MoveUp
        Me.MoveUpToolStripMenuItem.Name = "MoveUpToolStripMenuItem"
        resources.ApplyResources(Me.MoveUpToolStripMenuItem, "MoveUpToolStripMenuItem")
        '
        'MoveDownToolStripMenuItem
        '
        Me.MoveDownToolStripMenuItem.Image = My.Resources.Resources.SB_MoveDown
        Me.MoveDownToolStripMenuItem.Name = "MoveDownToolStripMenuItem"
        resources.ApplyResources(Me.MoveDownToolStripMenuItem, "MoveDownToolStripMenuItem")
        '
        'Panel1
        '
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Name = "Panel1"
        '
        'TableLayoutPanel1
        '
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.m_LayoutTable, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel1, 1, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'm_LayoutTable
        '
        resources.ApplyResources(Me.m_LayoutTable, "m_LayoutTable")
        Me.m_LayoutTable.BackColor = System.Drawing.Color.White
        Me.m_LayoutTable.Controls.Add(Me.m_SelectorPanel, 0, 2)
        Me.m_LayoutTable.Controls.Add(Me.m_GraphTree, 0, 1)
        Me.m_LayoutTable.Controls.Add(Label1, 0, 0)
        Me.m_LayoutTable.Name = "m_LayoutTable"
        '
        'm_SelectorPanel
        '
        resources.ApplyResources(Me.m_SelectorPanel, "m_SelectorPanel")
        Me.m_SelectorPanel.BackColor = System.Drawing.Color.White
        Me.m_SelectorPanel.Controls.Add(Me.m_VerticalSeries_Label)
        Me.m_SelectorPanel.Controls.Add(Me.m_HorizontalSeries_Label)
        Me.m_SelectorPanel.Controls.Add(Me.m_HorizontalSeriesSelector)
        Me.m_SelectorPanel.Controls.Add(Me.m_VerticalSeriesSelector)
        Me.m_SelectorPanel.Name = "m_SelectorPanel"
        '
        'm_VerticalSeries_Label
        '
        resources.ApplyResources(Me.m_VerticalSeries_Label, "m_VerticalSeries_Label")
        Me.m_VerticalSeries_Label.Name = "m_VerticalSeries_Label"
        '
        'm_HorizontalSeries_Label
        '
        resources.ApplyResources(Me.m_HorizontalSeries_Label, "m_HorizontalSeries_Label")
        Me.m_HorizontalSeries_Label.Name = "m_HorizontalSeries_Label"
        '
        'm_HorizontalSeriesSelector
        '
        Me.m_HorizontalSeriesSelector.AllowDrop = True
        resources.ApplyResources(Me.m_HorizontalSeriesSelector, "m_HorizontalSeriesSelector")
        Me.m_HorizontalSeriesSelector.BackColor = System.Drawing.SystemColors.Window
        '
        '
        '
        Me.m_HorizontalSeriesSelector.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.m_HorizontalSeriesSelector.BackgroundStyle.BorderBottomWidth = 1
        Me.m_HorizontalSeriesSelector.BackgroundStyle.BorderColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(227, Byte), Integer), CType(CType(231, Byte), Integer))
        Me.m_HorizontalSeriesSelector.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.m_HorizontalSeriesSelector.BackgroundStyle.BorderLeftWidth = 1
        Me.m_HorizontalSeriesSelector.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.m_HorizontalSeriesSelector.BackgroundStyle.BorderRightWidth = 1
        Me.m_HorizontalSeriesSelector.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.m_HorizontalSeriesSelector.BackgroundStyle.BorderTopWidth = 1
        Me.m_HorizontalSeriesSelector.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.m_HorizontalSeriesSelector.ButtonDropDown.Visible = True
        Me.m_HorizontalSeriesSelector.DropDownHeight = 200
        Me.m_HorizontalSeriesSelector.DropDownWidth = 240
        Me.m_HorizontalSeriesSelector.LicenseKey = "F962CEC7-CD8F-4911-A9E9-CAB39962FC1F"
        Me.m_HorizontalSeriesSelector.Name = "m_HorizontalSeriesSelector"
        '
        'm_VerticalSeriesSelector
        '
        Me.m_VerticalSeriesSelector.AllowDrop = True
        resources.ApplyResources(Me.m_VerticalSeriesSelector, "m_VerticalSeriesSelector")
        Me.m_VerticalSeriesSelector.BackColor = System.Drawing.SystemColors.Window
        '
        '
        '
        Me.m_VerticalSeriesSelector.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.m_VerticalSeriesSelector.BackgroundStyle.BorderBottomWidth = 1
        Me.m_VerticalSeriesSelector.BackgroundStyle.BorderColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(227, Byte), Integer), CType(CType(231, Byte), Integer))
        Me.m_VerticalSeriesSelector.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.m_VerticalSeriesSelector.BackgroundStyle.BorderLeftWidth = 1
        Me.m_VerticalSeriesSelector.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.m_VerticalSeriesSelector.BackgroundStyle.BorderRightWidth = 1
        Me.m_VerticalSeriesSelector.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.m_VerticalSeriesSelector.BackgroundStyle.BorderTopWidth = 1
        Me.m_VerticalSeriesSelector.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.m_VerticalSeriesSelector.ButtonDropDown.Visible = True
        Me.m_VerticalSeriesSelector.DropDownHeight = 200
        Me.m_VerticalSeriesSelector.DropDownWidth = 240
        Me.m_VerticalSeriesSelector.LicenseKey = "F962CEC7-CD8F-4911-A9E9-CAB39962FC1F"
        Me.m_VerticalSeriesSelector.Name = "m_VerticalSeriesSelector"
        '
        'm_GraphTree
        '
        Me.m_GraphTree.BackColor = System.Drawing.Color.White
        Me.m_GraphTree.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.m_GraphTree.ContextMenuStrip = Me.m_GraphEditMenu
        resources.ApplyResources(Me.m_GraphTree, "m_GraphTree")
        Me.m_GraphTree.ForeColor = System.Drawing.SystemColors.ControlText
        Me.m_GraphTree.LabelEdit = True
        Me.m_GraphTree.Name = "m_GraphTree"
        '
        'm_LoadXYGraphsDialog
        '
        Me.m_LoadXYGraphsDialog.DefaultExt = "*.xygraphs"
        resources.ApplyResources(Me.m_LoadXYGraphsDialog, "m_LoadXYGraphsDialog")
        Me.m_LoadXYGraphsDialog.RestoreDirectory = True
        '
        'm_SaveXYGraphsDialog
        '
        Me.m_SaveXYGraphsDialog.DefaultExt = "*.xygraphs"
        resources.ApplyResources(Me.m_SaveXYGraphsDialog, "m_SaveXYGraphsDialog")
        Me.m_SaveXYGraphsDialog.RestoreDirectory = True
        '
        'SeriesVsSeriesGraph_Form
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.KeyPreview = True
        Me.Name = "SeriesVsSeriesGraph_Form"
        Me.m_GraphEditMenu.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.m_LayoutTable.ResumeLayout(False)
        Me.m_LayoutTable.PerformLayout()
        Me.m_SelectorPanel.ResumeLayout(False)
        Me.m_SelectorPanel.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents Panel1 As Panel
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Private WithEvents m_LayoutTable As TableLayoutPanel
    Private WithEvents m_SelectorPanel As Panel
    Private WithEvents m_VerticalSeries_Label As Label
    Private WithEvents m_HorizontalSeries_Label As Label
    Private WithEvents m_HorizontalSeriesSelector As DevComponents.DotNetBar.Controls.ComboTree
    Private WithEvents m_VerticalSeriesSelector As DevComponents.DotNetBar.Controls.ComboTree
    Private WithEvents m_GraphTree As TreeView
    Private WithEvents m_LoadXYGraphsDialog As OpenFileDialog
    Private WithEvents m_SaveXYGraphsDialog As SaveFileDialog
    Private WithEvents m_GraphEditMenu As ContextMenuStrip
    Friend WithEvents LoadXYGraphsToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SaveXYGraphsToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SaveXYGraphsAsToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents AddPageToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents RemovePageToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents AddGraphToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents RemoveGraphToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents MoveUpToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents MoveDownToolStripMenuItem As ToolStripMenuItem
End Class
