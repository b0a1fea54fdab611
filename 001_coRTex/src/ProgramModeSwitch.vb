' Two buttons let the user pick live or post-processing mode. A click repaints the buttons to mark
' the chosen one, then raises ProgramModeChanged with the old mode from the global state and the
' new mode, leaving the switch itself to the event's handlers. RefreshMe can also be called from
' outside to bring the highlight in line with a mode set elsewhere.
Partial Class ProgramModeSwitch
    Inherits MyUserControl


    ' Events
    Public Event ProgramModeChanged(ByVal iOldMode As Integer, ByVal iNewMode As Integer)

    Public Sub New()
        InitializeComponent()
    End Sub

    ' Methods
    Public Sub RefreshMe(ByVal progMode As Integer)

        ' Any value other than LIVEMODE highlights the post button.
        If progMode = LIVEMODE Then
            Me.btnLiveMode.Style.BorderColor.Color = Color.FromArgb(240, 169, 34)
            Me.btnPostMode.Style.BorderColor.Color = Color.FromArgb(200, 200, 200)
        Else
            Me.btnLiveMode.Style.BorderColor.Color = Color.FromArgb(200, 200, 200)
            Me.btnPostMode.Style.BorderColor.Color = Color.FromArgb(240, 169, 34)
        End If

        ' The mouse-down and hover styles are overwritten with the normal style after the border
        ' colour changes, so the highlight looks the same when the pointer hovers over or presses
        ' a button.
        Me.CopyStyle(Me.btnLiveMode.StyleMouseDown, Me.btnLiveMode.Style)
        Me.CopyStyle(Me.btnLiveMode.StyleMouseOver, Me.btnLiveMode.Style)
        Me.CopyStyle(Me.btnPostMode.StyleMouseDown, Me.btnPostMode.Style)
        Me.CopyStyle(Me.btnPostMode.StyleMouseOver, Me.btnPostMode.Style)
    End Sub

    Private Sub btnPostMode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPostMode.Click, btnLiveMode.Click
        ' The mode cannot change while the new-subject dialog is open, and no event is raised in
        ' that case.
        If NewSubject.Visible Then
            GlobalScope.MsgBox("Close the New Subject dialog before changing program modes.", MsgBoxStyle.OkOnly, Nothing)
            Return
        End If

        ' Read before the event is raised, so handlers receive the mode as it was before this
        ' click.
        Dim iOldMode As Integer = GlobalScope.g_ProgramMode
        If sender Is btnLiveMode Then
            RefreshMe(LIVEMODE)
            RaiseEvent ProgramModeChanged(iOldMode, LIVEMODE)
        Else
            RefreshMe(POSTPROCESSMODE)
            RaiseEvent ProgramModeChanged(iOldMode, POSTPROCESSMODE)
        End If
    End Sub

    ''' <summary>
    ''' Only these fields are copied; any other setting in dst keeps its own value.
    ''' </summary>
    Private Sub CopyStyle(ByVal dst As DevComponents.DotNetBar.ItemStyle, ByVal src As DevComponents.DotNetBar.ItemStyle)
        dst.Alignment = src.Alignment
        dst.BackColor1.Color = src.BackColor1.Color
        dst.BackColor2.Color = src.BackColor2.Color
        dst.Border = src.Border
        dst.CornerType = src.CornerType
        dst.CornerDiameter = src.CornerDiameter
        dst.ForeColor.Color = src.ForeColor.Color
        dst.Font = src.Font
    End Sub

End Class
