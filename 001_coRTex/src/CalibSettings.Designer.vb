<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CalibSettings
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
		Try
			If Disposing Then
				If Not components Is Nothing Then
					components.Dispose()
				End If
			End If
		Finally
			MyBase.Dispose(Disposing)
		End Try
	End Sub
	Friend WithEvents Label5 As System.Windows.Forms.Label
	
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
	Public WithEvents CameraTP As System.Windows.Forms.TabPage
	Public WithEvents DataGridViewCamera As System.Windows.Forms.DataGridView
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CalibSettings))
		Me.tbsOptions = New System.Windows.Forms.TabControl()
		Me.FrameTP = New System.Windows.Forms.TabPage()
		Me.Label21 = New System.Windows.Forms.Label()
		Me.Label20 = New System.Windows.Forms.Label()
		Me.Label19 = New System.Windows.Forms.Label()
		Me.Label18 = New System.Windows.Forms.Label()
		Me.txtLFrameM4X = New coRTex.MyTextEdit()
		Me.txtLFrameM3X = New coRTex.MyTextEdit()
		Me.txtLFrameM2X = New coRTex.MyTextEdit()
		Me.txtLFrameM1X = New coRTex.MyTextEdit()
		Me.txtLFrameM4Y = New coRTex.MyTextEdit()
		Me.txtLFrameM3Y = New coRTex.MyTextEdit()
		Me.txtLFrameM2Y = New coRTex.MyTextEdit()
		Me.txtLFrameM1Y = New coRTex.MyTextEdit()
		Me.txtLFrameM4Z = New coRTex.MyTextEdit()
		Me.txtLFrameM3Z = New coRTex.MyTextEdit()
		Me.txtLFrameM2Z = New coRTex.MyTextEdit()
		Me.Label17 = New System.Windows.Forms.Label()
		Me.txtLFrameM1Z = New coRTex.MyTextEdit()
		Me.Label16 = New System.Windows.Forms.Label()
		Me.FramePic = New System.Windows.Forms.PictureBox()
		Me.Label15 = New System.Windows.Forms.Label()
		Me.ComboUpAxis = New System.Windows.Forms.ComboBox()
		Me.ComboCalibrationUnits = New System.Windows.Forms.ComboBox()
		Me.Label4 = New System.Windows.Forms.Label()
		Me.Label2 = New System.Windows.Forms.Label()
		Me.Label1 = New System.Windows.Forms.Label()
		Me.CameraTP = New System.Windows.Forms.TabPage()
		Me.btnGetFocalLengths = New System.Windows.Forms.Button()
		Me.DataGridViewCamera = New System.Windows.Forms.DataGridView()
		Me.ColumnNumber = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.ColumnFocalLength = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.ColumnPositioning = New System.Windows.Forms.DataGridViewComboBoxColumn()
		Me.EditMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
		Me.EditMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.PositioningHelpLabel = New System.Windows.Forms.Label()
		Me.CaptureVolumeTP = New System.Windows.Forms.TabPage()
		Me.txtVolumeZMax = New coRTex.MyTextEdit()
		Me.Label12 = New System.Windows.Forms.Label()
		Me.Label13 = New System.Windows.Forms.Label()
		Me.Label14 = New System.Windows.Forms.Label()
		Me.Label9 = New System.Windows.Forms.Label()
		Me.Label10 = New System.Windows.Forms.Label()
		Me.Label11 = New System.Windows.Forms.Label()
		Me.txtVolumeZMin = New coRTex.MyTextEdit()
		Me.txtVolumeYMax = New coRTex.MyTextEdit()
		Me.txtVolumeYMin = New coRTex.MyTextEdit()
		Me.txtVolumeXMax = New coRTex.MyTextEdit()
		Me.txtVolumeXMin = New coRTex.MyTextEdit()
		Me.OffsetsTP = New System.Windows.Forms.TabPage()
		Me.txtLFrameOffsetZ = New coRTex.MyTextEdit()
		Me.Label8 = New System.Windows.Forms.Label()
		Me.Label7 = New System.Windows.Forms.Label()
		Me.Label6 = New System.Windows.Forms.Label()
		Me.UpdateLensCorrectionToo_CheckBox = New System.Windows.Forms.CheckBox()
		Me.MetricRefinementEnabled_CheckBox = New System.Windows.Forms.CheckBox()
		Me.GroupBox1 = New System.Windows.Forms.GroupBox()
		Me.Label5 = New System.Windows.Forms.Label()
		Me.CalWand_ExtraIterations_UpDown = New System.Windows.Forms.NumericUpDown()
		Me.Label3 = New System.Windows.Forms.Label()
		Me.txtLFrameOffsetY = New coRTex.MyTextEdit()
		Me.txtLFrameOffsetX = New coRTex.MyTextEdit()
		Me.tbsOptions.SuspendLayout()
		Me.FrameTP.SuspendLayout()
		CType(Me.FramePic, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.CameraTP.SuspendLayout()
		CType(Me.DataGridViewCamera, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.EditMenu.SuspendLayout()
		Me.CaptureVolumeTP.SuspendLayout()
		Me.OffsetsTP.SuspendLayout()
		Me.GroupBox1.SuspendLayout()
		CType(Me.CalWand_ExtraIterations_UpDown, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'tbsOptions
		'
		Me.tbsOptions.Controls.Add(Me.FrameTP)
		Me.tbsOptions.Controls.Add(Me.CameraTP)
		Me.tbsOptions.Controls.Add(Me.CaptureVolumeTP)
		Me.tbsOptions.Controls.Add(Me.OffsetsTP)
		resources.ApplyResources(Me.tbsOptions, "tbsOptions")
		Me.tbsOptions.Name = "tbsOptions"
		Me.tbsOptions.SelectedIndex = 0
		'
		'FrameTP
		'
		Me.FrameTP.Controls.Add(Me.Label21)
		Me.FrameTP.Controls.Add(Me.Label20)
		Me.FrameTP.Controls.Add(Me.Label19)
		Me.FrameTP.Controls.Add(Me.Label18)
		Me.FrameTP.Controls.Add(Me.txtLFrameM4X)
		Me.FrameTP.Controls.Add(Me.txtLFrameM3X)
		Me.FrameTP.Controls.Add(Me.txtLFrameM2X)
		Me.FrameTP.Controls.Add(Me.txtLFrameM1X)
		Me.FrameTP.Controls.Add(Me.txtLFrameM4Y)
		Me.FrameTP.Controls.Add(Me.txtLFrameM3Y)
		Me.FrameTP.Controls.Add(Me.txtLFrameM2Y)
		Me.FrameTP.Controls.Add(Me.txtLFrameM1Y)
		Me.FrameTP.Controls.Add(Me.txtLFrameM4Z)
		Me.FrameTP.Controls.Add(Me.txtLFrameM3Z)
		Me.FrameTP.Controls.Add(Me.txtLFrameM2Z)
		Me.FrameTP.Controls.Add(Me.Label17)
		Me.FrameTP.Controls.Add(Me.txtLFrameM1Z)
		Me.FrameTP.Controls.Add(Me.Label16)
		Me.FrameTP.Controls.Add(Me.FramePic)
		Me.FrameTP.Controls.Add(Me.Label15)
		Me.FrameTP.Controls.Add(Me.ComboUpAxis)
		Me.FrameTP.Controls.Add(Me.ComboCalibrationUnits)
		Me.FrameTP.Controls.Add(Me.Label4)
		Me.FrameTP.Controls.Add(Me.Label2)
		Me.FrameTP.Controls.Add(Me.Label1)
		resources.ApplyResources(Me.FrameTP, "FrameTP")
		Me.FrameTP.Name = "FrameTP"
		Me.FrameTP.UseVisualStyleBackColor = True
		'
		'Label21
		'
		resources.ApplyResources(Me.Label21, "Label21")
		Me.Label21.Name = "Label21"
		'
		'Label20
		'
		resources.ApplyResources(Me.Label20, "Label20")
		Me.Label20.Name = "Label20"
		'
		'Label19
		'
		resources.ApplyResources(Me.Label19, "Label19")
		Me.Label19.Name = "Label19"
		'
		'Label18
		'
		resources.ApplyResources(Me.Label18, "Label18")
		Me.Label18.Name = "Label18"
		'
		'txtLFrameM4X
		'
		Me.txtLFrameM4X.Alignment = System.Windows.Forms.HorizontalAlignment.Center
		Me.txtLFrameM4X.AllowEmpty = False
		Me.txtLFrameM4X.BackColor = System.Drawing.Color.WhiteSmoke
		Me.txtLFrameM4X.BackColorOle = CType(16119285, Long)
		Me.txtLFrameM4X.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		resources.ApplyResources(Me.txtLFrameM4X, "txtLFrameM4X")
		Me.txtLFrameM4X.FontSize = 8.0!
		Me.txtLFrameM4X.MinDigits = 1I
		Me.txtLFrameM4X.Name = "txtLFrameM4X"
		Me.txtLFrameM4X.Type = coRTex.MyTextEdit.DataType.Type_Single
		'
		'txtLFrameM3X
		'
		Me.txtLFrameM3X.Alignment = System.Windows.Forms.HorizontalAlignment.Center
		Me.txtLFrameM3X.AllowEmpty = False
		Me.txtLFrameM3X.BackColor = System.Drawing.Color.WhiteSmoke
		Me.txtLFrameM3X.BackColorOle = CType(16119285, Long)
		Me.txtLFrameM3X.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		resources.ApplyResources(Me.txtLFrameM3X, "txtLFrameM3X")
		Me.txtLFrameM3X.FontSize = 8.0!
		Me.txtLFrameM3X.MinDigits = 1I
		Me.txtLFrameM3X.Name = "txtLFrameM3X"
		Me.txtLFrameM3X.Type = coRTex.MyTextEdit.DataType.Type_Single
		'
		'txtLFrameM2X
		'
		Me.txtLFrameM2X.Alignment = System.Windows.Forms.HorizontalAlignment.Center
		Me.txtLFrameM2X.AllowEmpty = False
		Me.txtLFrameM2X.BackColor = System.Drawing.Color.WhiteSmoke
		Me.txtLFrameM2X.BackColorOle = CType(16119285, Long)
		Me.txtLFrameM2X.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		resources.ApplyResources(Me.txtLFrameM2X, "txtLFrameM2X")
		Me.txtLFrameM2X.FontSize = 8.0!
		Me.txtLFrameM2X.MinDigits = 1I
		Me.txtLFrameM2X.Name = "txtLFrameM2X"
		Me.txtLFrameM2X.Type = coRTex.MyTextEdit.DataType.Type_Single
		'
		'txtLFrameM1X
		'
		Me.txtLFrameM1X.Alignment = System.Windows.Forms.HorizontalAlignment.Center
		Me.txtLFrameM1X.AllowEmpty = False
		Me.txtLFrameM1X.BackColor = System.Drawing.Color.WhiteSmoke
		Me.txtLFrameM1X.BackColorOle = CType(16119285, Long)
		Me.txtLFrameM1X.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		resources.ApplyResources(Me.txtLFrameM1X, "txtLFrameM1X")
		Me.txtLFrameM1X.FontSize = 8.0!
		Me.txtLFrameM1X.MinDigits = 1I
		Me.txtLFrameM1X.Name = "txtLFrameM1X"
		Me.txtLFrameM1X.Type = coRTex.MyTextEdit.DataType.Type_Single
		'
		'txtLFrameM4Y
		'
		Me.txtLFrameM4Y.Alignment = System.Windows.Forms.HorizontalAlignment.Center
		Me.txtLFrameM4Y.AllowEmpty = False
		Me.txtLFrameM4Y.BackColor = System.Drawing.Color.WhiteSmoke
		Me.txtLFrameM4Y.BackColorOle = CType(16119285, Long)
		Me.txtLFrameM4Y.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		resources.ApplyResources(Me.txtLFrameM4Y, "txtLFrameM4Y")
		Me.txtLFrameM4Y.FontSize = 8.0!
		Me.txtLFrameM4Y.MinDigits = 1I
		Me.txtLFrameM4Y.Name = "txtLFrameM4Y"
		Me.txtLFrameM4Y.Type = coRTex.MyTextEdit.DataType.Type_Single
		'
		'txtLFrameM3Y
		'
		Me.txtLFrameM3Y.Alignment = System.Windows.Forms.HorizontalAlignment.Center
		Me.txtLFrameM3Y.AllowEmpty = False
		Me.txtLFrameM3Y.BackColor = System.Drawing.Color.WhiteSmoke
		Me.txtLFrameM3Y.BackColorOle = CType(16119285, Long)
		Me.txtLFrameM3Y.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		resources.ApplyResources(Me.txtLFrameM3Y, "txtLFrameM3Y")
		Me.txtLFrameM3Y.FontSize = 8.0!
		Me.txtLFrameM3Y.MinDigits = 1I
		Me.txtLFrameM3Y.Name = "txtLFrameM3Y"
		Me.txtLFrameM3Y.Type = coRTex.MyTextEdit.DataType.Type_Single
		'
		'txtLFrameM2Y
		'
		Me.txtLFrameM2Y.Alignment = System.Windows.Forms.HorizontalAlignment.Center
		Me.txtLFrameM2Y.AllowEmpty = False
		Me.txtLFrameM2Y.BackColor = System.Drawing.Color.WhiteSmoke
		Me.txtLFrameM2Y.BackColorOle = CType(16119285, Long)
		Me.txtLFrameM2Y.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		resources.ApplyResources(Me.txtLFrameM2Y, "txtLFrameM2Y")
		Me.txtLFrameM2Y.FontSize = 8.0!
		Me.txtLFrameM2Y.MinDigits = 1I
		Me.txtLFrameM2Y.Name = "txtLFrameM2Y"
		Me.txtLFrameM2Y.Type = coRTex.MyTextEdit.DataType.Type_Single
		'
		'txtLFrameM1Y
		'
		Me.txtLFrameM1Y.Alignment = System.Windows.Forms.HorizontalAlignment.Center
		Me.txtLFrameM1Y.AllowEmpty = False
		Me.txtLFrameM1Y.BackColor = System.Drawing.Color.WhiteSmoke
		Me.txtLFrameM1Y.BackColorOle = CType(16119285, Long)
		Me.txtLFrameM1Y.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		resources.ApplyResources(Me.txtLFrameM1Y, "txtLFrameM1Y")
		Me.txtLFrameM1Y.FontSize = 8.0!
		Me.txtLFrameM1Y.MinDigits = 1I
		Me.txtLFrameM1Y.Name = "txtLFrameM1Y"
		Me.txtLFrameM1Y.Type = coRTex.MyTextEdit.DataType.Type_Single
		'
		'txtLFrameM4Z
		'
		Me.txtLFrameM4Z.Alignment = System.Windows.Forms.HorizontalAlignment.Center
		Me.txtLFrameM4Z.AllowEmpty = False
		Me.txtLFrameM4Z.BackColor = System.Drawing.Color.WhiteSmoke
		Me.txtLFrameM4Z.BackColorOle = CType(16119285, Long)
		Me.txtLFrameM4Z.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		resources.ApplyResources(Me.txtLFrameM4Z, "txtLFrameM4Z")
		Me.txtLFrameM4Z.FontSize = 8.0!
		Me.txtLFrameM4Z.MinDigits = 1I
		Me.txtLFrameM4Z.Name = "txtLFrameM4Z"
		Me.txtLFrameM4Z.Type = coRTex.MyTextEdit.DataType.Type_Single
		'
		'txtLFrameM3Z
		'
		Me.txtLFrameM3Z.Alignment = System.Windows.Forms.HorizontalAlignment.Center
		Me.txtLFrameM3Z.AllowEmpty = False
		Me.txtLFrameM3Z.BackColor = System.Drawing.Color.WhiteSmoke
		Me.txtLFrameM3Z.BackColorOle = CType(16119285, Long)
		Me.txtLFrameM3Z.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		resources.ApplyResources(Me.txtLFrameM3Z, "txtLFrameM3Z")
		Me.txtLFrameM3Z.FontSize = 8.0!
		Me.txtLFrameM3Z.MinDigits = 1I
		Me.txtLFrameM3Z.Name = "txtLFrameM3Z"
		Me.txtLFrameM3Z.Type = coRTex.MyTextEdit.DataType.Type_Single
		'
		'txtLFrameM2Z
		'
		Me.txtLFrameM2Z.Alignment = System.Windows.Forms.HorizontalAlignment.Center
		Me.txtLFrameM2Z.AllowEmpty = False
		Me.txtLFrameM2Z.BackColor = System.Drawing.Color.WhiteSmoke
		Me.txtLFrameM2Z.BackColorOle = CType(16119285, Long)
		Me.txtLFrameM2Z.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		resources.ApplyResources(Me.txtLFrameM2Z, "txtLFrameM2Z")
		Me.txtLFrameM2Z.FontSize = 8.0!
		Me.txtLFrameM2Z.MinDigits = 1I
		Me.txtLFrameM2Z.Name = "txtLFrameM2Z"
		Me.txtLFrameM2Z.Type = coRTex.MyTextEdit.DataType.Type_Single
		'
		'Label17
		'
		resources.ApplyResources(Me.Label17, "Label17")
		Me.Label17.Name = "Label17"
		'
		'txtLFrameM1Z
		'
		Me.txtLFrameM1Z.Alignment = System.Windows.Forms.HorizontalAlignment.Center
		Me.txtLFrameM1Z.AllowEmpty = False
		Me.txtLFrameM1Z.BackColor = System.Drawing.Color.WhiteSmoke
		Me.txtLFrameM1Z.BackColorOle = CType(16119285, Long)
		Me.txtLFrameM1Z.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		resources.ApplyResources(Me.txtLFrameM1Z, "txtLFrameM1Z")
		Me.txtLFrameM1Z.FontSize = 8.0!
		Me.txtLFrameM1Z.MinDigits = 1I
		Me.txtLFrameM1Z.Name = "txtLFrameM1Z"
		Me.txtLFrameM1Z.Type = coRTex.MyTextEdit.DataType.Type_Single
		'
		'Label16
		'
		resources.ApplyResources(Me.Label16, "Label16")
		Me.Label16.Name = "Label16"
		'
		'FramePic
		'
		Me.FramePic.BackColor = System.Drawing.SystemColors.Control
		resources.ApplyResources(Me.FramePic, "FramePic")
		Me.FramePic.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.FramePic.Cursor = System.Windows.Forms.Cursors.Default
		Me.FramePic.ForeColor = System.Drawing.SystemColors.ControlText
		Me.FramePic.Name = "FramePic"
		Me.FramePic.TabStop = False
		'
		'Label15
		'
		resources.ApplyResources(Me.Label15, "Label15")
		Me.Label15.Name = "Label15"
		'
		'ComboUpAxis
		'
		Me.ComboUpAxis.BackColor = System.Drawing.SystemColors.Window
		Me.ComboUpAxis.Cursor = System.Windows.Forms.Cursors.Default
		Me.ComboUpAxis.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		resources.ApplyResources(Me.ComboUpAxis, "ComboUpAxis")
		Me.ComboUpAxis.ForeColor = System.Drawing.SystemColors.WindowText
		Me.ComboUpAxis.Items.AddRange(New Object() {resources.GetString("ComboUpAxis.Items"), resources.GetString("ComboUpAxis.Items1")})
		Me.ComboUpAxis.Name = "ComboUpAxis"
		'
		'ComboCalibrationUnits
		'
		Me.ComboCalibrationUnits.BackColor = System.Drawing.SystemColors.Window
		Me.ComboCalibrationUnits.Cursor = System.Windows.Forms.Cursors.Default
		Me.ComboCalibrationUnits.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		resources.ApplyResources(Me.ComboCalibrationUnits, "ComboCalibrationUnits")
		Me.ComboCalibrationUnits.ForeColor = System.Drawing.SystemColors.WindowText
		Me.ComboCalibrationUnits.Items.AddRange(New Object() {resources.GetString("ComboCalibrationUnits.Items"), resources.GetString("ComboCalibrationUnits.Items1"), resources.GetString("ComboCalibrationUnits.Items2"), resources.GetString("ComboCalibrationUnits.Items3")})
		Me.ComboCalibrationUnits.Name = "ComboCalibrationUnits"
		'
		'Label4
		'
		Me.Label4.BackColor = System.Drawing.Color.Transparent
		Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
		resources.ApplyResources(Me.Label4, "Label4")
		Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label4.Name = "Label4"
		'
		'Label2
		'
		Me.Label2.BackColor = System.Drawing.Color.Transparent
		Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
		resources.ApplyResources(Me.Label2, "Label2")
		Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label2.Name = "Label2"
		'
		'Label1
		'
		Me.Label1.BackColor = System.Drawing.Color.Transparent
		Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
		resources.ApplyResources(Me.Label1, "Label1")
		Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.Name = "Label1"
		'
		'CameraTP
		'
		Me.CameraTP.Controls.Add(Me.btnGetFocalLengths)
		Me.CameraTP.Controls.Add(Me.DataGridViewCamera)
		Me.CameraTP.Controls.Add(Me.PositioningHelpLabel)
		resources.ApplyResources(Me.CameraTP, "CameraTP")
		Me.CameraTP.Name = "CameraTP"
		Me.CameraTP.UseVisualStyleBackColor = True
		'
		'btnGetFocalLengths
		'
		resources.ApplyResources(Me.btnGetFocalLengths, "btnGetFocalLengths")
		Me.btnGetFocalLengths.Name = "btnGetFocalLengths"
		Me.btnGetFocalLengths.UseVisualStyleBackColor = True
		'
		'DataGridViewCamera
		'
		Me.DataGridViewCamera.AllowUserToAddRows = False
		Me.DataGridViewCamera.AllowUserToDeleteRows = False
		Me.DataGridViewCamera.AllowUserToResizeColumns = False
		Me.DataGridViewCamera.AllowUserToResizeRows = False
		Me.DataGridViewCamera.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
		Me.DataGridViewCamera.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
		Me.DataGridViewCamera.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
		Me.DataGridViewCamera.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColumnNumber, Me.ColumnFocalLength, Me.ColumnPositioning})
		Me.DataGridViewCamera.ContextMenuStrip = Me.EditMenu
		resources.ApplyResources(Me.DataGridViewCamera, "DataGridViewCamera")
		Me.DataGridViewCamera.Name = "DataGridViewCamera"
		Me.DataGridViewCamera.RowHeadersVisible = False
		Me.DataGridViewCamera.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
		'
		'ColumnNumber
		'
		Me.ColumnNumber.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
		Me.ColumnNumber.FillWeight = 42.6396!
		resources.ApplyResources(Me.ColumnNumber, "ColumnNumber")
		Me.ColumnNumber.Name = "ColumnNumber"
		Me.ColumnNumber.ReadOnly = True
		Me.ColumnNumber.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
		Me.ColumnNumber.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
		'
		'ColumnFocalLength
		'
		Me.ColumnFocalLength.FillWeight = 102.3593!
		resources.ApplyResources(Me.ColumnFocalLength, "ColumnFocalLength")
		Me.ColumnFocalLength.Name = "ColumnFocalLength"
		Me.ColumnFocalLength.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
		Me.ColumnFocalLength.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
		'
		'ColumnPositioning
		'
		Me.ColumnPositioning.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
		Me.ColumnPositioning.FillWeight = 155.0012!
		resources.ApplyResources(Me.ColumnPositioning, "ColumnPositioning")
		Me.ColumnPositioning.Items.AddRange(New Object() {"Upright", "Upside Down", "Leaning Left", "Leaning Right"})
		Me.ColumnPositioning.Name = "ColumnPositioning"
		Me.ColumnPositioning.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
		'
		'EditMenu
		'
		Me.EditMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EditMenuItem})
		Me.EditMenu.Name = "EditMenu"
		resources.ApplyResources(Me.EditMenu, "EditMenu")
		'
		'EditMenuItem
		'
		Me.EditMenuItem.Name = "EditMenuItem"
		resources.ApplyResources(Me.EditMenuItem, "EditMenuItem")
		'
		'PositioningHelpLabel
		'
		Me.PositioningHelpLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(153, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(153, Byte), Integer))
		Me.PositioningHelpLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.PositioningHelpLabel.Cursor = System.Windows.Forms.Cursors.Default
		resources.ApplyResources(Me.PositioningHelpLabel, "PositioningHelpLabel")
		Me.PositioningHelpLabel.ForeColor = System.Drawing.SystemColors.WindowText
		Me.PositioningHelpLabel.Name = "PositioningHelpLabel"
		'
		'CaptureVolumeTP
		'
		Me.CaptureVolumeTP.Controls.Add(Me.txtVolumeZMax)
		Me.CaptureVolumeTP.Controls.Add(Me.Label12)
		Me.CaptureVolumeTP.Controls.Add(Me.Label13)
		Me.CaptureVolumeTP.Controls.Add(Me.Label14)
		Me.CaptureVolumeTP.Controls.Add(Me.Label9)
		Me.CaptureVolumeTP.Controls.Add(Me.Label10)
		Me.CaptureVolumeTP.Controls.Add(Me.Label11)
		Me.CaptureVolumeTP.Controls.Add(Me.txtVolumeZMin)
		Me.CaptureVolumeTP.Controls.Add(Me.txtVolumeYMax)
		Me.CaptureVolumeTP.Controls.Add(Me.txtVolumeYMin)
		Me.CaptureVolumeTP.Controls.Add(Me.txtVolumeXMax)
		Me.CaptureVolumeTP.Controls.Add(Me.txtVolumeXMin)
		resources.ApplyResources(Me.CaptureVolumeTP, "CaptureVolumeTP")
		Me.CaptureVolumeTP.Name = "CaptureVolumeTP"
		Me.CaptureVolumeTP.UseVisualStyleBackColor = True
		'
		'txtVolumeZMax
		'
		Me.txtVolumeZMax.Alignment = System.Windows.Forms.HorizontalAlignment.Center
		Me.txtVolumeZMax.AllowEmpty = False
		resources.ApplyResources(Me.txtVolumeZMax, "txtVolumeZMax")
		Me.txtVolumeZMax.BackColor = System.Drawing.SystemColors.Window
		Me.txtVolumeZMax.BackColorOle = CType(-2147483643, Long)
		Me.txtVolumeZMax.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.txtVolumeZMax.FontSize = 8.0!
		Me.txtVolumeZMax.MinDigits = 1I
		Me.txtVolumeZMax.Name = "txtVolumeZMax"
		Me.txtVolumeZMax.Type = coRTex.MyTextEdit.DataType.Type_Single
		'
		'Label12
		'
		resources.ApplyResources(Me.Label12, "Label12")
		Me.Label12.Name = "Label12"
		'
		'Label13
		'
		resources.ApplyResources(Me.Label13, "Label13")
		Me.Label13.Name = "Label13"
		'
		'Label14
		'
		resources.ApplyResources(Me.Label14, "Label14")
		Me.Label14.Name = "Label14"
		'
		'Label9
		'
		resources.ApplyResources(Me.Label9, "Label9")
		Me.Label9.Name = "Label9"
		'
		'Label10
		'
		resources.ApplyResources(Me.Label10, "Label10")
		Me.Label10.Name = "Label10"
		'
		'Label11
		'
		resources.ApplyResources(Me.Label11, "Label11")
		Me.Label11.Name = "Label11"
		'
		'txtVolumeZMin
		'
		Me.txtVolumeZMin.Alignment = System.Windows.Forms.HorizontalAlignment.Center
		Me.txtVolumeZMin.AllowEmpty = False
		resources.ApplyResources(Me.txtVolumeZMin, "txtVolumeZMin")
		Me.txtVolumeZMin.BackColor = System.Drawing.SystemColors.Window
		Me.txtVolumeZMin.BackColorOle = CType(-2147483643, Long)
		Me.txtVolumeZMin.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.txtVolumeZMin.FontSize = 8.0!
		Me.txtVolumeZMin.MinDigits = 1I
		Me.txtVolumeZMin.Name = "txtVolumeZMin"
		Me.txtVolumeZMin.Type = coRTex.MyTextEdit.DataType.Type_Single
		'
		'txtVolumeYMax
		'
		Me.txtVolumeYMax.Alignment = System.Windows.Forms.HorizontalAlignment.Center
		Me.txtVolumeYMax.AllowEmpty = False
		resources.ApplyResources(Me.txtVolumeYMax, "txtVolumeYMax")
		Me.txtVolumeYMax.BackColor = System.Drawing.SystemColors.Window
		Me.txtVolumeYMax.BackColorOle = CType(-2147483643, Long)
		Me.txtVolumeYMax.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.txtVolumeYMax.FontSize = 8.0!
		Me.txtVolumeYMax.MinDigits = 1I
		Me.txtVolumeYMax.Name = "txtVolumeYMax"
		Me.txtVolumeYMax.Type = coRTex.MyTextEdit.DataType.Type_Single
		'
		'txtVolumeYMin
		'
		Me.txtVolumeYMin.Alignment = System.Windows.Forms.HorizontalAlignment.Center
		Me.txtVolumeYMin.AllowEmpty = False
		resources.ApplyResources(Me.txtVolumeYMin, "txtVolumeYMin")
		Me.txtVolumeYMin.BackColor = System.Drawing.SystemColors.Window
		Me.txtVolumeYMin.BackColorOle = CType(-2147483643, Long)
		Me.txtVolumeYMin.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.txtVolumeYMin.FontSize = 8.0!
		Me.txtVolumeYMin.MinDigits = 1I
		Me.txtVolumeYMin.Name = "txtVolumeYMin"
		Me.txtVolumeYMin.Type = coRTex.MyTextEdit.DataType.Type_Single
		'
		'txtVolumeXMax
		'
		Me.txtVolumeXMax.Alignment = System.Windows.Forms.HorizontalAlignment.Center
		Me.txtVolumeXMax.AllowEmpty = False
		resources.ApplyResources(Me.txtVolumeXMax, "txtVolumeXMax")
		Me.txtVolumeXMax.BackColor = System.Drawing.SystemColors.Window
		Me.txtVolumeXMax.BackColorOle = CType(-2147483643, Long)
		Me.txtVolumeXMax.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.txtVolumeXMax.FontSize = 8.0!
		Me.txtVolumeXMax.MinDigits = 1I
		Me.txtVolumeXMax.Name = "txtVolumeXMax"
		Me.txtVolumeXMax.Type = coRTex.MyTextEdit.DataType.Type_Single
		'
		'txtVolumeXMin
		'
		Me.txtVolumeXMin.Alignment = System.Windows.Forms.HorizontalAlignment.Center
		Me.txtVolumeXMin.AllowEmpty = False
		resources.ApplyResources(Me.txtVolumeXMin, "txtVolumeXMin")
		Me.txtVolumeXMin.BackColor = System.Drawing.SystemColors.Window
		Me.txtVolumeXMin.BackColorOle = CType(-2147483643, Long)
		Me.txtVolumeXMin.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.txtVolumeXMin.FontSize = 8.0!
		Me.txtVolumeXMin.MinDigits = 1I
		Me.txtVolumeXMin.Name = "txtVolumeXMin"
		Me.txtVolumeXMin.Type = coRTex.MyTextEdit.DataType.Type_Single
		'
		'OffsetsTP
		'
		Me.OffsetsTP.Controls.Add(Me.txtLFrameOffsetZ)
		Me.OffsetsTP.Controls.Add(Me.Label8)
		Me.OffsetsTP.Controls.Add(Me.Label7)
		Me.OffsetsTP.Controls.Add(Me.Label6)
		Me.OffsetsTP.Controls.Add(Me.UpdateLensCorrectionToo_CheckBox)
		Me.OffsetsTP.Controls.Add(Me.MetricRefinementEnabled_CheckBox)
		Me.OffsetsTP.Controls.Add(Me.GroupBox1)
		Me.OffsetsTP.Controls.Add(Me.Label3)
		Me.OffsetsTP.Controls.Add(Me.txtLFrameOffsetY)
		Me.OffsetsTP.Controls.Add(Me.txtLFrameOffsetX)
		resources.ApplyResources(Me.OffsetsTP, "OffsetsTP")
		Me.OffsetsTP.Name = "OffsetsTP"
		Me.OffsetsTP.UseVisualStyleBackColor = True
		'
		'txtLFrameOffsetZ
		'
		Me.txtLFrameOffsetZ.Alignment = System.Windows.Forms.HorizontalAlignment.Center
		Me.txtLFrameOffsetZ.AllowEmpty = False
		Me.txtLFrameOffsetZ.BackColor = System.Drawing.SystemColors.Window
		Me.txtLFrameOffsetZ.BackColorOle = CType(-2147483643, Long)
		Me.txtLFrameOffsetZ.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		resources.ApplyResources(Me.txtLFrameOffsetZ, "txtLFrameOffsetZ")
		Me.txtLFrameOffsetZ.FontSize = 8.0!
		Me.txtLFrameOffsetZ.MinDigits = 1I
		Me.txtLFrameOffsetZ.Name = "txtLFrameOffsetZ"
		Me.txtLFrameOffsetZ.Type = coRTex.MyTextEdit.DataType.Type_Single
		'
		'Label8
		'
		resources.ApplyResources(Me.Label8, "Label8")
		Me.Label8.Name = "Label8"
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
		'UpdateLensCorrectionToo_CheckBox
		'
		resources.ApplyResources(Me.UpdateLensCorrectionToo_CheckBox, "UpdateLensCorrectionToo_CheckBox")
		Me.UpdateLensCorrectionToo_CheckBox.Checked = True
		Me.UpdateLensCorrectionToo_CheckBox.CheckState = System.Windows.Forms.CheckState.Checked
		Me.UpdateLensCorrectionToo_CheckBox.Name = "UpdateLensCorrectionToo_CheckBox"
		Me.UpdateLensCorrectionToo_CheckBox.UseVisualStyleBackColor = True
		'
		'MetricRefinementEnabled_CheckBox
		'
		resources.ApplyResources(Me.MetricRefinementEnabled_CheckBox, "MetricRefinementEnabled_CheckBox")
		Me.MetricRefinementEnabled_CheckBox.Name = "MetricRefinementEnabled_CheckBox"
		Me.MetricRefinementEnabled_CheckBox.UseVisualStyleBackColor = True
		'
		'GroupBox1
		'
		Me.GroupBox1.Controls.Add(Me.Label5)
		Me.GroupBox1.Controls.Add(Me.CalWand_ExtraIterations_UpDown)
		resources.ApplyResources(Me.GroupBox1, "GroupBox1")
		Me.GroupBox1.Name = "GroupBox1"
		Me.GroupBox1.TabStop = False
		'
		'Label5
		'
		resources.ApplyResources(Me.Label5, "Label5")
		Me.Label5.Name = "Label5"
		'
		'CalWand_ExtraIterations_UpDown
		'
		resources.ApplyResources(Me.CalWand_ExtraIterations_UpDown, "CalWand_ExtraIterations_UpDown")
		Me.CalWand_ExtraIterations_UpDown.Maximum = New Decimal(New Integer() {4, 0, 0, 0})
		Me.CalWand_ExtraIterations_UpDown.Name = "CalWand_ExtraIterations_UpDown"
		'
		'Label3
		'
		resources.ApplyResources(Me.Label3, "Label3")
		Me.Label3.Name = "Label3"
		'
		'txtLFrameOffsetY
		'
		Me.txtLFrameOffsetY.Alignment = System.Windows.Forms.HorizontalAlignment.Center
		Me.txtLFrameOffsetY.AllowEmpty = False
		Me.txtLFrameOffsetY.BackColor = System.Drawing.SystemColors.Window
		Me.txtLFrameOffsetY.BackColorOle = CType(-2147483643, Long)
		Me.txtLFrameOffsetY.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		resources.ApplyResources(Me.txtLFrameOffsetY, "txtLFrameOffsetY")
		Me.txtLFrameOffsetY.FontSize = 8.0!
		Me.txtLFrameOffsetY.MinDigits = 1I
		Me.txtLFrameOffsetY.Name = "txtLFrameOffsetY"
		Me.txtLFrameOffsetY.Type = coRTex.MyTextEdit.DataType.Type_Single
		'
		'txtLFrameOffsetX
		'
		Me.txtLFrameOffsetX.Alignment = System.Windows.Forms.HorizontalAlignment.Center
		Me.txtLFrameOffsetX.AllowEmpty = False
		Me.txtLFrameOffsetX.BackColor = System.Drawing.SystemColors.Window
		Me.txtLFrameOffsetX.BackColorOle = CType(-2147483643, Long)
		Me.txtLFrameOffsetX.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		resources.ApplyResources(Me.txtLFrameOffsetX, "txtLFrameOffsetX")
		Me.txtLFrameOffsetX.FontSize = 8.0!
		Me.txtLFrameOffsetX.MinDigits = 1I
		Me.txtLFrameOffsetX.Name = "txtLFrameOffsetX"
		Me.txtLFrameOffsetX.Type = coRTex.MyTextEdit.DataType.Type_Single
		'
		'CalibSettings
		'
		resources.ApplyResources(Me, "$this")
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.Controls.Add(Me.tbsOptions)
		Me.Name = "CalibSettings"
		Me.tbsOptions.ResumeLayout(False)
		Me.FrameTP.ResumeLayout(False)
		Me.FrameTP.PerformLayout()
		CType(Me.FramePic, System.ComponentModel.ISupportInitialize).EndInit()
		Me.CameraTP.ResumeLayout(False)
		CType(Me.DataGridViewCamera, System.ComponentModel.ISupportInitialize).EndInit()
		Me.EditMenu.ResumeLayout(False)
		Me.CaptureVolumeTP.ResumeLayout(False)
		Me.CaptureVolumeTP.PerformLayout()
		Me.OffsetsTP.ResumeLayout(False)
		Me.OffsetsTP.PerformLayout()
		Me.GroupBox1.ResumeLayout(False)
		Me.GroupBox1.PerformLayout()
		CType(Me.CalWand_ExtraIterations_UpDown, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)

	End Sub
	Public WithEvents tbsOptions As System.Windows.Forms.TabControl
	Public WithEvents FrameTP As System.Windows.Forms.TabPage
	Public WithEvents OffsetsTP As System.Windows.Forms.TabPage
	Public WithEvents PositioningHelpLabel As System.Windows.Forms.Label
	Public WithEvents CaptureVolumeTP As System.Windows.Forms.TabPage
	Public WithEvents FramePic As System.Windows.Forms.PictureBox
	Public WithEvents ComboUpAxis As System.Windows.Forms.ComboBox
	Public WithEvents ComboCalibrationUnits As System.Windows.Forms.ComboBox
	Public WithEvents Label4 As System.Windows.Forms.Label
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
	Private WithEvents EditMenu As System.Windows.Forms.ContextMenuStrip
	Private WithEvents EditMenuItem As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents Label3 As System.Windows.Forms.Label
	Friend WithEvents CalWand_ExtraIterations_UpDown As System.Windows.Forms.NumericUpDown
	Friend WithEvents MetricRefinementEnabled_CheckBox As System.Windows.Forms.CheckBox
	Friend WithEvents UpdateLensCorrectionToo_CheckBox As System.Windows.Forms.CheckBox
	Private WithEvents Label6 As System.Windows.Forms.Label
	Private WithEvents Label8 As System.Windows.Forms.Label
	Private WithEvents Label7 As System.Windows.Forms.Label
	Private WithEvents txtLFrameOffsetX As MyTextEdit
	Private WithEvents txtLFrameOffsetY As MyTextEdit
	Private WithEvents txtLFrameOffsetZ As MyTextEdit
	Private WithEvents txtVolumeZMax As MyTextEdit
	Private WithEvents Label12 As System.Windows.Forms.Label
	Private WithEvents txtVolumeZMin As MyTextEdit
	Private WithEvents Label13 As System.Windows.Forms.Label
	Private WithEvents txtVolumeYMax As MyTextEdit
	Private WithEvents Label14 As System.Windows.Forms.Label
	Private WithEvents txtVolumeYMin As MyTextEdit
	Private WithEvents Label9 As System.Windows.Forms.Label
	Private WithEvents txtVolumeXMax As MyTextEdit
	Private WithEvents Label10 As System.Windows.Forms.Label
	Private WithEvents txtVolumeXMin As MyTextEdit
	Private WithEvents Label11 As System.Windows.Forms.Label
	Private WithEvents Label21 As System.Windows.Forms.Label
	Private WithEvents Label20 As System.Windows.Forms.Label
	Private WithEvents Label19 As System.Windows.Forms.Label
	Private WithEvents Label18 As System.Windows.Forms.Label
	Private WithEvents txtLFrameM4X As MyTextEdit
	Private WithEvents txtLFrameM3X As MyTextEdit
	Private WithEvents txtLFrameM2X As MyTextEdit
	Private WithEvents txtLFrameM1X As MyTextEdit
	Private WithEvents txtLFrameM4Y As MyTextEdit
	Private WithEvents txtLFrameM3Y As MyTextEdit
	Private WithEvents txtLFrameM2Y As MyTextEdit
	Private WithEvents txtLFrameM1Y As MyTextEdit
	Private WithEvents txtLFrameM4Z As MyTextEdit
	Private WithEvents txtLFrameM3Z As MyTextEdit
	Private WithEvents txtLFrameM2Z As MyTextEdit
	Private WithEvents Label17 As System.Windows.Forms.Label
	Private WithEvents txtLFrameM1Z As MyTextEdit
	Private WithEvents Label16 As System.Windows.Forms.Label
	Private WithEvents Label15 As System.Windows.Forms.Label
	Friend WithEvents ColumnNumber As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents ColumnFocalLength As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents ColumnPositioning As System.Windows.Forms.DataGridViewComboBoxColumn
	Private WithEvents btnGetFocalLengths As System.Windows.Forms.Button
#End Region
End Class
