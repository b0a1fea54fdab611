Imports System.ComponentModel
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MQ16_ManagerEditor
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MQ16_ManagerEditor))
        Me.AddBtn = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'AddBtn
        '
        resources.ApplyResources(Me.AddBtn, "AddBtn")
        Me.AddBtn.Name = "AddBtn"
        Me.AddBtn.UseVisualStyleBackColor = True
        '
        'MQ16_ManagerEditor
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.Controls.Add(Me.AddBtn)
        Me.MinimumSize = New System.Drawing.Size(0, 43)
        Me.Name = "MQ16_ManagerEditor"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents AddBtn As System.Windows.Forms.Button

End Class
