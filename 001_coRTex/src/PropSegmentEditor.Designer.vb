<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PropSegmentEditor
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PropSegmentEditor))
        Me.m_TXOffset = New coRTex.MyTextEdit()
        Me.m_TYOffset = New coRTex.MyTextEdit()
        Me.m_TZOffset = New coRTex.MyTextEdit()
        Me.m_RZOffset = New coRTex.MyTextEdit()
        Me.m_RYOffset = New coRTex.MyTextEdit()
        Me.m_RXOffset = New coRTex.MyTextEdit()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.m_btnApply = New System.Windows.Forms.Button()
        Me.m_btnRevert = New System.Windows.Forms.Button()
        Me.OneUnnamedMarker_Button = New System.Windows.Forms.Button()
        Me.TwoUnnamedMarkers_Button = New System.Windows.Forms.Button()
        Me.AddMarkersToProp_Button = New System.Windows.Forms.Button()
        Me.RemeasureSelectedMarkers_Button = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'm_TXOffset
        '
        Me.m_TXOffset.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.m_TXOffset.AllowEmpty = False
        Me.m_TXOffset.BackColor = System.Drawing.SystemColors.Window
        Me.m_TXOffset.BackColorOle = -2147483643
        Me.m_TXOffset.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.m_TXOffset, "m_TXOffset")
        Me.m_TXOffset.FontSize = 8!
        Me.m_TXOffset.MinDigits = 1
        Me.m_TXOffset.Name = "m_TXOffset"
        Me.m_TXOffset.Type = coRTex.MyTextEdit.DataType.Type_Double
        '
        'm_TYOffset
        '
        Me.m_TYOffset.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.m_TYOffset.AllowEmpty = False
        Me.m_TYOffset.BackColor = System.Drawing.SystemColors.Window
        Me.m_TYOffset.BackColorOle = -2147483643
        Me.m_TYOffset.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.m_TYOffset, "m_TYOffset")
        Me.m_TYOffset.FontSize = 8!
        Me.m_TYOffset.MinDigits = 1
        Me.m_TYOffset.Name = "m_TYOffset"
        Me.m_TYOffset.Type = coRTex.MyTextEdit.DataType.Type_Double
        '
        'm_TZOffset
        '
        Me.m_TZOffset.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.m_TZOffset.AllowEmpty = False
        Me.m_TZOffset.BackColor = System.Drawing.SystemColors.Window
        Me.m_TZOffset.BackColorOle = -2147483643
        Me.m_TZOffset.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.m_TZOffset, "m_TZOffset")
        Me.m_TZOffset.FontSize = 8!
        Me.m_TZOffset.MinDigits = 1
        Me.m_TZOffset.Name = "m_TZOffset"
        Me.m_TZOffset.Type = coRTex.MyTextEdit.DataType.Type_Double
        '
        'm_RZOffset
        '
        Me.m_RZOffset.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.m_RZOffset.AllowEmpty = False
        Me.m_RZOffset.BackColor = System.Drawing.SystemColors.Window
        Me.m_RZOffset.BackColorOle = -2147483643
        Me.m_RZOffset.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.m_RZOffset, "m_RZOffset")
        Me.m_RZOffset.FontSize = 8!
        Me.m_RZOffset.MinDigits = 1
        Me.m_RZOffset.Name = "m_RZOffset"
        Me.m_RZOffset.Type = coRTex.MyTextEdit.DataType.Type_Double
        '
        'm_RYOffset
        '
        Me.m_RYOffset.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.m_RYOffset.AllowEmpty = False
        Me.m_RYOffset.BackColor = System.Drawing.SystemColors.Window
        Me.m_RYOffset.BackColorOle = -2147483643
        Me.m_RYOffset.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.m_RYOffset, "m_RYOffset")
        Me.m_RYOffset.FontSize = 8!
        Me.m_RYOffset.MinDigits = 1
        Me.m_RYOffset.Name = "m_RYOffset"
        Me.m_RYOffset.Type = coRTex.MyTextEdit.DataType.Type_Double
        '
        'm_RXOffset
        '
        Me.m_RXOffset.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.m_RXOffset.AllowEmpty = False
        Me.m_RXOffset.BackColor = System.Drawing.SystemColors.Window
        Me.m_RXOffset.BackColorOle = -2147483643
        Me.m_RXOffset.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.m_RXOffset, "m_RXOffset")
        Me.m_RXOffset.FontSize = 8!
        Me.m_RXOffset.MinDigits = 1
        Me.m_RXOffset.Name = "m_RXOffset"
        Me.m_RXOffset.Type = coRTex.MyTextEdit.DataType.Type_Double
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'm_btnApply
        '
        resources.ApplyResources(Me.m_btnApply, "m_btnApply")
        Me.m_btnApply.Name = "m_btnApply"
        Me.m_btnApply.UseVisualStyleBackColor = True
        '
        'm_btnRevert
        '
        resources.ApplyResources(Me.m_btnRevert, "m_btnRevert")
        Me.m_btnRevert.Name = "m_btnRevert"
        Me.m_btnRevert.UseVisualStyleBackColor = True
        '
        'OneUnnamedMarker_Button
        '
        resources.ApplyResources(Me.OneUnnamedMarker_Button, "OneUnnamedMarker_Button")
        Me.OneUnnamedMarker_Button.Name = "OneUnnamedMarker_Button"
        Me.OneUnnamedMarker_Button.UseVisualStyleBackColor = True
        '
        'TwoUnnamedMarkers_Button
        '
        resources.ApplyResources(Me.TwoUnnamedMarkers_Button, "TwoUnnamedMarkers_Button")
        Me.TwoUnnamedMarkers_Button.Name = "TwoUnnamedMarkers_Button"
        Me.TwoUnnamedMarkers_Button.UseVisualStyleBackColor = True
        '
        'AddMarkersToProp_Button
        '
        resources.ApplyResources(Me.AddMarkersToProp_Button, "AddMarkersToProp_Button")
        Me.AddMarkersToProp_Button.Name = "AddMarkersToProp_Button"
        Me.AddMarkersToProp_Button.UseVisualStyleBackColor = True
        '
        'RemeasureSelectedMarkers_Button
        '
        resources.ApplyResources(Me.RemeasureSelectedMarkers_Button, "RemeasureSelectedMarkers_Button")
        Me.RemeasureSelectedMarkers_Button.Name = "RemeasureSelectedMarkers_Button"
        Me.RemeasureSelectedMarkers_Button.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.OneUnnamedMarker_Button)
        Me.GroupBox1.Controls.Add(Me.TwoUnnamedMarkers_Button)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.m_TXOffset)
        Me.GroupBox2.Controls.Add(Me.m_btnApply)
        Me.GroupBox2.Controls.Add(Me.m_TYOffset)
        Me.GroupBox2.Controls.Add(Me.m_TZOffset)
        Me.GroupBox2.Controls.Add(Me.m_RXOffset)
        Me.GroupBox2.Controls.Add(Me.m_RYOffset)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.m_RZOffset)
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.AddMarkersToProp_Button)
        Me.GroupBox3.Controls.Add(Me.RemeasureSelectedMarkers_Button)
        resources.ApplyResources(Me.GroupBox3, "GroupBox3")
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabStop = False
        '
        'PropSegmentEditor
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.m_btnRevert)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.HelpButton = True
        Me.HelpFile = "PropSegmentEditor"
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "PropSegmentEditor"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents m_TXOffset As MyTextEdit
    Private WithEvents m_TYOffset As MyTextEdit
    Private WithEvents m_TZOffset As MyTextEdit
    Private WithEvents m_RZOffset As MyTextEdit
    Private WithEvents m_RYOffset As MyTextEdit
    Private WithEvents m_RXOffset As MyTextEdit
    Friend WithEvents Label1 As Windows.Forms.Label
    Friend WithEvents Label2 As Windows.Forms.Label
    Private WithEvents m_btnApply As Windows.Forms.Button
    Private WithEvents m_btnRevert As Windows.Forms.Button
    Friend WithEvents OneUnnamedMarker_Button As Windows.Forms.Button
    Friend WithEvents TwoUnnamedMarkers_Button As Windows.Forms.Button
    Friend WithEvents AddMarkersToProp_Button As Windows.Forms.Button
    Friend WithEvents RemeasureSelectedMarkers_Button As Windows.Forms.Button
    Friend WithEvents GroupBox1 As Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As Windows.Forms.GroupBox
End Class
