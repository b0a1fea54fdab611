<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CamTrakControl_DiagnosticSettings
    Inherits coRTex.LiveStreamControl_DiagnosticSettings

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

    'Required by the Control Designer
    Private components As System.ComponentModel.IContainer

    ' NOTE: The following procedure is required by the Component Designer
    ' It can be modified using the Component Designer.
    ' Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CamTrakControl_DiagnosticSettings))
        Me.m_grpCalibrationSettings = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.m_txt2dResidualYellow = New DevComponents.Editors.DoubleInput()
        Me.m_txt3dResidualRed = New DevComponents.Editors.DoubleInput()
        Me.m_txt2dResidualRed = New DevComponents.Editors.DoubleInput()
        Me.m_txt3dResidualYellow = New DevComponents.Editors.DoubleInput()
        Me.m_grpObjectTrackingSettings = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.m_txtMarkersNeeded = New DevComponents.Editors.DoubleInput()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.m_grpCamTrakObjectSettings = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.m_txtRotationTestLength = New DevComponents.Editors.IntegerInput()
        Me.m_txtRotationNoise = New DevComponents.Editors.DoubleInput()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.m_grpCalibrationSettings.SuspendLayout()
        CType(Me.m_txt2dResidualYellow, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.m_txt3dResidualRed, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.m_txt2dResidualRed, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.m_txt3dResidualYellow, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.m_grpObjectTrackingSettings.SuspendLayout()
        CType(Me.m_txtMarkersNeeded, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.m_grpCamTrakObjectSettings.SuspendLayout()
        CType(Me.m_txtRotationTestLength, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.m_txtRotationNoise, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'm_grpCalibrationSettings
        '
        Me.m_grpCalibrationSettings.CanvasColor = System.Drawing.SystemColors.Control
        Me.m_grpCalibrationSettings.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.m_grpCalibrationSettings.Controls.Add(Me.m_txt2dResidualYellow)
        Me.m_grpCalibrationSettings.Controls.Add(Me.m_txt3dResidualRed)
        Me.m_grpCalibrationSettings.Controls.Add(Me.m_txt2dResidualRed)
        Me.m_grpCalibrationSettings.Controls.Add(Me.m_txt3dResidualYellow)
        Me.m_grpCalibrationSettings.DisabledBackColor = System.Drawing.Color.Empty
        resources.ApplyResources(Me.m_grpCalibrationSettings, "m_grpCalibrationSettings")
        Me.m_grpCalibrationSettings.Name = "m_grpCalibrationSettings"
        '
        '
        '
        Me.m_grpCalibrationSettings.Style.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.m_grpCalibrationSettings.Style.BackColorGradientAngle = 90
        Me.m_grpCalibrationSettings.Style.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.m_grpCalibrationSettings.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.m_grpCalibrationSettings.Style.BorderBottomWidth = 1
        Me.m_grpCalibrationSettings.Style.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.m_grpCalibrationSettings.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.m_grpCalibrationSettings.Style.BorderLeftWidth = 1
        Me.m_grpCalibrationSettings.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.m_grpCalibrationSettings.Style.BorderRightWidth = 1
        Me.m_grpCalibrationSettings.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.m_grpCalibrationSettings.Style.BorderTopWidth = 1
        Me.m_grpCalibrationSettings.Style.CornerDiameter = 4
        Me.m_grpCalibrationSettings.Style.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        Me.m_grpCalibrationSettings.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.m_grpCalibrationSettings.Style.TextColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.m_grpCalibrationSettings.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        '
        '
        '
        Me.m_grpCalibrationSettings.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.m_grpCalibrationSettings.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.m_grpCalibrationSettings.Controls.SetChildIndex(Me.m_txt3dResidualYellow, 0)
        Me.m_grpCalibrationSettings.Controls.SetChildIndex(Me.m_txt2dResidualRed, 0)
        Me.m_grpCalibrationSettings.Controls.SetChildIndex(Me.m_txt3dResidualRed, 0)
        Me.m_grpCalibrationSettings.Controls.SetChildIndex(Me.m_txt2dResidualYellow, 0)
        '
        'm_txt2dResidualYellow
        '
        '
        '
        '
        Me.m_txt2dResidualYellow.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.m_txt2dResidualYellow.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.m_txt2dResidualYellow.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.m_txt2dResidualYellow.Increment = 0.1R
        resources.ApplyResources(Me.m_txt2dResidualYellow, "m_txt2dResidualYellow")
        Me.m_txt2dResidualYellow.Name = "m_txt2dResidualYellow"
        Me.m_txt2dResidualYellow.ShowUpDown = True
        Me.m_txt2dResidualYellow.Value = 0.5R
        '
        'm_txt3dResidualRed
        '
        '
        '
        '
        Me.m_txt3dResidualRed.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.m_txt3dResidualRed.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.m_txt3dResidualRed.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.m_txt3dResidualRed.Increment = 0.1R
        resources.ApplyResources(Me.m_txt3dResidualRed, "m_txt3dResidualRed")
        Me.m_txt3dResidualRed.MaxValue = 5.0R
        Me.m_txt3dResidualRed.MinValue = 0.5R
        Me.m_txt3dResidualRed.Name = "m_txt3dResidualRed"
        Me.m_txt3dResidualRed.ShowUpDown = True
        Me.m_txt3dResidualRed.Value = 1.75R
        '
        'm_txt2dResidualRed
        '
        '
        '
        '
        Me.m_txt2dResidualRed.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.m_txt2dResidualRed.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.m_txt2dResidualRed.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.m_txt2dResidualRed.Increment = 0.1R
        resources.ApplyResources(Me.m_txt2dResidualRed, "m_txt2dResidualRed")
        Me.m_txt2dResidualRed.Name = "m_txt2dResidualRed"
        Me.m_txt2dResidualRed.ShowUpDown = True
        Me.m_txt2dResidualRed.Value = 1.0R
        '
        'm_txt3dResidualYellow
        '
        '
        '
        '
        Me.m_txt3dResidualYellow.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.m_txt3dResidualYellow.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.m_txt3dResidualYellow.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.m_txt3dResidualYellow.Increment = 0.1R
        resources.ApplyResources(Me.m_txt3dResidualYellow, "m_txt3dResidualYellow")
        Me.m_txt3dResidualYellow.MaxValue = 5.0R
        Me.m_txt3dResidualYellow.MinValue = 0.5R
        Me.m_txt3dResidualYellow.Name = "m_txt3dResidualYellow"
        Me.m_txt3dResidualYellow.ShowUpDown = True
        Me.m_txt3dResidualYellow.Value = 1.0R
        '
        'm_grpObjectTrackingSettings
        '
        resources.ApplyResources(Me.m_grpObjectTrackingSettings, "m_grpObjectTrackingSettings")
        Me.m_grpObjectTrackingSettings.CanvasColor = System.Drawing.SystemColors.Control
        Me.m_grpObjectTrackingSettings.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.m_grpObjectTrackingSettings.Controls.Add(Me.m_txtMarkersNeeded)
        Me.m_grpObjectTrackingSettings.Controls.Add(Me.Label4)
        Me.m_grpObjectTrackingSettings.DisabledBackColor = System.Drawing.Color.Empty
        Me.m_grpObjectTrackingSettings.Name = "m_grpObjectTrackingSettings"
        '
        '
        '
        Me.m_grpObjectTrackingSettings.Style.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.m_grpObjectTrackingSettings.Style.BackColorGradientAngle = 90
        Me.m_grpObjectTrackingSettings.Style.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.m_grpObjectTrackingSettings.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.m_grpObjectTrackingSettings.Style.BorderBottomWidth = 1
        Me.m_grpObjectTrackingSettings.Style.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.m_grpObjectTrackingSettings.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.m_grpObjectTrackingSettings.Style.BorderLeftWidth = 1
        Me.m_grpObjectTrackingSettings.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.m_grpObjectTrackingSettings.Style.BorderRightWidth = 1
        Me.m_grpObjectTrackingSettings.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.m_grpObjectTrackingSettings.Style.BorderTopWidth = 1
        Me.m_grpObjectTrackingSettings.Style.CornerDiameter = 4
        Me.m_grpObjectTrackingSettings.Style.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        Me.m_grpObjectTrackingSettings.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.m_grpObjectTrackingSettings.Style.TextColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.m_grpObjectTrackingSettings.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        '
        '
        '
        Me.m_grpObjectTrackingSettings.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.m_grpObjectTrackingSettings.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'm_txtMarkersNeeded
        '
        '
        '
        '
        Me.m_txtMarkersNeeded.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.m_txtMarkersNeeded.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.m_txtMarkersNeeded.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.m_txtMarkersNeeded.Increment = 1.0R
        resources.ApplyResources(Me.m_txtMarkersNeeded, "m_txtMarkersNeeded")
        Me.m_txtMarkersNeeded.MaxValue = 100.0R
        Me.m_txtMarkersNeeded.MinValue = 10.0R
        Me.m_txtMarkersNeeded.Name = "m_txtMarkersNeeded"
        Me.m_txtMarkersNeeded.ShowUpDown = True
        Me.m_txtMarkersNeeded.Value = 70.0R
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Name = "Label4"
        '
        'm_grpCamTrakObjectSettings
        '
        resources.ApplyResources(Me.m_grpCamTrakObjectSettings, "m_grpCamTrakObjectSettings")
        Me.m_grpCamTrakObjectSettings.CanvasColor = System.Drawing.SystemColors.Control
        Me.m_grpCamTrakObjectSettings.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.m_grpCamTrakObjectSettings.Controls.Add(Me.Label8)
        Me.m_grpCamTrakObjectSettings.Controls.Add(Me.m_txtRotationTestLength)
        Me.m_grpCamTrakObjectSettings.Controls.Add(Me.m_txtRotationNoise)
        Me.m_grpCamTrakObjectSettings.Controls.Add(Me.Label5)
        Me.m_grpCamTrakObjectSettings.DisabledBackColor = System.Drawing.Color.Empty
        Me.m_grpCamTrakObjectSettings.Name = "m_grpCamTrakObjectSettings"
        '
        '
        '
        Me.m_grpCamTrakObjectSettings.Style.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.m_grpCamTrakObjectSettings.Style.BackColorGradientAngle = 90
        Me.m_grpCamTrakObjectSettings.Style.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.m_grpCamTrakObjectSettings.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.m_grpCamTrakObjectSettings.Style.BorderBottomWidth = 1
        Me.m_grpCamTrakObjectSettings.Style.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.m_grpCamTrakObjectSettings.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.m_grpCamTrakObjectSettings.Style.BorderLeftWidth = 1
        Me.m_grpCamTrakObjectSettings.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.m_grpCamTrakObjectSettings.Style.BorderRightWidth = 1
        Me.m_grpCamTrakObjectSettings.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.m_grpCamTrakObjectSettings.Style.BorderTopWidth = 1
        Me.m_grpCamTrakObjectSettings.Style.CornerDiameter = 4
        Me.m_grpCamTrakObjectSettings.Style.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        Me.m_grpCamTrakObjectSettings.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.m_grpCamTrakObjectSettings.Style.TextColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.m_grpCamTrakObjectSettings.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        '
        '
        '
        Me.m_grpCamTrakObjectSettings.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.m_grpCamTrakObjectSettings.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Name = "Label8"
        '
        'm_txtRotationTestLength
        '
        '
        '
        '
        Me.m_txtRotationTestLength.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.m_txtRotationTestLength.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.m_txtRotationTestLength.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.m_txtRotationTestLength.Increment = 250
        resources.ApplyResources(Me.m_txtRotationTestLength, "m_txtRotationTestLength")
        Me.m_txtRotationTestLength.Name = "m_txtRotationTestLength"
        Me.m_txtRotationTestLength.ShowUpDown = True
        Me.m_txtRotationTestLength.Value = 5000
        '
        'm_txtRotationNoise
        '
        '
        '
        '
        Me.m_txtRotationNoise.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.m_txtRotationNoise.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.m_txtRotationNoise.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.m_txtRotationNoise.Increment = 0.01R
        resources.ApplyResources(Me.m_txtRotationNoise, "m_txtRotationNoise")
        Me.m_txtRotationNoise.Name = "m_txtRotationNoise"
        Me.m_txtRotationNoise.ShowUpDown = True
        Me.m_txtRotationNoise.Value = 0.01R
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Name = "Label5"
        '
        'CamTrakControl_DiagnosticSettings
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.m_grpObjectTrackingSettings)
        Me.Controls.Add(Me.m_grpCamTrakObjectSettings)
        Me.Name = "CamTrakControl_DiagnosticSettings"
        Me.m_grpCalibrationSettings.ResumeLayout(False)
        Me.m_grpCalibrationSettings.PerformLayout()
        CType(Me.m_txt2dResidualYellow, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.m_txt3dResidualRed, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.m_txt2dResidualRed, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.m_txt3dResidualYellow, System.ComponentModel.ISupportInitialize).EndInit()
        Me.m_grpObjectTrackingSettings.ResumeLayout(False)
        Me.m_grpObjectTrackingSettings.PerformLayout()
        CType(Me.m_txtMarkersNeeded, System.ComponentModel.ISupportInitialize).EndInit()
        Me.m_grpCamTrakObjectSettings.ResumeLayout(False)
        Me.m_grpCamTrakObjectSettings.PerformLayout()
        CType(Me.m_txtRotationTestLength, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.m_txtRotationNoise, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents m_grpObjectTrackingSettings As DevComponents.DotNetBar.Controls.GroupPanel
    Private WithEvents m_txtMarkersNeeded As DevComponents.Editors.DoubleInput
    Private WithEvents Label4 As System.Windows.Forms.Label
    Private WithEvents m_grpCamTrakObjectSettings As DevComponents.DotNetBar.Controls.GroupPanel
    Private WithEvents Label8 As System.Windows.Forms.Label
    Private WithEvents m_txtRotationTestLength As DevComponents.Editors.IntegerInput
    Private WithEvents m_txtRotationNoise As DevComponents.Editors.DoubleInput
    Private WithEvents Label5 As System.Windows.Forms.Label
    Private WithEvents m_grpCalibrationSettings As DevComponents.DotNetBar.Controls.GroupPanel
    Private WithEvents m_txt2dResidualYellow As DevComponents.Editors.DoubleInput
    Private WithEvents m_txt3dResidualRed As DevComponents.Editors.DoubleInput
    Private WithEvents m_txt2dResidualRed As DevComponents.Editors.DoubleInput
    Private WithEvents m_txt3dResidualYellow As DevComponents.Editors.DoubleInput
End Class
