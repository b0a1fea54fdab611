<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EventGraphsPopup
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(EventGraphsPopup))
        Me.End_SnapTo = New System.Windows.Forms.Button()
        Me.EventsGraph = New System.Windows.Forms.Panel()
        Me.btnAddTemplate = New System.Windows.Forms.Button()
        Me.Refresh_Btn = New System.Windows.Forms.Button()
        Me.AutoDiscover_Btn = New System.Windows.Forms.Button()
        Me.lblLow = New System.Windows.Forms.Label()
        Me.lblHigh = New System.Windows.Forms.Label()
        Me.btnClearAll = New System.Windows.Forms.Button()
        Me.FrameUpDown = New coRTex.MyUpDown()
        Me.btnRemove = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblType = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblName = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnEditor = New System.Windows.Forms.Button()
        Me.Summary_Btn = New System.Windows.Forms.Button()
        Me.EventsGraph.SuspendLayout()
        Me.SuspendLayout()
        '
        'End_SnapTo
        '
        resources.ApplyResources(Me.End_SnapTo, "End_SnapTo")
        Me.End_SnapTo.BackColor = System.Drawing.Color.Transparent
        Me.End_SnapTo.Name = "End_SnapTo"
        Me.End_SnapTo.UseVisualStyleBackColor = False
        '
        'EventsGraph
        '
        resources.ApplyResources(Me.EventsGraph, "EventsGraph")
        Me.EventsGraph.BackColor = System.Drawing.Color.White
        Me.EventsGraph.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.EventsGraph.Controls.Add(Me.btnAddTemplate)
        Me.EventsGraph.Name = "EventsGraph"
        '
        'btnAddTemplate
        '
        resources.ApplyResources(Me.btnAddTemplate, "btnAddTemplate")
        Me.btnAddTemplate.Image = My.Resources.SB_New
        Me.btnAddTemplate.Name = "btnAddTemplate"
        Me.btnAddTemplate.UseVisualStyleBackColor = True
        '
        'Refresh_Btn
        '
        resources.ApplyResources(Me.Refresh_Btn, "Refresh_Btn")
        Me.Refresh_Btn.BackColor = System.Drawing.Color.Transparent
        Me.Refresh_Btn.Name = "Refresh_Btn"
        Me.Refresh_Btn.UseVisualStyleBackColor = False
        '
        'AutoDiscover_Btn
        '
        resources.ApplyResources(Me.AutoDiscover_Btn, "AutoDiscover_Btn")
        Me.AutoDiscover_Btn.BackColor = System.Drawing.Color.Transparent
        Me.AutoDiscover_Btn.Name = "AutoDiscover_Btn"
        Me.AutoDiscover_Btn.UseVisualStyleBackColor = False
        '
        'lblLow
        '
        resources.ApplyResources(Me.lblLow, "lblLow")
        Me.lblLow.BackColor = System.Drawing.Color.Transparent
        Me.lblLow.Name = "lblLow"
        '
        'lblHigh
        '
        resources.ApplyResources(Me.lblHigh, "lblHigh")
        Me.lblHigh.BackColor = System.Drawing.Color.Transparent
        Me.lblHigh.Name = "lblHigh"
        '
        'btnClearAll
        '
        resources.ApplyResources(Me.btnClearAll, "btnClearAll")
        Me.btnClearAll.BackColor = System.Drawing.Color.Transparent
        Me.btnClearAll.Name = "btnClearAll"
        Me.btnClearAll.UseVisualStyleBackColor = False
        '
        'FrameUpDown
        '
        Me.FrameUpDown.BackColor = System.Drawing.SystemColors.Control
        Me.FrameUpDown.DecimalPlaces = 0
        Me.FrameUpDown.EnableButtons = True
        Me.FrameUpDown.EnableSlider = False
        Me.FrameUpDown.EnableVirtualSlider = False
        resources.ApplyResources(Me.FrameUpDown, "FrameUpDown")
        Me.FrameUpDown.Maximum = 100000.0R
        Me.FrameUpDown.MinDigits = 1
        Me.FrameUpDown.Minimum = 0.0R
        Me.FrameUpDown.Name = "FrameUpDown"
        Me.FrameUpDown.StepSize = 1.0R
        Me.FrameUpDown.TextBoxWidth = 47
        Me.FrameUpDown.Value = 0.0R
        '
        'btnRemove
        '
        Me.btnRemove.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.btnRemove, "btnRemove")
        Me.btnRemove.Image = My.Resources.SB_Remove
        Me.btnRemove.Name = "btnRemove"
        Me.btnRemove.UseVisualStyleBackColor = False
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Name = "Label2"
        '
        'lblType
        '
        resources.ApplyResources(Me.lblType, "lblType")
        Me.lblType.BackColor = System.Drawing.Color.Transparent
        Me.lblType.Name = "lblType"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Name = "Label4"
        '
        'lblName
        '
        resources.ApplyResources(Me.lblName, "lblName")
        Me.lblName.BackColor = System.Drawing.Color.Transparent
        Me.lblName.Name = "lblName"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Name = "Label1"
        '
        'btnEditor
        '
        resources.ApplyResources(Me.btnEditor, "btnEditor")
        Me.btnEditor.BackColor = System.Drawing.Color.Transparent
        Me.btnEditor.Name = "btnEditor"
        Me.btnEditor.UseVisualStyleBackColor = False
        '
        'Summary_Btn
        '
        resources.ApplyResources(Me.Summary_Btn, "Summary_Btn")
        Me.Summary_Btn.BackColor = System.Drawing.Color.Transparent
        Me.Summary_Btn.Name = "Summary_Btn"
        Me.Summary_Btn.UseVisualStyleBackColor = False
        '
        'EventGraphsPopup
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Summary_Btn)
        Me.Controls.Add(Me.btnEditor)
        Me.Controls.Add(Me.lblType)
        Me.Controls.Add(Me.lblName)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnRemove)
        Me.Controls.Add(Me.btnClearAll)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.FrameUpDown)
        Me.Controls.Add(Me.AutoDiscover_Btn)
        Me.Controls.Add(Me.lblHigh)
        Me.Controls.Add(Me.lblLow)
        Me.Controls.Add(Me.End_SnapTo)
        Me.Controls.Add(Me.Refresh_Btn)
        Me.Controls.Add(Me.EventsGraph)
        Me.DoubleBuffered = True
        Me.HelpButton = True
        Me.HelpFile = "EventTimeLinePopup"
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "EventGraphsPopup"
        Me.EventsGraph.ResumeLayout(False)
        Me.EventsGraph.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents lblLow As System.Windows.Forms.Label
    Private WithEvents lblHigh As System.Windows.Forms.Label
    Private WithEvents btnClearAll As System.Windows.Forms.Button
    Private WithEvents btnAddTemplate As System.Windows.Forms.Button
    Private WithEvents btnRemove As System.Windows.Forms.Button
    Private WithEvents End_SnapTo As System.Windows.Forms.Button
    Private WithEvents EventsGraph As System.Windows.Forms.Panel
    Private WithEvents FrameUpDown As coRTex.MyUpDown
    Private WithEvents Refresh_Btn As System.Windows.Forms.Button
    Private WithEvents AutoDiscover_Btn As System.Windows.Forms.Button
    Private WithEvents Label2 As System.Windows.Forms.Label
    Private WithEvents lblType As System.Windows.Forms.Label
    Private WithEvents Label4 As System.Windows.Forms.Label
    Private WithEvents lblName As System.Windows.Forms.Label
    Private WithEvents Label1 As System.Windows.Forms.Label
    Private WithEvents btnEditor As System.Windows.Forms.Button
    Private WithEvents Summary_Btn As System.Windows.Forms.Button
End Class
