' User control that keeps the Shapehand glove passed to SetGlove and, on the calibrate button,
' hands it to its own ShapehandCalibration through LoadOrPopDialog; clicks before any glove is set
' do nothing.
Partial Class ShapehandEditor
    Inherits MyUserControl

    Private m_glove As ShapehandGlove
    Private m_Calibration As New ShapehandCalibration
    
    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    Public Sub SetGlove(ByVal glove As ShapehandGlove)
        m_glove = glove
    End Sub

    Private Sub btnCalibrate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalibrate.Click
        If m_glove IsNot Nothing Then
            Call m_Calibration.LoadOrPopDialog(m_glove)
        End If
    End Sub

End Class
