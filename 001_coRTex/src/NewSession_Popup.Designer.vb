<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class NewSession_Popup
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
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(NewSession_Popup))
    Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
    Me.GroupBox_NewDirectory = New System.Windows.Forms.GroupBox()
    Me.ParentDirectory = New coRTex.LabeledInput()
    Me.NewDirectoryName = New coRTex.LabeledInput()
    Me.Button_FolderBrowser = New System.Windows.Forms.Button()
    Me.GroupBox1 = New System.Windows.Forms.GroupBox()
    Me.Button_SelectNone = New System.Windows.Forms.Button()
    Me.Button_SelectAll = New System.Windows.Forms.Button()
    Me.List_SystemObjects = New System.Windows.Forms.ListBox()
    Me.OK_Button = New System.Windows.Forms.Button()
    Me.Cancel_Button = New System.Windows.Forms.Button()
    Me.GroupBox_NewDirectory.SuspendLayout
    Me.GroupBox1.SuspendLayout
    Me.SuspendLayout
    '
    'FolderBrowserDialog1
    '
    '
    'GroupBox_NewDirectory
    '
    resources.ApplyResources(Me.GroupBox_NewDirectory, "GroupBox_NewDirectory")
    Me.GroupBox_NewDirectory.BackColor = System.Drawing.Color.Transparent
    Me.GroupBox_NewDirectory.Controls.Add(Me.ParentDirectory)
    Me.GroupBox_NewDirectory.Controls.Add(Me.NewDirectoryName)
    Me.GroupBox_NewDirectory.Controls.Add(Me.Button_FolderBrowser)
    Me.GroupBox_NewDirectory.Name = "GroupBox_NewDirectory"
    Me.GroupBox_NewDirectory.TabStop = false
    '
    'ParentDirectory
    '
    resources.ApplyResources(Me.ParentDirectory, "ParentDirectory")
    Me.ParentDirectory.Input = ""
    Me.ParentDirectory.InputType = coRTex.MyTextEdit.DataType.Type_String
    Me.ParentDirectory.LabelMargin = 122
    Me.ParentDirectory.LabelText = "in Parent Directory:"
    Me.ParentDirectory.Name = "ParentDirectory"
    Me.ParentDirectory.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'NewDirectoryName
    '
    resources.ApplyResources(Me.NewDirectoryName, "NewDirectoryName")
    Me.NewDirectoryName.Input = ""
    Me.NewDirectoryName.InputType = coRTex.MyTextEdit.DataType.Type_String
    Me.NewDirectoryName.LabelMargin = 122
    Me.NewDirectoryName.LabelText = "New Directory Name:"
    Me.NewDirectoryName.Name = "NewDirectoryName"
    Me.NewDirectoryName.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'Button_FolderBrowser
    '
    resources.ApplyResources(Me.Button_FolderBrowser, "Button_FolderBrowser")
    Me.Button_FolderBrowser.Name = "Button_FolderBrowser"
    Me.Button_FolderBrowser.UseVisualStyleBackColor = true
    '
    'GroupBox1
    '
    resources.ApplyResources(Me.GroupBox1, "GroupBox1")
    Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
    Me.GroupBox1.Controls.Add(Me.Button_SelectNone)
    Me.GroupBox1.Controls.Add(Me.Button_SelectAll)
    Me.GroupBox1.Controls.Add(Me.List_SystemObjects)
    Me.GroupBox1.Name = "GroupBox1"
    Me.GroupBox1.TabStop = false
    '
    'Button_SelectNone
    '
    resources.ApplyResources(Me.Button_SelectNone, "Button_SelectNone")
    Me.Button_SelectNone.Name = "Button_SelectNone"
    Me.Button_SelectNone.UseVisualStyleBackColor = true
    '
    'Button_SelectAll
    '
    resources.ApplyResources(Me.Button_SelectAll, "Button_SelectAll")
    Me.Button_SelectAll.Name = "Button_SelectAll"
    Me.Button_SelectAll.UseVisualStyleBackColor = true
    '
    'List_SystemObjects
    '
    resources.ApplyResources(Me.List_SystemObjects, "List_SystemObjects")
    Me.List_SystemObjects.BackColor = System.Drawing.Color.White
    Me.List_SystemObjects.FormattingEnabled = true
    Me.List_SystemObjects.Name = "List_SystemObjects"
    Me.List_SystemObjects.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
    '
    'OK_Button
    '
    resources.ApplyResources(Me.OK_Button, "OK_Button")
    Me.OK_Button.BackColor = System.Drawing.Color.Transparent
    Me.OK_Button.Name = "OK_Button"
    Me.OK_Button.UseVisualStyleBackColor = false
    '
    'Cancel_Button
    '
    resources.ApplyResources(Me.Cancel_Button, "Cancel_Button")
    Me.Cancel_Button.BackColor = System.Drawing.Color.Transparent
    Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
    Me.Cancel_Button.Name = "Cancel_Button"
    Me.Cancel_Button.UseVisualStyleBackColor = false
    '
    'NewSession_Popup
    '
    resources.ApplyResources(Me, "$this")
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.Controls.Add(Me.GroupBox_NewDirectory)
    Me.Controls.Add(Me.GroupBox1)
    Me.Controls.Add(Me.OK_Button)
    Me.Controls.Add(Me.Cancel_Button)
    Me.HelpButton = true
    Me.HelpFile = "Starting a New Session"
    Me.KeyPreview = true
    Me.MaximizeBox = false
    Me.MinimizeBox = false
    Me.Name = "NewSession_Popup"
    Me.ShowIcon = false
    Me.GroupBox_NewDirectory.ResumeLayout(false)
    Me.GroupBox1.ResumeLayout(false)
    Me.ResumeLayout(false)

End Sub
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Private WithEvents Button_SelectNone As Windows.Forms.Button
    Private WithEvents Button_SelectAll As Windows.Forms.Button
    Private WithEvents List_SystemObjects As Windows.Forms.ListBox
    Friend WithEvents FolderBrowserDialog1 As Windows.Forms.FolderBrowserDialog
    Friend WithEvents GroupBox_NewDirectory As Windows.Forms.GroupBox
    Friend WithEvents ParentDirectory As coRTex.LabeledInput
    Friend WithEvents NewDirectoryName As coRTex.LabeledInput
    Friend WithEvents Button_FolderBrowser As Windows.Forms.Button
End Class
