<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ProfileManager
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ProfileManager))
        Me.ProfileList = New System.Windows.Forms.ListView()
        Me.ProfileFolderBrowser = New System.Windows.Forms.FolderBrowserDialog()
        Me.ImportButton = New System.Windows.Forms.Button()
        Me.SaveAsButton = New System.Windows.Forms.Button()
        Me.SaveButton = New System.Windows.Forms.Button()
        Me.DeleteButton = New System.Windows.Forms.Button()
        Me.CreateButton = New System.Windows.Forms.Button()
        Me.LoadButton = New System.Windows.Forms.Button()
        Me.CurrentLabel = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'ProfileList
        '
        Me.ProfileList.GridLines = True
        Me.ProfileList.HideSelection = False
        resources.ApplyResources(Me.ProfileList, "ProfileList")
        Me.ProfileList.MultiSelect = False
        Me.ProfileList.Name = "ProfileList"
        Me.ProfileList.UseCompatibleStateImageBehavior = False
        Me.ProfileList.View = System.Windows.Forms.View.List
        '
        'ImportButton
        '
        resources.ApplyResources(Me.ImportButton, "ImportButton")
        Me.ImportButton.Name = "ImportButton"
        Me.ImportButton.UseVisualStyleBackColor = True
        '
        'SaveAsButton
        '
        resources.ApplyResources(Me.SaveAsButton, "SaveAsButton")
        Me.SaveAsButton.Name = "SaveAsButton"
        Me.SaveAsButton.UseVisualStyleBackColor = True
        '
        'SaveButton
        '
        resources.ApplyResources(Me.SaveButton, "SaveButton")
        Me.SaveButton.Name = "SaveButton"
        Me.SaveButton.UseVisualStyleBackColor = True
        '
        'DeleteButton
        '
        resources.ApplyResources(Me.DeleteButton, "DeleteButton")
        Me.DeleteButton.Name = "DeleteButton"
        Me.DeleteButton.UseVisualStyleBackColor = True
        '
        'CreateButton
        '
        resources.ApplyResources(Me.CreateButton, "CreateButton")
        Me.CreateButton.Name = "CreateButton"
        Me.CreateButton.UseVisualStyleBackColor = True
        '
        'LoadButton
        '
        resources.ApplyResources(Me.LoadButton, "LoadButton")
        Me.LoadButton.Name = "LoadButton"
        Me.LoadButton.UseVisualStyleBackColor = True
        '
        'CurrentLabel
        '
        resources.ApplyResources(Me.CurrentLabel, "CurrentLabel")
        Me.CurrentLabel.Name = "CurrentLabel"
        '
        'ProfileManager
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.CurrentLabel)
        Me.Controls.Add(Me.ImportButton)
        Me.Controls.Add(Me.SaveAsButton)
        Me.Controls.Add(Me.SaveButton)
        Me.Controls.Add(Me.DeleteButton)
        Me.Controls.Add(Me.CreateButton)
        Me.Controls.Add(Me.LoadButton)
        Me.Controls.Add(Me.ProfileList)
        Me.HelpButton = True
        Me.HelpFile = "ProfileManagerPopup"
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ProfileManager"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Private WithEvents ProfileFolderBrowser As System.Windows.Forms.FolderBrowserDialog
    Private WithEvents ProfileList As System.Windows.Forms.ListView
    Private WithEvents ImportButton As System.Windows.Forms.Button
    Private WithEvents SaveAsButton As System.Windows.Forms.Button
    Private WithEvents SaveButton As System.Windows.Forms.Button
    Private WithEvents DeleteButton As System.Windows.Forms.Button
    Private WithEvents CreateButton As System.Windows.Forms.Button
    Private WithEvents LoadButton As System.Windows.Forms.Button
    Friend WithEvents CurrentLabel As System.Windows.Forms.Label
End Class
