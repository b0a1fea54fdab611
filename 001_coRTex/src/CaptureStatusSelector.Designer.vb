Imports System.ComponentModel

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CaptureStatusSelector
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
    <DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CaptureStatusSelector))
        Me.m_CB = New System.Windows.Forms.CheckBox
        Me.m_Icon = New System.Windows.Forms.PictureBox
        CType(Me.m_Icon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'm_CB
        '
        resources.ApplyResources(Me.m_CB, "m_CB")
        Me.m_CB.Name = "m_CB"
        Me.m_CB.UseVisualStyleBackColor = True
        '
        'm_Icon
        '
        resources.ApplyResources(Me.m_Icon, "m_Icon")
        Me.m_Icon.Name = "m_Icon"
        Me.m_Icon.TabStop = False
        '
        'CaptureStatusSelector
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.m_Icon)
        Me.Controls.Add(Me.m_CB)
        Me.Name = "CaptureStatusSelector"
        CType(Me.m_Icon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents m_CB As System.Windows.Forms.CheckBox
    Private WithEvents m_Icon As System.Windows.Forms.PictureBox
End Class
