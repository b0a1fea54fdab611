' Routes mouse input from the 3D viewport, the video view, the 2D camera view and the data graphs
' to the display functions in EVart_dll_Declarations, and also holds the glove configuration
' import and export menu handlers. In each view, mouse-down starts an action and records it in a
' form field (m_i2dAction, m_iAVIAction, GraphMouseDown_Graph, GraphDataPaint_Graph). Mouse-move
' continues whatever action was recorded, and mouse-up finishes it and clears the field, so the
' three handlers must see events in that order. The 3D handlers work with no separate mouse-down
' step. Instead, m_bDoing3dMouseMoveAction is set during drags and read on mouse-up so that a drag
' does not also count as a click.
Imports System.Text
Imports System.Math

Partial Friend Class MainForm
    Inherits SmartForm


    ''' <summary>
    ''' Chooses between pan, zoom, rotate, gizmo, selection-rectangle and backdrop-rectangle actions
    ''' from the modifier and button state of a 3D move event. The pane for iContext is selected
    ''' first so that every later display call acts on the right pane.
    ''' </summary>
    Friend Sub ThreeDDisplay_MouseMove(iContext As Int16, e As MouseEventInfo)
        EVart_dll_Declarations.MainDisplay_SetPane(iContext)

        ' Alt+Shift+Left has to be tested before the Alt branch below. Otherwise that branch would
        ' see Alt with Left and rotate instead of pan.
        If e.Alt And e.Shift And e.Left Then  'Pan graph
            EVart_dll_Declarations.MainDisplay_PanByMouse(e.X, e.Y)
            frm3DPopup.CheckKeepCentered.Checked = (EVart_dll_Declarations.MainDisplay_GetKeepCentered <> 0)

            ' This flag stays True after the drag until a move with no buttons clears it. MouseUp
            ' reads it to skip nearest-marker picking after a drag.
            m_bDoing3dMouseMoveAction = True
            Return

        ElseIf e.Alt Or PLAYER_MODE_STANDALONE Then

            If e.Left AndAlso e.Middle Then 'Zoom Graph
                EVart_dll_Declarations.MainDisplay_ZoomByMouse(e.X, e.Y)
            ElseIf e.Left AndAlso e.Right Then 'Pan graph
                EVart_dll_Declarations.MainDisplay_PanByMouse(e.X, e.Y)
            ElseIf e.Left Then 'Rotate graph
                EVart_dll_Declarations.MainDisplay_RotateByMouse(e.X, e.Y)
            ElseIf e.Middle Then  'Pan graph
                EVart_dll_Declarations.MainDisplay_PanByMouse(e.X, e.Y)
                ' Reads the keep-centered state back from the display after panning, so the popup
                ' checkbox shows the state the display now reports.
                frm3DPopup.CheckKeepCentered.Checked = (EVart_dll_Declarations.MainDisplay_GetKeepCentered <> 0)
            ElseIf e.Right Then
                EVart_dll_Declarations.MainDisplay_ZoomByMouse(e.X, e.Y)
            End If

            m_bDoing3dMouseMoveAction = True

        Else  '>>>>>>>>>>>>>>>NOT COMBO
            If e.Left Then
                ' The gizmo gets first claim on a left drag. When it returns OK, the rest of the
                ' handler is skipped.
                If EVart_dll_Declarations.GizmoManager_MouseMove(e.GetFlagsForDLL(), e.X, e.Y) = OK Then
                    'Gizmo took care of scaling and translating this model.
                    m_bDoing3dMouseMoveAction = True
                    Return
                End If
            End If

            'Discover what the user is doing in the viewport
            If e.Middle Then 'Stretch live capture pin-hole outline, if any
                ' The rectangle stretched here is completed by SelectRect_3D_Finish in
                ' ThreeDDisplay_MouseUp on middle-button release.
                EVart_dll_Declarations.SelectRect_3D_Stretch(e.X, e.Y)
            Else

                ' While the links popup is open, it receives every non-middle move as well, and
                ' the move counts as a drag.
                If My.Forms.CreateLinksPopup.Visible = True Then
                    My.Forms.CreateLinksPopup.Image_MouseMove(e)
                    m_bDoing3dMouseMoveAction = True
                End If


                ' A Ctrl+Left drag stretches the backdrop rectangle. MouseUp calls
                ' Backdrop_FinishRect on every release that reaches its end.
                If e.Ctrl Then
                    If e.Left Then
                        'rbstart
                        EVart_dll_Declarations.Backdrop_StretchRect(e.X, e.Y)
                        m_bDoing3dMouseMoveAction = True
                    End If
                End If

                'See if here's something about the GraphDisplay control not getting a mouse-up
                'msg when mouse is released outside of the control.
                If Not e.HasButton Then
                    ' A move with no buttons clears the drag flag. This covers a release that
                    ' happened outside the control and never produced a mouse-up.
                    m_bDoing3dMouseMoveAction = False
                End If

            End If

        End If
    End Sub
    ''' <summary>
    ''' Finishes the 3D actions started by moves. Each return below also skips the
    ''' Backdrop_FinishRect call at the end.
    ''' </summary>
    Friend Sub ThreeDDisplay_MouseUp(iContext As Int16, e As MouseEventInfo)
        Try

            ' Selects the pane for iContext before any display call, just as MouseMove does.
            EVart_dll_Declarations.MainDisplay_SetPane(iContext)

            If My.Forms.CreateLinksPopup.Visible = True Then
                My.Forms.CreateLinksPopup.Image_MouseUp(e)
            End If

            ' Display focus is released only when no button is still held, so releasing one of two
            ' held buttons keeps it.
            If Not e.HasButton Then
                EVart_dll_Declarations.MainDisplay_ReleaseFocus()
            End If

            Dim Temp As Integer

            ' Left release goes to the gizmo first. If the gizmo consumes it, marker picking and
            ' the backdrop finish are skipped.
            If e.Left Then 'Pass event to GizmoManaager, and bail out of caller if consumed
                If EVart_dll_Declarations.GizmoManager_MouseUp(e.GetFlagsForDLL(), e.X, e.Y) = OK Then
                    Return
                End If
            End If

            'Discover what the user is doing in the viewport
            If e.Middle Then

                ' When the attachments popup is open, a middle release completes its rectangle and
                ' no 3D selection takes place.
                If My.Forms.AttachmentsPopup.Visible Then
                    My.Forms.AttachmentsPopup.Image_FinishRectangle()
                    Return
                End If

                'This middle-click should select a live capture camera.
                'Assume that this function call returns !OK only when the click did not intersect with anything.
                'Thus, there is no other code that needs to run as the user's development here.
                Temp = EVart_dll_Declarations.SelectRect_3D_Finish(ctlCaptureOutline.GetTypeToClick(), CInt(e.Shift))
                ' An OK result means the rectangle selected something. Selections are synced and
                ' nothing else runs.
                If (Temp = OK) Then

                    SelectionChanged()

                    'Nothing needs to happen if the user is clicking on a camera
                    Return
                End If

                ' Picking runs only for a plain middle click that did not follow a drag. The drag
                ' flag set during MouseMove blocks it.
                If (Not e.Alt) AndAlso (Not m_bDoing3dMouseMoveAction) Then

                    'Allow user to click on a "nearest" marker to select it (if there is one nearby).
                    'Note: Only handling this for PPT atm, but if the markerpane hwid marker is always right, this
                    'code will handle all 3D picking.
                    Temp = EVart_dll_Declarations.MainDisplay_PickNearestMarker(e.X, e.Y)
                    ' A negative result means no marker was near the click. PPT_MarkerID is still
                    ' called in either case.
                    If (Temp >= 0) Then

                        'Select the marker
                        EVart_dll_Declarations.Marker_SetAsSelected(Temp)

                        'Sync selections
                        SelectionChanged()

                    End If

                    PostProcessTools.PPT_MarkerID()

                End If

            End If

            'Consider output coordinates as possibly changed
            EVart_dll_Declarations.Backdrop_FinishRect()

        Catch ex As Exception
            ' Any exception in the handler is reported with a fixed message and not rethrown.
            MessageBox.Show("ThreeDDisplay_MouseUp exception thrown")
            Exit Try
        End Try

    End Sub
    ''' <summary>
    ''' Alt resets the 3D view. Without Alt, the marker set under the cursor becomes the main marker
    ''' set.
    ''' </summary>
    Public Sub ThreeDDisplay_MouseDoubleClick(e As KeyModifierInfo)

        If e.Alt Then
            'ALT+Doubleclick to always force good default view in 3d viewport
            EVart_dll_Declarations.MainDisplay_DefaultView()

        Else
            ' The position comes from the screen cursor, converted to pane 0 client coordinates,
            ' because the event carries only modifier keys.
            Dim pt As Point = GraphicsControl.GetPaneByIndex(0).PointToClient(Cursor.Position)
            Dim iOverheadMarkerSet As Integer = EVart_dll_Declarations.Orion_PickNearestMarkerSet(-1, pt.X, pt.Y)
            If iOverheadMarkerSet >= 0 Then
                ' The event is raised only when the picked set differs from the current main set,
                ' so double-clicking the current main set does nothing.
                Dim iOldMainMS As Integer = EVart_dll_Declarations.Orion_GetMainMarkerSet(CONTEXT_THIS, 0)
                If iOldMainMS <> iOverheadMarkerSet Then
                    EVart_dll_Declarations.Orion_SetMainMarkerSet(CONTEXT_THIS, iOverheadMarkerSet)
                    coRTex.Events.RaiseOnMainMarkerSetChanged()
                End If
            End If
        End If
    End Sub


    ''' <summary>
    ''' Starts an Alt pan or zoom-rectangle action in the video view. The chosen action is stored in
    ''' m_iAVIAction for MouseMove and MouseUp.
    ''' </summary>
    Friend Sub ViewVideo_MouseDown(e As MouseEventInfo)

        If False = GraphicsControl.DataTypeIsDisplayed(TYPE_AVI) Then
            Return
        End If

        ' Any nonzero value counts as an action still in progress, so a new press cannot start a
        ' second action.
        If m_iAVIAction Then
            Exit Sub
        End If

        GraphicsControl.GetPaneByIndex(0).Focus()

        ' The selection is updated on every press in the view, including presses that start no
        ' action.
        EVart_dll_Declarations.ViewVideo_UpdateSelection(e.X, e.Y)

        If e.Alt Then
            ' Alt+Middle without Left pans, and Alt+Left without Middle zooms. Pressing both
            ' buttons together starts nothing.
            If e.Middle And (Not e.Left) Then
                EVart_dll_Declarations.ViewVideo_PanStart(e.X, e.Y)
                m_iAVIAction = ACTION_AVI_PAN
            ElseIf e.Left And (Not e.Middle) Then
                ' On a double click the zoom is reset straight away and no action is recorded, so
                ' the following moves do nothing.
                If GraphicsDisplay.m_bDoubleClick Then
                    EVart_dll_Declarations.ViewVideo_ResetZoom()
                Else
                    EVart_dll_Declarations.ViewVideo_ZoomRectStart(e.X, e.Y)
                    m_iAVIAction = ACTION_AVI_ZOOMRECT
                End If
            End If
        End If
    End Sub
    Friend Sub ViewVideo_MouseMove(e As MouseEventInfo)
        If False = GraphicsControl.DataTypeIsDisplayed(TYPE_AVI) Then
            Return
        End If

        ' Only the action recorded at mouse-down is continued. Moves with no recorded action are
        ' ignored.
        Select Case m_iAVIAction
            Case ACTION_AVI_PAN
                EVart_dll_Declarations.ViewVideo_Pan(e.X, e.Y)
            Case ACTION_AVI_ZOOMRECT
                EVart_dll_Declarations.ViewVideo_ZoomRectStretch(e.X, e.Y)
        End Select
    End Sub
    Friend Sub ViewVideo_MouseUp(e As MouseEventInfo)
        If False = GraphicsControl.DataTypeIsDisplayed(TYPE_AVI) Then
            Return
        End If

        Select Case m_iAVIAction
            Case ACTION_AVI_PAN
                EVart_dll_Declarations.ViewVideo_PanEnd(e.X, e.Y)
            Case ACTION_AVI_ZOOMRECT
                EVart_dll_Declarations.ViewVideo_ZoomRectEnd(e.X, e.Y)
        End Select

        ' The action is cleared on every release that reaches this line, so the next press can
        ' start a new one.
        m_iAVIAction = ACTION_AVI_NONE
    End Sub
    Friend Sub ViewVideo_MouseDoubleClick(e As MouseEventInfo)


    End Sub 'ViewVideo_MouseDoubleClick


    ''' <summary>
    ''' Starts a 2D camera-view action: zoom rectangle, pan, or greyscale mask rectangle.
    ''' m_i2dAction is cleared first so that a press starting nothing leaves no stale action.
    ''' </summary>
    Friend Sub TwoDDisplay_MouseDown(e As MouseEventInfo)
        If False = GraphicsControl.DataTypeIsDisplayed(TYPE_2D) Then
            Return
        End If

        m_i2dAction = ACTION_2D_NONE

        GraphicsControl.GetPaneByIndex(0).Focus()

        ' The selected camera is read before and after UpdateSelection. The camera panels are
        ' refreshed only when the click changed it.
        Dim SelectedCamera As Integer = EVart_dll_Declarations.GetSelectedCamera
        EVart_dll_Declarations.TwoDDisplay_UpdateSelection(e.X, e.Y, 0)
        Dim SelectedCamera2 As Integer = EVart_dll_Declarations.GetSelectedCamera

        If SelectedCamera <> SelectedCamera2 Then
            ctlLiveModeDashBoard.ctlCameraButtons.RefreshMe()
            ctlCamerasPanel.RefreshMe()
            RedrawGraphics(TYPE_2D, 0)
        End If

        ' Shift+Left without Alt moves the greyscale region and returns, so it never starts a
        ' rectangle or a pan.
        If (Not e.Alt) And e.Shift And e.Left Then  'move grayscale region to centroid
            Dim iRetCode As Integer = EVart_dll_Declarations.TwoDDisplay_SetGreyscaleAroundCentroid(e.X, e.Y)
            ' A redraw is requested here only when the call does not return OK.
            If (iRetCode <> OK) Then RedrawGraphics(TYPE_2D, 0)
            Return
        End If

        ' Each action is recorded only when its start call returns OK. After a failed start, later
        ' moves and the release do nothing.
        If e.Alt And e.Left And (Not e.Shift) Then 'Zoom Rect
            If EVart_dll_Declarations.TwoDDisplay_StartNewRectangle(e.X, e.Y) = OK Then
                m_i2dAction = ACTION_2D_ZOOMRECT
            End If

        ElseIf (e.Alt And e.Middle) Or (e.Alt And e.Shift And e.Left) Then 'Pan 2D Video
            If EVart_dll_Declarations.TwoDDisplay_PanStart(e.X, e.Y) = OK Then
                m_i2dAction = ACTION_2D_PAN
            End If

        ElseIf ((Not e.Alt) And e.Middle) Then 'Select grayscale region
            If EVart_dll_Declarations.TwoDDisplay_StartNewRectangle(e.X, e.Y) = OK Then
                m_i2dAction = ACTION_2D_MASK
            End If
        End If
    End Sub
    ''' <summary>
    ''' Stretches or pans according to the action recorded at mouse-down. The info pixel is updated
    ''' on every move, even when no action is running.
    ''' </summary>
    Friend Sub TwoDDisplay_MouseMove(e As MouseEventInfo)
        If False = GraphicsControl.DataTypeIsDisplayed(TYPE_2D) Then
            Return
        End If

        Select Case m_i2dAction
            ' Mask and zoom rectangles share the same stretch call. They are told apart only when
            ' the rectangle is finished.
            Case ACTION_2D_MASK, ACTION_2D_ZOOMRECT
                EVart_dll_Declarations.TwoDDisplay_StretchNewRectangle(e.X, e.Y)
                RedrawGraphics(TYPE_2D, 0)
            Case ACTION_2D_PAN
                EVart_dll_Declarations.TwoDDisplay_Pan(e.X, e.Y)
                RedrawGraphics(TYPE_2D, 0)
        End Select

        EVart_dll_Declarations.TwoDDisplay_SetInfoPixel(e.X, e.Y)
    End Sub
    ''' <summary>
    ''' Finishes the recorded 2D action and clears it.
    ''' </summary>
    Friend Sub TwoDDisplay_MouseUp(e As MouseEventInfo)
        If False = GraphicsControl.DataTypeIsDisplayed(TYPE_2D) Then
            Return
        End If

        Select Case m_i2dAction
            Case ACTION_2D_MASK, ACTION_2D_ZOOMRECT
                GraphicsControl.GetPaneByDataType(TYPE_2D).Cursor = Cursors.Arrow
                ' m_i2dAction is passed so the finish call knows whether the rectangle is a mask
                ' or a zoom.
                EVart_dll_Declarations.TwoDDisplay_FinishNewRectangle(e.X, e.Y, m_i2dAction)
                RedrawGraphics(TYPE_2D, 0)

            Case ACTION_2D_PAN
                EVart_dll_Declarations.TwoDDisplay_PanEnd(e.X, e.Y)
                RedrawGraphics(TYPE_2D, 0)
        End Select

        m_i2dAction = ACTION_2D_NONE

    End Sub
    ''' <summary>
    ''' Each Alt/Ctrl/Shift combination maps to one reset, zoom or camera-selection command. All but
    ''' the early return for a single camera end with a 2D redraw and a settings refresh.
    ''' </summary>
    Friend Sub TwoDDisplay_MouseDoubleClick(e As KeyModifierInfo)
        If False = GraphicsControl.DataTypeIsDisplayed(TYPE_2D) Then
            Return
        End If


        If e.Alt AndAlso e.Ctrl AndAlso (Not e.Shift) Then
            'Alt + Ctrl doubleclick in 2d viewport resets selected camera live video to no zoom or grayscale

            EVart_dll_Declarations.TwoDDisplay_ResetSelectedCameraGreyscaleRegion()
            EVart_dll_Declarations.TwoDDisplay_ResetSelectedCameraZoom()

        ElseIf e.Alt AndAlso e.Ctrl AndAlso (e.Shift) Then
            'Alt+Ctrl+ shift doubleclick in 2d viewport zooms to one pixel-to-one-pixel zoom

            EVart_dll_Declarations.TwoDDisplay_ZoomToOneToOne()

        ElseIf (Not e.Alt) AndAlso e.Ctrl AndAlso e.Shift Then

            'Ctrl + shift Double click enlarges the greyscaled box to whole screen
            EVart_dll_Declarations.TwoDDisplay_ZoomToGreyscaleRegion()

        ElseIf (Not e.Alt) AndAlso e.Ctrl AndAlso (Not e.Shift) Then

            'Ctrl doubleclick in 2d viewport resets selected camera greyscale region
            EVart_dll_Declarations.TwoDDisplay_ResetSelectedCameraGreyscaleRegion()

        ElseIf e.Alt AndAlso (Not e.Ctrl) AndAlso (Not e.Shift) Then

            'Alt doubleclick in 2d viewport resets selected camera zoom
            EVart_dll_Declarations.TwoDDisplay_ResetSelectedCameraZoom()

        ElseIf (Not e.Alt) AndAlso (Not e.Ctrl) AndAlso (e.Shift) Then

            'Shift doubleclick in 2d viewport selects all cameras that are showing data

            Dim iNumberOfCameras As Integer = EVart_dll_Declarations.Project_GetNumberOfCameras()

            ' Shift double-click makes the selection match the enabled flags, so disabled cameras
            ' are also deselected.
            Dim iEnabledFlag As Integer

            For iCamera As Integer = 0 To iNumberOfCameras - 1
                iEnabledFlag = EVart_dll_Declarations.Project_GetCameraEnabledFlag(iCamera)
                EVart_dll_Declarations.Camera_SetSelected(iCamera, iEnabledFlag)
            Next iCamera

            ctlLiveModeDashBoard.ctlCameraButtons.RefreshMe()
            ctlCamerasPanel.RefreshMe()

        ElseIf (Not e.Alt) AndAlso (Not e.Ctrl) AndAlso (Not e.Shift) Then 'Select Next Camera

            ' With one camera or none there is nothing to switch between, so the handler returns
            ' before the final redraw.
            Dim iNumCams As Integer = EVart_dll_Declarations.Project_GetNumberOfCameras()
            If iNumCams <= 1 Then Return

            ' The Static array keeps its contents between calls. It is sized once to the absolute
            ' camera maximum and holds the selection snapshot from the previous double-click.
            Static OldSelections(EVart_dll_Declarations.System_GetAbsMaxNumberOfCameras - 1) As Integer

            'Stash current selections into local array
            Dim arrSelections(EVart_dll_Declarations.System_GetAbsMaxNumberOfCameras - 1) As Integer
            ' Each nonzero selection flag counts toward the number of selected cameras.
            Dim iNumSelectedCameras As Integer = 0
            For i As Integer = 0 To iNumCams - 1
                arrSelections(i) = EVart_dll_Declarations.Camera_IsSelected(i)
                If arrSelections(i) Then iNumSelectedCameras += 1
            Next

            'If one camera is selected, toggle selection and display of all others
            If iNumSelectedCameras = 1 Then

                'Restore to the previous selected array, copied to OldSelections within this button
                For i As Integer = 0 To EVart_dll_Declarations.Project_GetNumberOfCameras() - 1
                    ' Restores the snapshot. For example, if cameras 0, 1 and 2 were selected
                    ' before the last double-click narrowed the selection to one, this brings all
                    ' three back.
                    EVart_dll_Declarations.Camera_SetSelected(i, OldSelections(i))
                Next i

                ctlLiveModeDashBoard.ctlCameraButtons.RefreshMe()
                ctlCamerasPanel.RefreshMe()

                RedrawGraphics(TYPE_2D, 0)

                'Otherwise, act like a simple mouse click is selecting the closest camera
            Else

                Dim iCameraBefore As Integer = EVart_dll_Declarations.GetSelectedCamera()
                ' GetSelectedCamera returns ERRFLAG when no camera is selected. In that
                ' case the selection is left untouched.
                If iCameraBefore <> ERRFLAG Then

                    ' When several cameras are selected, the one GetSelectedCamera reports is
                    ' passed to Camera_SetAsSelected.
                    EVart_dll_Declarations.Camera_SetAsSelected(iCameraBefore)
                    ctlLiveModeDashBoard.ctlCameraButtons.RefreshMe()
                    ctlCamerasPanel.RefreshMe()
                    RedrawGraphics(TYPE_2D, 0)

                End If

            End If

            'make copy of current selections so we can restore if user dblclicks 2d window next
            Array.Copy(arrSelections, OldSelections, OldSelections.Length)

        End If

        ' Runs for every modifier combination, including combinations that match no branch.
        RedrawGraphics(TYPE_2D, 0)
        CameraSettings.RefreshMe()
    End Sub


    ''' <summary>
    ''' Handles a press on a graph: Alt pan, frame setting, Shift+Ctrl data painting, or a
    ''' middle-button frame-range drag.
    ''' </summary>
    Friend Sub Graphs_MouseDown(e As System.Windows.Forms.MouseEventArgs, Graph As GraphInterface)
        Dim PressedModifierKeys As Keys = Control.ModifierKeys

        ' The graph index is stored in a field, and -1 means the press was outside any graph.
        ' MouseMove returns early on -1, so drags that start off a graph are ignored.
        Me.GraphMouseDown_Graph = Graph.PixelToGraph(e.X, e.Y)
        If Me.GraphMouseDown_Graph = -1 Then
            Return
        End If

        Dim iFrameNumClicked As Integer = Graph.PixelToFrame(Me.GraphMouseDown_Graph, e.X, e.Y)
        If (iFrameNumClicked = -1) Then
            Return
        End If

        ' The equality test means Alt alone; Alt with any other modifier falls through. Pan mode 1
        ' is used while Alt is held, and 0 everywhere else.
        If System.Windows.Forms.Control.ModifierKeys = Keys.Alt Then
            '  alt-left pan
            Graph.Pan(1, e.X, e.Y)

        ElseIf (g_ProgramMode = LIVEMODE) Then

            'In Live mode, disable forward/back single-frame arrow increments (LTracks locking)
            If System.Windows.Forms.MouseButtons.Left = e.Button Then
                'left click just changes current frame
                EVart_dll_Declarations.FIFO_SetFrameNumber(iFrameNumClicked)
            End If

        Else
            If e.Button = Windows.Forms.MouseButtons.Left Then
                ' Shift+Ctrl+Left starts painting. Pick fills the graph and series fields, which
                ' stay -1 when nothing was hit, and the press point becomes the start of the
                ' interpolation in MouseMove.
                If CBool(Control.ModifierKeys And System.Windows.Forms.Keys.Shift) AndAlso CBool(Control.ModifierKeys And System.Windows.Forms.Keys.Control) Then
                    If Graph.SupportsDataPainting Then
                        Graph.Pick(e.X, e.Y, Me.GraphDataPaint_Graph, Me.GraphDataPaint_Series)
                        Me.GraphDataPaint_LastMouseX = e.X
                        Me.GraphDataPaint_LastMouseY = e.Y

                        If (Me.GraphDataPaint_Graph <> -1) AndAlso (Me.GraphDataPaint_Series <> -1) Then
                            ' The first painted point is passed the flag 1. Later points in
                            ' MouseMove and MouseUp are passed 0.
                            Dim bChanged As Boolean = Graph.PaintData(Me.GraphDataPaint_LastMouseX, Me.GraphDataPaint_LastMouseY, Me.GraphDataPaint_Graph, Me.GraphDataPaint_Series, 1)
                        End If
                    End If
                    Return
                End If

                'left click changes current frame
                EVart_dll_Declarations.LoadedTracks_SetFrameNumber(iFrameNumClicked)

                ' Called after the current frame changes on a plain left click.
                ctlPostProcessDashBoard.ManageSelectedFrames()

            ElseIf e.Button = Windows.Forms.MouseButtons.Middle Then
                ' A middle press starts a frame-range drag. The flag set below is what allows
                ' MouseMove to extend the range.
                Me.ctlSelectFrames.UnselectAll()

                iInitialSelectedFrame = iFrameNumClicked
                iInitialHi = EVart_dll_Declarations.LoadedTracks_GetHighFrame()
                iInitialLo = EVart_dll_Declarations.LoadedTracks_GetLowFrame()

                bUserIsAdjustingSelectedFrameRange = True

                ' Shift+Middle, when Post_NoSelectedFrames returns OK, moves whichever end is
                ' closer and anchors on the other end. For example, with a range of 100 to 300
                ' (midpoint 200), a click at 150 sets the low end to 150 and anchors the drag at
                ' 300.
                If Control.ModifierKeys = Keys.Shift And (EVart_dll_Declarations.Post_NoSelectedFrames = OK) Then
                    If iInitialSelectedFrame < (EVart_dll_Declarations.Post_GetRangeLo + EVart_dll_Declarations.Post_GetRangeHi) / 2 Then
                        EVart_dll_Declarations.Post_SetRangeLo(iInitialSelectedFrame)
                        iInitialSelectedFrame = EVart_dll_Declarations.Post_GetRangeHi()
                    Else
                        EVart_dll_Declarations.Post_SetRangeHi(iInitialSelectedFrame)
                        iInitialSelectedFrame = EVart_dll_Declarations.Post_GetRangeLo()
                    End If
                Else

                    ' Otherwise the range collapses to the clicked frame, which also becomes the
                    ' current frame and the drag anchor.
                    EVart_dll_Declarations.LoadedTracks_SetFrameNumber(iInitialSelectedFrame)

                    EVart_dll_Declarations.Post_SetRangeLo(iInitialSelectedFrame)
                    EVart_dll_Declarations.Post_SetRangeHi(iInitialSelectedFrame)
                End If

                thisX = e.X


                If Me.GraphMouseDown_Graph <> -1 Then
                    Dim Rect As Rectangle = Graph.GetGraphRect(Me.GraphMouseDown_Graph)

                    ' Passes the graph data area's left and right pixel bounds as Short values.
                    ' The left bound is offset past the label panel width.
                    MiddleMouse_StretchVisibleRange_Loop(CShort(Rect.X + XYZ_LABELPANELWIDTH), CShort(Rect.X + Rect.Width))
                End If

                ctlPostProcessDashBoard.RefreshMe(False)
            End If
        End If
    End Sub
    ''' <summary>
    ''' With no button held, shows the value under the cursor. With a button held, continues the
    ''' data painting, pan, frame setting or range drag begun in Graphs_MouseDown.
    ''' </summary>
    Friend Sub Graphs_MouseMove(e As System.Windows.Forms.MouseEventArgs, Graph As GraphInterface)
        Dim iPaneType As Integer = Graph.GetPaneType()
        Dim Pane As Panel = GraphicsControl.GetPaneByDataType(iPaneType)

        If e.Button = Windows.Forms.MouseButtons.None Then

            If Graph.SupportsDataCursor AndAlso e.Button = Windows.Forms.MouseButtons.None Then
                ' A move with no button clears every drag flag, which also ends a range drag whose
                ' release was missed.
                bUserGrabbedAnalogLabelHandle = False : bUserIsAdjustingFrameNumber = False : bUserIsAdjustingSelectedFrameRange = False
                Dim dValue As Double = Graph.GetValueByMouse(e.X, e.Y)

                Dim szOutputText As String = ""
                ' The value 9999999 marks a missing value and produces an empty cursor label. Any
                ' other value is shown with six decimals, so 1.5 appears as 1.500000.
                If dValue <> 9999999 Then
                    Dim szValue As String = String.Format("{0:F6}", dValue)
                    szOutputText = szValue
                End If

                Pane.Cursor = coRTex.TextCursor.Create(szOutputText)
            Else
                Pane.Cursor = coRTex.TextCursor.Create("")
            End If

        Else
            'User is dragging with the mouse button down

            Pane.Cursor = System.Windows.Forms.Cursors.Default

            'If prev frame num was not set (user started dragging somewhere else on screen) then bail out
            If Me.GraphMouseDown_Graph = -1 Then Return

            'User is painting data
            If Graph.SupportsDataPainting AndAlso (Me.GraphDataPaint_Graph <> -1) AndAlso (Me.GraphDataPaint_Series <> -1) Then
                ' Paints one pixel column at a time from the last point toward the current one,
                ' stepping y by the slope. From (10,20) to (14,28) the slope is 2, and the points
                ' painted are (10,20), (11,22), (12,24) and (13,26). The end point itself is
                ' painted by the next move or by the release.
                Dim deltaX As Integer = e.X - Me.GraphDataPaint_LastMouseX
                Dim deltaY As Integer = e.Y - Me.GraphDataPaint_LastMouseY

                Dim fSlope As Single = CSng(deltaY / deltaX)

                Dim iX As Integer = Me.GraphDataPaint_LastMouseX
                Dim fY As Single = Me.GraphDataPaint_LastMouseY

                Do
                    ' Adding 0.5 before CInt rounds the fractional y to a pixel row.
                    Dim bChanged As Boolean = Graph.PaintData(iX, CInt(0.5 + fY), Me.GraphDataPaint_Graph, Me.GraphDataPaint_Series, 0)

                    iX += Sign(deltaX)
                    fY = fY + fSlope
                Loop Until (iX = e.X)

                ' The current point becomes the start of the next segment.
                Me.GraphDataPaint_LastMouseX = e.X
                Me.GraphDataPaint_LastMouseY = e.Y

                Graph.Redraw()

            Else
                'User is panning, zooming, setting the frame number

                If Control.ModifierKeys = Keys.Alt Then
                    '  alt-left pan
                    If Not Pane Is Nothing AndAlso Graph.SupportsDataCursor Then
                        Pane.Cursor = coRTex.TextCursor.Create("")
                    End If

                    ' Alt drags continue the pan in mode 1 and skip frame setting.
                    Graph.Pan(1, e.X, e.Y)
                Else
                    Graph.Pan(0, e.X, e.Y)

                    ' The frame is taken from the graph recorded at mouse-down, not from the graph
                    ' now under the cursor. It is clamped at 0 below and, in the branches that
                    ' follow, by a count-based upper limit.
                    Dim iTargetFrame As Integer = Graph.PixelToFrame(Me.GraphMouseDown_Graph, e.X, e.Y)

                    If (iTargetFrame < 0) Then iTargetFrame = 0

                    If (g_ProgramMode = LIVEMODE) Then
                        'In Live mode, disable forward/back single-frame arrow increments (LTracks locking)
                        If e.Button = Windows.Forms.MouseButtons.Left Then
                            ' In live mode the upper limit is one less than the calculated
                            ' skeleton count.
                            If iTargetFrame > (EVart_dll_Declarations.Threads_GetCalcSkeletonCount - 1) Then
                                iTargetFrame = EVart_dll_Declarations.Threads_GetCalcSkeletonCount - 1
                            End If
                            EVart_dll_Declarations.FIFO_SetFrameNumber(iTargetFrame)
                        End If

                    Else
                        ' After loading, the upper limit is the last loaded frame.
                        If iTargetFrame > (EVart_dll_Declarations.LoadedTracks_GetNumberOfFrames - 1) Then
                            iTargetFrame = EVart_dll_Declarations.LoadedTracks_GetNumberOfFrames - 1
                        End If

                        If e.Button = Windows.Forms.MouseButtons.Left Then

                            EVart_dll_Declarations.LoadedTracks_SetFrameNumber(iTargetFrame)

                        ElseIf e.Button = Windows.Forms.MouseButtons.Middle Then

                            ' The range changes only when a middle press started a range drag and
                            ' no buttonless move or release has ended it.
                            If bUserIsAdjustingSelectedFrameRange = False Then Return

                            ' The anchor and the target are ordered so the low end never exceeds
                            ' the high end. An anchor of 120 dragged to 80 gives a range of 80 to
                            ' 120.
                            If iTargetFrame > iInitialSelectedFrame Then
                                EVart_dll_Declarations.Post_SetRangeLo(iInitialSelectedFrame)
                                EVart_dll_Declarations.Post_SetRangeHi(iTargetFrame)
                            ElseIf iTargetFrame < iInitialSelectedFrame Then
                                EVart_dll_Declarations.Post_SetRangeLo(iTargetFrame)
                                EVart_dll_Declarations.Post_SetRangeHi(iInitialSelectedFrame)
                            Else
                                EVart_dll_Declarations.Post_SetRangeLo(iInitialSelectedFrame)
                                EVart_dll_Declarations.Post_SetRangeHi(iInitialSelectedFrame)
                            End If

                            ' This setting makes the current frame follow the dragged end of the
                            ' range.
                            If SystemSettings.SetCurrentFrameToSelFrame = True Then
                                EVart_dll_Declarations.LoadedTracks_SetFrameNumber(iTargetFrame)
                            End If

                            thisX = e.X
                        End If

                        Pane.Cursor = System.Windows.Forms.Cursors.Default

                        ctlPostProcessDashBoard.ManageSelectedFrames()
                    End If  'In Live mode, disable forward/back single-frame arrow increments (LTracks locking)
                End If
            End If

        End If
    End Sub
    ''' <summary>
    ''' Ends any graph drag: stops the pan, paints the final point, and resets the state that
    ''' MouseDown set.
    ''' </summary>
    Friend Sub Graphs_MouseUp(e As System.Windows.Forms.MouseEventArgs, Graph As GraphInterface)
        'Bring graph pan to rest
        Graph.Pan(0, e.X, e.Y)
        Me.bUserIsAdjustingSelectedFrameRange = False


        'Finish painting data
        If Graph.SupportsDataPainting() AndAlso (Me.GraphDataPaint_Graph <> -1) AndAlso (Me.GraphDataPaint_Series <> -1) Then
            ' Paints the release point, which closes the last interpolated segment, and then asks
            ' for a redraw of the graph's pane type.
            Dim bChanged As Boolean = Graph.PaintData(e.X, e.Y, Me.GraphDataPaint_Graph, Me.GraphDataPaint_Series, 0)

            EVart_dll_Declarations.MainDisplay_RequestRedraw2(Graph.GetPaneType(), 0)

        End If

        'Reset the drag state
        Me.GraphMouseDown_Graph = -1
        ' With these fields at -1, later moves return early until a new press sets them again.
        Me.GraphMouseDown_Series = -1
        Me.GraphDataPaint_Graph = -1
        Me.GraphDataPaint_Series = -1

        ' in case of trouble here's a belt and suspenders measure.
        Graph.Pan(0, e.X, e.Y)
        Me.bUserIsAdjustingSelectedFrameRange = False
    End Sub

    ''' <summary>
    ''' Alt double-click calls Zoom with mode 0. Otherwise SelectionChanged runs when a series lies
    ''' under the cursor.
    ''' </summary>
    Friend Sub Graphs_MouseDoubleClick(e As KeyModifierInfo, Graph As GraphInterface)
        ' The position comes from the screen cursor and is converted to pane 0 client coordinates.
        Dim pt As Point = GraphicsControl.GetPaneByIndex(0).PointToClient(Cursor.Position)

        Dim iGraph As Integer, iSeries As Integer

        If e.Alt() Then
            Graph.Zoom(0, pt.X, pt.Y)
        Else
            Graph.Pick(pt.X, pt.Y, iGraph, iSeries)
            ' Pick leaves iSeries at -1 when no series was hit.
            If iSeries <> -1 Then
                SelectionChanged()
            End If
        End If
    End Sub


    ''' <summary>
    ''' Maps a pixel linearly onto the loaded frame range and clamps the result into it. With frames
    ''' 0 to 1000 and a width of 500, pixel 250 maps to 0 + 250 × 1000 / 500 = 500.
    ''' </summary>
    Private Function PixelToFrameNumber(ByVal iGraphWidth As Integer, ByVal iPixel As Integer) As Integer
        Dim iLo As Integer = EVart_dll_Declarations.LoadedTracks_GetLowFrame
        Dim iHi As Integer = EVart_dll_Declarations.LoadedTracks_GetHighFrame

        ' Dividing in Double keeps the fractional part until the final CInt conversion.
        Dim iFrame As Integer = CInt(iLo + CDbl(iPixel * (iHi - iLo)) / CDbl(iGraphWidth))

        If (iFrame > iHi) Then iFrame = iHi
        If (iFrame < iLo) Then iFrame = iLo

        Return iFrame
    End Function
    ''' <summary>
    ''' Loads a calibration file picked by the user into the glove assigned to the main marker set.
    ''' If no file is picked, nothing happens.
    ''' </summary>
    Private Sub ToolStripMenuItemImportGloveConfig_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItemImportGloveConfig.Click
        Dim m_OpenFileDialog As New OpenFileDialog
        m_OpenFileDialog.Filter = "Glove Configuration|*.gcf| Markerset|*.mars"
        Dim res As DialogResult = m_OpenFileDialog.ShowDialog()
        If res = DialogResult.OK Then
            Dim CalibrationFilename As String = m_OpenFileDialog.FileName
            Dim MainMSIndex As Integer = EVart_dll_Declarations.Orion_GetMainMarkerSet(CONTEXT_THIS, 0)
            ' A glove ID of -1 means the main marker set has no glove. The import stops with a
            ' message before the file is loaded.
            Dim GID As Integer = EVart_dll_Declarations.MarkerSet_GetAssignedGloveID(MainMSIndex)
            If GID = -1 Then
                GlobalScope.MsgBox("Markerset has no glove assigned, cannot import", MsgBoxStyle.OkOnly, Nothing)
                Exit Sub
            End If
            ' The file name is copied into a StringBuilder because the load call takes one.
            Dim filenameSB As StringBuilder = New StringBuilder(255)
            filenameSB.Insert(0, CalibrationFilename)
            EVart_dll_Declarations.MocapDevices_LoadCalibration(GID, filenameSB)
        End If
    End Sub
    ''' <summary>
    ''' Saves the calibration of the main marker set's glove to the file name chosen in the export
    ''' dialog, but only when the dialog sets bExport.
    ''' </summary>
    Private Sub ToolStripMenuItemExportGloveConfig_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItemExportGloveConfig.Click


        Dim m_ExportGloveConfig As New ExportGloveConfig
        m_ExportGloveConfig.ShowDialog()
        ' The chosen file name is written to the console even when the export is cancelled.
        Console.WriteLine(m_ExportGloveConfig.szFilename)
        If m_ExportGloveConfig.bExport Then
            Dim filename As StringBuilder = New StringBuilder()
            filename.Insert(0, m_ExportGloveConfig.szFilename)
            Dim MainMSIndex As Integer = EVart_dll_Declarations.Orion_GetMainMarkerSet(CONTEXT_THIS, 0)
            ' The glove is looked up only after the dialog closes. A glove ID of -1 stops the
            ' export with a message.
            Dim GID As Integer = EVart_dll_Declarations.MarkerSet_GetAssignedGloveID(MainMSIndex)
            If GID = -1 Then
                GlobalScope.MsgBox("Markerset has no glove assigned, cannot export", MsgBoxStyle.OkOnly, Nothing)
                Exit Sub
            End If
            EVart_dll_Declarations.MocapDevices_SaveCalFile(GID, filename)

        End If
    End Sub

End Class
