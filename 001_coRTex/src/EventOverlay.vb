' Turns left-button mouse gestures on a timeline control into edits of event and cycle instances
' held through EVaRT_dll_Declarations. Frames map linearly onto the control's client width between
' the loaded low and high frame, and every hit test builds sprite rectangles from that mapping.
' MouseDown records where the press happened, then tries these in order: nudging the selected
' instance with its arrow sprites, selecting an event instance, toggling a cycle instance, or
' moving the frame line. MouseMove then drags the selected instance while the press is active, and
' MouseUp clears the press. The press state is Shared, so every control using these methods shares
' one drag at a time.
Option Explicit On
Imports System.Windows.Forms


Friend Class EventOverlay
    ''' <summary>
    ''' SPRITE_SIZE is the width and height of each sprite in pixels; SPRITE_SIZE_2 is half of it
    ''' and centres a ball on its instance pixel.
    ''' </summary>
    Private Const SPRITE_SIZE As Integer = 16
    Private Const SPRITE_SIZE_2 As Integer = 8

    ''' <summary>
    ''' Set by MouseDown only when the click was handled. It is cleared by MouseUp, or by MouseMove
    ''' when edits are refused during playback, and it gates all drag handling.
    ''' </summary>
    Private Shared m_bInMouseDown As Boolean = False
    ''' <summary>
    ''' True only when the press selected an event instance; MouseMove moves the selected instance
    ''' only while this holds.
    ''' </summary>
    Private Shared m_bMouseDownOnInstance As Boolean = False

    ''' <summary>
    ''' X of the current press, or -1 when there is none; MouseMove measures drag distance from it.
    ''' </summary>
    Private Shared m_iMouseDownAtX As Int32 = -1
    Private Shared m_iMouseDownAtY As Int32 = -1

    Public Sub New()
    End Sub

    ''' <summary>
    ''' Linear map from frame to pixel. Example: low 100, high 300, width 400, frame 200 gives
    ''' 400*100/200 = 200. A range below 1 returns 0 so there is no division by zero. Frames outside
    ''' the range give pixels outside the width, and the Double result is rounded to the nearest
    ''' integer.
    ''' </summary>
    Private Shared Function FrameToPixel(ByVal ctrl As Control, ByVal iFrame As Int32) As Int32
        Dim lLowFrame As Int32 = EVaRT_dll_Declarations.LoadedTracks_GetLowFrame()
        Dim lHighFrame As Int32 = EVaRT_dll_Declarations.LoadedTracks_GetHighFrame()

        Dim lFrameRange As Int32 = lHighFrame - lLowFrame
        Dim lPixelRange As Int32 = ctrl.ClientRectangle.Width

        If lFrameRange < 1 Then Return 0

        Return CType((lPixelRange * (iFrame - lLowFrame)) / lFrameRange, Int32)
    End Function

    ''' <summary>
    ''' Inverse of FrameToPixel. Example: width 400, pixel 200, low 100, high 300 gives 200*200/400
    ''' + 100 = 200. The result is not clamped; MouseMove clamps it itself.
    ''' </summary>
    Private Shared Function PixelToFrame(ByVal ctrl As Control, ByVal iPixel As Int32) As Int32
        Dim lLowFrame As Int32 = EVaRT_dll_Declarations.LoadedTracks_GetLowFrame()
        Dim lHighFrame As Int32 = EVaRT_dll_Declarations.LoadedTracks_GetHighFrame()

        Dim lFrameRange As Int32 = lHighFrame - lLowFrame
        Dim lPixelRange As Int32 = ctrl.ClientRectangle.Width

        Return CType((lFrameRange * iPixel) / lPixelRange + lLowFrame, Int32)
    End Function

    ''' <summary>
    ''' The frame is sent only when the flag is True, so callers that pass True always move the
    ''' frame line.
    ''' </summary>
    Private Shared Sub SetFrameLine(ByVal iFrame As Int32, ByVal bManageFrameLine As Boolean)

        If bManageFrameLine Then
            EVaRT_dll_Declarations.LoadedTracks_SetFrameNumber(iFrame)
        End If

    End Sub

    ''' <summary>
    ''' The ball is a 16x16 box centred horizontally on the instance's pixel. Rows are 10 pixels
    ''' apart from y = 2, so balls of neighbouring events overlap vertically. Example: event 2 at
    ''' pixel 150 gives x 142, y 22. The ByRef outputs hand the instance's frame and pixel back to
    ''' callers.
    ''' </summary>
    Private Shared Function GetEventInstanceBallRect(ByVal Ctrl As Control, ByVal iEvent As Int32, ByVal iInstance As Int32, ByRef InstanceFrame As Integer, ByRef InstancePixel As Integer) As Rectangle

        InstanceFrame = EVaRT_dll_Declarations.Events_GetEventInstance(iEvent, iInstance)

        InstancePixel = FrameToPixel(Ctrl, InstanceFrame)

        Return New Rectangle(New Point(InstancePixel - SPRITE_SIZE_2, 10 * iEvent + 2), New Size(SPRITE_SIZE, SPRITE_SIZE))

    End Function
    ''' <summary>
    ''' Spans from the start pixel to the stop pixel inclusive, below every event row: the top is
    ''' 10*(events+1)+2, and each cycle is 18 pixels lower than the previous one. Example: 3 events,
    ''' cycle 1 gives a top of 42 + 18 = 60.
    ''' </summary>
    Private Shared Function GetCycleInstanceRect(ByVal Ctrl As Control, ByVal iCycle As Int32, ByVal iInstance As Int32) As Rectangle
        Dim lCycleStartFrame As Int32
        Dim lCycleStopFrame As Int32
        EVaRT_dll_Declarations.Events_GetCycleInstance(iCycle, iInstance, lCycleStartFrame, lCycleStopFrame)

        Dim lNumberOfEvents As Int32 = EVaRT_dll_Declarations.Events_GetNumberOfEvents()

        Dim lStartPix As Int32 = FrameToPixel(Ctrl, lCycleStartFrame)
        Dim lStopPix As Int32 = FrameToPixel(Ctrl, lCycleStopFrame)
        Dim lTopPixel As Int32 = 10 * (lNumberOfEvents + 1) + 2
        Return New Rectangle(New Point(lStartPix, lTopPixel + iCycle * 18), New Size(lStopPix - lStartPix + 1, SPRITE_SIZE))
    End Function

    ''' <summary>
    ''' One sprite width left of the ball, so it covers [pixel-24, pixel-8) and does not meet the
    ''' right arrow's [pixel+8, pixel+24).
    ''' </summary>
    Private Shared Function GetEventInstanceLArrowRect(ByVal Ctrl As Control, ByVal iEvent As Int32, ByVal iInstance As Int32, ByRef InstanceFrame As Integer, ByRef InstancePixel As Integer) As Rectangle
        Dim r As Rectangle = GetEventInstanceBallRect(Ctrl, iEvent, iInstance, InstanceFrame, InstancePixel)
        r.X -= SPRITE_SIZE
        Return r
    End Function

    ''' <summary>
    ''' One sprite width right of the ball; it shares the ball's frame and pixel outputs.
    ''' </summary>
    Private Shared Function GetEventInstanceRArrowRect(ByVal Ctrl As Control, ByVal iEvent As Int32, ByVal iInstance As Int32, ByRef InstanceFrame As Integer, ByRef InstancePixel As Integer) As Rectangle
        Dim r As Rectangle = GetEventInstanceBallRect(Ctrl, iEvent, iInstance, InstanceFrame, InstancePixel)
        r.X += SPRITE_SIZE
        Return r

    End Function

    ''' <summary>
    ''' Tests every instance of every event. Among balls that contain the click, it keeps the one
    ''' whose centre pixel is horizontally nearest; the strict comparison keeps the first found on a
    ''' tie. All outputs stay -1 when nothing is hit.
    ''' </summary>
    Private Shared Sub PickEventInstance(ByVal ctrl As Control, ByVal iClickedPixel As Point, ByRef PickedEvent As Int32, ByRef PickedInstance As Int32, ByRef PickedFrame As Int32)
        PickedEvent = -1
        PickedInstance = -1
        PickedFrame = -1

        Dim lPickDistance As Int32 = -1

        Dim iNumberOfEvents As Int32 = EVaRT_dll_Declarations.Events_GetNumberOfEvents()
        Dim lInstanceFrame As Int32
        Dim lInstancePixel As Int32
        For iEvent As Int32 = 0 To iNumberOfEvents - 1
            Dim iNumberOfEventInstances As Int32 = EVaRT_dll_Declarations.Events_GetNumberOfEventInstances(iEvent)

            For iEventInstance As Int32 = 0 To iNumberOfEventInstances - 1
                Dim r As Rectangle = GetEventInstanceBallRect(ctrl, iEvent, iEventInstance, lInstanceFrame, lInstancePixel)
                If r.Contains(iClickedPixel) Then
                    Dim lNewPickDistance As Int32 = Math.Abs(lInstancePixel - iClickedPixel.X)
                    If lPickDistance = -1 OrElse lNewPickDistance < lPickDistance Then
                        'picked instance
                        PickedEvent = iEvent
                        PickedInstance = iEventInstance
                        PickedFrame = lInstanceFrame
                        lPickDistance = lNewPickDistance
                    End If
                End If
            Next
        Next
    End Sub
    ''' <summary>
    ''' Unlike event picking, a later matching cycle instance overwrites an earlier one, so the last
    ''' containing rectangle wins; both outputs stay -1 when nothing is hit.
    ''' </summary>
    Private Shared Sub PickCycleInstance(ByVal ctrl As Control, ByVal iClickedPixel As Point, ByRef PickedCycle As Int32, ByRef PickedInstance As Int32)
        PickedCycle = -1
        PickedInstance = -1

        Dim iNumberOfEvents As Int32 = EVaRT_dll_Declarations.Events_GetNumberOfEvents()
        Dim iNumberOfCycles As Int32 = EVaRT_dll_Declarations.Events_GetNumberOfCycles()
        For iCycle As Int32 = 0 To iNumberOfCycles - 1
            Dim iNumberOfCycleInstances As Int32 = EVaRT_dll_Declarations.Events_GetNumberOfCycleInstances(iCycle)

            For iCycleInstance As Int32 = 0 To iNumberOfCycleInstances - 1
                Dim r As Rectangle = GetCycleInstanceRect(ctrl, iCycle, iCycleInstance)
                If r.Contains(iClickedPixel) Then
                    'picked instance
                    PickedCycle = iCycle
                    PickedInstance = iCycleInstance
                End If
            Next
        Next
    End Sub

    ''' <summary>
    ''' Returns whether a redraw is needed. It starts as m_bInMouseDown, so any move during an
    ''' active press reports True. Work happens only with the left button, an active press, and
    ''' movement of more than 1 pixel from the press X.
    ''' </summary>
    Public Shared Function MouseMove(ByVal ctrl As Control, ByVal e As MouseEventArgs, ByVal bManageFrameLine As Boolean) As Boolean
        Dim bRedraw As Boolean = m_bInMouseDown
        If e.Button = MouseButtons.Left Then
            If m_bInMouseDown Then
                If Math.Abs(m_iMouseDownAtX - e.X) > 1 Then
                    Dim iFrame As Int32 = PixelToFrame(ctrl, e.X)
                    ' Clamps the frame into [low, high] before it is used for an edit or the frame
                    ' line.
                    If iFrame < EVaRT_dll_Declarations.LoadedTracks_GetLowFrame Then iFrame = EVaRT_dll_Declarations.LoadedTracks_GetLowFrame
                    If iFrame >= EVaRT_dll_Declarations.LoadedTracks_GetHighFrame Then iFrame = EVaRT_dll_Declarations.LoadedTracks_GetHighFrame
                    ' Only movement beyond 2 pixels edits the instance. Example: a press at x 100
                    ' moved to 102 passes the first test but not this one, so only a redraw and
                    ' the frame line follow.
                    If Math.Abs(m_iMouseDownAtX - e.X) > 2 Then
                        Dim iSelectedEvent As Int32
                        Dim iSelectedEventInstance As Int32
                        EVaRT_dll_Declarations.Events_GetEventSelection(iSelectedEvent, iSelectedEventInstance)
                        If iSelectedEvent <> -1 AndAlso iSelectedEventInstance <> -1 Then

                            ' During playback the edit is refused with a message, and the press is
                            ' ended so later moves do nothing.
                            If GlobalScope.Post_IsPlayingBack() Then
                                GlobalScope.MsgBox(My.Resources.Resources.strEventsCantBeEditedWhilePlayingBackInPost, MsgBoxStyle.OkOnly, Nothing)
                                m_bInMouseDown = False
                            Else
                                If m_bMouseDownOnInstance AndAlso iSelectedEventInstance <> -1 Then
                                    EVaRT_dll_Declarations.Events_SetEventInstance(iSelectedEvent, iSelectedEventInstance, iFrame)
                                    SetFrameLine(iFrame, True)
                                    EVaRT_dll_Declarations.MainDisplay_RequestRedraw(-1)
                                    bRedraw = True
                                End If
                            End If
                        End If
                    Else
                        bRedraw = True

                    End If

                    ' The frame line follows the pointer even when no instance was moved.
                    If bManageFrameLine Then
                        SetFrameLine(iFrame, bManageFrameLine)
                        bRedraw = True
                    End If

                    If bRedraw Then
                        EVaRT_dll_Declarations.MainDisplay_RequestRedraw(-1)
                    End If

                End If
            End If
        End If
        Return bRedraw

    End Function

    ''' <summary>
    ''' Each stage runs only if no earlier one handled the click: arrows of the current selection,
    ''' then event picking, cycle toggling, and the frame line. The returned value also arms
    ''' dragging through m_bInMouseDown.
    ''' </summary>
    Public Shared Function MouseDown(ByVal ctrl As Control, ByVal e As MouseEventArgs, ByVal bManageFrameLine As Boolean, ByVal AllowEventSelection As Boolean, ByVal AllowCycleSelection As Boolean) As Boolean
        If Not (e.Button = MouseButtons.Left) Then Return False

        Dim bIsCtrlKeyDown As Boolean = (Control.ModifierKeys And Keys.Control) = Keys.Control
        Dim bIsShiftKeyDown As Boolean = (Control.ModifierKeys And Keys.Shift) = Keys.Shift

        ' Reset on each press, so a drag can move an instance only if this press selected it.
        m_bMouseDownOnInstance = False
        m_iMouseDownAtX = e.X
        m_iMouseDownAtY = e.Y

        Dim iFrame As Int32 = PixelToFrame(ctrl, e.X)

        Dim bClickHandled As Boolean = False

        Dim iSelectedEvent As Int32
        Dim iSelectedEventInstance As Int32
        EVaRT_dll_Declarations.Events_GetEventSelection(iSelectedEvent, iSelectedEventInstance)
        If iSelectedEvent <> -1 AndAlso iSelectedEventInstance <> -1 Then
            Dim r As Rectangle
            Dim InstanceFrame As Integer
            Dim InstancePixel As Integer

            ' Clicking an arrow moves the selected instance one frame earlier or later and puts
            ' the frame line there. Both tests run, but the arrow rectangles do not overlap, so at
            ' most one applies.
            r = GetEventInstanceLArrowRect(ctrl, iSelectedEvent, iSelectedEventInstance, InstanceFrame, InstancePixel)
            If r.Contains(e.Location) Then
                EVaRT_dll_Declarations.Events_SetEventInstance(iSelectedEvent, iSelectedEventInstance, InstanceFrame - 1)
                SetFrameLine(InstanceFrame - 1, True)
                bClickHandled = True
            End If

            r = GetEventInstanceRArrowRect(ctrl, iSelectedEvent, iSelectedEventInstance, InstanceFrame, InstancePixel)
            If r.Contains(e.Location) Then
                EVaRT_dll_Declarations.Events_SetEventInstance(iSelectedEvent, iSelectedEventInstance, InstanceFrame + 1)
                SetFrameLine(InstanceFrame + 1, True)
                bClickHandled = True
            End If

        End If

        If Not bClickHandled Then
            Dim lClickedEvent As Int32 = -1
            Dim lClickedInstance As Int32 = -1
            Dim lInstanceFrame As Int32 = -1

            ' When event selection is not allowed, the pick is skipped and the -1 defaults route
            ' the click to the unselect branch.
            If AllowEventSelection Then
                PickEventInstance(ctrl, e.Location, lClickedEvent, lClickedInstance, lInstanceFrame)
            End If
            If Not lClickedInstance = -1 Then
                'Set the current event instance.
                EVaRT_dll_Declarations.Events_SetEventSelection(lClickedEvent, lClickedInstance)

                'Set the MouseDown tracking variables.
                m_bMouseDownOnInstance = True
                SetFrameLine(lInstanceFrame, True)

                bClickHandled = True
            Else
                'If no instance is selected, unselect current events
                EVaRT_dll_Declarations.Events_GetEventSelection(lClickedEvent, lClickedInstance)
                EVaRT_dll_Declarations.Events_SetEventSelection(lClickedEvent, -1)
                m_bMouseDownOnInstance = False
            End If
        End If

        Dim ClickedCycle As Int32
        Dim ClickedCycleInstance As Int32
        If Not bClickHandled Then

            If AllowCycleSelection Then
                PickCycleInstance(ctrl, e.Location, ClickedCycle, ClickedCycleInstance)
                If Not ClickedCycleInstance = -1 Then
                    'If allowed, toggle the state of this cycle instance
                    Dim cs As Int32 = EVaRT_dll_Declarations.Events_GetCycleIntsanceSelection(ClickedCycle, ClickedCycleInstance)
                    EVaRT_dll_Declarations.Events_SetCycleIntsanceSelection(ClickedCycle, ClickedCycleInstance, cs = 0)

                    m_bMouseDownOnInstance = False
                    bClickHandled = True
                End If
            End If

        End If

        ' A click on empty space moves the frame line to the clicked frame, but only when this
        ' control manages the frame line.
        If bManageFrameLine AndAlso Not bClickHandled Then
            SetFrameLine(iFrame, bManageFrameLine)
            bClickHandled = True
        End If

        If bClickHandled Then
            EVaRT_dll_Declarations.MainDisplay_RequestRedraw(-1)
        End If

        ' Only handled clicks arm dragging; unhandled ones leave MouseMove inert.
        m_bInMouseDown = bClickHandled

        Return bClickHandled

    End Function

    ''' <summary>
    ''' Clears the press state and returns True for any left-button release, whatever the control or
    ''' position.
    ''' </summary>
    Public Shared Function MouseUp(ByVal ctrl As Control, ByVal e As MouseEventArgs, ByVal bManageFrameLine As Boolean) As Boolean
        If Not (e.Button = MouseButtons.Left) Then Return False
        m_bInMouseDown = False
        m_iMouseDownAtX = -1
        m_iMouseDownAtY = -1
        Return True

    End Function

    Public Shared Function MouseHover(ByVal ctrl As Control) As Boolean
        Return True
    End Function
End Class
