' Shows a progress bar and status label, optionally animated by a background thread.
' StartAnimation stores the message, delay and step in shared fields, sets the run flag and starts
' DoAnimation. DoAnimation loops until StopAnimation clears that flag, joins the thread and blanks
' the control.
Imports System.ComponentModel

Public Class ProgressControl
    Inherits MyUserControl

#Region "Properties"
    Private Delegate Sub UiAction()         'Used with Invoke method

    Private m_AnimationThread As System.Threading.Thread = Nothing
    Private m_KeepAnimating As Boolean = False
    ''' <summary>
    ''' These settings are Shared, so they are common to every instance, and the lambdas in
    ''' DoAnimation read them at the moment they run.
    ''' </summary>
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
        m_Progress.Value = 0
        m_Label.Text = ""
        m_CurrentValue = 0

    End Sub

#End Region

#Region "Methods"
    Public Sub ResetAnimation(ByVal Text As String)
        m_Label.Text = Text
        m_Progress.Value = 0
        m_CurrentValue = 0
    End Sub
    Public Sub Animate(ByVal incBy As Double)
        m_CurrentValue += incBy
        ' The running total is rounded and wraps past 100: a total of 100.5 gives CInt(101.0) =
        ' 101, and 101 Mod 101 = 0, so the bar starts again from empty.
        m_Progress.Value = CInt(0.5 + m_CurrentValue) Mod 101
    End Sub

    Public Property StatusText() As String
        Get
            Return m_Label.Text
        End Get
        Set(ByVal Value As String)
            m_Label.Text = Value
        End Set
    End Property

    Public Sub StartAnimation(ByVal Message As String, Optional ByVal TimeoutMillis As Int32 = 10, Optional ByVal IncRate As Double = 1.0)
        m_AnimationTimeout = TimeoutMillis
        m_AnimationRate = IncRate
        m_AnimationMessage = Message
        m_KeepAnimating = True
        m_AnimationThread = New System.Threading.Thread(AddressOf DoAnimation)
        m_AnimationThread.Priority = System.Threading.ThreadPriority.Highest
        m_AnimationThread.Start()
    End Sub

    Private Sub DoAnimation()
        ' This runs on the worker thread, so each control update is marshalled to the UI thread,
        ' and Invoke blocks until that update completes.
        Me.Invoke(New UiAction(Sub() ResetAnimation(m_AnimationMessage)))
        Do While m_KeepAnimating
            Me.Invoke(New UiAction(Sub() Animate(m_AnimationRate)))
            Me.Invoke(New UiAction(Sub() Me.Refresh()))
            System.Threading.Thread.Sleep(m_AnimationTimeout)
        Loop
    End Sub

    Public Sub StopAnimation()
        If m_AnimationThread IsNot Nothing Then
            m_KeepAnimating = False
            ' Wait for the loop to see the cleared flag and exit before dropping the thread,
            ' processing messages meanwhile so its pending Invoke calls can complete.
            Do While Not m_AnimationThread.Join(10)
                System.Windows.Forms.Application.DoEvents()
            Loop
            m_AnimationThread = Nothing
        End If
        ' Invoke needs a window handle, so the final reset is skipped when the control's handle
        ' was never created.
        If IsHandleCreated Then
            Me.Invoke(New UiAction(Sub() ResetAnimation("")))
        End If
    End Sub
#End Region

End Class
