''' <summary>
''' Adds a new 3-Space sensor to the library, then rebuilds the devices panel to show it.
''' </summary>
Friend Class c3SpaceSensor_ManagerEditor
    Private Sub AddBtn_Click(ByVal sender As Object, ByVal e As EventArgs) Handles AddBtn.Click
        EVaRT_dll_Declarations.Device_Add("3SpaceSensor")
        MainForm.ctlDevicesPanel.RebuildMe()
    End Sub

End Class
