<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DirectoryBrowser
    Inherits coRTex.MyUserControl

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DirectoryBrowser))
        Me.DirectoryTree = New System.Windows.Forms.TreeView()
        Me.btnAddToMyFolders = New System.Windows.Forms.Button()
        Me.btnRemoveFromMyFolders = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'DirectoryTree
        '
        resources.ApplyResources(Me.DirectoryTree, "DirectoryTree")
        Me.DirectoryTree.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DirectoryTree.HideSelection = False
        Me.DirectoryTree.LabelEdit = True
        Me.DirectoryTree.Name = "DirectoryTree"
        '
        'btnAddToMyFolders
        '
        resources.ApplyResources(Me.btnAddToMyFolders, "btnAddToMyFolders")
        Me.btnAddToMyFolders.Name = "btnAddToMyFolders"
        Me.btnAddToMyFolders.UseVisualStyleBackColor = True
        '
        'btnRemoveFromMyFolders
        '
        resources.ApplyResources(Me.btnRemoveFromMyFolders, "btnRemoveFromMyFolders")
        Me.btnRemoveFromMyFolders.Name = "btnRemoveFromMyFolders"
        Me.btnRemoveFromMyFolders.UseVisualStyleBackColor = True
        '
        'DirectoryBrowser
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Controls.Add(Me.btnAddToMyFolders)
        Me.Controls.Add(Me.btnRemoveFromMyFolders)
        Me.Controls.Add(Me.DirectoryTree)
        Me.Name = "DirectoryBrowser"
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents DirectoryTree As System.Windows.Forms.TreeView
    Private WithEvents btnAddToMyFolders As System.Windows.Forms.Button
    Private WithEvents btnRemoveFromMyFolders As System.Windows.Forms.Button

End Class
