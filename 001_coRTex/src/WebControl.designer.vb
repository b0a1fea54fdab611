<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class WebControl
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(WebControl))
        Me.WebBrowser1 = New System.Windows.Forms.WebBrowser()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.menuNew = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuOpen = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuOpenURL = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuEdit = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuEditHTML = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveAsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuCut = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuCopy = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuPaste = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuDelete = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.menuInsertPicture = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuInsertLink = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.menuForward = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuBack = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuRefresh = New System.Windows.Forms.ToolStripMenuItem()
        Me.TextControl1 = New TXTextControl.TextControl()
        Me.RulerBar1 = New TXTextControl.RulerBar()
        Me.StatusBar1 = New TXTextControl.StatusBar()
        Me.ButtonBar1 = New TXTextControl.ButtonBar()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.RichTextBox1 = New System.Windows.Forms.RichTextBox()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.SuspendLayout()
        '
        'WebBrowser1
        '
        Me.WebBrowser1.ContextMenuStrip = Me.ContextMenuStrip1
        Me.WebBrowser1.IsWebBrowserContextMenuEnabled = False
        resources.ApplyResources(Me.WebBrowser1, "WebBrowser1")
        Me.WebBrowser1.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowser1.Name = "WebBrowser1"
        Me.WebBrowser1.WebBrowserShortcutsEnabled = False
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menuNew, Me.menuOpen, Me.menuOpenURL, Me.menuEdit, Me.menuEditHTML, Me.SaveToolStripMenuItem, Me.SaveAsToolStripMenuItem, Me.menuCut, Me.menuCopy, Me.menuPaste, Me.menuDelete, Me.ToolStripSeparator1, Me.menuInsertPicture, Me.menuInsertLink, Me.ToolStripMenuItem1, Me.menuForward, Me.menuBack, Me.menuRefresh})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        resources.ApplyResources(Me.ContextMenuStrip1, "ContextMenuStrip1")
        '
        'menuNew
        '
        Me.menuNew.Name = "menuNew"
        resources.ApplyResources(Me.menuNew, "menuNew")
        '
        'menuOpen
        '
        Me.menuOpen.Name = "menuOpen"
        resources.ApplyResources(Me.menuOpen, "menuOpen")
        '
        'menuOpenURL
        '
        Me.menuOpenURL.Name = "menuOpenURL"
        resources.ApplyResources(Me.menuOpenURL, "menuOpenURL")
        '
        'menuEdit
        '
        Me.menuEdit.Name = "menuEdit"
        resources.ApplyResources(Me.menuEdit, "menuEdit")
        '
        'menuEditHTML
        '
        Me.menuEditHTML.Name = "menuEditHTML"
        resources.ApplyResources(Me.menuEditHTML, "menuEditHTML")
        '
        'SaveToolStripMenuItem
        '
        Me.SaveToolStripMenuItem.Name = "SaveToolStripMenuItem"
        resources.ApplyResources(Me.SaveToolStripMenuItem, "SaveToolStripMenuItem")
        '
        'SaveAsToolStripMenuItem
        '
        Me.SaveAsToolStripMenuItem.Name = "SaveAsToolStripMenuItem"
        resources.ApplyResources(Me.SaveAsToolStripMenuItem, "SaveAsToolStripMenuItem")
        '
        'menuCut
        '
        Me.menuCut.Name = "menuCut"
        resources.ApplyResources(Me.menuCut, "menuCut")
        '
        'menuCopy
        '
        Me.menuCopy.Name = "menuCopy"
        resources.ApplyResources(Me.menuCopy, "menuCopy")
        '
        'menuPaste
        '
        Me.menuPaste.Name = "menuPaste"
        resources.ApplyResources(Me.menuPaste, "menuPaste")
        '
        'menuDelete
        '
        Me.menuDelete.Name = "menuDelete"
        resources.ApplyResources(Me.menuDelete, "menuDelete")
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        resources.ApplyResources(Me.ToolStripSeparator1, "ToolStripSeparator1")
        '
        'menuInsertPicture
        '
        Me.menuInsertPicture.Name = "menuInsertPicture"
        resources.ApplyResources(Me.menuInsertPicture, "menuInsertPicture")
        '
        'menuInsertLink
        '
        Me.menuInsertLink.Name = "menuInsertLink"
        resources.ApplyResources(Me.menuInsertLink, "menuInsertLink")
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        resources.ApplyResources(Me.ToolStripMenuItem1, "ToolStripMenuItem1")
        '
        'menuForward
        '
        Me.menuForward.Name = "menuForward"
        resources.ApplyResources(Me.menuForward, "menuForward")
        '
        'menuBack
        '
        Me.menuBack.Name = "menuBack"
        resources.ApplyResources(Me.menuBack, "menuBack")
        '
        'menuRefresh
        '
        Me.menuRefresh.Name = "menuRefresh"
        resources.ApplyResources(Me.menuRefresh, "menuRefresh")
        '
        'TextControl1
        '
        Me.TextControl1.ContextMenuStrip = Me.ContextMenuStrip1
        resources.ApplyResources(Me.TextControl1, "TextControl1")
        Me.TextControl1.Name = "TextControl1"
        '
        'RulerBar1
        '
        Me.RulerBar1.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.RulerBar1, "RulerBar1")
        Me.RulerBar1.ForeColor = System.Drawing.Color.Black
        Me.RulerBar1.Name = "RulerBar1"
        '
        'StatusBar1
        '
        resources.ApplyResources(Me.StatusBar1, "StatusBar1")
        Me.StatusBar1.Name = "StatusBar1"
        '
        'ButtonBar1
        '
        resources.ApplyResources(Me.ButtonBar1, "ButtonBar1")
        Me.ButtonBar1.Name = "ButtonBar1"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'RichTextBox1
        '
        Me.RichTextBox1.ContextMenuStrip = Me.ContextMenuStrip1
        resources.ApplyResources(Me.RichTextBox1, "RichTextBox1")
        Me.RichTextBox1.Name = "RichTextBox1"
        '
        'SplitContainer1
        '
        resources.ApplyResources(Me.SplitContainer1, "SplitContainer1")
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'WebControl
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.WebBrowser1)
        Me.Controls.Add(Me.TextControl1)
        Me.Controls.Add(Me.RulerBar1)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.RichTextBox1)
        Me.Controls.Add(Me.StatusBar1)
        Me.Controls.Add(Me.ButtonBar1)
        Me.Name = "WebControl"
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TextControl1 As TXTextControl.TextControl
    Friend WithEvents RulerBar1 As TXTextControl.RulerBar
    Friend WithEvents StatusBar1 As TXTextControl.StatusBar
    Friend WithEvents ButtonBar1 As TXTextControl.ButtonBar
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents menuEdit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents menuEditHTML As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuCut As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuCopy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuPaste As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuDelete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents menuInsertPicture As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuInsertLink As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RichTextBox1 As System.Windows.Forms.RichTextBox
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents menuRefresh As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Private WithEvents menuNew As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents menuOpen As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents menuOpenURL As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents WebBrowser1 As System.Windows.Forms.WebBrowser
    Private WithEvents menuForward As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents menuBack As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveAsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
