<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RTFTextSearcher
    Inherits System.Windows.Forms.Form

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(RTFTextSearcher))
        Me.m_txtSearch = New coRTex.MyTextEdit()
        Me.m_btnFindNext = New System.Windows.Forms.Button()
        Me.m_btnFindPrev = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'm_txtSearch
        '
        Me.m_txtSearch.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.m_txtSearch.AllowEmpty = False
        resources.ApplyResources(Me.m_txtSearch, "m_txtSearch")
        Me.m_txtSearch.BackColor = System.Drawing.SystemColors.Window
        Me.m_txtSearch.BackColorOle = -2147483643
        Me.m_txtSearch.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.m_txtSearch.FontSize = 8.0!
        Me.m_txtSearch.MinDigits = 1
        Me.m_txtSearch.Name = "m_txtSearch"
        Me.m_txtSearch.Type = coRTex.MyTextEdit.DataType.Type_String
        '
        'm_btnFindNext
        '
        resources.ApplyResources(Me.m_btnFindNext, "m_btnFindNext")
        Me.m_btnFindNext.Name = "m_btnFindNext"
        Me.m_btnFindNext.UseVisualStyleBackColor = True
        '
        'm_btnFindPrev
        '
        resources.ApplyResources(Me.m_btnFindPrev, "m_btnFindPrev")
        Me.m_btnFindPrev.Name = "m_btnFindPrev"
        Me.m_btnFindPrev.UseVisualStyleBackColor = True
        '
        'RTFTextSearcher
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.m_btnFindPrev)
        Me.Controls.Add(Me.m_btnFindNext)
        Me.Controls.Add(Me.m_txtSearch)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "RTFTextSearcher"
        Me.ShowInTaskbar = False
        Me.ResumeLayout(False)

    End Sub

    Private WithEvents m_btnFindNext As System.Windows.Forms.Button
    Private WithEvents m_btnFindPrev As System.Windows.Forms.Button
    Private WithEvents m_txtSearch As coRTex.MyTextEdit
End Class
