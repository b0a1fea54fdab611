<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RefVideoManagerEditor
    Inherits MyUserControl

    'UserControl overrides dispose to clean up the component list.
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

    'Required by the Control Designer
    Private components As System.ComponentModel.IContainer

    ' NOTE: The following procedure is required by the Component Designer
    ' It can be modified using the Component Designer.  Do not modify it
    ' using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(RefVideoManagerEditor))
        Me.ButtonRefresh = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'ButtonRefresh
        '
        resources.ApplyResources(Me.ButtonRefresh, "ButtonRefresh")
        Me.ButtonRefresh.Name = "ButtonRefresh"
        Me.ButtonRefresh.UseVisualStyleBackColor = True
        '
        'RefVideoManagerEditor
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.Controls.Add(Me.ButtonRefresh)
        Me.MinimumSize = New System.Drawing.Size(0, 43)
        Me.Name = "RefVideoManagerEditor"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents ButtonRefresh As Button
End Class
