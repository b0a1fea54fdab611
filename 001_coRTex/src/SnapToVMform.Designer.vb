<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class SnapToVMform
    Inherits SmartForm

    'component overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    Public WithEvents _IthJoinOption_1 As RadioButton
    Public WithEvents _IthJoinOption_0 As RadioButton
    Public ToolTip1 As ToolTip
    Public WithEvents Button_ClearDefinition As Button
    Public WithEvents Button_JoinVM As Button
    Public WithEvents Button_ShowHelp As Button
    Public WithEvents _LabelMarker_4 As Label
    Public WithEvents _LabelMarker_5 As Label
    Public WithEvents _LabelMarker_6 As Label
    Public WithEvents _Label1_0 As Label
    Public WithEvents _LabelMarker_0 As Label
    Public WithEvents _Label1_9 As Label
    Public WithEvents _LabelMarker_3 As Label
    Public WithEvents _LabelMarker_2 As Label
    Public WithEvents _LabelMarker_1 As Label
    Public WithEvents Line5 As Label
    Public WithEvents _Label1_7 As Label
    Public WithEvents _Label1_6 As Label
    Public WithEvents _Label1_5 As Label
    Public WithEvents _Label1_4 As Label
    Public WithEvents _Label1_3 As Label
    Public WithEvents _Label1_2 As Label
    Public WithEvents _Label1_1 As Label
    Public WithEvents Shape_BlueHiliteBox As Label
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SnapToVMform))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Button_ClearDefinition = New System.Windows.Forms.Button
        Me.Button_JoinVM = New System.Windows.Forms.Button
        Me._LabelMarker_4 = New System.Windows.Forms.Label
        Me._LabelMarker_5 = New System.Windows.Forms.Label
        Me._LabelMarker_6 = New System.Windows.Forms.Label
        Me._LabelMarker_0 = New System.Windows.Forms.Label
        Me._LabelMarker_3 = New System.Windows.Forms.Label
        Me._LabelMarker_2 = New System.Windows.Forms.Label
        Me._LabelMarker_1 = New System.Windows.Forms.Label
        Me._IthJoinOption_1 = New System.Windows.Forms.RadioButton
        Me._IthJoinOption_0 = New System.Windows.Forms.RadioButton
        Me.Button_ShowHelp = New System.Windows.Forms.Button
        Me._Label1_0 = New System.Windows.Forms.Label
        Me._Label1_9 = New System.Windows.Forms.Label
        Me.Line5 = New System.Windows.Forms.Label
        Me._Label1_7 = New System.Windows.Forms.Label
        Me._Label1_6 = New System.Windows.Forms.Label
        Me._Label1_5 = New System.Windows.Forms.Label
        Me._Label1_4 = New System.Windows.Forms.Label
        Me._Label1_3 = New System.Windows.Forms.Label
        Me._Label1_2 = New System.Windows.Forms.Label
        Me._Label1_1 = New System.Windows.Forms.Label
        Me.Shape_BlueHiliteBox = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'Button_ClearDefinition
        '
        Me.Button_ClearDefinition.BackColor = System.Drawing.SystemColors.Control
        Me.Button_ClearDefinition.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.Button_ClearDefinition, "Button_ClearDefinition")
        Me.Button_ClearDefinition.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button_ClearDefinition.Name = "Button_ClearDefinition"
        Me.ToolTip1.SetToolTip(Me.Button_ClearDefinition, resources.GetString("Button_ClearDefinition.ToolTip"))
        Me.Button_ClearDefinition.UseVisualStyleBackColor = False
        '
        'Button_JoinVM
        '
        Me.Button_JoinVM.BackColor = System.Drawing.SystemColors.Control
        Me.Button_JoinVM.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.Button_JoinVM, "Button_JoinVM")
        Me.Button_JoinVM.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button_JoinVM.Name = "Button_JoinVM"
        Me.ToolTip1.SetToolTip(Me.Button_JoinVM, resources.GetString("Button_JoinVM.ToolTip"))
        Me.Button_JoinVM.UseVisualStyleBackColor = False
        '
        '_LabelMarker_4
        '
        Me._LabelMarker_4.BackColor = System.Drawing.SystemColors.Window
        Me._LabelMarker_4.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me._LabelMarker_4, "_LabelMarker_4")
        Me._LabelMarker_4.ForeColor = System.Drawing.SystemColors.WindowText
        Me._LabelMarker_4.Name = "_LabelMarker_4"
        Me.ToolTip1.SetToolTip(Me._LabelMarker_4, resources.GetString("_LabelMarker_4.ToolTip"))
        '
        '_LabelMarker_5
        '
        Me._LabelMarker_5.BackColor = System.Drawing.Color.White
        Me._LabelMarker_5.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me._LabelMarker_5, "_LabelMarker_5")
        Me._LabelMarker_5.ForeColor = System.Drawing.SystemColors.WindowText
        Me._LabelMarker_5.Name = "_LabelMarker_5"
        Me.ToolTip1.SetToolTip(Me._LabelMarker_5, resources.GetString("_LabelMarker_5.ToolTip"))
        '
        '_LabelMarker_6
        '
        Me._LabelMarker_6.BackColor = System.Drawing.Color.White
        Me._LabelMarker_6.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me._LabelMarker_6, "_LabelMarker_6")
        Me._LabelMarker_6.ForeColor = System.Drawing.SystemColors.WindowText
        Me._LabelMarker_6.Name = "_LabelMarker_6"
        Me.ToolTip1.SetToolTip(Me._LabelMarker_6, resources.GetString("_LabelMarker_6.ToolTip"))
        '
        '_LabelMarker_0
        '
        Me._LabelMarker_0.BackColor = System.Drawing.Color.White
        Me._LabelMarker_0.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me._LabelMarker_0, "_LabelMarker_0")
        Me._LabelMarker_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me._LabelMarker_0.Name = "_LabelMarker_0"
        Me.ToolTip1.SetToolTip(Me._LabelMarker_0, resources.GetString("_LabelMarker_0.ToolTip"))
        '
        '_LabelMarker_3
        '
        Me._LabelMarker_3.BackColor = System.Drawing.Color.White
        Me._LabelMarker_3.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me._LabelMarker_3, "_LabelMarker_3")
        Me._LabelMarker_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me._LabelMarker_3.Name = "_LabelMarker_3"
        Me.ToolTip1.SetToolTip(Me._LabelMarker_3, resources.GetString("_LabelMarker_3.ToolTip"))
        '
        '_LabelMarker_2
        '
        Me._LabelMarker_2.BackColor = System.Drawing.Color.White
        Me._LabelMarker_2.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me._LabelMarker_2, "_LabelMarker_2")
        Me._LabelMarker_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me._LabelMarker_2.Name = "_LabelMarker_2"
        Me.ToolTip1.SetToolTip(Me._LabelMarker_2, resources.GetString("_LabelMarker_2.ToolTip"))
        '
        '_LabelMarker_1
        '
        Me._LabelMarker_1.BackColor = System.Drawing.Color.White
        Me._LabelMarker_1.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me._LabelMarker_1, "_LabelMarker_1")
        Me._LabelMarker_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._LabelMarker_1.Name = "_LabelMarker_1"
        Me.ToolTip1.SetToolTip(Me._LabelMarker_1, resources.GetString("_LabelMarker_1.ToolTip"))
        '
        '_IthJoinOption_1
        '
        Me._IthJoinOption_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._IthJoinOption_1.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me._IthJoinOption_1, "_IthJoinOption_1")
        Me._IthJoinOption_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._IthJoinOption_1.Name = "_IthJoinOption_1"
        Me._IthJoinOption_1.UseVisualStyleBackColor = False
        '
        '_IthJoinOption_0
        '
        Me._IthJoinOption_0.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._IthJoinOption_0.Checked = True
        Me._IthJoinOption_0.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me._IthJoinOption_0, "_IthJoinOption_0")
        Me._IthJoinOption_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._IthJoinOption_0.Name = "_IthJoinOption_0"
        Me._IthJoinOption_0.TabStop = True
        Me._IthJoinOption_0.UseVisualStyleBackColor = False
        '
        'Button_ShowHelp
        '
        Me.Button_ShowHelp.BackColor = System.Drawing.SystemColors.Control
        Me.Button_ShowHelp.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.Button_ShowHelp, "Button_ShowHelp")
        Me.Button_ShowHelp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button_ShowHelp.Name = "Button_ShowHelp"
        Me.Button_ShowHelp.UseVisualStyleBackColor = False
        '
        '_Label1_0
        '
        Me._Label1_0.BackColor = System.Drawing.Color.Transparent
        Me._Label1_0.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me._Label1_0, "_Label1_0")
        Me._Label1_0.ForeColor = System.Drawing.Color.Black
        Me._Label1_0.Name = "_Label1_0"
        '
        '_Label1_9
        '
        Me._Label1_9.BackColor = System.Drawing.Color.Transparent
        Me._Label1_9.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me._Label1_9, "_Label1_9")
        Me._Label1_9.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label1_9.Name = "_Label1_9"
        '
        'Line5
        '
        Me.Line5.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.Line5, "Line5")
        Me.Line5.Name = "Line5"
        '
        '_Label1_7
        '
        Me._Label1_7.BackColor = System.Drawing.Color.Transparent
        Me._Label1_7.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me._Label1_7, "_Label1_7")
        Me._Label1_7.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label1_7.Name = "_Label1_7"
        '
        '_Label1_6
        '
        Me._Label1_6.BackColor = System.Drawing.Color.Transparent
        Me._Label1_6.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me._Label1_6, "_Label1_6")
        Me._Label1_6.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label1_6.Name = "_Label1_6"
        '
        '_Label1_5
        '
        Me._Label1_5.BackColor = System.Drawing.Color.Transparent
        Me._Label1_5.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me._Label1_5, "_Label1_5")
        Me._Label1_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label1_5.Name = "_Label1_5"
        '
        '_Label1_4
        '
        Me._Label1_4.BackColor = System.Drawing.Color.Transparent
        Me._Label1_4.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me._Label1_4, "_Label1_4")
        Me._Label1_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label1_4.Name = "_Label1_4"
        '
        '_Label1_3
        '
        Me._Label1_3.BackColor = System.Drawing.Color.Transparent
        Me._Label1_3.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me._Label1_3, "_Label1_3")
        Me._Label1_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label1_3.Name = "_Label1_3"
        '
        '_Label1_2
        '
        Me._Label1_2.BackColor = System.Drawing.Color.Transparent
        Me._Label1_2.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me._Label1_2, "_Label1_2")
        Me._Label1_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label1_2.Name = "_Label1_2"
        '
        '_Label1_1
        '
        Me._Label1_1.BackColor = System.Drawing.Color.Transparent
        Me._Label1_1.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me._Label1_1, "_Label1_1")
        Me._Label1_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label1_1.Name = "_Label1_1"
        '
        'Shape_BlueHiliteBox
        '
        Me.Shape_BlueHiliteBox.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Shape_BlueHiliteBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Shape_BlueHiliteBox, "Shape_BlueHiliteBox")
        Me.Shape_BlueHiliteBox.Name = "Shape_BlueHiliteBox"
        '
        'SnapToVMform
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.Controls.Add(Me._IthJoinOption_1)
        Me.Controls.Add(Me._IthJoinOption_0)
        Me.Controls.Add(Me.Button_ClearDefinition)
        Me.Controls.Add(Me.Button_JoinVM)
        Me.Controls.Add(Me.Button_ShowHelp)
        Me.Controls.Add(Me._LabelMarker_4)
        Me.Controls.Add(Me._LabelMarker_5)
        Me.Controls.Add(Me._LabelMarker_6)
        Me.Controls.Add(Me._Label1_0)
        Me.Controls.Add(Me._LabelMarker_0)
        Me.Controls.Add(Me._Label1_9)
        Me.Controls.Add(Me._LabelMarker_3)
        Me.Controls.Add(Me._LabelMarker_2)
        Me.Controls.Add(Me._LabelMarker_1)
        Me.Controls.Add(Me.Line5)
        Me.Controls.Add(Me._Label1_7)
        Me.Controls.Add(Me._Label1_6)
        Me.Controls.Add(Me._Label1_5)
        Me.Controls.Add(Me._Label1_4)
        Me.Controls.Add(Me.Shape_BlueHiliteBox)
        Me.Controls.Add(Me._Label1_1)
        Me.Controls.Add(Me._Label1_2)
        Me.Controls.Add(Me._Label1_3)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "SnapToVMform"
        Me.OnlyOneOfThese = True
        Me.ResumeLayout(False)

    End Sub
End Class
