<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class CalWiz_WandStart
    Inherits coRTex.WizardPage_Base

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

    'Required by the Control Designer
    Private components As System.ComponentModel.IContainer

    ' NOTE: The following procedure is required by the Component Designer
    ' It can be modified using the Component Designer.  Do not modify it
    ' using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CalWiz_WandStart))
        Me.Initial_PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.CheckClean_Button = New System.Windows.Forms.Button()
        Me.UnitsLabel = New System.Windows.Forms.Label()
        Me.CommentLabel = New System.Windows.Forms.Label()
        Me.Label_WandLength = New System.Windows.Forms.Label()
        Me.Label_Seconds = New System.Windows.Forms.Label()
        Me.Label_Duration = New System.Windows.Forms.Label()
        Me.Filename = New coRTex.FilenameWithOverwrite()
        Me.TB_WandLength = New coRTex.MyTextEdit()
        Me.TB_Duration = New coRTex.MyTextEdit()
        Me.Btn_Settings = New System.Windows.Forms.Button()
        Me.ProtectCurrentLensCorrection_CheckBox = New System.Windows.Forms.CheckBox()
        CType(Me.Initial_PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Initial_PictureBox2
        '
        Me.Initial_PictureBox2.BackgroundImage = My.Resources.Resources.CalWand_Diagonal
        resources.ApplyResources(Me.Initial_PictureBox2, "Initial_PictureBox2")
        Me.Initial_PictureBox2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Initial_PictureBox2.Name = "Initial_PictureBox2"
        Me.Initial_PictureBox2.TabStop = False
        '
        'CheckClean_Button
        '
        resources.ApplyResources(Me.CheckClean_Button, "CheckClean_Button")
        Me.CheckClean_Button.BackColor = System.Drawing.Color.Transparent
        Me.CheckClean_Button.Name = "CheckClean_Button"
        Me.CheckClean_Button.UseVisualStyleBackColor = False
        '
        'UnitsLabel
        '
        resources.ApplyResources(Me.UnitsLabel, "UnitsLabel")
        Me.UnitsLabel.BackColor = System.Drawing.Color.Transparent
        Me.UnitsLabel.Name = "UnitsLabel"
        '
        'CommentLabel
        '
        resources.ApplyResources(Me.CommentLabel, "CommentLabel")
        Me.CommentLabel.BackColor = System.Drawing.Color.Transparent
        Me.CommentLabel.Name = "CommentLabel"
        '
        'Label_WandLength
        '
        resources.ApplyResources(Me.Label_WandLength, "Label_WandLength")
        Me.Label_WandLength.BackColor = System.Drawing.Color.Transparent
        Me.Label_WandLength.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label_WandLength.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label_WandLength.Name = "Label_WandLength"
        '
        'Label_Seconds
        '
        resources.ApplyResources(Me.Label_Seconds, "Label_Seconds")
        Me.Label_Seconds.BackColor = System.Drawing.Color.Transparent
        Me.Label_Seconds.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label_Seconds.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label_Seconds.Name = "Label_Seconds"
        '
        'Label_Duration
        '
        resources.ApplyResources(Me.Label_Duration, "Label_Duration")
        Me.Label_Duration.BackColor = System.Drawing.Color.Transparent
        Me.Label_Duration.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label_Duration.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label_Duration.Name = "Label_Duration"
        '
        'Filename
        '
        Me.Filename.BackColor = System.Drawing.Color.Transparent
        Me.Filename.Filename = Nothing
        resources.ApplyResources(Me.Filename, "Filename")
        Me.Filename.Name = "Filename"
        '
        'TB_WandLength
        '
        Me.TB_WandLength.Alignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.TB_WandLength.AllowEmpty = False
        Me.TB_WandLength.BackColor = System.Drawing.SystemColors.Window
        Me.TB_WandLength.BackColorOle = -2147483643
        Me.TB_WandLength.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.TB_WandLength, "TB_WandLength")
        Me.TB_WandLength.FontSize = 8.0!
        Me.TB_WandLength.MinDigits = 1
        Me.TB_WandLength.Name = "TB_WandLength"
        Me.TB_WandLength.Type = coRTex.MyTextEdit.DataType.Type_Single
        '
        'TB_Duration
        '
        Me.TB_Duration.Alignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.TB_Duration.AllowEmpty = False
        Me.TB_Duration.BackColor = System.Drawing.SystemColors.Window
        Me.TB_Duration.BackColorOle = -2147483643
        Me.TB_Duration.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.TB_Duration, "TB_Duration")
        Me.TB_Duration.FontSize = 8.0!
        Me.TB_Duration.MinDigits = 1
        Me.TB_Duration.Name = "TB_Duration"
        Me.TB_Duration.Type = coRTex.MyTextEdit.DataType.Type_Integer
        '
        'Btn_Settings
        '
        Me.Btn_Settings.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Btn_Settings, "Btn_Settings")
        Me.Btn_Settings.Name = "Btn_Settings"
        Me.Btn_Settings.UseVisualStyleBackColor = False
        '
        'ProtectCurrentLensCorrection_CheckBox
        '
        resources.ApplyResources(Me.ProtectCurrentLensCorrection_CheckBox, "ProtectCurrentLensCorrection_CheckBox")
        Me.ProtectCurrentLensCorrection_CheckBox.BackColor = System.Drawing.Color.Transparent
        Me.ProtectCurrentLensCorrection_CheckBox.Name = "ProtectCurrentLensCorrection_CheckBox"
        Me.ProtectCurrentLensCorrection_CheckBox.UseVisualStyleBackColor = False
        '
        'CalWiz_WandStart
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.ProtectCurrentLensCorrection_CheckBox)
        Me.Controls.Add(Me.Btn_Settings)
        Me.Controls.Add(Me.Initial_PictureBox2)
        Me.Controls.Add(Me.CheckClean_Button)
        Me.Controls.Add(Me.Filename)
        Me.Controls.Add(Me.UnitsLabel)
        Me.Controls.Add(Me.CommentLabel)
        Me.Controls.Add(Me.TB_WandLength)
        Me.Controls.Add(Me.TB_Duration)
        Me.Controls.Add(Me.Label_WandLength)
        Me.Controls.Add(Me.Label_Seconds)
        Me.Controls.Add(Me.Label_Duration)
        Me.Name = "CalWiz_WandStart"
        CType(Me.Initial_PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TB_Duration As MyTextEdit
    Friend WithEvents TB_WandLength As MyTextEdit
    Friend WithEvents Label_Seconds As Label
    Friend WithEvents Label_Duration As Label
    Friend WithEvents Label_WandLength As Label
    Friend WithEvents CommentLabel As Label
    Friend WithEvents UnitsLabel As Label
    Friend WithEvents Filename As FilenameWithOverwrite
    Friend WithEvents CheckClean_Button As Button
    Friend WithEvents Initial_PictureBox2 As PictureBox
    Friend WithEvents Btn_Settings As Button
    Friend WithEvents ProtectCurrentLensCorrection_CheckBox As System.Windows.Forms.CheckBox
End Class
