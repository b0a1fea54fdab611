''' <summary>
''' Each add button creates a new top-level device by passing one fixed AsyncDeviceType and Nothing
''' as the parent to AsyncDevice_CreateDevice. The constructor removes the test-device entry from
''' the add menu, so that type cannot be chosen here. GenericDeviceTreeElement holds only an untyped
''' Tag.
''' </summary>
Public Class GenericDeviceManagerEditor
    Public Sub New()

        ' This call is required by the designer.
        Me.InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.btnAdd.SubItems.Remove(Me.btnAddTestDevice)
    End Sub

    Private Sub btnAddEncoder_Click(sender As Object, e As EventArgs) Handles btnAddEncoder.Click
        ' Nothing as the parent handle sets this apart from GenericDeviceEditor's add-child path,
        ' which passes the selected device's handle.
        AsyncDevice_CreateDevice(AsyncDeviceType.COMEncoder, Nothing)
    End Sub

    Private Sub btnAddKistler_Click(sender As Object, e As EventArgs) Handles btnAddKistler.Click
        AsyncDevice_CreateDevice(AsyncDeviceType.KistlerDigitalController, Nothing)
    End Sub


    Private Sub btnAddTobii_Click(sender As Object, e As EventArgs) Handles btnAddTobii.Click
        AsyncDevice_CreateDevice(AsyncDeviceType.TobiiEyeTracker, Nothing)
    End Sub

    Private Sub btnAddDelsys_Click(sender As Object, e As EventArgs) Handles btnAddDelsys.Click
        AsyncDevice_CreateDevice(AsyncDeviceType.DelsysTrignoBase, Nothing)
    End Sub

    Private Sub btnAddDalriZo_Click(sender As Object, e As EventArgs) Handles btnAddDalriZo.Click
        AsyncDevice_CreateDevice(AsyncDeviceType.Async_DalriZoController, Nothing)
    End Sub

    ''' <summary>
    ''' The method name differs from its button name; the Handles clause alone binds it to
    ''' btnAdd3SpaceDongle.
    ''' </summary>
    Private Sub btnAdd3Space_Click(sender As Object, e As EventArgs) Handles btnAdd3SpaceDongle.Click
        AsyncDevice_CreateDevice(AsyncDeviceType.ThreeSpaceSensorArray, Nothing)
    End Sub

    Private Sub btn3SpaceSensor_Click(sender As Object, e As EventArgs) Handles btn3SpaceSensor.Click
        AsyncDevice_CreateDevice(AsyncDeviceType.ThreeSpaceSensor, Nothing)
    End Sub

    Private Sub btnAddNoraxon_Click(sender As Object, e As EventArgs) Handles btnAddNoraxon.Click
        AsyncDevice_CreateDevice(AsyncDeviceType.Async_NoraxonBase, Nothing)
    End Sub
End Class
''' <summary>
''' Only holds a Tag value, with no behaviour of its own.
''' </summary>
Public Class GenericDeviceTreeElement
    Public Tag As Object
End Class
