<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CalWiz_Floor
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CalWiz_Floor))
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.UnitsLabel = New System.Windows.Forms.Label()
        Me.CommentLabel = New System.Windows.Forms.Label()
        Me.Filename = New FilenameWithOverwrite()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TB_DistanceToFloor = New MyTextEdit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PictureBox1
        '
        Me.PictureBox1.BackgroundImage = My.Resources.Resources.CalFloor
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.PictureBox1, "PictureBox1")
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.TabStop = False
        '
        'TextBox1
        '
        resources.ApplyResources(Me.TextBox1, "TextBox1")
        Me.TextBox1.BackColor = System.Drawing.Color.White
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ReadOnly = True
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
        'Filename
        '
        resources.ApplyResources(Me.Filename, "Filename")
        Me.Filename.BackColor = System.Drawing.Color.Transparent
        Me.Filename.Filename = Nothing
        Me.Filename.Name = "Filename"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Name = "Label3"
        '
        'TB_DistanceToFloor
        '
        Me.TB_DistanceToFloor.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.TB_DistanceToFloor.AllowEmpty = False
        resources.ApplyResources(Me.TB_DistanceToFloor, "TB_DistanceToFloor")
        Me.TB_DistanceToFloor.BackColor = System.Drawing.SystemColors.Window
        Me.TB_DistanceToFloor.BackColorOle = -2147483643
        Me.TB_DistanceToFloor.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TB_DistanceToFloor.FontSize = 8.0!
        Me.TB_DistanceToFloor.MinDigits = 1
        Me.TB_DistanceToFloor.Name = "TB_DistanceToFloor"
        Me.TB_DistanceToFloor.Type = MyTextEdit.DataType.Type_Single
        '
        'CalWiz_Floor
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.UnitsLabel)
        Me.Controls.Add(Me.CommentLabel)
        Me.Controls.Add(Me.Filename)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.TB_DistanceToFloor)
        Me.Name = "CalWiz_Floor"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TB_DistanceToFloor As MyTextEdit
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Filename As FilenameWithOverwrite
    Friend WithEvents CommentLabel As System.Windows.Forms.Label
    Friend WithEvents UnitsLabel As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
End Class
