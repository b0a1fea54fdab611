' Hands all painting to a delegate set by SetRender, and uses normal painting when none is set.
Partial Class RenderPanel
    Public Delegate Sub DoRender(ByVal e As PaintEventArgs)

    Private m_Renderer As DoRender = Nothing

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

    End Sub

    Public Sub SetRender(ByVal Renderer As DoRender)
        m_Renderer = Renderer
    End Sub

    ''' <summary>
    ''' With a renderer set, the base OnPaint, and with it the Paint event, is skipped.
    ''' </summary>
    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        If m_Renderer IsNot Nothing Then
            m_Renderer.Invoke(e)
        Else
            MyBase.OnPaint(e)
        End If
    End Sub
    Protected Overrides Sub OnPaintBackground(ByVal e As System.Windows.Forms.PaintEventArgs)
        'Stops the internal code from drawing over our code
    End Sub

    ''' <summary>
    ''' Nothing erases the background, so the whole panel is redrawn on resize.
    ''' </summary>
    Private Sub RenderPanel_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        Invalidate()
    End Sub
End Class
