<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CleanVolumeForm
    Inherits coRTex.SmartForm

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CleanVolumeForm))
        Me.CalWiz_Clean1 = New coRTex.CalWiz_Clean
        Me.SuspendLayout()
        '
        'CalWiz_Clean1
        '
        Me.CalWiz_Clean1.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.CalWiz_Clean1, "CalWiz_Clean1")
        Me.CalWiz_Clean1.Name = "CalWiz_Clean1"
        '
        'CleanVolumeForm
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.CalWiz_Clean1)
        Me.KeyPreview = True
        Me.Name = "CleanVolumeForm"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents CalWiz_Clean1 As coRTex.CalWiz_Clean
End Class
