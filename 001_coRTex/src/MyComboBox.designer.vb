<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MyComboBox
    Inherits coRTex.MyUserControl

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MyComboBox))
        Me.cbo = New System.Windows.Forms.ComboBox()
        Me.txt = New coRTex.MyTextEdit()
        Me.SuspendLayout()
        '
        'cbo
        '
        resources.ApplyResources(Me.cbo, "cbo")
        Me.cbo.FormattingEnabled = True
        Me.cbo.Name = "cbo"
        '
        'txt
        '
        Me.txt.Alignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.txt.AllowEmpty = True
        resources.ApplyResources(Me.txt, "txt")
        Me.txt.BackColor = System.Drawing.SystemColors.Window
        Me.txt.BackColorOle = -2147483643
        Me.txt.FontSize = 8.0!
        Me.txt.MinDigits = 1
        Me.txt.Name = "txt"
        Me.txt.Type = coRTex.MyTextEdit.DataType.Type_String
        '
        'MyComboBox
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.txt)
        Me.Controls.Add(Me.cbo)
        Me.Name = "MyComboBox"
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents txt As MyTextEdit
    Private WithEvents cbo As ComboBox

End Class
