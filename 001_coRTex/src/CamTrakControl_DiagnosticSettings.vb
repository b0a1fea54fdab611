''' <summary>
''' Exposes three diagnostic settings as typed properties whose getters and setters go straight
''' through the Value of the matching on-form controls, so those controls hold the only copy of each
''' setting.
''' </summary>
Class CamTrakControl_DiagnosticSettings
    Inherits LiveStreamControl_DiagnosticSettings

#Region "Constructor"
    Public Sub New()
        InitializeComponent()
    End Sub
#End Region

#Region "Properties"
    ''' <summary>
    ''' Nothing is cached: setting the property updates the field on screen at once, and reading it
    ''' returns whatever the user last entered.
    ''' </summary>
    Public Property MarkerPercentageRequired As Double
        Set(ByVal value As Double)
            m_txtMarkersNeeded.Value = value
        End Set
        Get
            Return m_txtMarkersNeeded.Value
        End Get
    End Property

    Public Property RotationalNoise As Double
        Set(ByVal value As Double)
            m_txtRotationNoise.Value = value
        End Set
        Get
            Return m_txtRotationNoise.Value
        End Get
    End Property

    Public Property RotationalTestLength As Integer
        Set(ByVal value As Integer)
            m_txtRotationTestLength.Value = value
        End Set
        Get
            Return m_txtRotationTestLength.Value
        End Get
    End Property

#End Region


End Class
