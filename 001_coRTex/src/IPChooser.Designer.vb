<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
 Partial Class IPChooser
    Inherits System.Windows.Forms.UserControl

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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(IPChooser))
        Me.m_listIPAddresses = New System.Windows.Forms.ListBox()
        Me.SuspendLayout()
        '
        'm_listIPAddresses
        '
        resources.ApplyResources(Me.m_listIPAddresses, "m_listIPAddresses")
        Me.m_listIPAddresses.FormattingEnabled = True
        Me.m_listIPAddresses.Name = "m_listIPAddresses"
        '
        'IPChooser
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.m_listIPAddresses)
        Me.Name = "IPChooser"
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents m_listIPAddresses As System.Windows.Forms.ListBox

End Class
