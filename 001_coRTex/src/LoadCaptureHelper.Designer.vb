<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LoadCaptureHelper
    Inherits MyUserControl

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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(LoadCaptureHelper))
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CurDirToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExeDirToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MacDirToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UserFilesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SamplesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.DirHistoryList1 = New coRTex.DirHistoryList()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.CurDirCaptures = New coRTex.cComboBoxAdv()
        Me.btnExtraCaptures = New System.Windows.Forms.Button()
        Me.btnBrowse = New System.Windows.Forms.Button()
        Me.BtnExplorer = New System.Windows.Forms.PictureBox()
        Me.ContextMenuStrip1.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.BtnExplorer, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CurDirToolStripMenuItem, Me.ExeDirToolStripMenuItem, Me.MacDirToolStripMenuItem, Me.UserFilesToolStripMenuItem, Me.SamplesToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.ShowImageMargin = False
        resources.ApplyResources(Me.ContextMenuStrip1, "ContextMenuStrip1")
        '
        'CurDirToolStripMenuItem
        '
        Me.CurDirToolStripMenuItem.Name = "CurDirToolStripMenuItem"
        resources.ApplyResources(Me.CurDirToolStripMenuItem, "CurDirToolStripMenuItem")
        '
        'ExeDirToolStripMenuItem
        '
        Me.ExeDirToolStripMenuItem.Name = "ExeDirToolStripMenuItem"
        resources.ApplyResources(Me.ExeDirToolStripMenuItem, "ExeDirToolStripMenuItem")
        '
        'MacDirToolStripMenuItem
        '
        Me.MacDirToolStripMenuItem.Name = "MacDirToolStripMenuItem"
        resources.ApplyResources(Me.MacDirToolStripMenuItem, "MacDirToolStripMenuItem")
        '
        'UserFilesToolStripMenuItem
        '
        Me.UserFilesToolStripMenuItem.Name = "UserFilesToolStripMenuItem"
        resources.ApplyResources(Me.UserFilesToolStripMenuItem, "UserFilesToolStripMenuItem")
        '
        'SamplesToolStripMenuItem
        '
        Me.SamplesToolStripMenuItem.Name = "SamplesToolStripMenuItem"
        resources.ApplyResources(Me.SamplesToolStripMenuItem, "SamplesToolStripMenuItem")
        '
        'SplitContainer1
        '
        Me.SplitContainer1.BackColor = System.Drawing.SystemColors.ControlLight
        resources.ApplyResources(Me.SplitContainer1, "SplitContainer1")
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.BackColor = System.Drawing.SystemColors.Control
        Me.SplitContainer1.Panel1.Controls.Add(Me.DirHistoryList1)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.BackColor = System.Drawing.SystemColors.Control
        Me.SplitContainer1.Panel2.Controls.Add(Me.TableLayoutPanel1)
        '
        'DirHistoryList1
        '
        Me.DirHistoryList1.CurrentDir = Nothing
        resources.ApplyResources(Me.DirHistoryList1, "DirHistoryList1")
        Me.DirHistoryList1.Label = "Current Directory:"
        Me.DirHistoryList1.Name = "DirHistoryList1"
        Me.DirHistoryList1.ShowButtons = True
        '
        'TableLayoutPanel1
        '
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.Label1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.CurDirCaptures, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.btnExtraCaptures, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.btnBrowse, 3, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.BtnExplorer, 4, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'CurDirCaptures
        '
        resources.ApplyResources(Me.CurDirCaptures, "CurDirCaptures")
        Me.CurDirCaptures.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CurDirCaptures.FormattingEnabled = True
        Me.CurDirCaptures.Name = "CurDirCaptures"
        '
        'btnExtraCaptures
        '
        resources.ApplyResources(Me.btnExtraCaptures, "btnExtraCaptures")
        Me.btnExtraCaptures.Image = My.Resources.Resources.plus_10x10
        Me.btnExtraCaptures.Name = "btnExtraCaptures"
        Me.btnExtraCaptures.UseVisualStyleBackColor = True
        '
        'btnBrowse
        '
        resources.ApplyResources(Me.btnBrowse, "btnBrowse")
        Me.btnBrowse.Name = "btnBrowse"
        Me.btnBrowse.UseVisualStyleBackColor = True
        '
        'BtnExplorer
        '
        resources.ApplyResources(Me.BtnExplorer, "BtnExplorer")
        Me.BtnExplorer.Name = "BtnExplorer"
        Me.BtnExplorer.TabStop = False
        '
        'LoadCaptureHelper
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.SplitContainer1)
        Me.Name = "LoadCaptureHelper"
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        CType(Me.BtnExplorer, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents DirHistoryList1 As DirHistoryList
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents CurDirCaptures As cComboBoxAdv
    Private WithEvents btnBrowse As System.Windows.Forms.Button
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents CurDirToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExeDirToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UserFilesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SamplesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MacDirToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents BtnExplorer As System.Windows.Forms.PictureBox
    Friend WithEvents btnExtraCaptures As System.Windows.Forms.Button

End Class
