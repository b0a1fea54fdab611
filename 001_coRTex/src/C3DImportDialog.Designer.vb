<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class C3DImportDialog
    Inherits coRTex.SmartForm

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(C3DImportDialog))
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.ImportOptionsGB = New System.Windows.Forms.GroupBox()
        Me.CompressUnnamedCB = New System.Windows.Forms.CheckBox()
        Me.IgnoreStarMarkersCB = New System.Windows.Forms.CheckBox()
        Me.ForceOneSubjectCB = New System.Windows.Forms.CheckBox()
        Me.NamesDescCB = New System.Windows.Forms.CheckBox()
        Me.UpAxisGB = New System.Windows.Forms.GroupBox()
        Me.ZUpRB = New System.Windows.Forms.RadioButton()
        Me.YUpRB = New System.Windows.Forms.RadioButton()
        Me.ChannelGB = New System.Windows.Forms.GroupBox()
        Me.ChannelPanel = New System.Windows.Forms.Panel()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.ImportOptionsGB.SuspendLayout()
        Me.UpAxisGB.SuspendLayout()
        Me.ChannelGB.SuspendLayout()
        Me.SuspendLayout()
        '
        'Cancel_Button
        '
        resources.ApplyResources(Me.Cancel_Button, "Cancel_Button")
        Me.Cancel_Button.BackColor = System.Drawing.Color.Transparent
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.UseVisualStyleBackColor = False
        '
        'ImportOptionsGB
        '
        resources.ApplyResources(Me.ImportOptionsGB, "ImportOptionsGB")
        Me.ImportOptionsGB.BackColor = System.Drawing.Color.Transparent
        Me.ImportOptionsGB.Controls.Add(Me.CompressUnnamedCB)
        Me.ImportOptionsGB.Controls.Add(Me.IgnoreStarMarkersCB)
        Me.ImportOptionsGB.Controls.Add(Me.ForceOneSubjectCB)
        Me.ImportOptionsGB.Controls.Add(Me.NamesDescCB)
        Me.ImportOptionsGB.Name = "ImportOptionsGB"
        Me.ImportOptionsGB.TabStop = False
        '
        'CompressUnnamedCB
        '
        resources.ApplyResources(Me.CompressUnnamedCB, "CompressUnnamedCB")
        Me.CompressUnnamedCB.Name = "CompressUnnamedCB"
        Me.CompressUnnamedCB.UseVisualStyleBackColor = True
        '
        'IgnoreStarMarkersCB
        '
        resources.ApplyResources(Me.IgnoreStarMarkersCB, "IgnoreStarMarkersCB")
        Me.IgnoreStarMarkersCB.Name = "IgnoreStarMarkersCB"
        Me.IgnoreStarMarkersCB.UseVisualStyleBackColor = True
        '
        'ForceOneSubjectCB
        '
        resources.ApplyResources(Me.ForceOneSubjectCB, "ForceOneSubjectCB")
        Me.ForceOneSubjectCB.Name = "ForceOneSubjectCB"
        Me.ForceOneSubjectCB.UseVisualStyleBackColor = True
        '
        'NamesDescCB
        '
        resources.ApplyResources(Me.NamesDescCB, "NamesDescCB")
        Me.NamesDescCB.Name = "NamesDescCB"
        Me.NamesDescCB.UseVisualStyleBackColor = True
        '
        'UpAxisGB
        '
        resources.ApplyResources(Me.UpAxisGB, "UpAxisGB")
        Me.UpAxisGB.BackColor = System.Drawing.Color.Transparent
        Me.UpAxisGB.Controls.Add(Me.ZUpRB)
        Me.UpAxisGB.Controls.Add(Me.YUpRB)
        Me.UpAxisGB.Name = "UpAxisGB"
        Me.UpAxisGB.TabStop = False
        '
        'ZUpRB
        '
        resources.ApplyResources(Me.ZUpRB, "ZUpRB")
        Me.ZUpRB.Checked = True
        Me.ZUpRB.Name = "ZUpRB"
        Me.ZUpRB.TabStop = True
        Me.ZUpRB.UseVisualStyleBackColor = True
        '
        'YUpRB
        '
        resources.ApplyResources(Me.YUpRB, "YUpRB")
        Me.YUpRB.Name = "YUpRB"
        Me.YUpRB.UseVisualStyleBackColor = True
        '
        'ChannelGB
        '
        resources.ApplyResources(Me.ChannelGB, "ChannelGB")
        Me.ChannelGB.BackColor = System.Drawing.Color.Transparent
        Me.ChannelGB.Controls.Add(Me.ChannelPanel)
        Me.ChannelGB.Name = "ChannelGB"
        Me.ChannelGB.TabStop = False
        '
        'ChannelPanel
        '
        resources.ApplyResources(Me.ChannelPanel, "ChannelPanel")
        Me.ChannelPanel.Name = "ChannelPanel"
        '
        'OK_Button
        '
        resources.ApplyResources(Me.OK_Button, "OK_Button")
        Me.OK_Button.BackColor = System.Drawing.Color.Transparent
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.UseVisualStyleBackColor = False
        '
        'C3DImportDialog
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Cancel_Button)
        Me.Controls.Add(Me.ImportOptionsGB)
        Me.Controls.Add(Me.UpAxisGB)
        Me.Controls.Add(Me.ChannelGB)
        Me.Controls.Add(Me.OK_Button)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.HelpButton = True
        Me.HelpFile = "C3DImportPopup"
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "C3DImportDialog"
        Me.ShowInTaskbar = False
        Me.ImportOptionsGB.ResumeLayout(False)
        Me.ImportOptionsGB.PerformLayout()
        Me.UpAxisGB.ResumeLayout(False)
        Me.UpAxisGB.PerformLayout()
        Me.ChannelGB.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents ChannelGB As System.Windows.Forms.GroupBox
    Private WithEvents ChannelPanel As System.Windows.Forms.Panel
    Private WithEvents UpAxisGB As System.Windows.Forms.GroupBox
    Private WithEvents ZUpRB As System.Windows.Forms.RadioButton
    Private WithEvents YUpRB As System.Windows.Forms.RadioButton
    Private WithEvents ImportOptionsGB As System.Windows.Forms.GroupBox
    Private WithEvents NamesDescCB As System.Windows.Forms.CheckBox
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Private WithEvents OK_Button As System.Windows.Forms.Button
    Private WithEvents ForceOneSubjectCB As System.Windows.Forms.CheckBox
    Private WithEvents IgnoreStarMarkersCB As System.Windows.Forms.CheckBox
    Private WithEvents CompressUnnamedCB As System.Windows.Forms.CheckBox
End Class
