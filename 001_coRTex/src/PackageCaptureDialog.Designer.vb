<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PackageCaptureDialog
    Inherits coRTex.SmartForm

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PackageCaptureDialog))
        Me.gbPresets = New System.Windows.Forms.GroupBox()
        Me.rbCustom2 = New System.Windows.Forms.RadioButton()
        Me.rbCustom1 = New System.Windows.Forms.RadioButton()
        Me.rbNoRaw = New System.Windows.Forms.RadioButton()
        Me.rbEntireCapture = New System.Windows.Forms.RadioButton()
        Me.pnlButtons = New System.Windows.Forms.Panel()
        Me.cbDontShowAgain = New System.Windows.Forms.CheckBox()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnOk = New System.Windows.Forms.Button()
        Me.CaptureOptions = New coRTex.CaptureFileOptionsPanel()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.rbFolder = New System.Windows.Forms.RadioButton()
        Me.rbZip = New System.Windows.Forms.RadioButton()
        Me.gbPresets.SuspendLayout()
        Me.pnlButtons.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'gbPresets
        '
        resources.ApplyResources(Me.gbPresets, "gbPresets")
        Me.gbPresets.BackColor = System.Drawing.Color.Transparent
        Me.gbPresets.Controls.Add(Me.rbCustom2)
        Me.gbPresets.Controls.Add(Me.rbCustom1)
        Me.gbPresets.Controls.Add(Me.rbNoRaw)
        Me.gbPresets.Controls.Add(Me.rbEntireCapture)
        Me.gbPresets.ForeColor = System.Drawing.Color.Black
        Me.gbPresets.Name = "gbPresets"
        Me.gbPresets.TabStop = False
        '
        'rbCustom2
        '
        resources.ApplyResources(Me.rbCustom2, "rbCustom2")
        Me.rbCustom2.Name = "rbCustom2"
        Me.rbCustom2.TabStop = True
        Me.rbCustom2.UseVisualStyleBackColor = True
        '
        'rbCustom1
        '
        resources.ApplyResources(Me.rbCustom1, "rbCustom1")
        Me.rbCustom1.Name = "rbCustom1"
        Me.rbCustom1.TabStop = True
        Me.rbCustom1.UseVisualStyleBackColor = True
        '
        'rbNoRaw
        '
        resources.ApplyResources(Me.rbNoRaw, "rbNoRaw")
        Me.rbNoRaw.Name = "rbNoRaw"
        Me.rbNoRaw.TabStop = True
        Me.rbNoRaw.UseVisualStyleBackColor = True
        '
        'rbEntireCapture
        '
        resources.ApplyResources(Me.rbEntireCapture, "rbEntireCapture")
        Me.rbEntireCapture.Name = "rbEntireCapture"
        Me.rbEntireCapture.TabStop = True
        Me.rbEntireCapture.UseVisualStyleBackColor = True
        '
        'pnlButtons
        '
        resources.ApplyResources(Me.pnlButtons, "pnlButtons")
        Me.pnlButtons.BackColor = System.Drawing.Color.Transparent
        Me.pnlButtons.Controls.Add(Me.cbDontShowAgain)
        Me.pnlButtons.Controls.Add(Me.btnCancel)
        Me.pnlButtons.Controls.Add(Me.btnOk)
        Me.pnlButtons.Name = "pnlButtons"
        '
        'cbDontShowAgain
        '
        resources.ApplyResources(Me.cbDontShowAgain, "cbDontShowAgain")
        Me.cbDontShowAgain.BackColor = System.Drawing.Color.Transparent
        Me.cbDontShowAgain.Name = "cbDontShowAgain"
        Me.cbDontShowAgain.UseVisualStyleBackColor = False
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
        'CaptureOptions
        '
        Me.CaptureOptions.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.CaptureOptions, "CaptureOptions")
        Me.CaptureOptions.Name = "CaptureOptions"
        '
        'TableLayoutPanel1
        '
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.GroupBox1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.pnlButtons, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.gbPresets, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.CaptureOptions, 0, 2)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'GroupBox1
        '
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.rbFolder)
        Me.GroupBox1.Controls.Add(Me.rbZip)
        Me.GroupBox1.ForeColor = System.Drawing.Color.Black
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'rbFolder
        '
        resources.ApplyResources(Me.rbFolder, "rbFolder")
        Me.rbFolder.Name = "rbFolder"
        Me.rbFolder.TabStop = True
        Me.rbFolder.UseVisualStyleBackColor = True
        '
        'rbZip
        '
        resources.ApplyResources(Me.rbZip, "rbZip")
        Me.rbZip.Name = "rbZip"
        Me.rbZip.TabStop = True
        Me.rbZip.UseVisualStyleBackColor = True
        '
        'PackageCaptureDialog
        '
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.KeyPreview = True
        Me.Name = "PackageCaptureDialog"
        Me.gbPresets.ResumeLayout(False)
        Me.gbPresets.PerformLayout()
        Me.pnlButtons.ResumeLayout(False)
        Me.pnlButtons.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Protected WithEvents gbPresets As System.Windows.Forms.GroupBox
    Protected WithEvents pnlButtons As System.Windows.Forms.Panel
    Protected WithEvents cbDontShowAgain As System.Windows.Forms.CheckBox
    Protected WithEvents btnCancel As System.Windows.Forms.Button
    Protected WithEvents btnOk As System.Windows.Forms.Button
    Protected WithEvents CaptureOptions As coRTex.CaptureFileOptionsPanel
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Private WithEvents rbCustom2 As System.Windows.Forms.RadioButton
    Private WithEvents rbCustom1 As System.Windows.Forms.RadioButton
    Private WithEvents rbNoRaw As System.Windows.Forms.RadioButton
    Private WithEvents rbEntireCapture As System.Windows.Forms.RadioButton
    Protected WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Private WithEvents rbFolder As System.Windows.Forms.RadioButton
    Private WithEvents rbZip As System.Windows.Forms.RadioButton
End Class
