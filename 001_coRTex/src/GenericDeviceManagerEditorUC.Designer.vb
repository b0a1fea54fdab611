<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class GenericDeviceManagerEditor
    Inherits System.Windows.Forms.UserControl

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(GenericDeviceManagerEditor))
        Me.btnAdd = New DevComponents.DotNetBar.ButtonX
        Me.btnAddEncoder = New DevComponents.DotNetBar.ButtonItem
        Me.btnAddKistler = New DevComponents.DotNetBar.ButtonItem
        Me.btnAddDelsys = New DevComponents.DotNetBar.ButtonItem
        Me.btnAddTobii = New DevComponents.DotNetBar.ButtonItem
        Me.btnAdd3SpaceDongle = New DevComponents.DotNetBar.ButtonItem
        Me.btn3SpaceSensor = New DevComponents.DotNetBar.ButtonItem
        Me.btnAddDalriZo = New DevComponents.DotNetBar.ButtonItem
        Me.btnAddTestDevice = New DevComponents.DotNetBar.ButtonItem
        Me.btnAddBertec = New DevComponents.DotNetBar.ButtonItem
        Me.btnAddNoraxon = New DevComponents.DotNetBar.ButtonItem
        Me.SuspendLayout()
        '
        'btnAdd
        '
        Me.btnAdd.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        resources.ApplyResources(Me.btnAdd, "btnAdd")
        Me.btnAdd.AutoExpandOnClick = True
        Me.btnAdd.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.SplitButton = True
        Me.btnAdd.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btnAdd.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.btnAddEncoder, Me.btnAddKistler, Me.btnAddDelsys, Me.btnAddTobii, Me.btnAdd3SpaceDongle, Me.btn3SpaceSensor, Me.btnAddDalriZo, Me.btnAddTestDevice, Me.btnAddNoraxon})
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
        'btnAddDelsys
        '
        Me.btnAddDelsys.Name = "btnAddDelsys"
        resources.ApplyResources(Me.btnAddDelsys, "btnAddDelsys")
        '
        'btnAddTobii
        '
        Me.btnAddTobii.Name = "btnAddTobii"
        resources.ApplyResources(Me.btnAddTobii, "btnAddTobii")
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
        'btnAddDalriZo
        '
        Me.btnAddDalriZo.Name = "btnAddDalriZo"
        resources.ApplyResources(Me.btnAddDalriZo, "btnAddDalriZo")
        '
        'btnAddTestDevice
        '
        Me.btnAddTestDevice.GlobalItem = False
        Me.btnAddTestDevice.Name = "btnAddTestDevice"
        resources.ApplyResources(Me.btnAddTestDevice, "btnAddTestDevice")
        '
        'btnAddBertec
        '
        Me.btnAddBertec.Name = "btnAddBertec"
        resources.ApplyResources(Me.btnAddBertec, "btnAddBertec")
        '
        'btnAddNoraxon
        '
        Me.btnAddNoraxon.GlobalItem = False
        Me.btnAddNoraxon.Name = "btnAddNoraxon"
        resources.ApplyResources(Me.btnAddNoraxon, "btnAddNoraxon")
        '
        'GenericDeviceManagerEditor
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.Controls.Add(Me.btnAdd)
        Me.Name = "GenericDeviceManagerEditor"
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents btnAdd As DevComponents.DotNetBar.ButtonX
    Private WithEvents btnAddKistler As DevComponents.DotNetBar.ButtonItem
    Private WithEvents btnAddBertec As DevComponents.DotNetBar.ButtonItem
    Private WithEvents btnAddTobii As DevComponents.DotNetBar.ButtonItem
    Private WithEvents btnAddDelsys As DevComponents.DotNetBar.ButtonItem
    Private WithEvents btnAddDalriZo As DevComponents.DotNetBar.ButtonItem
    Private WithEvents btnAdd3SpaceDongle As DevComponents.DotNetBar.ButtonItem
    Private WithEvents btnAddEncoder As DevComponents.DotNetBar.ButtonItem
    Private WithEvents btn3SpaceSensor As DevComponents.DotNetBar.ButtonItem
    Private WithEvents btnAddTestDevice As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents btnAddNoraxon As DevComponents.DotNetBar.ButtonItem
End Class
