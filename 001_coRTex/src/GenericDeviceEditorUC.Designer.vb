<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class GenericDeviceEditor
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(GenericDeviceEditor))
        Me.ComboBoxActions = New System.Windows.Forms.ComboBox
        Me.btnDoAction = New System.Windows.Forms.Button
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.btnAddChild = New System.Windows.Forms.Button
        Me.btnRemoveDevice = New System.Windows.Forms.Button
        Me.btnCalibrateDevice = New System.Windows.Forms.Button
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ComboBoxActions
        '
        resources.ApplyResources(Me.ComboBoxActions, "ComboBoxActions")
        Me.ComboBoxActions.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxActions.FormattingEnabled = True
        Me.ComboBoxActions.Name = "ComboBoxActions"
        '
        'btnDoAction
        '
        Me.btnDoAction.Image = My.Resources.Resources.PlayForward
        resources.ApplyResources(Me.btnDoAction, "btnDoAction")
        Me.btnDoAction.Name = "btnDoAction"
        Me.btnDoAction.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel1
        '
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.btnCalibrateDevice, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.btnAddChild, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.btnDoAction, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.ComboBoxActions, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.btnRemoveDevice, 0, 2)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'btnAddChild
        '
        resources.ApplyResources(Me.btnAddChild, "btnAddChild")
        Me.btnAddChild.Name = "btnAddChild"
        Me.btnAddChild.UseVisualStyleBackColor = True
        '
        'btnRemoveDevice
        '
        resources.ApplyResources(Me.btnRemoveDevice, "btnRemoveDevice")
        Me.btnRemoveDevice.Name = "btnRemoveDevice"
        Me.btnRemoveDevice.UseVisualStyleBackColor = True
        '
        'btnCalibrateDevice
        '
        resources.ApplyResources(Me.btnCalibrateDevice, "btnCalibrateDevice")
        Me.btnCalibrateDevice.Name = "btnCalibrateDevice"
        Me.btnCalibrateDevice.UseVisualStyleBackColor = True
        '
        'GenericDeviceEditor
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Name = "GenericDeviceEditor"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ComboBoxActions As System.Windows.Forms.ComboBox
    Private WithEvents btnDoAction As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnRemoveDevice As System.Windows.Forms.Button
    Private WithEvents btnAddChild As System.Windows.Forms.Button
    Friend WithEvents btnCalibrateDevice As System.Windows.Forms.Button

End Class
