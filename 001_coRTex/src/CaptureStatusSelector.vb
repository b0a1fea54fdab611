''' <summary>
''' A user control that pairs an icon with a check box whose text names a capture status.
''' SetCheckFromStatus ticks the box only when that exact text appears in the given status array.
''' Every real change of the checked state, including one made by SetCheckFromStatus, raises
''' ValueChanged with the control itself as sender.
''' </summary>
Public Class CaptureStatusSelector
    Public Sub New(ByVal Icon As System.Drawing.Image, ByVal Text As String)
        InitializeComponent()

        m_CB.Text = Text
        m_Icon.Image = Icon

    End Sub

    Public Event ValueChanged(ByVal Sender As CaptureStatusSelector)

    Public Function IsChecked() As Boolean
        Return m_CB.Checked
    End Function
    Public Function GetImage() As Image
        Return m_Icon.Image
    End Function
    Public Function GetText() As String
        Return m_CB.Text
    End Function

    Public Sub SetCheckFromStatus(ByVal CurrentStatus() As String)
        If Array.IndexOf(CurrentStatus, m_CB.Text) <> -1 Then
            m_CB.Checked = True
        Else
            m_CB.Checked = False
        End If
    End Sub


    Private Sub m_CB_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles m_CB.CheckedChanged
        RaiseEvent ValueChanged(Me)
    End Sub

End Class
