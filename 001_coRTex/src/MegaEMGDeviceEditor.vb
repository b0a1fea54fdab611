''' <summary>
''' EMGListItem pairs a display name with a Tag object. Both editor buttons call EMG_Devices_Init
''' first, then either run EMG_Devices_Manage(0) or open MegaEMGConfigForm.
''' </summary>
Friend Structure EMGListItem
    Dim sName As String
    Dim Tag As Object
End Structure
Partial Friend Class MegaEMGDeviceEditor
    Sub RefreshMe()

    End Sub
    Private Sub btnCalibrate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalibrate.Click
        EMG_Devices_Init()
        EMG_Devices_Manage(0)
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        EMG_Devices_Init()
        MegaEMGConfigForm.LoadOrPop()
    End Sub
End Class
