<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class CaptureDialog
    Inherits SmartForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CaptureDialog))
        Me.CaptureOptions = New CaptureFileOptionsPanel()
        Me.gbPresets = New System.Windows.Forms.GroupBox()
        Me.rbTemplate = New System.Windows.Forms.RadioButton()
        Me.pnlButtons = New System.Windows.Forms.Panel()
        Me.cbDontShowAgain = New System.Windows.Forms.CheckBox()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnOk = New System.Windows.Forms.Button()
        Me.gbPresets.SuspendLayout()
        Me.pnlButtons.SuspendLayout()
        Me.SuspendLayout()
        '
        'CaptureOptions
        '
        resources.ApplyResources(Me.CaptureOptions, "CaptureOptions")
        Me.CaptureOptions.Mode = CaptureFileOptionsPanel.OptionMode.LOADING
        Me.CaptureOptions.Name = "CaptureOptions"
        '
        'gbPresets
        '
        resources.ApplyResources(Me.gbPresets, "gbPresets")
        Me.gbPresets.Controls.Add(Me.rbTemplate)
        Me.gbPresets.ForeColor = System.Drawing.Color.Black
        Me.gbPresets.Name = "gbPresets"
        Me.gbPresets.TabStop = False
        '
        'rbTemplate
        '
        resources.ApplyResources(Me.rbTemplate, "rbTemplate")
        Me.rbTemplate.Name = "rbTemplate"
        Me.rbTemplate.TabStop = True
        Me.rbTemplate.UseVisualStyleBackColor = True
        '
        'pnlButtons
        '
        resources.ApplyResources(Me.pnlButtons, "pnlButtons")
        Me.pnlButtons.Controls.Add(Me.cbDontShowAgain)
        Me.pnlButtons.Controls.Add(Me.btnCancel)
        Me.pnlButtons.Controls.Add(Me.btnOk)
        Me.pnlButtons.Name = "pnlButtons"
        '
        'cbDontShowAgain
        '
        resources.ApplyResources(Me.cbDontShowAgain, "cbDontShowAgain")
        Me.cbDontShowAgain.Name = "cbDontShowAgain"
        Me.cbDontShowAgain.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        resources.ApplyResources(Me.btnCancel, "btnCancel")
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnOk
        '
        resources.ApplyResources(Me.btnOk, "btnOk")
        Me.btnOk.Name = "btnOk"
        Me.btnOk.UseVisualStyleBackColor = True
        '
        'CaptureDialog
        '
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.pnlButtons)
        Me.Controls.Add(Me.gbPresets)
        Me.Controls.Add(Me.CaptureOptions)
        Me.KeyPreview = True
        Me.Name = "CaptureDialog"
        Me.gbPresets.ResumeLayout(False)
        Me.gbPresets.PerformLayout()
        Me.pnlButtons.ResumeLayout(False)
        Me.pnlButtons.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Protected WithEvents CaptureOptions As CaptureFileOptionsPanel
    Protected WithEvents gbPresets As System.Windows.Forms.GroupBox
    Protected WithEvents pnlButtons As System.Windows.Forms.Panel
    Protected WithEvents cbDontShowAgain As System.Windows.Forms.CheckBox
    Protected WithEvents btnCancel As System.Windows.Forms.Button
    Protected WithEvents btnOk As System.Windows.Forms.Button

    Private WithEvents rbTemplate As System.Windows.Forms.RadioButton
End Class
