<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ForcePlateSelector
    Inherits coRTex.VariableSelector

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ForcePlateSelector))
        Me.cboPlates = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.SuspendLayout()
        '
        'btnSelect
        '
        resources.ApplyResources(Me.btnSelect, "btnSelect")
        '
        'cboXYZ
        '
        resources.ApplyResources(Me.cboXYZ, "cboXYZ")
        '
        'cboPlates
        '
        Me.cboPlates.DisplayMember = "Text"
        Me.cboPlates.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cboPlates.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPlates.FormattingEnabled = True
        resources.ApplyResources(Me.cboPlates, "cboPlates")
        Me.cboPlates.Name = "cboPlates"
        Me.cboPlates.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        '
        'ForcePlateSelector
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.cboPlates)
        Me.Name = "ForcePlateSelector"
        Me.Controls.SetChildIndex(Me.btnSelect, 0)
        Me.Controls.SetChildIndex(Me.cboPlates, 0)
        Me.Controls.SetChildIndex(Me.cboXYZ, 0)
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents cboPlates As DevComponents.DotNetBar.Controls.ComboBoxEx
End Class
