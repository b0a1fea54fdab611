''' <summary>
''' A user control with two buttons that act on motion-capture gloves. The reset button does nothing
''' while the live-mode dashboard is live, and otherwise asks the user to confirm with OK or Cancel.
''' On OK it shows a wait cursor, calls MocapDevices_Reset(-2) and rebuilds the devices panel,
''' reporting any exception in a message box before restoring the cursor. The connections handler
''' reuses one connect form, points it at the devices panel, then shows and focuses it.
''' </summary>
Friend Class ShapehandControlButton
    Inherits MyUserControl


    Dim ConnectForm As New CybergloveConnectForm

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Private Sub btnResetDrivers_Click(sender As Object, e As EventArgs) Handles btnResetDrivers.Click
        Try
            If MainForm.ctlLiveModeDashBoard.IsLive Then
                MsgBox("You must press pause to reset Shapehand Gloves")
                Exit Sub
            Else
                If MsgBox("Be sure the Measurand Data collector is connected and has indicated success" & vbCrLf & "with the proper number of beeps, then press OK to continue", MsgBoxStyle.OkCancel) = MsgBoxResult.Ok Then
                    MainForm.Cursor = Cursors.WaitCursor
                    MocapDevices_Reset(-2)
                    MainForm.ctlDevicesPanel.RebuildMe()
                End If
            End If
        Catch ex2 As Exception
            MsgBox("Exception resetting Shapehand Gloves: " + ex2.ToString)
        End Try

        MainForm.Cursor = Cursors.Default
    End Sub

    Private Sub ButtonConnections_Click(sender As Object, e As EventArgs)
        ConnectForm.SetDevicesControl(MainForm.ctlDevicesPanel)
        ConnectForm.Show()
        ConnectForm.Focus()
    End Sub
End Class
