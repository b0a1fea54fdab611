<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DirHistoryList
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DirHistoryList))
        Me.lblCurDir = New System.Windows.Forms.Label()
        Me.BrowseDialog = New System.Windows.Forms.FolderBrowserDialog()
        Me.HistoryList = New System.Windows.Forms.ComboBox()
        Me.btnBrowse = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblCurDir
        '
        resources.ApplyResources(Me.lblCurDir, "lblCurDir")
        Me.lblCurDir.Name = "lblCurDir"
        '
        'BrowseDialog
        '
        resources.ApplyResources(Me.BrowseDialog, "BrowseDialog")
        '
        'HistoryList
        '
        resources.ApplyResources(Me.HistoryList, "HistoryList")
        Me.HistoryList.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.HistoryList.FormattingEnabled = True
        Me.HistoryList.Name = "HistoryList"
        '
        'btnBrowse
        '
        resources.ApplyResources(Me.btnBrowse, "btnBrowse")
        Me.btnBrowse.Name = "btnBrowse"
        Me.btnBrowse.UseVisualStyleBackColor = True
        '
        'DirHistoryList
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.btnBrowse)
        Me.Controls.Add(Me.HistoryList)
        Me.Controls.Add(Me.lblCurDir)
        Me.Name = "DirHistoryList"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents lblCurDir As System.Windows.Forms.Label
    Private WithEvents BrowseDialog As System.Windows.Forms.FolderBrowserDialog
    Private WithEvents HistoryList As ComboBox
    Friend WithEvents btnBrowse As Button
End Class
