<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class C3DExportDialog
    Inherits FileDialogExtenders.FileDialogControlBase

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(C3DExportDialog))
        Me.msGrid = New System.Windows.Forms.DataGridView()
        Me.colMS = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colExport = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.rbLabelMS = New System.Windows.Forms.RadioButton()
        Me.rbLabelNumber = New System.Windows.Forms.RadioButton()
        Me.rbLabelLetter = New System.Windows.Forms.RadioButton()
        Me.rbLabelNone = New System.Windows.Forms.RadioButton()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.rbDescMS = New System.Windows.Forms.RadioButton()
        Me.rbDescNumber = New System.Windows.Forms.RadioButton()
        Me.rbDescLetter = New System.Windows.Forms.RadioButton()
        Me.rbDescNone = New System.Windows.Forms.RadioButton()
        Me.cbUnnamed = New System.Windows.Forms.CheckBox()
        Me.cbTimecode = New System.Windows.Forms.CheckBox()
        Me.cbLongNames = New System.Windows.Forms.CheckBox()
        Me.cbVirtualMarkers = New System.Windows.Forms.CheckBox()
        CType(Me.msGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'msGrid
        '
        Me.msGrid.AllowUserToAddRows = False
        Me.msGrid.AllowUserToDeleteRows = False
        Me.msGrid.AllowUserToResizeRows = False
        Me.msGrid.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.msGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.msGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colMS, Me.colExport})
        resources.ApplyResources(Me.msGrid, "msGrid")
        Me.msGrid.Name = "msGrid"
        Me.msGrid.RowHeadersVisible = False
        Me.msGrid.ShowEditingIcon = False
        '
        'colMS
        '
        Me.colMS.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.colMS.DataPropertyName = "MarkerSetName"
        resources.ApplyResources(Me.colMS, "colMS")
        Me.colMS.Name = "colMS"
        Me.colMS.ReadOnly = True
        '
        'colExport
        '
        Me.colExport.DataPropertyName = "Export"
        resources.ApplyResources(Me.colExport, "colExport")
        Me.colExport.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.colExport.Name = "colExport"
        '
        'GroupBox1
        '
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.msGrid)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'GroupBox2
        '
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.rbLabelMS)
        Me.GroupBox2.Controls.Add(Me.rbLabelNumber)
        Me.GroupBox2.Controls.Add(Me.rbLabelLetter)
        Me.GroupBox2.Controls.Add(Me.rbLabelNone)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'rbLabelMS
        '
        resources.ApplyResources(Me.rbLabelMS, "rbLabelMS")
        Me.rbLabelMS.Name = "rbLabelMS"
        Me.rbLabelMS.UseVisualStyleBackColor = True
        '
        'rbLabelNumber
        '
        resources.ApplyResources(Me.rbLabelNumber, "rbLabelNumber")
        Me.rbLabelNumber.Name = "rbLabelNumber"
        Me.rbLabelNumber.UseVisualStyleBackColor = True
        '
        'rbLabelLetter
        '
        resources.ApplyResources(Me.rbLabelLetter, "rbLabelLetter")
        Me.rbLabelLetter.Name = "rbLabelLetter"
        Me.rbLabelLetter.UseVisualStyleBackColor = True
        '
        'rbLabelNone
        '
        resources.ApplyResources(Me.rbLabelNone, "rbLabelNone")
        Me.rbLabelNone.Checked = True
        Me.rbLabelNone.Name = "rbLabelNone"
        Me.rbLabelNone.TabStop = True
        Me.rbLabelNone.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        resources.ApplyResources(Me.GroupBox3, "GroupBox3")
        Me.GroupBox3.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox3.Controls.Add(Me.rbDescMS)
        Me.GroupBox3.Controls.Add(Me.rbDescNumber)
        Me.GroupBox3.Controls.Add(Me.rbDescLetter)
        Me.GroupBox3.Controls.Add(Me.rbDescNone)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabStop = False
        '
        'rbDescMS
        '
        resources.ApplyResources(Me.rbDescMS, "rbDescMS")
        Me.rbDescMS.Name = "rbDescMS"
        Me.rbDescMS.UseVisualStyleBackColor = True
        '
        'rbDescNumber
        '
        resources.ApplyResources(Me.rbDescNumber, "rbDescNumber")
        Me.rbDescNumber.Name = "rbDescNumber"
        Me.rbDescNumber.UseVisualStyleBackColor = True
        '
        'rbDescLetter
        '
        resources.ApplyResources(Me.rbDescLetter, "rbDescLetter")
        Me.rbDescLetter.Name = "rbDescLetter"
        Me.rbDescLetter.UseVisualStyleBackColor = True
        '
        'rbDescNone
        '
        resources.ApplyResources(Me.rbDescNone, "rbDescNone")
        Me.rbDescNone.Checked = True
        Me.rbDescNone.Name = "rbDescNone"
        Me.rbDescNone.TabStop = True
        Me.rbDescNone.UseVisualStyleBackColor = True
        '
        'cbUnnamed
        '
        resources.ApplyResources(Me.cbUnnamed, "cbUnnamed")
        Me.cbUnnamed.BackColor = System.Drawing.Color.Transparent
        Me.cbUnnamed.Name = "cbUnnamed"
        Me.cbUnnamed.UseVisualStyleBackColor = False
        '
        'cbTimecode
        '
        resources.ApplyResources(Me.cbTimecode, "cbTimecode")
        Me.cbTimecode.BackColor = System.Drawing.Color.Transparent
        Me.cbTimecode.Name = "cbTimecode"
        Me.cbTimecode.UseVisualStyleBackColor = False
        '
        'cbLongNames
        '
        resources.ApplyResources(Me.cbLongNames, "cbLongNames")
        Me.cbLongNames.BackColor = System.Drawing.Color.Transparent
        Me.cbLongNames.Name = "cbLongNames"
        Me.cbLongNames.UseVisualStyleBackColor = False
        '
        'cbVirtualMarkers
        '
        resources.ApplyResources(Me.cbVirtualMarkers, "cbVirtualMarkers")
        Me.cbVirtualMarkers.BackColor = System.Drawing.Color.Transparent
        Me.cbVirtualMarkers.Checked = True
        Me.cbVirtualMarkers.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbVirtualMarkers.Name = "cbVirtualMarkers"
        Me.cbVirtualMarkers.UseVisualStyleBackColor = False
        '
        'C3DExportDialog
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.cbVirtualMarkers)
        Me.Controls.Add(Me.cbLongNames)
        Me.Controls.Add(Me.cbTimecode)
        Me.Controls.Add(Me.cbUnnamed)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.FileDlgCaption = "Export C3D File"
        Me.FileDlgCheckFileExists = False
        Me.FileDlgDefaultExt = "c3d"
        Me.FileDlgDefaultViewMode = CType(28712, Win32Types.FolderViewMode)
        Me.FileDlgFilter = "C3D Files|*.c3d"
        Me.FileDlgOkCaption = "Export"
        Me.FileDlgShowHelp = True
        Me.FileDlgStartLocation = FileDialogExtenders.AddonWindowLocation.BottomLefOfParentForm
        Me.FileDlgType = Win32Types.FileDialogType.SaveFileDialog
        Me.Name = "C3DExportDialog"
        CType(Me.msGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Dim WithEvents rbLabelNone As System.Windows.Forms.RadioButton
    Dim WithEvents rbLabelNumber As System.Windows.Forms.RadioButton
    Dim WithEvents rbLabelLetter As System.Windows.Forms.RadioButton
    Dim WithEvents msGrid As System.Windows.Forms.DataGridView
    Friend WithEvents MarkerSetNameDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ExportDataGridViewCheckBoxColumn As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents colMS As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colExport As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Dim WithEvents rbDescMS As System.Windows.Forms.RadioButton
    Dim WithEvents rbDescNumber As System.Windows.Forms.RadioButton
    Dim WithEvents rbDescLetter As System.Windows.Forms.RadioButton
    Dim WithEvents rbDescNone As System.Windows.Forms.RadioButton
    Dim WithEvents cbUnnamed As System.Windows.Forms.CheckBox
    Dim WithEvents cbTimecode As System.Windows.Forms.CheckBox
    Private WithEvents rbLabelMS As System.Windows.Forms.RadioButton
    Dim WithEvents cbLongNames As System.Windows.Forms.CheckBox
    Dim WithEvents cbVirtualMarkers As CheckBox
End Class
