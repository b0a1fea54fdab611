<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AutoMaskForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AutoMaskForm))
        Me.StopButton = New DevComponents.DotNetBar.ButtonX()
        Me.lblEdge = New DevComponents.DotNetBar.LabelX()
        Me.lblGS = New DevComponents.DotNetBar.LabelX()
        Me.lblEdgeOnly = New DevComponents.DotNetBar.LabelX()
        Me.SuspendLayout()
        '
        'StopButton
        '
        Me.StopButton.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.StopButton.ColorTable = DevComponents.DotNetBar.eButtonColor.Magenta
        resources.ApplyResources(Me.StopButton, "StopButton")
        Me.StopButton.Name = "StopButton"
        Me.StopButton.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        '
        'lblEdge
        '
        resources.ApplyResources(Me.lblEdge, "lblEdge")
        '
        '
        '
        Me.lblEdge.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblEdge.Name = "lblEdge"
        '
        'lblGS
        '
        resources.ApplyResources(Me.lblGS, "lblGS")
        '
        '
        '
        Me.lblGS.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblGS.Name = "lblGS"
        '
        'lblEdgeOnly
        '
        resources.ApplyResources(Me.lblEdgeOnly, "lblEdgeOnly")
        '
        '
        '
        Me.lblEdgeOnly.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblEdgeOnly.Name = "lblEdgeOnly"
        '
        'AutoMaskForm
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.lblEdgeOnly)
        Me.Controls.Add(Me.StopButton)
        Me.Controls.Add(Me.lblEdge)
        Me.Controls.Add(Me.lblGS)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "AutoMaskForm"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents StopButton As DevComponents.DotNetBar.ButtonX
    Private WithEvents lblEdge As DevComponents.DotNetBar.LabelX
    Private WithEvents lblGS As DevComponents.DotNetBar.LabelX
    Private WithEvents lblEdgeOnly As DevComponents.DotNetBar.LabelX
End Class
