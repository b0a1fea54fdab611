<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class JointEditorForm
    Inherits coRTex.SmartEditor

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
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
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents _SnapToCombo_2 As System.Windows.Forms.ComboBox
    Public WithEvents TextBox_Y_Axis3 As MyTextEdit
    Public WithEvents TextBox_Z_Axis3 As MyTextEdit
    Public WithEvents Label29 As System.Windows.Forms.Label
    Public WithEvents Label25 As System.Windows.Forms.Label
    Public WithEvents Label24 As System.Windows.Forms.Label
    Public WithEvents Label15 As System.Windows.Forms.Label
    Public WithEvents Label14 As System.Windows.Forms.Label
    Public WithEvents Label13 As System.Windows.Forms.Label
    Public WithEvents Label12 As System.Windows.Forms.Label
    Public WithEvents Label11 As System.Windows.Forms.Label
    Public WithEvents Label10 As System.Windows.Forms.Label
    Public WithEvents _AxisFrame_2 As System.Windows.Forms.GroupBox
    Public WithEvents _SnapToCombo_1 As System.Windows.Forms.ComboBox
    Public WithEvents TextBox_Y_Axis2 As MyTextEdit
    Public WithEvents TextBox_Z_Axis2 As MyTextEdit
    Public WithEvents mytextEdit_MinAngle_Axis2 As System.Windows.Forms.NumericUpDown
    Public WithEvents mytextEdit_MaxAngle_Axis2 As System.Windows.Forms.NumericUpDown
    Public WithEvents Label27 As System.Windows.Forms.Label
    Public WithEvents Label23 As System.Windows.Forms.Label
    Public WithEvents Label9 As System.Windows.Forms.Label
    Public WithEvents Label8 As System.Windows.Forms.Label
    Public WithEvents Label7 As System.Windows.Forms.Label
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents _AxisFrame_1 As System.Windows.Forms.GroupBox
    Public WithEvents Frame4 As System.Windows.Forms.GroupBox
    Public WithEvents _SnapToCombo_0 As System.Windows.Forms.ComboBox
    Public WithEvents TextBox_Z_Axis1 As MyTextEdit
    Public WithEvents TextBox_Y_Axis1 As MyTextEdit
    Public WithEvents mytextEdit_MinAngle_Axis1 As System.Windows.Forms.NumericUpDown
    Public WithEvents mytextEdit_MaxAngle_Axis1 As System.Windows.Forms.NumericUpDown
    Public WithEvents Label26 As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Label22 As System.Windows.Forms.Label
    Public WithEvents Label21 As System.Windows.Forms.Label
    Public WithEvents Label20 As System.Windows.Forms.Label
    Public WithEvents Label19 As System.Windows.Forms.Label
    Public WithEvents Label18 As System.Windows.Forms.Label
    Public WithEvents Label17 As System.Windows.Forms.Label
    Public WithEvents Label16 As System.Windows.Forms.Label
    Public WithEvents _AxisFrame_0 As System.Windows.Forms.GroupBox
    Public WithEvents label_JointName As System.Windows.Forms.Label
    Public WithEvents Label28 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(JointEditorForm))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ComboMasterSegment = New System.Windows.Forms.ComboBox()
        Me._AxisFrame_2 = New System.Windows.Forms.GroupBox()
        Me.TextBox_MaxAngle3 = New MyTextEdit()
        Me.TextBox_MinAngle3 = New MyTextEdit()
        Me.MyTextEdit_MaxAngleStiffness3 = New MyTextEdit()
        Me.MyTextEdit_MinAngleStiffness3 = New MyTextEdit()
        Me.MyTextEdit_Ratio3 = New MyTextEdit()
        Me.TextBox_X_Axis3 = New MyTextEdit()
        Me._SnapToCombo_2 = New System.Windows.Forms.ComboBox()
        Me.TextBox_Z_Axis3 = New MyTextEdit()
        Me.TextBox_Y_Axis3 = New MyTextEdit()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me._AxisFrame_1 = New System.Windows.Forms.GroupBox()
        Me.TextBox_MaxAngle2 = New MyTextEdit()
        Me.TextBox_MinAngle2 = New MyTextEdit()
        Me.MyTextEdit_MaxAngleStiffness2 = New MyTextEdit()
        Me.MyTextEdit_MinAngleStiffness2 = New MyTextEdit()
        Me.MyTextEdit_Ratio2 = New MyTextEdit()
        Me.TextBox_X_Axis2 = New MyTextEdit()
        Me._SnapToCombo_1 = New System.Windows.Forms.ComboBox()
        Me.TextBox_Z_Axis2 = New MyTextEdit()
        Me.TextBox_Y_Axis2 = New MyTextEdit()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.mytextEdit_MinAngle_Axis2 = New System.Windows.Forms.NumericUpDown()
        Me.mytextEdit_MaxAngle_Axis2 = New System.Windows.Forms.NumericUpDown()
        Me.Frame4 = New System.Windows.Forms.GroupBox()
        Me._AxisFrame_0 = New System.Windows.Forms.GroupBox()
        Me.TextBox_MaxAngle1 = New MyTextEdit()
        Me.TextBox_MinAngle1 = New MyTextEdit()
        Me.MyTextEdit_MaxAngleStiffness1 = New MyTextEdit()
        Me.MyTextEdit_MinAngleStiffness1 = New MyTextEdit()
        Me.MyTextEdit_Ratio1 = New MyTextEdit()
        Me.TextBox_X_Axis1 = New MyTextEdit()
        Me._SnapToCombo_0 = New System.Windows.Forms.ComboBox()
        Me.TextBox_Z_Axis1 = New MyTextEdit()
        Me.TextBox_Y_Axis1 = New MyTextEdit()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.ComboJointType = New System.Windows.Forms.ComboBox()
        Me.label_JointName = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.labelAxis = New System.Windows.Forms.Label()
        Me.labelStiffnessWarning = New System.Windows.Forms.Label()
        Me.ComboDofSharing = New System.Windows.Forms.ComboBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me._AxisFrame_2.SuspendLayout()
        Me._AxisFrame_1.SuspendLayout()
        CType(Me.mytextEdit_MinAngle_Axis2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.mytextEdit_MaxAngle_Axis2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me._AxisFrame_0.SuspendLayout()
        Me.SuspendLayout()
        '
        'ComboMasterSegment
        '
        Me.ComboMasterSegment.BackColor = System.Drawing.SystemColors.Window
        Me.ComboMasterSegment.Cursor = System.Windows.Forms.Cursors.Default
        Me.ComboMasterSegment.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.ComboMasterSegment, "ComboMasterSegment")
        Me.ComboMasterSegment.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ComboMasterSegment.Name = "ComboMasterSegment"
        '
        '_AxisFrame_2
        '
        resources.ApplyResources(Me._AxisFrame_2, "_AxisFrame_2")
        Me._AxisFrame_2.BackColor = System.Drawing.SystemColors.Control
        Me._AxisFrame_2.Controls.Add(Me.TextBox_MaxAngle3)
        Me._AxisFrame_2.Controls.Add(Me.TextBox_MinAngle3)
        Me._AxisFrame_2.Controls.Add(Me.MyTextEdit_MaxAngleStiffness3)
        Me._AxisFrame_2.Controls.Add(Me.MyTextEdit_MinAngleStiffness3)
        Me._AxisFrame_2.Controls.Add(Me.MyTextEdit_Ratio3)
        Me._AxisFrame_2.Controls.Add(Me.TextBox_X_Axis3)
        Me._AxisFrame_2.Controls.Add(Me._SnapToCombo_2)
        Me._AxisFrame_2.Controls.Add(Me.TextBox_Z_Axis3)
        Me._AxisFrame_2.Controls.Add(Me.TextBox_Y_Axis3)
        Me._AxisFrame_2.Controls.Add(Me.Label29)
        Me._AxisFrame_2.Controls.Add(Me.Label25)
        Me._AxisFrame_2.Controls.Add(Me.Label24)
        Me._AxisFrame_2.Controls.Add(Me.Label15)
        Me._AxisFrame_2.Controls.Add(Me.Label14)
        Me._AxisFrame_2.Controls.Add(Me.Label13)
        Me._AxisFrame_2.Controls.Add(Me.Label12)
        Me._AxisFrame_2.Controls.Add(Me.Label11)
        Me._AxisFrame_2.Controls.Add(Me.Label10)
        Me._AxisFrame_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._AxisFrame_2.Name = "_AxisFrame_2"
        Me._AxisFrame_2.TabStop = False
        '
        'TextBox_MaxAngle3
        '
        Me.TextBox_MaxAngle3.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.TextBox_MaxAngle3.AllowEmpty = True
        Me.TextBox_MaxAngle3.BackColor = System.Drawing.SystemColors.Window
        Me.TextBox_MaxAngle3.BackColorOle = -2147483643
        Me.TextBox_MaxAngle3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.TextBox_MaxAngle3, "TextBox_MaxAngle3")
        Me.TextBox_MaxAngle3.FontSize = 8.0!
        Me.TextBox_MaxAngle3.MinDigits = 1
        Me.TextBox_MaxAngle3.Name = "TextBox_MaxAngle3"
        Me.TextBox_MaxAngle3.Type = MyTextEdit.DataType.Type_Double
        '
        'TextBox_MinAngle3
        '
        Me.TextBox_MinAngle3.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.TextBox_MinAngle3.AllowEmpty = True
        Me.TextBox_MinAngle3.BackColor = System.Drawing.SystemColors.Window
        Me.TextBox_MinAngle3.BackColorOle = -2147483643
        Me.TextBox_MinAngle3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.TextBox_MinAngle3, "TextBox_MinAngle3")
        Me.TextBox_MinAngle3.FontSize = 8.0!
        Me.TextBox_MinAngle3.MinDigits = 1
        Me.TextBox_MinAngle3.Name = "TextBox_MinAngle3"
        Me.TextBox_MinAngle3.Type = MyTextEdit.DataType.Type_Double
        '
        'MyTextEdit_MaxAngleStiffness3
        '
        Me.MyTextEdit_MaxAngleStiffness3.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.MyTextEdit_MaxAngleStiffness3.AllowEmpty = False
        Me.MyTextEdit_MaxAngleStiffness3.BackColor = System.Drawing.SystemColors.Window
        Me.MyTextEdit_MaxAngleStiffness3.BackColorOle = -2147483643
        Me.MyTextEdit_MaxAngleStiffness3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.MyTextEdit_MaxAngleStiffness3, "MyTextEdit_MaxAngleStiffness3")
        Me.MyTextEdit_MaxAngleStiffness3.FontSize = 8.0!
        Me.MyTextEdit_MaxAngleStiffness3.MinDigits = 1
        Me.MyTextEdit_MaxAngleStiffness3.Name = "MyTextEdit_MaxAngleStiffness3"
        Me.MyTextEdit_MaxAngleStiffness3.Type = MyTextEdit.DataType.Type_Double
        '
        'MyTextEdit_MinAngleStiffness3
        '
        Me.MyTextEdit_MinAngleStiffness3.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.MyTextEdit_MinAngleStiffness3.AllowEmpty = False
        Me.MyTextEdit_MinAngleStiffness3.BackColor = System.Drawing.SystemColors.Window
        Me.MyTextEdit_MinAngleStiffness3.BackColorOle = -2147483643
        Me.MyTextEdit_MinAngleStiffness3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.MyTextEdit_MinAngleStiffness3, "MyTextEdit_MinAngleStiffness3")
        Me.MyTextEdit_MinAngleStiffness3.FontSize = 8.0!
        Me.MyTextEdit_MinAngleStiffness3.MinDigits = 1
        Me.MyTextEdit_MinAngleStiffness3.Name = "MyTextEdit_MinAngleStiffness3"
        Me.MyTextEdit_MinAngleStiffness3.Type = MyTextEdit.DataType.Type_Double
        '
        'MyTextEdit_Ratio3
        '
        Me.MyTextEdit_Ratio3.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.MyTextEdit_Ratio3.AllowEmpty = False
        Me.MyTextEdit_Ratio3.BackColor = System.Drawing.SystemColors.Window
        Me.MyTextEdit_Ratio3.BackColorOle = -2147483643
        Me.MyTextEdit_Ratio3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.MyTextEdit_Ratio3, "MyTextEdit_Ratio3")
        Me.MyTextEdit_Ratio3.FontSize = 8.0!
        Me.MyTextEdit_Ratio3.MinDigits = 1
        Me.MyTextEdit_Ratio3.Name = "MyTextEdit_Ratio3"
        Me.MyTextEdit_Ratio3.Type = MyTextEdit.DataType.Type_Double
        '
        'TextBox_X_Axis3
        '
        Me.TextBox_X_Axis3.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.TextBox_X_Axis3.AllowEmpty = False
        Me.TextBox_X_Axis3.BackColor = System.Drawing.SystemColors.Window
        Me.TextBox_X_Axis3.BackColorOle = -2147483643
        Me.TextBox_X_Axis3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.TextBox_X_Axis3, "TextBox_X_Axis3")
        Me.TextBox_X_Axis3.FontSize = 8.0!
        Me.TextBox_X_Axis3.MinDigits = 1
        Me.TextBox_X_Axis3.Name = "TextBox_X_Axis3"
        Me.TextBox_X_Axis3.Type = MyTextEdit.DataType.Type_Double
        '
        '_SnapToCombo_2
        '
        Me._SnapToCombo_2.BackColor = System.Drawing.SystemColors.Window
        Me._SnapToCombo_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._SnapToCombo_2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me._SnapToCombo_2, "_SnapToCombo_2")
        Me._SnapToCombo_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me._SnapToCombo_2.Items.AddRange(New Object() {resources.GetString("_SnapToCombo_2.Items"), resources.GetString("_SnapToCombo_2.Items1"), resources.GetString("_SnapToCombo_2.Items2"), resources.GetString("_SnapToCombo_2.Items3")})
        Me._SnapToCombo_2.Name = "_SnapToCombo_2"
        '
        'TextBox_Z_Axis3
        '
        Me.TextBox_Z_Axis3.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.TextBox_Z_Axis3.AllowEmpty = False
        Me.TextBox_Z_Axis3.BackColor = System.Drawing.SystemColors.Window
        Me.TextBox_Z_Axis3.BackColorOle = -2147483643
        Me.TextBox_Z_Axis3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.TextBox_Z_Axis3, "TextBox_Z_Axis3")
        Me.TextBox_Z_Axis3.FontSize = 8.0!
        Me.TextBox_Z_Axis3.MinDigits = 1
        Me.TextBox_Z_Axis3.Name = "TextBox_Z_Axis3"
        Me.TextBox_Z_Axis3.Tag = "3"
        Me.TextBox_Z_Axis3.Type = MyTextEdit.DataType.Type_Double
        '
        'TextBox_Y_Axis3
        '
        Me.TextBox_Y_Axis3.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.TextBox_Y_Axis3.AllowEmpty = False
        Me.TextBox_Y_Axis3.BackColor = System.Drawing.SystemColors.Window
        Me.TextBox_Y_Axis3.BackColorOle = -2147483643
        Me.TextBox_Y_Axis3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.TextBox_Y_Axis3, "TextBox_Y_Axis3")
        Me.TextBox_Y_Axis3.FontSize = 8.0!
        Me.TextBox_Y_Axis3.MinDigits = 1
        Me.TextBox_Y_Axis3.Name = "TextBox_Y_Axis3"
        Me.TextBox_Y_Axis3.Tag = "3"
        Me.TextBox_Y_Axis3.Type = MyTextEdit.DataType.Type_Double
        '
        'Label29
        '
        Me.Label29.BackColor = System.Drawing.SystemColors.Control
        Me.Label29.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.Label29, "Label29")
        Me.Label29.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label29.Name = "Label29"
        '
        'Label25
        '
        Me.Label25.BackColor = System.Drawing.SystemColors.Control
        Me.Label25.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.Label25, "Label25")
        Me.Label25.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label25.Name = "Label25"
        '
        'Label24
        '
        Me.Label24.BackColor = System.Drawing.SystemColors.Control
        Me.Label24.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.Label24, "Label24")
        Me.Label24.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label24.Name = "Label24"
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.SystemColors.Control
        Me.Label15.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.Label15, "Label15")
        Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label15.Name = "Label15"
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.SystemColors.Control
        Me.Label14.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.Label14, "Label14")
        Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label14.Name = "Label14"
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.SystemColors.Control
        Me.Label13.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.Label13, "Label13")
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Name = "Label13"
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.SystemColors.Control
        Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Name = "Label12"
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.SystemColors.Control
        Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Name = "Label11"
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.SystemColors.Control
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Name = "Label10"
        '
        '_AxisFrame_1
        '
        resources.ApplyResources(Me._AxisFrame_1, "_AxisFrame_1")
        Me._AxisFrame_1.BackColor = System.Drawing.SystemColors.Control
        Me._AxisFrame_1.Controls.Add(Me.TextBox_MaxAngle2)
        Me._AxisFrame_1.Controls.Add(Me.TextBox_MinAngle2)
        Me._AxisFrame_1.Controls.Add(Me.MyTextEdit_MaxAngleStiffness2)
        Me._AxisFrame_1.Controls.Add(Me.MyTextEdit_MinAngleStiffness2)
        Me._AxisFrame_1.Controls.Add(Me.MyTextEdit_Ratio2)
        Me._AxisFrame_1.Controls.Add(Me.TextBox_X_Axis2)
        Me._AxisFrame_1.Controls.Add(Me._SnapToCombo_1)
        Me._AxisFrame_1.Controls.Add(Me.TextBox_Z_Axis2)
        Me._AxisFrame_1.Controls.Add(Me.TextBox_Y_Axis2)
        Me._AxisFrame_1.Controls.Add(Me.Label27)
        Me._AxisFrame_1.Controls.Add(Me.Label23)
        Me._AxisFrame_1.Controls.Add(Me.Label9)
        Me._AxisFrame_1.Controls.Add(Me.Label8)
        Me._AxisFrame_1.Controls.Add(Me.Label7)
        Me._AxisFrame_1.Controls.Add(Me.Label6)
        Me._AxisFrame_1.Controls.Add(Me.Label5)
        Me._AxisFrame_1.Controls.Add(Me.Label4)
        Me._AxisFrame_1.Controls.Add(Me.Label2)
        Me._AxisFrame_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._AxisFrame_1.Name = "_AxisFrame_1"
        Me._AxisFrame_1.TabStop = False
        '
        'TextBox_MaxAngle2
        '
        Me.TextBox_MaxAngle2.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.TextBox_MaxAngle2.AllowEmpty = True
        Me.TextBox_MaxAngle2.BackColor = System.Drawing.SystemColors.Window
        Me.TextBox_MaxAngle2.BackColorOle = -2147483643
        Me.TextBox_MaxAngle2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.TextBox_MaxAngle2, "TextBox_MaxAngle2")
        Me.TextBox_MaxAngle2.FontSize = 8.0!
        Me.TextBox_MaxAngle2.MinDigits = 1
        Me.TextBox_MaxAngle2.Name = "TextBox_MaxAngle2"
        Me.TextBox_MaxAngle2.Type = MyTextEdit.DataType.Type_Double
        '
        'TextBox_MinAngle2
        '
        Me.TextBox_MinAngle2.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.TextBox_MinAngle2.AllowEmpty = True
        Me.TextBox_MinAngle2.BackColor = System.Drawing.SystemColors.Window
        Me.TextBox_MinAngle2.BackColorOle = -2147483643
        Me.TextBox_MinAngle2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.TextBox_MinAngle2, "TextBox_MinAngle2")
        Me.TextBox_MinAngle2.FontSize = 8.0!
        Me.TextBox_MinAngle2.MinDigits = 1
        Me.TextBox_MinAngle2.Name = "TextBox_MinAngle2"
        Me.TextBox_MinAngle2.Type = MyTextEdit.DataType.Type_Double
        '
        'MyTextEdit_MaxAngleStiffness2
        '
        Me.MyTextEdit_MaxAngleStiffness2.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.MyTextEdit_MaxAngleStiffness2.AllowEmpty = False
        Me.MyTextEdit_MaxAngleStiffness2.BackColor = System.Drawing.SystemColors.Window
        Me.MyTextEdit_MaxAngleStiffness2.BackColorOle = -2147483643
        Me.MyTextEdit_MaxAngleStiffness2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.MyTextEdit_MaxAngleStiffness2, "MyTextEdit_MaxAngleStiffness2")
        Me.MyTextEdit_MaxAngleStiffness2.FontSize = 8.0!
        Me.MyTextEdit_MaxAngleStiffness2.MinDigits = 1
        Me.MyTextEdit_MaxAngleStiffness2.Name = "MyTextEdit_MaxAngleStiffness2"
        Me.MyTextEdit_MaxAngleStiffness2.Type = MyTextEdit.DataType.Type_Double
        '
        'MyTextEdit_MinAngleStiffness2
        '
        Me.MyTextEdit_MinAngleStiffness2.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.MyTextEdit_MinAngleStiffness2.AllowEmpty = False
        Me.MyTextEdit_MinAngleStiffness2.BackColor = System.Drawing.SystemColors.Window
        Me.MyTextEdit_MinAngleStiffness2.BackColorOle = -2147483643
        Me.MyTextEdit_MinAngleStiffness2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.MyTextEdit_MinAngleStiffness2, "MyTextEdit_MinAngleStiffness2")
        Me.MyTextEdit_MinAngleStiffness2.FontSize = 8.0!
        Me.MyTextEdit_MinAngleStiffness2.MinDigits = 1
        Me.MyTextEdit_MinAngleStiffness2.Name = "MyTextEdit_MinAngleStiffness2"
        Me.MyTextEdit_MinAngleStiffness2.Type = MyTextEdit.DataType.Type_Double
        '
        'MyTextEdit_Ratio2
        '
        Me.MyTextEdit_Ratio2.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.MyTextEdit_Ratio2.AllowEmpty = False
        Me.MyTextEdit_Ratio2.BackColor = System.Drawing.SystemColors.Window
        Me.MyTextEdit_Ratio2.BackColorOle = -2147483643
        Me.MyTextEdit_Ratio2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.MyTextEdit_Ratio2, "MyTextEdit_Ratio2")
        Me.MyTextEdit_Ratio2.FontSize = 8.0!
        Me.MyTextEdit_Ratio2.MinDigits = 1
        Me.MyTextEdit_Ratio2.Name = "MyTextEdit_Ratio2"
        Me.MyTextEdit_Ratio2.Type = MyTextEdit.DataType.Type_Double
        '
        'TextBox_X_Axis2
        '
        Me.TextBox_X_Axis2.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.TextBox_X_Axis2.AllowEmpty = False
        Me.TextBox_X_Axis2.BackColor = System.Drawing.SystemColors.Window
        Me.TextBox_X_Axis2.BackColorOle = -2147483643
        Me.TextBox_X_Axis2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.TextBox_X_Axis2, "TextBox_X_Axis2")
        Me.TextBox_X_Axis2.FontSize = 8.0!
        Me.TextBox_X_Axis2.MinDigits = 1
        Me.TextBox_X_Axis2.Name = "TextBox_X_Axis2"
        Me.TextBox_X_Axis2.Type = MyTextEdit.DataType.Type_Double
        '
        '_SnapToCombo_1
        '
        Me._SnapToCombo_1.BackColor = System.Drawing.SystemColors.Window
        Me._SnapToCombo_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._SnapToCombo_1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me._SnapToCombo_1, "_SnapToCombo_1")
        Me._SnapToCombo_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._SnapToCombo_1.Items.AddRange(New Object() {resources.GetString("_SnapToCombo_1.Items"), resources.GetString("_SnapToCombo_1.Items1"), resources.GetString("_SnapToCombo_1.Items2"), resources.GetString("_SnapToCombo_1.Items3")})
        Me._SnapToCombo_1.Name = "_SnapToCombo_1"
        '
        'TextBox_Z_Axis2
        '
        Me.TextBox_Z_Axis2.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.TextBox_Z_Axis2.AllowEmpty = False
        Me.TextBox_Z_Axis2.BackColor = System.Drawing.SystemColors.Window
        Me.TextBox_Z_Axis2.BackColorOle = -2147483643
        Me.TextBox_Z_Axis2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.TextBox_Z_Axis2, "TextBox_Z_Axis2")
        Me.TextBox_Z_Axis2.FontSize = 8.0!
        Me.TextBox_Z_Axis2.MinDigits = 1
        Me.TextBox_Z_Axis2.Name = "TextBox_Z_Axis2"
        Me.TextBox_Z_Axis2.Tag = "2"
        Me.TextBox_Z_Axis2.Type = MyTextEdit.DataType.Type_Double
        '
        'TextBox_Y_Axis2
        '
        Me.TextBox_Y_Axis2.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.TextBox_Y_Axis2.AllowEmpty = False
        Me.TextBox_Y_Axis2.BackColor = System.Drawing.SystemColors.Window
        Me.TextBox_Y_Axis2.BackColorOle = -2147483643
        Me.TextBox_Y_Axis2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.TextBox_Y_Axis2, "TextBox_Y_Axis2")
        Me.TextBox_Y_Axis2.FontSize = 8.0!
        Me.TextBox_Y_Axis2.MinDigits = 1
        Me.TextBox_Y_Axis2.Name = "TextBox_Y_Axis2"
        Me.TextBox_Y_Axis2.Tag = "2"
        Me.TextBox_Y_Axis2.Type = MyTextEdit.DataType.Type_Double
        '
        'Label27
        '
        Me.Label27.BackColor = System.Drawing.SystemColors.Control
        Me.Label27.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.Label27, "Label27")
        Me.Label27.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label27.Name = "Label27"
        '
        'Label23
        '
        Me.Label23.BackColor = System.Drawing.SystemColors.Control
        Me.Label23.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.Label23, "Label23")
        Me.Label23.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label23.Name = "Label23"
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Name = "Label9"
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Name = "Label8"
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Name = "Label7"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Name = "Label6"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Name = "Label5"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Name = "Label4"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Name = "Label2"
        '
        'mytextEdit_MinAngle_Axis2
        '
        resources.ApplyResources(Me.mytextEdit_MinAngle_Axis2, "mytextEdit_MinAngle_Axis2")
        Me.mytextEdit_MinAngle_Axis2.Name = "mytextEdit_MinAngle_Axis2"
        '
        'mytextEdit_MaxAngle_Axis2
        '
        resources.ApplyResources(Me.mytextEdit_MaxAngle_Axis2, "mytextEdit_MaxAngle_Axis2")
        Me.mytextEdit_MaxAngle_Axis2.Name = "mytextEdit_MaxAngle_Axis2"
        '
        'Frame4
        '
        resources.ApplyResources(Me.Frame4, "Frame4")
        Me.Frame4.BackColor = System.Drawing.SystemColors.Control
        Me.Frame4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame4.Name = "Frame4"
        Me.Frame4.TabStop = False
        '
        '_AxisFrame_0
        '
        resources.ApplyResources(Me._AxisFrame_0, "_AxisFrame_0")
        Me._AxisFrame_0.BackColor = System.Drawing.SystemColors.Control
        Me._AxisFrame_0.Controls.Add(Me.TextBox_MaxAngle1)
        Me._AxisFrame_0.Controls.Add(Me.TextBox_MinAngle1)
        Me._AxisFrame_0.Controls.Add(Me.MyTextEdit_MaxAngleStiffness1)
        Me._AxisFrame_0.Controls.Add(Me.MyTextEdit_MinAngleStiffness1)
        Me._AxisFrame_0.Controls.Add(Me.MyTextEdit_Ratio1)
        Me._AxisFrame_0.Controls.Add(Me.TextBox_X_Axis1)
        Me._AxisFrame_0.Controls.Add(Me._SnapToCombo_0)
        Me._AxisFrame_0.Controls.Add(Me.TextBox_Z_Axis1)
        Me._AxisFrame_0.Controls.Add(Me.TextBox_Y_Axis1)
        Me._AxisFrame_0.Controls.Add(Me.Label26)
        Me._AxisFrame_0.Controls.Add(Me.Label3)
        Me._AxisFrame_0.Controls.Add(Me.Label22)
        Me._AxisFrame_0.Controls.Add(Me.Label21)
        Me._AxisFrame_0.Controls.Add(Me.Label20)
        Me._AxisFrame_0.Controls.Add(Me.Label19)
        Me._AxisFrame_0.Controls.Add(Me.Label18)
        Me._AxisFrame_0.Controls.Add(Me.Label17)
        Me._AxisFrame_0.Controls.Add(Me.Label16)
        Me._AxisFrame_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._AxisFrame_0.Name = "_AxisFrame_0"
        Me._AxisFrame_0.TabStop = False
        '
        'TextBox_MaxAngle1
        '
        Me.TextBox_MaxAngle1.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.TextBox_MaxAngle1.AllowEmpty = True
        Me.TextBox_MaxAngle1.BackColor = System.Drawing.SystemColors.Window
        Me.TextBox_MaxAngle1.BackColorOle = -2147483643
        Me.TextBox_MaxAngle1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.TextBox_MaxAngle1, "TextBox_MaxAngle1")
        Me.TextBox_MaxAngle1.FontSize = 8.0!
        Me.TextBox_MaxAngle1.MinDigits = 1
        Me.TextBox_MaxAngle1.Name = "TextBox_MaxAngle1"
        Me.TextBox_MaxAngle1.Type = MyTextEdit.DataType.Type_Double
        '
        'TextBox_MinAngle1
        '
        Me.TextBox_MinAngle1.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.TextBox_MinAngle1.AllowEmpty = True
        Me.TextBox_MinAngle1.BackColor = System.Drawing.SystemColors.Window
        Me.TextBox_MinAngle1.BackColorOle = -2147483643
        Me.TextBox_MinAngle1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.TextBox_MinAngle1, "TextBox_MinAngle1")
        Me.TextBox_MinAngle1.FontSize = 8.0!
        Me.TextBox_MinAngle1.MinDigits = 1
        Me.TextBox_MinAngle1.Name = "TextBox_MinAngle1"
        Me.TextBox_MinAngle1.Type = MyTextEdit.DataType.Type_Double
        '
        'MyTextEdit_MaxAngleStiffness1
        '
        Me.MyTextEdit_MaxAngleStiffness1.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.MyTextEdit_MaxAngleStiffness1.AllowEmpty = True
        Me.MyTextEdit_MaxAngleStiffness1.BackColor = System.Drawing.SystemColors.Window
        Me.MyTextEdit_MaxAngleStiffness1.BackColorOle = -2147483643
        Me.MyTextEdit_MaxAngleStiffness1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.MyTextEdit_MaxAngleStiffness1, "MyTextEdit_MaxAngleStiffness1")
        Me.MyTextEdit_MaxAngleStiffness1.FontSize = 8.0!
        Me.MyTextEdit_MaxAngleStiffness1.MinDigits = 1
        Me.MyTextEdit_MaxAngleStiffness1.Name = "MyTextEdit_MaxAngleStiffness1"
        Me.MyTextEdit_MaxAngleStiffness1.Type = MyTextEdit.DataType.Type_Double
        '
        'MyTextEdit_MinAngleStiffness1
        '
        Me.MyTextEdit_MinAngleStiffness1.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.MyTextEdit_MinAngleStiffness1.AllowEmpty = True
        Me.MyTextEdit_MinAngleStiffness1.BackColor = System.Drawing.SystemColors.Window
        Me.MyTextEdit_MinAngleStiffness1.BackColorOle = -2147483643
        Me.MyTextEdit_MinAngleStiffness1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.MyTextEdit_MinAngleStiffness1, "MyTextEdit_MinAngleStiffness1")
        Me.MyTextEdit_MinAngleStiffness1.FontSize = 8.0!
        Me.MyTextEdit_MinAngleStiffness1.MinDigits = 1
        Me.MyTextEdit_MinAngleStiffness1.Name = "MyTextEdit_MinAngleStiffness1"
        Me.MyTextEdit_MinAngleStiffness1.Type = MyTextEdit.DataType.Type_Double
        '
        'MyTextEdit_Ratio1
        '
        Me.MyTextEdit_Ratio1.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.MyTextEdit_Ratio1.AllowEmpty = False
        Me.MyTextEdit_Ratio1.BackColor = System.Drawing.SystemColors.Window
        Me.MyTextEdit_Ratio1.BackColorOle = -2147483643
        Me.MyTextEdit_Ratio1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.MyTextEdit_Ratio1, "MyTextEdit_Ratio1")
        Me.MyTextEdit_Ratio1.FontSize = 8.0!
        Me.MyTextEdit_Ratio1.MinDigits = 1
        Me.MyTextEdit_Ratio1.Name = "MyTextEdit_Ratio1"
        Me.MyTextEdit_Ratio1.Type = MyTextEdit.DataType.Type_Double
        '
        'TextBox_X_Axis1
        '
        Me.TextBox_X_Axis1.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.TextBox_X_Axis1.AllowEmpty = False
        Me.TextBox_X_Axis1.BackColor = System.Drawing.SystemColors.Window
        Me.TextBox_X_Axis1.BackColorOle = -2147483643
        Me.TextBox_X_Axis1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.TextBox_X_Axis1, "TextBox_X_Axis1")
        Me.TextBox_X_Axis1.FontSize = 8.0!
        Me.TextBox_X_Axis1.MinDigits = 1
        Me.TextBox_X_Axis1.Name = "TextBox_X_Axis1"
        Me.TextBox_X_Axis1.Type = MyTextEdit.DataType.Type_Double
        '
        '_SnapToCombo_0
        '
        Me._SnapToCombo_0.BackColor = System.Drawing.SystemColors.Window
        Me._SnapToCombo_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._SnapToCombo_0.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me._SnapToCombo_0, "_SnapToCombo_0")
        Me._SnapToCombo_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me._SnapToCombo_0.Items.AddRange(New Object() {resources.GetString("_SnapToCombo_0.Items"), resources.GetString("_SnapToCombo_0.Items1"), resources.GetString("_SnapToCombo_0.Items2"), resources.GetString("_SnapToCombo_0.Items3")})
        Me._SnapToCombo_0.Name = "_SnapToCombo_0"
        '
        'TextBox_Z_Axis1
        '
        Me.TextBox_Z_Axis1.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.TextBox_Z_Axis1.AllowEmpty = False
        Me.TextBox_Z_Axis1.BackColor = System.Drawing.SystemColors.Window
        Me.TextBox_Z_Axis1.BackColorOle = -2147483643
        Me.TextBox_Z_Axis1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.TextBox_Z_Axis1, "TextBox_Z_Axis1")
        Me.TextBox_Z_Axis1.FontSize = 8.0!
        Me.TextBox_Z_Axis1.MinDigits = 1
        Me.TextBox_Z_Axis1.Name = "TextBox_Z_Axis1"
        Me.TextBox_Z_Axis1.Tag = "1"
        Me.TextBox_Z_Axis1.Type = MyTextEdit.DataType.Type_Double
        '
        'TextBox_Y_Axis1
        '
        Me.TextBox_Y_Axis1.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.TextBox_Y_Axis1.AllowEmpty = False
        Me.TextBox_Y_Axis1.BackColor = System.Drawing.SystemColors.Window
        Me.TextBox_Y_Axis1.BackColorOle = -2147483643
        Me.TextBox_Y_Axis1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.TextBox_Y_Axis1, "TextBox_Y_Axis1")
        Me.TextBox_Y_Axis1.FontSize = 8.0!
        Me.TextBox_Y_Axis1.MinDigits = 1
        Me.TextBox_Y_Axis1.Name = "TextBox_Y_Axis1"
        Me.TextBox_Y_Axis1.Tag = "1"
        Me.TextBox_Y_Axis1.Type = MyTextEdit.DataType.Type_Double
        '
        'Label26
        '
        Me.Label26.BackColor = System.Drawing.SystemColors.Control
        Me.Label26.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.Label26, "Label26")
        Me.Label26.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label26.Name = "Label26"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Name = "Label3"
        '
        'Label22
        '
        Me.Label22.BackColor = System.Drawing.SystemColors.Control
        Me.Label22.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.Label22, "Label22")
        Me.Label22.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label22.Name = "Label22"
        '
        'Label21
        '
        Me.Label21.BackColor = System.Drawing.SystemColors.Control
        Me.Label21.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.Label21, "Label21")
        Me.Label21.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label21.Name = "Label21"
        '
        'Label20
        '
        Me.Label20.BackColor = System.Drawing.SystemColors.Control
        Me.Label20.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.Label20, "Label20")
        Me.Label20.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label20.Name = "Label20"
        '
        'Label19
        '
        Me.Label19.BackColor = System.Drawing.SystemColors.Control
        Me.Label19.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.Label19, "Label19")
        Me.Label19.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label19.Name = "Label19"
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.SystemColors.Control
        Me.Label18.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.Label18, "Label18")
        Me.Label18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label18.Name = "Label18"
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.SystemColors.Control
        Me.Label17.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.Label17, "Label17")
        Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label17.Name = "Label17"
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.SystemColors.Control
        Me.Label16.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.Label16, "Label16")
        Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label16.Name = "Label16"
        '
        'ComboJointType
        '
        Me.ComboJointType.BackColor = System.Drawing.SystemColors.Window
        Me.ComboJointType.Cursor = System.Windows.Forms.Cursors.Default
        Me.ComboJointType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.ComboJointType, "ComboJointType")
        Me.ComboJointType.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ComboJointType.Name = "ComboJointType"
        '
        'label_JointName
        '
        resources.ApplyResources(Me.label_JointName, "label_JointName")
        Me.label_JointName.BackColor = System.Drawing.SystemColors.Control
        Me.label_JointName.Cursor = System.Windows.Forms.Cursors.Default
        Me.label_JointName.ForeColor = System.Drawing.SystemColors.ControlText
        Me.label_JointName.Name = "label_JointName"
        '
        'Label28
        '
        resources.ApplyResources(Me.Label28, "Label28")
        Me.Label28.BackColor = System.Drawing.SystemColors.Control
        Me.Label28.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label28.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label28.Name = "Label28"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Name = "Label1"
        '
        'labelAxis
        '
        resources.ApplyResources(Me.labelAxis, "labelAxis")
        Me.labelAxis.Name = "labelAxis"
        '
        'labelStiffnessWarning
        '
        resources.ApplyResources(Me.labelStiffnessWarning, "labelStiffnessWarning")
        Me.labelStiffnessWarning.Name = "labelStiffnessWarning"
        '
        'ComboDofSharing
        '
        Me.ComboDofSharing.BackColor = System.Drawing.SystemColors.Window
        Me.ComboDofSharing.Cursor = System.Windows.Forms.Cursors.Default
        Me.ComboDofSharing.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.ComboDofSharing, "ComboDofSharing")
        Me.ComboDofSharing.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ComboDofSharing.Name = "ComboDofSharing"
        '
        'Label33
        '
        resources.ApplyResources(Me.Label33, "Label33")
        Me.Label33.BackColor = System.Drawing.SystemColors.Control
        Me.Label33.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label33.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label33.Name = "Label33"
        '
        'JointEditorForm
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.Controls.Add(Me.ComboDofSharing)
        Me.Controls.Add(Me.Label33)
        Me.Controls.Add(Me.labelStiffnessWarning)
        Me.Controls.Add(Me.labelAxis)
        Me.Controls.Add(Me.ComboMasterSegment)
        Me.Controls.Add(Me._AxisFrame_2)
        Me.Controls.Add(Me._AxisFrame_1)
        Me.Controls.Add(Me.Frame4)
        Me.Controls.Add(Me._AxisFrame_0)
        Me.Controls.Add(Me.ComboJointType)
        Me.Controls.Add(Me.label_JointName)
        Me.Controls.Add(Me.Label28)
        Me.Controls.Add(Me.Label1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "JointEditorForm"
        Me.OnlyOneOfThese = True
        Me.ShowInTaskbar = False
        Me._AxisFrame_2.ResumeLayout(False)
        Me._AxisFrame_1.ResumeLayout(False)
        CType(Me.mytextEdit_MinAngle_Axis2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.mytextEdit_MaxAngle_Axis2, System.ComponentModel.ISupportInitialize).EndInit()
        Me._AxisFrame_0.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents labelAxis As System.Windows.Forms.Label
    Friend WithEvents labelStiffnessWarning As System.Windows.Forms.Label
    Friend WithEvents TextBox_X_Axis1 As coRTex.MyTextEdit
    Friend WithEvents TextBox_X_Axis2 As coRTex.MyTextEdit
    Friend WithEvents TextBox_X_Axis3 As coRTex.MyTextEdit
    Friend WithEvents MyTextEdit_Ratio3 As coRTex.MyTextEdit
    Friend WithEvents MyTextEdit_Ratio2 As coRTex.MyTextEdit
    Friend WithEvents MyTextEdit_Ratio1 As coRTex.MyTextEdit
    Friend WithEvents MyTextEdit_MinAngleStiffness2 As coRTex.MyTextEdit
    Friend WithEvents MyTextEdit_MinAngleStiffness1 As coRTex.MyTextEdit
    Friend WithEvents MyTextEdit_MinAngleStiffness3 As coRTex.MyTextEdit
    Friend WithEvents MyTextEdit_MaxAngleStiffness3 As coRTex.MyTextEdit
    Friend WithEvents MyTextEdit_MaxAngleStiffness2 As coRTex.MyTextEdit
    Friend WithEvents MyTextEdit_MaxAngleStiffness1 As coRTex.MyTextEdit
    Public WithEvents Label33 As System.Windows.Forms.Label
    Private WithEvents ComboMasterSegment As System.Windows.Forms.ComboBox
    Private WithEvents ComboJointType As System.Windows.Forms.ComboBox
    Private WithEvents ComboDofSharing As System.Windows.Forms.ComboBox
    Friend WithEvents TextBox_MaxAngle3 As coRTex.MyTextEdit
    Friend WithEvents TextBox_MinAngle3 As coRTex.MyTextEdit
    Friend WithEvents TextBox_MaxAngle2 As coRTex.MyTextEdit
    Friend WithEvents TextBox_MinAngle2 As coRTex.MyTextEdit
    Friend WithEvents TextBox_MaxAngle1 As coRTex.MyTextEdit
    Friend WithEvents TextBox_MinAngle1 As coRTex.MyTextEdit
End Class
