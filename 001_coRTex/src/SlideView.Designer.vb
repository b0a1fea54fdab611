<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SlideView
    Inherits MyUserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SlideView))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Frame = New System.Windows.Forms.Panel()
        Me.SlideFrame = New System.Windows.Forms.Panel()
        Me.Frame.SuspendLayout()
        Me.SuspendLayout()
        '
        'Frame
        '
        resources.ApplyResources(Me.Frame, "Frame")
        Me.Frame.BackColor = System.Drawing.Color.White
        Me.Frame.Controls.Add(Me.SlideFrame)
        Me.Frame.Name = "Frame"
        '
        'SlideFrame
        '
        Me.SlideFrame.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.SlideFrame, "SlideFrame")
        Me.SlideFrame.Name = "SlideFrame"
        '
        'SlideView
        '
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.Controls.Add(Me.Frame)
        resources.ApplyResources(Me, "$this")
        Me.Name = "SlideView"
        Me.Frame.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Private WithEvents Frame As System.Windows.Forms.Panel
    Private WithEvents SlideFrame As System.Windows.Forms.Panel

End Class
