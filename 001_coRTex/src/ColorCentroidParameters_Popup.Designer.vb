<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ColorCentroidParameters_Popup
    Inherits SmartForm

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ColorCentroidParameters_Popup))
        Me.Thresholds_GroupBox = New System.Windows.Forms.GroupBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.MaxSaturation_TB = New coRTex.MyTextEdit()
        Me.IncludeWhitePixels_CB = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.MinWhiteRGB_TB = New coRTex.MyTextEdit()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.MinHue_TB = New coRTex.MyTextEdit()
        Me.MinVal_lbl = New System.Windows.Forms.Label()
        Me.MinSat_lbl = New System.Windows.Forms.Label()
        Me.MinValue_TB = New coRTex.MyTextEdit()
        Me.MinSaturation_TB = New coRTex.MyTextEdit()
        Me.MaxHue_TB = New coRTex.MyTextEdit()
        Me.HueRange_lbl = New System.Windows.Forms.Label()
        Me.Thresholds_GroupBox.SuspendLayout()
        Me.SuspendLayout()
        '
        'Thresholds_GroupBox
        '
        Me.Thresholds_GroupBox.Controls.Add(Me.Label28)
        Me.Thresholds_GroupBox.Controls.Add(Me.MaxSaturation_TB)
        Me.Thresholds_GroupBox.Controls.Add(Me.IncludeWhitePixels_CB)
        Me.Thresholds_GroupBox.Controls.Add(Me.Label1)
        Me.Thresholds_GroupBox.Controls.Add(Me.MinWhiteRGB_TB)
        Me.Thresholds_GroupBox.Controls.Add(Me.Label16)
        Me.Thresholds_GroupBox.Controls.Add(Me.MinHue_TB)
        Me.Thresholds_GroupBox.Controls.Add(Me.MinVal_lbl)
        Me.Thresholds_GroupBox.Controls.Add(Me.MinSat_lbl)
        Me.Thresholds_GroupBox.Controls.Add(Me.MinValue_TB)
        Me.Thresholds_GroupBox.Controls.Add(Me.MinSaturation_TB)
        Me.Thresholds_GroupBox.Controls.Add(Me.MaxHue_TB)
        Me.Thresholds_GroupBox.Controls.Add(Me.HueRange_lbl)
        resources.ApplyResources(Me.Thresholds_GroupBox, "Thresholds_GroupBox")
        Me.Thresholds_GroupBox.Name = "Thresholds_GroupBox"
        Me.Thresholds_GroupBox.TabStop = False
        '
        'Label28
        '
        resources.ApplyResources(Me.Label28, "Label28")
        Me.Label28.Name = "Label28"
        '
        'MaxSaturation_TB
        '
        Me.MaxSaturation_TB.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.MaxSaturation_TB.AllowEmpty = False
        Me.MaxSaturation_TB.BackColor = System.Drawing.Color.WhiteSmoke
        Me.MaxSaturation_TB.BackColorOle = 16119285
        Me.MaxSaturation_TB.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.MaxSaturation_TB, "MaxSaturation_TB")
        Me.MaxSaturation_TB.FontSize = 8.0!
        Me.MaxSaturation_TB.MinDigits = 1
        Me.MaxSaturation_TB.Name = "MaxSaturation_TB"
        Me.MaxSaturation_TB.Type = coRTex.MyTextEdit.DataType.Type_String
        '
        'IncludeWhitePixels_CB
        '
        resources.ApplyResources(Me.IncludeWhitePixels_CB, "IncludeWhitePixels_CB")
        Me.IncludeWhitePixels_CB.Name = "IncludeWhitePixels_CB"
        Me.IncludeWhitePixels_CB.UseVisualStyleBackColor = True
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'MinWhiteRGB_TB
        '
        Me.MinWhiteRGB_TB.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.MinWhiteRGB_TB.AllowEmpty = False
        Me.MinWhiteRGB_TB.BackColor = System.Drawing.SystemColors.Window
        Me.MinWhiteRGB_TB.BackColorOle = -2147483643
        Me.MinWhiteRGB_TB.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.MinWhiteRGB_TB, "MinWhiteRGB_TB")
        Me.MinWhiteRGB_TB.FontSize = 8.0!
        Me.MinWhiteRGB_TB.MinDigits = 1
        Me.MinWhiteRGB_TB.Name = "MinWhiteRGB_TB"
        Me.MinWhiteRGB_TB.Type = coRTex.MyTextEdit.DataType.Type_String
        '
        'Label16
        '
        resources.ApplyResources(Me.Label16, "Label16")
        Me.Label16.Name = "Label16"
        '
        'MinHue_TB
        '
        Me.MinHue_TB.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.MinHue_TB.AllowEmpty = False
        Me.MinHue_TB.BackColor = System.Drawing.SystemColors.Window
        Me.MinHue_TB.BackColorOle = -2147483643
        Me.MinHue_TB.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.MinHue_TB, "MinHue_TB")
        Me.MinHue_TB.FontSize = 8.0!
        Me.MinHue_TB.MinDigits = 1
        Me.MinHue_TB.Name = "MinHue_TB"
        Me.MinHue_TB.Type = coRTex.MyTextEdit.DataType.Type_String
        '
        'MinVal_lbl
        '
        resources.ApplyResources(Me.MinVal_lbl, "MinVal_lbl")
        Me.MinVal_lbl.Name = "MinVal_lbl"
        '
        'MinSat_lbl
        '
        resources.ApplyResources(Me.MinSat_lbl, "MinSat_lbl")
        Me.MinSat_lbl.Name = "MinSat_lbl"
        '
        'MinValue_TB
        '
        Me.MinValue_TB.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.MinValue_TB.AllowEmpty = False
        Me.MinValue_TB.BackColor = System.Drawing.SystemColors.Window
        Me.MinValue_TB.BackColorOle = -2147483643
        Me.MinValue_TB.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.MinValue_TB, "MinValue_TB")
        Me.MinValue_TB.FontSize = 8.0!
        Me.MinValue_TB.MinDigits = 1
        Me.MinValue_TB.Name = "MinValue_TB"
        Me.MinValue_TB.Type = coRTex.MyTextEdit.DataType.Type_String
        '
        'MinSaturation_TB
        '
        Me.MinSaturation_TB.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.MinSaturation_TB.AllowEmpty = False
        Me.MinSaturation_TB.BackColor = System.Drawing.SystemColors.Window
        Me.MinSaturation_TB.BackColorOle = -2147483643
        Me.MinSaturation_TB.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.MinSaturation_TB, "MinSaturation_TB")
        Me.MinSaturation_TB.FontSize = 8.0!
        Me.MinSaturation_TB.MinDigits = 1
        Me.MinSaturation_TB.Name = "MinSaturation_TB"
        Me.MinSaturation_TB.Type = coRTex.MyTextEdit.DataType.Type_String
        '
        'MaxHue_TB
        '
        Me.MaxHue_TB.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.MaxHue_TB.AllowEmpty = False
        Me.MaxHue_TB.BackColor = System.Drawing.SystemColors.Window
        Me.MaxHue_TB.BackColorOle = -2147483643
        Me.MaxHue_TB.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.MaxHue_TB, "MaxHue_TB")
        Me.MaxHue_TB.FontSize = 8.0!
        Me.MaxHue_TB.MinDigits = 1
        Me.MaxHue_TB.Name = "MaxHue_TB"
        Me.MaxHue_TB.Type = coRTex.MyTextEdit.DataType.Type_String
        '
        'HueRange_lbl
        '
        resources.ApplyResources(Me.HueRange_lbl, "HueRange_lbl")
        Me.HueRange_lbl.Name = "HueRange_lbl"
        '
        'ColorCentroidParameters_Popup
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Thresholds_GroupBox)
        Me.HelpButton = True
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ColorCentroidParameters_Popup"
        Me.Thresholds_GroupBox.ResumeLayout(False)
        Me.Thresholds_GroupBox.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Thresholds_GroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents MinHue_TB As MyTextEdit
    Friend WithEvents MinVal_lbl As System.Windows.Forms.Label
    Friend WithEvents MinSat_lbl As System.Windows.Forms.Label
    Friend WithEvents MinValue_TB As MyTextEdit
    Friend WithEvents MinSaturation_TB As MyTextEdit
    Friend WithEvents MaxHue_TB As MyTextEdit
    Friend WithEvents HueRange_lbl As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents MinWhiteRGB_TB As MyTextEdit
    Friend WithEvents IncludeWhitePixels_CB As System.Windows.Forms.CheckBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents MaxSaturation_TB As MyTextEdit
End Class
