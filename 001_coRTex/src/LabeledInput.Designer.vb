<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LabeledInput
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(LabeledInput))
        Me.m_Label = New System.Windows.Forms.Label()
        Me.m_Input = New MyTextEdit()
        Me.SuspendLayout()
        '
        'm_Label
        '
        resources.ApplyResources(Me.m_Label, "m_Label")
        Me.m_Label.Name = "m_Label"
        '
        'm_Input
        '
        Me.m_Input.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.m_Input.AllowEmpty = False
        resources.ApplyResources(Me.m_Input, "m_Input")
        Me.m_Input.BackColor = System.Drawing.SystemColors.Window
        Me.m_Input.BackColorOle = -2147483643
        Me.m_Input.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.m_Input.FontSize = 8.0!
        Me.m_Input.MinDigits = 1
        Me.m_Input.Name = "m_Input"
        Me.m_Input.Type = coRTex.MyTextEdit.DataType.Type_String
        '
        'LabeledInput
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.m_Input)
        Me.Controls.Add(Me.m_Label)
        Me.MaximumSize = New System.Drawing.Size(10000, 22)
        Me.MinimumSize = New System.Drawing.Size(0, 22)
        Me.Name = "LabeledInput"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents m_Label As System.Windows.Forms.Label
    Private WithEvents m_Input As coRTex.MyTextEdit

End Class
