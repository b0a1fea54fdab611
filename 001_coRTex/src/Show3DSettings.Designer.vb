<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Show3DSettings
    Inherits MyUserControl

    'UserControl overrides dispose to clean up the component list.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Show3DSettings))
        Me.TrajLenGB = New System.Windows.Forms.GroupBox()
        Me.gbButterflying = New System.Windows.Forms.GroupBox()
        Me.udButterflyForcesInterval = New MyUpDown()
        Me.udButterflySegmentsInterval = New MyUpDown()
        Me.udButterflyLinksInterval = New MyUpDown()
        Me.udButterflyMarkersInterval = New MyUpDown()
        Me.cbButterflyMarkers = New System.Windows.Forms.CheckBox()
        Me.cbButterflyLinks = New System.Windows.Forms.CheckBox()
        Me.cbButterflyForces = New System.Windows.Forms.CheckBox()
        Me.cbButterflySegments = New System.Windows.Forms.CheckBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TrajAfterUpDown = New MyUpDown()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TrajBeforeUpDown = New MyUpDown()
        Me.cbShowLatency = New System.Windows.Forms.CheckBox()
        Me.cbRigidObjects = New System.Windows.Forms.CheckBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.udFarClip = New MyUpDown()
        Me.udNearClip = New MyUpDown()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.rbCorrectVideo = New System.Windows.Forms.RadioButton()
        Me.rbDistortGraphics = New System.Windows.Forms.RadioButton()
        Me.rbNoDistortion = New System.Windows.Forms.RadioButton()
        Me.TrajLenGB.SuspendLayout()
        Me.gbButterflying.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'TrajLenGB
        '
        resources.ApplyResources(Me.TrajLenGB, "TrajLenGB")
        Me.TrajLenGB.BackColor = System.Drawing.Color.Transparent
        Me.TrajLenGB.Controls.Add(Me.gbButterflying)
        Me.TrajLenGB.Controls.Add(Me.Label2)
        Me.TrajLenGB.Controls.Add(Me.TrajAfterUpDown)
        Me.TrajLenGB.Controls.Add(Me.Label1)
        Me.TrajLenGB.Controls.Add(Me.TrajBeforeUpDown)
        Me.TrajLenGB.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TrajLenGB.Name = "TrajLenGB"
        Me.TrajLenGB.TabStop = False
        '
        'gbButterflying
        '
        resources.ApplyResources(Me.gbButterflying, "gbButterflying")
        Me.gbButterflying.Controls.Add(Me.udButterflyForcesInterval)
        Me.gbButterflying.Controls.Add(Me.udButterflySegmentsInterval)
        Me.gbButterflying.Controls.Add(Me.udButterflyLinksInterval)
        Me.gbButterflying.Controls.Add(Me.udButterflyMarkersInterval)
        Me.gbButterflying.Controls.Add(Me.cbButterflyMarkers)
        Me.gbButterflying.Controls.Add(Me.cbButterflyLinks)
        Me.gbButterflying.Controls.Add(Me.cbButterflyForces)
        Me.gbButterflying.Controls.Add(Me.cbButterflySegments)
        Me.gbButterflying.Name = "gbButterflying"
        Me.gbButterflying.TabStop = False
        '
        'udButterflyForcesInterval
        '
        resources.ApplyResources(Me.udButterflyForcesInterval, "udButterflyForcesInterval")
        Me.udButterflyForcesInterval.BackColor = System.Drawing.SystemColors.Control
        Me.udButterflyForcesInterval.DecimalPlaces = 0
        Me.udButterflyForcesInterval.EnableButtons = True
        Me.udButterflyForcesInterval.EnableSlider = True
        Me.udButterflyForcesInterval.EnableVirtualSlider = False
        Me.udButterflyForcesInterval.Maximum = 200.0R
        Me.udButterflyForcesInterval.MinDigits = 1
        Me.udButterflyForcesInterval.Minimum = 1.0R
        Me.udButterflyForcesInterval.Name = "udButterflyForcesInterval"
        Me.udButterflyForcesInterval.StepSize = 1.0R
        Me.udButterflyForcesInterval.TextBoxWidth = 54
        Me.udButterflyForcesInterval.Value = 25.0R
        '
        'udButterflySegmentsInterval
        '
        resources.ApplyResources(Me.udButterflySegmentsInterval, "udButterflySegmentsInterval")
        Me.udButterflySegmentsInterval.BackColor = System.Drawing.SystemColors.Control
        Me.udButterflySegmentsInterval.DecimalPlaces = 0
        Me.udButterflySegmentsInterval.EnableButtons = True
        Me.udButterflySegmentsInterval.EnableSlider = True
        Me.udButterflySegmentsInterval.EnableVirtualSlider = False
        Me.udButterflySegmentsInterval.Maximum = 200.0R
        Me.udButterflySegmentsInterval.MinDigits = 1
        Me.udButterflySegmentsInterval.Minimum = 1.0R
        Me.udButterflySegmentsInterval.Name = "udButterflySegmentsInterval"
        Me.udButterflySegmentsInterval.StepSize = 1.0R
        Me.udButterflySegmentsInterval.TextBoxWidth = 54
        Me.udButterflySegmentsInterval.Value = 25.0R
        '
        'udButterflyLinksInterval
        '
        resources.ApplyResources(Me.udButterflyLinksInterval, "udButterflyLinksInterval")
        Me.udButterflyLinksInterval.BackColor = System.Drawing.SystemColors.Control
        Me.udButterflyLinksInterval.DecimalPlaces = 0
        Me.udButterflyLinksInterval.EnableButtons = True
        Me.udButterflyLinksInterval.EnableSlider = True
        Me.udButterflyLinksInterval.EnableVirtualSlider = False
        Me.udButterflyLinksInterval.Maximum = 200.0R
        Me.udButterflyLinksInterval.MinDigits = 1
        Me.udButterflyLinksInterval.Minimum = 1.0R
        Me.udButterflyLinksInterval.Name = "udButterflyLinksInterval"
        Me.udButterflyLinksInterval.StepSize = 1.0R
        Me.udButterflyLinksInterval.TextBoxWidth = 54
        Me.udButterflyLinksInterval.Value = 25.0R
        '
        'udButterflyMarkersInterval
        '
        resources.ApplyResources(Me.udButterflyMarkersInterval, "udButterflyMarkersInterval")
        Me.udButterflyMarkersInterval.BackColor = System.Drawing.SystemColors.Control
        Me.udButterflyMarkersInterval.DecimalPlaces = 0
        Me.udButterflyMarkersInterval.EnableButtons = True
        Me.udButterflyMarkersInterval.EnableSlider = True
        Me.udButterflyMarkersInterval.EnableVirtualSlider = False
        Me.udButterflyMarkersInterval.Maximum = 200.0R
        Me.udButterflyMarkersInterval.MinDigits = 1
        Me.udButterflyMarkersInterval.Minimum = 1.0R
        Me.udButterflyMarkersInterval.Name = "udButterflyMarkersInterval"
        Me.udButterflyMarkersInterval.StepSize = 1.0R
        Me.udButterflyMarkersInterval.TextBoxWidth = 54
        Me.udButterflyMarkersInterval.Value = 25.0R
        '
        'cbButterflyMarkers
        '
        resources.ApplyResources(Me.cbButterflyMarkers, "cbButterflyMarkers")
        Me.cbButterflyMarkers.Name = "cbButterflyMarkers"
        Me.cbButterflyMarkers.UseVisualStyleBackColor = True
        '
        'cbButterflyLinks
        '
        resources.ApplyResources(Me.cbButterflyLinks, "cbButterflyLinks")
        Me.cbButterflyLinks.Name = "cbButterflyLinks"
        Me.cbButterflyLinks.UseVisualStyleBackColor = True
        '
        'cbButterflyForces
        '
        resources.ApplyResources(Me.cbButterflyForces, "cbButterflyForces")
        Me.cbButterflyForces.Name = "cbButterflyForces"
        Me.cbButterflyForces.UseVisualStyleBackColor = True
        '
        'cbButterflySegments
        '
        resources.ApplyResources(Me.cbButterflySegments, "cbButterflySegments")
        Me.cbButterflySegments.Name = "cbButterflySegments"
        Me.cbButterflySegments.UseVisualStyleBackColor = True
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Name = "Label2"
        '
        'TrajAfterUpDown
        '
        resources.ApplyResources(Me.TrajAfterUpDown, "TrajAfterUpDown")
        Me.TrajAfterUpDown.BackColor = System.Drawing.SystemColors.Control
        Me.TrajAfterUpDown.DecimalPlaces = 0
        Me.TrajAfterUpDown.EnableButtons = True
        Me.TrajAfterUpDown.EnableSlider = True
        Me.TrajAfterUpDown.EnableVirtualSlider = False
        Me.TrajAfterUpDown.Maximum = 5000.0R
        Me.TrajAfterUpDown.MinDigits = 1
        Me.TrajAfterUpDown.Minimum = 0R
        Me.TrajAfterUpDown.Name = "TrajAfterUpDown"
        Me.TrajAfterUpDown.StepSize = 1.0R
        Me.TrajAfterUpDown.TextBoxWidth = 54
        Me.TrajAfterUpDown.Value = 25.0R
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Name = "Label1"
        '
        'TrajBeforeUpDown
        '
        resources.ApplyResources(Me.TrajBeforeUpDown, "TrajBeforeUpDown")
        Me.TrajBeforeUpDown.BackColor = System.Drawing.SystemColors.Control
        Me.TrajBeforeUpDown.DecimalPlaces = 0
        Me.TrajBeforeUpDown.EnableButtons = True
        Me.TrajBeforeUpDown.EnableSlider = True
        Me.TrajBeforeUpDown.EnableVirtualSlider = False
        Me.TrajBeforeUpDown.Maximum = 5000.0R
        Me.TrajBeforeUpDown.MinDigits = 1
        Me.TrajBeforeUpDown.Minimum = 0R
        Me.TrajBeforeUpDown.Name = "TrajBeforeUpDown"
        Me.TrajBeforeUpDown.StepSize = 1.0R
        Me.TrajBeforeUpDown.TextBoxWidth = 54
        Me.TrajBeforeUpDown.Value = 25.0R
        '
        'cbShowLatency
        '
        resources.ApplyResources(Me.cbShowLatency, "cbShowLatency")
        Me.cbShowLatency.BackColor = System.Drawing.Color.Transparent
        Me.cbShowLatency.Name = "cbShowLatency"
        Me.cbShowLatency.UseVisualStyleBackColor = False
        '
        'cbRigidObjects
        '
        resources.ApplyResources(Me.cbRigidObjects, "cbRigidObjects")
        Me.cbRigidObjects.BackColor = System.Drawing.Color.Transparent
        Me.cbRigidObjects.Name = "cbRigidObjects"
        Me.cbRigidObjects.UseVisualStyleBackColor = False
        '
        'GroupBox1
        '
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.udFarClip)
        Me.GroupBox1.Controls.Add(Me.udNearClip)
        Me.GroupBox1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Name = "Label6"
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.Name = "Label7"
        '
        'udFarClip
        '
        resources.ApplyResources(Me.udFarClip, "udFarClip")
        Me.udFarClip.BackColor = System.Drawing.SystemColors.Control
        Me.udFarClip.DecimalPlaces = 0
        Me.udFarClip.EnableButtons = True
        Me.udFarClip.EnableSlider = True
        Me.udFarClip.EnableVirtualSlider = False
        Me.udFarClip.Maximum = 1000000.0R
        Me.udFarClip.MinDigits = 1
        Me.udFarClip.Minimum = 1.0R
        Me.udFarClip.Name = "udFarClip"
        Me.udFarClip.StepSize = 1.0R
        Me.udFarClip.TextBoxWidth = 54
        Me.udFarClip.Value = 1.0R
        '
        'udNearClip
        '
        resources.ApplyResources(Me.udNearClip, "udNearClip")
        Me.udNearClip.BackColor = System.Drawing.SystemColors.Control
        Me.udNearClip.DecimalPlaces = 0
        Me.udNearClip.EnableButtons = True
        Me.udNearClip.EnableSlider = True
        Me.udNearClip.EnableVirtualSlider = False
        Me.udNearClip.Maximum = 1000.0R
        Me.udNearClip.MinDigits = 1
        Me.udNearClip.Minimum = 1.0R
        Me.udNearClip.Name = "udNearClip"
        Me.udNearClip.StepSize = 1.0R
        Me.udNearClip.TextBoxWidth = 54
        Me.udNearClip.Value = 1.0R
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.rbCorrectVideo)
        Me.GroupBox2.Controls.Add(Me.rbDistortGraphics)
        Me.GroupBox2.Controls.Add(Me.rbNoDistortion)
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'rbCorrectVideo
        '
        resources.ApplyResources(Me.rbCorrectVideo, "rbCorrectVideo")
        Me.rbCorrectVideo.Name = "rbCorrectVideo"
        Me.rbCorrectVideo.TabStop = True
        Me.rbCorrectVideo.UseVisualStyleBackColor = True
        '
        'rbDistortGraphics
        '
        resources.ApplyResources(Me.rbDistortGraphics, "rbDistortGraphics")
        Me.rbDistortGraphics.Name = "rbDistortGraphics"
        Me.rbDistortGraphics.TabStop = True
        Me.rbDistortGraphics.UseVisualStyleBackColor = True
        '
        'rbNoDistortion
        '
        resources.ApplyResources(Me.rbNoDistortion, "rbNoDistortion")
        Me.rbNoDistortion.Name = "rbNoDistortion"
        Me.rbNoDistortion.TabStop = True
        Me.rbNoDistortion.UseVisualStyleBackColor = True
        '
        'Show3DSettings
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.cbRigidObjects)
        Me.Controls.Add(Me.cbShowLatency)
        Me.Controls.Add(Me.TrajLenGB)
        Me.DoubleBuffered = True
        Me.Name = "Show3DSettings"
        Me.TrajLenGB.ResumeLayout(False)
        Me.TrajLenGB.PerformLayout()
        Me.gbButterflying.ResumeLayout(False)
        Me.gbButterflying.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Private WithEvents TrajLenGB As GroupBox
    Private WithEvents TrajBeforeUpDown As MyUpDown
    Private WithEvents Label2 As Label
    Private WithEvents TrajAfterUpDown As MyUpDown
    Private WithEvents Label1 As Label
    Private WithEvents gbButterflying As GroupBox
    Private WithEvents cbButterflyForces As CheckBox
    Private WithEvents cbButterflySegments As CheckBox
    Private WithEvents cbButterflyLinks As CheckBox
    Private WithEvents cbButterflyMarkers As CheckBox
    Private WithEvents udButterflyMarkersInterval As MyUpDown
    Private WithEvents udButterflyForcesInterval As MyUpDown
    Private WithEvents udButterflySegmentsInterval As MyUpDown
    Private WithEvents udButterflyLinksInterval As MyUpDown
    Friend WithEvents cbShowLatency As CheckBox
    Friend WithEvents cbRigidObjects As CheckBox
    Private WithEvents GroupBox1 As GroupBox
    Private WithEvents Label6 As Label
    Private WithEvents Label7 As Label
    Private WithEvents udFarClip As MyUpDown
    Private WithEvents udNearClip As MyUpDown
    Private WithEvents GroupBox2 As GroupBox
    Private WithEvents rbCorrectVideo As RadioButton
    Private WithEvents rbDistortGraphics As RadioButton
    Private WithEvents rbNoDistortion As RadioButton
End Class
