<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class KiteRefinement
    Inherits coRTex.FixDialog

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
        Me.SuspendLayout()
        '
        'm_lblTitle
        '
        Me.m_lblTitle.Location = New System.Drawing.Point(191, 7)
        '
        'KiteRefinement
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(439, 330)
        Me.Name = "KiteRefinement"
        Me.Text = "KiteRefinement"
        Me.TopMost = False
        Me.ResumeLayout(False)

    End Sub
End Class
