<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ReferencedSegmentSelector
    Inherits coRTex.SegmentSelector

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ReferencedSegmentSelector))
        Me.cboReferenceSegment = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.cboReferenceMarkerSet = New DevComponents.DotNetBar.Controls.ComboBoxEx()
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
        'cboReferenceSegment
        '
        Me.cboReferenceSegment.DisplayMember = "Text"
        Me.cboReferenceSegment.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cboReferenceSegment.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboReferenceSegment.FormattingEnabled = True
        resources.ApplyResources(Me.cboReferenceSegment, "cboReferenceSegment")
        Me.cboReferenceSegment.Name = "cboReferenceSegment"
        Me.cboReferenceSegment.Style = DevComponents.DotNetBar.eDotNetBarStyle.OfficeMobile2014
        '
        'cboReferenceMarkerSet
        '
        Me.cboReferenceMarkerSet.DisplayMember = "Text"
        Me.cboReferenceMarkerSet.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cboReferenceMarkerSet.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboReferenceMarkerSet.FormattingEnabled = True
        resources.ApplyResources(Me.cboReferenceMarkerSet, "cboReferenceMarkerSet")
        Me.cboReferenceMarkerSet.Name = "cboReferenceMarkerSet"
        Me.cboReferenceMarkerSet.Style = DevComponents.DotNetBar.eDotNetBarStyle.OfficeMobile2014
        '
        'ReferencedSegmentSelector
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.cboReferenceMarkerSet)
        Me.Controls.Add(Me.cboReferenceSegment)
        Me.Name = "ReferencedSegmentSelector"
        Me.Controls.SetChildIndex(Me.cboMarkerSet, 0)
        Me.Controls.SetChildIndex(Me.cboSegment, 0)
        Me.Controls.SetChildIndex(Me.cboXYZ, 0)
        Me.Controls.SetChildIndex(Me.btnSelect, 0)
        Me.Controls.SetChildIndex(Me.cboReferenceSegment, 0)
        Me.Controls.SetChildIndex(Me.cboReferenceMarkerSet, 0)
        Me.ResumeLayout(False)

    End Sub
    Protected WithEvents cboReferenceSegment As DevComponents.DotNetBar.Controls.ComboBoxEx
    Protected WithEvents cboReferenceMarkerSet As DevComponents.DotNetBar.Controls.ComboBoxEx

End Class
