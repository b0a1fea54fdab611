<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EventMarkerSetNamePropertyEditorControl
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(EventMarkerSetNamePropertyEditorControl))
        Me.btnClear = New DevComponents.DotNetBar.ButtonX()
        Me.txtMSName = New coRTex.MyComboBox()
        Me.SuspendLayout()
        '
        'btnClear
        '
        Me.btnClear.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        resources.ApplyResources(Me.btnClear, "btnClear")
        Me.btnClear.Image = My.Resources.Resources.SB_Remove
        Me.btnClear.Name = "btnClear"
        Me.btnClear.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        '
        'txtMSName
        '
        Me.txtMSName.Alignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.txtMSName.AllowEmpty = True
        resources.ApplyResources(Me.txtMSName, "txtMSName")
        Me.txtMSName.BackColorOle = -2147483643
        Me.txtMSName.FontSize = 8.0!
        Me.txtMSName.MinDigits = 1
        Me.txtMSName.Name = "txtMSName"
        Me.txtMSName.Type = coRTex.MyTextEdit.DataType.Type_String
        '
        'EventMarkerSetNamePropertyEditorControl
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.txtMSName)
        Me.Controls.Add(Me.btnClear)
        Me.Name = "EventMarkerSetNamePropertyEditorControl"
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents btnClear As DevComponents.DotNetBar.ButtonX
    Private WithEvents txtMSName As MyComboBox
End Class
