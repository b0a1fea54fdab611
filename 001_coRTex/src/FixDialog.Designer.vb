<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FixDialog
    Inherits SmartForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim m_tblMain As System.Windows.Forms.TableLayoutPanel
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FixDialog))
        Me.m_lblBody = New System.Windows.Forms.Label()
        Me.m_lblBodyTitle = New System.Windows.Forms.Label()
        Me.m_ControlsPanel = New System.Windows.Forms.Panel()
        Me.m_lblWarning = New System.Windows.Forms.Label()
        Me.m_lblProgressStatus = New System.Windows.Forms.Label()
        Me.m_Progress = New coRTex.ProgressControl()
        Me.m_PanelTitle = New System.Windows.Forms.Panel()
        Me.m_lblTitle = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.m_btnCancel = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.m_btnNext = New System.Windows.Forms.Button()
        Me.NotifyIcon1 = New System.Windows.Forms.NotifyIcon(Me.components)
        m_tblMain = New System.Windows.Forms.TableLayoutPanel()
        Dim m_StatusTable As System.Windows.Forms.TableLayoutPanel = New System.Windows.Forms.TableLayoutPanel()
        Dim m_tblButtons As System.Windows.Forms.TableLayoutPanel = New System.Windows.Forms.TableLayoutPanel()
        m_tblMain.SuspendLayout()
        m_StatusTable.SuspendLayout()
        Me.m_PanelTitle.SuspendLayout()
        m_tblButtons.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'm_tblMain
        '
        resources.ApplyResources(m_tblMain, "m_tblMain")
        m_tblMain.Controls.Add(Me.m_lblBody, 0, 3)
        m_tblMain.Controls.Add(Me.m_lblBodyTitle, 0, 2)
        m_tblMain.Controls.Add(Me.m_ControlsPanel, 0, 4)
        m_tblMain.Controls.Add(Me.m_lblWarning, 0, 1)
        m_tblMain.Controls.Add(m_StatusTable, 0, 5)
        m_tblMain.Controls.Add(Me.m_PanelTitle, 0, 0)
        m_tblMain.Controls.Add(m_tblButtons, 0, 6)
        m_tblMain.Name = "m_tblMain"
        '
        'm_lblBody
        '
        resources.ApplyResources(Me.m_lblBody, "m_lblBody")
        Me.m_lblBody.Name = "m_lblBody"
        '
        'm_lblBodyTitle
        '
        resources.ApplyResources(Me.m_lblBodyTitle, "m_lblBodyTitle")
        Me.m_lblBodyTitle.Name = "m_lblBodyTitle"
        '
        'm_ControlsPanel
        '
        resources.ApplyResources(Me.m_ControlsPanel, "m_ControlsPanel")
        Me.m_ControlsPanel.Name = "m_ControlsPanel"
        '
        'm_lblWarning
        '
        resources.ApplyResources(Me.m_lblWarning, "m_lblWarning")
        Me.m_lblWarning.Name = "m_lblWarning"
        '
        'm_StatusTable
        '
        resources.ApplyResources(m_StatusTable, "m_StatusTable")
        m_StatusTable.Controls.Add(Me.m_lblProgressStatus, 0, 0)
        m_StatusTable.Controls.Add(Me.m_Progress, 0, 1)
        m_StatusTable.Name = "m_StatusTable"
        '
        'm_lblProgressStatus
        '
        resources.ApplyResources(Me.m_lblProgressStatus, "m_lblProgressStatus")
        Me.m_lblProgressStatus.Name = "m_lblProgressStatus"
        '
        'm_Progress
        '
        resources.ApplyResources(Me.m_Progress, "m_Progress")
        Me.m_Progress.Name = "m_Progress"
        Me.m_Progress.StatusText = ""
        '
        'm_PanelTitle
        '
        Me.m_PanelTitle.Controls.Add(Me.m_lblTitle)
        resources.ApplyResources(Me.m_PanelTitle, "m_PanelTitle")
        Me.m_PanelTitle.Name = "m_PanelTitle"
        '
        'm_lblTitle
        '
        resources.ApplyResources(Me.m_lblTitle, "m_lblTitle")
        Me.m_lblTitle.Name = "m_lblTitle"
        '
        'm_tblButtons
        '
        resources.ApplyResources(m_tblButtons, "m_tblButtons")
        m_tblButtons.Controls.Add(Me.Panel2, 0, 0)
        m_tblButtons.Controls.Add(Me.Panel1, 1, 0)
        m_tblButtons.Name = "m_tblButtons"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.m_btnCancel)
        resources.ApplyResources(Me.Panel2, "Panel2")
        Me.Panel2.Name = "Panel2"
        '
        'm_btnCancel
        '
        resources.ApplyResources(Me.m_btnCancel, "m_btnCancel")
        Me.m_btnCancel.Name = "m_btnCancel"
        Me.m_btnCancel.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.m_btnNext)
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Name = "Panel1"
        '
        'm_btnNext
        '
        resources.ApplyResources(Me.m_btnNext, "m_btnNext")
        Me.m_btnNext.Name = "m_btnNext"
        Me.m_btnNext.UseVisualStyleBackColor = True
        '
        'NotifyIcon1
        '
        resources.ApplyResources(Me.NotifyIcon1, "NotifyIcon1")
        '
        'FixDialog
        '
        resources.ApplyResources(Me, "$this")
        Me.ControlBox = False
        Me.Controls.Add(m_tblMain)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.KeyPreview = True
        Me.Name = "FixDialog"
        Me.TopMost = True
        m_tblMain.ResumeLayout(False)
        m_tblMain.PerformLayout()
        m_StatusTable.ResumeLayout(False)
        m_StatusTable.PerformLayout()
        Me.m_PanelTitle.ResumeLayout(False)
        Me.m_PanelTitle.PerformLayout()
        m_tblButtons.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Private WithEvents m_PanelTitle As System.Windows.Forms.Panel
    Private WithEvents m_Progress As coRTex.ProgressControl
    Protected WithEvents m_lblProgressStatus As System.Windows.Forms.Label
    Protected WithEvents m_lblTitle As Label
    Private WithEvents m_lblBody As Label
    Private WithEvents m_lblWarning As Label
    Private WithEvents m_lblBodyTitle As Label
    Friend WithEvents NotifyIcon1 As System.Windows.Forms.NotifyIcon
    Friend WithEvents m_ControlsPanel As Panel
    Private WithEvents Panel2 As Panel
    Private WithEvents m_btnCancel As Button
    Private WithEvents Panel1 As Panel
    Private WithEvents m_btnNext As Button
End Class
