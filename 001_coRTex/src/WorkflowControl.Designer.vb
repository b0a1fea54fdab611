<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class WorkflowControl
    Inherits MyUserControl

    'UserControl 覆寫 Dispose 以清除元件清單。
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

    '為 Windows Form 設計工具的必要項
    Private components As System.ComponentModel.IContainer

    '注意: 以下為 Windows Form 設計工具所需的程序
    '可以使用 Windows Form 設計工具進行修改。
    '請不要使用程式碼編輯器進行修改。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(WorkflowControl))
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.m_Workflow = New System.Windows.Forms.Panel()
        Me.GroupPanel2 = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.m_btnAdd = New DevComponents.DotNetBar.ButtonX()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel6 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel5 = New System.Windows.Forms.TableLayoutPanel()
        Me.m_cboCategory = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.m_cboTask = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.GroupPanel1 = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.tools = New System.Windows.Forms.ToolStrip()
        Me.NewButton = New System.Windows.Forms.ToolStripButton()
        Me.OpenButton = New System.Windows.Forms.ToolStripButton()
        Me.SaveButton = New System.Windows.Forms.ToolStripButton()
        Me.SaveAsButton = New System.Windows.Forms.ToolStripButton()
        Me.GoButton = New System.Windows.Forms.ToolStripButton()
        Me.PauseButton = New System.Windows.Forms.ToolStripButton()
        Me.StopButton = New System.Windows.Forms.ToolStripButton()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.SaveWorkflowFileDialog = New System.Windows.Forms.SaveFileDialog()
        Me.txtbxWorkflow = New coRTex.MyTextEdit()
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        Me.chkbxApplyToAll = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.Panel2.SuspendLayout()
        Me.GroupPanel2.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.TableLayoutPanel6.SuspendLayout()
        Me.TableLayoutPanel5.SuspendLayout()
        Me.GroupPanel1.SuspendLayout()
        Me.tools.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel2
        '
        resources.ApplyResources(Me.Panel2, "Panel2")
        Me.Panel2.Controls.Add(Me.m_Workflow)
        Me.Panel2.Name = "Panel2"
        '
        'm_Workflow
        '
        resources.ApplyResources(Me.m_Workflow, "m_Workflow")
        Me.m_Workflow.Name = "m_Workflow"
        '
        'GroupPanel2
        '
        resources.ApplyResources(Me.GroupPanel2, "GroupPanel2")
        '
        '
        '
        Me.GroupPanel2.CanvasColor = System.Drawing.SystemColors.Control
        Me.GroupPanel2.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.GroupPanel2.Controls.Add(Me.TableLayoutPanel1)
        Me.GroupPanel2.DisabledBackColor = System.Drawing.Color.Empty
        Me.GroupPanel2.Name = "GroupPanel2"
        '
        '
        '
        Me.GroupPanel2.Style.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemPressedBackground2
        Me.GroupPanel2.Style.BackColorGradientAngle = 90
        Me.GroupPanel2.Style.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemPressedBackground
        Me.GroupPanel2.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel2.Style.BorderBottomWidth = 1
        Me.GroupPanel2.Style.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemPressedBorder
        Me.GroupPanel2.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel2.Style.BorderLeftWidth = 1
        Me.GroupPanel2.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel2.Style.BorderRightWidth = 1
        Me.GroupPanel2.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel2.Style.BorderTopWidth = 1
        Me.GroupPanel2.Style.CornerDiameter = 4
        Me.GroupPanel2.Style.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        Me.GroupPanel2.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.GroupPanel2.Style.TextColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemPressedText
        Me.GroupPanel2.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        '
        '
        '
        Me.GroupPanel2.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.GroupPanel2.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'TableLayoutPanel1
        '
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.m_btnAdd, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel2, 0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'm_btnAdd
        '
        Me.m_btnAdd.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        resources.ApplyResources(Me.m_btnAdd, "m_btnAdd")
        Me.m_btnAdd.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        Me.m_btnAdd.Image = My.Resources.Resources.SB_New
        Me.m_btnAdd.Name = "m_btnAdd"
        Me.m_btnAdd.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.m_btnAdd.SymbolColor = System.Drawing.Color.Green
        '
        'TableLayoutPanel2
        '
        resources.ApplyResources(Me.TableLayoutPanel2, "TableLayoutPanel2")
        Me.TableLayoutPanel2.Controls.Add(Me.TableLayoutPanel6, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.TableLayoutPanel5, 1, 0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        '
        'TableLayoutPanel6
        '
        resources.ApplyResources(Me.TableLayoutPanel6, "TableLayoutPanel6")
        Me.TableLayoutPanel6.Controls.Add(Me.Label3, 0, 1)
        Me.TableLayoutPanel6.Controls.Add(Me.Label2, 0, 0)
        Me.TableLayoutPanel6.Name = "TableLayoutPanel6"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'TableLayoutPanel5
        '
        resources.ApplyResources(Me.TableLayoutPanel5, "TableLayoutPanel5")
        Me.TableLayoutPanel5.Controls.Add(Me.m_cboCategory, 0, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.m_cboTask, 0, 1)
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        '
        'm_cboCategory
        '
        Me.m_cboCategory.DisplayMember = "Text"
        resources.ApplyResources(Me.m_cboCategory, "m_cboCategory")
        Me.m_cboCategory.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.m_cboCategory.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.m_cboCategory.FormattingEnabled = True
        Me.m_cboCategory.Name = "m_cboCategory"
        Me.m_cboCategory.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        '
        'm_cboTask
        '
        Me.m_cboTask.DisplayMember = "Text"
        resources.ApplyResources(Me.m_cboTask, "m_cboTask")
        Me.m_cboTask.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.m_cboTask.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.m_cboTask.FormattingEnabled = True
        Me.m_cboTask.Name = "m_cboTask"
        Me.m_cboTask.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        '
        'GroupPanel1
        '
        resources.ApplyResources(Me.GroupPanel1, "GroupPanel1")
        '
        '
        '
        Me.GroupPanel1.CanvasColor = System.Drawing.SystemColors.Control
        Me.GroupPanel1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.GroupPanel1.Controls.Add(Me.Panel2)
        Me.GroupPanel1.DisabledBackColor = System.Drawing.Color.Empty
        Me.GroupPanel1.Name = "GroupPanel1"
        '
        '
        '
        Me.GroupPanel1.Style.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemPressedBackground2
        Me.GroupPanel1.Style.BackColorGradientAngle = 90
        Me.GroupPanel1.Style.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemPressedBackground
        Me.GroupPanel1.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel1.Style.BorderBottomWidth = 1
        Me.GroupPanel1.Style.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemPressedBorder
        Me.GroupPanel1.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel1.Style.BorderLeftWidth = 1
        Me.GroupPanel1.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel1.Style.BorderRightWidth = 1
        Me.GroupPanel1.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel1.Style.BorderTopWidth = 1
        Me.GroupPanel1.Style.CornerDiameter = 4
        Me.GroupPanel1.Style.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        Me.GroupPanel1.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.GroupPanel1.Style.TextColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemPressedText
        Me.GroupPanel1.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        '
        '
        '
        Me.GroupPanel1.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.GroupPanel1.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'tools
        '
        Me.tools.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tools.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.tools.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewButton, Me.OpenButton, Me.SaveButton, Me.SaveAsButton, Me.GoButton, Me.PauseButton, Me.StopButton})
        resources.ApplyResources(Me.tools, "tools")
        Me.tools.Name = "tools"
        Me.tools.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        '
        'NewButton
        '
        Me.NewButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.NewButton.Image = My.Resources.Resources._New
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
        'GoButton
        '
        Me.GoButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.GoButton.Image = My.Resources.Resources.Run_Image
        Me.GoButton.Name = "GoButton"
        resources.ApplyResources(Me.GoButton, "GoButton")
        '
        'PauseButton
        '
        Me.PauseButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.PauseButton.Image = My.Resources.Resources.windowsmediaplayerpausebutton
        Me.PauseButton.Name = "PauseButton"
        resources.ApplyResources(Me.PauseButton, "PauseButton")
        '
        'StopButton
        '
        Me.StopButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.StopButton.Image = My.Resources.Resources.Pause_Image
        resources.ApplyResources(Me.StopButton, "StopButton")
        Me.StopButton.Name = "StopButton"
        '
        'Panel1
        '
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Name = "Panel1"
        '
        'txtbxWorkflow
        '
        Me.txtbxWorkflow.Alignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.txtbxWorkflow.AllowEmpty = False
        resources.ApplyResources(Me.txtbxWorkflow, "txtbxWorkflow")
        Me.txtbxWorkflow.BackColor = System.Drawing.SystemColors.Window
        Me.txtbxWorkflow.BackColorOle = -2147483643
        Me.txtbxWorkflow.FontSize = 8.0!
        Me.txtbxWorkflow.MinDigits = 1
        Me.txtbxWorkflow.Name = "txtbxWorkflow"
        Me.txtbxWorkflow.Type = coRTex.MyTextEdit.DataType.Type_String
        '
        'BackgroundWorker1
        '
        '
        'chkbxApplyToAll
        '
        Me.chkbxApplyToAll.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.chkbxApplyToAll.BackgroundStyle.BorderLightGradientAngle = 0
        Me.chkbxApplyToAll.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        resources.ApplyResources(Me.chkbxApplyToAll, "chkbxApplyToAll")
        Me.chkbxApplyToAll.Name = "chkbxApplyToAll"
        Me.chkbxApplyToAll.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        '
        'WorkflowControl
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.chkbxApplyToAll)
        Me.Controls.Add(Me.txtbxWorkflow)
        Me.Controls.Add(Me.GroupPanel1)
        Me.Controls.Add(Me.GroupPanel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.tools)
        Me.Name = "WorkflowControl"
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.GroupPanel2.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel6.ResumeLayout(False)
        Me.TableLayoutPanel6.PerformLayout()
        Me.TableLayoutPanel5.ResumeLayout(False)
        Me.GroupPanel1.ResumeLayout(False)
        Me.tools.ResumeLayout(False)
        Me.tools.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Private WithEvents tools As System.Windows.Forms.ToolStrip
    Private WithEvents NewButton As System.Windows.Forms.ToolStripButton
    Private WithEvents OpenButton As System.Windows.Forms.ToolStripButton
    Private WithEvents SaveButton As System.Windows.Forms.ToolStripButton
    Private WithEvents SaveAsButton As System.Windows.Forms.ToolStripButton
    Private WithEvents GoButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Private WithEvents m_cboCategory As DevComponents.DotNetBar.Controls.ComboBoxEx
    Private WithEvents m_cboTask As DevComponents.DotNetBar.Controls.ComboBoxEx
    Private WithEvents m_btnAdd As DevComponents.DotNetBar.ButtonX
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents TableLayoutPanel2 As TableLayoutPanel
    Friend WithEvents TableLayoutPanel6 As TableLayoutPanel
    Friend WithEvents Label3 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents TableLayoutPanel5 As TableLayoutPanel
    Private WithEvents m_Workflow As Windows.Forms.Panel
    Private WithEvents GroupPanel2 As DevComponents.DotNetBar.Controls.GroupPanel
    Private WithEvents GroupPanel1 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents SaveWorkflowFileDialog As Windows.Forms.SaveFileDialog
    Friend WithEvents txtbxWorkflow As MyTextEdit
    Friend WithEvents PauseButton As Windows.Forms.ToolStripButton
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents StopButton As Windows.Forms.ToolStripButton
    Friend WithEvents chkbxApplyToAll As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents Panel2 As Windows.Forms.Panel
End Class
