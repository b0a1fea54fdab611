<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EyeTrackerCalibrationDialog
    Inherits SmartForm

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
        Dim TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(EyeTrackerCalibrationDialog))
        Me.cboMarkerSet = New System.Windows.Forms.ComboBox()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.lstPoints = New System.Windows.Forms.ListBox()
        Me.cboDevice = New System.Windows.Forms.ComboBox()
        Me.lblNumPoints = New System.Windows.Forms.Label()
        Me.btnStartFinish = New System.Windows.Forms.Button()
        Me.btnClearPts = New System.Windows.Forms.Button()
        Me.btnAdd = New System.Windows.Forms.Button()
        TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Dim Label2 As System.Windows.Forms.Label = New System.Windows.Forms.Label()
        Dim Label1 As System.Windows.Forms.Label = New System.Windows.Forms.Label()
        TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        resources.ApplyResources(TableLayoutPanel1, "TableLayoutPanel1")
        TableLayoutPanel1.Controls.Add(Me.cboMarkerSet, 0, 1)
        TableLayoutPanel1.Controls.Add(Label2, 0, 0)
        TableLayoutPanel1.Controls.Add(Me.btnCancel, 3, 6)
        TableLayoutPanel1.Controls.Add(Label1, 0, 3)
        TableLayoutPanel1.Controls.Add(Me.lstPoints, 0, 5)
        TableLayoutPanel1.Controls.Add(Me.cboDevice, 0, 2)
        TableLayoutPanel1.Controls.Add(Me.lblNumPoints, 0, 4)
        TableLayoutPanel1.Controls.Add(Me.btnStartFinish, 0, 6)
        TableLayoutPanel1.Controls.Add(Me.btnClearPts, 2, 6)
        TableLayoutPanel1.Controls.Add(Me.btnAdd, 1, 6)
        TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'cboMarkerSet
        '
        TableLayoutPanel1.SetColumnSpan(Me.cboMarkerSet, 4)
        resources.ApplyResources(Me.cboMarkerSet, "cboMarkerSet")
        Me.cboMarkerSet.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMarkerSet.FormattingEnabled = True
        Me.cboMarkerSet.Name = "cboMarkerSet"
        '
        'Label2
        '
        resources.ApplyResources(Label2, "Label2")
        TableLayoutPanel1.SetColumnSpan(Label2, 4)
        Label2.Name = "Label2"
        '
        'btnCancel
        '
        resources.ApplyResources(Me.btnCancel, "btnCancel")
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'Label1
        '
        resources.ApplyResources(Label1, "Label1")
        TableLayoutPanel1.SetColumnSpan(Label1, 4)
        Label1.Name = "Label1"
        '
        'lstPoints
        '
        Me.lstPoints.AllowDrop = True
        TableLayoutPanel1.SetColumnSpan(Me.lstPoints, 4)
        resources.ApplyResources(Me.lstPoints, "lstPoints")
        Me.lstPoints.FormattingEnabled = True
        Me.lstPoints.Name = "lstPoints"
        '
        'cboDevice
        '
        TableLayoutPanel1.SetColumnSpan(Me.cboDevice, 4)
        resources.ApplyResources(Me.cboDevice, "cboDevice")
        Me.cboDevice.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDevice.FormattingEnabled = True
        Me.cboDevice.Name = "cboDevice"
        '
        'lblNumPoints
        '
        resources.ApplyResources(Me.lblNumPoints, "lblNumPoints")
        TableLayoutPanel1.SetColumnSpan(Me.lblNumPoints, 4)
        Me.lblNumPoints.Name = "lblNumPoints"
        '
        'btnStartFinish
        '
        resources.ApplyResources(Me.btnStartFinish, "btnStartFinish")
        Me.btnStartFinish.Name = "btnStartFinish"
        Me.btnStartFinish.UseVisualStyleBackColor = True
        '
        'btnClearPts
        '
        resources.ApplyResources(Me.btnClearPts, "btnClearPts")
        Me.btnClearPts.Name = "btnClearPts"
        Me.btnClearPts.UseVisualStyleBackColor = True
        '
        'btnAdd
        '
        resources.ApplyResources(Me.btnAdd, "btnAdd")
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.UseVisualStyleBackColor = True
        '
        'EyeTrackerCalibrationDialog
        '
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(TableLayoutPanel1)
        Me.KeyPreview = True
        Me.Name = "EyeTrackerCalibrationDialog"
        TableLayoutPanel1.ResumeLayout(False)
        TableLayoutPanel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Private WithEvents btnAdd As Button
    Private WithEvents btnStartFinish As Button
    Private WithEvents btnCancel As Button
    Friend WithEvents lstPoints As ListBox
    Friend WithEvents cboDevice As ComboBox
    Private WithEvents cboMarkerSet As ComboBox
    Private WithEvents lblNumPoints As Label
    Friend WithEvents btnClearPts As Button
End Class
