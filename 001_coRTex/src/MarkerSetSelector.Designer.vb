<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MarkerSetSelector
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MarkerSetSelector))
        Me.cboMarkerSet = New DevComponents.DotNetBar.Controls.ComboBoxEx()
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
        'cboMarkerSet
        '
        Me.cboMarkerSet.DisplayMember = "Text"
        Me.cboMarkerSet.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cboMarkerSet.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMarkerSet.FormattingEnabled = True
        resources.ApplyResources(Me.cboMarkerSet, "cboMarkerSet")
        Me.cboMarkerSet.Name = "cboMarkerSet"
        Me.cboMarkerSet.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        '
        'MarkerSetSelector
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.cboMarkerSet)
        Me.Name = "MarkerSetSelector"
        Me.Controls.SetChildIndex(Me.cboXYZ, 0)
        Me.Controls.SetChildIndex(Me.btnSelect, 0)
        Me.Controls.SetChildIndex(Me.cboMarkerSet, 0)
        Me.ResumeLayout(False)

    End Sub
    Protected WithEvents cboMarkerSet As DevComponents.DotNetBar.Controls.ComboBoxEx
End Class
