<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ProgressControl
    Inherits MyUserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        StopAnimation()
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ProgressControl))
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.m_Progress = New DevComponents.DotNetBar.Controls.CircularProgress()
        Me.m_Label = New System.Windows.Forms.Label()
        Me.Panel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel2.Controls.Add(Me.Panel1)
        resources.ApplyResources(Me.Panel2, "Panel2")
        Me.Panel2.Name = "Panel2"
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.m_Progress)
        Me.Panel1.Controls.Add(Me.m_Label)
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Name = "Panel1"
        '
        'm_Progress
        '
        '
        '
        '
        Me.m_Progress.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.m_Progress.FocusCuesEnabled = False
        resources.ApplyResources(Me.m_Progress, "m_Progress")
        Me.m_Progress.Name = "m_Progress"
        Me.m_Progress.ProgressColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(52, Byte), Integer), CType(CType(148, Byte), Integer))
        Me.m_Progress.Style = DevComponents.DotNetBar.eDotNetBarStyle.OfficeXP
        '
        'm_Label
        '
        resources.ApplyResources(Me.m_Label, "m_Label")
        Me.m_Label.Name = "m_Label"
        '
        'ProgressControl
        '
        Me.Controls.Add(Me.Panel2)
        Me.Name = "ProgressControl"
        resources.ApplyResources(Me, "$this")
        Me.Panel2.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Private WithEvents m_Progress As DevComponents.DotNetBar.Controls.CircularProgress
    Private WithEvents m_Label As System.Windows.Forms.Label

End Class
