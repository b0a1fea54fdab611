<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class XPanel
    Inherits coRTex.MyUserControl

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
    'It can be modified using the Windows Form Designer.  Do not modify it
    'using the code editor.
    Public ToolTip1 As System.Windows.Forms.ToolTip

    Friend WithEvents DeleteArtificial As System.Windows.Forms.Button
    Friend WithEvents UpdateModel_Button As System.Windows.Forms.Button
    Friend WithEvents _Delta_Text_6 As MyTextEdit
    Friend WithEvents _Delta_Text_5 As MyTextEdit
    Friend WithEvents _Delta_Text_4 As MyTextEdit
    Friend WithEvents _Delta_Text_3 As MyTextEdit
    Friend WithEvents _Delta_Text_2 As MyTextEdit
    Friend WithEvents _Delta_Text_1 As MyTextEdit
    Friend WithEvents _Delta_Text_0 As MyTextEdit
    Friend WithEvents AdjustData_Button As System.Windows.Forms.Button
    Friend WithEvents _Label2_6 As System.Windows.Forms.Label
    Friend WithEvents _Label2_5 As System.Windows.Forms.Label
    Friend WithEvents _Label2_4 As System.Windows.Forms.Label
    Friend WithEvents _Label2_3 As System.Windows.Forms.Label
    Friend WithEvents _Label2_2 As System.Windows.Forms.Label
    Friend WithEvents _Label2_1 As System.Windows.Forms.Label
    Friend WithEvents _Label2_0 As System.Windows.Forms.Label
    Friend WithEvents Frame2 As System.Windows.Forms.GroupBox
    Friend WithEvents DeleteShortSnippets As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Frame1 As System.Windows.Forms.GroupBox
    Friend WithEvents RefineTracksButton As System.Windows.Forms.Button
    Friend WithEvents DeleteOutsideVolume As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(XPanel))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.DeleteArtificial = New System.Windows.Forms.Button()
        Me.UpdateModel_Button = New System.Windows.Forms.Button()
        Me.Frame2 = New System.Windows.Forms.GroupBox()
        Me.lblTransY = New System.Windows.Forms.Label()
        Me._Delta_Text_6 = New MyTextEdit()
        Me.lblRotZ = New System.Windows.Forms.Label()
        Me.lblRotY = New System.Windows.Forms.Label()
        Me.lblTransX = New System.Windows.Forms.Label()
        Me._Delta_Text_5 = New MyTextEdit()
        Me.lblRotX = New System.Windows.Forms.Label()
        Me.lblTransZ = New System.Windows.Forms.Label()
        Me._Delta_Text_4 = New MyTextEdit()
        Me._Delta_Text_3 = New MyTextEdit()
        Me._Delta_Text_2 = New MyTextEdit()
        Me._Delta_Text_1 = New MyTextEdit()
        Me._Delta_Text_0 = New MyTextEdit()
        Me.AdjustData_Button = New System.Windows.Forms.Button()
        Me._Label2_6 = New System.Windows.Forms.Label()
        Me._Label2_5 = New System.Windows.Forms.Label()
        Me._Label2_4 = New System.Windows.Forms.Label()
        Me._Label2_3 = New System.Windows.Forms.Label()
        Me._Label2_2 = New System.Windows.Forms.Label()
        Me._Label2_1 = New System.Windows.Forms.Label()
        Me._Label2_0 = New System.Windows.Forms.Label()
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.SnippetLengthUpDown = New System.Windows.Forms.NumericUpDown()
        Me.DeleteShortSnippets = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.RefineTracksButton = New System.Windows.Forms.Button()
        Me.DeleteOutsideVolume = New System.Windows.Forms.Button()
        Me.StabilizeMarkersButton = New System.Windows.Forms.Button()
        Me.Frame2.SuspendLayout()
        Me.Frame1.SuspendLayout()
        CType(Me.SnippetLengthUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DeleteArtificial
        '
        resources.ApplyResources(Me.DeleteArtificial, "DeleteArtificial")
        Me.DeleteArtificial.BackColor = System.Drawing.SystemColors.Control
        Me.DeleteArtificial.Cursor = System.Windows.Forms.Cursors.Default
        Me.DeleteArtificial.ForeColor = System.Drawing.SystemColors.ControlText
        Me.DeleteArtificial.Name = "DeleteArtificial"
        Me.DeleteArtificial.UseVisualStyleBackColor = False
        '
        'UpdateModel_Button
        '
        resources.ApplyResources(Me.UpdateModel_Button, "UpdateModel_Button")
        Me.UpdateModel_Button.BackColor = System.Drawing.SystemColors.Control
        Me.UpdateModel_Button.Cursor = System.Windows.Forms.Cursors.Default
        Me.UpdateModel_Button.ForeColor = System.Drawing.SystemColors.ControlText
        Me.UpdateModel_Button.Name = "UpdateModel_Button"
        Me.UpdateModel_Button.UseVisualStyleBackColor = False
        '
        'Frame2
        '
        resources.ApplyResources(Me.Frame2, "Frame2")
        Me.Frame2.BackColor = System.Drawing.Color.Transparent
        Me.Frame2.Controls.Add(Me.lblTransY)
        Me.Frame2.Controls.Add(Me._Delta_Text_6)
        Me.Frame2.Controls.Add(Me.lblRotZ)
        Me.Frame2.Controls.Add(Me.lblRotY)
        Me.Frame2.Controls.Add(Me.lblTransX)
        Me.Frame2.Controls.Add(Me._Delta_Text_5)
        Me.Frame2.Controls.Add(Me.lblRotX)
        Me.Frame2.Controls.Add(Me.lblTransZ)
        Me.Frame2.Controls.Add(Me._Delta_Text_4)
        Me.Frame2.Controls.Add(Me._Delta_Text_3)
        Me.Frame2.Controls.Add(Me._Delta_Text_2)
        Me.Frame2.Controls.Add(Me._Delta_Text_1)
        Me.Frame2.Controls.Add(Me._Delta_Text_0)
        Me.Frame2.Controls.Add(Me.AdjustData_Button)
        Me.Frame2.Controls.Add(Me._Label2_6)
        Me.Frame2.Controls.Add(Me._Label2_5)
        Me.Frame2.Controls.Add(Me._Label2_4)
        Me.Frame2.Controls.Add(Me._Label2_3)
        Me.Frame2.Controls.Add(Me._Label2_2)
        Me.Frame2.Controls.Add(Me._Label2_1)
        Me.Frame2.Controls.Add(Me._Label2_0)
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Name = "Frame2"
        Me.Frame2.TabStop = False
        '
        'lblTransY
        '
        resources.ApplyResources(Me.lblTransY, "lblTransY")
        Me.lblTransY.Name = "lblTransY"
        '
        '_Delta_Text_6
        '
        Me._Delta_Text_6.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me._Delta_Text_6.AllowEmpty = False
        Me._Delta_Text_6.BackColor = System.Drawing.SystemColors.Window
        Me._Delta_Text_6.BackColorOle = -2147483643
        Me._Delta_Text_6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._Delta_Text_6.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me._Delta_Text_6, "_Delta_Text_6")
        Me._Delta_Text_6.FontSize = 8.0!
        Me._Delta_Text_6.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Delta_Text_6.MinDigits = 1
        Me._Delta_Text_6.Name = "_Delta_Text_6"
        Me._Delta_Text_6.Type = MyTextEdit.DataType.Type_Double
        '
        'lblRotZ
        '
        resources.ApplyResources(Me.lblRotZ, "lblRotZ")
        Me.lblRotZ.Name = "lblRotZ"
        '
        'lblRotY
        '
        resources.ApplyResources(Me.lblRotY, "lblRotY")
        Me.lblRotY.Name = "lblRotY"
        '
        'lblTransX
        '
        resources.ApplyResources(Me.lblTransX, "lblTransX")
        Me.lblTransX.Name = "lblTransX"
        '
        '_Delta_Text_5
        '
        Me._Delta_Text_5.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me._Delta_Text_5.AllowEmpty = False
        Me._Delta_Text_5.BackColor = System.Drawing.SystemColors.Window
        Me._Delta_Text_5.BackColorOle = -2147483643
        Me._Delta_Text_5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._Delta_Text_5.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me._Delta_Text_5, "_Delta_Text_5")
        Me._Delta_Text_5.FontSize = 8.0!
        Me._Delta_Text_5.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Delta_Text_5.MinDigits = 1
        Me._Delta_Text_5.Name = "_Delta_Text_5"
        Me._Delta_Text_5.Type = MyTextEdit.DataType.Type_Double
        '
        'lblRotX
        '
        resources.ApplyResources(Me.lblRotX, "lblRotX")
        Me.lblRotX.Name = "lblRotX"
        '
        'lblTransZ
        '
        resources.ApplyResources(Me.lblTransZ, "lblTransZ")
        Me.lblTransZ.Name = "lblTransZ"
        '
        '_Delta_Text_4
        '
        Me._Delta_Text_4.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me._Delta_Text_4.AllowEmpty = False
        Me._Delta_Text_4.BackColor = System.Drawing.SystemColors.Window
        Me._Delta_Text_4.BackColorOle = -2147483643
        Me._Delta_Text_4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._Delta_Text_4.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me._Delta_Text_4, "_Delta_Text_4")
        Me._Delta_Text_4.FontSize = 8.0!
        Me._Delta_Text_4.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Delta_Text_4.MinDigits = 1
        Me._Delta_Text_4.Name = "_Delta_Text_4"
        Me._Delta_Text_4.Type = MyTextEdit.DataType.Type_Double
        '
        '_Delta_Text_3
        '
        Me._Delta_Text_3.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me._Delta_Text_3.AllowEmpty = False
        Me._Delta_Text_3.BackColor = System.Drawing.SystemColors.Window
        Me._Delta_Text_3.BackColorOle = -2147483643
        Me._Delta_Text_3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._Delta_Text_3.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me._Delta_Text_3, "_Delta_Text_3")
        Me._Delta_Text_3.FontSize = 8.0!
        Me._Delta_Text_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Delta_Text_3.MinDigits = 1
        Me._Delta_Text_3.Name = "_Delta_Text_3"
        Me._Delta_Text_3.Type = MyTextEdit.DataType.Type_Double
        '
        '_Delta_Text_2
        '
        Me._Delta_Text_2.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me._Delta_Text_2.AllowEmpty = False
        Me._Delta_Text_2.BackColor = System.Drawing.SystemColors.Window
        Me._Delta_Text_2.BackColorOle = -2147483643
        Me._Delta_Text_2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._Delta_Text_2.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me._Delta_Text_2, "_Delta_Text_2")
        Me._Delta_Text_2.FontSize = 8.0!
        Me._Delta_Text_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Delta_Text_2.MinDigits = 1
        Me._Delta_Text_2.Name = "_Delta_Text_2"
        Me._Delta_Text_2.Type = MyTextEdit.DataType.Type_Double
        '
        '_Delta_Text_1
        '
        Me._Delta_Text_1.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me._Delta_Text_1.AllowEmpty = False
        Me._Delta_Text_1.BackColor = System.Drawing.SystemColors.Window
        Me._Delta_Text_1.BackColorOle = -2147483643
        Me._Delta_Text_1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._Delta_Text_1.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me._Delta_Text_1, "_Delta_Text_1")
        Me._Delta_Text_1.FontSize = 8.0!
        Me._Delta_Text_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Delta_Text_1.MinDigits = 1
        Me._Delta_Text_1.Name = "_Delta_Text_1"
        Me._Delta_Text_1.Type = MyTextEdit.DataType.Type_Double
        '
        '_Delta_Text_0
        '
        Me._Delta_Text_0.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me._Delta_Text_0.AllowEmpty = False
        Me._Delta_Text_0.BackColor = System.Drawing.SystemColors.Window
        Me._Delta_Text_0.BackColorOle = -2147483643
        Me._Delta_Text_0.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._Delta_Text_0.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me._Delta_Text_0, "_Delta_Text_0")
        Me._Delta_Text_0.FontSize = 8.0!
        Me._Delta_Text_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Delta_Text_0.MinDigits = 1
        Me._Delta_Text_0.Name = "_Delta_Text_0"
        Me._Delta_Text_0.Type = MyTextEdit.DataType.Type_Double
        '
        'AdjustData_Button
        '
        Me.AdjustData_Button.BackColor = System.Drawing.SystemColors.Control
        Me.AdjustData_Button.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.AdjustData_Button, "AdjustData_Button")
        Me.AdjustData_Button.ForeColor = System.Drawing.SystemColors.ControlText
        Me.AdjustData_Button.Name = "AdjustData_Button"
        Me.AdjustData_Button.UseVisualStyleBackColor = False
        '
        '_Label2_6
        '
        Me._Label2_6.BackColor = System.Drawing.Color.Transparent
        Me._Label2_6.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me._Label2_6, "_Label2_6")
        Me._Label2_6.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label2_6.Name = "_Label2_6"
        '
        '_Label2_5
        '
        Me._Label2_5.BackColor = System.Drawing.Color.Transparent
        Me._Label2_5.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me._Label2_5, "_Label2_5")
        Me._Label2_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label2_5.Name = "_Label2_5"
        '
        '_Label2_4
        '
        Me._Label2_4.BackColor = System.Drawing.Color.Transparent
        Me._Label2_4.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me._Label2_4, "_Label2_4")
        Me._Label2_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label2_4.Name = "_Label2_4"
        '
        '_Label2_3
        '
        Me._Label2_3.BackColor = System.Drawing.Color.Transparent
        Me._Label2_3.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me._Label2_3, "_Label2_3")
        Me._Label2_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label2_3.Name = "_Label2_3"
        '
        '_Label2_2
        '
        Me._Label2_2.BackColor = System.Drawing.Color.Transparent
        Me._Label2_2.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me._Label2_2, "_Label2_2")
        Me._Label2_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label2_2.Name = "_Label2_2"
        '
        '_Label2_1
        '
        Me._Label2_1.BackColor = System.Drawing.Color.Transparent
        Me._Label2_1.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me._Label2_1, "_Label2_1")
        Me._Label2_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label2_1.Name = "_Label2_1"
        '
        '_Label2_0
        '
        Me._Label2_0.BackColor = System.Drawing.Color.Transparent
        Me._Label2_0.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me._Label2_0, "_Label2_0")
        Me._Label2_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label2_0.Name = "_Label2_0"
        '
        'Frame1
        '
        resources.ApplyResources(Me.Frame1, "Frame1")
        Me.Frame1.BackColor = System.Drawing.Color.Transparent
        Me.Frame1.Controls.Add(Me.SnippetLengthUpDown)
        Me.Frame1.Controls.Add(Me.DeleteShortSnippets)
        Me.Frame1.Controls.Add(Me.Label1)
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Name = "Frame1"
        Me.Frame1.TabStop = False
        '
        'SnippetLengthUpDown
        '
        resources.ApplyResources(Me.SnippetLengthUpDown, "SnippetLengthUpDown")
        Me.SnippetLengthUpDown.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.SnippetLengthUpDown.Name = "SnippetLengthUpDown"
        Me.SnippetLengthUpDown.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'DeleteShortSnippets
        '
        Me.DeleteShortSnippets.BackColor = System.Drawing.SystemColors.Control
        Me.DeleteShortSnippets.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.DeleteShortSnippets, "DeleteShortSnippets")
        Me.DeleteShortSnippets.ForeColor = System.Drawing.SystemColors.ControlText
        Me.DeleteShortSnippets.Name = "DeleteShortSnippets"
        Me.DeleteShortSnippets.UseVisualStyleBackColor = False
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Name = "Label1"
        '
        'RefineTracksButton
        '
        resources.ApplyResources(Me.RefineTracksButton, "RefineTracksButton")
        Me.RefineTracksButton.BackColor = System.Drawing.SystemColors.Control
        Me.RefineTracksButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.RefineTracksButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.RefineTracksButton.Name = "RefineTracksButton"
        Me.RefineTracksButton.UseVisualStyleBackColor = False
        '
        'DeleteOutsideVolume
        '
        resources.ApplyResources(Me.DeleteOutsideVolume, "DeleteOutsideVolume")
        Me.DeleteOutsideVolume.BackColor = System.Drawing.SystemColors.Control
        Me.DeleteOutsideVolume.Cursor = System.Windows.Forms.Cursors.Default
        Me.DeleteOutsideVolume.ForeColor = System.Drawing.SystemColors.ControlText
        Me.DeleteOutsideVolume.Name = "DeleteOutsideVolume"
        Me.DeleteOutsideVolume.UseVisualStyleBackColor = False
        '
        'StabilizeMarkersButton
        '
        resources.ApplyResources(Me.StabilizeMarkersButton, "StabilizeMarkersButton")
        Me.StabilizeMarkersButton.BackColor = System.Drawing.SystemColors.Control
        Me.StabilizeMarkersButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.StabilizeMarkersButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.StabilizeMarkersButton.Name = "StabilizeMarkersButton"
        Me.StabilizeMarkersButton.UseVisualStyleBackColor = False
        '
        'XPanel
        '
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.StabilizeMarkersButton)
        Me.Controls.Add(Me.UpdateModel_Button)
        Me.Controls.Add(Me.DeleteArtificial)
        Me.Controls.Add(Me.Frame2)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.RefineTracksButton)
        Me.Controls.Add(Me.DeleteOutsideVolume)
        Me.Name = "XPanel"
        Me.Frame2.ResumeLayout(False)
        Me.Frame2.PerformLayout()
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        CType(Me.SnippetLengthUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SnippetLengthUpDown As System.Windows.Forms.NumericUpDown
    Private WithEvents lblTransY As System.Windows.Forms.Label
    Private WithEvents lblRotZ As System.Windows.Forms.Label
    Private WithEvents lblRotY As System.Windows.Forms.Label
    Private WithEvents lblTransX As System.Windows.Forms.Label
    Private WithEvents lblRotX As System.Windows.Forms.Label
    Private WithEvents lblTransZ As System.Windows.Forms.Label
    Private WithEvents StabilizeMarkersButton As System.Windows.Forms.Button
End Class
