Imports System.ComponentModel
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CalWiz_WandCollecting
    Inherits WizardPage_Base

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CalWiz_WandCollecting))
        Me.CommentLabel = New System.Windows.Forms.Label()
        Me.StopButton = New System.Windows.Forms.Button()
        Me.RichTextBox1 = New System.Windows.Forms.RichTextBox()
        Me.ProgressBar_Seconds = New System.Windows.Forms.ProgressBar()
        Me.Label_Seconds = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'CommentLabel
        '
        resources.ApplyResources(Me.CommentLabel, "CommentLabel")
        Me.CommentLabel.BackColor = System.Drawing.Color.Transparent
        Me.CommentLabel.Name = "CommentLabel"
        '
        'StopButton
        '
        resources.ApplyResources(Me.StopButton, "StopButton")
        Me.StopButton.BackColor = System.Drawing.Color.Transparent
        Me.StopButton.Name = "StopButton"
        Me.StopButton.UseVisualStyleBackColor = False
        '
        'RichTextBox1
        '
        resources.ApplyResources(Me.RichTextBox1, "RichTextBox1")
        Me.RichTextBox1.Name = "RichTextBox1"
        '
        'ProgressBar_Seconds
        '
        resources.ApplyResources(Me.ProgressBar_Seconds, "ProgressBar_Seconds")
        Me.ProgressBar_Seconds.Name = "ProgressBar_Seconds"
        '
        'Label_Seconds
        '
        resources.ApplyResources(Me.Label_Seconds, "Label_Seconds")
        Me.Label_Seconds.Name = "Label_Seconds"
        '
        'CalWiz_WandCollecting
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.StopButton)
        Me.Controls.Add(Me.Label_Seconds)
        Me.Controls.Add(Me.RichTextBox1)
        Me.Controls.Add(Me.CommentLabel)
        Me.Controls.Add(Me.ProgressBar_Seconds)
        Me.Name = "CalWiz_WandCollecting"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents CommentLabel As Label
    Friend WithEvents StopButton As Button
    Friend WithEvents RichTextBox1 As RichTextBox
    Friend WithEvents ProgressBar_Seconds As ProgressBar
    Friend WithEvents Label_Seconds As Label

End Class
