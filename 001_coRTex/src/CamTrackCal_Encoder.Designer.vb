<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CamTrackCal_Encoder
    Inherits SmartForm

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CamTrackCal_Encoder))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.TextBoxStart = New System.Windows.Forms.TextBox
        Me.TextBoxContinue = New System.Windows.Forms.TextBox
        Me.ButtonDisable = New System.Windows.Forms.Button
        Me.ButtonContinue = New System.Windows.Forms.Button
        Me.ButtonFinish = New System.Windows.Forms.Button
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.TextBoxStart)
        Me.GroupBox1.Controls.Add(Me.TextBoxContinue)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'TextBoxStart
        '
        Me.TextBoxStart.BackColor = System.Drawing.SystemColors.Control
        Me.TextBoxStart.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.TextBoxStart, "TextBoxStart")
        Me.TextBoxStart.Name = "TextBoxStart"
        Me.TextBoxStart.TabStop = False
        '
        'TextBoxContinue
        '
        Me.TextBoxContinue.BackColor = System.Drawing.SystemColors.Control
        Me.TextBoxContinue.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.TextBoxContinue, "TextBoxContinue")
        Me.TextBoxContinue.Name = "TextBoxContinue"
        Me.TextBoxContinue.TabStop = False
        '
        'ButtonDisable
        '
        resources.ApplyResources(Me.ButtonDisable, "ButtonDisable")
        Me.ButtonDisable.Name = "ButtonDisable"
        Me.ButtonDisable.UseVisualStyleBackColor = True
        '
        'ButtonContinue
        '
        resources.ApplyResources(Me.ButtonContinue, "ButtonContinue")
        Me.ButtonContinue.Name = "ButtonContinue"
        Me.ButtonContinue.UseVisualStyleBackColor = True
        '
        'ButtonFinish
        '
        resources.ApplyResources(Me.ButtonFinish, "ButtonFinish")
        Me.ButtonFinish.Name = "ButtonFinish"
        Me.ButtonFinish.UseVisualStyleBackColor = True
        '
        'CamTrackCal_Encoder
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.ButtonFinish)
        Me.Controls.Add(Me.ButtonContinue)
        Me.Controls.Add(Me.ButtonDisable)
        Me.Controls.Add(Me.GroupBox1)
        Me.KeyPreview = True
        Me.Name = "CamTrackCal_Encoder"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents TextBoxStart As System.Windows.Forms.TextBox
    Friend WithEvents ButtonDisable As System.Windows.Forms.Button
    Friend WithEvents ButtonContinue As System.Windows.Forms.Button
    Friend WithEvents TextBoxContinue As System.Windows.Forms.TextBox
    Friend WithEvents ButtonFinish As System.Windows.Forms.Button
End Class
