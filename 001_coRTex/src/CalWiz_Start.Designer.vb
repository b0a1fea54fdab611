<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CalWiz_Start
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CalWiz_Start))
        Me.Variation_GroupBox = New System.Windows.Forms.GroupBox()
        Me.RB_Floor = New System.Windows.Forms.RadioButton()
        Me.Floor_PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Refine_PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Update_PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Initial_PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.Update_PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.Initial_PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.RB_Refine = New System.Windows.Forms.RadioButton()
        Me.RB_Update = New System.Windows.Forms.RadioButton()
        Me.RB_Full = New System.Windows.Forms.RadioButton()
        Me.HighlightBox = New System.Windows.Forms.Panel()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.CB_UsingCustomSettings = New System.Windows.Forms.CheckBox()
        Me.CommentLabel = New System.Windows.Forms.Label()
        Me.ShowHelp_CheckBox = New System.Windows.Forms.CheckBox()
        Me.Variation_GroupBox.SuspendLayout()
        CType(Me.Floor_PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Refine_PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Update_PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Initial_PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Update_PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Initial_PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Variation_GroupBox
        '
        Me.Variation_GroupBox.BackColor = System.Drawing.Color.Transparent
        Me.Variation_GroupBox.Controls.Add(Me.RB_Floor)
        Me.Variation_GroupBox.Controls.Add(Me.Floor_PictureBox1)
        Me.Variation_GroupBox.Controls.Add(Me.Refine_PictureBox1)
        Me.Variation_GroupBox.Controls.Add(Me.Update_PictureBox1)
        Me.Variation_GroupBox.Controls.Add(Me.Initial_PictureBox2)
        Me.Variation_GroupBox.Controls.Add(Me.Update_PictureBox2)
        Me.Variation_GroupBox.Controls.Add(Me.Initial_PictureBox1)
        Me.Variation_GroupBox.Controls.Add(Me.RB_Refine)
        Me.Variation_GroupBox.Controls.Add(Me.RB_Update)
        Me.Variation_GroupBox.Controls.Add(Me.RB_Full)
        Me.Variation_GroupBox.Controls.Add(Me.HighlightBox)
        resources.ApplyResources(Me.Variation_GroupBox, "Variation_GroupBox")
        Me.Variation_GroupBox.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Variation_GroupBox.Name = "Variation_GroupBox"
        Me.Variation_GroupBox.TabStop = False
        '
        'RB_Floor
        '
        resources.ApplyResources(Me.RB_Floor, "RB_Floor")
        Me.RB_Floor.BackColor = System.Drawing.Color.Transparent
        Me.RB_Floor.Name = "RB_Floor"
        Me.RB_Floor.TabStop = True
        Me.RB_Floor.UseVisualStyleBackColor = False
        '
        'Floor_PictureBox1
        '
        Me.Floor_PictureBox1.BackgroundImage = My.Resources.CalFloor2
        resources.ApplyResources(Me.Floor_PictureBox1, "Floor_PictureBox1")
        Me.Floor_PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Floor_PictureBox1.Name = "Floor_PictureBox1"
        Me.Floor_PictureBox1.TabStop = False
        '
        'Refine_PictureBox1
        '
        Me.Refine_PictureBox1.BackgroundImage = My.Resources.CalWand_Diagonal
        resources.ApplyResources(Me.Refine_PictureBox1, "Refine_PictureBox1")
        Me.Refine_PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Refine_PictureBox1.Name = "Refine_PictureBox1"
        Me.Refine_PictureBox1.TabStop = False
        '
        'Update_PictureBox1
        '
        Me.Update_PictureBox1.BackgroundImage = My.Resources.CalWand_Diagonal
        resources.ApplyResources(Me.Update_PictureBox1, "Update_PictureBox1")
        Me.Update_PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Update_PictureBox1.Name = "Update_PictureBox1"
        Me.Update_PictureBox1.TabStop = False
        '
        'Initial_PictureBox2
        '
        Me.Initial_PictureBox2.BackgroundImage = My.Resources.CalWand_Diagonal
        resources.ApplyResources(Me.Initial_PictureBox2, "Initial_PictureBox2")
        Me.Initial_PictureBox2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Initial_PictureBox2.Name = "Initial_PictureBox2"
        Me.Initial_PictureBox2.TabStop = False
        '
        'Update_PictureBox2
        '
        Me.Update_PictureBox2.BackgroundImage = My.Resources.CalFrame_Ned
        resources.ApplyResources(Me.Update_PictureBox2, "Update_PictureBox2")
        Me.Update_PictureBox2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Update_PictureBox2.Name = "Update_PictureBox2"
        Me.Update_PictureBox2.TabStop = False
        '
        'Initial_PictureBox1
        '
        Me.Initial_PictureBox1.BackgroundImage = My.Resources.CalFrame_Ned
        resources.ApplyResources(Me.Initial_PictureBox1, "Initial_PictureBox1")
        Me.Initial_PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Initial_PictureBox1.Name = "Initial_PictureBox1"
        Me.Initial_PictureBox1.TabStop = False
        '
        'RB_Refine
        '
        resources.ApplyResources(Me.RB_Refine, "RB_Refine")
        Me.RB_Refine.BackColor = System.Drawing.Color.Transparent
        Me.RB_Refine.Name = "RB_Refine"
        Me.RB_Refine.TabStop = True
        Me.RB_Refine.UseVisualStyleBackColor = False
        '
        'RB_Update
        '
        resources.ApplyResources(Me.RB_Update, "RB_Update")
        Me.RB_Update.BackColor = System.Drawing.Color.Transparent
        Me.RB_Update.Name = "RB_Update"
        Me.RB_Update.TabStop = True
        Me.RB_Update.UseVisualStyleBackColor = False
        '
        'RB_Full
        '
        resources.ApplyResources(Me.RB_Full, "RB_Full")
        Me.RB_Full.BackColor = System.Drawing.Color.Transparent
        Me.RB_Full.Name = "RB_Full"
        Me.RB_Full.TabStop = True
        Me.RB_Full.UseVisualStyleBackColor = False
        '
        'HighlightBox
        '
        resources.ApplyResources(Me.HighlightBox, "HighlightBox")
        Me.HighlightBox.BackColor = System.Drawing.Color.Transparent
        Me.HighlightBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.HighlightBox.Name = "HighlightBox"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.TextBox1)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'TextBox1
        '
        Me.TextBox1.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.TextBox1, "TextBox1")
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ReadOnly = True
        '
        'CB_UsingCustomSettings
        '
        resources.ApplyResources(Me.CB_UsingCustomSettings, "CB_UsingCustomSettings")
        Me.CB_UsingCustomSettings.BackColor = System.Drawing.Color.Transparent
        Me.CB_UsingCustomSettings.Name = "CB_UsingCustomSettings"
        Me.CB_UsingCustomSettings.UseVisualStyleBackColor = False
        '
        'CommentLabel
        '
        resources.ApplyResources(Me.CommentLabel, "CommentLabel")
        Me.CommentLabel.BackColor = System.Drawing.Color.Transparent
        Me.CommentLabel.Name = "CommentLabel"
        '
        'ShowHelp_CheckBox
        '
        resources.ApplyResources(Me.ShowHelp_CheckBox, "ShowHelp_CheckBox")
        Me.ShowHelp_CheckBox.BackColor = System.Drawing.Color.Transparent
        Me.ShowHelp_CheckBox.Checked = True
        Me.ShowHelp_CheckBox.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ShowHelp_CheckBox.Name = "ShowHelp_CheckBox"
        Me.ShowHelp_CheckBox.UseVisualStyleBackColor = False
        '
        'CalWiz_Start
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.ShowHelp_CheckBox)
        Me.Controls.Add(Me.CommentLabel)
        Me.Controls.Add(Me.CB_UsingCustomSettings)
        Me.Controls.Add(Me.Variation_GroupBox)
        Me.Controls.Add(Me.GroupBox1)
        Me.Name = "CalWiz_Start"
        Me.Variation_GroupBox.ResumeLayout(False)
        Me.Variation_GroupBox.PerformLayout()
        CType(Me.Floor_PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Refine_PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Update_PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Initial_PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Update_PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Initial_PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents CB_UsingCustomSettings As System.Windows.Forms.CheckBox
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Variation_GroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents RB_Refine As System.Windows.Forms.RadioButton
    Friend WithEvents RB_Update As System.Windows.Forms.RadioButton
    Friend WithEvents RB_Full As System.Windows.Forms.RadioButton
    Friend WithEvents CommentLabel As System.Windows.Forms.Label
    Friend WithEvents HighlightBox As System.Windows.Forms.Panel
    Friend WithEvents Initial_PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents Update_PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents Initial_PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Refine_PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Update_PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents ShowHelp_CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Floor_PictureBox1 As PictureBox
    Friend WithEvents RB_Floor As RadioButton
End Class
