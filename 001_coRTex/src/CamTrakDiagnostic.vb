' A user-control row that shows a diagnostic's type and name, a coloured status light, and
' optional Run and Fix buttons. Run or Fix raises an event carrying a fresh args object and the
' CallbackData. Handlers fill in Status, WhatsWrong and Flags, and UpdateStatus copies them back,
' redrawing the light only when the status level changes. Between StartMonitoring and
' StopMonitoring, each update is also weighed against the worst result seen so far, so a caller
' can collect the most severe outcome across several runs. Pressing the light shows the status
' text in a popup for as long as the mouse button is held.
Partial Friend Class CamTrakDiagnostic

    ''''''''''''''''''''''''''''''''''''''''
    ' Events
    '''''''''''''''''''''''''''''''''''''''''
    Public Event RunDiagnostic(ByVal Sender As CamTrakDiagnostic, ByVal Args As EventArgs)
    Public Event FixDiagnostic(ByVal Sender As CamTrakDiagnostic, ByVal Args As EventArgs)

    Public Sub Run()
        ' Each run gets new args with Status at NONE, so if no handler sets a result, the control
        ' falls back to NONE with Nothing as its text and 0 as its flags.
        Dim EvArgs As New EventArgs

        EvArgs.CallbackData = m_CallbackData

        RaiseEvent RunDiagnostic(Me, EvArgs)

        ' Copies whatever the handlers left in the args back into this control's status.
        UpdateStatus(EvArgs)
    End Sub

    Public Sub Fix()
        ' Same flow as Run: fresh args, so an unset status ends as NONE.
        Dim EvArgs As New EventArgs

        EvArgs.CallbackData = m_CallbackData

        RaiseEvent FixDiagnostic(Me, EvArgs)

        UpdateStatus(EvArgs)
    End Sub

    ''''''''''''''''''''''''''''''''''''''''
    ' PROPERTIES
    ''''''''''''''''''''''''''''''''''''''''
    Public Enum DiagnosticStatus
        ''' <summary>
        ''' The values are ordered by severity, and UpdateStatus and SetErrorStatus compare them
        ''' directly. Each value also equals its light image index, set by the AddImage order in
        ''' New.
        ''' </summary>
        NONE = 0
        OK = 1
        WARNING = 2
        FAIL = 3
    End Enum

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

    Public Property ShowRunButton() As Boolean
        Get
            Return m_btnRun.Visible
        End Get

        Set(ByVal value As Boolean)
            m_btnRun.Visible = value

            ' The buttons are right-aligned, so showing, hiding or renaming one shifts the
            ' controls to its left.
            LayoutControls()
        End Set
    End Property

    Public Property RunButtonText() As String
        Get
            Return m_btnRun.Text
        End Get

        Set(ByVal value As String)
            m_btnRun.Text = value

            LayoutControls()
        End Set
    End Property

    Public Property ShowFixButton() As Boolean
        Get
            Return m_btnFix.Visible
        End Get

        Set(ByVal value As Boolean)
            m_btnFix.Visible = value

            LayoutControls()
        End Set
    End Property

    Public Property FixButtonText() As String
        Get
            Return m_btnFix.Text
        End Get

        Set(ByVal value As String)
            m_btnFix.Text = value

            LayoutControls()
        End Set
    End Property


    Dim m_CallbackData As Object = Nothing
    Public Property CallbackData() As Object
        Get
            Return m_CallbackData
        End Get
        Set(ByVal value As Object)
            m_CallbackData = value
        End Set
    End Property

    Dim m_Status As DiagnosticStatus = DiagnosticStatus.NONE
    Public ReadOnly Property Status() As DiagnosticStatus
        Get
            Return m_Status
        End Get
    End Property

    Dim m_StatusText As String = Nothing
    Public ReadOnly Property StatusText() As String
        Get
            Return m_StatusText
        End Get
    End Property

    Dim m_StatusFlags as Integer = 0
    Public ReadOnly Property StatusFlags() As Integer
        Get
            Return m_StatusFlags
        End Get
    End Property


    ''''''''''''''''''''''''''''''''''''''''
    ' Functions
    ''''''''''''''''''''''''''''''''''''''''
    Private Sub LayoutControls()
        ' Places controls from right to left with 3-pixel gaps, and a hidden button takes no
        ' space. For example, at width 300 with two 75-wide buttons, Fix goes to 222 and Run to
        ' 144. A 16-wide light then goes to 125.
        Dim Right As Integer = Me.Width - 3

        If m_btnFix.Visible Then
            m_btnFix.Left = Right - m_btnFix.Width
            Right = m_btnFix.Left - 3
        End If

        If m_btnRun.Visible Then
            m_btnRun.Left = Right - m_btnRun.Width
            Right = m_btnRun.Left - 3
        End If

        m_StatusImage.Left = Right - m_StatusImage.Width
    End Sub

    Private Sub m_btnRun_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles m_btnRun.Click
        Run()
    End Sub

    Private Sub m_btnFix_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles m_btnFix.Click
        Fix()
    End Sub


    Public Sub UpdateStatus(ByVal Status As DiagnosticStatus, ByVal Description As String, ByVal Flags As Integer)
        ' Compared before the assignment below. Only a change of level triggers a redraw, because
        ' the light depends on nothing else.
        Dim Update As Boolean = (m_Status <> Status)

        m_Status = Status
        m_StatusText = Description
        m_StatusFlags = Flags

        If m_bMonitoringStatus Then
            ' A strictly worse status always replaces the recorded one. An equal status replaces
            ' it only with UpdateOnSame, so when that is false the first message at the worst
            ' level is kept, and when true the last one is.
            If (m_Status > m_MonitoredStatus) OrElse ((m_Status = m_MonitoredStatus) AndAlso m_MonitoredStatusUpdateOnSame) Then
                m_MonitoredStatus = m_Status
                m_MonitoredText = m_StatusText
                m_MonitoredFlags = m_StatusFlags
            End If
        End If

        If Update Then
            RefreshMe()
        End If
    End Sub
    ''' <summary>
    ''' The single-field overloads keep the other two current values.
    ''' </summary>
    Public Sub UpdateStatus(ByVal Status As DiagnosticStatus)
        UpdateStatus(Status, m_StatusText, m_StatusFlags)
    End Sub
    Public Sub UpdateStatus(ByVal Description As String)
        UpdateStatus(m_Status, Description, m_StatusFlags)
    End Sub
    Public Sub UpdateStatus(ByVal Flags As Integer)
        UpdateStatus(m_Status, m_StatusText, Flags)
    End Sub
    Public Sub UpdateStatus(ByVal Status As DiagnosticStatus, ByVal Description As String)
        UpdateStatus(Status, Description, m_StatusFlags)
    End Sub
    ''' <summary>
    ''' Takes the nested EventArgs type filled in by Run and Fix handlers.
    ''' </summary>
    Private Sub UpdateStatus(ByVal Status As EventArgs)
        UpdateStatus(Status.Status, Status.WhatsWrong, Status.Flags)
    End Sub

    Private Sub m_StatusImage_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles m_StatusImage.MouseDown
        ' The popup appears only when there is text to show.
        If StrLen(m_StatusText) > 0 Then
            m_StatusPopup.Text = DiagnosticName
            m_StatusPopup.Info = m_StatusText

            ' Converts the click point from the light's own coordinates to screen coordinates for
            ' the popup.
            m_StatusPopup.Show(m_StatusImage.PointToScreen(e.Location))
        End If
    End Sub

    Private Sub m_StatusImage_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles m_StatusImage.MouseUp
        m_StatusPopup.Hide()
    End Sub

    Dim m_MonitoredStatus As DiagnosticStatus
    Dim m_MonitoredStatusUpdateOnSame As Boolean
    Dim m_MonitoredText As String
    Dim m_MonitoredFlags as Integer
    Dim m_bMonitoringStatus As Boolean
    Public Sub StartMonitoring(ByVal UpdateOnSame As Boolean)
        ' Resets to NONE, so any update above NONE is recorded. A NONE update is recorded only
        ' when UpdateOnSame is set.
        m_MonitoredStatus = DiagnosticStatus.NONE
        m_MonitoredStatusUpdateOnSame = UpdateOnSame
        m_MonitoredText = ""
        m_MonitoredFlags = 0

        m_bMonitoringStatus = True
    End Sub
    ''' <summary>
    ''' If nothing was updated since StartMonitoring, this returns NONE, an empty string and 0.
    ''' </summary>
    Public Sub StopMonitoring(ByRef WorstStatus As DiagnosticStatus, ByRef WorstText As String, ByRef WorstFlags As Integer)
        m_bMonitoringStatus = False
        WorstStatus = m_MonitoredStatus
        WorstText = m_MonitoredText
        WorstFlags = m_MonitoredFlags
    End Sub

    Private m_StatusPopup As New MouseClickInfoPopup

    Public Sub RefreshMe()
        Select Case m_Status
            ' Each index matches the order of the images added in New.
            Case DiagnosticStatus.NONE : m_StatusImage.SetVisibleImage(0)
            Case DiagnosticStatus.OK : m_StatusImage.SetVisibleImage(1)
            Case DiagnosticStatus.WARNING : m_StatusImage.SetVisibleImage(2)
            Case DiagnosticStatus.FAIL : m_StatusImage.SetVisibleImage(3)
        End Select

    End Sub

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' These must stay in enum order: grey for NONE, then green, orange and red.
        m_StatusImage.AddImage(My.Resources.ball_grey)
        m_StatusImage.AddImage(My.Resources.ball_green)
        m_StatusImage.AddImage(My.Resources.ball_orange)
        m_StatusImage.AddImage(My.Resources.ball_red)


        ' Add any initialization after the InitializeComponent() call.

    End Sub

    ''' <summary>
    ''' Inside this class, this type hides System.EventArgs. That is why the click handlers name
    ''' System.EventArgs in full.
    ''' </summary>
    Public Class EventArgs
        Public Status As DiagnosticStatus
        Public CallbackData As Object
        Public WhatsWrong As String
        Public Flags as Integer

        Public Sub New()
        End Sub

        ''' <summary>
        ''' Only raises severity, never lowers it, so several handlers can each report and the worst
        ''' remains. For example, WARNING followed by OK leaves WARNING.
        ''' </summary>
        Public Sub SetErrorStatus(ByVal S As DiagnosticStatus)
            If S > Status Then
                Status = S
            End If
        End Sub
    End Class

End Class
