<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CheckKite
    Inherits coRTex.FixDialog

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.SuspendLayout()
        '
        'm_lblTitle
        '
        Me.m_lblTitle.Location = New System.Drawing.Point(226, 7)
        Me.m_lblTitle.Size = New System.Drawing.Size(130, 20)
        Me.m_lblTitle.Text = "Kite Diagnostic"
        '
        'CheckKite
        '
        Me.ClientSize = New System.Drawing.Size(582, 210)
        Me.Name = "CheckKite"
        Me.Title = "Kite Diagnostic"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label3 As Label
    Private WithEvents PictureBox1 As PictureBox
    Friend WithEvents Label2 As Label
    Private WithEvents m_BadPicture As PictureBox
    Friend WithEvents Label1 As Label
End Class
