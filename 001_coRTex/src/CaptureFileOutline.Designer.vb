<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CaptureFileOutline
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CaptureFileOutline))
        Me.FileTree = New System.Windows.Forms.TreeView()
        Me.FileNameToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.SuspendLayout()
        '
        'FileTree
        '
        resources.ApplyResources(Me.FileTree, "FileTree")
        Me.FileTree.Name = "FileTree"
        '
        'FileNameToolTip
        '
        Me.FileNameToolTip.AutomaticDelay = 1500
        Me.FileNameToolTip.AutoPopDelay = 15000
        Me.FileNameToolTip.InitialDelay = 1500
        Me.FileNameToolTip.ReshowDelay = 1500
        Me.FileNameToolTip.ShowAlways = True
        '
        'CaptureFileOutline
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.FileTree)
        Me.Name = "CaptureFileOutline"
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents FileTree As System.Windows.Forms.TreeView
    Private WithEvents FileNameToolTip As System.Windows.Forms.ToolTip

End Class
