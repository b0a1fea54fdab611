<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CamTrakCalAdjustmentDialog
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
        Dim Label2 As System.Windows.Forms.Label
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CamTrakCalAdjustmentDialog))
        Dim TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
        Dim Label8 As System.Windows.Forms.Label
        Dim Label3 As System.Windows.Forms.Label
        Dim Label4 As System.Windows.Forms.Label
        Dim Label5 As System.Windows.Forms.Label
        Dim Label6 As System.Windows.Forms.Label
        Me.btnRZDown = New System.Windows.Forms.Button()
        Me.btnRYDown = New System.Windows.Forms.Button()
        Me.btnRXDown = New System.Windows.Forms.Button()
        Me.btnTZDown = New System.Windows.Forms.Button()
        Me.btnTYDown = New System.Windows.Forms.Button()
        Me.btnTXDown = New System.Windows.Forms.Button()
        Me.lblRZValue = New System.Windows.Forms.Label()
        Me.lblTYValue = New System.Windows.Forms.Label()
        Me.lblRYValue = New System.Windows.Forms.Label()
        Me.lblRXValue = New System.Windows.Forms.Label()
        Me.lblTZValue = New System.Windows.Forms.Label()
        Me.lblTXValue = New System.Windows.Forms.Label()
        Me.btnTXUp = New System.Windows.Forms.Button()
        Me.btnTYUp = New System.Windows.Forms.Button()
        Me.btnTZUp = New System.Windows.Forms.Button()
        Me.btnRXUp = New System.Windows.Forms.Button()
        Me.btnRYUp = New System.Windows.Forms.Button()
        Me.btnRZUp = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Label2 = New System.Windows.Forms.Label()
        TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Label8 = New System.Windows.Forms.Label()
        Label3 = New System.Windows.Forms.Label()
        Label4 = New System.Windows.Forms.Label()
        Label5 = New System.Windows.Forms.Label()
        Label6 = New System.Windows.Forms.Label()
        TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label2
        '
        resources.ApplyResources(Label2, "Label2")
        Label2.Name = "Label2"
        '
        'TableLayoutPanel1
        '
        resources.ApplyResources(TableLayoutPanel1, "TableLayoutPanel1")
        TableLayoutPanel1.Controls.Add(Me.btnRZDown, 3, 5)
        TableLayoutPanel1.Controls.Add(Me.btnRYDown, 3, 4)
        TableLayoutPanel1.Controls.Add(Me.btnRXDown, 3, 3)
        TableLayoutPanel1.Controls.Add(Me.btnTZDown, 3, 2)
        TableLayoutPanel1.Controls.Add(Me.btnTYDown, 3, 1)
        TableLayoutPanel1.Controls.Add(Me.btnTXDown, 3, 0)
        TableLayoutPanel1.Controls.Add(Label8, 0, 5)
        TableLayoutPanel1.Controls.Add(Me.lblRZValue, 0, 5)
        TableLayoutPanel1.Controls.Add(Label2, 0, 0)
        TableLayoutPanel1.Controls.Add(Label3, 0, 1)
        TableLayoutPanel1.Controls.Add(Label4, 0, 2)
        TableLayoutPanel1.Controls.Add(Label5, 0, 3)
        TableLayoutPanel1.Controls.Add(Label6, 0, 4)
        TableLayoutPanel1.Controls.Add(Me.lblTYValue, 1, 1)
        TableLayoutPanel1.Controls.Add(Me.lblRYValue, 1, 4)
        TableLayoutPanel1.Controls.Add(Me.lblRXValue, 1, 3)
        TableLayoutPanel1.Controls.Add(Me.lblTZValue, 1, 2)
        TableLayoutPanel1.Controls.Add(Me.lblTXValue, 1, 0)
        TableLayoutPanel1.Controls.Add(Me.btnTXUp, 2, 0)
        TableLayoutPanel1.Controls.Add(Me.btnTYUp, 2, 1)
        TableLayoutPanel1.Controls.Add(Me.btnTZUp, 2, 2)
        TableLayoutPanel1.Controls.Add(Me.btnRXUp, 2, 3)
        TableLayoutPanel1.Controls.Add(Me.btnRYUp, 2, 4)
        TableLayoutPanel1.Controls.Add(Me.btnRZUp, 2, 5)
        TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'btnRZDown
        '
        Me.btnRZDown.BackgroundImage = My.Resources.Resources.SB_MoveDown
        resources.ApplyResources(Me.btnRZDown, "btnRZDown")
        Me.btnRZDown.FlatAppearance.BorderSize = 0
        Me.btnRZDown.Name = "btnRZDown"
        Me.btnRZDown.UseVisualStyleBackColor = True
        '
        'btnRYDown
        '
        Me.btnRYDown.BackgroundImage = My.Resources.Resources.SB_MoveDown
        resources.ApplyResources(Me.btnRYDown, "btnRYDown")
        Me.btnRYDown.FlatAppearance.BorderSize = 0
        Me.btnRYDown.Name = "btnRYDown"
        Me.btnRYDown.UseVisualStyleBackColor = True
        '
        'btnRXDown
        '
        Me.btnRXDown.BackgroundImage = My.Resources.Resources.SB_MoveDown
        resources.ApplyResources(Me.btnRXDown, "btnRXDown")
        Me.btnRXDown.FlatAppearance.BorderSize = 0
        Me.btnRXDown.Name = "btnRXDown"
        Me.btnRXDown.UseVisualStyleBackColor = True
        '
        'btnTZDown
        '
        Me.btnTZDown.BackgroundImage = My.Resources.Resources.SB_MoveDown
        resources.ApplyResources(Me.btnTZDown, "btnTZDown")
        Me.btnTZDown.FlatAppearance.BorderSize = 0
        Me.btnTZDown.Name = "btnTZDown"
        Me.btnTZDown.UseVisualStyleBackColor = True
        '
        'btnTYDown
        '
        Me.btnTYDown.BackgroundImage = My.Resources.Resources.SB_MoveDown
        resources.ApplyResources(Me.btnTYDown, "btnTYDown")
        Me.btnTYDown.FlatAppearance.BorderSize = 0
        Me.btnTYDown.Name = "btnTYDown"
        Me.btnTYDown.UseVisualStyleBackColor = True
        '
        'btnTXDown
        '
        Me.btnTXDown.BackgroundImage = My.Resources.Resources.SB_MoveDown
        resources.ApplyResources(Me.btnTXDown, "btnTXDown")
        Me.btnTXDown.FlatAppearance.BorderSize = 0
        Me.btnTXDown.Name = "btnTXDown"
        Me.btnTXDown.UseVisualStyleBackColor = True
        '
        'Label8
        '
        resources.ApplyResources(Label8, "Label8")
        Label8.Name = "Label8"
        '
        'lblRZValue
        '
        resources.ApplyResources(Me.lblRZValue, "lblRZValue")
        Me.lblRZValue.Name = "lblRZValue"
        '
        'Label3
        '
        resources.ApplyResources(Label3, "Label3")
        Label3.Name = "Label3"
        '
        'Label4
        '
        resources.ApplyResources(Label4, "Label4")
        Label4.Name = "Label4"
        '
        'Label5
        '
        resources.ApplyResources(Label5, "Label5")
        Label5.Name = "Label5"
        '
        'Label6
        '
        resources.ApplyResources(Label6, "Label6")
        Label6.Name = "Label6"
        '
        'lblTYValue
        '
        resources.ApplyResources(Me.lblTYValue, "lblTYValue")
        Me.lblTYValue.Name = "lblTYValue"
        '
        'lblRYValue
        '
        resources.ApplyResources(Me.lblRYValue, "lblRYValue")
        Me.lblRYValue.Name = "lblRYValue"
        '
        'lblRXValue
        '
        resources.ApplyResources(Me.lblRXValue, "lblRXValue")
        Me.lblRXValue.Name = "lblRXValue"
        '
        'lblTZValue
        '
        resources.ApplyResources(Me.lblTZValue, "lblTZValue")
        Me.lblTZValue.Name = "lblTZValue"
        '
        'lblTXValue
        '
        resources.ApplyResources(Me.lblTXValue, "lblTXValue")
        Me.lblTXValue.Name = "lblTXValue"
        '
        'btnTXUp
        '
        Me.btnTXUp.BackgroundImage = My.Resources.Resources.SB_MoveUp
        resources.ApplyResources(Me.btnTXUp, "btnTXUp")
        Me.btnTXUp.FlatAppearance.BorderSize = 0
        Me.btnTXUp.Name = "btnTXUp"
        Me.btnTXUp.UseVisualStyleBackColor = True
        '
        'btnTYUp
        '
        Me.btnTYUp.BackgroundImage = My.Resources.Resources.SB_MoveUp
        resources.ApplyResources(Me.btnTYUp, "btnTYUp")
        Me.btnTYUp.FlatAppearance.BorderSize = 0
        Me.btnTYUp.Name = "btnTYUp"
        Me.btnTYUp.UseVisualStyleBackColor = True
        '
        'btnTZUp
        '
        Me.btnTZUp.BackgroundImage = My.Resources.Resources.SB_MoveUp
        resources.ApplyResources(Me.btnTZUp, "btnTZUp")
        Me.btnTZUp.FlatAppearance.BorderSize = 0
        Me.btnTZUp.Name = "btnTZUp"
        Me.btnTZUp.UseVisualStyleBackColor = True
        '
        'btnRXUp
        '
        Me.btnRXUp.BackgroundImage = My.Resources.Resources.SB_MoveUp
        resources.ApplyResources(Me.btnRXUp, "btnRXUp")
        Me.btnRXUp.FlatAppearance.BorderSize = 0
        Me.btnRXUp.Name = "btnRXUp"
        Me.btnRXUp.UseVisualStyleBackColor = True
        '
        'btnRYUp
        '
        Me.btnRYUp.BackgroundImage = My.Resources.Resources.SB_MoveUp
        resources.ApplyResources(Me.btnRYUp, "btnRYUp")
        Me.btnRYUp.FlatAppearance.BorderSize = 0
        Me.btnRYUp.Name = "btnRYUp"
        Me.btnRYUp.UseVisualStyleBackColor = True
        '
        'btnRZUp
        '
        Me.btnRZUp.BackgroundImage = My.Resources.Resources.SB_MoveUp
        resources.ApplyResources(Me.btnRZUp, "btnRZUp")
        Me.btnRZUp.FlatAppearance.BorderSize = 0
        Me.btnRZUp.Name = "btnRZUp"
        Me.btnRZUp.UseVisualStyleBackColor = True
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'CamTrakCalAdjustmentDialog
        '
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(TableLayoutPanel1)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.KeyPreview = True
        Me.Name = "CamTrakCalAdjustmentDialog"
        TableLayoutPanel1.ResumeLayout(False)
        TableLayoutPanel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents Label1 As Label
    Private WithEvents lblRZValue As Label
    Private WithEvents lblTYValue As Label
    Private WithEvents lblRYValue As Label
    Private WithEvents lblRXValue As Label
    Private WithEvents lblTZValue As Label
    Private WithEvents lblTXValue As Label
    Private WithEvents btnRZDown As Button
    Private WithEvents btnRYDown As Button
    Private WithEvents btnRXDown As Button
    Private WithEvents btnTZDown As Button
    Private WithEvents btnTYDown As Button
    Private WithEvents btnTXDown As Button
    Private WithEvents btnTXUp As Button
    Private WithEvents btnTYUp As Button
    Private WithEvents btnTZUp As Button
    Private WithEvents btnRXUp As Button
    Private WithEvents btnRYUp As Button
    Private WithEvents btnRZUp As Button
End Class
