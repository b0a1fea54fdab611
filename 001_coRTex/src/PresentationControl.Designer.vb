<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class PresentationControl
    Inherits MyUserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PresentationControl))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ButtonPrevFrame = New EnhancedGlassButton.GlassButton()
        Me.ButtonNextFrame = New EnhancedGlassButton.GlassButton()
        Me.buttonToggleSlideBrowser = New EnhancedGlassButton.GlassButton()
        Me.buttonReturn = New EnhancedGlassButton.GlassButton()
        Me.buttonOpenFile = New EnhancedGlassButton.GlassButton()
        Me.btnTemplate = New EnhancedGlassButton.GlassButton()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.SuspendLayout()
        '
        'ButtonPrevFrame
        '
        Me.ButtonPrevFrame.AnimateGlow = True
        Me.ButtonPrevFrame.CornerRadius = 1
        resources.ApplyResources(Me.ButtonPrevFrame, "ButtonPrevFrame")
        Me.ButtonPrevFrame.Name = "ButtonPrevFrame"
        Me.ButtonPrevFrame.OuterBorderColor = System.Drawing.SystemColors.Control
        Me.ButtonPrevFrame.ShowSpecialSymbol = True
        Me.ButtonPrevFrame.SpecialSymbol = EnhancedGlassButton.GlassButton.SpecialSymbols.LeftArrow
        Me.ToolTip1.SetToolTip(Me.ButtonPrevFrame, resources.GetString("ButtonPrevFrame.ToolTip"))
        '
        'ButtonNextFrame
        '
        Me.ButtonNextFrame.AnimateGlow = True
        Me.ButtonNextFrame.CornerRadius = 1
        resources.ApplyResources(Me.ButtonNextFrame, "ButtonNextFrame")
        Me.ButtonNextFrame.Name = "ButtonNextFrame"
        Me.ButtonNextFrame.OuterBorderColor = System.Drawing.SystemColors.Control
        Me.ButtonNextFrame.ShowSpecialSymbol = True
        Me.ButtonNextFrame.SpecialSymbol = EnhancedGlassButton.GlassButton.SpecialSymbols.RightArrow
        Me.ToolTip1.SetToolTip(Me.ButtonNextFrame, resources.GetString("ButtonNextFrame.ToolTip"))
        '
        'buttonToggleSlideBrowser
        '
        Me.buttonToggleSlideBrowser.AnimateGlow = True
        Me.buttonToggleSlideBrowser.CornerRadius = 1
        Me.buttonToggleSlideBrowser.Image = My.Resources.Resources.SB_Layout
        resources.ApplyResources(Me.buttonToggleSlideBrowser, "buttonToggleSlideBrowser")
        Me.buttonToggleSlideBrowser.Name = "buttonToggleSlideBrowser"
        Me.buttonToggleSlideBrowser.OuterBorderColor = System.Drawing.SystemColors.Control
        Me.buttonToggleSlideBrowser.SpecialSymbol = EnhancedGlassButton.GlassButton.SpecialSymbols.LeftArrow
        Me.ToolTip1.SetToolTip(Me.buttonToggleSlideBrowser, resources.GetString("buttonToggleSlideBrowser.ToolTip"))
        '
        'buttonReturn
        '
        Me.buttonReturn.AnimateGlow = True
        Me.buttonReturn.CornerRadius = 1
        resources.ApplyResources(Me.buttonReturn, "buttonReturn")
        Me.buttonReturn.Name = "buttonReturn"
        Me.buttonReturn.OuterBorderColor = System.Drawing.SystemColors.Control
        Me.buttonReturn.ShowSpecialSymbol = True
        Me.buttonReturn.SpecialSymbol = EnhancedGlassButton.GlassButton.SpecialSymbols.Return
        Me.ToolTip1.SetToolTip(Me.buttonReturn, resources.GetString("buttonReturn.ToolTip"))
        '
        'buttonOpenFile
        '
        Me.buttonOpenFile.AnimateGlow = True
        Me.buttonOpenFile.CornerRadius = 1
        resources.ApplyResources(Me.buttonOpenFile, "buttonOpenFile")
        Me.buttonOpenFile.Name = "buttonOpenFile"
        Me.buttonOpenFile.OuterBorderColor = System.Drawing.SystemColors.Control
        Me.buttonOpenFile.SpecialSymbol = EnhancedGlassButton.GlassButton.SpecialSymbols.LeftArrow
        Me.ToolTip1.SetToolTip(Me.buttonOpenFile, resources.GetString("buttonOpenFile.ToolTip"))
        '
        'btnTemplate
        '
        Me.btnTemplate.AlternativeFocusBorderColor = System.Drawing.Color.Yellow
        Me.btnTemplate.AnimateGlow = True
        Me.btnTemplate.CornerRadius = 1
        resources.ApplyResources(Me.btnTemplate, "btnTemplate")
        Me.btnTemplate.Name = "btnTemplate"
        Me.btnTemplate.OuterBorderColor = System.Drawing.SystemColors.Control
        Me.btnTemplate.SpecialSymbol = EnhancedGlassButton.GlassButton.SpecialSymbols.Down
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'PresentationControl
        '
        Me.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Controls.Add(Me.buttonOpenFile)
        Me.Controls.Add(Me.buttonReturn)
        Me.Controls.Add(Me.buttonToggleSlideBrowser)
        Me.Controls.Add(Me.btnTemplate)
        Me.Controls.Add(Me.ButtonNextFrame)
        Me.Controls.Add(Me.ButtonPrevFrame)
        resources.ApplyResources(Me, "$this")
        Me.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Name = "PresentationControl"
        Me.ResumeLayout(False)

    End Sub
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ButtonPrevFrame As EnhancedGlassButton.GlassButton
    Friend WithEvents ButtonNextFrame As EnhancedGlassButton.GlassButton
    Friend WithEvents btnTemplate As EnhancedGlassButton.GlassButton
    Friend WithEvents buttonToggleSlideBrowser As EnhancedGlassButton.GlassButton
    Friend WithEvents buttonReturn As EnhancedGlassButton.GlassButton
    Friend WithEvents OpenFileDialog1 As OpenFileDialog
    Friend WithEvents buttonOpenFile As EnhancedGlassButton.GlassButton
End Class
