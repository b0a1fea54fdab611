''' <summary>
''' The MegaEMG configuration window the device editor opens after EMG_Devices_Init.
''' </summary>
Friend Class MegaEMGConfigForm
    Inherits SmartForm

    Private WithEvents btnClose As New Button With {.Text = "Close"}

    Public Sub New()
        Text = "MegaEMG Configuration"
        FormBorderStyle = FormBorderStyle.FixedToolWindow
        ClientSize = New Size(240, 80)
        btnClose.Location = New Point(150, 45)
        Controls.Add(btnClose)
        CancelButton = btnClose
    End Sub

    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnClose.Click
        Visible = False
    End Sub
End Class
