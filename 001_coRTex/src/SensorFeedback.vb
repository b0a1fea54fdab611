Friend Class SensorFeedback

    ''' <summary>
    ''' The unselected colour is read after InitializeComponent, so deselecting restores the colour
    ''' set in the designer.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Save the current color
        m_unselColor = Me.BackColor

    End Sub

    Public Event Clicked(ByVal sensor As SensorFeedback)

#Region "Properties"

    Public Enum DisplayStyle
        BAR
        SLIDER
    End Enum

    ''' <summary>
    ''' The glove finger a sensor is on, as the MocapDevices sensor calls number them.
    ''' </summary>
    Public Enum Fingers
        THUMB
        INDEX
        MIDDLE
        RING
        PINKY
    End Enum

    ''' <summary>
    ''' The sensor of a finger: the groups GloveCalibration toggles (SENSOR_PROX, SENSOR_MID,
    ''' SENSOR_ABDUCT).
    ''' </summary>
    Public Enum GloveSensors
        PROX
        MIDDLE
        ABDUCT
    End Enum

    Private m_Percentage As Double = 0.0
    Private m_bSelected As Boolean = False
    Private m_unselColor As Color
    Private m_selColor As Color = Color.Black
    Private m_Style As DisplayStyle = DisplayStyle.BAR
    Private m_iFinger As Integer = -1
    Private m_iSensor As Integer = -1

    Public Property Finger As Integer
        Get
            Return m_iFinger
        End Get
        Set(ByVal value As Integer)
            m_iFinger = value
        End Set
    End Property

    Public Property Sensor As Integer
        Get
            Return m_iSensor
        End Get
        Set(ByVal value As Integer)
            m_iSensor = value
        End Set
    End Property

    Public Property Selected As Boolean
        Get
            Return m_bSelected
        End Get
        Set(ByVal value As Boolean)
            m_bSelected = value
            If (m_bSelected) Then Me.BackColor = m_selColor Else Me.BackColor = m_unselColor
        End Set
    End Property

    Public Property FillPercentage As Double
        Get
            Return m_Percentage
        End Get
        Set(ByVal value As Double)
            ' Clamping to 0..1 keeps Slider.Value within 0..100 and both panel heights
            ' non-negative.
            If (value < 0) Then value = 0 Else If (value > 1) Then value = 1
            m_Percentage = value
            RefreshMe()
        End Set
    End Property

    Public Property Style As DisplayStyle
        Get
            Return m_Style
        End Get
        Set(ByVal value As DisplayStyle)
            m_Style = value
            RefreshMe()
        End Set
    End Property

#End Region

#Region "Private Methods"

    ':::::::::::::::::::::::::::::::::::::::::::::::::::::::::::
    ':::  This routine manually repaints this control
    ':::  INPUT:  None
    ':::  RETURN: None
    ':::::::::::::::::::::::::::::::::::::::::::::::::::::::::::
    Private Sub RefreshMe()

        Slider.Visible = (m_Style = DisplayStyle.SLIDER)
        FillPanel.Visible = (m_Style = DisplayStyle.BAR)
        UnfillPanel.Visible = (m_Style = DisplayStyle.BAR)

        Dim iTotalHeight As Integer = Me.Height - Me.Padding.Vertical
        ' Rounds to the nearest percent: 0.456 gives 46. A TrackBar throws if Value falls outside
        ' its 0..100 range.
        Slider.Value = CInt(m_Percentage * 100 + 0.5)
        ' UnfillPanel takes the remainder, so the two heights always add up to iTotalHeight. With
        ' a height of 100, no padding and 0.456, the panels are 46 and 54.
        FillPanel.Height = CInt(iTotalHeight * m_Percentage + 0.5)
        UnfillPanel.Height = iTotalHeight - FillPanel.Height

    End Sub
    ''' <summary>
    ''' Panel heights depend on Height, so every resize recomputes them.
    ''' </summary>
    Private Sub SensorFeedback_SizeChanged(sender As Object, e As System.EventArgs) Handles Me.SizeChanged
        RefreshMe()
    End Sub

    ':::::::::::::::::::::::::::::::::::::::::::::::::::::::::::
    ':::  This routine selects this analog input
    ':::  INPUT:  sender -
    ':::          e -
    ':::  RETURN: None
    ':::::::::::::::::::::::::::::::::::::::::::::::::::::::::::
    Private Sub This_Click(sender As System.Object, e As System.EventArgs) Handles Me.Click, FillPanel.Click, Slider.Click, UnfillPanel.Click

        ' Selected is set before the event is raised, so handlers see this indicator highlighted.
        ' Nothing in this control ever deselects it on a click.
        Me.Selected = True
        RaiseEvent Clicked(Me)

    End Sub

#End Region

#Region "Public Methods"

    ':::::::::::::::::::::::::::::::::::::::::::::::::::::::::::
    ':::  This routine updates the bar percentage
    ':::  INPUT:  percentage - Percentage to display
    ':::  RETURN: None
    ':::::::::::::::::::::::::::::::::::::::::::::::::::::::::::
    Public Sub SetValue(ByVal percentage As Double)

        If (percentage < 0) Then percentage = 0 Else If (percentage > 1) Then percentage = 1
        m_Percentage = percentage
        RefreshMe()

    End Sub

#End Region

End Class
