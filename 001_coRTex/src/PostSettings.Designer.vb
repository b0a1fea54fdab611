<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PostSettings
    Inherits MyUserControl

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PostSettings))
        Me.SSTab1 = New System.Windows.Forms.TabControl()
        Me._SSTab1_TabPage0 = New System.Windows.Forms.TabPage()
        Me.LinkStretchFrame = New System.Windows.Forms.GroupBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.LinkStretchBadUpDown = New coRTex.MyUpDown()
        Me.LinkStretchNewIDUpDown = New coRTex.MyUpDown()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.LinkStrechBadLabel = New System.Windows.Forms.Label()
        Me.LinkStrectchNewIdLabel = New System.Windows.Forms.Label()
        Me.ValidateJoinsOption = New System.Windows.Forms.CheckBox()
        Me.Frame_SmoothingOptions = New System.Windows.Forms.GroupBox()
        Me.ButterworthUpDown = New coRTex.MyUpDown()
        Me._FilterTypeOption_0 = New System.Windows.Forms.RadioButton()
        Me._FilterTypeOption_2 = New System.Windows.Forms.RadioButton()
        Me._FilterTypeOption_1 = New System.Windows.Forms.RadioButton()
        Me.Label_Smooth = New System.Windows.Forms.Label()
        Me.TabPage_Search = New System.Windows.Forms.TabPage()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.MyUpDown_SizeOfBigAccel = New coRTex.MyUpDown()
        Me.Check_AutoCenter3D = New System.Windows.Forms.CheckBox()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.Option_SearchOneMarker = New System.Windows.Forms.RadioButton()
        Me.Option_SearchAllMarkers = New System.Windows.Forms.RadioButton()
        Me.GroupBox_MinSizeOfSwitches = New System.Windows.Forms.GroupBox()
        Me.MyUpDown_SizeOfSwitches = New coRTex.MyUpDown()
        Me.GroupBox_MinSizeOfSpikes = New System.Windows.Forms.GroupBox()
        Me.MyUpDown_SizeOfSpikes = New coRTex.MyUpDown()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Check_BigAccel = New System.Windows.Forms.CheckBox()
        Me.Check_Switches = New System.Windows.Forms.CheckBox()
        Me.Check_Spikes = New System.Windows.Forms.CheckBox()
        Me.Check_Gaps = New System.Windows.Forms.CheckBox()
        Me._SSTab1_TabPage2 = New System.Windows.Forms.TabPage()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Frame_UndoOptions = New System.Windows.Forms.GroupBox()
        Me.Option_StoreEditsEnable = New System.Windows.Forms.RadioButton()
        Me.Option_StoreEditsDisable = New System.Windows.Forms.RadioButton()
        Me.Button_InitUndo = New System.Windows.Forms.Button()
        Me.Panel_MemoryGauge = New System.Windows.Forms.Panel()
        Me.ShapeLevel = New System.Windows.Forms.Label()
        Me._SSTab1_TabPage3 = New System.Windows.Forms.TabPage()
        Me.m_PostToolStripSettings = New coRTex.PostProcessToolBarOptions()
        Me.TabPage_KinToolsRT = New System.Windows.Forms.TabPage()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.m_udGRFButterworth = New coRTex.MyUpDown()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.rbGRFFilter_Butterworth = New System.Windows.Forms.RadioButton()
        Me.rbGRFFilter_None = New System.Windows.Forms.RadioButton()
        Me.rbGRFFilter_GCV = New System.Windows.Forms.RadioButton()
        Me.m_udOrder = New coRTex.MyUpDown()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.SSTab1.SuspendLayout()
        Me._SSTab1_TabPage0.SuspendLayout()
        Me.LinkStretchFrame.SuspendLayout()
        Me.Frame_SmoothingOptions.SuspendLayout()
        Me.TabPage_Search.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox_MinSizeOfSwitches.SuspendLayout()
        Me.GroupBox_MinSizeOfSpikes.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me._SSTab1_TabPage2.SuspendLayout()
        Me.Frame_UndoOptions.SuspendLayout()
        Me.Panel_MemoryGauge.SuspendLayout()
        Me._SSTab1_TabPage3.SuspendLayout()
        Me.TabPage_KinToolsRT.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'SSTab1
        '
        resources.ApplyResources(Me.SSTab1, "SSTab1")
        Me.SSTab1.Controls.Add(Me._SSTab1_TabPage0)
        Me.SSTab1.Controls.Add(Me.TabPage_Search)
        Me.SSTab1.Controls.Add(Me._SSTab1_TabPage2)
        Me.SSTab1.Controls.Add(Me._SSTab1_TabPage3)
        Me.SSTab1.Controls.Add(Me.TabPage_KinToolsRT)
        Me.SSTab1.Name = "SSTab1"
        Me.SSTab1.SelectedIndex = 2
        '
        '_SSTab1_TabPage0
        '
        Me._SSTab1_TabPage0.BackColor = System.Drawing.SystemColors.Control
        Me._SSTab1_TabPage0.Controls.Add(Me.LinkStretchFrame)
        Me._SSTab1_TabPage0.Controls.Add(Me.ValidateJoinsOption)
        Me._SSTab1_TabPage0.Controls.Add(Me.Frame_SmoothingOptions)
        resources.ApplyResources(Me._SSTab1_TabPage0, "_SSTab1_TabPage0")
        Me._SSTab1_TabPage0.Name = "_SSTab1_TabPage0"
        '
        'LinkStretchFrame
        '
        Me.LinkStretchFrame.BackColor = System.Drawing.Color.Transparent
        Me.LinkStretchFrame.Controls.Add(Me.Label7)
        Me.LinkStretchFrame.Controls.Add(Me.LinkStretchBadUpDown)
        Me.LinkStretchFrame.Controls.Add(Me.LinkStretchNewIDUpDown)
        Me.LinkStretchFrame.Controls.Add(Me.Label8)
        Me.LinkStretchFrame.Controls.Add(Me.LinkStrechBadLabel)
        Me.LinkStretchFrame.Controls.Add(Me.LinkStrectchNewIdLabel)
        resources.ApplyResources(Me.LinkStretchFrame, "LinkStretchFrame")
        Me.LinkStretchFrame.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LinkStretchFrame.Name = "LinkStretchFrame"
        Me.LinkStretchFrame.TabStop = False
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        '
        'LinkStretchBadUpDown
        '
        resources.ApplyResources(Me.LinkStretchBadUpDown, "LinkStretchBadUpDown")
        Me.LinkStretchBadUpDown.BackColor = System.Drawing.SystemColors.Control
        Me.LinkStretchBadUpDown.DecimalPlaces = 0
        Me.LinkStretchBadUpDown.EnableButtons = True
        Me.LinkStretchBadUpDown.EnableSlider = False
        Me.LinkStretchBadUpDown.EnableVirtualSlider = False
        Me.LinkStretchBadUpDown.Maximum = 99.0R
        Me.LinkStretchBadUpDown.MinDigits = 1
        Me.LinkStretchBadUpDown.Minimum = 0.0R
        Me.LinkStretchBadUpDown.Name = "LinkStretchBadUpDown"
        Me.LinkStretchBadUpDown.StepSize = 1.0R
        Me.LinkStretchBadUpDown.TextBoxWidth = 47
        Me.LinkStretchBadUpDown.Value = 12.0R
        '
        'LinkStretchNewIDUpDown
        '
        resources.ApplyResources(Me.LinkStretchNewIDUpDown, "LinkStretchNewIDUpDown")
        Me.LinkStretchNewIDUpDown.BackColor = System.Drawing.SystemColors.Control
        Me.LinkStretchNewIDUpDown.DecimalPlaces = 0
        Me.LinkStretchNewIDUpDown.EnableButtons = True
        Me.LinkStretchNewIDUpDown.EnableSlider = False
        Me.LinkStretchNewIDUpDown.EnableVirtualSlider = False
        Me.LinkStretchNewIDUpDown.Maximum = 99.0R
        Me.LinkStretchNewIDUpDown.MinDigits = 1
        Me.LinkStretchNewIDUpDown.Minimum = 0.0R
        Me.LinkStretchNewIDUpDown.Name = "LinkStretchNewIDUpDown"
        Me.LinkStretchNewIDUpDown.StepSize = 1.0R
        Me.LinkStretchNewIDUpDown.TextBoxWidth = 47
        Me.LinkStretchNewIDUpDown.Value = 15.0R
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Name = "Label8"
        '
        'LinkStrechBadLabel
        '
        resources.ApplyResources(Me.LinkStrechBadLabel, "LinkStrechBadLabel")
        Me.LinkStrechBadLabel.BackColor = System.Drawing.Color.Transparent
        Me.LinkStrechBadLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.LinkStrechBadLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LinkStrechBadLabel.Name = "LinkStrechBadLabel"
        '
        'LinkStrectchNewIdLabel
        '
        resources.ApplyResources(Me.LinkStrectchNewIdLabel, "LinkStrectchNewIdLabel")
        Me.LinkStrectchNewIdLabel.BackColor = System.Drawing.Color.Transparent
        Me.LinkStrectchNewIdLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.LinkStrectchNewIdLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LinkStrectchNewIdLabel.Name = "LinkStrectchNewIdLabel"
        '
        'ValidateJoinsOption
        '
        resources.ApplyResources(Me.ValidateJoinsOption, "ValidateJoinsOption")
        Me.ValidateJoinsOption.Name = "ValidateJoinsOption"
        Me.ValidateJoinsOption.UseVisualStyleBackColor = True
        '
        'Frame_SmoothingOptions
        '
        Me.Frame_SmoothingOptions.BackColor = System.Drawing.Color.Transparent
        Me.Frame_SmoothingOptions.Controls.Add(Me.ButterworthUpDown)
        Me.Frame_SmoothingOptions.Controls.Add(Me._FilterTypeOption_0)
        Me.Frame_SmoothingOptions.Controls.Add(Me._FilterTypeOption_2)
        Me.Frame_SmoothingOptions.Controls.Add(Me._FilterTypeOption_1)
        Me.Frame_SmoothingOptions.Controls.Add(Me.Label_Smooth)
        resources.ApplyResources(Me.Frame_SmoothingOptions, "Frame_SmoothingOptions")
        Me.Frame_SmoothingOptions.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame_SmoothingOptions.Name = "Frame_SmoothingOptions"
        Me.Frame_SmoothingOptions.TabStop = False
        '
        'ButterworthUpDown
        '
        resources.ApplyResources(Me.ButterworthUpDown, "ButterworthUpDown")
        Me.ButterworthUpDown.BackColor = System.Drawing.SystemColors.Control
        Me.ButterworthUpDown.DecimalPlaces = 1
        Me.ButterworthUpDown.EnableButtons = False
        Me.ButterworthUpDown.EnableSlider = True
        Me.ButterworthUpDown.EnableVirtualSlider = False
        Me.ButterworthUpDown.Maximum = 100.0R
        Me.ButterworthUpDown.MinDigits = 1
        Me.ButterworthUpDown.Minimum = 1.0R
        Me.ButterworthUpDown.Name = "ButterworthUpDown"
        Me.ButterworthUpDown.StepSize = 0.1R
        Me.ButterworthUpDown.TextBoxWidth = 60
        Me.ButterworthUpDown.Value = 6.0R
        '
        '_FilterTypeOption_0
        '
        Me._FilterTypeOption_0.BackColor = System.Drawing.Color.Transparent
        Me._FilterTypeOption_0.Checked = True
        Me._FilterTypeOption_0.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me._FilterTypeOption_0, "_FilterTypeOption_0")
        Me._FilterTypeOption_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._FilterTypeOption_0.Name = "_FilterTypeOption_0"
        Me._FilterTypeOption_0.TabStop = True
        Me._FilterTypeOption_0.UseVisualStyleBackColor = False
        '
        '_FilterTypeOption_2
        '
        Me._FilterTypeOption_2.BackColor = System.Drawing.Color.Transparent
        Me._FilterTypeOption_2.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me._FilterTypeOption_2, "_FilterTypeOption_2")
        Me._FilterTypeOption_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._FilterTypeOption_2.Name = "_FilterTypeOption_2"
        Me._FilterTypeOption_2.TabStop = True
        Me._FilterTypeOption_2.UseVisualStyleBackColor = False
        '
        '_FilterTypeOption_1
        '
        Me._FilterTypeOption_1.BackColor = System.Drawing.Color.Transparent
        Me._FilterTypeOption_1.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me._FilterTypeOption_1, "_FilterTypeOption_1")
        Me._FilterTypeOption_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._FilterTypeOption_1.Name = "_FilterTypeOption_1"
        Me._FilterTypeOption_1.TabStop = True
        Me._FilterTypeOption_1.UseVisualStyleBackColor = False
        '
        'Label_Smooth
        '
        Me.Label_Smooth.BackColor = System.Drawing.Color.Transparent
        Me.Label_Smooth.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.Label_Smooth, "Label_Smooth")
        Me.Label_Smooth.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label_Smooth.Name = "Label_Smooth"
        '
        'TabPage_Search
        '
        Me.TabPage_Search.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage_Search.Controls.Add(Me.GroupBox1)
        Me.TabPage_Search.Controls.Add(Me.Check_AutoCenter3D)
        Me.TabPage_Search.Controls.Add(Me.GroupBox5)
        Me.TabPage_Search.Controls.Add(Me.GroupBox_MinSizeOfSwitches)
        Me.TabPage_Search.Controls.Add(Me.GroupBox_MinSizeOfSpikes)
        Me.TabPage_Search.Controls.Add(Me.GroupBox2)
        resources.ApplyResources(Me.TabPage_Search, "TabPage_Search")
        Me.TabPage_Search.Name = "TabPage_Search"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.MyUpDown_SizeOfBigAccel)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'MyUpDown_SizeOfBigAccel
        '
        Me.MyUpDown_SizeOfBigAccel.BackColor = System.Drawing.SystemColors.Control
        Me.MyUpDown_SizeOfBigAccel.DecimalPlaces = 2
        Me.MyUpDown_SizeOfBigAccel.EnableButtons = False
        Me.MyUpDown_SizeOfBigAccel.EnableSlider = True
        Me.MyUpDown_SizeOfBigAccel.EnableVirtualSlider = False
        resources.ApplyResources(Me.MyUpDown_SizeOfBigAccel, "MyUpDown_SizeOfBigAccel")
        Me.MyUpDown_SizeOfBigAccel.Maximum = 100.0R
        Me.MyUpDown_SizeOfBigAccel.MinDigits = 1
        Me.MyUpDown_SizeOfBigAccel.Minimum = 0.0R
        Me.MyUpDown_SizeOfBigAccel.Name = "MyUpDown_SizeOfBigAccel"
        Me.MyUpDown_SizeOfBigAccel.StepSize = 0.1R
        Me.MyUpDown_SizeOfBigAccel.TextBoxWidth = 61
        Me.MyUpDown_SizeOfBigAccel.Value = 6.0R
        '
        'Check_AutoCenter3D
        '
        Me.Check_AutoCenter3D.BackColor = System.Drawing.Color.Transparent
        Me.Check_AutoCenter3D.Checked = True
        Me.Check_AutoCenter3D.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Check_AutoCenter3D.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.Check_AutoCenter3D, "Check_AutoCenter3D")
        Me.Check_AutoCenter3D.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Check_AutoCenter3D.Name = "Check_AutoCenter3D"
        Me.Check_AutoCenter3D.UseVisualStyleBackColor = False
        '
        'GroupBox5
        '
        Me.GroupBox5.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox5.Controls.Add(Me.Option_SearchOneMarker)
        Me.GroupBox5.Controls.Add(Me.Option_SearchAllMarkers)
        resources.ApplyResources(Me.GroupBox5, "GroupBox5")
        Me.GroupBox5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.TabStop = False
        '
        'Option_SearchOneMarker
        '
        Me.Option_SearchOneMarker.BackColor = System.Drawing.Color.Transparent
        Me.Option_SearchOneMarker.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.Option_SearchOneMarker, "Option_SearchOneMarker")
        Me.Option_SearchOneMarker.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Option_SearchOneMarker.Name = "Option_SearchOneMarker"
        Me.Option_SearchOneMarker.TabStop = True
        Me.Option_SearchOneMarker.UseVisualStyleBackColor = False
        '
        'Option_SearchAllMarkers
        '
        Me.Option_SearchAllMarkers.BackColor = System.Drawing.Color.Transparent
        Me.Option_SearchAllMarkers.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.Option_SearchAllMarkers, "Option_SearchAllMarkers")
        Me.Option_SearchAllMarkers.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Option_SearchAllMarkers.Name = "Option_SearchAllMarkers"
        Me.Option_SearchAllMarkers.TabStop = True
        Me.Option_SearchAllMarkers.UseVisualStyleBackColor = False
        '
        'GroupBox_MinSizeOfSwitches
        '
        Me.GroupBox_MinSizeOfSwitches.Controls.Add(Me.MyUpDown_SizeOfSwitches)
        resources.ApplyResources(Me.GroupBox_MinSizeOfSwitches, "GroupBox_MinSizeOfSwitches")
        Me.GroupBox_MinSizeOfSwitches.Name = "GroupBox_MinSizeOfSwitches"
        Me.GroupBox_MinSizeOfSwitches.TabStop = False
        '
        'MyUpDown_SizeOfSwitches
        '
        Me.MyUpDown_SizeOfSwitches.BackColor = System.Drawing.SystemColors.Control
        Me.MyUpDown_SizeOfSwitches.DecimalPlaces = 2
        Me.MyUpDown_SizeOfSwitches.EnableButtons = False
        Me.MyUpDown_SizeOfSwitches.EnableSlider = True
        Me.MyUpDown_SizeOfSwitches.EnableVirtualSlider = False
        resources.ApplyResources(Me.MyUpDown_SizeOfSwitches, "MyUpDown_SizeOfSwitches")
        Me.MyUpDown_SizeOfSwitches.Maximum = 100.0R
        Me.MyUpDown_SizeOfSwitches.MinDigits = 1
        Me.MyUpDown_SizeOfSwitches.Minimum = 0.0R
        Me.MyUpDown_SizeOfSwitches.Name = "MyUpDown_SizeOfSwitches"
        Me.MyUpDown_SizeOfSwitches.StepSize = 0.1R
        Me.MyUpDown_SizeOfSwitches.TextBoxWidth = 59
        Me.MyUpDown_SizeOfSwitches.Value = 10.0R
        '
        'GroupBox_MinSizeOfSpikes
        '
        Me.GroupBox_MinSizeOfSpikes.Controls.Add(Me.MyUpDown_SizeOfSpikes)
        resources.ApplyResources(Me.GroupBox_MinSizeOfSpikes, "GroupBox_MinSizeOfSpikes")
        Me.GroupBox_MinSizeOfSpikes.Name = "GroupBox_MinSizeOfSpikes"
        Me.GroupBox_MinSizeOfSpikes.TabStop = False
        '
        'MyUpDown_SizeOfSpikes
        '
        Me.MyUpDown_SizeOfSpikes.BackColor = System.Drawing.SystemColors.Control
        Me.MyUpDown_SizeOfSpikes.DecimalPlaces = 2
        Me.MyUpDown_SizeOfSpikes.EnableButtons = False
        Me.MyUpDown_SizeOfSpikes.EnableSlider = True
        Me.MyUpDown_SizeOfSpikes.EnableVirtualSlider = False
        resources.ApplyResources(Me.MyUpDown_SizeOfSpikes, "MyUpDown_SizeOfSpikes")
        Me.MyUpDown_SizeOfSpikes.Maximum = 30.0R
        Me.MyUpDown_SizeOfSpikes.MinDigits = 1
        Me.MyUpDown_SizeOfSpikes.Minimum = 0.0R
        Me.MyUpDown_SizeOfSpikes.Name = "MyUpDown_SizeOfSpikes"
        Me.MyUpDown_SizeOfSpikes.StepSize = 0.1R
        Me.MyUpDown_SizeOfSpikes.TextBoxWidth = 59
        Me.MyUpDown_SizeOfSpikes.Value = 3.0R
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Check_BigAccel)
        Me.GroupBox2.Controls.Add(Me.Check_Switches)
        Me.GroupBox2.Controls.Add(Me.Check_Spikes)
        Me.GroupBox2.Controls.Add(Me.Check_Gaps)
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'Check_BigAccel
        '
        resources.ApplyResources(Me.Check_BigAccel, "Check_BigAccel")
        Me.Check_BigAccel.Name = "Check_BigAccel"
        Me.Check_BigAccel.UseVisualStyleBackColor = True
        '
        'Check_Switches
        '
        resources.ApplyResources(Me.Check_Switches, "Check_Switches")
        Me.Check_Switches.Name = "Check_Switches"
        Me.Check_Switches.UseVisualStyleBackColor = True
        '
        'Check_Spikes
        '
        resources.ApplyResources(Me.Check_Spikes, "Check_Spikes")
        Me.Check_Spikes.Name = "Check_Spikes"
        Me.Check_Spikes.UseVisualStyleBackColor = True
        '
        'Check_Gaps
        '
        resources.ApplyResources(Me.Check_Gaps, "Check_Gaps")
        Me.Check_Gaps.Name = "Check_Gaps"
        Me.Check_Gaps.UseVisualStyleBackColor = True
        '
        '_SSTab1_TabPage2
        '
        Me._SSTab1_TabPage2.BackColor = System.Drawing.SystemColors.Control
        Me._SSTab1_TabPage2.Controls.Add(Me.Label2)
        Me._SSTab1_TabPage2.Controls.Add(Me.Frame_UndoOptions)
        Me._SSTab1_TabPage2.Controls.Add(Me.Panel_MemoryGauge)
        resources.ApplyResources(Me._SSTab1_TabPage2, "_SSTab1_TabPage2")
        Me._SSTab1_TabPage2.Name = "_SSTab1_TabPage2"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'Frame_UndoOptions
        '
        Me.Frame_UndoOptions.BackColor = System.Drawing.Color.Transparent
        Me.Frame_UndoOptions.Controls.Add(Me.Option_StoreEditsEnable)
        Me.Frame_UndoOptions.Controls.Add(Me.Option_StoreEditsDisable)
        Me.Frame_UndoOptions.Controls.Add(Me.Button_InitUndo)
        resources.ApplyResources(Me.Frame_UndoOptions, "Frame_UndoOptions")
        Me.Frame_UndoOptions.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame_UndoOptions.Name = "Frame_UndoOptions"
        Me.Frame_UndoOptions.TabStop = False
        '
        'Option_StoreEditsEnable
        '
        Me.Option_StoreEditsEnable.BackColor = System.Drawing.Color.Transparent
        Me.Option_StoreEditsEnable.Checked = True
        Me.Option_StoreEditsEnable.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.Option_StoreEditsEnable, "Option_StoreEditsEnable")
        Me.Option_StoreEditsEnable.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Option_StoreEditsEnable.Name = "Option_StoreEditsEnable"
        Me.Option_StoreEditsEnable.TabStop = True
        Me.Option_StoreEditsEnable.UseVisualStyleBackColor = False
        '
        'Option_StoreEditsDisable
        '
        Me.Option_StoreEditsDisable.BackColor = System.Drawing.Color.Transparent
        Me.Option_StoreEditsDisable.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.Option_StoreEditsDisable, "Option_StoreEditsDisable")
        Me.Option_StoreEditsDisable.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Option_StoreEditsDisable.Name = "Option_StoreEditsDisable"
        Me.Option_StoreEditsDisable.TabStop = True
        Me.Option_StoreEditsDisable.UseVisualStyleBackColor = False
        '
        'Button_InitUndo
        '
        Me.Button_InitUndo.BackColor = System.Drawing.Color.Transparent
        Me.Button_InitUndo.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.Button_InitUndo, "Button_InitUndo")
        Me.Button_InitUndo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button_InitUndo.Name = "Button_InitUndo"
        Me.Button_InitUndo.UseVisualStyleBackColor = False
        '
        'Panel_MemoryGauge
        '
        Me.Panel_MemoryGauge.BackColor = System.Drawing.Color.Transparent
        Me.Panel_MemoryGauge.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel_MemoryGauge.Controls.Add(Me.ShapeLevel)
        Me.Panel_MemoryGauge.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.Panel_MemoryGauge, "Panel_MemoryGauge")
        Me.Panel_MemoryGauge.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Panel_MemoryGauge.Name = "Panel_MemoryGauge"
        Me.Panel_MemoryGauge.TabStop = True
        '
        'ShapeLevel
        '
        Me.ShapeLevel.BackColor = System.Drawing.Color.Green
        Me.ShapeLevel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.ShapeLevel, "ShapeLevel")
        Me.ShapeLevel.Name = "ShapeLevel"
        '
        '_SSTab1_TabPage3
        '
        Me._SSTab1_TabPage3.BackColor = System.Drawing.Color.Transparent
        Me._SSTab1_TabPage3.Controls.Add(Me.m_PostToolStripSettings)
        resources.ApplyResources(Me._SSTab1_TabPage3, "_SSTab1_TabPage3")
        Me._SSTab1_TabPage3.Name = "_SSTab1_TabPage3"
        Me._SSTab1_TabPage3.UseVisualStyleBackColor = True
        '
        'm_PostToolStripSettings
        '
        resources.ApplyResources(Me.m_PostToolStripSettings, "m_PostToolStripSettings")
        Me.m_PostToolStripSettings.BackColor = System.Drawing.SystemColors.Control
        Me.m_PostToolStripSettings.Name = "m_PostToolStripSettings"
        '
        'TabPage_KinToolsRT
        '
        Me.TabPage_KinToolsRT.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage_KinToolsRT.Controls.Add(Me.GroupBox3)
        resources.ApplyResources(Me.TabPage_KinToolsRT, "TabPage_KinToolsRT")
        Me.TabPage_KinToolsRT.Name = "TabPage_KinToolsRT"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.m_udGRFButterworth)
        Me.GroupBox3.Controls.Add(Me.Label3)
        Me.GroupBox3.Controls.Add(Me.rbGRFFilter_Butterworth)
        Me.GroupBox3.Controls.Add(Me.rbGRFFilter_None)
        Me.GroupBox3.Controls.Add(Me.rbGRFFilter_GCV)
        Me.GroupBox3.Controls.Add(Me.m_udOrder)
        Me.GroupBox3.Controls.Add(Me.Label1)
        resources.ApplyResources(Me.GroupBox3, "GroupBox3")
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabStop = False
        '
        'm_udGRFButterworth
        '
        resources.ApplyResources(Me.m_udGRFButterworth, "m_udGRFButterworth")
        Me.m_udGRFButterworth.BackColor = System.Drawing.SystemColors.Control
        Me.m_udGRFButterworth.DecimalPlaces = 1
        Me.m_udGRFButterworth.EnableButtons = False
        Me.m_udGRFButterworth.EnableSlider = True
        Me.m_udGRFButterworth.EnableVirtualSlider = False
        Me.m_udGRFButterworth.Maximum = 100.0R
        Me.m_udGRFButterworth.MinDigits = 1
        Me.m_udGRFButterworth.Minimum = 1.0R
        Me.m_udGRFButterworth.Name = "m_udGRFButterworth"
        Me.m_udGRFButterworth.StepSize = 0.1R
        Me.m_udGRFButterworth.TextBoxWidth = 60
        Me.m_udGRFButterworth.Value = 6.0R
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label3.Name = "Label3"
        '
        'rbGRFFilter_Butterworth
        '
        resources.ApplyResources(Me.rbGRFFilter_Butterworth, "rbGRFFilter_Butterworth")
        Me.rbGRFFilter_Butterworth.Name = "rbGRFFilter_Butterworth"
        Me.rbGRFFilter_Butterworth.TabStop = True
        Me.rbGRFFilter_Butterworth.UseVisualStyleBackColor = True
        '
        'rbGRFFilter_None
        '
        resources.ApplyResources(Me.rbGRFFilter_None, "rbGRFFilter_None")
        Me.rbGRFFilter_None.Name = "rbGRFFilter_None"
        Me.rbGRFFilter_None.TabStop = True
        Me.rbGRFFilter_None.UseVisualStyleBackColor = True
        '
        'rbGRFFilter_GCV
        '
        resources.ApplyResources(Me.rbGRFFilter_GCV, "rbGRFFilter_GCV")
        Me.rbGRFFilter_GCV.Name = "rbGRFFilter_GCV"
        Me.rbGRFFilter_GCV.TabStop = True
        Me.rbGRFFilter_GCV.UseVisualStyleBackColor = True
        '
        'm_udOrder
        '
        Me.m_udOrder.BackColor = System.Drawing.SystemColors.Control
        Me.m_udOrder.DecimalPlaces = 0
        Me.m_udOrder.EnableButtons = True
        Me.m_udOrder.EnableSlider = False
        Me.m_udOrder.EnableVirtualSlider = False
        resources.ApplyResources(Me.m_udOrder, "m_udOrder")
        Me.m_udOrder.Maximum = 9.0R
        Me.m_udOrder.MinDigits = 1
        Me.m_udOrder.Minimum = 3.0R
        Me.m_udOrder.Name = "m_udOrder"
        Me.m_udOrder.StepSize = 2.0R
        Me.m_udOrder.TextBoxWidth = 45
        Me.m_udOrder.Value = 3.0R
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'PostSettings
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.Controls.Add(Me.SSTab1)
        Me.DoubleBuffered = True
        Me.Name = "PostSettings"
        Me.SSTab1.ResumeLayout(False)
        Me._SSTab1_TabPage0.ResumeLayout(False)
        Me._SSTab1_TabPage0.PerformLayout()
        Me.LinkStretchFrame.ResumeLayout(False)
        Me.LinkStretchFrame.PerformLayout()
        Me.Frame_SmoothingOptions.ResumeLayout(False)
        Me.TabPage_Search.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox_MinSizeOfSwitches.ResumeLayout(False)
        Me.GroupBox_MinSizeOfSpikes.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me._SSTab1_TabPage2.ResumeLayout(False)
        Me.Frame_UndoOptions.ResumeLayout(False)
        Me.Panel_MemoryGauge.ResumeLayout(False)
        Me._SSTab1_TabPage3.ResumeLayout(False)
        Me.TabPage_KinToolsRT.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents ShapeLevel As System.Windows.Forms.Label
    Private WithEvents SSTab1 As System.Windows.Forms.TabControl
    Private WithEvents Frame_SmoothingOptions As System.Windows.Forms.GroupBox
    Private WithEvents _FilterTypeOption_0 As System.Windows.Forms.RadioButton
    Private WithEvents _FilterTypeOption_2 As System.Windows.Forms.RadioButton
    Private WithEvents _FilterTypeOption_1 As System.Windows.Forms.RadioButton
    Private WithEvents Label_Smooth As System.Windows.Forms.Label
    Friend WithEvents _SSTab1_TabPage2 As System.Windows.Forms.TabPage
    Private WithEvents Frame_UndoOptions As System.Windows.Forms.GroupBox
    Private WithEvents Option_StoreEditsEnable As System.Windows.Forms.RadioButton
    Private WithEvents Option_StoreEditsDisable As System.Windows.Forms.RadioButton
    Private WithEvents Button_InitUndo As System.Windows.Forms.Button
    Private WithEvents Panel_MemoryGauge As System.Windows.Forms.Panel
    Private WithEvents ButterworthUpDown As MyUpDown
    Private WithEvents _SSTab1_TabPage0 As TabPage
    Private WithEvents _SSTab1_TabPage3 As TabPage
    Private WithEvents m_PostToolStripSettings As PostProcessToolBarOptions
    Friend WithEvents TabPage_Search As TabPage
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents Check_Switches As CheckBox
    Friend WithEvents Check_Spikes As CheckBox
    Friend WithEvents Check_Gaps As CheckBox
    Friend WithEvents GroupBox_MinSizeOfSwitches As GroupBox
    Friend WithEvents MyUpDown_SizeOfSwitches As MyUpDown
    Friend WithEvents GroupBox_MinSizeOfSpikes As GroupBox
    Private WithEvents MyUpDown_SizeOfSpikes As MyUpDown
    Private WithEvents Check_AutoCenter3D As CheckBox
    Private WithEvents GroupBox5 As GroupBox
    Private WithEvents Option_SearchOneMarker As RadioButton
    Private WithEvents Option_SearchAllMarkers As RadioButton
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents Check_BigAccel As CheckBox
    Friend WithEvents MyUpDown_SizeOfBigAccel As MyUpDown
    Private WithEvents ValidateJoinsOption As CheckBox
    Friend WithEvents LinkStretchFrame As GroupBox
    Friend WithEvents LinkStretchBadUpDown As MyUpDown
    Friend WithEvents LinkStretchNewIDUpDown As MyUpDown
    Friend WithEvents Label8 As Label
    Friend WithEvents LinkStrechBadLabel As Label
    Friend WithEvents LinkStrectchNewIdLabel As Label
    Friend WithEvents Label7 As Label
    Private WithEvents TabPage_KinToolsRT As TabPage
    Private WithEvents GroupBox3 As GroupBox
    Friend WithEvents Label1 As Label
    Private WithEvents m_udOrder As MyUpDown
    Private WithEvents rbGRFFilter_Butterworth As RadioButton
    Private WithEvents rbGRFFilter_None As RadioButton
    Private WithEvents rbGRFFilter_GCV As RadioButton
    Private WithEvents m_udGRFButterworth As MyUpDown
    Private WithEvents Label3 As Label
End Class
