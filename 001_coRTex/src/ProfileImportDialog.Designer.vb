<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ProfileImportDialog
    Inherits System.Windows.Forms.Form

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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ProfileImportDialog))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.LayoutsCB = New System.Windows.Forms.CheckBox()
        Me.HotKeysCB = New System.Windows.Forms.CheckBox()
        Me.PPToolStripCB = New System.Windows.Forms.CheckBox()
        Me.ColorsCB = New System.Windows.Forms.CheckBox()
        Me.LiveToolStripCB = New System.Windows.Forms.CheckBox()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.OK_Button, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Cancel_Button, 1, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'OK_Button
        '
        resources.ApplyResources(Me.OK_Button, "OK_Button")
        Me.OK_Button.Name = "OK_Button"
        '
        'Cancel_Button
        '
        resources.ApplyResources(Me.Cancel_Button, "Cancel_Button")
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Name = "Cancel_Button"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'LayoutsCB
        '
        resources.ApplyResources(Me.LayoutsCB, "LayoutsCB")
        Me.LayoutsCB.Name = "LayoutsCB"
        Me.LayoutsCB.UseVisualStyleBackColor = True
        '
        'HotKeysCB
        '
        resources.ApplyResources(Me.HotKeysCB, "HotKeysCB")
        Me.HotKeysCB.Name = "HotKeysCB"
        Me.HotKeysCB.UseVisualStyleBackColor = True
        '
        'PPToolStripCB
        '
        resources.ApplyResources(Me.PPToolStripCB, "PPToolStripCB")
        Me.PPToolStripCB.Name = "PPToolStripCB"
        Me.PPToolStripCB.UseVisualStyleBackColor = True
        '
        'ColorsCB
        '
        resources.ApplyResources(Me.ColorsCB, "ColorsCB")
        Me.ColorsCB.Name = "ColorsCB"
        Me.ColorsCB.UseVisualStyleBackColor = True
        '
        'LiveToolStripCB
        '
        resources.ApplyResources(Me.LiveToolStripCB, "LiveToolStripCB")
        Me.LiveToolStripCB.Name = "LiveToolStripCB"
        Me.LiveToolStripCB.UseVisualStyleBackColor = True
        '
        'ProfileImportDialog
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.LiveToolStripCB)
        Me.Controls.Add(Me.ColorsCB)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.LayoutsCB)
        Me.Controls.Add(Me.HotKeysCB)
        Me.Controls.Add(Me.PPToolStripCB)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ProfileImportDialog"
        Me.ShowInTaskbar = False
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Private WithEvents LayoutsCB As System.Windows.Forms.CheckBox
    Private WithEvents HotKeysCB As System.Windows.Forms.CheckBox
    Private WithEvents PPToolStripCB As System.Windows.Forms.CheckBox
    Private WithEvents ColorsCB As System.Windows.Forms.CheckBox
    Private WithEvents LiveToolStripCB As System.Windows.Forms.CheckBox
End Class
