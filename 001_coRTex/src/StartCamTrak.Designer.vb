<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class StartCamTrak
    Inherits FixDialog

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub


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
        Me.m_lblTitle.Location = New System.Drawing.Point(157, 7)
        Me.m_lblTitle.Size = New System.Drawing.Size(182, 20)
        Me.m_lblTitle.Text = "CamTrak Initialization"
        '
        'StartCamTrak
        '
        Me.ClientSize = New System.Drawing.Size(496, 310)
        Me.Name = "StartCamTrak"
        Me.Title = "CamTrak Initialization"
        Me.ResumeLayout(False)

    End Sub

End Class
