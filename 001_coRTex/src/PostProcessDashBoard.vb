' Implements the playback and frame-selection dashboard: a ruler for picking the current frame, a
' zoom slider for the visible frame window, edit boxes for visible and selected ranges, play
' buttons and a calculate button. Frame state lives behind EVaRT_dll_Declarations, and every
' handler writes to it before calling ManageTimeZoomFrames (when the visible window changed) or
' ManageSelectedFrames (when only the frame or selection changed). ManageSelectedFrames redraws
' dependent views and then RefreshMe, which copies the state back into the boxes and repaints the
' slider. Edit boxes show frames one-based while the stored values are zero-based.
Option Compare Text
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports Alternet.Syntax.Parsers.CSharp
Imports coRTex.GlobalScope

Friend Class PostProcessDashBoard
    Inherits MyUserControl

    Private iVisibleLo As Integer
    Private iVisibleHi As Integer
    Private iSelectedLo As Integer
    Private iSelectedHi As Integer

    Private iNumericUpDownValue As Integer
    Private iNumericUpDownValueOld As Integer

    ''' <summary>
    ''' Mirrors the last mode passed to Action_SetPlayMode, so the Is* queries and the toggle
    ''' hotkeys can answer without asking the track state.
    ''' </summary>
    Private m_iPlayMode As Integer = EPlayMode.NOT_PLAYING
    ''' <summary>
    ''' Drag mode of the zoom slider, set in TimeZoom_MouseDown and reset to 0 in TimeZoom_MouseUp:
    ''' 1 drags the low edge, 2 the high edge, 3 the whole slider, 0 means no drag.
    ''' </summary>
    Private SlidingTimeZoom As Integer
    ''' <summary>
    ''' Pixel positions of the slider's left and right edges in TimeZoomPanel, computed by
    ''' TimeZoom_DrawSlider and read by the mouse handlers for hit testing.
    ''' </summary>
    Private iLoX As Integer
    Private iHiX As Integer
    ''' <summary>
    ''' Distance in pixels from the slider's left edge to the grab point, so a whole-slider drag
    ''' moves the window without jumping to the cursor.
    ''' </summary>
    Private SlidingDelta As Integer
    ''' <summary>
    ''' Offset of the current frame from the visible low frame at grab time; the drag keeps this
    ''' offset so the current frame travels with the window.
    ''' </summary>
    Private SlidingFrameOffset As Integer

    Private iLoLockX As Integer
    Private iHiLockX As Integer

    ' Color Constants
    Const COLOR_RED As Integer = &H5050C0
    ''' <summary>
    ''' Colours are OLE values, converted with ColorTranslator.FromOle, which takes red from the
    ''' lowest byte.
    ''' </summary>
    Const COLOR_WHITE As Integer = &HFFFFFF
    Const COLOR_BLACK As Integer = &H0
    Const COLOR_LTGREY As Integer = &HA0A0A0
    Const COLOR_DKGREY As Integer = &H505050
    Const COLOR_FLOOR As Integer = &HE0C0C0
    Const COLOR_SOFTBLUE As Integer = &HFFE0E0
    Const COLOR_BLUE As Integer = &H401A1A

    ''' <summary>
    ''' Drawing objects for the zoom slider, created once in UserControl_Initialize and reused on
    ''' every repaint.
    ''' </summary>
    Dim ThemeColor As Color
    Dim ThemeBrush As Brush
    Dim BlackPen2 As Pen
    Dim WhitePen2 As Pen
    Dim SliderBackBrush As Brush
    Dim SliderBackBrushLocked As Brush
    Dim ThemePen As Pen

    ''' <summary>
    ''' Binding for the ruler's native drawing, created in PostProcessDashBoard_Load, passed to
    ''' DrawRuler on each paint and destroyed in PostProcessDashBoard_Disposed.
    ''' </summary>
    Dim RulerHandle As IntPtr = IntPtr.Zero
    ''' <summary>
    ''' True while a red current-frame line is on the slider, so TimeZoom_Update knows it has an old
    ''' line to paint over before drawing the new one.
    ''' </summary>
    Dim m_bTimeZoomRedLineIsDrawn As Boolean = False
    Dim m_bCancelCalculation As Boolean = False

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        UserControl_Initialize()

    End Sub

    ''' <summary>
    ''' Shared settings read and written through the check boxes of the dashboard instance held by
    ''' MainForm, not through the instance the call is made on.
    ''' </summary>
    Public Shared Property CalcVMs() As Boolean
        Get
            Return MainForm.ctlPostProcessDashBoard.CalcVMs_CheckBox.Checked
        End Get
        Set
            MainForm.ctlPostProcessDashBoard.CalcVMs_CheckBox.Checked = Value
        End Set
    End Property
    Public Shared Property CalcSkeletons() As Boolean
        Get
            Return MainForm.ctlPostProcessDashBoard.CalcSkeleton_CheckBox.Checked
        End Get
        Set
            MainForm.ctlPostProcessDashBoard.CalcSkeleton_CheckBox.Checked = Value
        End Set
    End Property
    Public Shared Property CalcKinetics() As Boolean
        Get
            Return MainForm.ctlPostProcessDashBoard.CalcKinetics_CheckBox.Checked
        End Get
        Set
            MainForm.ctlPostProcessDashBoard.CalcKinetics_CheckBox.Checked = Value
        End Set
    End Property
    ''' <summary>
    ''' Setting this runs the matching radio handler (which clears the other option and sets the
    ''' button tooltip) and then sets both check states explicitly, so the two options always end up
    ''' opposite.
    ''' </summary>
    Public Shared Property CalcAllMS() As Boolean
        Get
            Return MainForm.ctlPostProcessDashBoard.AllMarkerSets.Checked
        End Get
        Set
            If True = Value Then
                MainForm.ctlPostProcessDashBoard.AllMarkerSets_Click(Nothing, Nothing)
            Else
                MainForm.ctlPostProcessDashBoard.SelectedMarkerSet_Click(Nothing, Nothing)
            End If
            MainForm.ctlPostProcessDashBoard.AllMarkerSets.Checked = Value
            MainForm.ctlPostProcessDashBoard.SelectedMarkerSet.Checked = (Not Value)
        End Set
    End Property

    ''' <summary>
    ''' Freezes the current visible window as the lock range; later drags and frame steps stop at
    ''' these bounds, and TimeZoom_DrawLocks shades the area outside them.
    ''' </summary>
    Public Sub mnuLockVisibleFrames_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles mnuLockVisibleFrames.Click
        EVaRT_dll_Declarations.LoadedTracks_SetLowFrameLock(EVaRT_dll_Declarations.LoadedTracks_GetLowFrame())
        EVaRT_dll_Declarations.LoadedTracks_SetHighFrameLock(EVaRT_dll_Declarations.LoadedTracks_GetHighFrame())
        iLoLockX = iLoX
        iHiLockX = iHiX
        TimeZoom_DrawLocks()
    End Sub

    ''' <summary>
    ''' Unlocking writes -1 and Int32.MaxValue, which sit outside any frame range, so every lock
    ''' comparison passes and TimeZoom_DrawLocks draws no shading; the full slider repaint clears
    ''' any old shading.
    ''' </summary>
    Public Sub mnuUnlockVisibleFrames_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles mnuUnlockVisibleFrames.Click

        EVaRT_dll_Declarations.LoadedTracks_SetLowFrameLock(-1)
        EVaRT_dll_Declarations.LoadedTracks_SetHighFrameLock(System.Int32.MaxValue)
        TimeZoom_DrawSlider()

    End Sub

    ''' <summary>
    ''' Applies a typed visible-low frame: the one-based text becomes zero-based, is clamped,
    ''' stored, and then pushed to all views through ManageTimeZoomFrames.
    ''' </summary>
    Private Sub MyTextEdit_VisibleLow_Change(ByVal Sender As Object, ByVal e As System.EventArgs) Handles MyTextEdit_VisibleLow.Change

        Dim iFrame As Integer
        Dim iLo As Integer
        Dim iHi As Integer
        Dim bHack_NeedsRedraw As Boolean
        Dim bPlugInTellsUsToReDraw As Boolean
        Dim TEST_iRangeLo As Integer
        Dim TEST_iRangeHi As Integer

        Try
            ' A non-numeric entry makes CInt throw, and the Catch puts the current low frame back
            ' into the box.
            iFrame = CInt(MyTextEdit_VisibleLow.Text) - 1

            If iFrame < 0 Then
                iFrame = 0
            End If

            ' The low lock is applied after the zero floor, so with a lock at 50 an entry of "10"
            ' stores frame 50.
            If iFrame < EVaRT_dll_Declarations.LoadedTracks_GetLowFrameLock() Then
                iFrame = EVaRT_dll_Declarations.LoadedTracks_GetLowFrameLock()
            End If

            ' A low frame above the visible high frame is rejected by keeping the present low
            ' frame instead of clamping to the high one.
            If iFrame > EVaRT_dll_Declarations.LoadedTracks_GetHighFrame() Then
                iFrame = EVaRT_dll_Declarations.LoadedTracks_GetLowFrame()
            End If
            EVaRT_dll_Declarations.LoadedTracks_SetLowFrame(iFrame)
            ManageTimeZoomFrames()

        Catch objException As System.Exception
            MyTextEdit_VisibleLow.SetText(EVaRT_dll_Declarations.LoadedTracks_GetLowFrame() + 1)
        End Try
    End Sub

    ''' <summary>
    ''' Applies a typed visible-high frame; only the first matching ElseIf branch applies, so an
    ''' entry at or below the low frame reverts to the current high frame.
    ''' </summary>
    Private Sub MyTextEdit_VisibleHigh_Change(ByVal Sender As Object, ByVal e As System.EventArgs) Handles MyTextEdit_VisibleHigh.Change
        Dim iFrame As Integer
        Dim bHack_NeedsRedraw As Boolean
        Try

            iFrame = CInt(MyTextEdit_VisibleHigh.Text) - 1

            ' Example with 1000 frames and no lock: "5000" gives 4999, which is not above
            ' Int32.MaxValue but is above 999, so 999 is stored.
            If (iFrame <= EVaRT_dll_Declarations.LoadedTracks_GetLowFrame()) Then
                iFrame = EVaRT_dll_Declarations.LoadedTracks_GetHighFrame()
            ElseIf (iFrame > EVaRT_dll_Declarations.LoadedTracks_GetHighFrameLock()) Then
                iFrame = EVaRT_dll_Declarations.LoadedTracks_GetHighFrameLock()
            ElseIf (iFrame > (EVaRT_dll_Declarations.LoadedTracks_GetNumberOfFrames() - 1)) Then
                iFrame = (EVaRT_dll_Declarations.LoadedTracks_GetNumberOfFrames() - 1)
            End If

            ' Floors the result at frame 0 so a negative frame never reaches SetHighFrame.
            iFrame = Math.Max(0, iFrame)

            EVaRT_dll_Declarations.LoadedTracks_SetHighFrame(iFrame)
            ManageTimeZoomFrames()

        Catch objException As System.Exception
            ' On a parse failure the box is reset to the stored high frame, shown one-based.
            MyTextEdit_VisibleHigh.SetText(EVaRT_dll_Declarations.LoadedTracks_GetHighFrame() + 1)
        End Try
    End Sub

    ''' <summary>
    ''' Applies a typed selection-range start and marks the range boxes in the theme colour to show
    ''' a manual selection is active.
    ''' </summary>
    Private Sub MyTextEdit_RangeLo_Change(ByVal Sender As Object, ByVal e As System.EventArgs) Handles MyTextEdit_RangeLow.Change

        Dim i As Integer
        Dim iFrame As Integer

        Try
            iFrame = CInt(MyTextEdit_RangeLow.Text) - 1

            ' With the high box empty, the high end is first set to the same frame, so a single
            ' entry yields a one-frame range that the checks below can compare against.
            If MyTextEdit_RangeHigh.Text = "" Then
                EVaRT_dll_Declarations.Post_SetRangeHi(iFrame)
            End If
            If iFrame < EVaRT_dll_Declarations.LoadedTracks_GetLowFrame() Then
                iFrame = EVaRT_dll_Declarations.LoadedTracks_GetLowFrame()
            End If

            ' A start beyond the range end keeps the previous start rather than swapping the ends.
            If iFrame > EVaRT_dll_Declarations.Post_GetRangeHi() Then
                iFrame = EVaRT_dll_Declarations.Post_GetRangeLo()
            End If

            ' Clears all five selection presets; otherwise ManageSelectedFrames would reapply a
            ' checked preset and overwrite the typed range.
            For i = 0 To 4
                MainForm.ctlSelectFrames.m_SelectFrames(i).Checked = False
            Next
            EVaRT_dll_Declarations.Post_SetRangeLo(iFrame)
            MyTextEdit_RangeLow.BackColorOle = COLOR_SOFTBLUE
            MyTextEdit_RangeHigh.BackColorOle = COLOR_SOFTBLUE
            Label_SelectedLow.ForeColor = ColorTranslator.FromOle(COLOR_SOFTBLUE)

            Label_SelectedHigh.ForeColor = ColorTranslator.FromOle(COLOR_SOFTBLUE)
            ' Both boxes are rewritten from the stored range so they show the values left after
            ' clamping.
            MyTextEdit_RangeLow.SetText(EVaRT_dll_Declarations.Post_GetRangeLo() + 1)
            MyTextEdit_RangeHigh.SetText(EVaRT_dll_Declarations.Post_GetRangeHi() + 1)
            ManageSelectedFrames()

        Catch objException As System.Exception
            MyTextEdit_RangeLow.SetText(EVaRT_dll_Declarations.Post_GetRangeLo() + 1)
        End Try

    End Sub

    ''' <summary>
    ''' Applies a typed selection-range end, mirroring MyTextEdit_RangeLo_Change with the visible
    ''' high frame as the upper limit.
    ''' </summary>
    Private Sub MyTextEdit_RangeHi_Change(ByVal Sender As Object, ByVal e As System.EventArgs) Handles MyTextEdit_RangeHigh.Change

        Try

            Dim i As Integer
            Dim iFrame As Integer

            iFrame = CInt(MyTextEdit_RangeHigh.Text) - 1

            ' With the low box empty, the start is set to the same frame first, giving a one-frame
            ' range.
            If MyTextEdit_RangeLow.Text = "" Then

                EVaRT_dll_Declarations.Post_SetRangeLo(iFrame)
            End If
            If iFrame > EVaRT_dll_Declarations.LoadedTracks_GetHighFrame() Then
                iFrame = EVaRT_dll_Declarations.LoadedTracks_GetHighFrame()
            End If

            ' An end below the range start is replaced by the visible high frame, so the range
            ' runs from the start to the end of the window.
            If iFrame < EVaRT_dll_Declarations.Post_GetRangeLo() Then
                iFrame = EVaRT_dll_Declarations.LoadedTracks_GetHighFrame()
            End If
            For i = 0 To 4
                MainForm.ctlSelectFrames.m_SelectFrames(i).Checked = False
            Next
            EVaRT_dll_Declarations.Post_SetRangeHi(iFrame)
            MyTextEdit_RangeLow.BackColorOle = COLOR_SOFTBLUE
            MyTextEdit_RangeHigh.BackColorOle = COLOR_SOFTBLUE

            Label_SelectedLow.ForeColor = ColorTranslator.FromOle(COLOR_SOFTBLUE)
            Label_SelectedHigh.ForeColor = ColorTranslator.FromOle(COLOR_SOFTBLUE)

            ManageSelectedFrames()

        Catch objException As Exception
            MyTextEdit_RangeHigh.SetText(EVaRT_dll_Declarations.Post_GetRangeHi() + 1)
        End Try
    End Sub

    Public Sub TimeZoom_DoubleClick(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles TimeZoomPanel.DoubleClick

        Actions.Action_ZoomFramesAll()

    End Sub

    ''' <summary>
    ''' A press first goes to EventOverlay, which may claim it for event markers; only an unclaimed
    ''' press moves the current frame.
    ''' </summary>
    Private Sub FramePicker_MouseDown(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles FramePicker.MouseDown

        Dim iHeight As Integer

        iHeight = EVaRT_dll_Declarations.DrawRuler_GetEventAreaHeight()

        ' The fourth argument tells EventOverlay whether the ruler currently has an event area (a
        ' non-zero event area height).
        If EventOverlay.MouseDown(FramePicker, eventArgs, False, (iHeight <> 0), True) Then
            'Success
            RefreshMe(True)

        Else
            ' Set Nearest Frame #
            SetFrameNumberFromMouse(eventArgs)

        End If

    End Sub

    ''' <summary>
    ''' Maps a ruler x position to a frame inside the visible window and makes it current.
    ''' </summary>
    Private Sub SetFrameNumberFromMouse(ByVal eventArgs As System.Windows.Forms.MouseEventArgs)

        ' Dividing by the MouseButtons and Keys flag values turns them into small codes (left
        ' button 1, Shift 1, Control 2).
        Dim intButton As Short = eventArgs.Button \ &H100000
        Dim intShift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
        Dim X As Single = eventArgs.X
        Dim Y As Single = eventArgs.Y

        Dim iFrame As Integer
        Dim iFrameWidthTotal As Integer
        Dim iFrameWidthInRuler As Integer

        On Error Resume Next
        iFrameWidthInRuler = FramePicker.ClientRectangle.Width

        ' Span of the visible window in frames; the ruler's full client width represents this
        ' span.
        iFrameWidthTotal = (EVaRT_dll_Declarations.LoadedTracks_GetHighFrame() - EVaRT_dll_Declarations.LoadedTracks_GetLowFrame())

        'Make the calculation based on the new centered coords
        If (X > iFrameWidthInRuler) Then
            X = iFrameWidthInRuler
        End If
        If (X < 0) Then
            X = 0
        End If
        ' X is clamped to the ruler width first. Example: ruler 200 px, window 100 to 500, X = 50
        ' gives 50 * 400 / 200 = 100, so frame 200 becomes current; the Single result is rounded
        ' on assignment to Integer.
        iFrame = X * iFrameWidthTotal / iFrameWidthInRuler
        iFrame = iFrame + EVaRT_dll_Declarations.LoadedTracks_GetLowFrame()

        EVaRT_dll_Declarations.LoadedTracks_SetFrameNumber(iFrame)

        ManageSelectedFrames()

    End Sub

    Private Sub FramePicker_MouseMove(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles FramePicker.MouseMove

        If eventArgs.Button <> Windows.Forms.MouseButtons.Left Then Exit Sub 'Make sure that only a left drag puts the red line in motion.

        If EventOverlay.MouseMove(FramePicker, eventArgs, False) = True Then
            RefreshMe(True)
        Else
            SetFrameNumberFromMouse(eventArgs)
        End If

    End Sub

    ''' <summary>
    ''' Updates the frame number and timecode displays for a frame and repaints the ruler; it does
    ''' not change the stored current frame.
    ''' </summary>
    Public Sub SetFrame(ByRef iFrame As Integer)

        Dim TimeSTCode As New System.Text.StringBuilder

        Try
            Dim iNumberOfFrames As Integer = EVaRT_dll_Declarations.LoadedTracks_GetNumberOfFrames()
            ' With no frames loaded there is nothing to show, so the displays are left as they
            ' are.
            If iNumberOfFrames = 0 Then Exit Sub

            RefreshRedLine()
            FrameNumber_TB.SetText(iFrame + 1)
            ' The timecode text is written by the native call into the StringBuilder and then
            ' copied to the label.
            EVaRT_dll_Declarations.TimeCode_Frames2String(iFrame, TimeSTCode, 2)
            TimeCodeDisplay.Text = TimeSTCode.ToString

            FrameNumber_TB.Refresh()
            TimeCodeDisplay.Refresh()
            FramePicker_Paint()

        Catch ex As Exception
            MessageBox.Show("PostProcessDashBoard Setframe() exception thrown = " & ex.ToString)

        End Try
    End Sub

    Public Sub ClearRangeBoxes()

        MyTextEdit_RangeLow.SetText("")
        MyTextEdit_RangeHigh.SetText("")

    End Sub

    ''' <summary>
    ''' Copies visible range, selection, current frame and timecode from the track state into the
    ''' controls and repaints the zoom slider. With bParametersOnly and an unchanged visible window,
    ''' only the red line is moved; otherwise the whole slider is redrawn.
    ''' </summary>
    Public Sub RefreshMe(Optional ByVal bParametersOnly As Boolean = False)

        On Error Resume Next

        Const FUNCTION_NAME As String = " In Function PostProcessDashBoard_RefreshMe"
        ' Static values persist across calls and hold the window drawn last time; the -1 start
        ' guarantees a full slider draw on the first call.
        Static iOld_VisLo As Integer = -1, iOld_VisHi As Integer = -1, iOld_Frame As Integer = -1
        Dim TimeSTCode As New System.Text.StringBuilder
        Dim i As Integer
        Dim iNewFrame As Integer, iVisLo As Integer, iVisHi As Integer

        iVisLo = EVaRT_dll_Declarations.LoadedTracks_GetLowFrame()
        iVisHi = EVaRT_dll_Declarations.LoadedTracks_GetHighFrame()

        MyTextEdit_VisibleLow.SetText(iVisLo + 1)

        MyTextEdit_VisibleHigh.SetText(iVisHi + 1)
        If EVaRT_dll_Declarations.Post_NoSelectedFrames() Then
            MyTextEdit_RangeLow.SetText("")
            MyTextEdit_RangeHigh.SetText("")
            MyTextEdit_RangeLow.BackColorOle = COLOR_WHITE
            MyTextEdit_RangeHigh.BackColorOle = COLOR_WHITE
            Label_SelectedLow.ForeColor = ColorTranslator.FromOle(COLOR_LTGREY)
            Label_SelectedHigh.ForeColor = ColorTranslator.FromOle(COLOR_LTGREY)
        Else

            MyTextEdit_RangeLow.SetText(EVaRT_dll_Declarations.Post_GetRangeLo() + 1)
            MyTextEdit_RangeHigh.SetText(EVaRT_dll_Declarations.Post_GetRangeHi() + 1)

            MyTextEdit_RangeLow.BackColorOle = COLOR_SOFTBLUE
            MyTextEdit_RangeHigh.BackColorOle = COLOR_SOFTBLUE

            Label_SelectedLow.ForeColor = ColorTranslator.FromOle(COLOR_SOFTBLUE)
            Label_SelectedHigh.ForeColor = ColorTranslator.FromOle(COLOR_SOFTBLUE)
        End If

        iNewFrame = EVaRT_dll_Declarations.LoadedTracks_GetFrameNumber()
        FrameNumber_TB.SetText(iNewFrame + 1)
        RefreshRedLine()

        EVaRT_dll_Declarations.TimeCode_Frames2String(iNewFrame, TimeSTCode, 2)
        TimeCodeDisplay.Text = TimeSTCode.ToString
        FrameNumber_TB.Refresh()
        TimeCodeDisplay.Refresh()

        ' And is not short-circuiting here, but all three operands are plain values, so evaluating
        ' each has no side effect.
        If bParametersOnly And iVisLo = iOld_VisLo And iVisHi = iOld_VisHi Then
            TimeZoom_Update()
        Else
            TimeZoom_DrawSlider()
        End If

        iOld_VisLo = iVisLo
        iOld_VisHi = iVisHi
        iOld_Frame = iNewFrame

    End Sub

    Private Sub RefreshFramePicker()
        FramePicker_Paint()
    End Sub

    Private Sub RefreshEverything()
        FramePicker_Paint()
        RefreshMe()
    End Sub

    ''' <summary>
    ''' Redraws the frame ruler through the native DrawRuler call, but only after g_bInit is set; it
    ''' also resizes the control to fit the event area and enables the events context menu only
    ''' while events are drawn.
    ''' </summary>
    Private Sub FramePicker_Paint()
        'Need to draw the events over the top of the frame ruler.
        Const COLOR_DEFAULT As Integer = &H80000012

        Dim fRed As Single
        Dim fGreen As Single
        Dim fBlue As Single

        'Don't draw these to the screen unless need to. Causes problems with the draw redline function...
        If g_bInit Then
            ' The events context menu is offered only while the ruler draws events, because its
            ' items act on event instances.
            If EVaRT_dll_Declarations.DrawRuler_GetDrawEvents() Then
                Me.FramePicker.ContextMenuStrip = m_EventsContextMenu
            Else
                Me.FramePicker.ContextMenuStrip = Nothing
            End If

            Const DEFAULT_HEIGHT As Integer = 25
            Dim iEventHeight As Integer
            iEventHeight = EVaRT_dll_Declarations.DrawRuler_GetEventAreaHeight()

            Dim iHeight As Integer
            ' Target height is the ruler height saved at load plus the event area. Example: 25 +
            ' 20 = 45; with FramePicker at 25 the control grows by 20, and with no event area it
            ' shrinks back.
            iHeight = m_DefaultHeight + iEventHeight
            If iHeight <> Me.Height Then Me.Height += iHeight - FramePicker.Height

            ' DrawRuler takes the background as red, green and blue in the 0 to 1 range, so each
            ' byte is divided by 255 (240 becomes about 0.94).
            fRed = (Me.BackColor.R / 255)
            fGreen = (Me.BackColor.G / 255)
            fBlue = (Me.BackColor.B / 255)

            ' The ruler shows the visible window from low to high frame across the picker's client
            ' rectangle.
            EVaRT_dll_Declarations.DrawRuler(RulerHandle, EVaRT_dll_Declarations.LoadedTracks_GetLowFrame(), EVaRT_dll_Declarations.LoadedTracks_GetHighFrame(), fRed, fGreen, fBlue, FramePicker.ClientRectangle.Left, FramePicker.ClientRectangle.Right, FramePicker.ClientRectangle.Top, FramePicker.ClientRectangle.Bottom, 1)

        End If

    End Sub

    Private Sub RefreshRedLine()
        FramePicker_Paint()
    End Sub


    ''' <summary>
    ''' Stops playback through the same path as the stop button, so icons, plugins and the frozen
    ''' state are reset as well.
    ''' </summary>
    Public Sub Pause()
        Action_SetPlayMode(EPlayMode.NOT_PLAYING)
    End Sub

    ''' <summary>
    ''' Decides what a press on the zoom slider will drag by testing X against the slider edges iLoX
    ''' and iHiX.
    ''' </summary>
    Private Sub TimeZoom_MouseDown(ByVal eventSender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TimeZoomPanel.MouseDown

        Dim Button As Short = e.Button \ &H100000
        Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
        Dim X As Single = e.X
        Dim Y As Single = e.Y
        Dim DeltaX As Integer = 5
        Dim DeltaX2 As Integer
        ' Edge zones run 5 px outside each edge. A slider at least 10 px wide also takes 2 px
        ' inside each edge for the handles; a narrower one moves its handle zones outward, leaving
        ' the body from 2 px left of iLoX to 2 px right of iHiX.
        If (iHiX - iLoX) < 10 Then
            DeltaX2 = 2
        Else
            DeltaX2 = -2
        End If

        ' Example with iLoX = 50 and iHiX = 150: X from 45 to 52 grabs the low edge, X from 148 to
        ' 155 the high edge, and X from 53 to 147 the whole slider.
        If ((iLoX - DeltaX) <= X And X <= (iLoX - DeltaX2)) Then
            SlidingTimeZoom = 1
            ' Calls the move handler at once with the button re-encoded as a MouseButtons value so
            ' the edge jumps to the press point without waiting for a move.
            TimeZoom_MouseMove(TimeZoomPanel, New System.Windows.Forms.MouseEventArgs(Button * &H100000, 0, X, Y, 0))
        ElseIf ((iHiX + DeltaX2) <= X And X <= (iHiX + DeltaX)) Then
            SlidingTimeZoom = 2
            TimeZoom_MouseMove(TimeZoomPanel, New System.Windows.Forms.MouseEventArgs(Button * &H100000, 0, X, Y, 0))
        ElseIf ((iLoX - DeltaX2) < X And X < (iHiX + DeltaX2)) Then
            ' A body grab records offsets only; nothing moves until the mouse does.
            SlidingTimeZoom = 3
            SlidingDelta = X - iLoX
            SlidingFrameOffset = EVaRT_dll_Declarations.LoadedTracks_GetFrameNumber() - EVaRT_dll_Declarations.LoadedTracks_GetLowFrame()
        End If
    End Sub

    ''' <summary>
    ''' With no button pressed it only sets the resize cursor over an edge zone; while dragging it
    ''' converts X to a frame and moves the edge or the whole window chosen at MouseDown.
    ''' </summary>
    Private Sub TimeZoom_MouseMove(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles TimeZoomPanel.MouseMove

        Dim Button As Short = eventArgs.Button \ &H100000
        Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
        Dim X As Single = eventArgs.X
        Dim Y As Single = eventArgs.Y
        Dim DeltaX As Integer
        Dim DeltaX2 As Integer
        Dim iFrameNumber As Integer
        Dim iFrameWidth As Integer
        Dim iLo As Integer
        Dim iHi As Integer
        Dim iDeltaFrames As Integer
        Dim iNumberOfFrames As Integer

        iNumberOfFrames = EVaRT_dll_Declarations.LoadedTracks_GetNumberOfFrames()


        If iNumberOfFrames > 0 Then
            ' Button here is the MouseButtons value divided by its flag, so 0 means a hover with
            ' no button held.
            If Button = 0 Then
                DeltaX = 5
                If (iHiX - iLoX) < 10 Then
                    DeltaX2 = 2
                Else
                    DeltaX2 = -2
                End If

                If (iLoX - DeltaX <= X And X <= (iLoX - DeltaX2)) Or ((iHiX + DeltaX2) <= X And X <= (iHiX + DeltaX)) Then
                    TimeZoomPanel.Cursor = Cursors.SizeWE

                Else
                    TimeZoomPanel.Cursor = Cursors.Default
                End If
            Else
                ' The panel width maps onto all frames. Example: 1001 frames, 201 px panel, X =
                ' 100 gives 100 * 1000 / 200 = frame 500.
                iFrameNumber = (X * (iNumberOfFrames - 1) / (TimeZoomPanel.Width - 1))
                ' Edge drags only write the new frame into the visible edit box; clamping and
                ' applying are done in MyTextEdit_VisibleLow_Change and
                ' MyTextEdit_VisibleHigh_Change.
                If SlidingTimeZoom = 1 Then
                    MyTextEdit_VisibleLow.Text = CStr(iFrameNumber + 1)
                ElseIf SlidingTimeZoom = 2 Then
                    MyTextEdit_VisibleHigh.Text = CStr(iFrameNumber + 1)
                ElseIf SlidingTimeZoom = 3 Then
                    ' Subtracting the grab offset turns the cursor position into the new left
                    ' edge, so the window keeps its place under the cursor.
                    X = X - SlidingDelta
                    iFrameWidth = (EVaRT_dll_Declarations.LoadedTracks_GetHighFrame() - EVaRT_dll_Declarations.LoadedTracks_GetLowFrame())
                    iLo = (X * (iNumberOfFrames - 1) / (TimeZoomPanel.Width - 1))
                    ' The low end stops at the low lock and at frame 0, and the window width in
                    ' frames is kept when the high end is derived from it.
                    If iLo < EVaRT_dll_Declarations.LoadedTracks_GetLowFrameLock() Then
                        iLo = EVaRT_dll_Declarations.LoadedTracks_GetLowFrameLock()
                    End If
                    If iLo < 0 Then
                        iLo = 0
                    End If
                    EVaRT_dll_Declarations.LoadedTracks_SetLowFrame(iLo)
                    iHi = iLo + iFrameWidth
                    ' If the window would run past the high lock or the last frame, it is pushed
                    ' back so its high end sits on that limit, and the low frame is stored again.
                    If iHi >= EVaRT_dll_Declarations.LoadedTracks_GetHighFrameLock() Then
                        iHi = EVaRT_dll_Declarations.LoadedTracks_GetHighFrameLock()
                        iLo = iHi - iFrameWidth
                        EVaRT_dll_Declarations.LoadedTracks_SetLowFrame(iLo)


                    End If
                    If iHi >= iNumberOfFrames Then
                        iHi = iNumberOfFrames - 1
                        iLo = iHi - iFrameWidth
                        EVaRT_dll_Declarations.LoadedTracks_SetLowFrame(iLo)
                    End If
                    EVaRT_dll_Declarations.LoadedTracks_SetHighFrame(iHi)

                    ' The current frame keeps its offset inside the moving window. Example: offset
                    ' 20, new low 300 makes frame 320 current.
                    iFrameNumber = iLo + SlidingFrameOffset

                    EVaRT_dll_Declarations.LoadedTracks_SetFrameNumber(iFrameNumber)

                    ManageTimeZoomFrames()

                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Ends any slider drag so later moves only update the cursor.
    ''' </summary>
    Private Sub TimeZoom_MouseUp(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles TimeZoomPanel.MouseUp

        SlidingTimeZoom = 0

    End Sub

    Private Sub TimeZoom_Paint(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles TimeZoomPanel.Paint

        TimeZoom_DrawSlider()

    End Sub
    ''' <summary>
    ''' Shades the locked-out areas of the zoom slider in dark grey with a red outline. Nothing is
    ''' shaded while a lock holds its unlocked value (-1 low, at least the frame count high).
    ''' </summary>
    Private Sub TimeZoom_DrawLocks()

        If Not Me.DesignMode Then
            Dim iLoNew As Integer = -1
            Dim iHiNew As Integer = -1
            Dim iHiLocal As Integer
            Dim iWidthX As Integer
            Dim iHeightY As Integer
            Dim g As Graphics

            TimeZoomPanel.ForeColor = ColorTranslator.FromOle(COLOR_RED)

            iWidthX = TimeZoomPanel.ClientSize.Width
            iHeightY = TimeZoomPanel.ClientSize.Height

            'Ensure that the slider is never pushed off the screen due to stretching
            Dim iMaxHi As Integer = EVaRT_dll_Declarations.LoadedTracks_GetNumberOfFrames()

            Dim iLoShadeX As Integer = iLoX
            Dim iHiShadeX As Integer = iHiX
            If g_bInit Then
                iLoNew = EVaRT_dll_Declarations.LoadedTracks_GetLowFrameLock()
                iHiNew = EVaRT_dll_Declarations.LoadedTracks_GetHighFrameLock()
                ' Lock frames map to pixels on the same scale as the slider; Math.Max avoids
                ' dividing by zero when only one frame is loaded.
                If (iLoNew > -1) Then iLoShadeX = iLoNew * (iWidthX - 1) / Math.Max(iMaxHi - 1, 1)
                If (iHiNew < iMaxHi) Then iHiShadeX = iHiNew * (iWidthX - 1) / Math.Max(iMaxHi - 1, 1)
            End If


            g = Graphics.FromHwnd(TimeZoomPanel.Handle)

            ' The low shade covers from the panel's left edge to the low lock, the high shade from
            ' the high lock to the right edge.
            If (iLoNew > -1) Then

                g.FillRectangle(SliderBackBrushLocked, 0, 0, iLoShadeX, iHeightY - 1)

                g.DrawRectangle(Pens.Red, 0, 0, iLoShadeX, iHeightY - 1)

            End If

            If (iHiNew < iMaxHi) Then
                g.FillRectangle(SliderBackBrushLocked, iHiShadeX, 0, iWidthX - iHiShadeX - 1, iHeightY - 1)

                g.DrawRectangle(Pens.Red, iHiShadeX, 0, iWidthX - iHiShadeX - 1, iHeightY - 1)

            End If
            g.Dispose()

        End If

    End Sub

    ''' <summary>
    ''' Moves the red current-frame line on the zoom slider without redrawing the slider; the old
    ''' line is painted over in the theme colour first.
    ''' </summary>
    Private Sub TimeZoom_Update()

        If Not g_bInit Then Exit Sub
        Static iOldX As Integer = -1

        Dim iFrames As Integer, iFrame As Integer, iWidthX As Integer, iHeightY As Integer
        Dim iNewX As Integer
        Dim g As Graphics


        iFrames = EVaRT_dll_Declarations.LoadedTracks_GetNumberOfFrames()
        iFrame = EVaRT_dll_Declarations.LoadedTracks_GetFrameNumber()

        iWidthX = TimeZoomPanel.ClientSize.Width
        iHeightY = TimeZoomPanel.ClientSize.Height

        ' The width minus 4 keeps the last frame's line inside the panel. Example: frame 1000 of
        ' 1001 frames on a 201 px panel gives 1 + 1000 * 197 / 1000 = 198.
        iNewX = 1 + iFrame * (iWidthX - 4) / Math.Max(iFrames - 1, 1)
        'The 4 is *experimental* and ensures that the end frame is visible (but not on the extreme right edge, either).
        g = Graphics.FromHwnd(TimeZoomPanel.Handle)

        ' The old line lies inside the theme-coloured fill, so drawing it again with ThemePen
        ' erases it; iOldX is static and keeps the previous position across calls.
        If m_bTimeZoomRedLineIsDrawn Then g.DrawLine(ThemePen, iOldX, 2, iOldX, iHeightY - 3)
        g.DrawLine(Pens.Red, iNewX, 2, iNewX, iHeightY - 3)
        iOldX = iNewX
        g.Dispose()

        ' Flags that the next call has a line to erase; TimeZoom_DrawSlider clears the flag
        ' because its fresh fill already removes the line.
        m_bTimeZoomRedLineIsDrawn = True
    End Sub

    ''' <summary>
    ''' Redraws the whole zoom slider: grey background, the visible window as a theme-coloured bar
    ''' with a white top-left and black bottom-right edge, then the red line and the lock shading on
    ''' top.
    ''' </summary>
    Private Sub TimeZoom_DrawSlider()

        Dim iFrames As Integer
        Dim iLoF As Integer
        Dim iHiF As Integer
        Dim iWidthX As Integer
        Dim iHeightY As Integer
        Dim iCurrentFrameX As Integer
        Dim iCurrentFrame As Integer
        Dim g As Graphics

        ' Placeholder values draw a sample slider before g_bInit is set, for example in the
        ' designer.
        iFrames = 100
        iLoF = 0
        iHiF = 99
        iCurrentFrame = 30
        If g_bInit Then
            iFrames = EVaRT_dll_Declarations.LoadedTracks_GetNumberOfFrames()
            iLoF = EVaRT_dll_Declarations.LoadedTracks_GetLowFrame()
            iHiF = EVaRT_dll_Declarations.LoadedTracks_GetHighFrame()
            iCurrentFrame = EVaRT_dll_Declarations.LoadedTracks_GetFrameNumber()
        End If

        iWidthX = TimeZoomPanel.ClientSize.Width
        iHeightY = TimeZoomPanel.ClientSize.Height

        ' With one frame or none the slider fills the panel, which also keeps the divisions below
        ' from using zero.
        If iFrames <= 1 Then
            iLoX = 2
            iHiX = iWidthX - 1
        Else
            iLoX = iLoF * (iWidthX - 1) / (iFrames - 1)
            ' While an edge drag is active the low edge stays left of the high edge. Example: iHiX
            ' 80 from the last draw and a new iLoX 85 gives iLoX 79.
            If SlidingTimeZoom = 1 Then
                If iLoX >= iHiX Then iLoX = iHiX - 1
            End If
            iHiX = iHiF * (iWidthX - 1) / (iFrames - 1)
            If SlidingTimeZoom = 2 Then
                If iLoX > iHiX Then iHiX = iLoX + 1
            End If
            iCurrentFrameX = iCurrentFrame * (iWidthX - 1) / (iFrames - 1)
        End If

        ' Draws straight onto the panel's window rather than in a Paint buffer, so each call
        ' redraws everything.
        g = Graphics.FromHwnd(TimeZoomPanel.Handle)

        g.FillRectangle(SliderBackBrush, 0, 0, iWidthX, iHeightY)

        g.FillRectangle(ThemeBrush, iLoX, 2, iHiX - iLoX + 1, iHeightY - 4)

        g.DrawLine(WhitePen2, iLoX, 0, iHiX, 0)
        g.DrawLine(WhitePen2, iLoX, 0, iLoX, iHeightY)
        g.DrawLine(BlackPen2, iHiX, 0, iHiX, iHeightY)
        g.DrawLine(BlackPen2, iLoX, iHeightY - 1, iHiX + 1, iHeightY - 1)
        g.Dispose()

        ' The fill has erased the old red line, so TimeZoom_Update must not erase it again, and
        ' the locks are drawn last to stay on top.
        m_bTimeZoomRedLineIsDrawn = False
        TimeZoom_Update()
        TimeZoom_DrawLocks()
    End Sub

    ''' <summary>
    ''' Creates the pens and brushes the slider drawing uses; the Sub New constructor calls it after
    ''' InitializeComponent so the controls exist.
    ''' </summary>
    Private Sub UserControl_Initialize()
        ThemeColor = ColorTranslator.FromOle(COLOR_SOFTBLUE)
        ThemeBrush = New SolidBrush(ThemeColor)
        ThemePen = New Pen(ThemeColor, 1)

        BlackPen2 = New Pen(Color.Black, 2)
        WhitePen2 = New Pen(Color.White, 2)

        ' The same value packed into all three OLE colour bytes gives a neutral grey; the
        ' locked-area brush below uses a darker grey.
        Dim BackColor As Color = ColorTranslator.FromOle(160 + 160 * &H100 + 160 * &H10000)
        TimeZoomPanel.BackColor = BackColor
        SliderBackBrush = New SolidBrush(BackColor)

        BackColor = ColorTranslator.FromOle(80 + 80 * &H100 + 80 * &H10000)
        SliderBackBrushLocked = New SolidBrush(BackColor)


        Label_SelectedLow.ForeColor = ThemeColor
        Label_SelectedHigh.ForeColor = ThemeColor
        FramePicker.Cursor = Cursors.SizeWE

    End Sub

    ''' <summary>
    ''' Propagates a change of the visible window: marks displayed data stale, redraws the main
    ''' graphics, refreshes this control, reapplies the selection and refreshes open popups.
    ''' </summary>
    Public Sub ManageTimeZoomFrames()
        'called after any change that redefines the high/low frames (visible selection)

        bDisplayedDataInvalid = True

        MainForm.RedrawGraphics(0, 0)
        RefreshMe(True)
        ManageSelectedFrames()

        If CreateTemplatePopup.Visible Then
            CreateTemplatePopup.RefreshMe()
        End If
        If EventGraphsPopup.Visible Then
            EventGraphsPopup.RefreshMe()
        End If

    End Sub

    ''' <summary>
    ''' Applies the checked selection preset, updates the range boxes and, only when the current
    ''' frame changed, redraws frame-dependent views; graph highlights and this control are
    ''' refreshed on every call.
    ''' </summary>
    Public Sub ManageSelectedFrames()

        ' Static values keep the last frame seen between calls, so the costly redraw of video, 3D,
        ' 2D, forms and plugins runs only when the frame moved.
        Static m_Old_iLowFrame As Integer
        Static m_Old_iHighFrame As Integer
        Static m_Old_NumSelectedFrames As Integer
        Static m_Old_Frame As Integer
        Static m_Old_iFrame As Integer

        Try

            Const FUNCTION_NAME As String = " In Function PostProcessDashBoard_ManageSelectedFrames "

            Dim i As Integer
            Dim iFrame As Integer
            Dim iLowFrame As Integer
            Dim iHighFrame As Integer
            Dim iNoSelectedFrames As Integer
            Dim bCountChanged As Boolean

            If MainForm Is Nothing Then Exit Sub
            '// Get the low and high frame numbers considering visible frames first
            iFrame = EVaRT_dll_Declarations.LoadedTracks_GetFrameNumber()
            iLowFrame = EVaRT_dll_Declarations.LoadedTracks_GetLowFrame()
            iHighFrame = EVaRT_dll_Declarations.LoadedTracks_GetHighFrame()


            iNoSelectedFrames = EVaRT_dll_Declarations.Post_NoSelectedFrames()

            ' With a visible high frame below 2 there is too little data to work on, so only the
            ' stored counters are reset and the time lines refreshed.
            If iHighFrame < 2 Then

                m_Old_NumSelectedFrames = 0
                m_Old_Frame = 0


                If TimeLinesForm.Visible Then
                    TimeLinesForm.RefreshMe()
                End If

                Exit Sub
            End If

            ' Presets are checked in order, and a later checked preset overwrites the range set by
            ' an earlier one.
            If MainForm.ctlSelectFrames.m_SelectFrames(0).Checked Then
                'Sets selection Range to from start to the current framenumber.
                EVaRT_dll_Declarations.Post_SetRangeLo(iLowFrame)
                EVaRT_dll_Declarations.Post_SetRangeHi(iFrame)
            End If
            If MainForm.ctlSelectFrames.m_SelectFrames(1).Checked Then
                'Sets selection Range to from the current framenumber to the end.
                EVaRT_dll_Declarations.Post_SetRangeLo(iFrame)
                EVaRT_dll_Declarations.Post_SetRangeHi(iHighFrame)
            End If
            If MainForm.ctlSelectFrames.m_SelectFrames(2).Checked Then
                'Sets selection Range to current frame number.
                EVaRT_dll_Declarations.Post_SetRangeLo(iFrame)
                EVaRT_dll_Declarations.Post_SetRangeHi(iFrame)
            End If
            If MainForm.ctlSelectFrames.m_SelectFrames(3).Checked Then
                'Sets selection Range to all visible frames.
                EVaRT_dll_Declarations.Post_SetRangeLo(iLowFrame)
                EVaRT_dll_Declarations.Post_SetRangeHi(iHighFrame)
            End If

            ' Range boxes are rewritten even without a preset, showing the stored range one-based.
            MyTextEdit_RangeLow.SetText(EVaRT_dll_Declarations.Post_GetRangeLo() + 1)
            MyTextEdit_RangeHigh.SetText(EVaRT_dll_Declarations.Post_GetRangeHi() + 1)

            '//--------------------FRAME NUMBER CHANGE

            If iFrame <> m_Old_iFrame Then


                ' Video is drawn through the graphics control when an AVI view is displayed,
                ' otherwise by the native single-frame draw.
                If MainForm.GraphicsControl.DataTypeIsDisplayed(TYPE_AVI) Then
                    MainForm.RedrawGraphics(TYPE_AVI, 0)

                Else
                    EVaRT_dll_Declarations.ViewVideo_DrawFrame(iFrame)
                End If

                MainForm.RedrawGraphics(TYPE_3D, 0)
                MainForm.RedrawGraphics(TYPE_2D, 0)

                If ForcesForm.Visible Then
                    ForcesForm.UpdateData()
                    ForcesForm.Refresh()
                End If


                If EventGraphsPopup.Visible Then
                    EventGraphsPopup.RefreshMe()
                End If

                If CamTrackCal_Wizard.Visible Then
                    CamTrackCal_Wizard.RefreshEncoderValues()
                End If

                If CamTrackCal_EncoderTable.Visible Then
                    CamTrackCal_EncoderTable.RefreshMe()
                End If

                If CamTrackCal_VerifyTable.Visible Then
                    CamTrackCal_VerifyTable.RefreshMe()
                End If

                If MainForm.ctlCameraTrackerPanel.Visible Then
                    MainForm.ctlCameraTrackerPanel.UpdateInterface()
                    MainForm.ctlCameraTrackerPanel.Refresh()
                End If


                ' Plugins get the new zero-based frame as text with the "Draw" message.
                m_PluginManager.SendMessageToPlugins("Draw", CStr(iFrame), Nothing)
                m_Old_iFrame = iFrame
            End If

            ' Highlight lines for each displayed graph type are redrawn on every call, since a
            ' range change without a frame change still moves them.
            If MainForm.GraphicsControl.DataTypeIsDisplayed(TYPE_ANALOG) Then
                EVaRT_dll_Declarations.AnalogGraphs_RefreshHighlight()
            End If

            If MainForm.GraphicsControl.DataTypeIsDisplayed(TYPE_KINETICS_GRAPHS) Then
                EVaRT_dll_Declarations.KinGraphs_RedrawHighLights()
            End If

            If MainForm.GraphicsControl.DataTypeIsDisplayed(TYPE_PRESENTATION_GRAPHS) Then
                EVaRT_dll_Declarations.UserGraphs_RedrawHighLights()
            End If

            If MainForm.GraphicsControl.DataTypeIsDisplayed(TYPE_XYZ_GRAPHS) Then
                EVaRT_dll_Declarations.XYZGraphs_RedrawHighLights()
            End If

            If MainForm.GraphicsControl.DataTypeIsDisplayed(TYPE_ANALYSIS_GRAPHS) Then
                EVaRT_dll_Declarations.AnalysisGraphs_RedrawHighLights()
            End If

            ' Movement Data Highlight Line!
            If MainForm.GraphicsControl.DataTypeIsDisplayed(TYPE_ADD_GRAPHS) Then
                EVaRT_dll_Declarations.ADDGraphs_RedrawHighlights()
            End If

            If SeriesVsSeriesGraph_Form.Visible Then
                EVaRT_dll_Declarations.UserGraphs_XY_Redraw()
            End If

            ' Refreshes the boxes and the slider's red line; the visible window is not changed
            ' here, so the slider is only fully redrawn if it changed elsewhere.
            RefreshMe(True)

            If TimeLinesForm.Visible Then
                TimeLinesForm.RefreshMe()
            End If

            If CreateTemplatePopup.Visible Then
                CreateTemplatePopup.RefreshMe()
            End If


            m_Old_iFrame = iFrame
            m_Old_iLowFrame = iLowFrame
            m_Old_iHighFrame = iHighFrame

        Catch ex As Exception
            MessageBox.Show("Exception thrown in PostProcessDashBoard ManageSelectedFrames() " & ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Releases the ruler binding created in PostProcessDashBoard_Load.
    ''' </summary>
    Private Sub PostProcessDashBoard_Disposed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Disposed
        EVaRT_dll_Declarations.OGL_DestroyBinding(RulerHandle)
    End Sub

    Private Sub FramePicker_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles FramePicker.Resize
        FramePicker_Paint()
    End Sub

    ''' <summary>
    ''' Sets up the speed control range, creates the ruler binding, subscribes to marker set and
    ''' capture changes and records the ruler's base height.
    ''' </summary>
    Private Sub PostProcessDashBoard_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        numericUpDown_Speed.Minimum = -100.0
        numericUpDown_Speed.Maximum = 100.0
        If Not Me.DesignMode Then
            ' No binding in the designer, where the native library is not used; RulerHandle then
            ' stays IntPtr.Zero.
            RulerHandle = EVaRT_dll_Declarations.OGL_CreateBinding(FramePicker.Handle)
        End If

        TimeZoomPanel.BackColor = ColorTranslator.FromOle(160 + 160 * &H100 + 160 * &H10000)

        ' A main marker set change only repaints the ruler; a capture change repaints the ruler
        ' and refreshes all fields.
        coRTex.Events.MainMarkerSetChangedSubscribe(AddressOf RefreshFramePicker)
        coRTex.Events.CaptureChangedSubscribe(AddressOf RefreshEverything)

        ' FramePicker_Paint adds the event area height to this base height when resizing the
        ' control.
        m_DefaultHeight = FramePicker.Height

    End Sub

    ''' <summary>
    ''' Stays -1 until the control has loaded.
    ''' </summary>
    Private m_DefaultHeight As Integer = -1


    ''' <summary>
    ''' Runs the native skeleton calculation with the button showing "STOP"; a call arriving while a
    ''' calculation is still running only raises the stop flag and returns.
    ''' </summary>
    Friend Sub CalcSkeleton(ByVal bMainMarkerSetOnly As Integer)
        Static bCalculateActive As Boolean = False
        Static strOldText As String

        ' The static flag survives across calls and marks a running calculation.
        If (bCalculateActive) Then
            PostProcessTools.PPT_SetStopIt(True)
            Exit Sub
        End If

        MainForm.Cursor = Cursors.WaitCursor

        bCalculateActive = True

        strOldText = CalculateButtonX.Text
        CalculateButtonX.Text = "STOP"

        ' Text, flag and stop request are restored only after the native call returns.
        EVaRT_dll_Declarations.Post_CalcSkeleton(bMainMarkerSetOnly)
        CalculateButtonX.Text = strOldText
        bCalculateActive = False
        PostProcessTools.PPT_SetStopIt(False)
        MainForm.Cursor = Cursors.Default

    End Sub


    ''' <summary>
    ''' Passes the speed control's value, rounded to an Integer, to the track state as the playback
    ''' speed factor.
    ''' </summary>
    Private Sub numericUpDown_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles numericUpDown_Speed.ValueChanged

        Try

            iNumericUpDownValue = numericUpDown_Speed.Value

            EVaRT_dll_Declarations.LoadedTracks_ModifySpeedFactor(iNumericUpDownValue)

        Catch ex As Exception
            MessageBox.Show("numericUpDown_ValueChanged exception = " & ex.ToString)
        End Try

    End Sub

    Private Sub TimeZoomPanel_Paint(sender As System.Object, e As System.Windows.Forms.PaintEventArgs) Handles TimeZoomPanel.Paint
        TimeZoom_DrawSlider()
    End Sub

    ''' <summary>
    ''' Same lock action as mnuLockVisibleFrames_Click, without storing the pixel positions.
    ''' </summary>
    Private Sub mnuItemLockFrames_Click(sender As System.Object, e As System.EventArgs) Handles mnuItemLockFrames.Click

        EVaRT_dll_Declarations.LoadedTracks_SetLowFrameLock(EVaRT_dll_Declarations.LoadedTracks_GetLowFrame())
        EVaRT_dll_Declarations.LoadedTracks_SetHighFrameLock(EVaRT_dll_Declarations.LoadedTracks_GetHighFrame())

        TimeZoom_DrawLocks()

    End Sub

    ''' <summary>
    ''' Same unlock action as mnuUnlockVisibleFrames_Click, using the out-of-range values that
    ''' disable the lock checks.
    ''' </summary>
    Private Sub mnuItemUnlockFrames_Click(sender As System.Object, e As System.EventArgs) Handles mnuItemUnlockFrames.Click
        EVaRT_dll_Declarations.LoadedTracks_SetLowFrameLock(-1)
        EVaRT_dll_Declarations.LoadedTracks_SetHighFrameLock(System.Int32.MaxValue)
        TimeZoom_DrawSlider()
    End Sub

    Private Sub FramePicker_MouseUp(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles FramePicker.MouseUp

        EventOverlay.MouseUp(FramePicker, e, False)
    End Sub
    Private Sub FramePicker_MouseHover(sender As System.Object, e As System.EventArgs) Handles FramePicker.MouseHover

        EventOverlay.MouseHover(FramePicker)
    End Sub

    ''' <summary>
    ''' Any mode other than NOT_PLAYING counts as playing.
    ''' </summary>
    Public Function IsPlaying() As Boolean

        IsPlaying = m_iPlayMode <> EPlayMode.NOT_PLAYING
    End Function

    Public Function IsPlayingForward() As Boolean

        IsPlayingForward = (m_iPlayMode = EPlayMode.PLAY_FORWARD)

    End Function

    Public Function IsPlayingBackward() As Boolean

        IsPlayingBackward = (m_iPlayMode = EPlayMode.PLAY_BACKWARD)

    End Function

    ''' <summary>
    ''' Sends the mode to the track state, updates both play icons (image 1 marks the active
    ''' direction), tells plugins and freezes the post display while playing or thaws it on stop. A
    ''' mode not listed in the Select Case updates only the track state and the stored mode.
    ''' </summary>
    Public Sub Action_SetPlayMode(ByVal iPlayMode As Integer)

        On Error Resume Next
        EVaRT_dll_Declarations.LoadedTracks_SetPlayMode(iPlayMode)
        m_iPlayMode = iPlayMode

        ' On Error Resume Next above lets each later step run even if an earlier one fails.
        Select Case iPlayMode
            Case EPlayMode.PLAY_BACKWARD
                lbl_PlayForward.ImageIndex = 0
                lbl_PlayBackward.ImageIndex = 1
                m_PluginManager.SendMessageToPlugins("Play", "Backward", Nothing)
                MainForm.Freeze_Post()
            Case EPlayMode.NOT_PLAYING

                lbl_PlayForward.ImageIndex = 0
                lbl_PlayBackward.ImageIndex = 0
                m_PluginManager.SendMessageToPlugins("Stop", "", Nothing)
                SoundManager.ReturnSoundsToDefault()
                MainForm.Thaw_Post()

            Case EPlayMode.PLAY_FORWARD
                lbl_PlayForward.ImageIndex = 1
                lbl_PlayBackward.ImageIndex = 0
                m_PluginManager.SendMessageToPlugins("Play", "Forward", Nothing)
                MainForm.Freeze_Post()
        End Select

    End Sub

    ''' <summary>
    ''' Steps back one frame; while playing, the first press only stops playback.
    ''' </summary>
    Public Sub PrevFrame_HotKey()

        On Error Resume Next

        Dim iFrameNumber As Integer
        ' Stepping is a pause action first, so a held key does not step while playback runs.
        If m_iPlayMode <> EPlayMode.NOT_PLAYING Then
            Action_SetPlayMode(EPlayMode.NOT_PLAYING)
            Exit Sub
        End If


        iFrameNumber = EVaRT_dll_Declarations.LoadedTracks_GetFrameNumber() - 1
        ' Stepping stops at frame 0 and at the low lock.
        If iFrameNumber < 0 Then Exit Sub


        ' Inside the visible window only the current frame changes; at its low edge the window
        ' scrolls instead.
        If iFrameNumber < EVaRT_dll_Declarations.LoadedTracks_GetLowFrameLock() Then Exit Sub
        If iFrameNumber >= EVaRT_dll_Declarations.LoadedTracks_GetLowFrame() Then
            EVaRT_dll_Declarations.LoadedTracks_SetFrameNumber(iFrameNumber)
            ManageSelectedFrames()
            Exit Sub
        End If

        ' Scrolls the window back by one frame and keeps its width. Example: window 100 to 200
        ' with frame 100 becomes 99 to 199 with frame 99.
        EVaRT_dll_Declarations.LoadedTracks_SetLowFrame(iFrameNumber)
        EVaRT_dll_Declarations.LoadedTracks_SetHighFrame(EVaRT_dll_Declarations.LoadedTracks_GetHighFrame() - 1)
        EVaRT_dll_Declarations.LoadedTracks_SetFrameNumber(iFrameNumber)
        ManageTimeZoomFrames()


    End Sub

    ''' <summary>
    ''' Steps forward one frame, the mirror of PrevFrame_HotKey; while playing, the first press only
    ''' stops.
    ''' </summary>
    Public Sub NextFrame_HotKey()

        On Error Resume Next

        Dim iFrameNumber As Integer

        If m_iPlayMode <> EPlayMode.NOT_PLAYING Then
            Action_SetPlayMode(EPlayMode.NOT_PLAYING)
            Exit Sub
        End If

        iFrameNumber = EVaRT_dll_Declarations.LoadedTracks_GetFrameNumber() + 1
        ' Stepping stops at the last frame and at the high lock.
        If iFrameNumber >= EVaRT_dll_Declarations.LoadedTracks_GetNumberOfFrames() Then Exit Sub
        If iFrameNumber > EVaRT_dll_Declarations.LoadedTracks_GetHighFrameLock() Then Exit Sub

        If iFrameNumber <= EVaRT_dll_Declarations.LoadedTracks_GetHighFrame() Then
            EVaRT_dll_Declarations.LoadedTracks_SetFrameNumber(iFrameNumber)
            ManageSelectedFrames()
            Exit Sub
        End If

        ' Scrolls the window forward by one frame at its high edge. Example: window 100 to 200
        ' with frame 200 becomes 101 to 201 with frame 201.
        EVaRT_dll_Declarations.LoadedTracks_SetLowFrame(EVaRT_dll_Declarations.LoadedTracks_GetLowFrame() + 1)
        EVaRT_dll_Declarations.LoadedTracks_SetHighFrame(iFrameNumber)
        EVaRT_dll_Declarations.LoadedTracks_SetFrameNumber(iFrameNumber)
        ManageTimeZoomFrames()

    End Sub

    ''' <summary>
    ''' Jumps to the first frame of the visible window, not of the whole recording; LastFrame_HotKey
    ''' jumps to its last frame.
    ''' </summary>
    Public Sub FirstFrame_HotKey()

        On Error Resume Next

        EVaRT_dll_Declarations.LoadedTracks_SetFrameNumber(EVaRT_dll_Declarations.LoadedTracks_GetLowFrame())
        ManageSelectedFrames()

    End Sub

    Public Sub LastFrame_HotKey()

        On Error Resume Next

        EVaRT_dll_Declarations.LoadedTracks_SetFrameNumber(EVaRT_dll_Declarations.LoadedTracks_GetHighFrame())
        ManageSelectedFrames()
    End Sub

    ''' <summary>
    ''' Toggles: a press while playing in either direction stops, a press while stopped plays
    ''' forward; PlayBackward_HotKey does the same backward.
    ''' </summary>
    Public Sub PlayForward_HotKey()

        If m_iPlayMode <> EPlayMode.NOT_PLAYING Then
            Action_SetPlayMode(EPlayMode.NOT_PLAYING)
            Exit Sub
        End If

        Action_SetPlayMode(EPlayMode.PLAY_FORWARD)
    End Sub

    Public Sub PlayBackward_HotKey()

        If m_iPlayMode <> EPlayMode.NOT_PLAYING Then
            Action_SetPlayMode(EPlayMode.NOT_PLAYING)
            Exit Sub
        End If

        Action_SetPlayMode(EPlayMode.PLAY_BACKWARD)
    End Sub

    ''' <summary>
    ''' The labels act on MouseDown, not on Click, and route through the hotkey methods so mouse and
    ''' keyboard behave the same.
    ''' </summary>
    Private Sub lbl_PlayForward_Click(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles lbl_PlayForward.MouseDown
        PlayForward_HotKey()
    End Sub

    Private Sub lbl_PlayBackward_Click(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles lbl_PlayBackward.MouseDown
        PlayBackward_HotKey()
    End Sub

    Private Sub lbl_FirstFrame_Click(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles lbl_FirstFrame.MouseDown
        FirstFrame_HotKey()
    End Sub

    Private Sub lbl_LastFrame_Click(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles lbl_LastFrame.MouseDown
        LastFrame_HotKey()
    End Sub

    Private Sub lbl_BackOne_Click(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles lbl_BackOne.MouseDown
        PrevFrame_HotKey()
    End Sub

    Private Sub lbl_ForwardOne_Click(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles lbl_ForwardOne.MouseDown
        NextFrame_HotKey()
    End Sub

    ''' <summary>
    ''' A typed frame number is stored one-based minus 1 without clamping here; text that does not
    ''' parse is ignored and the box keeps it.
    ''' </summary>
    Private Sub FrameNumber_TB_Change(sender As System.Object, e As System.EventArgs) Handles FrameNumber_TB.Change
        Try
            Dim iNewFrame As Integer = CInt(FrameNumber_TB.Text) - 1

            EVaRT_dll_Declarations.LoadedTracks_SetFrameNumber(iNewFrame)
            ManageSelectedFrames()

        Catch ex As Exception

        End Try
    End Sub

    Private Sub FramePicker_Paint(sender As System.Object, e As System.Windows.Forms.PaintEventArgs) Handles FramePicker.Paint
        FramePicker_Paint()
    End Sub


    ''' <summary>
    ''' The two marker set options clear each other, and the button tooltip tells which scope the
    ''' calculation will use.
    ''' </summary>
    Private Sub SelectedMarkerSet_Click(sender As System.Object, e As System.EventArgs) Handles SelectedMarkerSet.Click
        AllMarkerSets.Checked = False
        CalculateButtonX.Tooltip = "Calculate -- Selected MarkerSet"
    End Sub

    Private Sub AllMarkerSets_Click(sender As System.Object, e As System.EventArgs) Handles AllMarkerSets.Click
        SelectedMarkerSet.Checked = False
        CalculateButtonX.Tooltip = "Calculate -- All MarkerSets"
    End Sub

    ''' <summary>
    ''' Runs the checked calculations in order (virtual markers, skeleton, kinetics), scoped to the
    ''' selected marker set or all of them; pressing the button again while running raises the stop
    ''' flag.
    ''' </summary>
    Private Sub CalculateButtonX_Click(sender As System.Object, e As System.EventArgs) Handles CalculateButtonX.Click
        Static bCalculateActive As Boolean = False
        Static strOld As String

        Dim bCalcKinOK As Boolean
        Dim iInMarkerSetOnly As Integer

        ' The static flag marks a calculation in progress; the second press only requests a stop.
        If bCalculateActive Then
            PostProcessTools.PPT_SetStopIt(True)
            Exit Sub
        End If

        MainForm.Cursor = Cursors.WaitCursor

        strOld = CalculateButtonX.Text
        CalculateButtonX.Text = "STOP"

        bCalculateActive = True

        PostProcessTools.PPT_SetStopIt(False)

        bCalcKinOK = False
        iInMarkerSetOnly = 0
        ' 1 limits each step to the selected marker set, 0 runs all marker sets.
        If SelectedMarkerSet.Checked Then
            ' Vm Calc will be called and loop thru selection for main MarkerSet in PostProcess
            iInMarkerSetOnly = 1
        End If

        '//-----------------------------------------------------------------
        If Not (PostProcessTools.g_bPostStopIt) Then
            ' Each step is skipped once g_bPostStopIt is set, so a stop request ends the remaining
            ' steps.
            If CalcVMs_CheckBox.Checked Then
                PostProcessTools.PPT_CalculateVirtualMarkers(iInMarkerSetOnly)
            End If
        End If


        If Not (PostProcessTools.g_bPostStopIt) Then
            If CalcSkeleton_CheckBox.Checked Then
                PostProcessTools.PPT_CalculateSkeleton(iInMarkerSetOnly)
                bCalcKinOK = True
            End If
        End If


        If Not (PostProcessTools.g_bPostStopIt) Then
            If CalcKinetics_CheckBox.Checked Then
                PostProcessTools.PPT_CalculateKinetics(iInMarkerSetOnly)
                bCalcKinOK = True

            End If
        End If

        ' Only skeleton and kinetics mark the display stale and trigger a redraw; virtual markers
        ' alone do not.
        If bCalcKinOK Then
            bDisplayedDataInvalid = True
            MainForm.RedrawGraphics(0, 0)
        End If

        MainForm.Cursor = Cursors.WaitCursor

        MainForm.Cursor = Cursors.Default

        CalculateButtonX.Text = strOld
        bCalculateActive = False
        ' Clears the stop request so the next run starts fresh.
        PostProcessTools.PPT_SetStopIt(False)
    End Sub

    ''' <summary>
    ''' Removes the selected event instance; a value of -1 for either the event or the frame means
    ''' no selection, and the display is redrawn either way.
    ''' </summary>
    Private Sub mnuRemoveFrame_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuRemoveFrame.Click

        Dim iEventNumber As Integer
        Dim iFrame As Integer

        EVaRT_dll_Declarations.Events_GetEventSelection(iEventNumber, iFrame)

        If iEventNumber <> -1 AndAlso iFrame <> -1 Then
            EVaRT_dll_Declarations.Events_RemoveEventInstance(iEventNumber, iFrame)
        End If

        EVaRT_dll_Declarations.MainDisplay_RequestRedraw(-1)
    End Sub

    ''' <summary>
    ''' Adds an instance of the event whose index is in the clicked item's Tag at the current frame;
    ''' the handler is attached at run time by the context menu's Opening handler.
    ''' </summary>
    Private Sub mnuEventAddInstance_Click(ByVal sender As Object, ByVal e As EventArgs)

        EVaRT_dll_Declarations.Events_AddEventInstance(sender.Tag, EVaRT_dll_Declarations.LoadedTracks_GetFrameNumber())
        EVaRT_dll_Declarations.MainDisplay_RequestRedraw(-1)
    End Sub


    ''' <summary>
    ''' Rebuilds the Add Instance submenu each time the menu opens, one item per event with its
    ''' index in Tag, so the list follows events added or removed since the last opening.
    ''' </summary>
    Private Sub m_EventsContextMenu_Opening(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles m_EventsContextMenu.Opening
        mnuAddInstance.DropDownItems.Clear()
        Dim iNumberOfEvents As Integer = EVaRT_dll_Declarations.Events_GetNumberOfEvents()
        Dim objItem As ToolStripItem
        Dim i As Integer
        For i = 0 To iNumberOfEvents - 1
            Dim objName As Object = Nothing
            EVaRT_dll_Declarations.Events_GetEventProperty(i, "Name", objName)
            objItem = mnuAddInstance.DropDownItems.Add(objName.ToString())
            objItem.Tag = i

            AddHandler objItem.Click, AddressOf mnuEventAddInstance_Click

        Next

    End Sub

    ''' <summary>
    ''' Clears every event instance and asks the main display to redraw.
    ''' </summary>
    Private Sub RemoveAllFramesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RemoveAllFramesToolStripMenuItem.Click

        EVaRT_dll_Declarations.Events_ClearAllEventInstances()
        EVaRT_dll_Declarations.MainDisplay_RequestRedraw(-1)

    End Sub

End Class
