''' <summary>
''' Shows a popup whose panel is painted by handlers of Render, which get the Graphics, this popup
''' and the data given at construction. Clicks and resizes repaint it. CalculatePoint maps data
''' coordinates to pixels within the SetRenderBounds bounds, using the smaller axis scale for both
''' and flipping y. Example: a 220-pixel square clip, pad 10, x 0–100 and y 0–50 give scale 2, so
''' (50, 25) maps to (110, 160).
''' </summary>
Friend Class RenderContextPopup
    Inherits SmartForm

    Private m_Data As Object = Nothing
    Private m_x0 As Double
    Private m_x1 As Double
    Private m_y0 As Double
    Private m_y1 As Double
    Private m_Pad As Integer

    Public Sub New(ByVal title As String, ByVal renderData As Object)
        InitializeComponent()
        m_Data = renderData
        Me.Text = title
        m_x0 = 0
        m_x1 = Me.Width
        m_y0 = 0
        m_y1 = Me.Height
        m_Pad = 10
    End Sub

    Public Event Render(ByVal g As System.Drawing.Graphics, ByVal context As RenderContextPopup, ByVal data As Object)

    Public Sub SetRenderBounds(ByVal x0 As Double, ByVal x1 As Double, ByVal y0 As Double, ByVal y1 As Double, ByVal pad As Integer)
        m_x0 = x0
        m_x1 = x1
        m_y0 = y0
        m_y1 = y1
        m_Pad = pad
    End Sub

    Public Sub CalculatePoint(ByVal g As Drawing.Graphics, ByVal x As Double, ByVal y As Double, ByRef pixX As Double, ByRef pixY As Double)
        Dim width As Double = g.VisibleClipBounds.Width - 2 * m_Pad
        Dim height As Double = g.VisibleClipBounds.Height - 2 * m_Pad
        Dim xScale As Double = width / (m_x1 - m_x0)
        Dim yScale As Double = height / (m_y1 - m_y0)
        Dim scale As Double = Math.Min(xScale, yScale)
        pixX = m_Pad + scale * (x - m_x0)
        pixY = scale * (y - m_y0) - m_Pad
        pixY = height - pixY
    End Sub

    Private Sub m_RenderPanel_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles m_RenderPanel.Paint
        RaiseEvent Render(e.Graphics, Me, m_Data)
    End Sub

    Private Sub m_RenderPanel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles m_RenderPanel.Click
        m_RenderPanel.Refresh()
    End Sub

    Private Sub m_RenderPanel_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles m_RenderPanel.Resize
        m_RenderPanel.Refresh()
    End Sub

End Class
