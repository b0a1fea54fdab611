<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PostProcessToolBarOptions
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PostProcessToolBarOptions))
        Me.ToolStripOptionsBox = New System.Windows.Forms.GroupBox()
        Me.ShowCB = New System.Windows.Forms.CheckBox()
        Me.ToolTipCB = New System.Windows.Forms.CheckBox()
        Me.TextOnlyRB = New System.Windows.Forms.RadioButton()
        Me.IconsOnlyRB = New System.Windows.Forms.RadioButton()
        Me.IconsAndTextRB = New System.Windows.Forms.RadioButton()
        Me.IconOptionsBox = New System.Windows.Forms.GroupBox()
        Me.InfoLabel = New System.Windows.Forms.Label()
        Me.MultilineCB = New System.Windows.Forms.CheckBox()
        Me.ToolStripOptionsBox.SuspendLayout()
        Me.IconOptionsBox.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStripOptionsBox
        '
        resources.ApplyResources(Me.ToolStripOptionsBox, "ToolStripOptionsBox")
        Me.ToolStripOptionsBox.Controls.Add(Me.MultilineCB)
        Me.ToolStripOptionsBox.Controls.Add(Me.ShowCB)
        Me.ToolStripOptionsBox.Controls.Add(Me.ToolTipCB)
        Me.ToolStripOptionsBox.Controls.Add(Me.TextOnlyRB)
        Me.ToolStripOptionsBox.Controls.Add(Me.IconsOnlyRB)
        Me.ToolStripOptionsBox.Controls.Add(Me.IconsAndTextRB)
        Me.ToolStripOptionsBox.Name = "ToolStripOptionsBox"
        Me.ToolStripOptionsBox.TabStop = False
        '
        'ShowCB
        '
        resources.ApplyResources(Me.ShowCB, "ShowCB")
        Me.ShowCB.Name = "ShowCB"
        Me.ShowCB.UseVisualStyleBackColor = True
        '
        'ToolTipCB
        '
        resources.ApplyResources(Me.ToolTipCB, "ToolTipCB")
        Me.ToolTipCB.Name = "ToolTipCB"
        Me.ToolTipCB.UseVisualStyleBackColor = True
        '
        'TextOnlyRB
        '
        resources.ApplyResources(Me.TextOnlyRB, "TextOnlyRB")
        Me.TextOnlyRB.Name = "TextOnlyRB"
        Me.TextOnlyRB.TabStop = True
        Me.TextOnlyRB.UseVisualStyleBackColor = True
        '
        'IconsOnlyRB
        '
        resources.ApplyResources(Me.IconsOnlyRB, "IconsOnlyRB")
        Me.IconsOnlyRB.Name = "IconsOnlyRB"
        Me.IconsOnlyRB.TabStop = True
        Me.IconsOnlyRB.UseVisualStyleBackColor = True
        '
        'IconsAndTextRB
        '
        resources.ApplyResources(Me.IconsAndTextRB, "IconsAndTextRB")
        Me.IconsAndTextRB.Name = "IconsAndTextRB"
        Me.IconsAndTextRB.TabStop = True
        Me.IconsAndTextRB.UseVisualStyleBackColor = True
        '
        'IconOptionsBox
        '
        resources.ApplyResources(Me.IconOptionsBox, "IconOptionsBox")
        Me.IconOptionsBox.Controls.Add(Me.InfoLabel)
        Me.IconOptionsBox.Name = "IconOptionsBox"
        Me.IconOptionsBox.TabStop = False
        '
        'InfoLabel
        '
        resources.ApplyResources(Me.InfoLabel, "InfoLabel")
        Me.InfoLabel.Name = "InfoLabel"
        '
        'MultilineCB
        '
        resources.ApplyResources(Me.MultilineCB, "MultilineCB")
        Me.MultilineCB.Name = "MultilineCB"
        Me.MultilineCB.UseVisualStyleBackColor = True
        '
        'PostProcessToolBarOptions
        '
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.ToolStripOptionsBox)
        Me.Controls.Add(Me.IconOptionsBox)
        Me.Name = "PostProcessToolBarOptions"
        Me.ToolStripOptionsBox.ResumeLayout(False)
        Me.ToolStripOptionsBox.PerformLayout()
        Me.IconOptionsBox.ResumeLayout(False)
        Me.IconOptionsBox.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents InfoLabel As Label
    Private WithEvents ToolStripOptionsBox As GroupBox
    Private WithEvents TextOnlyRB As RadioButton
    Private WithEvents IconsOnlyRB As RadioButton
    Private WithEvents IconsAndTextRB As RadioButton
    Private WithEvents IconOptionsBox As GroupBox
    Private WithEvents ToolTipCB As CheckBox
    Private WithEvents ShowCB As CheckBox
    Private WithEvents MultilineCB As CheckBox
End Class
