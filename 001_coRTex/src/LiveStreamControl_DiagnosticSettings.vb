''' -----------------------------------------------------------------------------
''' <summary>
''' This control has settings for Live Stream Diagnostics
''' </summary>
''' -----------------------------------------------------------------------------
''' <summary>
''' Stores nothing itself; each property reads or writes its designer box directly. Until set, the
''' boxes start at 0.5/1.0 (2D) and 1.0/1.75 (3D).
''' </summary>
Friend Class LiveStreamControl_DiagnosticSettings : Inherits UserControl

#Region "Public Properties"

    Public Property Residual2DYellow() As Double
        Get
            Return m_txt2dResidualYellow.Value
        End Get
        Set(ByVal value As Double)
            m_txt2dResidualYellow.Value = value
        End Set
    End Property

    Public Property Residual2DRed() As Double
        Get
            Return m_txt2dResidualRed.Value
        End Get
        Set(ByVal value As Double)
            m_txt2dResidualRed.Value = value
        End Set
    End Property

    Public Property Residual3DYellow() As Double
        Get
            Return m_txt3dResidualYellow.Value
        End Get
        Set(ByVal value As Double)
            ' The designer limits both 3D boxes to the range 0.5 to 5.0; it sets no such limits on
            ' the 2D boxes.
            m_txt3dResidualYellow.Value = value
        End Set
    End Property

    Public Property Residual3DRed() As Double
        Get
            Return m_txt3dResidualRed.Value
        End Get
        Set(ByVal value As Double)
            m_txt3dResidualRed.Value = value
        End Set
    End Property

#End Region 'Public Properties


End Class
