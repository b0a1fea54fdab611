<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FileChooser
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FileChooser))
        Me.m_btnBrowse = New System.Windows.Forms.Button()
        Me.OpenDialog = New System.Windows.Forms.OpenFileDialog()
        Me.m_Input = New coRTex.LabeledInput()
        Me.SuspendLayout()
        '
        'm_btnBrowse
        '
        resources.ApplyResources(Me.m_btnBrowse, "m_btnBrowse")
        Me.m_btnBrowse.Image = My.Resources.Resources.openHS
        Me.m_btnBrowse.Name = "m_btnBrowse"
        Me.m_btnBrowse.UseVisualStyleBackColor = True
        '
        'OpenDialog
        '
        Me.OpenDialog.DefaultExt = "prj"
        resources.ApplyResources(Me.OpenDialog, "OpenDialog")
        Me.OpenDialog.RestoreDirectory = True
        '
        'm_Input
        '
        resources.ApplyResources(Me.m_Input, "m_Input")
        Me.m_Input.Input = ""
        Me.m_Input.InputType = coRTex.MyTextEdit.DataType.Type_ExistingFile
        Me.m_Input.LabelMargin = 81
        Me.m_Input.LabelText = "INPUT_LABEL"
        Me.m_Input.MaximumSize = New System.Drawing.Size(10000, 22)
        Me.m_Input.MinimumSize = New System.Drawing.Size(0, 22)
        Me.m_Input.Name = "m_Input"
        Me.m_Input.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'FileChooser
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.m_Input)
        Me.Controls.Add(Me.m_btnBrowse)
        Me.Name = "FileChooser"
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents m_btnBrowse As System.Windows.Forms.Button
    Private WithEvents OpenDialog As System.Windows.Forms.OpenFileDialog
    Private WithEvents m_Input As coRTex.LabeledInput

End Class
