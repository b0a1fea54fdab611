<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class NewSubject_Corvid_Popup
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(NewSubject_Corvid_Popup))
        Me.Button_UpdateCorvidModel = New System.Windows.Forms.Button()
        Me.Name_Text = New coRTex.MyTextEdit()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'Button_UpdateCorvidModel
        '
        Me.Button_UpdateCorvidModel.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Button_UpdateCorvidModel, "Button_UpdateCorvidModel")
        Me.Button_UpdateCorvidModel.Name = "Button_UpdateCorvidModel"
        Me.Button_UpdateCorvidModel.UseVisualStyleBackColor = False
        '
        'Name_Text
        '
        Me.Name_Text.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.Name_Text.AllowEmpty = False
        Me.Name_Text.BackColor = System.Drawing.SystemColors.Window
        Me.Name_Text.BackColorOle = -2147483643
        Me.Name_Text.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.Name_Text, "Name_Text")
        Me.Name_Text.FontSize = 8.0!
        Me.Name_Text.MinDigits = 1
        Me.Name_Text.Name = "Name_Text"
        Me.Name_Text.Type = coRTex.MyTextEdit.DataType.Type_String
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Name = "Label3"
        '
        'NewSubject_Corvid_Popup
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Name_Text)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Button_UpdateCorvidModel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.HelpButton = True
        Me.HelpFile = "NewSubject_Corvid"
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "NewSubject_Corvid_Popup"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Button_UpdateCorvidModel As System.Windows.Forms.Button
    Friend WithEvents Name_Text As MyTextEdit
    Public WithEvents Label3 As System.Windows.Forms.Label

End Class
