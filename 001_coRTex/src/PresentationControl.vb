''' <summary>
''' Builds a row of glass buttons, one for each primary slide reported by
''' MainForm.ctlMotionComposer, and sends button clicks and key presses back to it for slide
''' navigation. AddSlideButtons copies each button's look from btnTemplate and stores the zero-based
''' slide index in its Tag. LayoutButtons places the buttons in rows and sets the control's height.
''' SetSelected highlights the button whose Tag matches a slide. RemoveSlideButtons disposes the
''' buttons and empties the list they share.
''' </summary>
Friend Class PresentationControl
	Inherits MyUserControl
	
	
	''' <summary>
	''' Holds the generated slide buttons in ascending slide order, which LayoutButtons, SetSelected
	''' and RemoveSlideButtons all walk.
	''' </summary>
	Dim arrButtons As New List(Of EnhancedGlassButton.GlassButton)
	
    Public Sub AddSlideButtons()
        Dim btnNew As EnhancedGlassButton.GlassButton

        ' Clears tooltips only on buttons already in the list, before any new ones are added.
        For Each btnNew In arrButtons
            Me.ToolTip1.SetToolTip(btnNew, Nothing)
        Next

        Dim i As Integer
        i = MainForm.ctlMotionComposer.GetNumSlides
        ' The upper bound is read once from the slide count before i becomes the loop variable.
        ' For example, 3 slides give a loop over 0 to 2.
        For i = 0 To i - 1
            If MainForm.ctlMotionComposer.IsSlidePrimary(i) Then
                btnNew = New EnhancedGlassButton.GlassButton
                Me.Controls.Add(btnNew)
                btnNew.Width = btnTemplate.Width
                btnNew.Height = btnTemplate.Height
                ' Labels are one-based, and non-primary slides are skipped, so the labels can jump
                ' (for example 1, 3).
                btnNew.Text = i + 1
                btnNew.CornerRadius = btnTemplate.CornerRadius
                btnNew.InnerBorderColor = btnTemplate.InnerBorderColor
                btnNew.OuterBorderColor = btnTemplate.OuterBorderColor
                btnNew.AlternativeFocusBorderColor = btnTemplate.AlternativeFocusBorderColor
                btnNew.AnimateGlow = True
                ' SetSelected and btnTemplate_Click read this zero-based index.
                btnNew.Tag = i
                Me.ToolTip1.SetToolTip(btnNew, MainForm.ctlMotionComposer.GetSlideName(i))
                AddHandler btnNew.Click, AddressOf btnTemplate_Click

                arrButtons.Add(btnNew)
            End If
        Next i
        LayoutButtons()

        'If there are any slide buttons, set the first one as 'active'
        If arrButtons.Count > 0 Then MainForm.ctlMotionComposer.SetActiveSlide(CInt(arrButtons(0).Tag))
    End Sub

    Public Sub LayoutButtons()
        ' The return button, when visible, takes one extra fixed slot in the row count.
        Dim iFixedButtonSlots As Integer = IIf(buttonReturn.Visible, 5, 4)

        Dim nTabs As Integer = arrButtons.Count
        Dim nBorder As Short = 2
        ' Each slot is counted as 46 pixels, with a floor of the fixed slot count. For example, a
        ' width of 400 gives 8 per row.
        Dim nTabsPerRow As Integer = System.Math.Max(Width \ 46, iFixedButtonSlots)
        ' CInt rounds half to even. With 6 buttons, 4 fixed slots and 8 per row: 10/8 + 0.5 =
        ' 1.75, giving 2 rows. With 16/8 + 0.5 = 2.5, it rounds to 2.
        Dim nRows As Double = CInt(((nTabs + iFixedButtonSlots) / nTabsPerRow) + 0.5)
        Dim XPos As Integer = btnTemplate.Left
        Dim YPos As Integer = btnTemplate.Top

        Me.Height = 30 * nRows

        Dim i As Integer
        For i = 0 To nTabs - 1
            Dim btn As EnhancedGlassButton.GlassButton = arrButtons.Item(i)
            ' Hidden buttons take up no space in the layout.
            If btn.Visible Then
                ' A button that would reach the right edge starts a new row at buttonOpenFile's
                ' left edge, 30 pixels lower.
                If XPos + btn.Width >= Width Then
                    XPos = buttonOpenFile.Left
                    YPos += 30
                End If
                btn.Left = XPos
                btn.Top = YPos
                XPos += btnTemplate.Width + nBorder
            End If
        Next i
    End Sub

    Public Sub RemoveSlideButtons()
        Dim _btn As EnhancedGlassButton.GlassButton
        For Each _btn In arrButtons
            ' Each button is detached from the control before it is disposed.
            Me.Controls.Remove(_btn)
            _btn.Dispose()
        Next _btn
        arrButtons.Clear()
    End Sub

    Private Sub PresentationControl_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Dim KeyCode As System.Windows.Forms.Keys = eventArgs.KeyCode
        ' Integer division by &H10000 moves the modifier flags down, so Shift becomes 1, Control 2
        ' and Alt 4.
        Dim Shift As Integer = eventArgs.KeyData \ &H10000
        HandleKeyDown(KeyCode, Shift)
    End Sub

    Public Function HandleKeyDown(ByRef KeyCode As System.Windows.Forms.Keys, ByRef Shift As Integer) As Boolean
        Dim Key As String
        HandleKeyDown = True
        Key = Chr(KeyCode)

        ' Keys.D1 to D9 share their codes with the characters "1" to "9", so Key parses as a
        ' digit. Pressing 3 selects slide index 2, counted over all slides rather than only
        ' primary ones.
        If KeyCode >= System.Windows.Forms.Keys.D1 And KeyCode <= System.Windows.Forms.Keys.D9 Then
            MainForm.ctlMotionComposer.SetActiveSlide(CInt(Key) - 1)
        End If
        Select Case KeyCode
            Case System.Windows.Forms.Keys.P
                MainForm.ctlMotionComposer.PrevSlide()
            Case System.Windows.Forms.Keys.N
                MainForm.ctlMotionComposer.NextSlide()
            Case System.Windows.Forms.Keys.Escape
                ' In standalone player mode, Escape does not leave preview.
                If Not MainForm.PLAYER_MODE_STANDALONE Then
                    MainForm.ctlMotionComposer.EnablePreviewMode(False)
                End If
        End Select
    End Function

    Private Sub PresentationControl_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        Dim KeyAscii As Integer = Asc(eventArgs.KeyChar)
        eventArgs.KeyChar = Chr(KeyAscii)
        ' A NUL character is marked handled so it goes no further.
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    Private Sub PresentationControl_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load

    End Sub

    Private Sub ButtonPrevFrame_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonPrevFrame.Click
        MainForm.ctlMotionComposer.PrevSlide()
    End Sub

    Private Sub ButtonNextFrame_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonNextFrame.Click
        MainForm.ctlMotionComposer.NextSlide()
    End Sub

    Private Sub buttonOpenFile_Click(ByVal sender As Object, ByVal e As EventArgs) Handles buttonOpenFile.Click
        MainForm.ctlMotionComposer.LoadProject()
    End Sub

    Private Sub buttonReturn_Click(ByVal sender As Object, ByVal e As EventArgs) Handles buttonReturn.Click
        MainForm.ctlMotionComposer.EnablePreviewMode(False)
    End Sub

    Private Sub btnTemplate_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnTemplate.Click
        ' The template button also uses this handler, so its own Tag is read the same way.
        Dim btn As EnhancedGlassButton.GlassButton = sender
        Dim iSlide As Integer = CInt(btn.Tag)
        MainForm.ctlMotionComposer.SetActiveSlide(iSlide)
    End Sub

    Private Sub buttonToggleSlideBrowser_Click(ByVal sender As Object, ByVal e As EventArgs) Handles buttonToggleSlideBrowser.Click
        ' Docking hides before floating off, and undocking floats before showing.
        If g_ComposerFloater.Floating Then
            g_ComposerFloater.Hide()
            g_ComposerFloater.Float(False)
        Else
            g_ComposerFloater.Float(True)
            g_ComposerFloater.Show()
        End If

    End Sub

    Public Sub SetSelected(iSlide As Integer)
        Dim _btn As EnhancedGlassButton.GlassButton
        For i As Integer = 0 To arrButtons.Count - 1
            _btn = arrButtons.Item(i)
            ' Only the matching button gets its inner and outer borders in the focus color; every
            ' other button goes back to the template's colors.
            If CInt(_btn.Tag) = iSlide Then
                _btn.InnerBorderColor = btnTemplate.AlternativeFocusBorderColor
                _btn.OuterBorderColor = btnTemplate.AlternativeFocusBorderColor
            Else
                _btn.InnerBorderColor = btnTemplate.InnerBorderColor
                _btn.OuterBorderColor = btnTemplate.OuterBorderColor
            End If
            _btn.Refresh()
        Next i

        Me.Refresh()
    End Sub

    Private Sub PresentationControl_SizeChanged(sender As Object, e As EventArgs) Handles Me.SizeChanged
        ' Layout runs only once g_bInit is set, so resizes before that are ignored.
        If g_bInit Then LayoutButtons()

    End Sub
End Class
