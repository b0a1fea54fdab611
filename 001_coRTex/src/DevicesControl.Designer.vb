<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class DevicesControl
    Inherits MyUserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DevicesControl))
        Me.DevicesTree = New SylaFen.SylaFen()
        Me.TimerRefresh = New System.Windows.Forms.Timer(Me.components)
        Me.EncoderMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ForcePlateMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnAdd = New DevComponents.DotNetBar.ButtonX()
        Me.btnAddEncoder = New DevComponents.DotNetBar.ButtonItem()
        Me.btnAddKistler = New DevComponents.DotNetBar.ButtonItem()
        Me.btnAddDalriZo = New DevComponents.DotNetBar.ButtonItem()
        Me.btnAddDelsys = New DevComponents.DotNetBar.ButtonItem()
        Me.btnAddNoraxon = New DevComponents.DotNetBar.ButtonItem()
        Me.btnAdd3SpaceDongle = New DevComponents.DotNetBar.ButtonItem()
        Me.btn3SpaceSensor = New DevComponents.DotNetBar.ButtonItem()
        Me.btnAddTobii = New DevComponents.DotNetBar.ButtonItem()
        Me.btnAddTestDevice = New DevComponents.DotNetBar.ButtonItem()
        Me.SuspendLayout()
        '
        'DevicesTree
        '
        resources.ApplyResources(Me.DevicesTree, "DevicesTree")
        Me.DevicesTree.EditorPanelMinSize = 25
        Me.DevicesTree.GridToolbarVisible = True
        Me.DevicesTree.Name = "DevicesTree"
        Me.DevicesTree.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.DevicesTree.PropertyPanelMinSize = 25
        Me.DevicesTree.PropertySort = System.Windows.Forms.PropertySort.NoSort
        Me.DevicesTree.ShowItemEditing = True
        Me.DevicesTree.SplitterHeight = 105
        Me.DevicesTree.SubSplitterHeight = 115
        Me.DevicesTree.TreePanelMinSize = 25
        '
        'TimerRefresh
        '
        Me.TimerRefresh.Interval = 4000
        '
        'EncoderMenuItem
        '
        Me.EncoderMenuItem.Name = "EncoderMenuItem"
        resources.ApplyResources(Me.EncoderMenuItem, "EncoderMenuItem")
        '
        'ForcePlateMenuItem
        '
        Me.ForcePlateMenuItem.Name = "ForcePlateMenuItem"
        resources.ApplyResources(Me.ForcePlateMenuItem, "ForcePlateMenuItem")
        '
        'btnAdd
        '
        Me.btnAdd.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        resources.ApplyResources(Me.btnAdd, "btnAdd")
        Me.btnAdd.AutoExpandOnClick = True
        Me.btnAdd.ColorTable = CType(3, DevComponents.DotNetBar.eButtonColor)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.SplitButton = True
        Me.btnAdd.Style = CType(9, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.btnAdd.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.btnAddEncoder, Me.btnAddKistler, Me.btnAddDalriZo, Me.btnAddDelsys, Me.btnAddNoraxon, Me.btnAdd3SpaceDongle, Me.btn3SpaceSensor, Me.btnAddTobii, Me.btnAddTestDevice})
        '
        'btnAddEncoder
        '
        Me.btnAddEncoder.GlobalItem = False
        Me.btnAddEncoder.Name = "btnAddEncoder"
        resources.ApplyResources(Me.btnAddEncoder, "btnAddEncoder")
        '
        'btnAddKistler
        '
        Me.btnAddKistler.Name = "btnAddKistler"
        resources.ApplyResources(Me.btnAddKistler, "btnAddKistler")
        '
        'btnAddDalriZo
        '
        Me.btnAddDalriZo.Name = "btnAddDalriZo"
        resources.ApplyResources(Me.btnAddDalriZo, "btnAddDalriZo")
        '
        'btnAddDelsys
        '
        Me.btnAddDelsys.Name = "btnAddDelsys"
        resources.ApplyResources(Me.btnAddDelsys, "btnAddDelsys")
        '
        'btnAddNoraxon
        '
        Me.btnAddNoraxon.Name = "btnAddNoraxon"
        resources.ApplyResources(Me.btnAddNoraxon, "btnAddNoraxon")
        '
        'btnAdd3SpaceDongle
        '
        Me.btnAdd3SpaceDongle.Name = "btnAdd3SpaceDongle"
        resources.ApplyResources(Me.btnAdd3SpaceDongle, "btnAdd3SpaceDongle")
        '
        'btn3SpaceSensor
        '
        Me.btn3SpaceSensor.GlobalItem = False
        Me.btn3SpaceSensor.Name = "btn3SpaceSensor"
        resources.ApplyResources(Me.btn3SpaceSensor, "btn3SpaceSensor")
        '
        'btnAddTobii
        '
        Me.btnAddTobii.Name = "btnAddTobii"
        resources.ApplyResources(Me.btnAddTobii, "btnAddTobii")
        '
        'btnAddTestDevice
        '
        Me.btnAddTestDevice.GlobalItem = False
        Me.btnAddTestDevice.Name = "btnAddTestDevice"
        resources.ApplyResources(Me.btnAddTestDevice, "btnAddTestDevice")
        '
        'DevicesControl
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.btnAdd)
        Me.Controls.Add(Me.DevicesTree)
        Me.Name = "DevicesControl"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents DevicesTree As SylaFen.SylaFen
    Friend WithEvents TimerRefresh As System.Windows.Forms.Timer
    Friend WithEvents EncoderMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ForcePlateMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents btnAdd As DevComponents.DotNetBar.ButtonX
    Private WithEvents btnAddEncoder As DevComponents.DotNetBar.ButtonItem
    Private WithEvents btnAddKistler As DevComponents.DotNetBar.ButtonItem
    Private WithEvents btnAddDelsys As DevComponents.DotNetBar.ButtonItem
    Private WithEvents btnAddTobii As DevComponents.DotNetBar.ButtonItem
    Private WithEvents btnAdd3SpaceDongle As DevComponents.DotNetBar.ButtonItem
    Private WithEvents btn3SpaceSensor As DevComponents.DotNetBar.ButtonItem
    Private WithEvents btnAddDalriZo As DevComponents.DotNetBar.ButtonItem
    Private WithEvents btnAddNoraxon As DevComponents.DotNetBar.ButtonItem
    Private WithEvents btnAddTestDevice As DevComponents.DotNetBar.ButtonItem

End Class
