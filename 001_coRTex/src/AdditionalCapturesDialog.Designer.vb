<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AdditionalCapturesDialog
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AdditionalCapturesDialog))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.gridCaptures = New DevComponents.DotNetBar.Controls.DataGridViewX()
        Me.colFileName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.btnAutoShade = New System.Windows.Forms.Button()
        Me.btnGradient2 = New DevComponents.DotNetBar.ColorPickerButton()
        Me.btnGradient1 = New DevComponents.DotNetBar.ColorPickerButton()
        Me.btnSaveList = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtOffsetZ = New DevComponents.Editors.DoubleInput()
        Me.txtOffsetY = New DevComponents.Editors.DoubleInput()
        Me.btnSnapToMarker = New System.Windows.Forms.Button()
        Me.txtOffsetX = New DevComponents.Editors.DoubleInput()
        Me.btnAutoLayout3d = New System.Windows.Forms.Button()
        Me.btnLoadList = New System.Windows.Forms.Button()
        Me.btnAddCapture = New System.Windows.Forms.Button()
        Me.btnRemoveCapture = New System.Windows.Forms.Button()
        Me.gridProperties = New System.Windows.Forms.PropertyGrid()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.gridCaptures, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.txtOffsetZ, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtOffsetY, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtOffsetX, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.gridCaptures, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel2, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.gridProperties, 1, 1)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'gridCaptures
        '
        Me.gridCaptures.AllowUserToAddRows = False
        Me.gridCaptures.AllowUserToDeleteRows = False
        Me.gridCaptures.AllowUserToResizeColumns = False
        Me.gridCaptures.AllowUserToResizeRows = False
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.gridCaptures.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.gridCaptures.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gridCaptures.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colFileName})
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.gridCaptures.DefaultCellStyle = DataGridViewCellStyle4
        resources.ApplyResources(Me.gridCaptures, "gridCaptures")
        Me.gridCaptures.EnableHeadersVisualStyles = False
        Me.gridCaptures.GridColor = System.Drawing.Color.FromArgb(CType(CType(208, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(229, Byte), Integer))
        Me.gridCaptures.Name = "gridCaptures"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.gridCaptures.RowHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.gridCaptures.RowHeadersVisible = False
        Me.gridCaptures.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'colFileName
        '
        Me.colFileName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.colFileName.DataPropertyName = "CaptureFileName"
        resources.ApplyResources(Me.colFileName, "colFileName")
        Me.colFileName.Name = "colFileName"
        Me.colFileName.ReadOnly = True
        '
        'Panel2
        '
        resources.ApplyResources(Me.Panel2, "Panel2")
        Me.Panel2.Controls.Add(Me.GroupBox2)
        Me.Panel2.Controls.Add(Me.btnSaveList)
        Me.Panel2.Controls.Add(Me.GroupBox1)
        Me.Panel2.Controls.Add(Me.btnLoadList)
        Me.Panel2.Controls.Add(Me.btnAddCapture)
        Me.Panel2.Controls.Add(Me.btnRemoveCapture)
        Me.Panel2.Name = "Panel2"
        Me.TableLayoutPanel1.SetRowSpan(Me.Panel2, 2)
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.btnAutoShade)
        Me.GroupBox2.Controls.Add(Me.btnGradient2)
        Me.GroupBox2.Controls.Add(Me.btnGradient1)
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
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
        'btnAutoShade
        '
        resources.ApplyResources(Me.btnAutoShade, "btnAutoShade")
        Me.btnAutoShade.Name = "btnAutoShade"
        Me.btnAutoShade.UseVisualStyleBackColor = True
        '
        'btnGradient2
        '
        Me.btnGradient2.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnGradient2.ColorTable = CType(3, DevComponents.DotNetBar.eButtonColor)
        Me.btnGradient2.Image = CType(resources.GetObject("btnGradient2.Image"), System.Drawing.Image)
        resources.ApplyResources(Me.btnGradient2, "btnGradient2")
        Me.btnGradient2.Name = "btnGradient2"
        Me.btnGradient2.SelectedColorImageRectangle = New System.Drawing.Rectangle(2, 2, 12, 12)
        Me.btnGradient2.Style = CType(9, DevComponents.DotNetBar.eDotNetBarStyle)
        '
        'btnGradient1
        '
        Me.btnGradient1.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnGradient1.ColorTable = CType(3, DevComponents.DotNetBar.eButtonColor)
        Me.btnGradient1.Image = CType(resources.GetObject("btnGradient1.Image"), System.Drawing.Image)
        resources.ApplyResources(Me.btnGradient1, "btnGradient1")
        Me.btnGradient1.Name = "btnGradient1"
        Me.btnGradient1.SelectedColorImageRectangle = New System.Drawing.Rectangle(2, 2, 12, 12)
        Me.btnGradient1.Style = CType(9, DevComponents.DotNetBar.eDotNetBarStyle)
        '
        'btnSaveList
        '
        resources.ApplyResources(Me.btnSaveList, "btnSaveList")
        Me.btnSaveList.Name = "btnSaveList"
        Me.btnSaveList.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.txtOffsetZ)
        Me.GroupBox1.Controls.Add(Me.txtOffsetY)
        Me.GroupBox1.Controls.Add(Me.btnSnapToMarker)
        Me.GroupBox1.Controls.Add(Me.txtOffsetX)
        Me.GroupBox1.Controls.Add(Me.btnAutoLayout3d)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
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
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'txtOffsetZ
        '
        '
        '
        '
        Me.txtOffsetZ.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.txtOffsetZ.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtOffsetZ.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        resources.ApplyResources(Me.txtOffsetZ, "txtOffsetZ")
        Me.txtOffsetZ.Increment = 1.0R
        Me.txtOffsetZ.Name = "txtOffsetZ"
        '
        'txtOffsetY
        '
        '
        '
        '
        Me.txtOffsetY.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.txtOffsetY.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtOffsetY.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        resources.ApplyResources(Me.txtOffsetY, "txtOffsetY")
        Me.txtOffsetY.Increment = 1.0R
        Me.txtOffsetY.Name = "txtOffsetY"
        '
        'btnSnapToMarker
        '
        resources.ApplyResources(Me.btnSnapToMarker, "btnSnapToMarker")
        Me.btnSnapToMarker.Name = "btnSnapToMarker"
        Me.btnSnapToMarker.UseVisualStyleBackColor = True
        '
        'txtOffsetX
        '
        '
        '
        '
        Me.txtOffsetX.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.txtOffsetX.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtOffsetX.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        resources.ApplyResources(Me.txtOffsetX, "txtOffsetX")
        Me.txtOffsetX.Increment = 1.0R
        Me.txtOffsetX.Name = "txtOffsetX"
        '
        'btnAutoLayout3d
        '
        resources.ApplyResources(Me.btnAutoLayout3d, "btnAutoLayout3d")
        Me.btnAutoLayout3d.Name = "btnAutoLayout3d"
        Me.btnAutoLayout3d.UseVisualStyleBackColor = True
        '
        'btnLoadList
        '
        resources.ApplyResources(Me.btnLoadList, "btnLoadList")
        Me.btnLoadList.Name = "btnLoadList"
        Me.btnLoadList.UseVisualStyleBackColor = True
        '
        'btnAddCapture
        '
        resources.ApplyResources(Me.btnAddCapture, "btnAddCapture")
        Me.btnAddCapture.Name = "btnAddCapture"
        Me.btnAddCapture.UseVisualStyleBackColor = True
        '
        'btnRemoveCapture
        '
        resources.ApplyResources(Me.btnRemoveCapture, "btnRemoveCapture")
        Me.btnRemoveCapture.Name = "btnRemoveCapture"
        Me.btnRemoveCapture.UseVisualStyleBackColor = True
        '
        'gridProperties
        '
        resources.ApplyResources(Me.gridProperties, "gridProperties")
        Me.gridProperties.Name = "gridProperties"
        Me.gridProperties.PropertySort = System.Windows.Forms.PropertySort.NoSort
        Me.gridProperties.ToolbarVisible = False
        '
        'AdditionalCapturesDialog
        '
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.KeyPreview = True
        Me.Name = "AdditionalCapturesDialog"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        CType(Me.gridCaptures, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.txtOffsetZ, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtOffsetY, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtOffsetX, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Private WithEvents btnRemoveCapture As System.Windows.Forms.Button
    Private WithEvents btnAddCapture As System.Windows.Forms.Button
    Private WithEvents gridCaptures As DevComponents.DotNetBar.Controls.DataGridViewX
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Private WithEvents btnAutoLayout3d As System.Windows.Forms.Button
    Private WithEvents btnSaveList As System.Windows.Forms.Button
    Private WithEvents btnLoadList As System.Windows.Forms.Button
    Private WithEvents btnSnapToMarker As System.Windows.Forms.Button
    Friend WithEvents colFileName As System.Windows.Forms.DataGridViewTextBoxColumn
    Private WithEvents gridProperties As System.Windows.Forms.PropertyGrid
    Private WithEvents btnAutoShade As System.Windows.Forms.Button
    Private WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Private WithEvents btnGradient2 As DevComponents.DotNetBar.ColorPickerButton
    Private WithEvents btnGradient1 As DevComponents.DotNetBar.ColorPickerButton
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Private WithEvents txtOffsetX As DevComponents.Editors.DoubleInput
    Private WithEvents txtOffsetY As DevComponents.Editors.DoubleInput
    Private WithEvents txtOffsetZ As DevComponents.Editors.DoubleInput
    Private WithEvents Panel2 As System.Windows.Forms.Panel
End Class
