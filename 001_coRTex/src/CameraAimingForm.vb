' Hosts the aiming wizard page CalWiz_Aiming1 in a form that is hidden and shown rather than
' destroyed. A user close saves the form's state through RememberState, then cancels the close and
' only hides the form. Each visibility change drives the page: showing opens it with direction 1
' and returns focus to MainForm, and hiding closes it. Changes to the selected cameras refresh the
' page with reason 0, through a subscription made in the constructor. HandleKey maps PageUp and
' PageDown to the previous-camera and next-camera hotkey tasks in the current program mode, and
' returns True only for those two keys.
Partial Friend Class CameraAimingForm
    Inherits coRTex.SmartForm

    Public Sub RefreshMe()
        CalWiz_Aiming1.RefreshMe(0)
    End Sub

    Public Function HandleKey(ByVal keyCode As System.Windows.Forms.Keys) As Boolean
        Select Case keyCode
            Case System.Windows.Forms.Keys.PageUp
                HotKeyTask.PrevCamera.Perform(g_ProgramMode)
                Return True
            Case System.Windows.Forms.Keys.PageDown
                HotKeyTask.NextCamera.Perform(g_ProgramMode)
                Return True
        End Select
        Return False
    End Function


    Private Sub FormClosing_Handler(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        RememberState()
        If e.CloseReason = CloseReason.UserClosing Then
            e.Cancel = True
            Me.Visible = False
        End If
    End Sub
    Private Sub CalWiz_Aiming_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Me.Visible Then
            CalWiz_Aiming1.DoOpen(1)
            My.Forms.MainForm.TakeFocus()
        Else
            CalWiz_Aiming1.DoClose()
        End If
    End Sub
    Sub New()
        MyBase.New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        coRTex.Events.SelectedCamerasChangedSubscribe(New coRTex.Events.OnSelectedCamerasChangedEventHandler(AddressOf RefreshMe))
    End Sub
End Class
