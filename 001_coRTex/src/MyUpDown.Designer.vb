<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class MyUpDown
    Inherits MyUserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MyUpDown))
        Me.m_ButtonUp = New System.Windows.Forms.Button()
        Me.m_ButtonDown = New System.Windows.Forms.Button()
        Me.m_Buttons = New System.Windows.Forms.TableLayoutPanel()
        Me.m_UpDown = New System.Windows.Forms.TableLayoutPanel()
        Me.m_TextEdit = New coRTex.MyTextEdit()
        Me.m_UpDownBorder = New System.Windows.Forms.Panel()
        Me.m_Slider = New System.Windows.Forms.TrackBar()
        Me.m_MainPanel = New System.Windows.Forms.TableLayoutPanel()
        Me.m_Buttons.SuspendLayout()
        Me.m_UpDown.SuspendLayout()
        Me.m_UpDownBorder.SuspendLayout()
        CType(Me.m_Slider, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.m_MainPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'm_ButtonUp
        '
        Me.m_ButtonUp.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.m_ButtonUp.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.m_ButtonUp, "m_ButtonUp")
        Me.m_ButtonUp.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.m_ButtonUp.FlatAppearance.BorderSize = 0
        Me.m_ButtonUp.Name = "m_ButtonUp"
        Me.m_ButtonUp.UseVisualStyleBackColor = False
        '
        'm_ButtonDown
        '
        Me.m_ButtonDown.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.m_ButtonDown.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.m_ButtonDown, "m_ButtonDown")
        Me.m_ButtonDown.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.m_ButtonDown.FlatAppearance.BorderSize = 0
        Me.m_ButtonDown.Name = "m_ButtonDown"
        Me.m_ButtonDown.UseVisualStyleBackColor = False
        '
        'm_Buttons
        '
        resources.ApplyResources(Me.m_Buttons, "m_Buttons")
        Me.m_Buttons.Controls.Add(Me.m_ButtonDown, 0, 1)
        Me.m_Buttons.Controls.Add(Me.m_ButtonUp, 0, 0)
        Me.m_Buttons.Name = "m_Buttons"
        '
        'm_UpDown
        '
        resources.ApplyResources(Me.m_UpDown, "m_UpDown")
        Me.m_UpDown.Controls.Add(Me.m_Buttons, 1, 0)
        Me.m_UpDown.Controls.Add(Me.m_TextEdit, 0, 0)
        Me.m_UpDown.Name = "m_UpDown"
        '
        'm_TextEdit
        '
        Me.m_TextEdit.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.m_TextEdit.AllowEmpty = False
        Me.m_TextEdit.BackColor = System.Drawing.SystemColors.Window
        Me.m_TextEdit.BackColorOle = -2147483643
        resources.ApplyResources(Me.m_TextEdit, "m_TextEdit")
        Me.m_TextEdit.FontSize = 8.0!
        Me.m_TextEdit.MinDigits = 1
        Me.m_TextEdit.Name = "m_TextEdit"
        Me.m_TextEdit.Type = coRTex.MyTextEdit.DataType.Type_Double
        '
        'm_UpDownBorder
        '
        Me.m_UpDownBorder.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.m_UpDownBorder.Controls.Add(Me.m_UpDown)
        resources.ApplyResources(Me.m_UpDownBorder, "m_UpDownBorder")
        Me.m_UpDownBorder.Name = "m_UpDownBorder"
        '
        'm_Slider
        '
        resources.ApplyResources(Me.m_Slider, "m_Slider")
        Me.m_Slider.BackColor = System.Drawing.SystemColors.Control
        Me.m_Slider.LargeChange = 1
        Me.m_Slider.Name = "m_Slider"
        Me.m_Slider.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'm_MainPanel
        '
        resources.ApplyResources(Me.m_MainPanel, "m_MainPanel")
        Me.m_MainPanel.Controls.Add(Me.m_UpDownBorder, 0, 0)
        Me.m_MainPanel.Controls.Add(Me.m_Slider, 1, 0)
        Me.m_MainPanel.Name = "m_MainPanel"
        '
        'MyUpDown
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.m_MainPanel)
        Me.DoubleBuffered = True
        Me.Name = "MyUpDown"
        Me.m_Buttons.ResumeLayout(False)
        Me.m_UpDown.ResumeLayout(False)
        Me.m_UpDownBorder.ResumeLayout(False)
        CType(Me.m_Slider, System.ComponentModel.ISupportInitialize).EndInit()
        Me.m_MainPanel.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents m_ButtonDown As System.Windows.Forms.Button
    Private WithEvents m_ButtonUp As System.Windows.Forms.Button
    Private WithEvents m_Buttons As System.Windows.Forms.TableLayoutPanel
    Private WithEvents m_UpDown As System.Windows.Forms.TableLayoutPanel
    Private WithEvents m_TextEdit As MyTextEdit
    Private WithEvents m_UpDownBorder As System.Windows.Forms.Panel
    Private WithEvents m_Slider As System.Windows.Forms.TrackBar
    Private WithEvents m_MainPanel As System.Windows.Forms.TableLayoutPanel

End Class
