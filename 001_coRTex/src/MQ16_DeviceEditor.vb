' Removes the MQ16_Device held in the form's Tag by its slot number, then rebuilds the devices
' panel.
Partial Friend Class MQ16_DeviceEditor

    Private Sub RemoveBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RemoveBtn.Click

        Dim device As MQ16_Device = Me.Tag

        MQ16_Remove(device.m_Index)
        MainForm.ctlDevicesPanel.RebuildMe()
    End Sub
End Class
