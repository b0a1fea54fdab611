' Shows a progress bar in a separate form that is driven only through shared members.
' StartAnimation records the message, delay and step and starts a thread. On that thread,
' DoAnimation creates and shows the form, steps the bar until the shared flag is cleared, and then
' closes it. StopAnimation clears the flag and waits for that thread to finish.
Imports System.ComponentModel

Public Class ProgressPopup

#Region "Properties"
    Private Shared m_AnimationThread As System.Threading.Thread = Nothing
    Private Shared m_KeepAnimating As Boolean = False
    Private Shared m_AnimationRate As Double = 1.0
    Private Shared m_AnimationTimeout As Int32 = 10
    Private Shared m_AnimationMessage As String = Nothing

    Private m_CurrentValue As Double

#End Region

#Region "Constructor"
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub
#End Region

#Region "Methods"
    Public Shared Function IsAnimating() As Boolean
        ' Returns True between StartAnimation and the end of StopAnimation.
        Return m_AnimationThread IsNot Nothing
    End Function
    Public Shared Function GetAnimationMessage() As String
        Return m_AnimationMessage
    End Function

    Public Shared Sub StartAnimation(ByVal Message As String, Optional ByVal TimeoutMillis As Int32 = 10, Optional ByVal IncRate As Double = 1.0)
        m_AnimationTimeout = TimeoutMillis
        m_AnimationRate = IncRate
        m_AnimationMessage = Message
        m_KeepAnimating = True
        m_AnimationThread = New System.Threading.Thread(AddressOf DoAnimation)
        m_AnimationThread.Priority = System.Threading.ThreadPriority.Highest
        m_AnimationThread.Start()
    End Sub

    Private Shared Sub DoAnimation()
        Dim P As New ProgressPopup
        P.m_Progress.ResetAnimation(m_AnimationMessage)
        P.Show()
        Do While m_KeepAnimating
            P.m_Progress.Animate(m_AnimationRate)
            P.Refresh()
            System.Threading.Thread.Sleep(m_AnimationTimeout)
        Loop
        P.Close()
    End Sub

    Public Shared Sub StopAnimation()
        If m_AnimationThread IsNot Nothing Then
            m_KeepAnimating = False
            ' Blocks the caller until the loop sees the cleared flag and the form has been closed.
            m_AnimationThread.Join()
            m_AnimationThread = Nothing
        End If
    End Sub

    Private Sub m_Progress_VisibleChanged(sender As Object, e As EventArgs) Handles m_Progress.VisibleChanged
        If Me.Visible Then
            ' Center the dialog
            Dim area = My.Computer.Screen.WorkingArea
            ' Centres the form horizontally and places it a third of the way down. For example, a
            ' 1920x1040 area at the origin with a 400x100 form gives Left 760 and Top CInt(346.67
            ' - 50) = 297.
            Dim centerX As Integer = CInt(area.Width / 2 - Me.Width / 2 + area.X)
            Dim centerY As Integer = CInt(area.Height / 3 - Me.Height / 2 + area.Y)
            Me.Left = centerX
            Me.Top = centerY

        End If
    End Sub
#End Region

End Class
