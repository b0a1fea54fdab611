<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class WelcomeToCortexDialog
    Inherits SmartForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(WelcomeToCortexDialog))
        Me.HTMLBrowser = New System.Windows.Forms.WebBrowser()
        Me.OptionDontShow = New System.Windows.Forms.CheckBox()
        Me.SuspendLayout()
        '
        'HTMLBrowser
        '
        Me.HTMLBrowser.AllowWebBrowserDrop = False
        resources.ApplyResources(Me.HTMLBrowser, "HTMLBrowser")
        Me.HTMLBrowser.IsWebBrowserContextMenuEnabled = False
        Me.HTMLBrowser.Name = "HTMLBrowser"
        Me.HTMLBrowser.Url = New System.Uri("", System.UriKind.Relative)
        Me.HTMLBrowser.WebBrowserShortcutsEnabled = False
        '
        'OptionDontShow
        '
        resources.ApplyResources(Me.OptionDontShow, "OptionDontShow")
        Me.OptionDontShow.Name = "OptionDontShow"
        Me.OptionDontShow.UseVisualStyleBackColor = True
        '
        'WelcomeToCortexDialog
        '
        Me.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.OptionDontShow)
        Me.Controls.Add(Me.HTMLBrowser)
        Me.KeyPreview = True
        Me.Name = "WelcomeToCortexDialog"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Private WithEvents HTMLBrowser As System.Windows.Forms.WebBrowser
    Private WithEvents OptionDontShow As System.Windows.Forms.CheckBox
End Class
