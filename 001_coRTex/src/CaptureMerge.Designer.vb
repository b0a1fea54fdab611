<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CaptureMerge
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CaptureMerge))
        Me.m_txtOffset = New coRTex.LabeledInput()
        Me.m_CapOutline = New coRTex.CaptureFileOutline()
        Me.SuspendLayout()
        '
        'm_txtOffset
        '
        resources.ApplyResources(Me.m_txtOffset, "m_txtOffset")
        Me.m_txtOffset.BackColor = System.Drawing.Color.Transparent
        Me.m_txtOffset.Input = "0"
        Me.m_txtOffset.InputType = coRTex.MyTextEdit.DataType.Type_Integer
        Me.m_txtOffset.LabelMargin = 81
        Me.m_txtOffset.LabelText = "Frame Offset"
        Me.m_txtOffset.Name = "m_txtOffset"
        Me.m_txtOffset.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'm_CapOutline
        '
        resources.ApplyResources(Me.m_CapOutline, "m_CapOutline")
        Me.m_CapOutline.BackColor = System.Drawing.Color.Transparent
        Me.m_CapOutline.Name = "m_CapOutline"
        '
        'CaptureMerge
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.m_CapOutline)
        Me.Controls.Add(Me.m_txtOffset)
        Me.Name = "CaptureMerge"
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents m_txtOffset As LabeledInput
    Private WithEvents m_CapOutline As CaptureFileOutline
End Class
