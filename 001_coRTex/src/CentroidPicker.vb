''' <summary>
''' Draws a ring with a small centre circle in the given color on a transparent 17x17 bitmap and
''' makes it a cursor with its hotspot at pixel 8,8, the centre. Create disposes the cursor from any
''' earlier call before building a new one, so callers should hold only the latest result.
''' </summary>
Friend Class CentroidPicker
    Inherits MACCursor

    Private m_CursorFont As Font = SystemFonts.StatusFont
    Private Const SIZE As Int32 = 17
    Private Const HALF As Int32 = SIZE \ 2
    Private Const MID As Int32 = SIZE \ 2
    Private Shared m_Me As CentroidPicker = New CentroidPicker(Color.Yellow)

    Private Sub New(ByVal CursorColor As Color)
        MyBase.New(SIZE, SIZE)

        Dim p As Pen = New Pen(CursorColor)

        Dim g As Graphics = Graphics.FromImage(Me.m_CursorBmp)
        g.Clear(Color.Transparent)
        g.DrawEllipse(p, New Rectangle(0, 0, 16, 16))
        g.DrawEllipse(p, New Rectangle(6, 6, 4, 4))
        g.Dispose()
        p.Dispose()

        CreateCursor(m_CursorBmp, MID, MID)
    End Sub

    Public Shared Function Create(ByVal CursorColor As Color) As Cursor
        m_Me.DestroyCursorObjects()
        m_Me = New CentroidPicker(CursorColor)
        Return m_Me.GetCursor()
    End Function

End Class
