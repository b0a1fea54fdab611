<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MassModelEditor
    Inherits SmartForm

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MassModelEditor))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.GroupBoxMassModel = New System.Windows.Forms.GroupBox()
        Me.LabelHt = New System.Windows.Forms.Label()
        Me.LabelWt = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.MyTextEdit1 = New coRTex.MyTextEdit()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.RadioButtonFemale = New System.Windows.Forms.RadioButton()
        Me.RadioButtonMale = New System.Windows.Forms.RadioButton()
        Me.MyTextEditHeight = New coRTex.MyTextEdit()
        Me.SubjectHeghtLabel = New System.Windows.Forms.Label()
        Me.MyTextEditWeight = New coRTex.MyTextEdit()
        Me.LabelSubjectWeight = New System.Windows.Forms.Label()
        Me.GroupBoxSegmentDefinitions = New System.Windows.Forms.GroupBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.MassModelGrid = New System.Windows.Forms.DataGridView()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.ButtonNormalize = New System.Windows.Forms.Button()
        Me.ButtonCalculateKinetics = New System.Windows.Forms.Button()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.LabelSegmentSum = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.RadioButtonZatsiorsky = New System.Windows.Forms.RadioButton()
        Me.RadioButtonCustom = New System.Windows.Forms.RadioButton()
        Me.RadioButtonOrthoTrak = New System.Windows.Forms.RadioButton()
        Me.ButtonSaveModel = New System.Windows.Forms.Button()
        Me.ButtonLoadModel = New System.Windows.Forms.Button()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.UnitsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MetricToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NonToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ButtonClearModel = New System.Windows.Forms.Button()
        Me.GroupBoxMassModel.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBoxSegmentDefinitions.SuspendLayout()
        CType(Me.MassModelGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBoxMassModel
        '
        Me.GroupBoxMassModel.Controls.Add(Me.LabelHt)
        Me.GroupBoxMassModel.Controls.Add(Me.LabelWt)
        Me.GroupBoxMassModel.Controls.Add(Me.Label3)
        Me.GroupBoxMassModel.Controls.Add(Me.MyTextEdit1)
        Me.GroupBoxMassModel.Controls.Add(Me.GroupBox1)
        Me.GroupBoxMassModel.Controls.Add(Me.MyTextEditHeight)
        Me.GroupBoxMassModel.Controls.Add(Me.SubjectHeghtLabel)
        Me.GroupBoxMassModel.Controls.Add(Me.MyTextEditWeight)
        Me.GroupBoxMassModel.Controls.Add(Me.LabelSubjectWeight)
        resources.ApplyResources(Me.GroupBoxMassModel, "GroupBoxMassModel")
        Me.GroupBoxMassModel.Name = "GroupBoxMassModel"
        Me.GroupBoxMassModel.TabStop = False
        '
        'LabelHt
        '
        resources.ApplyResources(Me.LabelHt, "LabelHt")
        Me.LabelHt.Name = "LabelHt"
        '
        'LabelWt
        '
        resources.ApplyResources(Me.LabelWt, "LabelWt")
        Me.LabelWt.Name = "LabelWt"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'MyTextEdit1
        '
        Me.MyTextEdit1.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.MyTextEdit1.AllowEmpty = False
        Me.MyTextEdit1.BackColor = System.Drawing.SystemColors.Window
        Me.MyTextEdit1.BackColorOle = -2147483643
        Me.MyTextEdit1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.MyTextEdit1, "MyTextEdit1")
        Me.MyTextEdit1.FontSize = 8.0!
        Me.MyTextEdit1.MinDigits = 1
        Me.MyTextEdit1.Name = "MyTextEdit1"
        Me.MyTextEdit1.Type = coRTex.MyTextEdit.DataType.Type_String
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.RadioButtonFemale)
        Me.GroupBox1.Controls.Add(Me.RadioButtonMale)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'RadioButtonFemale
        '
        resources.ApplyResources(Me.RadioButtonFemale, "RadioButtonFemale")
        Me.RadioButtonFemale.Name = "RadioButtonFemale"
        Me.RadioButtonFemale.TabStop = True
        Me.RadioButtonFemale.UseVisualStyleBackColor = True
        '
        'RadioButtonMale
        '
        resources.ApplyResources(Me.RadioButtonMale, "RadioButtonMale")
        Me.RadioButtonMale.Name = "RadioButtonMale"
        Me.RadioButtonMale.TabStop = True
        Me.RadioButtonMale.UseVisualStyleBackColor = True
        '
        'MyTextEditHeight
        '
        Me.MyTextEditHeight.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.MyTextEditHeight.AllowEmpty = False
        Me.MyTextEditHeight.BackColor = System.Drawing.SystemColors.Window
        Me.MyTextEditHeight.BackColorOle = -2147483643
        Me.MyTextEditHeight.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.MyTextEditHeight, "MyTextEditHeight")
        Me.MyTextEditHeight.FontSize = 8.0!
        Me.MyTextEditHeight.MinDigits = 1
        Me.MyTextEditHeight.Name = "MyTextEditHeight"
        Me.MyTextEditHeight.Type = coRTex.MyTextEdit.DataType.Type_String
        '
        'SubjectHeghtLabel
        '
        resources.ApplyResources(Me.SubjectHeghtLabel, "SubjectHeghtLabel")
        Me.SubjectHeghtLabel.Name = "SubjectHeghtLabel"
        '
        'MyTextEditWeight
        '
        Me.MyTextEditWeight.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.MyTextEditWeight.AllowEmpty = False
        Me.MyTextEditWeight.BackColor = System.Drawing.SystemColors.Window
        Me.MyTextEditWeight.BackColorOle = -2147483643
        Me.MyTextEditWeight.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.MyTextEditWeight, "MyTextEditWeight")
        Me.MyTextEditWeight.FontSize = 8.0!
        Me.MyTextEditWeight.MinDigits = 1
        Me.MyTextEditWeight.Name = "MyTextEditWeight"
        Me.MyTextEditWeight.Type = coRTex.MyTextEdit.DataType.Type_String
        '
        'LabelSubjectWeight
        '
        resources.ApplyResources(Me.LabelSubjectWeight, "LabelSubjectWeight")
        Me.LabelSubjectWeight.Name = "LabelSubjectWeight"
        '
        'GroupBoxSegmentDefinitions
        '
        resources.ApplyResources(Me.GroupBoxSegmentDefinitions, "GroupBoxSegmentDefinitions")
        Me.GroupBoxSegmentDefinitions.Controls.Add(Me.Label4)
        Me.GroupBoxSegmentDefinitions.Controls.Add(Me.Label2)
        Me.GroupBoxSegmentDefinitions.Controls.Add(Me.Label1)
        Me.GroupBoxSegmentDefinitions.Controls.Add(Me.MassModelGrid)
        Me.GroupBoxSegmentDefinitions.Name = "GroupBoxSegmentDefinitions"
        Me.GroupBoxSegmentDefinitions.TabStop = False
        '
        'Label4
        '
        Me.Label4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'Label2
        '
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'MassModelGrid
        '
        Me.MassModelGrid.AllowUserToAddRows = False
        Me.MassModelGrid.AllowUserToDeleteRows = False
        Me.MassModelGrid.AllowUserToResizeColumns = False
        Me.MassModelGrid.AllowUserToResizeRows = False
        resources.ApplyResources(Me.MassModelGrid, "MassModelGrid")
        Me.MassModelGrid.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.MassModelGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.MassModelGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.MassModelGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2, Me.Column3, Me.Column4, Me.Column5, Me.Column6, Me.Column7, Me.Column8})
        Me.MassModelGrid.Name = "MassModelGrid"
        Me.MassModelGrid.RowHeadersVisible = False
        '
        'Column1
        '
        resources.ApplyResources(Me.Column1, "Column1")
        Me.Column1.Name = "Column1"
        '
        'Column2
        '
        resources.ApplyResources(Me.Column2, "Column2")
        Me.Column2.Name = "Column2"
        '
        'Column3
        '
        resources.ApplyResources(Me.Column3, "Column3")
        Me.Column3.Name = "Column3"
        '
        'Column4
        '
        resources.ApplyResources(Me.Column4, "Column4")
        Me.Column4.Name = "Column4"
        '
        'Column5
        '
        resources.ApplyResources(Me.Column5, "Column5")
        Me.Column5.Name = "Column5"
        '
        'Column6
        '
        resources.ApplyResources(Me.Column6, "Column6")
        Me.Column6.Name = "Column6"
        '
        'Column7
        '
        resources.ApplyResources(Me.Column7, "Column7")
        Me.Column7.Name = "Column7"
        '
        'Column8
        '
        resources.ApplyResources(Me.Column8, "Column8")
        Me.Column8.Name = "Column8"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'ButtonNormalize
        '
        resources.ApplyResources(Me.ButtonNormalize, "ButtonNormalize")
        Me.ButtonNormalize.Name = "ButtonNormalize"
        Me.ButtonNormalize.UseVisualStyleBackColor = True
        '
        'ButtonCalculateKinetics
        '
        resources.ApplyResources(Me.ButtonCalculateKinetics, "ButtonCalculateKinetics")
        Me.ButtonCalculateKinetics.Name = "ButtonCalculateKinetics"
        Me.ButtonCalculateKinetics.UseVisualStyleBackColor = True
        '
        'StatusStrip1
        '
        resources.ApplyResources(Me.StatusStrip1, "StatusStrip1")
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.SizingGrip = False
        '
        'LabelSegmentSum
        '
        resources.ApplyResources(Me.LabelSegmentSum, "LabelSegmentSum")
        Me.LabelSegmentSum.Name = "LabelSegmentSum"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.RadioButtonZatsiorsky)
        Me.GroupBox2.Controls.Add(Me.RadioButtonCustom)
        Me.GroupBox2.Controls.Add(Me.RadioButtonOrthoTrak)
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'RadioButtonZatsiorsky
        '
        resources.ApplyResources(Me.RadioButtonZatsiorsky, "RadioButtonZatsiorsky")
        Me.RadioButtonZatsiorsky.Name = "RadioButtonZatsiorsky"
        Me.RadioButtonZatsiorsky.TabStop = True
        Me.RadioButtonZatsiorsky.UseVisualStyleBackColor = True
        '
        'RadioButtonCustom
        '
        resources.ApplyResources(Me.RadioButtonCustom, "RadioButtonCustom")
        Me.RadioButtonCustom.Name = "RadioButtonCustom"
        Me.RadioButtonCustom.TabStop = True
        Me.RadioButtonCustom.UseVisualStyleBackColor = True
        '
        'RadioButtonOrthoTrak
        '
        resources.ApplyResources(Me.RadioButtonOrthoTrak, "RadioButtonOrthoTrak")
        Me.RadioButtonOrthoTrak.Name = "RadioButtonOrthoTrak"
        Me.RadioButtonOrthoTrak.TabStop = True
        Me.RadioButtonOrthoTrak.UseVisualStyleBackColor = True
        '
        'ButtonSaveModel
        '
        resources.ApplyResources(Me.ButtonSaveModel, "ButtonSaveModel")
        Me.ButtonSaveModel.Name = "ButtonSaveModel"
        Me.ButtonSaveModel.UseVisualStyleBackColor = True
        '
        'ButtonLoadModel
        '
        resources.ApplyResources(Me.ButtonLoadModel, "ButtonLoadModel")
        Me.ButtonLoadModel.Name = "ButtonLoadModel"
        Me.ButtonLoadModel.UseVisualStyleBackColor = True
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.UnitsToolStripMenuItem})
        resources.ApplyResources(Me.MenuStrip1, "MenuStrip1")
        Me.MenuStrip1.Name = "MenuStrip1"
        '
        'UnitsToolStripMenuItem
        '
        Me.UnitsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MetricToolStripMenuItem, Me.NonToolStripMenuItem})
        Me.UnitsToolStripMenuItem.Name = "UnitsToolStripMenuItem"
        resources.ApplyResources(Me.UnitsToolStripMenuItem, "UnitsToolStripMenuItem")
        '
        'MetricToolStripMenuItem
        '
        Me.MetricToolStripMenuItem.Name = "MetricToolStripMenuItem"
        resources.ApplyResources(Me.MetricToolStripMenuItem, "MetricToolStripMenuItem")
        '
        'NonToolStripMenuItem
        '
        Me.NonToolStripMenuItem.Name = "NonToolStripMenuItem"
        resources.ApplyResources(Me.NonToolStripMenuItem, "NonToolStripMenuItem")
        '
        'ButtonClearModel
        '
        resources.ApplyResources(Me.ButtonClearModel, "ButtonClearModel")
        Me.ButtonClearModel.Name = "ButtonClearModel"
        Me.ButtonClearModel.UseVisualStyleBackColor = True
        '
        'MassModelEditor
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.ButtonClearModel)
        Me.Controls.Add(Me.ButtonSaveModel)
        Me.Controls.Add(Me.ButtonLoadModel)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.LabelSegmentSum)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.ButtonCalculateKinetics)
        Me.Controls.Add(Me.ButtonNormalize)
        Me.Controls.Add(Me.GroupBoxSegmentDefinitions)
        Me.Controls.Add(Me.GroupBoxMassModel)
        Me.KeyPreview = True
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "MassModelEditor"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.GroupBoxMassModel.ResumeLayout(False)
        Me.GroupBoxMassModel.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBoxSegmentDefinitions.ResumeLayout(False)
        Me.GroupBoxSegmentDefinitions.PerformLayout()
        CType(Me.MassModelGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBoxMassModel As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBoxSegmentDefinitions As System.Windows.Forms.GroupBox
    Friend WithEvents MyTextEditWeight As MyTextEdit
    Friend WithEvents LabelSubjectWeight As System.Windows.Forms.Label
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents ButtonNormalize As System.Windows.Forms.Button
    Friend WithEvents ButtonCalculateKinetics As System.Windows.Forms.Button
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents MyTextEditHeight As MyTextEdit
    Friend WithEvents SubjectHeghtLabel As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents LabelSegmentSum As System.Windows.Forms.Label
    Friend WithEvents RadioButtonFemale As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonMale As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButtonZatsiorsky As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonCustom As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonOrthoTrak As System.Windows.Forms.RadioButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents MassModelGrid As System.Windows.Forms.DataGridView
    Friend WithEvents ButtonSaveModel As System.Windows.Forms.Button
    Friend WithEvents ButtonLoadModel As System.Windows.Forms.Button
    Friend WithEvents MyTextEdit1 As MyTextEdit
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents LabelWt As System.Windows.Forms.Label
    Friend WithEvents LabelHt As System.Windows.Forms.Label
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents UnitsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MetricToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NonToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ButtonClearModel As System.Windows.Forms.Button
End Class
