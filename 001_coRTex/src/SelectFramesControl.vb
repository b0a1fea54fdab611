''' <summary>
''' Lets the user choose which frames are selected, using five radio buttons: backward, forward,
''' current, all visible and none. Each button's CheckedChanged handler records its index in
''' m_iSelectFramesButton and calls the dashboard's ManageSelectedFrames. SelectFrames_DoStuff works
''' the other way: it checks the button for a given index, sets the low and high ends of the
''' post-process range to match, refreshes the dashboard and redraws each graph type. The Load
''' handler must fill m_SelectFrames before UnselectAll or SelectFrames_DoStuff are called, because
''' both go through that array.
''' </summary>
Friend Class SelectFramesControl
    Inherits MyUserControl
    'Select Frames control logic is in FORM PostProcess

    Const NUMSELBUTTONS As Integer = 5
    ''' <summary>
    ''' Slot order is 0 backward, 1 forward, 2 current, 3 all visible, 4 none, which matches the
    ''' values stored in m_iSelectFramesButton.
    ''' </summary>
    Public m_SelectFrames(NUMSELBUTTONS - 1) As RadioButton
    Public m_iSelectFramesButton As Integer

    Public Sub New()
        InitializeComponent()
    End Sub

    'SELECT FRAMES RANGE BUTTONS
    Private Sub RadioButtonRangeBackward_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButtonRangeBackward.CheckedChanged
        ' CheckedChanged fires on the button that loses its check as well as on the one that gains
        ' it, so only the newly checked button goes on.
        If Not RadioButtonRangeBackward.Checked Then Exit Sub
        m_iSelectFramesButton = 0 'backwards
        MainForm.ctlPostProcessDashBoard.ManageSelectedFrames()
    End Sub

    Private Sub RadioButtonRangeForward_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButtonRangeForward.CheckedChanged
        If Not RadioButtonRangeForward.Checked Then Exit Sub
        m_iSelectFramesButton = 1 'forwards
        MainForm.ctlPostProcessDashBoard.ManageSelectedFrames()
    End Sub

    Private Sub RadioButtonRangeCurrent_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButtonRangeCurrent.CheckedChanged
        If Not RadioButtonRangeCurrent.Checked Then Exit Sub
        m_iSelectFramesButton = 2  'current frame
        MainForm.ctlPostProcessDashBoard.ManageSelectedFrames()
    End Sub

    ''' <summary>
    ''' This handler is wired to RadioButtonRangeAll and stores index 3.
    ''' </summary>
    Private Sub RadioButtonRangeVisible_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButtonRangeAll.CheckedChanged
        If Not RadioButtonRangeAll.Checked Then Exit Sub
        m_iSelectFramesButton = 3 'all visible frames
        MainForm.ctlPostProcessDashBoard.ManageSelectedFrames()
    End Sub

    Private Sub RadioButtonRangeNone_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButtonRangeNone.CheckedChanged
        If Not RadioButtonRangeNone.Checked Then Exit Sub
        m_iSelectFramesButton = 4 'no frames
        LoadedTracks_SelectNoFrames()
        MainForm.ctlPostProcessDashBoard.ManageSelectedFrames()
    End Sub

    ''' <summary>
    ''' Draws a sunken two-pixel bevel only on the checked button: dark lines on the top and left
    ''' edges, white and light gray on the bottom and right.
    ''' </summary>
    Private Sub RadioButtonRange_Paint(sender As Object, e As PaintEventArgs) Handles RadioButtonRangeNone.Paint, RadioButtonRangeCurrent.Paint, RadioButtonRangeBackward.Paint, RadioButtonRangeAll.Paint, RadioButtonRangeForward.Paint
        Dim rb As RadioButton = sender
        If rb.Checked Then
            e.Graphics.DrawLine(Pens.DarkSlateGray, 1, 1, rb.Width - 2, 1)
            e.Graphics.DrawLine(Pens.DarkSlateGray, 1, 2, rb.Width - 2, 2)
            e.Graphics.DrawLine(Pens.DarkSlateGray, 1, 2, 1, rb.Height - 2)
            e.Graphics.DrawLine(Pens.DarkSlateGray, 2, 2, 2, rb.Height - 2)
            e.Graphics.DrawLine(Pens.White, 2, rb.Height - 2, rb.Width - 2, rb.Height - 2)
            e.Graphics.DrawLine(Pens.LightGray, 2, rb.Height - 3, rb.Width - 1, rb.Height - 3)
            e.Graphics.DrawLine(Pens.White, rb.Width - 2, 1, rb.Width - 2, rb.Height - 2)
            e.Graphics.DrawLine(Pens.LightGray, rb.Width - 3, 2, rb.Width - 3, rb.Height - 3)
        End If
    End Sub

    Private Sub SelectFramesControl_Load(sender As Object, e As EventArgs) Handles Me.Load
        m_SelectFrames(0) = RadioButtonRangeBackward
        m_SelectFrames(1) = RadioButtonRangeForward
        m_SelectFrames(2) = RadioButtonRangeCurrent
        m_SelectFrames(3) = RadioButtonRangeAll
        m_SelectFrames(4) = RadioButtonRangeNone
    End Sub

    Public Sub UnselectAll()
        ' Setting Checked to False does nothing else, because every CheckedChanged handler exits
        ' early on an unchecked button.
        For index As Integer = 0 To NUMSELBUTTONS - 1
            m_SelectFrames(index).Checked = False
        Next

    End Sub

    Public Sub SelectFrames_DoStuff(index As Integer)
        'set the buttons appropriately
        Try

            'first unCheck everything
            For i As Integer = 0 To NUMSELBUTTONS - 1
                ' Unchecking every button first means the Checked = True below is always a change,
                ' so that button's CheckedChanged handler runs and calls ManageSelectedFrames too;
                ' for index 4 it also calls LoadedTracks_SelectNoFrames before case 4 calls it
                ' again.
                m_SelectFrames(i).Checked = False
            Next

            ' Index 5 (all frames) has no button, so every button stays unchecked and
            ' m_iSelectFramesButton keeps its old value. An index above 5 matches no case below
            ' and only triggers the refresh and redraws.
            If (index < NUMSELBUTTONS) Then
                m_iSelectFramesButton = index
                m_SelectFrames(m_iSelectFramesButton).Checked = True
            End If
            'depending on what user selected, change the min and maxs to accommodate.  Draw in inactive matrix for the rest of the tracks
            Select Case index
                ' Example with low frame 10, current 40 and high 90: backward gives 10–40, forward
                ' 40–90, current 40–40 and visible 10–90.
                Case 0 'range backward
                    Post_SetRangeLo(LoadedTracks_GetLowFrame)
                    Post_SetRangeHi(LoadedTracks_GetFrameNumber)
                Case 1 'range forward
                    Post_SetRangeLo(LoadedTracks_GetFrameNumber)
                    Post_SetRangeHi(LoadedTracks_GetHighFrame)
                Case 2  'current frame
                    Post_SetRangeLo(LoadedTracks_GetFrameNumber)
                    Post_SetRangeHi(LoadedTracks_GetFrameNumber)
                Case 3 ' all visible frames
                    Post_SetRangeLo(LoadedTracks_GetLowFrame)
                    Post_SetRangeHi(LoadedTracks_GetHighFrame)
                Case 4 ' no frames
                    LoadedTracks_SelectNoFrames()
                Case 5  'all frames
                    ' Example: with 100 frames loaded, the range becomes 0–99 regardless of which
                    ' frames are visible.
                    Post_SetRangeLo(0)
                    Post_SetRangeHi(LoadedTracks_GetNumberOfFrames - 1)
            End Select

            ' The dashboard refresh and the redraws run after the range is set, so they use the
            ' new bounds.
            MainForm.ctlPostProcessDashBoard.RefreshMe(False)
            MainForm.RedrawGraphics(TYPE_XYZ_GRAPHS, 0)
            MainForm.RedrawGraphics(TYPE_3D, 0)
            MainForm.RedrawGraphics(TYPE_KINETICS_GRAPHS, 0)
            MainForm.RedrawGraphics(TYPE_ANALYSIS_GRAPHS, 0)
            MainForm.RedrawGraphics(TYPE_ADD_GRAPHS, 0)

        Catch ex As Exception

            ' Any exception in the steps above, including a missing array entry before Load has
            ' run, is shown in a message box instead of being passed to the caller.
            MessageBox.Show("SelectFrames_Mousedown exception thrown = " & ex.ToString)
        End Try
    End Sub

    Private Sub RadioButtonRangeBackward_MouseHover(sender As Object, e As EventArgs) Handles RadioButtonRangeBackward.MouseHover
        ' The tooltip text is set again on every hover rather than once at load.
        ToolTip1.SetToolTip(RadioButtonRangeBackward, "Select Backwards")

    End Sub
    Private Sub RadioButtonRangeForward_MouseHover(sender As Object, e As EventArgs) Handles RadioButtonRangeForward.MouseHover
        ToolTip1.SetToolTip(RadioButtonRangeForward, "Select Forward")
    End Sub
    Private Sub RadioButtonRangeAllFrames_MouseHover(sender As Object, e As EventArgs) Handles RadioButtonRangeAll.MouseHover
        ToolTip1.SetToolTip(RadioButtonRangeAll, "Select Visible Frames")
    End Sub

    Private Sub RadioButtonRangeCurrentFrame_MouseHover(sender As Object, e As EventArgs) Handles RadioButtonRangeCurrent.MouseHover
        ToolTip1.SetToolTip(RadioButtonRangeCurrent, "Select Current Frame")
    End Sub
    Private Sub RadioButtonRangeNone_MouseHover(sender As Object, e As EventArgs) Handles RadioButtonRangeNone.MouseHover
        ToolTip1.SetToolTip(RadioButtonRangeNone, "Select None Safe Mode")
    End Sub

End Class
