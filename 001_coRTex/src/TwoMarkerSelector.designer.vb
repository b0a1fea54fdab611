<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TwoMarkerSelector
    Inherits coRTex.VariableSelector

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(TwoMarkerSelector))
        Me.cboMarkerSet2 = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.cboMarker2 = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.cboMarker1 = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.cboMarkerSet1 = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.SuspendLayout()
        '
        'btnSelect
        '
        resources.ApplyResources(Me.btnSelect, "btnSelect")
        '
        'cboMarkerSet2
        '
        Me.cboMarkerSet2.DisplayMember = "Text"
        Me.cboMarkerSet2.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cboMarkerSet2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMarkerSet2.FormattingEnabled = True
        resources.ApplyResources(Me.cboMarkerSet2, "cboMarkerSet2")
        Me.cboMarkerSet2.Name = "cboMarkerSet2"
        Me.cboMarkerSet2.Style = CType(9, DevComponents.DotNetBar.eDotNetBarStyle)
        '
        'cboMarker2
        '
        Me.cboMarker2.DisplayMember = "Text"
        Me.cboMarker2.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cboMarker2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMarker2.FormattingEnabled = True
        resources.ApplyResources(Me.cboMarker2, "cboMarker2")
        Me.cboMarker2.Name = "cboMarker2"
        Me.cboMarker2.Style = CType(9, DevComponents.DotNetBar.eDotNetBarStyle)
        '
        'cboMarker1
        '
        Me.cboMarker1.DisplayMember = "Text"
        Me.cboMarker1.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cboMarker1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMarker1.FormattingEnabled = True
        resources.ApplyResources(Me.cboMarker1, "cboMarker1")
        Me.cboMarker1.Name = "cboMarker1"
        Me.cboMarker1.Style = CType(9, DevComponents.DotNetBar.eDotNetBarStyle)
        '
        'cboMarkerSet1
        '
        Me.cboMarkerSet1.DisplayMember = "Text"
        Me.cboMarkerSet1.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cboMarkerSet1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMarkerSet1.FormattingEnabled = True
        resources.ApplyResources(Me.cboMarkerSet1, "cboMarkerSet1")
        Me.cboMarkerSet1.Name = "cboMarkerSet1"
        Me.cboMarkerSet1.Style = CType(9, DevComponents.DotNetBar.eDotNetBarStyle)
        '
        'TwoMarkerSelector
        '
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.cboMarker1)
        Me.Controls.Add(Me.cboMarkerSet1)
        Me.Controls.Add(Me.cboMarker2)
        Me.Controls.Add(Me.cboMarkerSet2)
        Me.Name = "TwoMarkerSelector"
        Me.Controls.SetChildIndex(Me.cboMarkerSet2, 0)
        Me.Controls.SetChildIndex(Me.cboXYZ, 0)
        Me.Controls.SetChildIndex(Me.btnSelect, 0)
        Me.Controls.SetChildIndex(Me.cboMarker2, 0)
        Me.Controls.SetChildIndex(Me.cboMarkerSet1, 0)
        Me.Controls.SetChildIndex(Me.cboMarker1, 0)
        Me.ResumeLayout(False)

    End Sub
    Protected WithEvents cboMarkerSet2 As DevComponents.DotNetBar.Controls.ComboBoxEx
    Protected WithEvents cboMarker2 As DevComponents.DotNetBar.Controls.ComboBoxEx
    Protected WithEvents cboMarker1 As DevComponents.DotNetBar.Controls.ComboBoxEx
    Protected WithEvents cboMarkerSet1 As DevComponents.DotNetBar.Controls.ComboBoxEx
End Class
