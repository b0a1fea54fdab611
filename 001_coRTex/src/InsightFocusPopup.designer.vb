<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class InsightFocusPopup
  Inherits SmartForm

  'Form overrides dispose to clean up the component list.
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
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(InsightFocusPopup))
    Me.FocusMinus_Button = New System.Windows.Forms.Button()
    Me.FocusPlus_Button = New System.Windows.Forms.Button()
    Me.AutoFocus_Button = New System.Windows.Forms.Button()
    Me.Image = New System.Windows.Forms.PictureBox()
    Me.Instructions_X = New DevComponents.DotNetBar.LabelX()
    CType(Me.Image, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.SuspendLayout()
    '
    'FocusMinus_Button
    '
    resources.ApplyResources(Me.FocusMinus_Button, "FocusMinus_Button")
    Me.FocusMinus_Button.Name = "FocusMinus_Button"
    Me.FocusMinus_Button.UseVisualStyleBackColor = True
    '
    'FocusPlus_Button
    '
    resources.ApplyResources(Me.FocusPlus_Button, "FocusPlus_Button")
    Me.FocusPlus_Button.Name = "FocusPlus_Button"
    Me.FocusPlus_Button.UseVisualStyleBackColor = True
    '
    'AutoFocus_Button
    '
    resources.ApplyResources(Me.AutoFocus_Button, "AutoFocus_Button")
    Me.AutoFocus_Button.Name = "AutoFocus_Button"
    Me.AutoFocus_Button.UseVisualStyleBackColor = True
    '
    'Image
    '
    resources.ApplyResources(Me.Image, "Image")
    Me.Image.Image = My.Resources.Resources.Spectacles
    Me.Image.Name = "Image"
    Me.Image.TabStop = False
    '
    'Instructions_X
    '
    resources.ApplyResources(Me.Instructions_X, "Instructions_X")
    Me.Instructions_X.AntiAlias = False
    '
    '
    '
    Me.Instructions_X.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
    Me.Instructions_X.BackgroundStyle.BorderBottomWidth = 1
    Me.Instructions_X.BackgroundStyle.BorderColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
    Me.Instructions_X.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
    Me.Instructions_X.BackgroundStyle.BorderLeftColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
    Me.Instructions_X.BackgroundStyle.BorderLeftWidth = 1
    Me.Instructions_X.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
    Me.Instructions_X.BackgroundStyle.BorderRightWidth = 1
    Me.Instructions_X.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
    Me.Instructions_X.BackgroundStyle.BorderTopWidth = 1
    Me.Instructions_X.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
    Me.Instructions_X.ForeColor = System.Drawing.Color.Black
    Me.Instructions_X.Name = "Instructions_X"
    Me.Instructions_X.SingleLineColor = System.Drawing.SystemColors.ControlText
    Me.Instructions_X.WordWrap = True
    '
    'InsightFocusPopup
    '
    resources.ApplyResources(Me, "$this")
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.Controls.Add(Me.Instructions_X)
    Me.Controls.Add(Me.FocusMinus_Button)
    Me.Controls.Add(Me.FocusPlus_Button)
    Me.Controls.Add(Me.AutoFocus_Button)
    Me.Controls.Add(Me.Image)
    Me.HelpButton = True
    Me.HelpFile = "InsightFocus"
    Me.KeyPreview = True
    Me.MaximizeBox = False
    Me.MinimizeBox = False
    Me.Name = "InsightFocusPopup"
    CType(Me.Image, System.ComponentModel.ISupportInitialize).EndInit()
    Me.ResumeLayout(False)

  End Sub

  Private WithEvents Image As PictureBox
  Friend WithEvents AutoFocus_Button As Button
  Friend WithEvents FocusPlus_Button As Button
  Friend WithEvents FocusMinus_Button As Button
  Friend WithEvents Instructions_X As DevComponents.DotNetBar.LabelX
End Class
