<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class GloveCalibration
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
        Me.components = New System.ComponentModel.Container()
        Dim MainLabel As System.Windows.Forms.Label
        Dim lblThumb As System.Windows.Forms.Label
        Dim lblIndex As System.Windows.Forms.Label
        Dim lblRing As System.Windows.Forms.Label
        Dim lblMiddle As System.Windows.Forms.Label
        Dim lblPinky As System.Windows.Forms.Label
        Dim lblCurrentGlove As System.Windows.Forms.Label
        Dim lblGloveValue As System.Windows.Forms.Label
        Dim lblCurGlove As System.Windows.Forms.Label
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(GloveCalibration))
        Me.lblManCalMin = New System.Windows.Forms.Label()
        Me.btnCalSeq0 = New System.Windows.Forms.Button()
        Me.btnCalSeq1 = New System.Windows.Forms.Button()
        Me.btnCalSeq2 = New System.Windows.Forms.Button()
        Me.btnCalSeq3 = New System.Windows.Forms.Button()
        Me.btnCalSeq4 = New System.Windows.Forms.Button()
        Me.btnStartCal = New System.Windows.Forms.Button()
        Me.btnStopCal = New System.Windows.Forms.Button()
        Me.grpCalSeq = New System.Windows.Forms.GroupBox()
        Me.btnSaveCal = New System.Windows.Forms.Button()
        Me.diaSaveCal = New System.Windows.Forms.SaveFileDialog()
        Me.sensThumbMid = New coRTex.SensorFeedback()
        Me.sensIndexMid = New coRTex.SensorFeedback()
        Me.sensMiddleMid = New coRTex.SensorFeedback()
        Me.sensRingMid = New coRTex.SensorFeedback()
        Me.sensPinkyMid = New coRTex.SensorFeedback()
        Me.sensPinkyProx = New coRTex.SensorFeedback()
        Me.sensRingProx = New coRTex.SensorFeedback()
        Me.sensMiddleProx = New coRTex.SensorFeedback()
        Me.sensIndexProx = New coRTex.SensorFeedback()
        Me.sensThumbProx = New coRTex.SensorFeedback()
        Me.btmMiddle = New System.Windows.Forms.Button()
        Me.btnProx = New System.Windows.Forms.Button()
        Me.btnAbduct = New System.Windows.Forms.Button()
        Me.sensAbduct0 = New coRTex.SensorFeedback()
        Me.sensAbduct1 = New coRTex.SensorFeedback()
        Me.sensAbduct3 = New coRTex.SensorFeedback()
        Me.sensAbduct2 = New coRTex.SensorFeedback()
        Me.rbtnShowRawValues = New System.Windows.Forms.RadioButton()
        Me.rbtnShowCalValues = New System.Windows.Forms.RadioButton()
        Me.grpGloveSensor = New System.Windows.Forms.GroupBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Line = New System.Windows.Forms.Panel()
        Me.cbManualOverride = New System.Windows.Forms.CheckBox()
        Me.btnClearCalMax = New System.Windows.Forms.Button()
        Me.udSensorCalMin = New coRTex.MyUpDown()
        Me.btnClearCalMin = New System.Windows.Forms.Button()
        Me.lblManCalMax = New System.Windows.Forms.Label()
        Me.btnSetCalMax = New System.Windows.Forms.Button()
        Me.udSensorCalMax = New coRTex.MyUpDown()
        Me.btnSetCalMin = New System.Windows.Forms.Button()
        Me.txtSensorValue = New System.Windows.Forms.TextBox()
        Me.cboGloveSensors = New System.Windows.Forms.ComboBox()
        Me.GloveDataTimer = New System.Windows.Forms.Timer(Me.components)
        Me.btnLoadCal = New System.Windows.Forms.Button()
        Me.diaLoadCal = New System.Windows.Forms.OpenFileDialog()
        Me.TextBoxCurGlove = New System.Windows.Forms.TextBox()
        MainLabel = New System.Windows.Forms.Label()
        lblThumb = New System.Windows.Forms.Label()
        lblIndex = New System.Windows.Forms.Label()
        lblRing = New System.Windows.Forms.Label()
        lblMiddle = New System.Windows.Forms.Label()
        lblPinky = New System.Windows.Forms.Label()
        lblCurrentGlove = New System.Windows.Forms.Label()
        lblGloveValue = New System.Windows.Forms.Label()
        lblCurGlove = New System.Windows.Forms.Label()
        Me.grpCalSeq.SuspendLayout()
        Me.grpGloveSensor.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'MainLabel
        '
        resources.ApplyResources(MainLabel, "MainLabel")
        MainLabel.Name = "MainLabel"
        '
        'lblThumb
        '
        resources.ApplyResources(lblThumb, "lblThumb")
        lblThumb.Name = "lblThumb"
        '
        'lblIndex
        '
        resources.ApplyResources(lblIndex, "lblIndex")
        lblIndex.Name = "lblIndex"
        '
        'lblRing
        '
        resources.ApplyResources(lblRing, "lblRing")
        lblRing.Name = "lblRing"
        '
        'lblMiddle
        '
        resources.ApplyResources(lblMiddle, "lblMiddle")
        lblMiddle.Name = "lblMiddle"
        '
        'lblPinky
        '
        resources.ApplyResources(lblPinky, "lblPinky")
        lblPinky.Name = "lblPinky"
        '
        'lblCurrentGlove
        '
        resources.ApplyResources(lblCurrentGlove, "lblCurrentGlove")
        lblCurrentGlove.Name = "lblCurrentGlove"
        '
        'lblGloveValue
        '
        resources.ApplyResources(lblGloveValue, "lblGloveValue")
        lblGloveValue.Name = "lblGloveValue"
        '
        'lblCurGlove
        '
        resources.ApplyResources(lblCurGlove, "lblCurGlove")
        lblCurGlove.Name = "lblCurGlove"
        '
        'lblManCalMin
        '
        resources.ApplyResources(Me.lblManCalMin, "lblManCalMin")
        Me.lblManCalMin.Name = "lblManCalMin"
        '
        'btnCalSeq0
        '
        resources.ApplyResources(Me.btnCalSeq0, "btnCalSeq0")
        Me.btnCalSeq0.Name = "btnCalSeq0"
        Me.btnCalSeq0.Tag = "0"
        Me.btnCalSeq0.UseVisualStyleBackColor = True
        '
        'btnCalSeq1
        '
        resources.ApplyResources(Me.btnCalSeq1, "btnCalSeq1")
        Me.btnCalSeq1.Name = "btnCalSeq1"
        Me.btnCalSeq1.Tag = "1"
        Me.btnCalSeq1.UseVisualStyleBackColor = True
        '
        'btnCalSeq2
        '
        resources.ApplyResources(Me.btnCalSeq2, "btnCalSeq2")
        Me.btnCalSeq2.Name = "btnCalSeq2"
        Me.btnCalSeq2.Tag = "2"
        Me.btnCalSeq2.UseVisualStyleBackColor = True
        '
        'btnCalSeq3
        '
        resources.ApplyResources(Me.btnCalSeq3, "btnCalSeq3")
        Me.btnCalSeq3.Name = "btnCalSeq3"
        Me.btnCalSeq3.Tag = "3"
        Me.btnCalSeq3.UseVisualStyleBackColor = True
        '
        'btnCalSeq4
        '
        resources.ApplyResources(Me.btnCalSeq4, "btnCalSeq4")
        Me.btnCalSeq4.Name = "btnCalSeq4"
        Me.btnCalSeq4.Tag = "4"
        Me.btnCalSeq4.UseVisualStyleBackColor = True
        '
        'btnStartCal
        '
        resources.ApplyResources(Me.btnStartCal, "btnStartCal")
        Me.btnStartCal.Name = "btnStartCal"
        Me.btnStartCal.UseVisualStyleBackColor = True
        '
        'btnStopCal
        '
        resources.ApplyResources(Me.btnStopCal, "btnStopCal")
        Me.btnStopCal.Name = "btnStopCal"
        Me.btnStopCal.UseVisualStyleBackColor = True
        '
        'grpCalSeq
        '
        Me.grpCalSeq.Controls.Add(Me.btnCalSeq4)
        Me.grpCalSeq.Controls.Add(Me.btnCalSeq3)
        Me.grpCalSeq.Controls.Add(Me.btnCalSeq2)
        Me.grpCalSeq.Controls.Add(Me.btnCalSeq1)
        Me.grpCalSeq.Controls.Add(Me.btnCalSeq0)
        resources.ApplyResources(Me.grpCalSeq, "grpCalSeq")
        Me.grpCalSeq.Name = "grpCalSeq"
        Me.grpCalSeq.TabStop = False
        '
        'btnSaveCal
        '
        resources.ApplyResources(Me.btnSaveCal, "btnSaveCal")
        Me.btnSaveCal.Name = "btnSaveCal"
        Me.btnSaveCal.UseVisualStyleBackColor = True
        '
        'diaSaveCal
        '
        Me.diaSaveCal.DefaultExt = """.mgc"""
        resources.ApplyResources(Me.diaSaveCal, "diaSaveCal")
        Me.diaSaveCal.RestoreDirectory = True
        '
        'sensThumbMid
        '
        Me.sensThumbMid.BackColor = System.Drawing.SystemColors.Control
        Me.sensThumbMid.FillPercentage = 0.75R
        Me.sensThumbMid.Finger = coRTex.SensorFeedback.Fingers.THUMB
        resources.ApplyResources(Me.sensThumbMid, "sensThumbMid")
        Me.sensThumbMid.Name = "sensThumbMid"
        Me.sensThumbMid.Selected = False
        Me.sensThumbMid.Sensor = coRTex.SensorFeedback.GloveSensors.MIDDLE
        Me.sensThumbMid.Style = coRTex.SensorFeedback.DisplayStyle.BAR
        '
        'sensIndexMid
        '
        Me.sensIndexMid.BackColor = System.Drawing.SystemColors.Control
        Me.sensIndexMid.FillPercentage = 0.75R
        Me.sensIndexMid.Finger = coRTex.SensorFeedback.Fingers.INDEX
        resources.ApplyResources(Me.sensIndexMid, "sensIndexMid")
        Me.sensIndexMid.Name = "sensIndexMid"
        Me.sensIndexMid.Selected = False
        Me.sensIndexMid.Sensor = coRTex.SensorFeedback.GloveSensors.MIDDLE
        Me.sensIndexMid.Style = coRTex.SensorFeedback.DisplayStyle.BAR
        '
        'sensMiddleMid
        '
        Me.sensMiddleMid.BackColor = System.Drawing.SystemColors.Control
        Me.sensMiddleMid.FillPercentage = 0.75R
        Me.sensMiddleMid.Finger = coRTex.SensorFeedback.Fingers.MIDDLE
        resources.ApplyResources(Me.sensMiddleMid, "sensMiddleMid")
        Me.sensMiddleMid.Name = "sensMiddleMid"
        Me.sensMiddleMid.Selected = False
        Me.sensMiddleMid.Sensor = coRTex.SensorFeedback.GloveSensors.MIDDLE
        Me.sensMiddleMid.Style = coRTex.SensorFeedback.DisplayStyle.BAR
        '
        'sensRingMid
        '
        Me.sensRingMid.BackColor = System.Drawing.SystemColors.Control
        Me.sensRingMid.FillPercentage = 0.75R
        Me.sensRingMid.Finger = coRTex.SensorFeedback.Fingers.RING
        resources.ApplyResources(Me.sensRingMid, "sensRingMid")
        Me.sensRingMid.Name = "sensRingMid"
        Me.sensRingMid.Selected = False
        Me.sensRingMid.Sensor = coRTex.SensorFeedback.GloveSensors.MIDDLE
        Me.sensRingMid.Style = coRTex.SensorFeedback.DisplayStyle.BAR
        '
        'sensPinkyMid
        '
        Me.sensPinkyMid.BackColor = System.Drawing.SystemColors.Control
        Me.sensPinkyMid.FillPercentage = 0.75R
        Me.sensPinkyMid.Finger = coRTex.SensorFeedback.Fingers.PINKY
        resources.ApplyResources(Me.sensPinkyMid, "sensPinkyMid")
        Me.sensPinkyMid.Name = "sensPinkyMid"
        Me.sensPinkyMid.Selected = False
        Me.sensPinkyMid.Sensor = coRTex.SensorFeedback.GloveSensors.MIDDLE
        Me.sensPinkyMid.Style = coRTex.SensorFeedback.DisplayStyle.BAR
        '
        'sensPinkyProx
        '
        Me.sensPinkyProx.BackColor = System.Drawing.SystemColors.Control
        Me.sensPinkyProx.FillPercentage = 0.75R
        Me.sensPinkyProx.Finger = coRTex.SensorFeedback.Fingers.PINKY
        resources.ApplyResources(Me.sensPinkyProx, "sensPinkyProx")
        Me.sensPinkyProx.Name = "sensPinkyProx"
        Me.sensPinkyProx.Selected = False
        Me.sensPinkyProx.Sensor = coRTex.SensorFeedback.GloveSensors.PROX
        Me.sensPinkyProx.Style = coRTex.SensorFeedback.DisplayStyle.BAR
        '
        'sensRingProx
        '
        Me.sensRingProx.BackColor = System.Drawing.SystemColors.Control
        Me.sensRingProx.FillPercentage = 0.75R
        Me.sensRingProx.Finger = coRTex.SensorFeedback.Fingers.RING
        resources.ApplyResources(Me.sensRingProx, "sensRingProx")
        Me.sensRingProx.Name = "sensRingProx"
        Me.sensRingProx.Selected = False
        Me.sensRingProx.Sensor = coRTex.SensorFeedback.GloveSensors.PROX
        Me.sensRingProx.Style = coRTex.SensorFeedback.DisplayStyle.BAR
        '
        'sensMiddleProx
        '
        Me.sensMiddleProx.BackColor = System.Drawing.SystemColors.Control
        Me.sensMiddleProx.FillPercentage = 0.75R
        Me.sensMiddleProx.Finger = coRTex.SensorFeedback.Fingers.MIDDLE
        resources.ApplyResources(Me.sensMiddleProx, "sensMiddleProx")
        Me.sensMiddleProx.Name = "sensMiddleProx"
        Me.sensMiddleProx.Selected = False
        Me.sensMiddleProx.Sensor = coRTex.SensorFeedback.GloveSensors.PROX
        Me.sensMiddleProx.Style = coRTex.SensorFeedback.DisplayStyle.BAR
        '
        'sensIndexProx
        '
        Me.sensIndexProx.BackColor = System.Drawing.SystemColors.Control
        Me.sensIndexProx.FillPercentage = 0.75R
        Me.sensIndexProx.Finger = coRTex.SensorFeedback.Fingers.INDEX
        resources.ApplyResources(Me.sensIndexProx, "sensIndexProx")
        Me.sensIndexProx.Name = "sensIndexProx"
        Me.sensIndexProx.Selected = False
        Me.sensIndexProx.Sensor = coRTex.SensorFeedback.GloveSensors.PROX
        Me.sensIndexProx.Style = coRTex.SensorFeedback.DisplayStyle.BAR
        '
        'sensThumbProx
        '
        Me.sensThumbProx.BackColor = System.Drawing.SystemColors.Control
        Me.sensThumbProx.FillPercentage = 0.75R
        Me.sensThumbProx.Finger = coRTex.SensorFeedback.Fingers.THUMB
        resources.ApplyResources(Me.sensThumbProx, "sensThumbProx")
        Me.sensThumbProx.Name = "sensThumbProx"
        Me.sensThumbProx.Selected = False
        Me.sensThumbProx.Sensor = coRTex.SensorFeedback.GloveSensors.PROX
        Me.sensThumbProx.Style = coRTex.SensorFeedback.DisplayStyle.BAR
        '
        'btmMiddle
        '
        resources.ApplyResources(Me.btmMiddle, "btmMiddle")
        Me.btmMiddle.Name = "btmMiddle"
        Me.btmMiddle.UseVisualStyleBackColor = True
        '
        'btnProx
        '
        resources.ApplyResources(Me.btnProx, "btnProx")
        Me.btnProx.Name = "btnProx"
        Me.btnProx.UseVisualStyleBackColor = True
        '
        'btnAbduct
        '
        resources.ApplyResources(Me.btnAbduct, "btnAbduct")
        Me.btnAbduct.Name = "btnAbduct"
        Me.btnAbduct.UseVisualStyleBackColor = True
        '
        'sensAbduct0
        '
        Me.sensAbduct0.BackColor = System.Drawing.SystemColors.Control
        Me.sensAbduct0.FillPercentage = 0.75R
        Me.sensAbduct0.Finger = coRTex.SensorFeedback.Fingers.THUMB
        resources.ApplyResources(Me.sensAbduct0, "sensAbduct0")
        Me.sensAbduct0.Name = "sensAbduct0"
        Me.sensAbduct0.Selected = False
        Me.sensAbduct0.Sensor = coRTex.SensorFeedback.GloveSensors.ABDUCT
        Me.sensAbduct0.Style = coRTex.SensorFeedback.DisplayStyle.SLIDER
        '
        'sensAbduct1
        '
        Me.sensAbduct1.BackColor = System.Drawing.SystemColors.Control
        Me.sensAbduct1.FillPercentage = 0.75R
        Me.sensAbduct1.Finger = coRTex.SensorFeedback.Fingers.INDEX
        resources.ApplyResources(Me.sensAbduct1, "sensAbduct1")
        Me.sensAbduct1.Name = "sensAbduct1"
        Me.sensAbduct1.Selected = False
        Me.sensAbduct1.Sensor = coRTex.SensorFeedback.GloveSensors.ABDUCT
        Me.sensAbduct1.Style = coRTex.SensorFeedback.DisplayStyle.SLIDER
        '
        'sensAbduct3
        '
        Me.sensAbduct3.BackColor = System.Drawing.SystemColors.Control
        Me.sensAbduct3.FillPercentage = 0.75R
        Me.sensAbduct3.Finger = coRTex.SensorFeedback.Fingers.PINKY
        resources.ApplyResources(Me.sensAbduct3, "sensAbduct3")
        Me.sensAbduct3.Name = "sensAbduct3"
        Me.sensAbduct3.Selected = False
        Me.sensAbduct3.Sensor = coRTex.SensorFeedback.GloveSensors.ABDUCT
        Me.sensAbduct3.Style = coRTex.SensorFeedback.DisplayStyle.SLIDER
        '
        'sensAbduct2
        '
        Me.sensAbduct2.BackColor = System.Drawing.SystemColors.Control
        Me.sensAbduct2.FillPercentage = 0.75R
        Me.sensAbduct2.Finger = coRTex.SensorFeedback.Fingers.RING
        resources.ApplyResources(Me.sensAbduct2, "sensAbduct2")
        Me.sensAbduct2.Name = "sensAbduct2"
        Me.sensAbduct2.Selected = False
        Me.sensAbduct2.Sensor = coRTex.SensorFeedback.GloveSensors.ABDUCT
        Me.sensAbduct2.Style = coRTex.SensorFeedback.DisplayStyle.SLIDER
        '
        'rbtnShowRawValues
        '
        resources.ApplyResources(Me.rbtnShowRawValues, "rbtnShowRawValues")
        Me.rbtnShowRawValues.Checked = True
        Me.rbtnShowRawValues.Name = "rbtnShowRawValues"
        Me.rbtnShowRawValues.TabStop = True
        Me.rbtnShowRawValues.UseVisualStyleBackColor = True
        '
        'rbtnShowCalValues
        '
        resources.ApplyResources(Me.rbtnShowCalValues, "rbtnShowCalValues")
        Me.rbtnShowCalValues.Name = "rbtnShowCalValues"
        Me.rbtnShowCalValues.UseVisualStyleBackColor = True
        '
        'grpGloveSensor
        '
        resources.ApplyResources(Me.grpGloveSensor, "grpGloveSensor")
        Me.grpGloveSensor.Controls.Add(Me.GroupBox1)
        Me.grpGloveSensor.Controls.Add(Me.txtSensorValue)
        Me.grpGloveSensor.Controls.Add(lblGloveValue)
        Me.grpGloveSensor.Controls.Add(Me.cboGloveSensors)
        Me.grpGloveSensor.Controls.Add(lblCurrentGlove)
        Me.grpGloveSensor.Name = "grpGloveSensor"
        Me.grpGloveSensor.TabStop = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Line)
        Me.GroupBox1.Controls.Add(Me.cbManualOverride)
        Me.GroupBox1.Controls.Add(Me.btnClearCalMax)
        Me.GroupBox1.Controls.Add(Me.udSensorCalMin)
        Me.GroupBox1.Controls.Add(Me.btnClearCalMin)
        Me.GroupBox1.Controls.Add(Me.lblManCalMax)
        Me.GroupBox1.Controls.Add(Me.btnSetCalMax)
        Me.GroupBox1.Controls.Add(Me.udSensorCalMax)
        Me.GroupBox1.Controls.Add(Me.btnSetCalMin)
        Me.GroupBox1.Controls.Add(Me.lblManCalMin)
        Me.GroupBox1.ForeColor = System.Drawing.Color.Black
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'Line
        '
        Me.Line.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Line, "Line")
        Me.Line.Name = "Line"
        '
        'cbManualOverride
        '
        resources.ApplyResources(Me.cbManualOverride, "cbManualOverride")
        Me.cbManualOverride.Name = "cbManualOverride"
        Me.cbManualOverride.UseVisualStyleBackColor = True
        '
        'btnClearCalMax
        '
        resources.ApplyResources(Me.btnClearCalMax, "btnClearCalMax")
        Me.btnClearCalMax.Name = "btnClearCalMax"
        Me.btnClearCalMax.UseVisualStyleBackColor = True
        '
        'udSensorCalMin
        '
        resources.ApplyResources(Me.udSensorCalMin, "udSensorCalMin")
        Me.udSensorCalMin.BackColor = System.Drawing.SystemColors.Control
        Me.udSensorCalMin.DecimalPlaces = 0
        Me.udSensorCalMin.EnableButtons = False
        Me.udSensorCalMin.EnableSlider = True
        Me.udSensorCalMin.EnableVirtualSlider = False
        Me.udSensorCalMin.Maximum = 255.0R
        Me.udSensorCalMin.MinDigits = 1
        Me.udSensorCalMin.Minimum = 0R
        Me.udSensorCalMin.Name = "udSensorCalMin"
        Me.udSensorCalMin.StepSize = 1.0R
        Me.udSensorCalMin.Value = 0R
        '
        'btnClearCalMin
        '
        resources.ApplyResources(Me.btnClearCalMin, "btnClearCalMin")
        Me.btnClearCalMin.Name = "btnClearCalMin"
        Me.btnClearCalMin.UseVisualStyleBackColor = True
        '
        'lblManCalMax
        '
        resources.ApplyResources(Me.lblManCalMax, "lblManCalMax")
        Me.lblManCalMax.Name = "lblManCalMax"
        '
        'btnSetCalMax
        '
        resources.ApplyResources(Me.btnSetCalMax, "btnSetCalMax")
        Me.btnSetCalMax.Name = "btnSetCalMax"
        Me.btnSetCalMax.UseVisualStyleBackColor = True
        '
        'udSensorCalMax
        '
        resources.ApplyResources(Me.udSensorCalMax, "udSensorCalMax")
        Me.udSensorCalMax.BackColor = System.Drawing.SystemColors.Control
        Me.udSensorCalMax.DecimalPlaces = 0
        Me.udSensorCalMax.EnableButtons = False
        Me.udSensorCalMax.EnableSlider = True
        Me.udSensorCalMax.EnableVirtualSlider = False
        Me.udSensorCalMax.Maximum = 255.0R
        Me.udSensorCalMax.MinDigits = 1
        Me.udSensorCalMax.Minimum = 0R
        Me.udSensorCalMax.Name = "udSensorCalMax"
        Me.udSensorCalMax.StepSize = 1.0R
        Me.udSensorCalMax.Value = 0R
        '
        'btnSetCalMin
        '
        resources.ApplyResources(Me.btnSetCalMin, "btnSetCalMin")
        Me.btnSetCalMin.Name = "btnSetCalMin"
        Me.btnSetCalMin.UseVisualStyleBackColor = True
        '
        'txtSensorValue
        '
        Me.txtSensorValue.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.txtSensorValue, "txtSensorValue")
        Me.txtSensorValue.Name = "txtSensorValue"
        Me.txtSensorValue.ReadOnly = True
        '
        'cboGloveSensors
        '
        Me.cboGloveSensors.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboGloveSensors.FormattingEnabled = True
        resources.ApplyResources(Me.cboGloveSensors, "cboGloveSensors")
        Me.cboGloveSensors.Name = "cboGloveSensors"
        '
        'GloveDataTimer
        '
        Me.GloveDataTimer.Interval = 30
        '
        'btnLoadCal
        '
        resources.ApplyResources(Me.btnLoadCal, "btnLoadCal")
        Me.btnLoadCal.Name = "btnLoadCal"
        Me.btnLoadCal.UseVisualStyleBackColor = True
        '
        'diaLoadCal
        '
        Me.diaLoadCal.DefaultExt = """.mgc"""
        resources.ApplyResources(Me.diaLoadCal, "diaLoadCal")
        '
        'TextBoxCurGlove
        '
        resources.ApplyResources(Me.TextBoxCurGlove, "TextBoxCurGlove")
        Me.TextBoxCurGlove.Name = "TextBoxCurGlove"
        '
        'GloveCalibration
        '
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.TextBoxCurGlove)
        Me.Controls.Add(Me.btnLoadCal)
        Me.Controls.Add(lblCurGlove)
        Me.Controls.Add(Me.grpGloveSensor)
        Me.Controls.Add(Me.rbtnShowCalValues)
        Me.Controls.Add(Me.rbtnShowRawValues)
        Me.Controls.Add(Me.sensAbduct2)
        Me.Controls.Add(Me.sensAbduct3)
        Me.Controls.Add(Me.sensAbduct1)
        Me.Controls.Add(Me.sensAbduct0)
        Me.Controls.Add(Me.btnAbduct)
        Me.Controls.Add(Me.btnProx)
        Me.Controls.Add(Me.btmMiddle)
        Me.Controls.Add(lblPinky)
        Me.Controls.Add(lblRing)
        Me.Controls.Add(lblMiddle)
        Me.Controls.Add(lblIndex)
        Me.Controls.Add(lblThumb)
        Me.Controls.Add(Me.sensPinkyProx)
        Me.Controls.Add(Me.sensRingProx)
        Me.Controls.Add(Me.sensMiddleProx)
        Me.Controls.Add(Me.sensIndexProx)
        Me.Controls.Add(Me.sensThumbProx)
        Me.Controls.Add(Me.sensPinkyMid)
        Me.Controls.Add(Me.sensRingMid)
        Me.Controls.Add(Me.sensMiddleMid)
        Me.Controls.Add(Me.sensIndexMid)
        Me.Controls.Add(Me.sensThumbMid)
        Me.Controls.Add(Me.btnSaveCal)
        Me.Controls.Add(Me.grpCalSeq)
        Me.Controls.Add(Me.btnStartCal)
        Me.Controls.Add(MainLabel)
        Me.Controls.Add(Me.btnStopCal)
        Me.KeyPreview = True
        Me.Name = "GloveCalibration"
        Me.grpCalSeq.ResumeLayout(False)
        Me.grpGloveSensor.ResumeLayout(False)
        Me.grpGloveSensor.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Private WithEvents btnStartCal As System.Windows.Forms.Button
    Private WithEvents btnStopCal As System.Windows.Forms.Button
    Private WithEvents grpCalSeq As System.Windows.Forms.GroupBox
    Private WithEvents btnSaveCal As System.Windows.Forms.Button
    Private WithEvents diaSaveCal As System.Windows.Forms.SaveFileDialog
    Private WithEvents sensThumbMid As coRTex.SensorFeedback
    Private WithEvents sensIndexMid As coRTex.SensorFeedback
    Private WithEvents sensMiddleMid As coRTex.SensorFeedback
    Private WithEvents sensRingMid As coRTex.SensorFeedback
    Private WithEvents sensPinkyMid As coRTex.SensorFeedback
    Private WithEvents sensPinkyProx As coRTex.SensorFeedback
    Private WithEvents sensRingProx As coRTex.SensorFeedback
    Private WithEvents sensMiddleProx As coRTex.SensorFeedback
    Private WithEvents sensIndexProx As coRTex.SensorFeedback
    Private WithEvents sensThumbProx As coRTex.SensorFeedback
    Private WithEvents btmMiddle As System.Windows.Forms.Button
    Private WithEvents btnProx As System.Windows.Forms.Button
    Friend WithEvents btnCalSeq0 As System.Windows.Forms.Button
    Friend WithEvents btnCalSeq1 As System.Windows.Forms.Button
    Friend WithEvents btnCalSeq2 As System.Windows.Forms.Button
    Friend WithEvents btnCalSeq3 As System.Windows.Forms.Button
    Friend WithEvents btnCalSeq4 As System.Windows.Forms.Button
    Private WithEvents btnAbduct As System.Windows.Forms.Button
    Private WithEvents sensAbduct0 As coRTex.SensorFeedback
    Private WithEvents sensAbduct1 As coRTex.SensorFeedback
    Private WithEvents sensAbduct2 As coRTex.SensorFeedback
    Private WithEvents sensAbduct3 As coRTex.SensorFeedback
    Private WithEvents rbtnShowRawValues As System.Windows.Forms.RadioButton
    Private WithEvents rbtnShowCalValues As System.Windows.Forms.RadioButton
    Private WithEvents cboGloveSensors As System.Windows.Forms.ComboBox
    Private WithEvents txtSensorValue As System.Windows.Forms.TextBox
    Private WithEvents cbManualOverride As System.Windows.Forms.CheckBox
    Private WithEvents udSensorCalMax As coRTex.MyUpDown
    Private WithEvents udSensorCalMin As coRTex.MyUpDown
    Private WithEvents lblManCalMax As System.Windows.Forms.Label
    Private WithEvents btnClearCalMax As System.Windows.Forms.Button
    Private WithEvents btnClearCalMin As System.Windows.Forms.Button
    Private WithEvents btnSetCalMax As System.Windows.Forms.Button
    Private WithEvents btnSetCalMin As System.Windows.Forms.Button
    Private WithEvents grpGloveSensor As System.Windows.Forms.GroupBox
    Private WithEvents GloveDataTimer As System.Windows.Forms.Timer
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Private WithEvents Line As System.Windows.Forms.Panel
    Private WithEvents lblManCalMin As System.Windows.Forms.Label
    Private WithEvents btnLoadCal As System.Windows.Forms.Button
    Friend WithEvents diaLoadCal As System.Windows.Forms.OpenFileDialog
    Friend WithEvents TextBoxCurGlove As System.Windows.Forms.TextBox
End Class
