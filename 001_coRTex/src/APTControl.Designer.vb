<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class APTControl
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(APTControl))
        Dim Label1 As System.Windows.Forms.Label
        Dim Label3 As System.Windows.Forms.Label
        Dim Label4 As System.Windows.Forms.Label
        Dim Label5 As System.Windows.Forms.Label
        Dim Label6 As System.Windows.Forms.Label
        Dim Label7 As System.Windows.Forms.Label
        Dim Label8 As System.Windows.Forms.Label
        Dim GroupBox1 As System.Windows.Forms.GroupBox
        Dim Label2 As System.Windows.Forms.Label
        Dim Label11 As System.Windows.Forms.Label
        Me.lblPanSpeeds = New System.Windows.Forms.Label()
        Me.lblTiltRange = New System.Windows.Forms.Label()
        Me.lblPanRes = New System.Windows.Forms.Label()
        Me.lblTiltRes = New System.Windows.Forms.Label()
        Me.lblTiltSpeeds = New System.Windows.Forms.Label()
        Me.lblPanRange = New System.Windows.Forms.Label()
        Me.btnConnection = New System.Windows.Forms.Button()
        Me.btnInitialize = New System.Windows.Forms.Button()
        Me.txtPTUProp = New coRTex.MyTextEdit()
        Me.MyTextEdit1 = New coRTex.MyTextEdit()
        Label1 = New System.Windows.Forms.Label()
        Label3 = New System.Windows.Forms.Label()
        Label4 = New System.Windows.Forms.Label()
        Label5 = New System.Windows.Forms.Label()
        Label6 = New System.Windows.Forms.Label()
        Label7 = New System.Windows.Forms.Label()
        Label8 = New System.Windows.Forms.Label()
        GroupBox1 = New System.Windows.Forms.GroupBox()
        Label2 = New System.Windows.Forms.Label()
        Label11 = New System.Windows.Forms.Label()
        GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        resources.ApplyResources(Label1, "Label1")
        Label1.Name = "Label1"
        '
        'Label3
        '
        resources.ApplyResources(Label3, "Label3")
        Label3.Name = "Label3"
        '
        'Label4
        '
        resources.ApplyResources(Label4, "Label4")
        Label4.Name = "Label4"
        '
        'Label5
        '
        resources.ApplyResources(Label5, "Label5")
        Label5.Name = "Label5"
        '
        'Label6
        '
        resources.ApplyResources(Label6, "Label6")
        Label6.Name = "Label6"
        '
        'Label7
        '
        resources.ApplyResources(Label7, "Label7")
        Label7.Name = "Label7"
        '
        'Label8
        '
        resources.ApplyResources(Label8, "Label8")
        Label8.Name = "Label8"
        '
        'GroupBox1
        '
        GroupBox1.Controls.Add(Label3)
        GroupBox1.Controls.Add(Me.lblPanSpeeds)
        GroupBox1.Controls.Add(Label4)
        GroupBox1.Controls.Add(Me.lblTiltRange)
        GroupBox1.Controls.Add(Label5)
        GroupBox1.Controls.Add(Me.lblPanRes)
        GroupBox1.Controls.Add(Label6)
        GroupBox1.Controls.Add(Me.lblTiltRes)
        GroupBox1.Controls.Add(Label7)
        GroupBox1.Controls.Add(Me.lblTiltSpeeds)
        GroupBox1.Controls.Add(Label8)
        GroupBox1.Controls.Add(Me.lblPanRange)
        resources.ApplyResources(GroupBox1, "GroupBox1")
        GroupBox1.Name = "GroupBox1"
        GroupBox1.TabStop = False
        '
        'lblPanSpeeds
        '
        resources.ApplyResources(Me.lblPanSpeeds, "lblPanSpeeds")
        Me.lblPanSpeeds.Name = "lblPanSpeeds"
        '
        'lblTiltRange
        '
        resources.ApplyResources(Me.lblTiltRange, "lblTiltRange")
        Me.lblTiltRange.Name = "lblTiltRange"
        '
        'lblPanRes
        '
        resources.ApplyResources(Me.lblPanRes, "lblPanRes")
        Me.lblPanRes.Name = "lblPanRes"
        '
        'lblTiltRes
        '
        resources.ApplyResources(Me.lblTiltRes, "lblTiltRes")
        Me.lblTiltRes.Name = "lblTiltRes"
        '
        'lblTiltSpeeds
        '
        resources.ApplyResources(Me.lblTiltSpeeds, "lblTiltSpeeds")
        Me.lblTiltSpeeds.Name = "lblTiltSpeeds"
        '
        'lblPanRange
        '
        resources.ApplyResources(Me.lblPanRange, "lblPanRange")
        Me.lblPanRange.Name = "lblPanRange"
        '
        'Label2
        '
        resources.ApplyResources(Label2, "Label2")
        Label2.Name = "Label2"
        '
        'Label11
        '
        resources.ApplyResources(Label11, "Label11")
        Label11.Name = "Label11"
        '
        'btnConnection
        '
        resources.ApplyResources(Me.btnConnection, "btnConnection")
        Me.btnConnection.Name = "btnConnection"
        Me.btnConnection.UseVisualStyleBackColor = True
        '
        'btnInitialize
        '
        resources.ApplyResources(Me.btnInitialize, "btnInitialize")
        Me.btnInitialize.Name = "btnInitialize"
        Me.btnInitialize.UseVisualStyleBackColor = True
        '
        'txtPTUProp
        '
        Me.txtPTUProp.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtPTUProp.AllowEmpty = False
        Me.txtPTUProp.BackColor = System.Drawing.SystemColors.Window
        Me.txtPTUProp.BackColorOle = -2147483643
        Me.txtPTUProp.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.txtPTUProp, "txtPTUProp")
        Me.txtPTUProp.FontSize = 8.0!
        Me.txtPTUProp.MinDigits = 1
        Me.txtPTUProp.Name = "txtPTUProp"
        Me.txtPTUProp.Type = coRTex.MyTextEdit.DataType.Type_String
        '
        'MyTextEdit1
        '
        Me.MyTextEdit1.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.MyTextEdit1.AllowEmpty = False
        Me.MyTextEdit1.BackColor = System.Drawing.SystemColors.Window
        Me.MyTextEdit1.BackColorOle = -2147483643
        Me.MyTextEdit1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.MyTextEdit1, "MyTextEdit1")
        Me.MyTextEdit1.FontSize = 8.0!
        Me.MyTextEdit1.MinDigits = 1
        Me.MyTextEdit1.Name = "MyTextEdit1"
        Me.MyTextEdit1.Type = coRTex.MyTextEdit.DataType.Type_String
        '
        'APTControl
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.MyTextEdit1)
        Me.Controls.Add(Me.txtPTUProp)
        Me.Controls.Add(Label2)
        Me.Controls.Add(GroupBox1)
        Me.Controls.Add(Me.btnInitialize)
        Me.Controls.Add(Label11)
        Me.Controls.Add(Label1)
        Me.Controls.Add(Me.btnConnection)
        Me.Name = "APTControl"
        GroupBox1.ResumeLayout(False)
        GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents btnConnection As Button
    Private WithEvents btnInitialize As Button
    Private WithEvents lblPanSpeeds As Label
    Private WithEvents lblTiltRange As Label
    Private WithEvents lblPanRes As Label
    Private WithEvents lblTiltRes As Label
    Private WithEvents lblTiltSpeeds As Label
    Private WithEvents lblPanRange As Label
    Private WithEvents txtPTUProp As coRTex.MyTextEdit
    Private WithEvents MyTextEdit1 As MyTextEdit
End Class
