' Adds an MQ16 device, then rebuilds the devices panel to show it.
Partial Friend Class MQ16_ManagerEditor

    Private Sub AddBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddBtn.Click
        MQ16_Add()
        MainForm.ctlDevicesPanel.RebuildMe()
    End Sub
End Class
