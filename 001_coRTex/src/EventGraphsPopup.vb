' A popup form that draws an event ruler over the loaded frame range and lets the user add, move,
' snap, remove, clear and auto-discover event instances through native calls. It also shows the
' selected event's name, type and frame. RefreshMe is the central path: each editing handler first
' calls the native function, then requests a main-display redraw, then calls RefreshMe. RefreshMe
' repaints the graph, updates the labels and frame spinner, and rebuilds the per-event add
' buttons. While the form is hidden, RefreshMe returns early, and VisibleChanged refreshes once
' the form shows again. The form owns a native render binding that is created in the constructor
' and released on Disposed.
Option Compare Text

Friend Class EventGraphsPopup : Inherits SmartForm

    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        coRTex.Events.MainMarkerSetChangedSubscribe(AddressOf RefreshMe)
        ' The binding is made on the graph panel's window handle. EventsGraph_Paint hands it to
        ' DrawRuler, and EventGraphsPopup_Disposed destroys it.
        RenderHandle = EVaRT_dll_Declarations.OGL_CreateBinding(EventsGraph.Handle)
    End Sub

    ''' <summary>
    ''' True only while RefreshMe runs. FrameUpDown_ValueChanged and SnaptoFrame_Click check it so
    ''' that values set by the refresh are not treated as user edits.
    ''' </summary>
    Private m_bRefreshing As Boolean
    Private m_bNeedsRefreshing As Boolean
    Private m_bInitialized As Boolean

    Public Sub RefreshMe()
        ' Skipping the work while hidden is safe because EventGraphsPopup_VisibleChanged calls
        ' RefreshMe as soon as the form becomes visible.
        If Not Me.Visible Then
            m_bNeedsRefreshing = True
            Return
        End If

        CheckInitialized()

        m_bRefreshing = True

        ' Invalidate followed by Refresh forces the graph to repaint at once. That runs
        ' EventsGraph_Paint, which may also resize the form.
        EventsGraph.Invalidate()
        EventsGraph.Refresh()

        ' The maximum is set before the value so that any frame up to the track length fits. The
        ' spinner shows frames counted from 1.
        FrameUpDown.Maximum = LoadedTracks_GetNumberOfFrames()

        Dim nEvent As Integer, nInstance As Integer
        EVaRT_dll_Declarations.Events_GetEventSelection(nEvent, nInstance)
        ' An instance index of -1 means no event instance is selected.
        If nInstance <> -1 Then
            Dim oValue As Object = Nothing
            EVaRT_dll_Declarations.Events_GetEventProperty(nEvent, "Name", oValue)
            lblName.Text = CStr(oValue)

            lblType.Text = EVaRT_dll_Declarations.Events_GetEventType(nEvent).ToString()

            ' Native frames start at zero, so an instance at frame 99 is shown as 100.
            ' FrameUpDown_ValueChanged subtracts the 1 again.
            FrameUpDown.Value = EVaRT_dll_Declarations.Events_GetEventInstance(nEvent, nInstance) + 1

        Else
            lblName.Text = "<NONE>"
            lblType.Text = "<NONE>"
            FrameUpDown.Value = -1
        End If

        LayoutEventButtons()

        ' The frame range labels are also shifted to count from 1. For example, a low frame of 0
        ' is shown as "1".
        lblHigh.Text = CStr(EVaRT_dll_Declarations.LoadedTracks_GetHighFrame() + 1)
        lblLow.Text = CStr(EVaRT_dll_Declarations.LoadedTracks_GetLowFrame() + 1)

        m_bRefreshing = False
        m_bNeedsRefreshing = False
    End Sub

    ''' <summary>
    ''' Holds the add buttons created at run time, one per eligible event. The form owns them, and
    ''' they are disposed and recreated on every layout pass.
    ''' </summary>
    Private m_EventButtons As New List(Of Button)

    Private Sub CheckInitialized()
        If m_bInitialized Then
            Return
        End If
        m_bInitialized = True
    End Sub

    Private Sub LayoutEventButtons()
        ' The old buttons are removed and disposed before rebuilding, so controls and click or
        ' paint handlers do not pile up across refreshes.
        For Each b As Button In m_EventButtons
            Me.Controls.Remove(b)
            b.Dispose()
        Next
        m_EventButtons.Clear()

        ' When there is no main marker set (-1), the name falls back to the selected-caps
        ' placeholder. In that case only events tied to that placeholder get buttons.
        Dim nMS As Integer = Orion_GetMainMarkerSet(CAP_POST, 0)
        Dim sCurrentMarkerSet As String = "<" & My.Resources.strSELECTEDCAPS & ">"
        If nMS <> -1 Then
            Dim ssb As New System.Text.StringBuilder(256)
            Orion_GetMarkerSetName(CAP_POST, nMS, ssb)
            sCurrentMarkerSet = ssb.ToString
        End If

        ' Each new button takes its layout from the "btnAddTemplate" resource entry of this form.
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(EventGraphsPopup))

        Dim nNumEvents As Integer = Events_GetNumberOfEvents()
        For n As Integer = 0 To nNumEvents - 1
            Dim evt As EventDef = EventDef.MakeEventDef(n)
            If evt Is Nothing Then
                Continue For
            End If
            ' An event is kept if its marker set is the placeholder or equals the current set. For
            ' example, with current set "A", an event on "B" is skipped and one on the placeholder
            ' is kept.
            If evt.MarkerSet <> "<" & My.Resources.strSELECTEDCAPS & ">" AndAlso evt.MarkerSet <> sCurrentMarkerSet Then
                Continue For
            End If

            Dim oEnabledInPost As Object = Nothing
            EVaRT_dll_Declarations.Events_GetEventProperty(n, "EnabledInPost", oEnabledInPost)
            ' Only events whose EnabledInPost property is true get an add button.
            If Not CBool(oEnabledInPost) Then
                Continue For
            End If

            Dim oName As Object = Nothing
            EVaRT_dll_Declarations.Events_GetEventProperty(n, "Name", oName)

            Dim btnAdd As New Button
            resources.ApplyResources(btnAdd, "btnAddTemplate")
            btnAdd.Image = My.Resources.SB_New
            btnAdd.MinimumSize = New System.Drawing.Size(0, 25)
            btnAdd.Name = "btnAdd" & CStr(oName)
            btnAdd.UseVisualStyleBackColor = True
            btnAdd.Text = CStr(oName)
            btnAdd.Visible = True
            ' The Tag stores the event index. btnAdd_Click and btnAdd_Paint read it back to know
            ' which event template the button stands for.
            btnAdd.Tag = n

            AddHandler btnAdd.Click, AddressOf Me.btnAdd_Click
            AddHandler btnAdd.Paint, AddressOf Me.btnAdd_Paint

            'Caluculating the location of the next Event button to be added.
            Dim lastcontrol As Control = Nothing

            ' The first button goes right of btnRemove, and each later one goes right of the
            ' previous button with a 2-pixel gap and the same top. For example, if btnRemove has
            ' Left 10 and Width 80, the first button gets Left 92.
            If Me.m_EventButtons.Count = 0 Then lastcontrol = btnRemove Else lastcontrol = Me.m_EventButtons(Me.m_EventButtons.Count - 1)
            Dim lastleft As Integer = lastcontrol.Left + lastcontrol.Width + 2
            Dim lasttop As Integer = lastcontrol.Top

            Me.Controls.Add(btnAdd)
            Me.m_EventButtons.Add(btnAdd)
            btnAdd.Left = lastleft
            btnAdd.Top = lasttop
        Next
    End Sub

    Private Sub FrameUpDown_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FrameUpDown.ValueChanged
        Dim nEvent As Integer, nInstance As Integer
        EVaRT_dll_Declarations.Events_GetEventSelection(nEvent, nInstance)

        ' This guard drops spinner changes made by RefreshMe itself. Without it, refreshing would
        ' move the selected instance.
        If m_bRefreshing Then
            Return
        End If
        If nInstance = -1 Then
            Return
        End If

        ' The spinner value is converted back to a zero-based frame. The selected instance and the
        ' current playback frame move there together.
        Dim nNewFrame As Integer = CInt(FrameUpDown.Value)
        Events_SetEventInstance(nEvent, nInstance, nNewFrame - 1)
        LoadedTracks_SetFrameNumber(nNewFrame - 1)
        MainDisplay_RequestRedraw(-1)
        Me.RefreshMe()
    End Sub

    Private Sub SnaptoFrame_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles End_SnapTo.Click
        ' Event editing is refused during post playback. The same check guards every editing
        ' handler.
        If Post_IsPlayingBack() Then
            MsgBox(My.Resources.strEventsCantBeEditedWhilePlayingBackInPost)
            Return
        End If

        Dim nEvent As Integer, nInstance As Integer
        EVaRT_dll_Declarations.Events_GetEventSelection(nEvent, nInstance)

        If m_bRefreshing Then
            Return
        End If
        If nInstance = -1 Then
            Return
        End If

        ' The current frame number is already zero-based, so it is stored with no adjustment.
        EVaRT_dll_Declarations.Events_SetEventInstance(nEvent, nInstance, EVaRT_dll_Declarations.LoadedTracks_GetFrameNumber())
        Me.RefreshMe()
    End Sub

    ''' <summary>
    ''' Holds the form height captured at Load. The paint handler adds the ruler's event area height
    ''' to it.
    ''' </summary>
    Private m_DefaultHeight As Integer = -1

    Private RenderHandle As IntPtr = IntPtr.Zero

    Private Sub EventGraphsPopup_Disposed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Disposed
        EVaRT_dll_Declarations.OGL_DestroyBinding(RenderHandle)
    End Sub

    Private Sub EventGraphsPopup_VisibleChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.VisibleChanged
        If Me.Visible Then
            RefreshMe()
        End If
    End Sub


    Private Sub btnRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemove.Click
        If Post_IsPlayingBack() Then
            MsgBox(My.Resources.strEventsCantBeEditedWhilePlayingBackInPost)
            Return
        End If

        Dim nEvent As Integer, nInstance As Integer
        EVaRT_dll_Declarations.Events_GetEventSelection(nEvent, nInstance)

        If nInstance = -1 Then
            Return
        End If

        EVaRT_dll_Declarations.Events_RemoveEventInstance(nEvent, nInstance)
        ' After removal the selection instance is cleared to -1, so the removed index is no longer
        ' treated as selected.
        EVaRT_dll_Declarations.Events_SetEventSelection(nEvent, -1)
        EVaRT_dll_Declarations.MainDisplay_RequestRedraw(-1)
        RefreshMe()
    End Sub

    ''' <summary>
    ''' Draws a strip in the event's colour along the bottom of the button. For a 100 by 30 button
    ''' with an offset of 2, the strip is at x 2, y 26, and is 96 wide and 2 tall.
    ''' </summary>
    Private Sub btnAdd_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs)
        Const OffsetColorBar As Integer = 2

        Dim btn As Button = CType(sender, Button)
        Dim nEventTemplate As Integer = CInt(btn.Tag)
        Dim evt As EventDef = EventDef.MakeEventDef(nEventTemplate)

        Dim c As Color = evt.Color

        Using b As Brush = New SolidBrush(c)
        e.Graphics.FillRectangle(b, OffsetColorBar, btn.Height - OffsetColorBar * 2, btn.Width - OffsetColorBar * 2, OffsetColorBar)
        End Using
    End Sub


    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If Post_IsPlayingBack() Then
            MsgBox(My.Resources.strEventsCantBeEditedWhilePlayingBackInPost)
            Return
        End If

        Dim b As Button = CType(sender, Button)
        Dim nEventTemplate As Integer = CInt(b.Tag)
        ' The new instance is placed at the current frame and then selected, so the labels and
        ' spinner show it after the refresh.
        Dim nInstance As Integer = Events_AddEventInstance(nEventTemplate, LoadedTracks_GetFrameNumber())
        EVaRT_dll_Declarations.Events_SetEventSelection(nEventTemplate, nInstance)
        EVaRT_dll_Declarations.MainDisplay_RequestRedraw(-1)

        Me.RefreshMe()
    End Sub

    Private Sub btnClearAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClearAll.Click
        If Post_IsPlayingBack() Then
            MsgBox(My.Resources.strEventsCantBeEditedWhilePlayingBackInPost)
            Return
        End If

        Events_ClearAllEventInstances()
        EVaRT_dll_Declarations.MainDisplay_RequestRedraw(-1)

        Me.RefreshMe()
    End Sub


    Private Sub Refresh_Btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Refresh_Btn.Click
        Me.RefreshMe()
    End Sub

    Private Sub EventGraphsPopup_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        m_DefaultHeight = Me.Height
        Me.RefreshMe()
    End Sub

    Private Sub EventsGraph_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles EventsGraph.Paint
        ' The ruler's global event and cycle flags are saved, forced on for this draw, and
        ' restored at the end, so other ruler drawings keep their own settings.
        Dim nSaveDrawEvents As Integer = DrawRuler_GetDrawEvents()
        Dim nSaveDrawCycles As Integer = DrawRuler_GetDrawCycles()
        DrawRuler_SetDrawEvents(1)
        DrawRuler_SetDrawCycles(1)

        'Resizing the EventGraphsPopup to fit the number of event types.
        Dim iEventAreaHeight As Integer = DrawRuler_GetEventAreaHeight()
        Dim newFormHeight As Integer = m_DefaultHeight + iEventAreaHeight

        ' Setting the minimum and maximum to the same height pins the form to that height while
        ' leaving the width limits unchanged.
        If Not newFormHeight = Me.Height Then
            Me.MinimumSize = New System.Drawing.Size(Me.MinimumSize.Width, newFormHeight)
            Me.MaximumSize = New System.Drawing.Size(Me.MaximumSize.Width, newFormHeight)
        End If

        ' The frames from low to high are drawn across the whole panel, with the panel's back
        ' colour as background.
        DrawRuler(RenderHandle,
                  EVaRT_dll_Declarations.LoadedTracks_GetLowFrame(),
                  EVaRT_dll_Declarations.LoadedTracks_GetHighFrame(),
                  EventsGraph.BackColor.R, EventsGraph.BackColor.G, EventsGraph.BackColor.B,
                  0, EventsGraph.Width - 1,
                  0, EventsGraph.Height - 1,
                  3
      )

        DrawRuler_SetDrawEvents(nSaveDrawEvents)
        DrawRuler_SetDrawCycles(nSaveDrawCycles)
    End Sub

    Private Sub EventsGraph_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles EventsGraph.Resize
        EventsGraph.Invalidate()
    End Sub


    Private Sub EventsGraph_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles EventsGraph.MouseDown
        ' EventOverlay reports true when the mouse action changed something, and only then is the
        ' popup refreshed.
        If EventOverlay.MouseDown(EventsGraph, e, True, True, False) Then
            RefreshMe()
        End If
    End Sub

    Private Sub EventsGraph_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles EventsGraph.MouseMove
        If EventOverlay.MouseMove(EventsGraph, e, True) Then
            RefreshMe()
        End If
    End Sub

    Private Sub EventsGraph_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles EventsGraph.MouseUp
        EventOverlay.MouseUp(EventsGraph, e, True)
    End Sub

    Private Sub EventsGraph_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles EventsGraph.MouseHover
        EventOverlay.MouseHover(EventsGraph)
    End Sub

    Private Sub AutoDiscover_Btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AutoDiscover_Btn.Click
        If Post_IsPlayingBack() Then
            MsgBox(My.Resources.strEventsCantBeEditedWhilePlayingBackInPost)
            Return
        End If

        ' Confirmation is asked only when instances already exist, since auto-discovery clears
        ' them.
        If GetTotalNumberOfEventInstances() > 0 Then
            Dim cfm As MsgBoxResult = MsgBox("This will clear all events." & vbCrLf & "Do you wish to continue?", MsgBoxStyle.YesNo, "Clear Events?")
            If cfm <> MsgBoxResult.Yes Then Return
        End If

        ' A nonzero return is treated as failure. The popup is refreshed either way.
        Dim err As Integer = EVaRT_dll_Declarations.Events_Post_AutoDiscoverEvents()
        If err <> 0 Then
            MsgBox("Could not auto-discover events.")
        End If
        RefreshMe()
    End Sub


    Private Sub btnEditor_Click(sender As Object, e As EventArgs) Handles btnEditor.Click
        Actions.Action_PopupEventEditor()
    End Sub

#Region "Summary information"

    ''' <summary>
    ''' Sums the instance counts over all events. The result is 0 when there are no events.
    ''' </summary>
    Private Function GetTotalNumberOfEventInstances() As Integer
        Dim numEvents As Integer = EVaRT_dll_Declarations.Events_GetNumberOfEvents()
        Dim totalEventInstances As Integer = 0
        For i As Integer = 0 To numEvents - 1
            totalEventInstances += Events_GetNumberOfEventInstances(i)
        Next
        Return totalEventInstances
    End Function

#End Region

    Private Sub Summary_Btn_Click(sender As Object, e As EventArgs) Handles Summary_Btn.Click
        ' Each click opens a new, non-modal summary window.
        Dim summary = New EventsSummary
        summary.Show()
    End Sub
End Class
