<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MasterCameraChooser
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
        Dim Label1 As System.Windows.Forms.Label
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MasterCameraChooser))
        Me.m_udMaster = New System.Windows.Forms.NumericUpDown()
        Label1 = New System.Windows.Forms.Label()
        CType(Me.m_udMaster, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        resources.ApplyResources(Label1, "Label1")
        Label1.Name = "Label1"
        '
        'm_udMaster
        '
        resources.ApplyResources(Me.m_udMaster, "m_udMaster")
        Me.m_udMaster.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.m_udMaster.Name = "m_udMaster"
        Me.m_udMaster.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'MasterCameraChooser
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Label1)
        Me.Controls.Add(Me.m_udMaster)
        Me.Name = "MasterCameraChooser"
        CType(Me.m_udMaster, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents m_udMaster As System.Windows.Forms.NumericUpDown

End Class
