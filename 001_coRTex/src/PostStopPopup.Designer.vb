<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PostStopPopup
    Inherits SmartForm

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PostStopPopup))
        Me.StopItButton = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'StopItButton
        '
        resources.ApplyResources(Me.StopItButton, "StopItButton")
        Me.StopItButton.Name = "StopItButton"
        Me.StopItButton.UseVisualStyleBackColor = True
        '
        'PostStopPopup
        '
        resources.ApplyResources(Me, "$this")
        Me.ControlBox = False
        Me.Controls.Add(Me.StopItButton)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "PostStopPopup"
        Me.ResumeLayout(False)

    End Sub

    Private WithEvents StopItButton As System.Windows.Forms.Button
End Class
