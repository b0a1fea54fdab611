<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SkeletonOptionsPopup
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	Private components As System.ComponentModel.IContainer
	Public WithEvents _AngleOrderOption_6 As System.Windows.Forms.RadioButton
	Public WithEvents _AngleOrderOption_5 As System.Windows.Forms.RadioButton
	Public WithEvents _AngleOrderOption_4 As System.Windows.Forms.RadioButton
    Public WithEvents _AngleOrderOption_3 As System.Windows.Forms.RadioButton
    Public WithEvents _AngleOrderOption_2 As System.Windows.Forms.RadioButton
	Public WithEvents _AngleOrderOption_1 As System.Windows.Forms.RadioButton
	Public WithEvents Frame2 As System.Windows.Forms.GroupBox
	Public WithEvents _BasePositionOption_1 As System.Windows.Forms.RadioButton
	Public WithEvents _BasePositionOption_0 As System.Windows.Forms.RadioButton
	Public WithEvents Frame1 As System.Windows.Forms.GroupBox
    Public WithEvents SaveHtrAs As System.Windows.Forms.Button
    Public ToolTip1 As System.Windows.Forms.ToolTip
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SkeletonOptionsPopup))
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
		Me.Frame2 = New System.Windows.Forms.GroupBox
		Me._AngleOrderOption_6 = New System.Windows.Forms.RadioButton
		Me._AngleOrderOption_5 = New System.Windows.Forms.RadioButton
		Me._AngleOrderOption_4 = New System.Windows.Forms.RadioButton
        Me._AngleOrderOption_3 = New System.Windows.Forms.RadioButton()
        Me._AngleOrderOption_2 = New System.Windows.Forms.RadioButton
		Me._AngleOrderOption_1 = New System.Windows.Forms.RadioButton
		Me.Frame1 = New System.Windows.Forms.GroupBox
        Me.cbBasePoseOnly = New System.Windows.Forms.CheckBox()
        Me._BasePositionOption_2 = New System.Windows.Forms.RadioButton()
        Me._BasePositionOption_1 = New System.Windows.Forms.RadioButton
		Me._BasePositionOption_0 = New System.Windows.Forms.RadioButton
        Me.SaveHtrAs = New System.Windows.Forms.Button()
        Me.SaveFileDialog = New System.Windows.Forms.SaveFileDialog()
        Me.Frame2.SuspendLayout()
        Me.Frame1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.Color.Transparent
        Me.Frame2.Controls.Add(Me._AngleOrderOption_6)
        Me.Frame2.Controls.Add(Me._AngleOrderOption_5)
        Me.Frame2.Controls.Add(Me._AngleOrderOption_4)
        Me.Frame2.Controls.Add(Me._AngleOrderOption_3)
        Me.Frame2.Controls.Add(Me._AngleOrderOption_2)
        Me.Frame2.Controls.Add(Me._AngleOrderOption_1)
        resources.ApplyResources(Me.Frame2, "Frame2")
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Name = "Frame2"
        Me.Frame2.TabStop = False
        '
        '_AngleOrderOption_6
        '
        Me._AngleOrderOption_6.BackColor = System.Drawing.Color.Transparent
        Me._AngleOrderOption_6.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me._AngleOrderOption_6, "_AngleOrderOption_6")
        Me._AngleOrderOption_6.ForeColor = System.Drawing.SystemColors.ControlText
        Me._AngleOrderOption_6.Name = "_AngleOrderOption_6"
        Me._AngleOrderOption_6.UseVisualStyleBackColor = False
        '
        '_AngleOrderOption_5
        '
        Me._AngleOrderOption_5.BackColor = System.Drawing.Color.Transparent
        Me._AngleOrderOption_5.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me._AngleOrderOption_5, "_AngleOrderOption_5")
        Me._AngleOrderOption_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me._AngleOrderOption_5.Name = "_AngleOrderOption_5"
        Me._AngleOrderOption_5.UseVisualStyleBackColor = False
        '
        '_AngleOrderOption_4
        '
        Me._AngleOrderOption_4.BackColor = System.Drawing.Color.Transparent
        Me._AngleOrderOption_4.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me._AngleOrderOption_4, "_AngleOrderOption_4")
        Me._AngleOrderOption_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me._AngleOrderOption_4.Name = "_AngleOrderOption_4"
        Me._AngleOrderOption_4.UseVisualStyleBackColor = False
        '
        '_AngleOrderOption_3
        '
        Me._AngleOrderOption_3.BackColor = System.Drawing.Color.Transparent
        Me._AngleOrderOption_3.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me._AngleOrderOption_3, "_AngleOrderOption_3")
        Me._AngleOrderOption_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._AngleOrderOption_3.Name = "_AngleOrderOption_3"
        Me._AngleOrderOption_3.UseVisualStyleBackColor = False
        '
        '_AngleOrderOption_2
        '
        Me._AngleOrderOption_2.BackColor = System.Drawing.Color.Transparent
        Me._AngleOrderOption_2.Checked = True
        Me._AngleOrderOption_2.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me._AngleOrderOption_2, "_AngleOrderOption_2")
        Me._AngleOrderOption_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._AngleOrderOption_2.Name = "_AngleOrderOption_2"
        Me._AngleOrderOption_2.TabStop = True
        Me._AngleOrderOption_2.UseVisualStyleBackColor = False
        '
        '_AngleOrderOption_1
        '
        Me._AngleOrderOption_1.BackColor = System.Drawing.Color.Transparent
        Me._AngleOrderOption_1.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me._AngleOrderOption_1, "_AngleOrderOption_1")
        Me._AngleOrderOption_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._AngleOrderOption_1.Name = "_AngleOrderOption_1"
        Me._AngleOrderOption_1.UseVisualStyleBackColor = False
        '
        'Frame1
        '
        resources.ApplyResources(Me.Frame1, "Frame1")
        Me.Frame1.BackColor = System.Drawing.Color.Transparent
        Me.Frame1.Controls.Add(Me.cbBasePoseOnly)
        Me.Frame1.Controls.Add(Me._BasePositionOption_2)
        Me.Frame1.Controls.Add(Me._BasePositionOption_1)
        Me.Frame1.Controls.Add(Me._BasePositionOption_0)
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Name = "Frame1"
        Me.Frame1.TabStop = False
        '
        'cbBasePoseOnly
        '
        resources.ApplyResources(Me.cbBasePoseOnly, "cbBasePoseOnly")
        Me.cbBasePoseOnly.Name = "cbBasePoseOnly"
        Me.cbBasePoseOnly.UseVisualStyleBackColor = True
        '
        '_BasePositionOption_2
        '
        resources.ApplyResources(Me._BasePositionOption_2, "_BasePositionOption_2")
        Me._BasePositionOption_2.BackColor = System.Drawing.Color.Transparent
        Me._BasePositionOption_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._BasePositionOption_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._BasePositionOption_2.Name = "_BasePositionOption_2"
        Me._BasePositionOption_2.TabStop = True
        Me._BasePositionOption_2.UseVisualStyleBackColor = False
        '
        '_BasePositionOption_1
        '
        resources.ApplyResources(Me._BasePositionOption_1, "_BasePositionOption_1")
        Me._BasePositionOption_1.BackColor = System.Drawing.Color.Transparent
        Me._BasePositionOption_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._BasePositionOption_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._BasePositionOption_1.Name = "_BasePositionOption_1"
        Me._BasePositionOption_1.TabStop = True
        Me._BasePositionOption_1.UseVisualStyleBackColor = False
        '
        '_BasePositionOption_0
        '
        resources.ApplyResources(Me._BasePositionOption_0, "_BasePositionOption_0")
        Me._BasePositionOption_0.BackColor = System.Drawing.Color.Transparent
        Me._BasePositionOption_0.Checked = True
        Me._BasePositionOption_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._BasePositionOption_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._BasePositionOption_0.Name = "_BasePositionOption_0"
        Me._BasePositionOption_0.TabStop = True
        Me._BasePositionOption_0.UseVisualStyleBackColor = False
        '
        'SaveHtrAs
        '
        resources.ApplyResources(Me.SaveHtrAs, "SaveHtrAs")
        Me.SaveHtrAs.BackColor = System.Drawing.SystemColors.Control
        Me.SaveHtrAs.Cursor = System.Windows.Forms.Cursors.Default
        Me.SaveHtrAs.ForeColor = System.Drawing.SystemColors.ControlText
        Me.SaveHtrAs.Name = "SaveHtrAs"
        Me.SaveHtrAs.UseVisualStyleBackColor = False
        '
        'SkeletonOptionsPopup
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.Controls.Add(Me.Frame2)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.SaveHtrAs)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "SkeletonOptionsPopup"
        Me.Frame2.ResumeLayout(False)
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SaveFileDialog As System.Windows.Forms.SaveFileDialog
    Private WithEvents cbBasePoseOnly As System.Windows.Forms.CheckBox
    Private WithEvents _BasePositionOption_2 As System.Windows.Forms.RadioButton
#End Region
End Class
