<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FixEncoder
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FixEncoder))
        Me.m_lblWarning = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'm_lblTitle
        '
        resources.ApplyResources(Me.m_lblTitle, "m_lblTitle")
        '
        'm_lblWarning
        '
        resources.ApplyResources(Me.m_lblWarning, "m_lblWarning")
        Me.m_lblWarning.Name = "m_lblWarning"
        '
        'FixEncoder
        '
        resources.ApplyResources(Me, "$this")
        Me.Name = "FixEncoder"
        Me.Title = "Repair Encoder"
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents m_lblWarning As System.Windows.Forms.Label
End Class
