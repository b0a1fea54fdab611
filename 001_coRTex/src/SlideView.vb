''' <summary>
''' SlideView paints a vertical column of slide thumbnails from a list handed in through
''' SetSlideList, with each slide's name above it and a coloured outline around it, and turns mouse
''' input into selection and reordering. Painting, RefreshMe and SlideIndexByLocation share one
''' layout rule: each thumbnail starts Y_SLIDE_MARGIN below the previous one's bottom. MouseDown
''' records the slide under the pointer, a left-button MouseMove reorders the shared list in place
''' and raises SlideMoved, and a left-button MouseUp raises SelectionChanged. Only Paint checks for
''' a missing list, so SetSlideList must come before mouse input or RefreshMe.
''' </summary>
Friend Class SlideView : Inherits MyUserControl

	Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        UserControl_Initialize()

	End Sub

	<System.Runtime.InteropServices.ProgId("SelectionChangedEventArgs_NET.SelectionChangedEventArgs")> _
	Public NotInheritable Class SelectionChangedEventArgs
		Inherits EventArgs
		Public Index As Integer

		Public Sub New(ByRef Index As Integer)
			MyBase.New()
			Me.Index = Index
		End Sub
	End Class

	<System.Runtime.InteropServices.ProgId("MouseDownEventArgs_NET.MouseDownEventArgs")> _
	Public NotInheritable Class MouseDownEventArgs
		Inherits EventArgs
		Public Button As Short
		Public Shift As Short
		Public X As Single
		Public Y As Single

		Public Sub New(ByRef Button As Short, ByRef Shift As Short, ByRef X As Single, ByRef Y As Single)
			MyBase.New()
			Me.Button = Button
			Me.Shift = Shift
			Me.X = X
			Me.Y = Y
		End Sub
	End Class

	Public Class SlideMovedEventArgs
		Public OldIndex, NewIndex As Integer
		Public Sub New(ByVal oldIndexIn As Integer, ByVal newIndexIn As Integer)
			OldIndex = oldIndexIn
			NewIndex = newIndexIn
		End Sub
	End Class

	''' <summary>
	''' Starts at -1 from UserControl_Initialize and is changed only through SetSelected; Paint
	''' outlines the slide at this index in yellow.
	''' </summary>
	Public SelectedIndex As Integer
	''' <summary>
	''' -1 means no drag is in progress; MouseDown sets it and both MouseUp handlers reset it.
	''' </summary>
	Private DragIndex As Integer = -1
	Private m_SlideList As List(Of Slide)
	Private slideOutlinePen As New Pen(Color.Yellow, 4)
	Private slideTextBrush As Brush = Brushes.Black
	Private myFont As New Font("Arial", 10, FontStyle.Regular, GraphicsUnit.Point)
	Private X_SLIDE_MARGIN As Integer = 10
	''' <summary>
	''' The extra font height plus 2 pixels leaves room for the slide name, which Paint draws that
	''' far above each thumbnail; with a 16-pixel font the margin is 28.
	''' </summary>
	Private Y_SLIDE_MARGIN As Integer = (10) + myFont.Height + 2

#Region "Public Handlers"

	Public Event SelectionChanged(ByVal Sender As Object, ByVal e As SelectionChangedEventArgs)
	Public Event SlideMoved(ByVal Sender As Object, ByVal e As SlideMovedEventArgs)

#End Region

#Region "Control Creation/Termination"

	Private Sub UserControl_Initialize()
		SelectedIndex = -1
	End Sub

	Private Sub SlideView_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
		SlideFrame.Top = 0
		SlideFrame.Left = 0
		SlideFrame.Width = Frame.ClientRectangle.Width - 20
		SlideFrame.Height = Frame.ClientRectangle.Height
		SlideFrame.BackColor = Frame.BackColor
	End Sub

	Public Sub SetSlideList(ByVal list As List(Of Slide))
		m_SlideList = list
	End Sub

#End Region

#Region "Control Utility Functions"

	Public Sub RefreshMe()
		Dim totalHeight, slideWidth As Integer
		slideWidth = Frame.Width
		' The height is one top margin plus each thumbnail's height and margin, so two 100-pixel
		' thumbnails with a 28 margin give 28 + 128 + 128 = 284.
		totalHeight = Y_SLIDE_MARGIN
		For Each slide As Slide In m_SlideList
			totalHeight += (slide.GetThumbnail().Height + Y_SLIDE_MARGIN)
		Next
		SlideFrame.Size = New Size(slideWidth, totalHeight)
		Refresh()
	End Sub

	Private Sub SlideView_MouseUp(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles Me.MouseUp
		DragIndex = -1
	End Sub

	Private Sub SlideFrame_MouseUp(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles SlideFrame.MouseUp
		If eventArgs.Button = Windows.Forms.MouseButtons.Left Then
			If m_SlideList.Count <> 0 Then
				' The point goes to screen coordinates because SlideIndexByLocation maps it back
				' through SlideFrame.PointToClient; a click in a margin gives -1, which is passed
				' on unchanged.
				Dim index As Integer = SlideIndexByLocation(SlideFrame.PointToScreen(New Point(eventArgs.X, eventArgs.Y)))
				Invalidate()
				RaiseEvent SelectionChanged(Me, New SelectionChangedEventArgs(CShort(index)))
			End If
		End If
		DragIndex = -1
	End Sub

	Private Sub SlideFrame_MouseDown(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles SlideFrame.MouseDown
		DragIndex = SlideIndexByLocation(SlideFrame.PointToScreen(New Point(eventArgs.X, eventArgs.Y)))
	End Sub

	Private Sub SlideFrame_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles SlideFrame.MouseMove

		If e.Button = Windows.Forms.MouseButtons.Left Then
			If DragIndex >= 0 Then
				If DragIndex <= m_SlideList.Count - 1 Then
					Dim newIndex As Integer
					newIndex = SlideIndexByLocation(SlideFrame.PointToScreen(e.Location))

					If newIndex >= 0 AndAlso newIndex <= m_SlideList.Count - 1 AndAlso newIndex <> DragIndex Then
						' The dragged slide is taken out and put back at the new index, so dragging
						' from 0 to 1 turns A,B,C into B,A,C and from 0 to 2 turns it into B,C,A.
						Dim movedSlide As Slide = m_SlideList(DragIndex)
						m_SlideList.RemoveAt(DragIndex)
						m_SlideList.Insert(newIndex, movedSlide)
						' The event is raised after the list has already changed, and DragIndex
						' follows the slide so a continued drag moves it again from its new place.
						RaiseEvent SlideMoved(Me, New SlideMovedEventArgs(DragIndex, newIndex))
						DragIndex = newIndex
					End If
				End If
			End If
		End If
	End Sub

	Private Sub SlideFrame_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles SlideFrame.Paint
		If m_SlideList Is Nothing OrElse m_SlideList.Count = 0 Then
			e.Graphics.DrawString("[ Right-Click to Add a Slide ]", myFont, Brushes.Blue, 8, 10)
		Else
			Dim x As Integer = X_SLIDE_MARGIN
			Dim y As Integer = Y_SLIDE_MARGIN
			Dim i As Integer = 0
			For Each slide As Slide In m_SlideList
				If i = SelectedIndex Then
					' The selection colour takes precedence over the primary and non-primary
					' colours, and every branch sets width 2, overriding the 4 the pen was created
					' with.
					slideOutlinePen.Color = Color.Yellow
					slideOutlinePen.Width = 2
				Else
					If Not slide.Primary Then
						slideOutlinePen.Color = Color.Red
						slideOutlinePen.Width = 2
					Else
						slideOutlinePen.Color = Color.LightGreen
						slideOutlinePen.Width = 2
					End If
				End If
				Dim thumbnailWidth As Integer = slide.GetThumbnail().Width
				Dim thumbnailHeight As Integer = slide.GetThumbnail().Height
				slide.GetThumbnail().Draw(e.Graphics, x, y)
				e.Graphics.DrawString(slide.Name, myFont, slideTextBrush, x, y - myFont.Height - 2)
				e.Graphics.DrawRectangle(slideOutlinePen, x - 1, y - 1, thumbnailWidth + 2, thumbnailHeight + 2)
				i += 1
				y += thumbnailHeight + Y_SLIDE_MARGIN
			Next
		End If
	End Sub

	Public Sub SetSelected(ByRef Index As Integer)
		' An out-of-range index is ignored and the previous selection stays.
		If Index < 0 OrElse Index > m_SlideList.Count - 1 Then
			Exit Sub
		End If
		SelectedIndex = Index
		Refresh()
	End Sub

	Public Function SlideIndexByLocation(ByVal loc As System.Drawing.Point) As Integer
		Dim index As Integer
		Dim slide As Slide
		If m_SlideList.Count >= 1 Then
			Dim yClick As Integer
			' Only the vertical position is tested, so any horizontal position within a
			' thumbnail's row counts as a hit.
			yClick = SlideFrame.PointToClient(loc).Y

			index = -1
			Dim y As Integer = Y_SLIDE_MARGIN
			For i As Integer = 0 To m_SlideList.Count - 1
				slide = m_SlideList.Item(i)
				Dim thumbnailBottom As Integer = y + slide.GetThumbnail().Height
				' Bounds are inclusive; with a 28 margin and 100-pixel thumbnails, slide 0 spans
				' 28 to 128 and slide 1 spans 156 to 256, so a click at 140 returns -1.
				If y <= yClick AndAlso yClick <= thumbnailBottom Then
					index = i
					Exit For
				End If
				y = thumbnailBottom + Y_SLIDE_MARGIN
			Next i
			Return index
		Else
			Return -1
		End If
	End Function

#End Region

End Class
