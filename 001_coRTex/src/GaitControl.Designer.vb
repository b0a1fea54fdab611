<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class GaitControl
    Inherits ApplicationControlVerifyEvents

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(GaitControl))
        Me.AppLabel = New System.Windows.Forms.Label()
        Me.gbSubject = New System.Windows.Forms.GroupBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtSubject = New coRTex.MyTextEdit()
        Me.txtRightFootLen = New coRTex.MyTextEdit()
        Me.txtDate = New coRTex.MyTextEdit()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtLeftFootLen = New coRTex.MyTextEdit()
        Me.txtTechnician = New coRTex.MyTextEdit()
        Me.txtAge = New coRTex.MyTextEdit()
        Me.txtPatientNumber = New coRTex.MyTextEdit()
        Me.txtDiagnosis = New coRTex.MyTextEdit()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.rbFemale = New System.Windows.Forms.RadioButton()
        Me.rbMale = New System.Windows.Forms.RadioButton()
        Me.txtHeight = New coRTex.MyTextEdit()
        Me.SubjectHeghtLabel = New System.Windows.Forms.Label()
        Me.txtWeight = New coRTex.MyTextEdit()
        Me.LabelSubjectWeight = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.grdPatientTrials = New System.Windows.Forms.DataGridView()
        Me.colCollectedTrialName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cond1 = New coRTex.ConditionTrialsPicker()
        Me.cond2 = New coRTex.ConditionTrialsPicker()
        Me.cond3 = New coRTex.ConditionTrialsPicker()
        Me.btnProcess = New System.Windows.Forms.Button()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        CType(Me.m_Split, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.m_Split.Panel1.SuspendLayout()
        Me.m_Split.Panel2.SuspendLayout()
        Me.m_Split.SuspendLayout()
        Me.gbSubject.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        CType(Me.grdPatientTrials, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'm_Split.Panel1
        '
        Me.m_Split.Panel1.Controls.Add(Me.TableLayoutPanel1)
        resources.ApplyResources(Me.m_Split, "m_Split")
        '
        'AppLabel
        '
        resources.ApplyResources(Me.AppLabel, "AppLabel")
        Me.AppLabel.Name = "AppLabel"
        '
        'gbSubject
        '
        resources.ApplyResources(Me.gbSubject, "gbSubject")
        Me.gbSubject.Controls.Add(Me.Label9)
        Me.gbSubject.Controls.Add(Me.Label8)
        Me.gbSubject.Controls.Add(Me.Label1)
        Me.gbSubject.Controls.Add(Me.txtSubject)
        Me.gbSubject.Controls.Add(Me.txtRightFootLen)
        Me.gbSubject.Controls.Add(Me.txtDate)
        Me.gbSubject.Controls.Add(Me.Label7)
        Me.gbSubject.Controls.Add(Me.Label6)
        Me.gbSubject.Controls.Add(Me.Label5)
        Me.gbSubject.Controls.Add(Me.Label4)
        Me.gbSubject.Controls.Add(Me.txtLeftFootLen)
        Me.gbSubject.Controls.Add(Me.txtTechnician)
        Me.gbSubject.Controls.Add(Me.txtAge)
        Me.gbSubject.Controls.Add(Me.txtPatientNumber)
        Me.gbSubject.Controls.Add(Me.txtDiagnosis)
        Me.gbSubject.Controls.Add(Me.Label3)
        Me.gbSubject.Controls.Add(Me.Label2)
        Me.gbSubject.Controls.Add(Me.rbFemale)
        Me.gbSubject.Controls.Add(Me.rbMale)
        Me.gbSubject.Controls.Add(Me.txtHeight)
        Me.gbSubject.Controls.Add(Me.SubjectHeghtLabel)
        Me.gbSubject.Controls.Add(Me.txtWeight)
        Me.gbSubject.Controls.Add(Me.LabelSubjectWeight)
        Me.gbSubject.Name = "gbSubject"
        Me.gbSubject.TabStop = False
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.Name = "Label9"
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'txtSubject
        '
        Me.txtSubject.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtSubject.AllowEmpty = False
        resources.ApplyResources(Me.txtSubject, "txtSubject")
        Me.txtSubject.BackColor = System.Drawing.SystemColors.Window
        Me.txtSubject.BackColorOle = -2147483643
        Me.txtSubject.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtSubject.FontSize = 8.0!
        Me.txtSubject.MinDigits = 1
        Me.txtSubject.Name = "txtSubject"
        Me.txtSubject.Type = coRTex.MyTextEdit.DataType.Type_String
        '
        'txtRightFootLen
        '
        Me.txtRightFootLen.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtRightFootLen.AllowEmpty = False
        Me.txtRightFootLen.BackColor = System.Drawing.SystemColors.Window
        Me.txtRightFootLen.BackColorOle = -2147483643
        Me.txtRightFootLen.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.txtRightFootLen, "txtRightFootLen")
        Me.txtRightFootLen.FontSize = 8.0!
        Me.txtRightFootLen.MinDigits = 1
        Me.txtRightFootLen.Name = "txtRightFootLen"
        Me.txtRightFootLen.Type = coRTex.MyTextEdit.DataType.Type_String
        '
        'txtDate
        '
        Me.txtDate.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtDate.AllowEmpty = False
        resources.ApplyResources(Me.txtDate, "txtDate")
        Me.txtDate.BackColor = System.Drawing.SystemColors.Window
        Me.txtDate.BackColorOle = -2147483643
        Me.txtDate.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtDate.FontSize = 8.0!
        Me.txtDate.MinDigits = 1
        Me.txtDate.Name = "txtDate"
        Me.txtDate.Type = coRTex.MyTextEdit.DataType.Type_Date
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'txtLeftFootLen
        '
        Me.txtLeftFootLen.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtLeftFootLen.AllowEmpty = False
        Me.txtLeftFootLen.BackColor = System.Drawing.SystemColors.Window
        Me.txtLeftFootLen.BackColorOle = -2147483643
        Me.txtLeftFootLen.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.txtLeftFootLen, "txtLeftFootLen")
        Me.txtLeftFootLen.FontSize = 8.0!
        Me.txtLeftFootLen.MinDigits = 1
        Me.txtLeftFootLen.Name = "txtLeftFootLen"
        Me.txtLeftFootLen.Type = coRTex.MyTextEdit.DataType.Type_String
        '
        'txtTechnician
        '
        Me.txtTechnician.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtTechnician.AllowEmpty = False
        resources.ApplyResources(Me.txtTechnician, "txtTechnician")
        Me.txtTechnician.BackColor = System.Drawing.SystemColors.Window
        Me.txtTechnician.BackColorOle = -2147483643
        Me.txtTechnician.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtTechnician.FontSize = 8.0!
        Me.txtTechnician.MinDigits = 1
        Me.txtTechnician.Name = "txtTechnician"
        Me.txtTechnician.Type = coRTex.MyTextEdit.DataType.Type_String
        '
        'txtAge
        '
        Me.txtAge.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtAge.AllowEmpty = False
        Me.txtAge.BackColor = System.Drawing.SystemColors.Window
        Me.txtAge.BackColorOle = -2147483643
        Me.txtAge.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.txtAge, "txtAge")
        Me.txtAge.FontSize = 8.0!
        Me.txtAge.MinDigits = 1
        Me.txtAge.Name = "txtAge"
        Me.txtAge.Type = coRTex.MyTextEdit.DataType.Type_String
        '
        'txtPatientNumber
        '
        Me.txtPatientNumber.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtPatientNumber.AllowEmpty = False
        resources.ApplyResources(Me.txtPatientNumber, "txtPatientNumber")
        Me.txtPatientNumber.BackColor = System.Drawing.SystemColors.Window
        Me.txtPatientNumber.BackColorOle = -2147483643
        Me.txtPatientNumber.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtPatientNumber.FontSize = 8.0!
        Me.txtPatientNumber.MinDigits = 1
        Me.txtPatientNumber.Name = "txtPatientNumber"
        Me.txtPatientNumber.Type = coRTex.MyTextEdit.DataType.Type_String
        '
        'txtDiagnosis
        '
        Me.txtDiagnosis.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtDiagnosis.AllowEmpty = False
        resources.ApplyResources(Me.txtDiagnosis, "txtDiagnosis")
        Me.txtDiagnosis.BackColor = System.Drawing.SystemColors.Window
        Me.txtDiagnosis.BackColorOle = -2147483643
        Me.txtDiagnosis.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtDiagnosis.FontSize = 8.0!
        Me.txtDiagnosis.MinDigits = 1
        Me.txtDiagnosis.Name = "txtDiagnosis"
        Me.txtDiagnosis.Type = coRTex.MyTextEdit.DataType.Type_String
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'rbFemale
        '
        resources.ApplyResources(Me.rbFemale, "rbFemale")
        Me.rbFemale.Name = "rbFemale"
        Me.rbFemale.TabStop = True
        Me.rbFemale.UseVisualStyleBackColor = True
        '
        'rbMale
        '
        resources.ApplyResources(Me.rbMale, "rbMale")
        Me.rbMale.Name = "rbMale"
        Me.rbMale.TabStop = True
        Me.rbMale.UseVisualStyleBackColor = True
        '
        'txtHeight
        '
        Me.txtHeight.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtHeight.AllowEmpty = False
        Me.txtHeight.BackColor = System.Drawing.SystemColors.Window
        Me.txtHeight.BackColorOle = -2147483643
        Me.txtHeight.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.txtHeight, "txtHeight")
        Me.txtHeight.FontSize = 8.0!
        Me.txtHeight.MinDigits = 1
        Me.txtHeight.Name = "txtHeight"
        Me.txtHeight.Type = coRTex.MyTextEdit.DataType.Type_String
        '
        'SubjectHeghtLabel
        '
        resources.ApplyResources(Me.SubjectHeghtLabel, "SubjectHeghtLabel")
        Me.SubjectHeghtLabel.Name = "SubjectHeghtLabel"
        '
        'txtWeight
        '
        Me.txtWeight.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtWeight.AllowEmpty = False
        Me.txtWeight.BackColor = System.Drawing.SystemColors.Window
        Me.txtWeight.BackColorOle = -2147483643
        Me.txtWeight.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.txtWeight, "txtWeight")
        Me.txtWeight.FontSize = 8.0!
        Me.txtWeight.MinDigits = 1
        Me.txtWeight.Name = "txtWeight"
        Me.txtWeight.Type = coRTex.MyTextEdit.DataType.Type_String
        '
        'LabelSubjectWeight
        '
        resources.ApplyResources(Me.LabelSubjectWeight, "LabelSubjectWeight")
        Me.LabelSubjectWeight.Name = "LabelSubjectWeight"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Panel1)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.TableLayoutPanel2)
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Name = "Panel1"
        '
        'TableLayoutPanel2
        '
        resources.ApplyResources(Me.TableLayoutPanel2, "TableLayoutPanel2")
        Me.TableLayoutPanel2.Controls.Add(Me.grdPatientTrials, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.cond1, 1, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.cond2, 1, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.cond3, 1, 3)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        '
        'grdPatientTrials
        '
        Me.grdPatientTrials.AllowUserToAddRows = False
        Me.grdPatientTrials.AllowUserToDeleteRows = False
        Me.grdPatientTrials.AllowUserToResizeColumns = False
        Me.grdPatientTrials.AllowUserToResizeRows = False
        Me.grdPatientTrials.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdPatientTrials.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colCollectedTrialName})
        resources.ApplyResources(Me.grdPatientTrials, "grdPatientTrials")
        Me.grdPatientTrials.MultiSelect = False
        Me.grdPatientTrials.Name = "grdPatientTrials"
        Me.grdPatientTrials.RowHeadersVisible = False
        Me.TableLayoutPanel2.SetRowSpan(Me.grdPatientTrials, 4)
        Me.grdPatientTrials.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'colCollectedTrialName
        '
        Me.colCollectedTrialName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        resources.ApplyResources(Me.colCollectedTrialName, "colCollectedTrialName")
        Me.colCollectedTrialName.Name = "colCollectedTrialName"
        Me.colCollectedTrialName.ReadOnly = True
        Me.colCollectedTrialName.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        '
        'cond1
        '
        Me.cond1.Condition = 1
        resources.ApplyResources(Me.cond1, "cond1")
        Me.cond1.Name = "cond1"
        '
        'cond2
        '
        Me.cond2.Condition = 2
        resources.ApplyResources(Me.cond2, "cond2")
        Me.cond2.Name = "cond2"
        '
        'cond3
        '
        Me.cond3.Condition = 3
        resources.ApplyResources(Me.cond3, "cond3")
        Me.cond3.Name = "cond3"
        '
        'btnProcess
        '
        resources.ApplyResources(Me.btnProcess, "btnProcess")
        Me.btnProcess.Name = "btnProcess"
        Me.btnProcess.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel1
        '
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.AppLabel, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.gbSubject, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.btnProcess, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.GroupBox1, 0, 2)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'GaitControl
        '
        resources.ApplyResources(Me, "$this")
        Me.Name = "GaitControl"
        Me.m_Split.Panel1.ResumeLayout(False)
        Me.m_Split.Panel2.ResumeLayout(False)
        CType(Me.m_Split, System.ComponentModel.ISupportInitialize).EndInit()
        Me.m_Split.ResumeLayout(False)
        Me.gbSubject.ResumeLayout(False)
        Me.gbSubject.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        CType(Me.grdPatientTrials, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents rbFemale As System.Windows.Forms.RadioButton
    Friend WithEvents rbMale As System.Windows.Forms.RadioButton
    Friend WithEvents SubjectHeghtLabel As System.Windows.Forms.Label
    Friend WithEvents LabelSubjectWeight As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Private WithEvents btnProcess As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Private WithEvents txtAge As MyTextEdit
    Private WithEvents txtPatientNumber As MyTextEdit
    Private WithEvents txtDiagnosis As MyTextEdit
    Private WithEvents txtDate As MyTextEdit
    Private WithEvents txtHeight As MyTextEdit
    Private WithEvents txtWeight As MyTextEdit
    Private WithEvents txtSubject As MyTextEdit
    Private WithEvents gbSubject As GroupBox
    Private WithEvents AppLabel As Label
    Friend WithEvents Panel1 As Panel
    Friend WithEvents TableLayoutPanel2 As TableLayoutPanel
    Private WithEvents grdPatientTrials As DataGridView
    Friend WithEvents colCollectedTrialName As DataGridViewTextBoxColumn
    Private WithEvents cond1 As ConditionTrialsPicker
    Private WithEvents cond2 As ConditionTrialsPicker
    Private WithEvents cond3 As ConditionTrialsPicker
    Friend WithEvents Label1 As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents Label8 As Label
    Private WithEvents txtRightFootLen As MyTextEdit
    Private WithEvents txtLeftFootLen As MyTextEdit
    Private WithEvents txtTechnician As MyTextEdit
End Class
