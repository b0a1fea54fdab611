<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RetargetPopup
    Inherits coRTex.SmartForm

    'Form overrides dispose to clean up the component list.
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
    Friend WithEvents Retarget_CreateFromMODFile_Btn As System.Windows.Forms.Button
    Friend WithEvents Retarget_NotLicensed_Text As System.Windows.Forms.Label

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(RetargetPopup))
        Me.Retarget_CreateFromMODFile_Btn = New System.Windows.Forms.Button()
        Me.Retarget_NotLicensed_Text = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'Retarget_CreateFromMODFile_Btn
        '
        resources.ApplyResources(Me.Retarget_CreateFromMODFile_Btn, "Retarget_CreateFromMODFile_Btn")
        Me.Retarget_CreateFromMODFile_Btn.Name = "Retarget_CreateFromMODFile_Btn"
        Me.Retarget_CreateFromMODFile_Btn.UseVisualStyleBackColor = True
        '
        'Retarget_NotLicensed_Text
        '
        resources.ApplyResources(Me.Retarget_NotLicensed_Text, "Retarget_NotLicensed_Text")
        Me.Retarget_NotLicensed_Text.Name = "Retarget_NotLicensed_Text"
        '
        'RetargetPopup
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Retarget_NotLicensed_Text)
        Me.Controls.Add(Me.Retarget_CreateFromMODFile_Btn)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.HelpFile = ""
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "RetargetPopup"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
