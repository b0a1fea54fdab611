' A user control whose button passes the main form's devices panel to a connect form, then shows
' and focuses it. The file also holds two device-manager classes, and one of them reads a
' frames-per-second value from the capture library when it is constructed.
Imports System.Windows.Forms
Imports EVaRT_dll_Declarations

Friend Class CybergloveControlButton
    Inherits MyUserControl
    ''' <summary>
    ''' The form is created once per control, so each click shows the same instance again instead of
    ''' opening a new one.
    ''' </summary>
    Private ConnectForm As New CybergloveConnectForm
    Public Sub New()
        MyBase.New()
        InitializeComponent()

    End Sub

    Private Sub btnResetDrivers_Click(sender As Object, e As EventArgs) Handles btnResetDrivers.Click
        ConnectForm.SetDevicesControl(My.Forms.MainForm.ctlDevicesPanel)
        ConnectForm.Show()
        ConnectForm.Focus()
    End Sub

End Class

Friend Class CybergloveDeviceManager
    Private m_bRecording As Boolean
    Private m_szFilename As String
    Private m_iFramesPerSecond As Integer
    Private m_bReset As Boolean = False
    Public Sub New()
        m_iFramesPerSecond = MocapDevices_GetFramesPerSecond(2)
    End Sub
End Class
Friend Class ShapehandGlovesDeviceManager
    Public Sub New()
    End Sub
End Class
