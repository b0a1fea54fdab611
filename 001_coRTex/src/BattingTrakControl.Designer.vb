<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class BattingTrakControl
    Inherits ApplicationControlVerifyEvents

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim lblHeight As System.Windows.Forms.Label
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(BattingTrakControl))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.gbSubject = New System.Windows.Forms.GroupBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtWeight = New coRTex.MyTextEdit()
        Me.txtHeight = New coRTex.MyTextEdit()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.rbRight = New System.Windows.Forms.RadioButton()
        Me.rbLeft = New System.Windows.Forms.RadioButton()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtNotes = New coRTex.MyTextEdit()
        Me.txtDOB = New coRTex.MyTextEdit()
        Me.txtID = New coRTex.MyTextEdit()
        Me.txtDate = New coRTex.MyTextEdit()
        Me.txtName = New coRTex.MyTextEdit()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblName = New System.Windows.Forms.Label()
        Me.btnProcess = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.gridCaptures = New System.Windows.Forms.DataGridView()
        Me.colCollectedTrialName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colProcess = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        lblHeight = New System.Windows.Forms.Label()
        CType(Me.m_Split, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.m_Split.Panel1.SuspendLayout()
        Me.m_Split.Panel2.SuspendLayout()
        Me.m_Split.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.gbSubject.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.gridCaptures, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'm_Split
        '
        Me.m_Split.Panel1.Controls.Add(Me.TableLayoutPanel1)
        resources.ApplyResources(Me.m_Split, "m_Split")
        '
        'lblHeight
        '
        resources.ApplyResources(lblHeight, "lblHeight")
        lblHeight.Name = "lblHeight"
        '
        'TableLayoutPanel1
        '
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.Label1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.gbSubject, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.btnProcess, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.GroupBox1, 0, 2)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'gbSubject
        '
        resources.ApplyResources(Me.gbSubject, "gbSubject")
        Me.gbSubject.Controls.Add(Me.Label7)
        Me.gbSubject.Controls.Add(Me.txtWeight)
        Me.gbSubject.Controls.Add(lblHeight)
        Me.gbSubject.Controls.Add(Me.txtHeight)
        Me.gbSubject.Controls.Add(Me.GroupBox2)
        Me.gbSubject.Controls.Add(Me.Label5)
        Me.gbSubject.Controls.Add(Me.Label4)
        Me.gbSubject.Controls.Add(Me.Label3)
        Me.gbSubject.Controls.Add(Me.txtNotes)
        Me.gbSubject.Controls.Add(Me.txtDOB)
        Me.gbSubject.Controls.Add(Me.txtID)
        Me.gbSubject.Controls.Add(Me.txtDate)
        Me.gbSubject.Controls.Add(Me.txtName)
        Me.gbSubject.Controls.Add(Me.Label2)
        Me.gbSubject.Controls.Add(Me.lblName)
        Me.gbSubject.Name = "gbSubject"
        Me.gbSubject.TabStop = False
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        '
        'txtWeight
        '
        Me.txtWeight.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtWeight.AllowEmpty = False
        resources.ApplyResources(Me.txtWeight, "txtWeight")
        Me.txtWeight.BackColor = System.Drawing.SystemColors.Window
        Me.txtWeight.BackColorOle = -2147483643
        Me.txtWeight.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtWeight.FontSize = 8.0!
        Me.txtWeight.MinDigits = 1
        Me.txtWeight.Name = "txtWeight"
        Me.txtWeight.Type = coRTex.MyTextEdit.DataType.Type_String
        '
        'txtHeight
        '
        Me.txtHeight.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtHeight.AllowEmpty = False
        resources.ApplyResources(Me.txtHeight, "txtHeight")
        Me.txtHeight.BackColor = System.Drawing.SystemColors.Window
        Me.txtHeight.BackColorOle = -2147483643
        Me.txtHeight.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtHeight.FontSize = 8.0!
        Me.txtHeight.MinDigits = 1
        Me.txtHeight.Name = "txtHeight"
        Me.txtHeight.Type = coRTex.MyTextEdit.DataType.Type_String
        '
        'GroupBox2
        '
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Controls.Add(Me.rbRight)
        Me.GroupBox2.Controls.Add(Me.rbLeft)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'rbRight
        '
        resources.ApplyResources(Me.rbRight, "rbRight")
        Me.rbRight.Checked = True
        Me.rbRight.Name = "rbRight"
        Me.rbRight.TabStop = True
        Me.rbRight.UseVisualStyleBackColor = True
        '
        'rbLeft
        '
        resources.ApplyResources(Me.rbLeft, "rbLeft")
        Me.rbLeft.Name = "rbLeft"
        Me.rbLeft.UseVisualStyleBackColor = True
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
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'txtNotes
        '
        Me.txtNotes.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtNotes.AllowEmpty = False
        resources.ApplyResources(Me.txtNotes, "txtNotes")
        Me.txtNotes.BackColor = System.Drawing.SystemColors.Window
        Me.txtNotes.BackColorOle = -2147483643
        Me.txtNotes.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtNotes.FontSize = 8.0!
        Me.txtNotes.MinDigits = 1
        Me.txtNotes.Name = "txtNotes"
        Me.txtNotes.Type = coRTex.MyTextEdit.DataType.Type_String
        '
        'txtDOB
        '
        Me.txtDOB.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtDOB.AllowEmpty = False
        resources.ApplyResources(Me.txtDOB, "txtDOB")
        Me.txtDOB.BackColor = System.Drawing.SystemColors.Window
        Me.txtDOB.BackColorOle = -2147483643
        Me.txtDOB.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtDOB.FontSize = 8.0!
        Me.txtDOB.MinDigits = 1
        Me.txtDOB.Name = "txtDOB"
        Me.txtDOB.Type = coRTex.MyTextEdit.DataType.Type_Date
        '
        'txtID
        '
        Me.txtID.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtID.AllowEmpty = False
        resources.ApplyResources(Me.txtID, "txtID")
        Me.txtID.BackColor = System.Drawing.SystemColors.Window
        Me.txtID.BackColorOle = -2147483643
        Me.txtID.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtID.FontSize = 8.0!
        Me.txtID.MinDigits = 1
        Me.txtID.Name = "txtID"
        Me.txtID.Type = coRTex.MyTextEdit.DataType.Type_String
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
        'txtName
        '
        Me.txtName.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtName.AllowEmpty = False
        resources.ApplyResources(Me.txtName, "txtName")
        Me.txtName.BackColor = System.Drawing.SystemColors.Window
        Me.txtName.BackColorOle = -2147483643
        Me.txtName.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtName.FontSize = 8.0!
        Me.txtName.MinDigits = 1
        Me.txtName.Name = "txtName"
        Me.txtName.Type = coRTex.MyTextEdit.DataType.Type_String
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'lblName
        '
        resources.ApplyResources(Me.lblName, "lblName")
        Me.lblName.Name = "lblName"
        '
        'btnProcess
        '
        resources.ApplyResources(Me.btnProcess, "btnProcess")
        Me.btnProcess.Name = "btnProcess"
        Me.btnProcess.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.gridCaptures)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'gridCaptures
        '
        Me.gridCaptures.AllowUserToAddRows = False
        Me.gridCaptures.AllowUserToDeleteRows = False
        Me.gridCaptures.AllowUserToResizeColumns = False
        Me.gridCaptures.AllowUserToResizeRows = False
        Me.gridCaptures.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.gridCaptures.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gridCaptures.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colCollectedTrialName, Me.colProcess})
        resources.ApplyResources(Me.gridCaptures, "gridCaptures")
        Me.gridCaptures.MultiSelect = False
        Me.gridCaptures.Name = "gridCaptures"
        Me.gridCaptures.RowHeadersVisible = False
        Me.gridCaptures.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'colCollectedTrialName
        '
        Me.colCollectedTrialName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        resources.ApplyResources(Me.colCollectedTrialName, "colCollectedTrialName")
        Me.colCollectedTrialName.Name = "colCollectedTrialName"
        Me.colCollectedTrialName.ReadOnly = True
        Me.colCollectedTrialName.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        '
        'colProcess
        '
        Me.colProcess.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        resources.ApplyResources(Me.colProcess, "colProcess")
        Me.colProcess.Name = "colProcess"
        Me.colProcess.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.colProcess.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'BattingTrakControl
        '
        resources.ApplyResources(Me, "$this")
        Me.Name = "BattingTrakControl"
        Me.m_Split.Panel1.ResumeLayout(False)
        Me.m_Split.Panel2.ResumeLayout(False)
        CType(Me.m_Split, System.ComponentModel.ISupportInitialize).EndInit()
        Me.m_Split.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.gbSubject.ResumeLayout(False)
        Me.gbSubject.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.gridCaptures, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents Label1 As Label
    Private WithEvents gbSubject As GroupBox
    Private WithEvents Label2 As Label
    Private WithEvents lblName As Label
    Private WithEvents btnProcess As Button
    Private WithEvents GroupBox1 As GroupBox
    Private WithEvents Label5 As Label
    Private WithEvents Label4 As Label
    Private WithEvents Label3 As Label
    Private WithEvents GroupBox2 As GroupBox
    Private WithEvents gridCaptures As DataGridView
    Private WithEvents rbRight As RadioButton
    Private WithEvents rbLeft As RadioButton
    Private WithEvents txtName As MyTextEdit
    Private WithEvents txtNotes As MyTextEdit
    Private WithEvents txtDOB As MyTextEdit
    Private WithEvents txtID As MyTextEdit
    Private WithEvents txtDate As MyTextEdit
    Private WithEvents Label7 As Label
    Private WithEvents txtWeight As MyTextEdit
    Private WithEvents txtHeight As MyTextEdit
    Friend WithEvents colCollectedTrialName As DataGridViewTextBoxColumn
    Friend WithEvents colProcess As DataGridViewCheckBoxColumn
End Class
