' Shows one named diagnostic as a row with a coloured status light, type and name labels, and up
' to three buttons whose clicks raise events back to the owner. A button press builds a fresh
' EventArgs carrying the owner's CallbackData, lets handlers fill in a status, then applies that
' status through UpdateStatus, which redraws the light only when the severity level changes.
' Between StartMonitoring and StopMonitoring, every UpdateStatus call is also counted, and the
' worst status seen so far is kept, along with its text and flags. Holding the mouse down on the
' light pops up the current status text until the button is released.
Partial Friend Class LiveStreamDiagnostic
    Inherits UserControl

    ''' <summary>
    ''' Values rise with severity, so the code compares them with &gt; to keep the worst one;
    ''' RefreshMe also maps them one-to-one onto the image indices added in the constructor.
    ''' </summary>
    Public Enum DiagnosticStatus
        NONE = 0
        OK = 1
        WARNING = 2
        FAIL = 3
    End Enum
    Public Class EventArgs
        Public Status As DiagnosticStatus
        Public CallbackData As Object
        Public WhatsWrong As String
        Public Flags As Int32

        ''' <summary>
        ''' Only ever raises severity, so several checks in one handler can report and the worst
        ''' wins: from WARNING, passing OK leaves WARNING, while passing FAIL gives FAIL.
        ''' </summary>
        Public Sub SetErrorStatus(ByVal S As DiagnosticStatus)
            If S > Status Then Status = S
        End Sub

    End Class

    Public Event Button1Callback(ByVal Sender As LiveStreamDiagnostic, ByVal Args As EventArgs)
    Public Event Button2Callback(ByVal Sender As LiveStreamDiagnostic, ByVal Args As EventArgs)
    Public Event Button3Callback(ByVal Sender As LiveStreamDiagnostic, ByVal Args As EventArgs)

    Private m_CallbackData As Object = Nothing
    Private m_Status As DiagnosticStatus = DiagnosticStatus.NONE
    Private m_StatusText As String = Nothing
    Private m_StatusFlags As Int32 = 0
    ''' <summary>
    ''' Created once and reused for every press on the light.
    ''' </summary>
    Private m_StatusPopup As MouseClickInfoPopup = New MouseClickInfoPopup()

    ''' <summary>
    ''' Monitoring state, reset by StartMonitoring and written only while m_bMonitoringStatus is
    ''' True.
    ''' </summary>
    Private m_MonitoredStatus As DiagnosticStatus
    Private m_MonitoredStatusUpdateOnSame As Boolean
    Private m_MonitoredText As String
    Private m_MonitoredFlags As Int32
    Private m_bMonitoringStatus As Boolean
    Private m_nFramesMonitored As Int32

    Public Sub New()
        '
        ' Initialize the designer code
        '

        InitializeComponent()

        ' Add the images
        m_StatusImage.AddImage(My.Resources.ball_grey)
        m_StatusImage.AddImage(My.Resources.ball_green)
        m_StatusImage.AddImage(My.Resources.ball_orange)
        m_StatusImage.AddImage(My.Resources.ball_red)

    End Sub



    ''' <summary>
    ''' The args start at NONE with zero flags and no text, so if no handler sets a status, the row
    ''' is reset to NONE after the event.
    ''' </summary>
    Public Sub DoButton1()
        Dim ButtonData As LiveStreamDiagnostic.EventArgs = New LiveStreamDiagnostic.EventArgs()
        ButtonData.CallbackData = m_CallbackData
        RaiseEvent Button1Callback(Me, ButtonData)
        UpdateStatus(ButtonData)
    End Sub
    Public Sub DoButton2()
        Dim ButtonData As LiveStreamDiagnostic.EventArgs = New LiveStreamDiagnostic.EventArgs()
        ButtonData.CallbackData = m_CallbackData
        RaiseEvent Button2Callback(Me, ButtonData)
        UpdateStatus(ButtonData)
    End Sub
    Public Sub DoButton3()
        Dim ButtonData As LiveStreamDiagnostic.EventArgs = New LiveStreamDiagnostic.EventArgs()
        ButtonData.CallbackData = m_CallbackData
        RaiseEvent Button3Callback(Me, ButtonData)
        UpdateStatus(ButtonData)
    End Sub


    Public Property DiagnosticType() As String
        Get
            Return m_lblType.Text
        End Get
        Set(ByVal value As String)
            m_lblType.Text = value
        End Set
    End Property

    Public Property DiagnosticName() As String
        Get
            Return m_lblName.Text
        End Get
        Set(ByVal value As String)
            m_lblName.Text = value
        End Set
    End Property

    Public Property ShowLight() As Boolean
        Get
            Return m_StatusImage.Visible
        End Get
        Set(ByVal value As Boolean)
            m_StatusImage.Visible = value
        End Set
    End Property

    Public Property ShowButton1() As Boolean
        Get
            Return m_btn1.Visible
        End Get
        Set(ByVal value As Boolean)
            m_btn1.Visible = value
            LayoutControls()
        End Set
    End Property
    Public Property Button1Text() As String
        Get
            Return m_btn1.Text
        End Get
        Set(ByVal value As String)
            m_btn1.Text = value
            LayoutControls()
        End Set
    End Property

    Public Property ShowButton2() As Boolean
        Get
            Return m_btn2.Visible
        End Get
        Set(ByVal value As Boolean)
            m_btn2.Visible = value
            LayoutControls()
        End Set
    End Property
    Public Property Button2Text() As String
        Get
            Return m_btn2.Text
        End Get
        Set(ByVal value As String)
            m_btn2.Text = value
            LayoutControls()
        End Set
    End Property

    Public Property ShowButton3() As Boolean
        Get
            Return m_btn3.Visible
        End Get
        Set(ByVal value As Boolean)
            m_btn3.Visible = value
            LayoutControls()
        End Set
    End Property
    Public Property Button3Text() As String
        Get
            Return m_btn3.Text
        End Get
        Set(ByVal value As String)
            m_btn3.Text = value
            LayoutControls()
        End Set
    End Property

    Public Property CallbackData() As Object
        Get
            Return m_CallbackData
        End Get
        Set(ByVal value As Object)
            m_CallbackData = value
        End Set
    End Property

    Public Property TypeColumnWidth() As Int32
        Get
            Return m_lblType.Width
        End Get
        Set(ByVal value As Int32)
            m_lblType.Width = value
        End Set
    End Property

    Public ReadOnly Property Status() As DiagnosticStatus
        Get
            Return m_Status
        End Get
    End Property
    Public ReadOnly Property StatusText() As String
        Get
            Return m_StatusText
        End Get
    End Property
    Public ReadOnly Property StatusFlags() As Int32
        Get
            Return m_StatusFlags
        End Get
    End Property

    Private Sub LayoutControls()
        Dim RightEdge As Int32
        Dim nSpacing As Int32

        ' Packs visible buttons from the right edge leftwards with a 3-pixel margin and gap, then
        ' puts the light just left of them. For example, width 200, m_btn2 width 50 and m_btn1
        ' width 40 give m_btn2.Left 147, m_btn1.Left 104, and with a 16-wide light, a light Left
        ' of 85.
        RightEdge = Me.Width - 3
        nSpacing = 3

        If m_btn2.Visible Then
            m_btn2.Left = RightEdge - m_btn2.Width
            RightEdge = m_btn2.Left - nSpacing
        End If
        If m_btn1.Visible Then
            m_btn1.Left = RightEdge - m_btn1.Width
            RightEdge = m_btn1.Left - nSpacing
        End If

        m_StatusImage.Left = RightEdge - m_StatusImage.Width
    End Sub

    Private Sub m_btn1_Click(sender As Object, e As System.EventArgs) Handles m_btn1.Click
        DoButton1()
    End Sub

    Private Sub m_btn2_Click(sender As Object, e As System.EventArgs) Handles m_btn2.Click
        DoButton2()
    End Sub

    Private Sub m_btn3_Click(sender As Object, e As System.EventArgs) Handles m_btn3.Click
        DoButton3()
    End Sub

    Public Sub UpdateStatus(ByVal Status As DiagnosticStatus, ByVal Description As String, ByVal Flags As Int32)
        ' Taken before the fields are overwritten; a change of text or flags alone does not
        ' redraw, because the light shows only the level.
        Dim bDiff As Boolean = m_Status <> Status

        m_Status = Status
        m_StatusText = Description
        m_StatusFlags = Flags

        If m_bMonitoringStatus Then
            m_nFramesMonitored += 1
            ' With UpdateOnSame False, updates WARNING "a" then WARNING "b" keep "a"; with True
            ' they keep "b". A NONE update while UpdateOnSame is True also replaces the initial
            ' empty text.
            If m_Status > m_MonitoredStatus OrElse _
               (m_Status = m_MonitoredStatus AndAlso m_MonitoredStatusUpdateOnSame) Then
                m_MonitoredStatus = m_Status
                m_MonitoredText = m_StatusText
                m_MonitoredFlags = m_StatusFlags
            End If
        End If

        If bDiff Then
            RefreshMe()
        End If
    End Sub
    Public Sub UpdateStatus(ByVal Status As DiagnosticStatus, ByVal Description As String)
        ' Keeps the flags from the previous update rather than clearing them.
        UpdateStatus(Status, Description, m_StatusFlags)
    End Sub
    Private Sub UpdateStatus(ByVal Status As LiveStreamDiagnostic.EventArgs)
        UpdateStatus(Status.Status, Status.WhatsWrong, Status.Flags)
    End Sub

    Private Sub m_StatusImage_MouseDown(sender As Object, e As MouseEventArgs) Handles m_StatusImage.MouseDown
        ' The popup appears only if there is status text, titled with the diagnostic's name and
        ' shown at the click point in screen coordinates.
        If StrLen(m_StatusText) > 0 Then
            m_StatusPopup.Text = DiagnosticName
            m_StatusPopup.Info = m_StatusText
            m_StatusPopup.Show(m_StatusImage.PointToScreen(e.Location))
        End If
    End Sub

    Private Sub m_StatusImage_MouseUp(sender As Object, e As MouseEventArgs) Handles m_StatusImage.MouseUp
        m_StatusPopup.Hide()
    End Sub

    ''' <summary>
    ''' Must be called before StopMonitoring for the results to cover this run; it clears the
    ''' worst-so-far to NONE with empty text and zero flags.
    ''' </summary>
    Public Sub StartMonitoring(ByVal UpdateOnSame As Boolean)
        m_MonitoredStatus = DiagnosticStatus.NONE
        m_MonitoredStatusUpdateOnSame = UpdateOnSame
        m_MonitoredText = ""
        m_MonitoredFlags = 0
        m_nFramesMonitored = 0
        m_bMonitoringStatus = True
    End Sub
    ''' <summary>
    ''' Returns the results through ByRef arguments and leaves the stored values in place, so a
    ''' second call returns the same figures.
    ''' </summary>
    Public Sub StopMonitoring(ByRef nFramesMonitored As Int32,
                              ByRef WorstStatus As DiagnosticStatus,
                              ByRef WorstText As String,
                              ByRef WorstFlags As Int32)
        m_bMonitoringStatus = False
        nFramesMonitored = m_nFramesMonitored
        WorstStatus = m_MonitoredStatus
        WorstText = m_MonitoredText
        WorstFlags = m_MonitoredFlags
    End Sub


    Public Sub RefreshMe()
        ' Any other enum value leaves the current image unchanged.
        Select Case m_Status
            Case DiagnosticStatus.NONE : m_StatusImage.SetVisibleImage(0)
            Case DiagnosticStatus.OK : m_StatusImage.SetVisibleImage(1)
            Case DiagnosticStatus.WARNING : m_StatusImage.SetVisibleImage(2)
            Case DiagnosticStatus.FAIL : m_StatusImage.SetVisibleImage(3)
        End Select

    End Sub
End Class
