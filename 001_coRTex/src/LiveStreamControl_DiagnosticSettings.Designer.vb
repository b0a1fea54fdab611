<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LiveStreamControl_DiagnosticSettings
    Inherits System.Windows.Forms.UserControl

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(LiveStreamControl_DiagnosticSettings))
        Me.m_grpCalibrationSettings = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.m_txt2dResidualYellow = New DevComponents.Editors.DoubleInput()
        Me.m_txt3dResidualRed = New DevComponents.Editors.DoubleInput()
        Me.m_txt2dResidualRed = New DevComponents.Editors.DoubleInput()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.m_txt3dResidualYellow = New DevComponents.Editors.DoubleInput()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.m_grpCalibrationSettings.SuspendLayout()
        CType(Me.m_txt2dResidualYellow, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.m_txt3dResidualRed, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.m_txt2dResidualRed, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.m_txt3dResidualYellow, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'm_grpCalibrationSettings
        '
        Me.m_grpCalibrationSettings.CanvasColor = System.Drawing.SystemColors.Control
        Me.m_grpCalibrationSettings.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.m_grpCalibrationSettings.Controls.Add(Me.m_txt2dResidualYellow)
        Me.m_grpCalibrationSettings.Controls.Add(Me.m_txt3dResidualRed)
        Me.m_grpCalibrationSettings.Controls.Add(Me.m_txt2dResidualRed)
        Me.m_grpCalibrationSettings.Controls.Add(Me.Label7)
        Me.m_grpCalibrationSettings.Controls.Add(Me.m_txt3dResidualYellow)
        Me.m_grpCalibrationSettings.Controls.Add(Me.Label6)
        Me.m_grpCalibrationSettings.Controls.Add(Me.Label2)
        Me.m_grpCalibrationSettings.Controls.Add(Me.Label3)
        Me.m_grpCalibrationSettings.DisabledBackColor = System.Drawing.Color.Empty
        resources.ApplyResources(Me.m_grpCalibrationSettings, "m_grpCalibrationSettings")
        Me.m_grpCalibrationSettings.Name = "m_grpCalibrationSettings"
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
        Me.m_grpCalibrationSettings.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.m_grpCalibrationSettings.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'm_txt2dResidualYellow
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
        Me.m_txt2dResidualRed.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.m_txt2dResidualRed.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.m_txt2dResidualRed.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.m_txt2dResidualRed.Increment = 0.1R
        resources.ApplyResources(Me.m_txt2dResidualRed, "m_txt2dResidualRed")
        Me.m_txt2dResidualRed.Name = "m_txt2dResidualRed"
        Me.m_txt2dResidualRed.ShowUpDown = True
        Me.m_txt2dResidualRed.Value = 1.0R
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Name = "Label7"
        '
        'm_txt3dResidualYellow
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
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Name = "Label6"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Name = "Label2"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Name = "Label3"
        '
        'LiveStreamControl_DiagnosticSettings
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.m_grpCalibrationSettings)
        Me.Name = "LiveStreamControl_DiagnosticSettings"
        Me.m_grpCalibrationSettings.ResumeLayout(False)
        Me.m_grpCalibrationSettings.PerformLayout()
        CType(Me.m_txt2dResidualYellow, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.m_txt3dResidualRed, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.m_txt2dResidualRed, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.m_txt3dResidualYellow, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Private WithEvents m_grpCalibrationSettings As DevComponents.DotNetBar.Controls.GroupPanel
    Private WithEvents m_txt2dResidualYellow As DevComponents.Editors.DoubleInput
    Private WithEvents m_txt3dResidualRed As DevComponents.Editors.DoubleInput
    Private WithEvents m_txt2dResidualRed As DevComponents.Editors.DoubleInput
    Private WithEvents Label7 As System.Windows.Forms.Label
    Private WithEvents m_txt3dResidualYellow As DevComponents.Editors.DoubleInput
    Private WithEvents Label6 As System.Windows.Forms.Label
    Private WithEvents Label2 As System.Windows.Forms.Label
    Private WithEvents Label3 As System.Windows.Forms.Label

End Class
