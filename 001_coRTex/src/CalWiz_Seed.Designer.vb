<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CalWiz_Seed
    Inherits coRTex.WizardPage_Base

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CalWiz_Seed))
        Me.Initial_PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.CommentLabel = New System.Windows.Forms.Label()
        Me.CheckClean_Button = New System.Windows.Forms.Button()
        Me.Filename = New coRTex.FilenameWithOverwrite()
        Me.Btn_Settings = New System.Windows.Forms.Button()
        CType(Me.Initial_PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Initial_PictureBox1
        '
        Me.Initial_PictureBox1.BackgroundImage = My.Resources.Resources.CalFrame_Ned
        resources.ApplyResources(Me.Initial_PictureBox1, "Initial_PictureBox1")
        Me.Initial_PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Initial_PictureBox1.Name = "Initial_PictureBox1"
        Me.Initial_PictureBox1.TabStop = False
        '
        'CommentLabel
        '
        resources.ApplyResources(Me.CommentLabel, "CommentLabel")
        Me.CommentLabel.BackColor = System.Drawing.Color.Transparent
        Me.CommentLabel.Name = "CommentLabel"
        '
        'CheckClean_Button
        '
        Me.CheckClean_Button.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.CheckClean_Button, "CheckClean_Button")
        Me.CheckClean_Button.Name = "CheckClean_Button"
        Me.CheckClean_Button.UseVisualStyleBackColor = False
        '
        'Filename
        '
        Me.Filename.BackColor = System.Drawing.Color.Transparent
        Me.Filename.Filename = Nothing
        resources.ApplyResources(Me.Filename, "Filename")
        Me.Filename.Name = "Filename"
        '
        'Btn_Settings
        '
        Me.Btn_Settings.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Btn_Settings, "Btn_Settings")
        Me.Btn_Settings.Name = "Btn_Settings"
        Me.Btn_Settings.UseVisualStyleBackColor = False
        '
        'CalWiz_Seed
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Initial_PictureBox1)
        Me.Controls.Add(Me.CommentLabel)
        Me.Controls.Add(Me.CheckClean_Button)
        Me.Controls.Add(Me.Filename)
        Me.Controls.Add(Me.Btn_Settings)
        Me.Name = "CalWiz_Seed"
        CType(Me.Initial_PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents CommentLabel As System.Windows.Forms.Label
    Friend WithEvents Filename As FilenameWithOverwrite
    Friend WithEvents Initial_PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents CheckClean_Button As System.Windows.Forms.Button
    Friend WithEvents Btn_Settings As System.Windows.Forms.Button

End Class
