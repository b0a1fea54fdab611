<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DocControl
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
        Dim menuSaveAs As System.Windows.Forms.ToolStripMenuItem
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DocControl))
        Me.ButtonBar1 = New TXTextControl.ButtonBar()
        Me.RulerBar1 = New TXTextControl.RulerBar()
        Me.StatusBar1 = New TXTextControl.StatusBar()
        Me.TextControl1 = New TXTextControl.TextControl()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.MenuNew = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuOpen = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuEdit = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuSave = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuCut = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuCopy = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuPaste = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuDelete = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.menuInsertPicture = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        menuSaveAs = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'menuSaveAs
        '
        menuSaveAs.Name = "menuSaveAs"
        resources.ApplyResources(menuSaveAs, "menuSaveAs")
        AddHandler menuSaveAs.Click, AddressOf Me.menuSaveAs_Click
        '
        'ButtonBar1
        '
        resources.ApplyResources(Me.ButtonBar1, "ButtonBar1")
        Me.ButtonBar1.Name = "ButtonBar1"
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
        'TextControl1
        '
        Me.TextControl1.BorderStyle = TXTextControl.BorderStyle.None
        Me.TextControl1.ContextMenuStrip = Me.ContextMenuStrip1
        resources.ApplyResources(Me.TextControl1, "TextControl1")
        Me.TextControl1.EditMode = TXTextControl.EditMode.ReadOnly
        Me.TextControl1.Name = "TextControl1"
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuNew, Me.menuOpen, Me.menuEdit, Me.menuSave, menuSaveAs, Me.menuCut, Me.menuCopy, Me.menuPaste, Me.menuDelete, Me.ToolStripSeparator1, Me.menuInsertPicture})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        resources.ApplyResources(Me.ContextMenuStrip1, "ContextMenuStrip1")
        '
        'MenuNew
        '
        Me.MenuNew.Name = "MenuNew"
        resources.ApplyResources(Me.MenuNew, "MenuNew")
        '
        'menuOpen
        '
        Me.menuOpen.Name = "menuOpen"
        resources.ApplyResources(Me.menuOpen, "menuOpen")
        '
        'menuEdit
        '
        Me.menuEdit.Name = "menuEdit"
        resources.ApplyResources(Me.menuEdit, "menuEdit")
        '
        'menuSave
        '
        Me.menuSave.Name = "menuSave"
        resources.ApplyResources(Me.menuSave, "menuSave")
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
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'DocControl
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TextControl1)
        Me.Controls.Add(Me.StatusBar1)
        Me.Controls.Add(Me.RulerBar1)
        Me.Controls.Add(Me.ButtonBar1)
        Me.Name = "DocControl"
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ButtonBar1 As TXTextControl.ButtonBar
    Friend WithEvents RulerBar1 As TXTextControl.RulerBar
    Friend WithEvents StatusBar1 As TXTextControl.StatusBar
    Friend WithEvents TextControl1 As TXTextControl.TextControl
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Private WithEvents MenuNew As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents menuOpen As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Private WithEvents menuEdit As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents menuCut As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents menuCopy As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents menuPaste As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents menuDelete As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents menuInsertPicture As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents menuSave As System.Windows.Forms.ToolStripMenuItem

End Class
