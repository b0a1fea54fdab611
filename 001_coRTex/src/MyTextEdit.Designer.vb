<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MyTextEdit
    Inherits Cortex.MyUserControl

    'UserControl1 overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer


    Public ToolTip1 As System.Windows.Forms.ToolTip
    ' NOTE: The following procedure is required by the Windows Form Designer
    ' It can be modified using the Windows Form Designer.  
    ' Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MyTextEdit))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.TextBox = New System.Windows.Forms.TextBox()
        Me.focusEater = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'TextBox
        '
        Me.TextBox.AcceptsReturn = True
        resources.ApplyResources(Me.TextBox, "TextBox")
        Me.TextBox.BackColor = System.Drawing.SystemColors.Window
        Me.TextBox.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextBox.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox.Name = "TextBox"
        '
        'focusEater
        '
        resources.ApplyResources(Me.focusEater, "focusEater")
        Me.focusEater.Name = "focusEater"
        '
        'MyTextEdit
        '
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.focusEater)
        Me.Controls.Add(Me.TextBox)
        Me.DoubleBuffered = True
        resources.ApplyResources(Me, "$this")
        Me.Name = "MyTextEdit"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents TextBox As System.Windows.Forms.TextBox
    Friend WithEvents focusEater As System.Windows.Forms.Label
End Class
