<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RenderContextPopup
    Inherits coRTex.SmartForm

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(RenderContextPopup))
        Me.m_RenderPanel = New System.Windows.Forms.Panel()
        Me.SuspendLayout()
        '
        'm_RenderPanel
        '
        resources.ApplyResources(Me.m_RenderPanel, "m_RenderPanel")
        Me.m_RenderPanel.Name = "m_RenderPanel"
        '
        'RenderContextPopup
        '
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.m_RenderPanel)
        Me.KeyPreview = True
        Me.Name = "RenderContextPopup"
        Me.ResumeLayout(False)

    End Sub

    Private WithEvents m_RenderPanel As System.Windows.Forms.Panel
End Class
