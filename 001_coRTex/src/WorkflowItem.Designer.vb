<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class WorkflowItem
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(WorkflowItem))
        Me.m_btnUp = New DevComponents.DotNetBar.ButtonX()
        Me.m_btnDown = New DevComponents.DotNetBar.ButtonX()
        Me.m_lblName = New DevComponents.DotNetBar.LabelX()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.m_btnDelete = New DevComponents.DotNetBar.ButtonX()
        Me.CheckBoxSkip = New System.Windows.Forms.CheckBox()
        Me.m_Progress = New DevComponents.DotNetBar.Controls.CircularProgress()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'm_btnUp
        '
        Me.m_btnUp.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        resources.ApplyResources(Me.m_btnUp, "m_btnUp")
        Me.m_btnUp.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.m_btnUp.Image = My.Resources.SB_MoveUp
        Me.m_btnUp.Name = "m_btnUp"
        Me.m_btnUp.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        '
        'm_btnDown
        '
        Me.m_btnDown.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        resources.ApplyResources(Me.m_btnDown, "m_btnDown")
        Me.m_btnDown.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.m_btnDown.Image = My.Resources.SB_MoveDown
        Me.m_btnDown.Name = "m_btnDown"
        Me.m_btnDown.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        '
        'm_lblName
        '
        resources.ApplyResources(Me.m_lblName, "m_lblName")
        Me.m_lblName.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.m_lblName.Name = "m_lblName"
        '
        'TableLayoutPanel1
        '
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.m_lblName, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.m_btnDelete, 5, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.m_btnDown, 4, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.m_btnUp, 3, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.CheckBoxSkip, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.m_Progress, 0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'm_btnDelete
        '
        Me.m_btnDelete.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        resources.ApplyResources(Me.m_btnDelete, "m_btnDelete")
        Me.m_btnDelete.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.m_btnDelete.Image = My.Resources.SB_Remove
        Me.m_btnDelete.Name = "m_btnDelete"
        Me.m_btnDelete.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        '
        'CheckBoxSkip
        '
        resources.ApplyResources(Me.CheckBoxSkip, "CheckBoxSkip")
        Me.CheckBoxSkip.Name = "CheckBoxSkip"
        Me.CheckBoxSkip.UseVisualStyleBackColor = True
        '
        'm_Progress
        '
        Me.m_Progress.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        resources.ApplyResources(Me.m_Progress, "m_Progress")
        Me.m_Progress.Name = "m_Progress"
        Me.m_Progress.Style = DevComponents.DotNetBar.eDotNetBarStyle.OfficeXP
        '
        'WorkflowItem
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Name = "WorkflowItem"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents m_btnUp As DevComponents.DotNetBar.ButtonX
    Private WithEvents m_btnDown As DevComponents.DotNetBar.ButtonX
    Private WithEvents m_lblName As DevComponents.DotNetBar.LabelX
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Private WithEvents m_btnDelete As DevComponents.DotNetBar.ButtonX
    Friend WithEvents CheckBoxSkip As System.Windows.Forms.CheckBox
    Friend WithEvents m_Progress As DevComponents.DotNetBar.Controls.CircularProgress

End Class
