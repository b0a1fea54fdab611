' Takes a snapshot of the on-screen client area of MainForm.GraphicsControl and shrinks it into a
' thumbnail bitmap. It can also load that bitmap from an image file or write it out as PNG. Draw
' paints the thumbnail, or a black box with a red cross when there is none. m_FileName records the
' backing file that Read or Save last set. Read and Save call DeleteFile first, which removes that
' recorded file from disk before a new name is stored.
Imports System.Drawing.Imaging

Friend Class SlideThumbnail
	Private m_Thumbnail As Bitmap
	Private m_FileName As String
	Public Sub New()
	End Sub
''' <summary>
''' Updates slide thumbnail image.
''' </summary>
	Public Sub UpdateImage()
		' CopyFromScreen copies whatever pixels are visible at the control's screen position, so
		' any window covering the control is captured too.
		Dim srcRect As Rectangle = MainForm.GraphicsControl.ClientRectangle
		Dim srcSize As Size = New Size(srcRect.Width, srcRect.Height)
		Dim bSize As Size = New Size(srcRect.Width, srcRect.Height)
		Dim srcPoint As Point = MainForm.GraphicsControl.PointToScreen(srcRect.Location)
		Dim dstPoint As Point = New Point(0, 0)
		Dim screenBitmap As Bitmap = Nothing
		Dim g As Graphics = Nothing
		Try
			screenBitmap = New Bitmap(bSize.Width, bSize.Height)
			g = Graphics.FromImage(screenBitmap)
			g.CopyFromScreen(srcPoint, dstPoint, srcSize)
			Dim w, h As Integer
			' Wide images get a width of 190, others a height of 152, with the other side scaled
			' to keep the aspect ratio. For example, 800x600 gives h = CInt(190/800*600) =
			' CInt(142.5) = 142 under banker's rounding, while 400x400 gives 152x152.
			If screenBitmap.Width > screenBitmap.Height Then
				w = 190
				h = CInt((w / screenBitmap.Width) * screenBitmap.Height)
			Else
				h = 152
				w = CInt((h / screenBitmap.Height) * screenBitmap.Width)
			End If
			Dim newThumbnail As New Bitmap(screenBitmap, w, h)
			' The old thumbnail is disposed only after the replacement bitmap exists, so a failure
			' anywhere above leaves the previous thumbnail in place.
			If m_Thumbnail IsNot Nothing Then m_Thumbnail.Dispose()
			m_Thumbnail = newThumbnail
		Catch ex As Exception
			' Any exception during capture or scaling is reported with this memory message.
			SetStatusBarText("Not enough memory to take snapshot", True)
		Finally
			If g IsNot Nothing Then g.Dispose()
			If screenBitmap IsNot Nothing Then screenBitmap.Dispose()
		End Try
	End Sub

''' <summary>
''' Gets width of an image.
''' </summary>
	Public ReadOnly Property Width() As Integer
		Get
			' With no thumbnail, Width and Height give 190x152, the size of the blank slide drawn
			' by Draw.
			If m_Thumbnail Is Nothing Then
				Return 190
			Else
				Return m_Thumbnail.Width
			End If
		End Get
	End Property

''' <summary>
''' Gets height of an image.
''' </summary>
	Public ReadOnly Property Height() As Integer
		Get
			If m_Thumbnail Is Nothing Then
				Return 152
			Else
				Return m_Thumbnail.Height
			End If
		End Get
	End Property

''' <summary>
''' Draws slide image to a device context specified.
''' </summary>
	Public Sub Draw(ByVal TargetGraphics As Graphics, ByVal X As Integer, ByVal Y As Integer)
		If m_Thumbnail IsNot Nothing Then
			' The image is drawn at its own stored size, not scaled to a target box.
			TargetGraphics.DrawImage(m_Thumbnail, X, Y, Width, Height)
		Else
			' Draw a blank slide
			Dim startX As Integer = X
			Dim endX As Integer = Me.Width + X
			Dim startY As Integer = Y
			Dim endY As Integer = Me.Height + Y
			TargetGraphics.FillRectangle(Brushes.Black, startX, startY, endX - startX, endY - startY)
			TargetGraphics.DrawLine(Pens.Red, startX, startY, endX, endY)
			TargetGraphics.DrawLine(Pens.Red, startX, endY, endX, startY)
		End If
	End Sub

''' <summary>
''' Reads a thumbnail image from a file specified.
''' </summary>
''' <param name="fileName">Name of image file.</param>
	Public Function Read(ByVal fileName As String) As Boolean
		' When the file to read is the one already recorded, the name is cleared first so
		' DeleteFile does not delete the file about to be opened. Any other recorded file is
		' deleted.
		If String.Equals(fileName, m_FileName, StringComparison.OrdinalIgnoreCase) Then m_FileName = Nothing
		DeleteFile()
		Dim fStream As IO.Stream = Nothing
		Dim result As Boolean = True
		Try
			fStream = New IO.FileStream(fileName, IO.FileMode.Open)
			Using loaded As Image = Image.FromStream(fStream)
				' The loaded image is copied into a new Bitmap so the thumbnail does not depend on
				' the stream, which is closed in Finally.
				Dim newThumbnail As New Bitmap(loaded)
				If m_Thumbnail IsNot Nothing Then m_Thumbnail.Dispose()
				m_Thumbnail = newThumbnail
			End Using
			m_FileName = fileName
		Catch ex As Exception
			SetStatusBarText("Reading thumbnail, " & fileName & " failed: " & ex.Message, True)
			' On failure the thumbnail is dropped, so Draw falls back to the blank slide.
			If m_Thumbnail IsNot Nothing Then m_Thumbnail.Dispose()
			m_Thumbnail = Nothing
			result = False
		Finally
			If fStream IsNot Nothing Then
				fStream.Close()
			End If
		End Try
		Return result
	End Function

''' <summary>
''' Saves thumbnail image to a file.
''' </summary>
''' <param name="fileName">Name of image file.</param>
	Public Sub Save(ByVal fileName As String)
		' The new name is recorded even when there is no thumbnail and ExportThumbnail writes
		' nothing.
		DeleteFile()
		m_FileName = fileName
		ExportThumbnail(m_FileName)
	End Sub
''' <summary>
''' Saves thumbnail image to a file.
''' </summary>
''' <param name="fileName">Name of image file.</param>
	Public Sub ExportThumbnail(ByVal fileName As String)
		If m_Thumbnail Is Nothing Then Return
		Dim fStream As IO.Stream = Nothing
		Try
			' FileMode.Create overwrites an existing file.
			fStream = New IO.FileStream(fileName, IO.FileMode.Create)
			m_Thumbnail.Save(fStream, Imaging.ImageFormat.Png)
		Catch ex As Exception
			SetStatusBarText("Saving thumbnail, " & fileName & " failed: " & ex.Message, True)
		Finally
			If fStream IsNot Nothing Then
				fStream.Close()
			End If
		End Try
	End Sub

''' <summary>
''' Deletes thumbnail image file.
''' </summary>
	Public Sub DeleteFile()
		' The name is cleared whether the delete succeeds, fails or the file is missing.
		If m_FileName IsNot Nothing AndAlso IO.File.Exists(m_FileName) Then
			Try
				IO.File.Delete(m_FileName)
			Catch e As Exception
				SetStatusBarText("Error deleting " & m_FileName & ": " & e.Message, True)
			End Try
		End If
		m_FileName = Nothing
	End Sub

End Class
