Friend Class FixDialog
    'Since it's finishing, when you press next, it should just close the window
    Dim m_bFinishing As Boolean = False

    'This is used for the animation
    ' and the diagnostic can send a message instead of just dying
    Private m_SyncBarrier As New Threading.Semaphore(0, 1)

    'The diagnostic to report on
    Protected m_Diagnostic As LiveStreamDiagnostic = Nothing

    ''' <summary>
    ''' Passes Nothing, so MonitorDiagnostic cannot be used on this dialog.
    ''' </summary>
    Public Sub New()
        'Making a point I dont want to force people to use diagnostic
        Me.New(Nothing)
    End Sub

    Public Sub New(Diag As LiveStreamDiagnostic)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'These should happen in the designer but they keep breaking so I do like
        ' this now because I only have about 2 hours to get this done before school
        m_Progress.Visible = False
        m_lblProgressStatus.Text = ""

        Me.m_Diagnostic = Diag
    End Sub

    Public Property Title() As String
        Get
            Return m_lblTitle.Text
        End Get
        Set(ByVal value As String)
            m_lblTitle.Text = value
            ' Centres the title in its panel using the label width after the new text is set, e.g.
            ' a 300 wide panel and a 100 wide label give Left = 100.
            m_lblTitle.Left = CInt((m_PanelTitle.Width / 2) - (m_lblTitle.Width / 2))
        End Set
    End Property

    ''' <summary>
    ''' This will component runs when the user clicks to go to the commence with this process.
    ''' If you have any other UI or you want information from the user this is where you get that information.
    ''' Try to do the actual fixing on another thread and pulse the m_SyncBarrier semaphore, disable the Next button,
    ''' and call UpdateBody("Title", "Body") to update the information
    ''' </summary>
    Protected Overridable Sub DoNext()
    End Sub

    Protected Overridable Sub DoCancel()
        Me.Close()
    End Sub

    ''' <summary>
    ''' The last stage in the process, do nothing and perform a close.
    ''' </summary>
    Protected Overridable Sub DoFinish()

    End Sub

    Public Overridable Sub Custom(WhatToDo As String, ParamArray Args() As Object)

    End Sub

    Protected Sub StartAnimation(Message As String)
        m_Progress.StartAnimation(Message, 10, 1)
        ' BeginInvoke queues the change on the UI thread, so this can be called from a worker
        ' thread, but the bar shows later, not at once.
        BeginInvoke(Sub()
                        m_Progress.Visible = True
                    End Sub)
    End Sub

    Protected Sub StopAnimation()
        BeginInvoke(Sub()
                        m_Progress.Visible = False
                    End Sub)
        m_Progress.StopAnimation()
    End Sub

    Private Sub m_btnNext_Click(sender As Object, e As EventArgs) Handles m_btnNext.Click
        ' Set by UpdateButtons. When finishing, Next runs DoFinish and always closes the form.
        If m_bFinishing Then
            DoFinish()
            Me.Close()
        Else
            DoNext()
        End If
    End Sub

    Private Sub m_btnCancel_Click(sender As Object, e As EventArgs) Handles m_btnCancel.Click
        DoCancel()
    End Sub

    Protected Sub UpdateButtons(bCanCancel As Boolean, bCanNextFinish As Boolean, bFinishing As Boolean)
        m_bFinishing = bFinishing

        If bFinishing Then
            m_btnNext.Text = "Done"
        Else
            m_btnNext.Text = "Next"
        End If

        m_btnNext.Visible = bCanNextFinish
        m_btnCancel.Visible = bCanCancel
    End Sub

    Protected Sub UpdateBody(BodyTitle As String, Body As String)
        m_lblBodyTitle.Text = BodyTitle
        m_lblBody.Text = Body
    End Sub

    Protected Sub UpdateWhatIsShowing(bWarning As Boolean, bBody As Boolean, bControls As Boolean)
        m_lblWarning.Visible = bWarning
        m_lblBodyTitle.Visible = bBody
        m_lblBody.Visible = bBody
        m_ControlsPanel.Visible = bControls
    End Sub

    ''' <summary>
    ''' This will monitor the given diagnostic for the given time and update the arguments of the current worst case
    ''' </summary>
    Protected Sub MonitorDiagnostic(WhatToSay As String, ByRef NumFrames As Integer, ByRef WorstStatus As LiveStreamDiagnostic.DiagnosticStatus, ByRef WorstText As String, ByRef WorstFlags As Integer, Optional LengthInMillis As Integer = 3000, Optional UpdateOnSame As Boolean = False)
        StartAnimation(WhatToSay)
        ' Needs a diagnostic from the constructor. With the parameterless constructor m_Diagnostic
        ' is Nothing and this call fails.
        m_Diagnostic.StartMonitoring(UpdateOnSame)
        GlobalScope.Sleep(LengthInMillis)
        ' The ByRef results are written only here, once the wait has run for LengthInMillis (3000
        ' by default).
        m_Diagnostic.StopMonitoring(NumFrames, WorstStatus, WorstText, WorstFlags)
        StopAnimation()
    End Sub
End Class
