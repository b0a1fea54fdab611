<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SegmentSelector
    Inherits coRTex.MarkerSetSelector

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SegmentSelector))
        Me.cboSegment = New DevComponents.DotNetBar.Controls.ComboBoxEx()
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
        'cboSegment
        '
        Me.cboSegment.DisplayMember = "Text"
        Me.cboSegment.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cboSegment.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSegment.FormattingEnabled = True
        resources.ApplyResources(Me.cboSegment, "cboSegment")
        Me.cboSegment.Name = "cboSegment"
        Me.cboSegment.Style = DevComponents.DotNetBar.eDotNetBarStyle.OfficeMobile2014
        '
        'SegmentSelector
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.cboSegment)
        Me.Name = "SegmentSelector"
        Me.Controls.SetChildIndex(Me.cboMarkerSet, 0)
        Me.Controls.SetChildIndex(Me.btnSelect, 0)
        Me.Controls.SetChildIndex(Me.cboXYZ, 0)
        Me.Controls.SetChildIndex(Me.cboSegment, 0)
        Me.ResumeLayout(False)

    End Sub
    Protected WithEvents cboSegment As DevComponents.DotNetBar.Controls.ComboBoxEx
End Class
