<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class CreateOrthotrakModelForm
    Inherits coRTex.SmartForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents JointFile As System.Windows.Forms.TextBox
    Public WithEvents InitPoseFile As System.Windows.Forms.TextBox
    Public BrowserOpen As System.Windows.Forms.OpenFileDialog
    Public WithEvents Cancel As System.Windows.Forms.Button
    Public WithEvents CreateModel As System.Windows.Forms.Button
    Public WithEvents BrowseForInitPosefile As System.Windows.Forms.Button
    Public WithEvents BrowseForJntFile As System.Windows.Forms.Button
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CreateOrthotrakModelForm))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.JointFile = New System.Windows.Forms.TextBox()
        Me.InitPoseFile = New System.Windows.Forms.TextBox()
        Me.BrowserOpen = New System.Windows.Forms.OpenFileDialog()
        Me.Cancel = New System.Windows.Forms.Button()
        Me.CreateModel = New System.Windows.Forms.Button()
        Me.BrowseForInitPosefile = New System.Windows.Forms.Button()
        Me.BrowseForJntFile = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'JointFile
        '
        Me.JointFile.AcceptsReturn = True
        resources.ApplyResources(Me.JointFile, "JointFile")
        Me.JointFile.BackColor = System.Drawing.SystemColors.Control
        Me.JointFile.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.JointFile.ForeColor = System.Drawing.SystemColors.ControlText
        Me.JointFile.Name = "JointFile"
        Me.JointFile.ReadOnly = True
        '
        'InitPoseFile
        '
        Me.InitPoseFile.AcceptsReturn = True
        resources.ApplyResources(Me.InitPoseFile, "InitPoseFile")
        Me.InitPoseFile.BackColor = System.Drawing.SystemColors.Control
        Me.InitPoseFile.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.InitPoseFile.ForeColor = System.Drawing.SystemColors.ControlText
        Me.InitPoseFile.Name = "InitPoseFile"
        Me.InitPoseFile.ReadOnly = True
        '
        'Cancel
        '
        Me.Cancel.BackColor = System.Drawing.SystemColors.Control
        Me.Cancel.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.Cancel, "Cancel")
        Me.Cancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Cancel.Name = "Cancel"
        Me.Cancel.UseVisualStyleBackColor = False
        '
        'CreateModel
        '
        Me.CreateModel.BackColor = System.Drawing.SystemColors.Control
        Me.CreateModel.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.CreateModel, "CreateModel")
        Me.CreateModel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CreateModel.Name = "CreateModel"
        Me.CreateModel.UseVisualStyleBackColor = False
        '
        'BrowseForInitPosefile
        '
        resources.ApplyResources(Me.BrowseForInitPosefile, "BrowseForInitPosefile")
        Me.BrowseForInitPosefile.BackColor = System.Drawing.SystemColors.Control
        Me.BrowseForInitPosefile.Cursor = System.Windows.Forms.Cursors.Default
        Me.BrowseForInitPosefile.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BrowseForInitPosefile.Name = "BrowseForInitPosefile"
        Me.BrowseForInitPosefile.UseVisualStyleBackColor = False
        '
        'BrowseForJntFile
        '
        resources.ApplyResources(Me.BrowseForJntFile, "BrowseForJntFile")
        Me.BrowseForJntFile.BackColor = System.Drawing.SystemColors.Control
        Me.BrowseForJntFile.Cursor = System.Windows.Forms.Cursors.Default
        Me.BrowseForJntFile.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BrowseForJntFile.Name = "BrowseForJntFile"
        Me.BrowseForJntFile.UseVisualStyleBackColor = False
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Name = "Label2"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Name = "Label1"
        '
        'CreateOrthotrakModelForm
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.JointFile)
        Me.Controls.Add(Me.InitPoseFile)
        Me.Controls.Add(Me.Cancel)
        Me.Controls.Add(Me.CreateModel)
        Me.Controls.Add(Me.BrowseForInitPosefile)
        Me.Controls.Add(Me.BrowseForJntFile)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "CreateOrthotrakModelForm"
        Me.ShowInTaskbar = False
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
