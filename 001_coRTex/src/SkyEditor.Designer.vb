<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SkyEditor
    Inherits coRTex.MyUserControl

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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SkyEditor))
        Me.Colorizer = New coRTex.SkyParser()
        Me.InputText = New Alternet.Editor.SyntaxEdit(Me.components)
        Me.VbParser1 = New Alternet.Syntax.Parsers.Roslyn.VbParser()
        Me.SuspendLayout()
        '
        'Colorizer
        '
        Me.Colorizer.Options = CType(4055, Alternet.Syntax.SyntaxOptions)
        Me.Colorizer.XmlScheme = resources.GetString("Colorizer.XmlScheme")
        '
        'InputText
        '
        Me.InputText.BackColor = System.Drawing.SystemColors.Window
        Me.InputText.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me.InputText, "InputText")
        Me.InputText.Gutter.Options = CType(25, Alternet.Editor.GutterOptions)
        Me.InputText.Lexer = Me.Colorizer
        Me.InputText.Name = "InputText"
        Me.InputText.Selection.Options = CType(32768, Alternet.Editor.SelectionOptions)
        '
        'VbParser1
        '
        Me.VbParser1.XmlScheme = resources.GetString("VbParser1.XmlScheme")
        '
        'SkyEditor
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.InputText)
        Me.Name = "SkyEditor"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Colorizer As coRTex.SkyParser
    Private WithEvents InputText As Alternet.Editor.SyntaxEdit
    Friend WithEvents VbParser1 As Alternet.Syntax.Parsers.Roslyn.VbParser

End Class
