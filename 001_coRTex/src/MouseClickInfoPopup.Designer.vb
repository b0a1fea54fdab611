<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MouseClickInfoPopup
    Inherits System.Windows.Forms.Form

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
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MouseClickInfoPopup))
    Me.lbl = New System.Windows.Forms.Label()
    Me.PanelEx1 = New DevComponents.DotNetBar.PanelEx()
    Me.PanelEx2 = New DevComponents.DotNetBar.PanelEx()
    Me.PanelEx1.SuspendLayout
    Me.PanelEx2.SuspendLayout
    Me.SuspendLayout
    '
    'lbl
    '
    resources.ApplyResources(Me.lbl, "lbl")
    Me.lbl.Name = "lbl"
    '
    'PanelEx1
    '
    resources.ApplyResources(Me.PanelEx1, "PanelEx1")
    Me.PanelEx1.CanvasColor = System.Drawing.SystemColors.Control
    Me.PanelEx1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
    Me.PanelEx1.Controls.Add(Me.lbl)
    Me.PanelEx1.DisabledBackColor = System.Drawing.Color.Empty
    Me.PanelEx1.Name = "PanelEx1"
    '
    '
    '
    Me.PanelEx1.Style.Alignment = System.Drawing.StringAlignment.Center
    Me.PanelEx1.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
    Me.PanelEx1.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
    Me.PanelEx1.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
    Me.PanelEx1.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
    Me.PanelEx1.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
    Me.PanelEx1.Style.GradientAngle = 90
    '
    'PanelEx2
    '
    resources.ApplyResources(Me.PanelEx2, "PanelEx2")
    Me.PanelEx2.CanvasColor = System.Drawing.SystemColors.Control
    Me.PanelEx2.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
    Me.PanelEx2.Controls.Add(Me.PanelEx1)
    Me.PanelEx2.DisabledBackColor = System.Drawing.Color.Empty
    Me.PanelEx2.Name = "PanelEx2"
    '
    '
    '
    Me.PanelEx2.Style.Alignment = System.Drawing.StringAlignment.Center
    Me.PanelEx2.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
    Me.PanelEx2.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
    Me.PanelEx2.Style.Border = DevComponents.DotNetBar.eBorderType.Etched
    Me.PanelEx2.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
    Me.PanelEx2.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
    Me.PanelEx2.Style.GradientAngle = 90
    '
    'MouseClickInfoPopup
    '
    resources.ApplyResources(Me, "$this")
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.Controls.Add(Me.PanelEx2)
    Me.DoubleBuffered = true
    Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
    Me.MaximizeBox = false
    Me.MinimizeBox = false
    Me.Name = "MouseClickInfoPopup"
    Me.ShowIcon = false
    Me.ShowInTaskbar = false
    Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
    Me.TopMost = true
    Me.PanelEx1.ResumeLayout(false)
    Me.PanelEx1.PerformLayout
    Me.PanelEx2.ResumeLayout(false)
    Me.PanelEx2.PerformLayout
    Me.ResumeLayout(false)
    Me.PerformLayout

End Sub
    Private WithEvents lbl As Windows.Forms.Label
    Friend WithEvents PanelEx1 As DevComponents.DotNetBar.PanelEx
    Friend WithEvents PanelEx2 As DevComponents.DotNetBar.PanelEx
End Class
