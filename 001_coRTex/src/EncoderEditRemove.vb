' Lets the user remove or reset the encoder handed in through SetEncoder, which must run first
' because both buttons pass MyEncoder.Handle. Remove then rebuilds the devices panel, while reset
' reopens the port, calls the monitoring toggle and restarts the panel's refresh timer.
Partial Friend Class EncoderEditRemove
    Private MyEncoder As EncoderClasses.COMEncoder
    Sub SetEncoder(ByRef Encoder As EncoderClasses.COMEncoder)
        'set up passed in encoder
        MyEncoder = Encoder
    End Sub
    Private Sub ButtonRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonRemove.Click
        Encoder_RemoveLiveEncoderDevice(MyEncoder.Handle)
        MainForm.ctlDevicesPanel.RebuildMe()

    End Sub
    Private Sub ButtonReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonReset.Click
        Encoder_ResetPort(MyEncoder.Handle)
        Encoder_ToggleMonitoring(1, MyEncoder.Handle)
        MainForm.ctlDevicesPanel.TimerRefresh.Start()

    End Sub
End Class
