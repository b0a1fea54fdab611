''' <summary>
''' Turns a bitmap into a Windows cursor with a chosen hotspot. Subclasses draw into m_CursorBmp,
''' sized by the constructor, then call CreateCursor. CreateCursor takes an icon handle from the
''' bitmap and reads its mask and color bitmaps with GetIconInfo. It sets the hotspot and fIcon
''' False to mark a cursor, builds a new handle with CreateIconIndirect and wraps it in a Cursor.
''' The temporary icon and both bitmaps are freed once the new handle exists. DestroyCursorObjects
''' disposes the Cursor and destroys the kept handle; it runs before each CreateCursor and in the
''' finalizer, so an instance holds at most one cursor.
''' </summary>
Friend Class MACCursor
    Protected m_CursorBmp As Bitmap = Nothing
    Private m_Cursor As Cursor = Nothing
    Private m_LastIcon As IntPtr = IntPtr.Zero

    Protected Structure IconInfo
        Public fIcon As Boolean
        Public xHotspot As Int32
        Public yHotspot As Int32
        Public hbmMask As IntPtr
        Public hbmColor As IntPtr
    End Structure

    Private Declare Function CreateIconIndirect Lib "user32.dll" (ByRef icon As IconInfo) As IntPtr

    Private Declare Function DestroyIcon Lib "user32.dll" (ByVal hIcon As IntPtr) As Boolean

    Private Declare Function GetIconInfo Lib "user32.dll" (ByVal hIcon As IntPtr, ByRef pIconInfo As IconInfo) As Boolean

    Private Declare Function DeleteObject Lib "Gdi32.dll" (ByVal ObjectHandle As IntPtr) As Boolean

    Public Sub New(ByVal W As Integer, ByVal H As Integer)
        m_CursorBmp = New Bitmap(W, H)
    End Sub

    Protected Function GetCursor() As Cursor
        Return Me.m_Cursor
    End Function

    Protected Sub CreateCursor(ByVal bmp As Bitmap, ByVal xHotSpot As Integer, ByVal yHotSpot As Integer)
        DestroyCursorObjects()

        Dim TempIcon As IntPtr = bmp.GetHicon
        Dim TempInfo As New IconInfo
        GetIconInfo(TempIcon, TempInfo)
        TempInfo.xHotspot = xHotSpot
        TempInfo.yHotspot = yHotSpot
        TempInfo.fIcon = False
        m_LastIcon = CreateIconIndirect(TempInfo)
        m_Cursor = New Cursor(m_LastIcon)
        DestroyIcon(TempIcon)
        DeleteObject(TempInfo.hbmMask)
        DeleteObject(TempInfo.hbmColor)
    End Sub

    Protected Overrides Sub Finalize()
        DestroyCursorObjects()
        MyBase.Finalize()
    End Sub

    Protected Sub DestroyCursorObjects()
        If (Not m_Cursor Is Nothing) Then
            m_Cursor.Dispose()
            m_Cursor = Nothing
        End If
        If (Not m_LastIcon.Equals(IntPtr.Zero)) Then
            DestroyIcon(m_LastIcon)
            m_LastIcon = IntPtr.Zero
        End If
    End Sub
End Class
