<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CaptureMerger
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CaptureMerger))
        Me.m_CapturesToMerge = New System.Windows.Forms.TabControl()
        Me.m_lblToMerge = New System.Windows.Forms.Label()
        Me.m_lblLog = New System.Windows.Forms.Label()
        Me.m_SplitMain = New System.Windows.Forms.SplitContainer()
        Me.m_btnMerge = New System.Windows.Forms.Button()
        Me.m_btnRemoveCapture = New System.Windows.Forms.Button()
        Me.m_btnAddCapture = New System.Windows.Forms.Button()
        Me.m_btnClearLog = New System.Windows.Forms.Button()
        Me.m_txtLog = New System.Windows.Forms.RichTextBox()
        CType(Me.m_SplitMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.m_SplitMain.Panel1.SuspendLayout()
        Me.m_SplitMain.Panel2.SuspendLayout()
        Me.m_SplitMain.SuspendLayout()
        Me.SuspendLayout()
        '
        'm_CapturesToMerge
        '
        resources.ApplyResources(Me.m_CapturesToMerge, "m_CapturesToMerge")
        Me.m_CapturesToMerge.Name = "m_CapturesToMerge"
        Me.m_CapturesToMerge.SelectedIndex = 0
        '
        'm_lblToMerge
        '
        resources.ApplyResources(Me.m_lblToMerge, "m_lblToMerge")
        Me.m_lblToMerge.BackColor = System.Drawing.Color.Transparent
        Me.m_lblToMerge.Name = "m_lblToMerge"
        '
        'm_lblLog
        '
        resources.ApplyResources(Me.m_lblLog, "m_lblLog")
        Me.m_lblLog.BackColor = System.Drawing.Color.Transparent
        Me.m_lblLog.Name = "m_lblLog"
        '
        'm_SplitMain
        '
        Me.m_SplitMain.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.m_SplitMain, "m_SplitMain")
        Me.m_SplitMain.Name = "m_SplitMain"
        '
        'm_SplitMain.Panel1
        '
        Me.m_SplitMain.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.m_SplitMain.Panel1.Controls.Add(Me.m_btnMerge)
        Me.m_SplitMain.Panel1.Controls.Add(Me.m_btnRemoveCapture)
        Me.m_SplitMain.Panel1.Controls.Add(Me.m_btnAddCapture)
        Me.m_SplitMain.Panel1.Controls.Add(Me.m_lblToMerge)
        Me.m_SplitMain.Panel1.Controls.Add(Me.m_CapturesToMerge)
        '
        'm_SplitMain.Panel2
        '
        Me.m_SplitMain.Panel2.BackColor = System.Drawing.Color.Transparent
        Me.m_SplitMain.Panel2.Controls.Add(Me.m_btnClearLog)
        Me.m_SplitMain.Panel2.Controls.Add(Me.m_txtLog)
        Me.m_SplitMain.Panel2.Controls.Add(Me.m_lblLog)
        '
        'm_btnMerge
        '
        resources.ApplyResources(Me.m_btnMerge, "m_btnMerge")
        Me.m_btnMerge.Name = "m_btnMerge"
        Me.m_btnMerge.UseVisualStyleBackColor = True
        '
        'm_btnRemoveCapture
        '
        resources.ApplyResources(Me.m_btnRemoveCapture, "m_btnRemoveCapture")
        Me.m_btnRemoveCapture.Name = "m_btnRemoveCapture"
        Me.m_btnRemoveCapture.UseVisualStyleBackColor = True
        '
        'm_btnAddCapture
        '
        resources.ApplyResources(Me.m_btnAddCapture, "m_btnAddCapture")
        Me.m_btnAddCapture.Name = "m_btnAddCapture"
        Me.m_btnAddCapture.UseVisualStyleBackColor = True
        '
        'm_btnClearLog
        '
        resources.ApplyResources(Me.m_btnClearLog, "m_btnClearLog")
        Me.m_btnClearLog.Name = "m_btnClearLog"
        Me.m_btnClearLog.UseVisualStyleBackColor = True
        '
        'm_txtLog
        '
        resources.ApplyResources(Me.m_txtLog, "m_txtLog")
        Me.m_txtLog.Name = "m_txtLog"
        '
        'CaptureMerger
        '
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.m_SplitMain)
        Me.KeyPreview = True
        Me.Name = "CaptureMerger"
        Me.m_SplitMain.Panel1.ResumeLayout(False)
        Me.m_SplitMain.Panel1.PerformLayout()
        Me.m_SplitMain.Panel2.ResumeLayout(False)
        Me.m_SplitMain.Panel2.PerformLayout()
        CType(Me.m_SplitMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.m_SplitMain.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Private WithEvents m_CapturesToMerge As System.Windows.Forms.TabControl
    Private WithEvents m_lblToMerge As System.Windows.Forms.Label
    Private WithEvents m_lblLog As System.Windows.Forms.Label
    Private WithEvents m_SplitMain As System.Windows.Forms.SplitContainer
    Private WithEvents m_btnRemoveCapture As System.Windows.Forms.Button
    Private WithEvents m_btnAddCapture As System.Windows.Forms.Button
    Private WithEvents m_btnMerge As System.Windows.Forms.Button
    Private WithEvents m_btnClearLog As System.Windows.Forms.Button
    Private WithEvents m_txtLog As System.Windows.Forms.RichTextBox
End Class
