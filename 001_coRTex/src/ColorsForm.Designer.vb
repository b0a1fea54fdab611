<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ColorsForm
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Required for Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents Button_Invert As System.Windows.Forms.Button
	Public CommonDialog_ColorsColor As System.Windows.Forms.ColorDialog
	Public WithEvents Button_Close As System.Windows.Forms.Button
	Public WithEvents Button_Defaults As System.Windows.Forms.Button
	Public WithEvents Shape_Segments As System.Windows.Forms.Label
	Public WithEvents Label_Segments As System.Windows.Forms.Label
	Public WithEvents Shape_SyntheticData As System.Windows.Forms.Label
	Public WithEvents Label_SyntheticData As System.Windows.Forms.Label
	Public WithEvents Shape_ThreeDBackground As System.Windows.Forms.Label
	Public WithEvents Label_ThreeDBackground As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents _Shape_Marker_15 As System.Windows.Forms.Label
	Public WithEvents _Shape_Marker_14 As System.Windows.Forms.Label
	Public WithEvents _Shape_Marker_13 As System.Windows.Forms.Label
	Public WithEvents _Shape_Marker_12 As System.Windows.Forms.Label
	Public WithEvents _Shape_Marker_11 As System.Windows.Forms.Label
	Public WithEvents _Shape_Marker_10 As System.Windows.Forms.Label
	Public WithEvents _Shape_Marker_9 As System.Windows.Forms.Label
	Public WithEvents _Shape_Marker_8 As System.Windows.Forms.Label
	Public WithEvents _Shape_Marker_7 As System.Windows.Forms.Label
	Public WithEvents _Shape_Marker_6 As System.Windows.Forms.Label
	Public WithEvents _Shape_Marker_5 As System.Windows.Forms.Label
	Public WithEvents _Shape_Marker_4 As System.Windows.Forms.Label
	Public WithEvents _Shape_Marker_3 As System.Windows.Forms.Label
	Public WithEvents _Shape_Marker_2 As System.Windows.Forms.Label
	Public WithEvents _Shape_Marker_1 As System.Windows.Forms.Label
	Public WithEvents _Shape_Marker_0 As System.Windows.Forms.Label
	Public WithEvents Label_PostFloor As System.Windows.Forms.Label
	Public WithEvents Label_RTFloor As System.Windows.Forms.Label
	Public WithEvents Label_ForeGround As System.Windows.Forms.Label
	Public WithEvents Label_BackGround As System.Windows.Forms.Label
	Public WithEvents _Label_MarkerColor_15 As System.Windows.Forms.Label
	Public WithEvents _Label_MarkerColor_14 As System.Windows.Forms.Label
	Public WithEvents _Label_MarkerColor_13 As System.Windows.Forms.Label
	Public WithEvents _Label_MarkerColor_12 As System.Windows.Forms.Label
	Public WithEvents _Label_MarkerColor_11 As System.Windows.Forms.Label
	Public WithEvents _Label_MarkerColor_10 As System.Windows.Forms.Label
	Public WithEvents _Label_MarkerColor_9 As System.Windows.Forms.Label
	Public WithEvents _Label_MarkerColor_8 As System.Windows.Forms.Label
	Public WithEvents _Label_MarkerColor_7 As System.Windows.Forms.Label
	Public WithEvents _Label_MarkerColor_6 As System.Windows.Forms.Label
	Public WithEvents _Label_MarkerColor_5 As System.Windows.Forms.Label
	Public WithEvents _Label_MarkerColor_4 As System.Windows.Forms.Label
	Public WithEvents _Label_MarkerColor_3 As System.Windows.Forms.Label
	Public WithEvents _Label_MarkerColor_2 As System.Windows.Forms.Label
	Public WithEvents _Label_MarkerColor_1 As System.Windows.Forms.Label
	Public WithEvents _Label_MarkerColor_0 As System.Windows.Forms.Label
	Public WithEvents Shape_BackGround As System.Windows.Forms.Label
	Public WithEvents Shape_ForeGround As System.Windows.Forms.Label
	Public WithEvents Shape_RTfloor As System.Windows.Forms.Label
	Public WithEvents Shape_PostFloor As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ColorsForm))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Button_Invert = New System.Windows.Forms.Button()
        Me.CommonDialog_ColorsColor = New System.Windows.Forms.ColorDialog()
        Me.Button_Close = New System.Windows.Forms.Button()
        Me.Button_Defaults = New System.Windows.Forms.Button()
        Me.Shape_Segments = New System.Windows.Forms.Label()
        Me.Label_Segments = New System.Windows.Forms.Label()
        Me.Shape_SyntheticData = New System.Windows.Forms.Label()
        Me.Label_SyntheticData = New System.Windows.Forms.Label()
        Me.Shape_ThreeDBackground = New System.Windows.Forms.Label()
        Me.Label_ThreeDBackground = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me._Shape_Marker_15 = New System.Windows.Forms.Label()
        Me._Shape_Marker_14 = New System.Windows.Forms.Label()
        Me._Shape_Marker_13 = New System.Windows.Forms.Label()
        Me._Shape_Marker_12 = New System.Windows.Forms.Label()
        Me._Shape_Marker_11 = New System.Windows.Forms.Label()
        Me._Shape_Marker_10 = New System.Windows.Forms.Label()
        Me._Shape_Marker_9 = New System.Windows.Forms.Label()
        Me._Shape_Marker_8 = New System.Windows.Forms.Label()
        Me._Shape_Marker_7 = New System.Windows.Forms.Label()
        Me._Shape_Marker_6 = New System.Windows.Forms.Label()
        Me._Shape_Marker_5 = New System.Windows.Forms.Label()
        Me._Shape_Marker_4 = New System.Windows.Forms.Label()
        Me._Shape_Marker_3 = New System.Windows.Forms.Label()
        Me._Shape_Marker_2 = New System.Windows.Forms.Label()
        Me._Shape_Marker_1 = New System.Windows.Forms.Label()
        Me._Shape_Marker_0 = New System.Windows.Forms.Label()
        Me.Label_PostFloor = New System.Windows.Forms.Label()
        Me.Label_RTFloor = New System.Windows.Forms.Label()
        Me.Label_ForeGround = New System.Windows.Forms.Label()
        Me.Label_BackGround = New System.Windows.Forms.Label()
        Me._Label_MarkerColor_15 = New System.Windows.Forms.Label()
        Me._Label_MarkerColor_14 = New System.Windows.Forms.Label()
        Me._Label_MarkerColor_13 = New System.Windows.Forms.Label()
        Me._Label_MarkerColor_12 = New System.Windows.Forms.Label()
        Me._Label_MarkerColor_11 = New System.Windows.Forms.Label()
        Me._Label_MarkerColor_10 = New System.Windows.Forms.Label()
        Me._Label_MarkerColor_9 = New System.Windows.Forms.Label()
        Me._Label_MarkerColor_8 = New System.Windows.Forms.Label()
        Me._Label_MarkerColor_7 = New System.Windows.Forms.Label()
        Me._Label_MarkerColor_6 = New System.Windows.Forms.Label()
        Me._Label_MarkerColor_5 = New System.Windows.Forms.Label()
        Me._Label_MarkerColor_4 = New System.Windows.Forms.Label()
        Me._Label_MarkerColor_3 = New System.Windows.Forms.Label()
        Me._Label_MarkerColor_2 = New System.Windows.Forms.Label()
        Me._Label_MarkerColor_1 = New System.Windows.Forms.Label()
        Me._Label_MarkerColor_0 = New System.Windows.Forms.Label()
        Me.Shape_BackGround = New System.Windows.Forms.Label()
        Me.Shape_ForeGround = New System.Windows.Forms.Label()
        Me.Shape_RTfloor = New System.Windows.Forms.Label()
        Me.Shape_PostFloor = New System.Windows.Forms.Label()
        Me.CheckBoxDarkMode = New System.Windows.Forms.CheckBox()
        Me.SuspendLayout()
        '
        'Button_Invert
        '
        Me.Button_Invert.BackColor = System.Drawing.SystemColors.Control
        Me.Button_Invert.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.Button_Invert, "Button_Invert")
        Me.Button_Invert.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button_Invert.Name = "Button_Invert"
        Me.Button_Invert.UseVisualStyleBackColor = False
        '
        'Button_Close
        '
        Me.Button_Close.BackColor = System.Drawing.SystemColors.Control
        Me.Button_Close.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.Button_Close, "Button_Close")
        Me.Button_Close.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button_Close.Name = "Button_Close"
        Me.Button_Close.UseVisualStyleBackColor = False
        '
        'Button_Defaults
        '
        Me.Button_Defaults.BackColor = System.Drawing.SystemColors.Control
        Me.Button_Defaults.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.Button_Defaults, "Button_Defaults")
        Me.Button_Defaults.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button_Defaults.Name = "Button_Defaults"
        Me.Button_Defaults.UseVisualStyleBackColor = False
        '
        'Shape_Segments
        '
        Me.Shape_Segments.BackColor = System.Drawing.Color.Red
        Me.Shape_Segments.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Shape_Segments.ForeColor = System.Drawing.Color.Black
        resources.ApplyResources(Me.Shape_Segments, "Shape_Segments")
        Me.Shape_Segments.Name = "Shape_Segments"
        '
        'Label_Segments
        '
        Me.Label_Segments.BackColor = System.Drawing.Color.Transparent
        Me.Label_Segments.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_Segments.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.Label_Segments, "Label_Segments")
        Me.Label_Segments.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label_Segments.Name = "Label_Segments"
        '
        'Shape_SyntheticData
        '
        Me.Shape_SyntheticData.BackColor = System.Drawing.Color.Red
        Me.Shape_SyntheticData.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Shape_SyntheticData.ForeColor = System.Drawing.Color.Black
        resources.ApplyResources(Me.Shape_SyntheticData, "Shape_SyntheticData")
        Me.Shape_SyntheticData.Name = "Shape_SyntheticData"
        '
        'Label_SyntheticData
        '
        Me.Label_SyntheticData.BackColor = System.Drawing.Color.Transparent
        Me.Label_SyntheticData.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_SyntheticData.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.Label_SyntheticData, "Label_SyntheticData")
        Me.Label_SyntheticData.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label_SyntheticData.Name = "Label_SyntheticData"
        '
        'Shape_ThreeDBackground
        '
        Me.Shape_ThreeDBackground.BackColor = System.Drawing.Color.Red
        Me.Shape_ThreeDBackground.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Shape_ThreeDBackground.ForeColor = System.Drawing.Color.Black
        resources.ApplyResources(Me.Shape_ThreeDBackground, "Shape_ThreeDBackground")
        Me.Shape_ThreeDBackground.Name = "Shape_ThreeDBackground"
        '
        'Label_ThreeDBackground
        '
        Me.Label_ThreeDBackground.BackColor = System.Drawing.Color.Transparent
        Me.Label_ThreeDBackground.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_ThreeDBackground.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.Label_ThreeDBackground, "Label_ThreeDBackground")
        Me.Label_ThreeDBackground.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label_ThreeDBackground.Name = "Label_ThreeDBackground"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.FlatStyle = System.Windows.Forms.FlatStyle.System
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label1.Name = "Label1"
        '
        '_Shape_Marker_15
        '
        Me._Shape_Marker_15.BackColor = System.Drawing.Color.Red
        Me._Shape_Marker_15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._Shape_Marker_15.ForeColor = System.Drawing.Color.Black
        resources.ApplyResources(Me._Shape_Marker_15, "_Shape_Marker_15")
        Me._Shape_Marker_15.Name = "_Shape_Marker_15"
        '
        '_Shape_Marker_14
        '
        Me._Shape_Marker_14.BackColor = System.Drawing.Color.Red
        Me._Shape_Marker_14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._Shape_Marker_14.ForeColor = System.Drawing.Color.Black
        resources.ApplyResources(Me._Shape_Marker_14, "_Shape_Marker_14")
        Me._Shape_Marker_14.Name = "_Shape_Marker_14"
        '
        '_Shape_Marker_13
        '
        Me._Shape_Marker_13.BackColor = System.Drawing.Color.Red
        Me._Shape_Marker_13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._Shape_Marker_13.ForeColor = System.Drawing.Color.Black
        resources.ApplyResources(Me._Shape_Marker_13, "_Shape_Marker_13")
        Me._Shape_Marker_13.Name = "_Shape_Marker_13"
        '
        '_Shape_Marker_12
        '
        Me._Shape_Marker_12.BackColor = System.Drawing.Color.Red
        Me._Shape_Marker_12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._Shape_Marker_12.ForeColor = System.Drawing.Color.Black
        resources.ApplyResources(Me._Shape_Marker_12, "_Shape_Marker_12")
        Me._Shape_Marker_12.Name = "_Shape_Marker_12"
        '
        '_Shape_Marker_11
        '
        Me._Shape_Marker_11.BackColor = System.Drawing.Color.Red
        Me._Shape_Marker_11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._Shape_Marker_11.ForeColor = System.Drawing.Color.Black
        resources.ApplyResources(Me._Shape_Marker_11, "_Shape_Marker_11")
        Me._Shape_Marker_11.Name = "_Shape_Marker_11"
        '
        '_Shape_Marker_10
        '
        Me._Shape_Marker_10.BackColor = System.Drawing.Color.Red
        Me._Shape_Marker_10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._Shape_Marker_10.ForeColor = System.Drawing.Color.Black
        resources.ApplyResources(Me._Shape_Marker_10, "_Shape_Marker_10")
        Me._Shape_Marker_10.Name = "_Shape_Marker_10"
        '
        '_Shape_Marker_9
        '
        Me._Shape_Marker_9.BackColor = System.Drawing.Color.Red
        Me._Shape_Marker_9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._Shape_Marker_9.ForeColor = System.Drawing.Color.Black
        resources.ApplyResources(Me._Shape_Marker_9, "_Shape_Marker_9")
        Me._Shape_Marker_9.Name = "_Shape_Marker_9"
        '
        '_Shape_Marker_8
        '
        Me._Shape_Marker_8.BackColor = System.Drawing.Color.Red
        Me._Shape_Marker_8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._Shape_Marker_8.ForeColor = System.Drawing.Color.Black
        resources.ApplyResources(Me._Shape_Marker_8, "_Shape_Marker_8")
        Me._Shape_Marker_8.Name = "_Shape_Marker_8"
        '
        '_Shape_Marker_7
        '
        Me._Shape_Marker_7.BackColor = System.Drawing.Color.Red
        Me._Shape_Marker_7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._Shape_Marker_7.ForeColor = System.Drawing.Color.Black
        resources.ApplyResources(Me._Shape_Marker_7, "_Shape_Marker_7")
        Me._Shape_Marker_7.Name = "_Shape_Marker_7"
        '
        '_Shape_Marker_6
        '
        Me._Shape_Marker_6.BackColor = System.Drawing.Color.Red
        Me._Shape_Marker_6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._Shape_Marker_6.ForeColor = System.Drawing.Color.Black
        resources.ApplyResources(Me._Shape_Marker_6, "_Shape_Marker_6")
        Me._Shape_Marker_6.Name = "_Shape_Marker_6"
        '
        '_Shape_Marker_5
        '
        Me._Shape_Marker_5.BackColor = System.Drawing.Color.Red
        Me._Shape_Marker_5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._Shape_Marker_5.ForeColor = System.Drawing.Color.Black
        resources.ApplyResources(Me._Shape_Marker_5, "_Shape_Marker_5")
        Me._Shape_Marker_5.Name = "_Shape_Marker_5"
        '
        '_Shape_Marker_4
        '
        Me._Shape_Marker_4.BackColor = System.Drawing.Color.Red
        Me._Shape_Marker_4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._Shape_Marker_4.ForeColor = System.Drawing.Color.Black
        resources.ApplyResources(Me._Shape_Marker_4, "_Shape_Marker_4")
        Me._Shape_Marker_4.Name = "_Shape_Marker_4"
        '
        '_Shape_Marker_3
        '
        Me._Shape_Marker_3.BackColor = System.Drawing.Color.Red
        Me._Shape_Marker_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._Shape_Marker_3.ForeColor = System.Drawing.Color.Black
        resources.ApplyResources(Me._Shape_Marker_3, "_Shape_Marker_3")
        Me._Shape_Marker_3.Name = "_Shape_Marker_3"
        '
        '_Shape_Marker_2
        '
        Me._Shape_Marker_2.BackColor = System.Drawing.Color.Red
        Me._Shape_Marker_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._Shape_Marker_2.ForeColor = System.Drawing.Color.Black
        resources.ApplyResources(Me._Shape_Marker_2, "_Shape_Marker_2")
        Me._Shape_Marker_2.Name = "_Shape_Marker_2"
        '
        '_Shape_Marker_1
        '
        Me._Shape_Marker_1.BackColor = System.Drawing.Color.Red
        Me._Shape_Marker_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._Shape_Marker_1.ForeColor = System.Drawing.Color.Black
        resources.ApplyResources(Me._Shape_Marker_1, "_Shape_Marker_1")
        Me._Shape_Marker_1.Name = "_Shape_Marker_1"
        '
        '_Shape_Marker_0
        '
        Me._Shape_Marker_0.BackColor = System.Drawing.Color.Red
        Me._Shape_Marker_0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._Shape_Marker_0.ForeColor = System.Drawing.Color.Black
        resources.ApplyResources(Me._Shape_Marker_0, "_Shape_Marker_0")
        Me._Shape_Marker_0.Name = "_Shape_Marker_0"
        '
        'Label_PostFloor
        '
        Me.Label_PostFloor.BackColor = System.Drawing.Color.Transparent
        Me.Label_PostFloor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_PostFloor.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.Label_PostFloor, "Label_PostFloor")
        Me.Label_PostFloor.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label_PostFloor.Name = "Label_PostFloor"
        '
        'Label_RTFloor
        '
        Me.Label_RTFloor.BackColor = System.Drawing.Color.Transparent
        Me.Label_RTFloor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_RTFloor.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.Label_RTFloor, "Label_RTFloor")
        Me.Label_RTFloor.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label_RTFloor.Name = "Label_RTFloor"
        '
        'Label_ForeGround
        '
        Me.Label_ForeGround.BackColor = System.Drawing.Color.Transparent
        Me.Label_ForeGround.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_ForeGround.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.Label_ForeGround, "Label_ForeGround")
        Me.Label_ForeGround.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label_ForeGround.Name = "Label_ForeGround"
        '
        'Label_BackGround
        '
        Me.Label_BackGround.BackColor = System.Drawing.Color.Transparent
        Me.Label_BackGround.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_BackGround.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.Label_BackGround, "Label_BackGround")
        Me.Label_BackGround.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label_BackGround.Name = "Label_BackGround"
        '
        '_Label_MarkerColor_15
        '
        Me._Label_MarkerColor_15.BackColor = System.Drawing.Color.Transparent
        Me._Label_MarkerColor_15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._Label_MarkerColor_15.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me._Label_MarkerColor_15, "_Label_MarkerColor_15")
        Me._Label_MarkerColor_15.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label_MarkerColor_15.Name = "_Label_MarkerColor_15"
        '
        '_Label_MarkerColor_14
        '
        Me._Label_MarkerColor_14.BackColor = System.Drawing.Color.Transparent
        Me._Label_MarkerColor_14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._Label_MarkerColor_14.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me._Label_MarkerColor_14, "_Label_MarkerColor_14")
        Me._Label_MarkerColor_14.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label_MarkerColor_14.Name = "_Label_MarkerColor_14"
        '
        '_Label_MarkerColor_13
        '
        Me._Label_MarkerColor_13.BackColor = System.Drawing.Color.Transparent
        Me._Label_MarkerColor_13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._Label_MarkerColor_13.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me._Label_MarkerColor_13, "_Label_MarkerColor_13")
        Me._Label_MarkerColor_13.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label_MarkerColor_13.Name = "_Label_MarkerColor_13"
        '
        '_Label_MarkerColor_12
        '
        Me._Label_MarkerColor_12.BackColor = System.Drawing.Color.Transparent
        Me._Label_MarkerColor_12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._Label_MarkerColor_12.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me._Label_MarkerColor_12, "_Label_MarkerColor_12")
        Me._Label_MarkerColor_12.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label_MarkerColor_12.Name = "_Label_MarkerColor_12"
        '
        '_Label_MarkerColor_11
        '
        Me._Label_MarkerColor_11.BackColor = System.Drawing.Color.Transparent
        Me._Label_MarkerColor_11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._Label_MarkerColor_11.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me._Label_MarkerColor_11, "_Label_MarkerColor_11")
        Me._Label_MarkerColor_11.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label_MarkerColor_11.Name = "_Label_MarkerColor_11"
        '
        '_Label_MarkerColor_10
        '
        Me._Label_MarkerColor_10.BackColor = System.Drawing.Color.Transparent
        Me._Label_MarkerColor_10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._Label_MarkerColor_10.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me._Label_MarkerColor_10, "_Label_MarkerColor_10")
        Me._Label_MarkerColor_10.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label_MarkerColor_10.Name = "_Label_MarkerColor_10"
        '
        '_Label_MarkerColor_9
        '
        Me._Label_MarkerColor_9.BackColor = System.Drawing.Color.Transparent
        Me._Label_MarkerColor_9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._Label_MarkerColor_9.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me._Label_MarkerColor_9, "_Label_MarkerColor_9")
        Me._Label_MarkerColor_9.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label_MarkerColor_9.Name = "_Label_MarkerColor_9"
        '
        '_Label_MarkerColor_8
        '
        Me._Label_MarkerColor_8.BackColor = System.Drawing.Color.Transparent
        Me._Label_MarkerColor_8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._Label_MarkerColor_8.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me._Label_MarkerColor_8, "_Label_MarkerColor_8")
        Me._Label_MarkerColor_8.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label_MarkerColor_8.Name = "_Label_MarkerColor_8"
        '
        '_Label_MarkerColor_7
        '
        Me._Label_MarkerColor_7.BackColor = System.Drawing.Color.Transparent
        Me._Label_MarkerColor_7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._Label_MarkerColor_7.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me._Label_MarkerColor_7, "_Label_MarkerColor_7")
        Me._Label_MarkerColor_7.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label_MarkerColor_7.Name = "_Label_MarkerColor_7"
        '
        '_Label_MarkerColor_6
        '
        Me._Label_MarkerColor_6.BackColor = System.Drawing.Color.Transparent
        Me._Label_MarkerColor_6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._Label_MarkerColor_6.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me._Label_MarkerColor_6, "_Label_MarkerColor_6")
        Me._Label_MarkerColor_6.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label_MarkerColor_6.Name = "_Label_MarkerColor_6"
        '
        '_Label_MarkerColor_5
        '
        Me._Label_MarkerColor_5.BackColor = System.Drawing.Color.Transparent
        Me._Label_MarkerColor_5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._Label_MarkerColor_5.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me._Label_MarkerColor_5, "_Label_MarkerColor_5")
        Me._Label_MarkerColor_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label_MarkerColor_5.Name = "_Label_MarkerColor_5"
        '
        '_Label_MarkerColor_4
        '
        Me._Label_MarkerColor_4.BackColor = System.Drawing.Color.Transparent
        Me._Label_MarkerColor_4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._Label_MarkerColor_4.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me._Label_MarkerColor_4, "_Label_MarkerColor_4")
        Me._Label_MarkerColor_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label_MarkerColor_4.Name = "_Label_MarkerColor_4"
        '
        '_Label_MarkerColor_3
        '
        Me._Label_MarkerColor_3.BackColor = System.Drawing.Color.Transparent
        Me._Label_MarkerColor_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._Label_MarkerColor_3.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me._Label_MarkerColor_3, "_Label_MarkerColor_3")
        Me._Label_MarkerColor_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label_MarkerColor_3.Name = "_Label_MarkerColor_3"
        '
        '_Label_MarkerColor_2
        '
        Me._Label_MarkerColor_2.BackColor = System.Drawing.Color.Transparent
        Me._Label_MarkerColor_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._Label_MarkerColor_2.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me._Label_MarkerColor_2, "_Label_MarkerColor_2")
        Me._Label_MarkerColor_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label_MarkerColor_2.Name = "_Label_MarkerColor_2"
        '
        '_Label_MarkerColor_1
        '
        Me._Label_MarkerColor_1.BackColor = System.Drawing.Color.Transparent
        Me._Label_MarkerColor_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._Label_MarkerColor_1.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me._Label_MarkerColor_1, "_Label_MarkerColor_1")
        Me._Label_MarkerColor_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label_MarkerColor_1.Name = "_Label_MarkerColor_1"
        '
        '_Label_MarkerColor_0
        '
        Me._Label_MarkerColor_0.BackColor = System.Drawing.Color.Transparent
        Me._Label_MarkerColor_0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._Label_MarkerColor_0.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me._Label_MarkerColor_0, "_Label_MarkerColor_0")
        Me._Label_MarkerColor_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label_MarkerColor_0.Name = "_Label_MarkerColor_0"
        '
        'Shape_BackGround
        '
        Me.Shape_BackGround.BackColor = System.Drawing.Color.Red
        Me.Shape_BackGround.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Shape_BackGround.ForeColor = System.Drawing.Color.Black
        resources.ApplyResources(Me.Shape_BackGround, "Shape_BackGround")
        Me.Shape_BackGround.Name = "Shape_BackGround"
        '
        'Shape_ForeGround
        '
        Me.Shape_ForeGround.BackColor = System.Drawing.Color.Red
        Me.Shape_ForeGround.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Shape_ForeGround.ForeColor = System.Drawing.Color.Black
        resources.ApplyResources(Me.Shape_ForeGround, "Shape_ForeGround")
        Me.Shape_ForeGround.Name = "Shape_ForeGround"
        '
        'Shape_RTfloor
        '
        Me.Shape_RTfloor.BackColor = System.Drawing.Color.Red
        Me.Shape_RTfloor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Shape_RTfloor.ForeColor = System.Drawing.Color.Black
        resources.ApplyResources(Me.Shape_RTfloor, "Shape_RTfloor")
        Me.Shape_RTfloor.Name = "Shape_RTfloor"
        '
        'Shape_PostFloor
        '
        Me.Shape_PostFloor.BackColor = System.Drawing.Color.Red
        Me.Shape_PostFloor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Shape_PostFloor.ForeColor = System.Drawing.Color.Black
        resources.ApplyResources(Me.Shape_PostFloor, "Shape_PostFloor")
        Me.Shape_PostFloor.Name = "Shape_PostFloor"
        '
        'CheckBoxDarkMode
        '
        resources.ApplyResources(Me.CheckBoxDarkMode, "CheckBoxDarkMode")
        Me.CheckBoxDarkMode.Name = "CheckBoxDarkMode"
        Me.CheckBoxDarkMode.UseVisualStyleBackColor = True
        '
        'ColorsForm
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.CheckBoxDarkMode)
        Me.Controls.Add(Me.Button_Invert)
        Me.Controls.Add(Me.Button_Close)
        Me.Controls.Add(Me.Button_Defaults)
        Me.Controls.Add(Me.Shape_Segments)
        Me.Controls.Add(Me.Label_Segments)
        Me.Controls.Add(Me.Shape_SyntheticData)
        Me.Controls.Add(Me.Label_SyntheticData)
        Me.Controls.Add(Me.Shape_ThreeDBackground)
        Me.Controls.Add(Me.Label_ThreeDBackground)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me._Shape_Marker_15)
        Me.Controls.Add(Me._Shape_Marker_14)
        Me.Controls.Add(Me._Shape_Marker_13)
        Me.Controls.Add(Me._Shape_Marker_12)
        Me.Controls.Add(Me._Shape_Marker_11)
        Me.Controls.Add(Me._Shape_Marker_10)
        Me.Controls.Add(Me._Shape_Marker_9)
        Me.Controls.Add(Me._Shape_Marker_8)
        Me.Controls.Add(Me._Shape_Marker_7)
        Me.Controls.Add(Me._Shape_Marker_6)
        Me.Controls.Add(Me._Shape_Marker_5)
        Me.Controls.Add(Me._Shape_Marker_4)
        Me.Controls.Add(Me._Shape_Marker_3)
        Me.Controls.Add(Me._Shape_Marker_2)
        Me.Controls.Add(Me._Shape_Marker_1)
        Me.Controls.Add(Me._Shape_Marker_0)
        Me.Controls.Add(Me._Label_MarkerColor_15)
        Me.Controls.Add(Me._Label_MarkerColor_14)
        Me.Controls.Add(Me._Label_MarkerColor_13)
        Me.Controls.Add(Me._Label_MarkerColor_12)
        Me.Controls.Add(Me._Label_MarkerColor_11)
        Me.Controls.Add(Me._Label_MarkerColor_10)
        Me.Controls.Add(Me._Label_MarkerColor_9)
        Me.Controls.Add(Me._Label_MarkerColor_8)
        Me.Controls.Add(Me._Label_MarkerColor_7)
        Me.Controls.Add(Me._Label_MarkerColor_6)
        Me.Controls.Add(Me._Label_MarkerColor_5)
        Me.Controls.Add(Me._Label_MarkerColor_4)
        Me.Controls.Add(Me._Label_MarkerColor_3)
        Me.Controls.Add(Me._Label_MarkerColor_2)
        Me.Controls.Add(Me._Label_MarkerColor_1)
        Me.Controls.Add(Me._Label_MarkerColor_0)
        Me.Controls.Add(Me.Shape_BackGround)
        Me.Controls.Add(Me.Shape_ForeGround)
        Me.Controls.Add(Me.Shape_RTfloor)
        Me.Controls.Add(Me.Shape_PostFloor)
        Me.Controls.Add(Me.Label_PostFloor)
        Me.Controls.Add(Me.Label_RTFloor)
        Me.Controls.Add(Me.Label_ForeGround)
        Me.Controls.Add(Me.Label_BackGround)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ColorsForm"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents CheckBoxDarkMode As CheckBox
#End Region
End Class
