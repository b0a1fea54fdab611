<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SelectFramesControl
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SelectFramesControl))
        Me.RadioButtonRangeBackward = New System.Windows.Forms.RadioButton()
        Me.RadioButtonRangeForward = New System.Windows.Forms.RadioButton()
        Me.RadioButtonRangeCurrent = New System.Windows.Forms.RadioButton()
        Me.RadioButtonRangeAll = New System.Windows.Forms.RadioButton()
        Me.RadioButtonRangeNone = New System.Windows.Forms.RadioButton()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.SuspendLayout()
        '
        'RadioButtonRangeBackward
        '
        Me.RadioButtonRangeBackward.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        resources.ApplyResources(Me.RadioButtonRangeBackward, "RadioButtonRangeBackward")
        Me.RadioButtonRangeBackward.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.RadioButtonRangeBackward.FlatAppearance.BorderColor = System.Drawing.SystemColors.Control
        Me.RadioButtonRangeBackward.FlatAppearance.BorderSize = 2
        Me.RadioButtonRangeBackward.FlatAppearance.CheckedBackColor = System.Drawing.Color.LightSteelBlue
        Me.RadioButtonRangeBackward.Image = My.Resources.Resources.SelectFrameBackward
        Me.RadioButtonRangeBackward.Name = "RadioButtonRangeBackward"
        Me.RadioButtonRangeBackward.TabStop = True
        Me.RadioButtonRangeBackward.UseVisualStyleBackColor = False
        '
        'RadioButtonRangeForward
        '
        resources.ApplyResources(Me.RadioButtonRangeForward, "RadioButtonRangeForward")
        Me.RadioButtonRangeForward.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.RadioButtonRangeForward.Image = My.Resources.Resources.SelectFrameForward
        Me.RadioButtonRangeForward.Name = "RadioButtonRangeForward"
        Me.RadioButtonRangeForward.TabStop = True
        Me.RadioButtonRangeForward.UseVisualStyleBackColor = False
        '
        'RadioButtonRangeCurrent
        '
        resources.ApplyResources(Me.RadioButtonRangeCurrent, "RadioButtonRangeCurrent")
        Me.RadioButtonRangeCurrent.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.RadioButtonRangeCurrent.Image = My.Resources.Resources.SelectFrameCurrent
        Me.RadioButtonRangeCurrent.Name = "RadioButtonRangeCurrent"
        Me.RadioButtonRangeCurrent.TabStop = True
        Me.RadioButtonRangeCurrent.UseVisualStyleBackColor = False
        '
        'RadioButtonRangeAll
        '
        resources.ApplyResources(Me.RadioButtonRangeAll, "RadioButtonRangeAll")
        Me.RadioButtonRangeAll.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.RadioButtonRangeAll.Image = My.Resources.Resources.SelectFrameVisibleFrames
        Me.RadioButtonRangeAll.Name = "RadioButtonRangeAll"
        Me.RadioButtonRangeAll.TabStop = True
        Me.RadioButtonRangeAll.UseVisualStyleBackColor = False
        '
        'RadioButtonRangeNone
        '
        resources.ApplyResources(Me.RadioButtonRangeNone, "RadioButtonRangeNone")
        Me.RadioButtonRangeNone.Image = My.Resources.Resources.SelectFrameNone
        Me.RadioButtonRangeNone.Name = "RadioButtonRangeNone"
        Me.RadioButtonRangeNone.TabStop = True
        Me.RadioButtonRangeNone.UseVisualStyleBackColor = True
        '
        'SelectFramesControl
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.RadioButtonRangeBackward)
        Me.Controls.Add(Me.RadioButtonRangeForward)
        Me.Controls.Add(Me.RadioButtonRangeCurrent)
        Me.Controls.Add(Me.RadioButtonRangeAll)
        Me.Controls.Add(Me.RadioButtonRangeNone)
        Me.Name = "SelectFramesControl"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents RadioButtonRangeBackward As RadioButton
    Friend WithEvents RadioButtonRangeForward As RadioButton
    Friend WithEvents RadioButtonRangeCurrent As RadioButton
    Friend WithEvents RadioButtonRangeAll As RadioButton
    Friend WithEvents RadioButtonRangeNone As RadioButton
    Friend WithEvents ToolTip1 As ToolTip
End Class
