<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CalWiz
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CalWiz))
        Me.Btn_Finish = New System.Windows.Forms.Button
        Me.Btn_Cancel = New System.Windows.Forms.Button
        Me.Btn_Prev = New System.Windows.Forms.Button
        Me.Btn_Next = New System.Windows.Forms.Button
        Me.PagePanel = New System.Windows.Forms.Panel
        Me.SuspendLayout()
        '
        'Btn_Finish
        '
        resources.ApplyResources(Me.Btn_Finish, "Btn_Finish")
        Me.Btn_Finish.BackColor = System.Drawing.Color.Transparent
        Me.Btn_Finish.Name = "Btn_Finish"
        Me.Btn_Finish.UseVisualStyleBackColor = False
        '
        'Btn_Cancel
        '
        resources.ApplyResources(Me.Btn_Cancel, "Btn_Cancel")
        Me.Btn_Cancel.BackColor = System.Drawing.Color.Transparent
        Me.Btn_Cancel.Name = "Btn_Cancel"
        Me.Btn_Cancel.UseVisualStyleBackColor = False
        '
        'Btn_Prev
        '
        resources.ApplyResources(Me.Btn_Prev, "Btn_Prev")
        Me.Btn_Prev.BackColor = System.Drawing.Color.Transparent
        Me.Btn_Prev.Name = "Btn_Prev"
        Me.Btn_Prev.UseVisualStyleBackColor = False
        '
        'Btn_Next
        '
        resources.ApplyResources(Me.Btn_Next, "Btn_Next")
        Me.Btn_Next.BackColor = System.Drawing.Color.Transparent
        Me.Btn_Next.Name = "Btn_Next"
        Me.Btn_Next.UseVisualStyleBackColor = False
        '
        'PagePanel
        '
        resources.ApplyResources(Me.PagePanel, "PagePanel")
        Me.PagePanel.Name = "PagePanel"
        '
        'CalWiz
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.PagePanel)
        Me.Controls.Add(Me.Btn_Finish)
        Me.Controls.Add(Me.Btn_Cancel)
        Me.Controls.Add(Me.Btn_Prev)
        Me.Controls.Add(Me.Btn_Next)
        Me.HelpButton = True
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "CalWiz"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Btn_Finish As System.Windows.Forms.Button
    Friend WithEvents Btn_Cancel As System.Windows.Forms.Button
    Friend WithEvents Btn_Prev As System.Windows.Forms.Button
    Friend WithEvents Btn_Next As System.Windows.Forms.Button
    Friend WithEvents PagePanel As System.Windows.Forms.Panel
End Class
