''' <summary>
''' Shows centroid-analysis statistics: a handler subscribed at construction refetches the analysis
''' into m_Analysis on every redraw-graphics event and copies its counts and averages into the value
''' labels.
''' </summary>
Friend Class CentroidAnalysisForm
    Private m_Analysis As DataTypes.structCentroidAnaysis

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        coRTex.Events.DoRedrawGraphicsSubscribe(AddressOf DoRedrawGraphics_Handler)

    End Sub

    Private Sub DoRedrawGraphics_Handler(ByVal iType As Integer, ByVal iReason As Integer)

        Camera_GetCentroidAnalysis(m_Analysis)

        nFrames_Value.Text = m_Analysis.m_nFrames
        nCentroids_Value.Text = m_Analysis.m_nCentroids
        AvgSize_Value.Text = m_Analysis.m_fAvgSize
        AvgStdDevU_Value.Text = m_Analysis.m_fStdDev_U
        AvgStdDevV_Value.Text = m_Analysis.m_fStdDev_V
        nJittersDetected_Value.Text = m_Analysis.m_nJittersDetected

    End Sub
End Class
