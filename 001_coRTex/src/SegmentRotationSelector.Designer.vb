<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SegmentRotationSelector
    Inherits coRTex.ReferencedSegmentSelector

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SegmentRotationSelector))
        Me.cboAngleOrder = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.ComboItem4 = New DevComponents.Editors.ComboItem()
        Me.ComboItem5 = New DevComponents.Editors.ComboItem()
        Me.ComboItem6 = New DevComponents.Editors.ComboItem()
        Me.ComboItem7 = New DevComponents.Editors.ComboItem()
        Me.ComboItem8 = New DevComponents.Editors.ComboItem()
        Me.ComboItem9 = New DevComponents.Editors.ComboItem()
        Me.ComboItem10 = New DevComponents.Editors.ComboItem()
        Me.ComboItem11 = New DevComponents.Editors.ComboItem()
        Me.ComboItem12 = New DevComponents.Editors.ComboItem()
        Dim ComboItem1 As DevComponents.Editors.ComboItem = New DevComponents.Editors.ComboItem()
        Dim ComboItem2 As DevComponents.Editors.ComboItem = New DevComponents.Editors.ComboItem()
        Dim ComboItem3 As DevComponents.Editors.ComboItem = New DevComponents.Editors.ComboItem()
        Me.SuspendLayout()
        '
        'cboReferenceSegment
        '
        resources.ApplyResources(Me.cboReferenceSegment, "cboReferenceSegment")
        '
        'cboReferenceMarkerSet
        '
        resources.ApplyResources(Me.cboReferenceMarkerSet, "cboReferenceMarkerSet")
        '
        'cboSegment
        '
        resources.ApplyResources(Me.cboSegment, "cboSegment")
        '
        'btnSelect
        '
        resources.ApplyResources(Me.btnSelect, "btnSelect")
        '
        'ComboItem1
        '
        resources.ApplyResources(ComboItem1, "ComboItem1")
        '
        'ComboItem2
        '
        resources.ApplyResources(ComboItem2, "ComboItem2")
        '
        'ComboItem3
        '
        resources.ApplyResources(ComboItem3, "ComboItem3")
        '
        'cboAngleOrder
        '
        Me.cboAngleOrder.DisplayMember = "Text"
        Me.cboAngleOrder.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cboAngleOrder.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboAngleOrder.FormattingEnabled = True
        resources.ApplyResources(Me.cboAngleOrder, "cboAngleOrder")
        Me.cboAngleOrder.Items.AddRange(New Object() {ComboItem1, ComboItem2, ComboItem3, Me.ComboItem4, Me.ComboItem5, Me.ComboItem6, Me.ComboItem7, Me.ComboItem8, Me.ComboItem9, Me.ComboItem10, Me.ComboItem11, Me.ComboItem12})
        Me.cboAngleOrder.Name = "cboAngleOrder"
        Me.cboAngleOrder.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2010
        '
        'ComboItem4
        '
        resources.ApplyResources(Me.ComboItem4, "ComboItem4")
        '
        'ComboItem5
        '
        resources.ApplyResources(Me.ComboItem5, "ComboItem5")
        '
        'ComboItem6
        '
        resources.ApplyResources(Me.ComboItem6, "ComboItem6")
        '
        'ComboItem7
        '
        resources.ApplyResources(Me.ComboItem7, "ComboItem7")
        '
        'ComboItem8
        '
        resources.ApplyResources(Me.ComboItem8, "ComboItem8")
        '
        'ComboItem9
        '
        resources.ApplyResources(Me.ComboItem9, "ComboItem9")
        '
        'ComboItem10
        '
        resources.ApplyResources(Me.ComboItem10, "ComboItem10")
        '
        'ComboItem11
        '
        resources.ApplyResources(Me.ComboItem11, "ComboItem11")
        '
        'ComboItem12
        '
        resources.ApplyResources(Me.ComboItem12, "ComboItem12")
        '
        'SegmentRotationSelector
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.cboAngleOrder)
        Me.IncludeGlobal = True
        Me.IncludeParent = True
        Me.Name = "SegmentRotationSelector"
        Me.Controls.SetChildIndex(Me.cboMarkerSet, 0)
        Me.Controls.SetChildIndex(Me.cboReferenceSegment, 0)
        Me.Controls.SetChildIndex(Me.cboReferenceMarkerSet, 0)
        Me.Controls.SetChildIndex(Me.cboSegment, 0)
        Me.Controls.SetChildIndex(Me.cboXYZ, 0)
        Me.Controls.SetChildIndex(Me.btnSelect, 0)
        Me.Controls.SetChildIndex(Me.cboAngleOrder, 0)
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents cboAngleOrder As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents ComboItem4 As DevComponents.Editors.ComboItem
    Friend WithEvents ComboItem5 As DevComponents.Editors.ComboItem
    Friend WithEvents ComboItem6 As DevComponents.Editors.ComboItem
    Friend WithEvents ComboItem7 As DevComponents.Editors.ComboItem
    Friend WithEvents ComboItem8 As DevComponents.Editors.ComboItem
    Friend WithEvents ComboItem9 As DevComponents.Editors.ComboItem
    Friend WithEvents ComboItem10 As DevComponents.Editors.ComboItem
    Friend WithEvents ComboItem11 As DevComponents.Editors.ComboItem
    Friend WithEvents ComboItem12 As DevComponents.Editors.ComboItem
End Class
