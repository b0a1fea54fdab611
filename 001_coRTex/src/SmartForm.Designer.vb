Partial Class SmartForm
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SmartForm))
        Me.SuspendLayout()
        '
        'SmartForm
        '
        resources.ApplyResources(Me, "$this")
        Me.HelpButton = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "SmartForm"
        Me.ResumeLayout(False)

    End Sub
End Class
