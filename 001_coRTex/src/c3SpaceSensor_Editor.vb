''' <summary>
''' Removes the sensor held in the editor's Tag from the library, then rebuilds the devices panel.
''' </summary>
Friend Class c3SpaceSensor_Editor
    Private Sub RemoveBtn_Click(ByVal sender As Object, ByVal e As EventArgs) Handles RemoveBtn.Click
        Dim obj As c3SpaceSensor = CType(Me.Tag, c3SpaceSensor)
        EVaRT_dll_Declarations.Device_Remove("3SpaceSensor", obj.m_Index)
        MainForm.ctlDevicesPanel.RebuildMe()
    End Sub

End Class
