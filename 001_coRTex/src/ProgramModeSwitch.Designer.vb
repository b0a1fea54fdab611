<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ProgramModeSwitch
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ProgramModeSwitch))
        Me.btnPostMode = New DevComponents.DotNetBar.PanelEx()
        Me.btnLiveMode = New DevComponents.DotNetBar.PanelEx()
        Me.SuspendLayout()
        '
        'btnPostMode
        '
        resources.ApplyResources(Me.btnPostMode, "btnPostMode")
        Me.btnPostMode.CanvasColor = System.Drawing.SystemColors.Control
        Me.btnPostMode.ColorSchemeStyle = CType(9, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.btnPostMode.DisabledBackColor = System.Drawing.Color.Empty
        Me.btnPostMode.Name = "btnPostMode"
        Me.btnPostMode.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.btnPostMode.Style.BackColor1.Color = System.Drawing.Color.FromArgb(CType(CType(232, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnPostMode.Style.BackColor2.Color = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(132, Byte), Integer), CType(CType(164, Byte), Integer))
        Me.btnPostMode.Style.Border = CType(1, DevComponents.DotNetBar.eBorderType)
        Me.btnPostMode.Style.BorderColor.Color = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(169, Byte), Integer), CType(CType(34, Byte), Integer))
        Me.btnPostMode.Style.BorderWidth = 5
        Me.btnPostMode.Style.CornerDiameter = 11
        Me.btnPostMode.Style.CornerType = CType(2, DevComponents.DotNetBar.eCornerType)
        Me.btnPostMode.Style.ForeColor.Color = System.Drawing.Color.Black
        Me.btnPostMode.Style.GradientAngle = 90
        Me.btnPostMode.Style.MarginBottom = 3
        '
        'btnLiveMode
        '
        resources.ApplyResources(Me.btnLiveMode, "btnLiveMode")
        Me.btnLiveMode.CanvasColor = System.Drawing.SystemColors.Control
        Me.btnLiveMode.ColorSchemeStyle = CType(9, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.btnLiveMode.DisabledBackColor = System.Drawing.Color.Empty
        Me.btnLiveMode.Name = "btnLiveMode"
        Me.btnLiveMode.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.btnLiveMode.Style.BackColor1.Color = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(212, Byte), Integer))
        Me.btnLiveMode.Style.BackColor2.Color = System.Drawing.Color.FromArgb(CType(CType(122, Byte), Integer), CType(CType(154, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.btnLiveMode.Style.Border = CType(1, DevComponents.DotNetBar.eBorderType)
        Me.btnLiveMode.Style.BorderColor.Color = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(169, Byte), Integer), CType(CType(34, Byte), Integer))
        Me.btnLiveMode.Style.BorderWidth = 5
        Me.btnLiveMode.Style.CornerDiameter = 11
        Me.btnLiveMode.Style.CornerType = CType(2, DevComponents.DotNetBar.eCornerType)
        Me.btnLiveMode.Style.ForeColor.Color = System.Drawing.Color.Black
        Me.btnLiveMode.Style.GradientAngle = 90
        Me.btnLiveMode.Style.MarginBottom = 3
        '
        'ProgramModeSwitch
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.btnLiveMode)
        Me.Controls.Add(Me.btnPostMode)
        Me.Name = "ProgramModeSwitch"
        resources.ApplyResources(Me, "$this")
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents btnPostMode As DevComponents.DotNetBar.PanelEx
    Private WithEvents btnLiveMode As DevComponents.DotNetBar.PanelEx

End Class
