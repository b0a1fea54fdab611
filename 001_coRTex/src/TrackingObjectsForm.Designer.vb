<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TrackingObjectsForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(TrackingObjectsForm))
        Me.OrionObjects1 = New coRTex.OrionObjects()
        Me.SuspendLayout()
        '
        'OrionObjects1
        '
        resources.ApplyResources(Me.OrionObjects1, "OrionObjects1")
        Me.OrionObjects1.Name = "OrionObjects1"
        '
        'TrackingObjectsForm
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.OrionObjects1)
        Me.KeyPreview = True
        Me.Name = "TrackingObjectsForm"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents OrionObjects1 As coRTex.OrionObjects
End Class
