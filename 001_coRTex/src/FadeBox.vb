Imports System.Threading
Imports System.Windows.Forms


''' <summary>
''' Notice window that fades in, stays solid, then fades out and closes itself; any click on it
''' stops the fade and keeps it open.
''' </summary>
Class FadeBox

    Public Sub New(ByVal Str As String, ByVal _left As Integer, ByVal _top As Integer)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        RichTextBox1.Text = Str
        Label1.Text = Str
        ' The position goes through the remembered state so that RecallState places the box at
        ' _left, _top when it is shown.
        SetRememberedState(_left, _top, Width, Height, FormWindowState.Normal)

        ' Starts at the first fade-in step, 0.1 with ten steps; m_nSteps must not be zero.
        If m_fSeconds_FadeIn > 0 Then
            Me.Opacity = 1 / m_nSteps
        Else
            Me.Opacity = 0.99
        End If

        SizeToFit()

        LoadOrPop()
    End Sub

    Private Sub Me_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Me.Visible Then
            RecallState()
            ' The whole sequence, fade-in included, only runs when a fade-out time is set.
            If m_fSeconds_FadeOut > 0 Then Fade_StartThread()
        Else
            'Hiding
            MainForm.TakeFocus()
        End If
    End Sub


    Public Property Filename() As String
        Get
            Return m_RTF_Filename
        End Get
        Set(ByVal value As String)
            m_RTF_Filename = value
            ' LoadFile expects RTF content; the name is stored first, so it is kept even if the
            ' load throws.
            RichTextBox1.LoadFile(value)
        End Set
    End Property

    Public Sub SetText(ByVal Str As String)

    End Sub

    ''' <summary>
    ''' The new box is not stored; everything it does is started from its constructor.
    ''' </summary>
    Public Shared Sub Popup(ByVal str As String, ByVal _left As Integer, ByVal _top As Integer)
        Dim FB As FadeBox = New FadeBox(str, _left, _top)
    End Sub


    Dim m_RTF_Filename As String

    Dim m_fSeconds_FadeIn As Single = 1.0F
    Public Property FadeIn_Duration() As Single
        Get
            Return m_fSeconds_FadeIn
        End Get
        Set(ByVal _value As Single)
            m_fSeconds_FadeIn = _value
        End Set
    End Property

    Dim m_fSeconds_Solid As Single = 2.0F
    Public Property Solid_Duration() As Single
        Get
            Return m_fSeconds_Solid
        End Get
        Set(ByVal _value As Single)
            m_fSeconds_Solid = _value
        End Set
    End Property

    Dim m_fSeconds_FadeOut As Single = 2.0F
    Public Property FadeOut_Duration() As Single
        Get
            Return m_fSeconds_FadeOut
        End Get
        Set(ByVal _value As Single)
            m_fSeconds_FadeOut = _value
        End Set
    End Property

    Dim m_nSteps As Integer = 10

    Dim m_bClickedOnIt As Boolean = False

    Private Sub Fade_StartThread()
        ' No fading happens until g_bInit is set.
        If Not g_bInit Then Exit Sub

        ' A Static local in an instance method is per box, so each box has at most one fade thread
        ' and a restart aborts the running one.
        Static thrFade As Thread = Nothing

        Try
            If Not thrFade Is Nothing Then
                thrFade.Abort()
                thrFade = Nothing
            End If

            thrFade = New Thread(AddressOf Fade_ThreadFunc)
            thrFade.Start()
        Catch ex As Exception
        End Try

    End Sub

    Private Delegate Sub SetOpacity_Delegate(ByVal _Opacity As Double)
    Dim m_SetOpacity_Delegate As SetOpacity_Delegate = New SetOpacity_Delegate(AddressOf SetOpacity)
    Private Sub SetOpacity(ByVal _Opacity As Double)
        ' Zero opacity is the end-of-fade signal and closes the form.
        If (_Opacity = 0.0) Then
            'If the form is being closed, then be sure to Reset the opacity to something
            'Otherwise it will be considered "transparent" and will never pop up again
            Me.Close()
            Me.Opacity = 0.99
        Else
            Me.Opacity = _Opacity
        End If
    End Sub

    ''' <summary>
    ''' Runs on a worker thread, so every opacity change is marshalled with Invoke. With defaults
    ''' each fade-in step sleeps 100 ms and each fade-out step 200 ms.
    ''' </summary>
    Private Sub Fade_ThreadFunc()
        Dim i As Integer
        Dim sleepTime As Integer

        Try
        'we are going to use invoke() to thread across to the Form/GUI thread

        '#####################################
        'FadeIn
        '#####################################
        If (FadeIn_Duration > 0) Then
            'compute the sleep time
            sleepTime = FadeIn_Duration * 1000 / m_nSteps

            For i = 1 To m_nSteps - 1
                'Sleep for sleepTime milliseconds
                Sleep(sleepTime)
                Me.Invoke(m_SetOpacity_Delegate, i / m_nSteps)
                ' A click during fade-in jumps to full opacity and ends the thread, so the box
                ' stays up.
                If m_bClickedOnIt = True Then
                    Me.Invoke(m_SetOpacity_Delegate, 0.99)
                    Return
                End If
            Next

        End If

        '#####################################
        'Stay Visible (Solid)
        '#####################################
        'Set the Opacity to maximum
        Me.Invoke(m_SetOpacity_Delegate, 0.99)

        'stay un-faded for a while
        Sleep(1000 * Solid_Duration)

        'If the user clicked on the FadeBox, then set the Opacity to maximum and exit the thread
        If m_bClickedOnIt = True Then
            Me.Invoke(m_SetOpacity_Delegate, 1.0)
            Return
        End If

        'If the form was closed outside of here, then stop
        If Not (Me.Visible) Then
            Return
        End If

        '#####################################
        'Fade Out
        '#####################################
        'compute the sleep time
        sleepTime = FadeOut_Duration * 1000 / m_nSteps

        ' Counts down to 0, so the last step passes 0.0 and closes the form.
        For i = m_nSteps - 1 To 0 Step -1
            'Sleep for sleepTime milliseconds
            Sleep(sleepTime)

            'If the user clicked on the FadeBox, then set the Opacity to maximum and quit the loop
            If m_bClickedOnIt = True Then
                Me.Invoke(m_SetOpacity_Delegate, 0.99)
                ' Leaving here skips the zero step, so a clicked box stays open.
                Exit For
            End If

            'Otherwise set the opacity for the next fade-step
            Me.Invoke(m_SetOpacity_Delegate, i / m_nSteps)

        Next i

        Catch ex As ObjectDisposedException
            ' The box was closed while the thread slept; there is nothing left to fade.
        Catch ex As InvalidOperationException
            ' The box's window handle is already gone; there is nothing left to fade.
        End Try

    End Sub

    Private Sub RichTextBox1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles RichTextBox1.MouseDown
        m_bClickedOnIt = True
    End Sub

    Private Sub FadeBox_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown
        m_bClickedOnIt = True
    End Sub

    Private Sub FadeBox_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Click
        m_bClickedOnIt = True
    End Sub

    Private Const WM_NCLBUTTONDOWN As Integer = &HA1
    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)

        ' A left press on the title bar or border also counts as a click.
        If (m.Msg = WM_NCLBUTTONDOWN) Then
            m_bClickedOnIt = True
        End If

        MyBase.WndProc(m)
    End Sub

    Private Sub Label1_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label1.SizeChanged
        SizeToFit()
    End Sub
    ''' <summary>
    ''' Makes the client area exactly the label's size; rerun whenever the label resizes.
    ''' </summary>
    Private Sub SizeToFit()
        Dim deltaX As Integer = Me.Width - Me.ClientSize.Width
        Dim deltaY As Integer = Me.Height - Me.ClientSize.Height

        Me.Width = Label1.Width + deltaX
        Me.Height = Label1.Height + deltaY

    End Sub

End Class
