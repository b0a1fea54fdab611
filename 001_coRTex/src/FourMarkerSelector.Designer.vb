<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FourMarkerSelector
    Inherits coRTex.TwoMarkerSelector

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FourMarkerSelector))
        Me.cboMarkerSet3 = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.cboMarker3 = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.cboMarkerSet4 = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.cboMarker4 = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.SuspendLayout()
        '
        'btnSelect
        '
        resources.ApplyResources(Me.btnSelect, "btnSelect")
        '
        'cboMarkerSet3
        '
        Me.cboMarkerSet3.DisplayMember = "Text"
        Me.cboMarkerSet3.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cboMarkerSet3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMarkerSet3.FormattingEnabled = True
        resources.ApplyResources(Me.cboMarkerSet3, "cboMarkerSet3")
        Me.cboMarkerSet3.Name = "cboMarkerSet3"
        Me.cboMarkerSet3.Style = CType(9, DevComponents.DotNetBar.eDotNetBarStyle)
        '
        'cboMarker3
        '
        Me.cboMarker3.DisplayMember = "Text"
        Me.cboMarker3.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cboMarker3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMarker3.FormattingEnabled = True
        resources.ApplyResources(Me.cboMarker3, "cboMarker3")
        Me.cboMarker3.Name = "cboMarker3"
        Me.cboMarker3.Style = CType(9, DevComponents.DotNetBar.eDotNetBarStyle)
        '
        'cboMarkerSet4
        '
        Me.cboMarkerSet4.DisplayMember = "Text"
        Me.cboMarkerSet4.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cboMarkerSet4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMarkerSet4.FormattingEnabled = True
        resources.ApplyResources(Me.cboMarkerSet4, "cboMarkerSet4")
        Me.cboMarkerSet4.Name = "cboMarkerSet4"
        Me.cboMarkerSet4.Style = CType(9, DevComponents.DotNetBar.eDotNetBarStyle)
        '
        'cboMarker4
        '
        Me.cboMarker4.DisplayMember = "Text"
        Me.cboMarker4.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cboMarker4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMarker4.FormattingEnabled = True
        resources.ApplyResources(Me.cboMarker4, "cboMarker4")
        Me.cboMarker4.Name = "cboMarker4"
        Me.cboMarker4.Style = CType(9, DevComponents.DotNetBar.eDotNetBarStyle)
        '
        'FourMarkerSelector
        '
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.cboMarker4)
        Me.Controls.Add(Me.cboMarkerSet4)
        Me.Controls.Add(Me.cboMarker3)
        Me.Controls.Add(Me.cboMarkerSet3)
        Me.Name = "FourMarkerSelector"
        Me.Controls.SetChildIndex(Me.cboMarker2, 0)
        Me.Controls.SetChildIndex(Me.cboMarkerSet1, 0)
        Me.Controls.SetChildIndex(Me.cboMarker1, 0)
        Me.Controls.SetChildIndex(Me.cboMarkerSet3, 0)
        Me.Controls.SetChildIndex(Me.btnSelect, 0)
        Me.Controls.SetChildIndex(Me.cboMarkerSet2, 0)
        Me.Controls.SetChildIndex(Me.cboXYZ, 0)
        Me.Controls.SetChildIndex(Me.cboMarker3, 0)
        Me.Controls.SetChildIndex(Me.cboMarkerSet4, 0)
        Me.Controls.SetChildIndex(Me.cboMarker4, 0)
        Me.ResumeLayout(False)

    End Sub
    Protected WithEvents cboMarkerSet3 As DevComponents.DotNetBar.Controls.ComboBoxEx
    Protected WithEvents cboMarker3 As DevComponents.DotNetBar.Controls.ComboBoxEx
    Protected WithEvents cboMarkerSet4 As DevComponents.DotNetBar.Controls.ComboBoxEx
    Protected WithEvents cboMarker4 As DevComponents.DotNetBar.Controls.ComboBoxEx
End Class
