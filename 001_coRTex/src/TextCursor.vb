''' <summary>
''' Draws a small black crosshair, gapped at its centre, around hotspot 4,4 on a 128x128 transparent
''' bitmap, with the given text in the status font at 6,6 below and right of it. Like
''' CentroidPicker, Create disposes the previous cursor before returning a new one.
''' </summary>
Friend Class TextCursor
    Inherits MACCursor

    Private m_CursorFont As Font = SystemFonts.StatusFont
    Private Shared m_Me As TextCursor = New TextCursor("")

    Private Sub New(ByVal Text As String)
        MyBase.New(128, 128)

        Dim g As Graphics = Graphics.FromImage(Me.m_CursorBmp)
        g.Clear(Color.Transparent)

        g.DrawLine(Pens.Black, 4, 0, 4, 3)
        g.DrawLine(Pens.Black, 4, 5, 4, 8)

        g.DrawLine(Pens.Black, 0, 4, 3, 4)
        g.DrawLine(Pens.Black, 5, 4, 8, 4)

        g.DrawString(Text, m_CursorFont, Brushes.Black, 6, 6)
        g.Dispose()

        CreateCursor(m_CursorBmp, 4, 4)
    End Sub

    Public Shared Function Create(ByVal Text As String) As Cursor
        m_Me.DestroyCursorObjects()
        m_Me = New TextCursor(Text)
        Return m_Me.GetCursor()
    End Function

End Class
