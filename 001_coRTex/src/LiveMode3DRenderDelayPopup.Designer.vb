<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LiveMode3DRenderDelayPopup
    Inherits coRTex.SmartForm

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(LiveMode3DRenderDelayPopup))
        Me.m_FrameDelay = New coRTex.MyUpDown()
        Me.m_cbFrameDelayEnabled = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'm_FrameDelay
        '
        resources.ApplyResources(Me.m_FrameDelay, "m_FrameDelay")
        Me.m_FrameDelay.BackColor = System.Drawing.SystemColors.Control
        Me.m_FrameDelay.DecimalPlaces = 0
        Me.m_FrameDelay.EnableButtons = True
        Me.m_FrameDelay.EnableSlider = True
        Me.m_FrameDelay.EnableVirtualSlider = False
        Me.m_FrameDelay.Maximum = 250.0R
        Me.m_FrameDelay.MinDigits = 1
        Me.m_FrameDelay.Minimum = 0.0R
        Me.m_FrameDelay.Name = "m_FrameDelay"
        Me.m_FrameDelay.StepSize = 1.0R
        Me.m_FrameDelay.TextBoxWidth = 54
        Me.m_FrameDelay.Value = 0.0R
        '
        'm_cbFrameDelayEnabled
        '
        resources.ApplyResources(Me.m_cbFrameDelayEnabled, "m_cbFrameDelayEnabled")
        Me.m_cbFrameDelayEnabled.Name = "m_cbFrameDelayEnabled"
        Me.m_cbFrameDelayEnabled.UseVisualStyleBackColor = True
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'LiveMode3DRenderDelayPopup
        '
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.m_FrameDelay)
        Me.Controls.Add(Me.m_cbFrameDelayEnabled)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "LiveMode3DRenderDelayPopup"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents m_FrameDelay As MyUpDown
    Private WithEvents m_cbFrameDelayEnabled As CheckBox
    Friend WithEvents Label1 As Label
End Class
