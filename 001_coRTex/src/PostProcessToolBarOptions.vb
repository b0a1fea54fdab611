' Lets the user configure the post-processing toolbar held by MainForm.PPToolStrip: display style,
' tooltips, visibility, multiline layout and which items are shown. RefreshMe is the entry point.
' It calls Relayout to rebuild one checkbox per toolbar item, then copies the strip's current
' settings into the controls. Each control's handler writes its change straight back to the strip,
' so the form keeps no state of its own.
Imports System.Windows.Forms
Class PostProcessToolBarOptions
    ''' <summary>
    ''' Rebuilds the item checkboxes first, then reads the strip's settings. A DisplayStyle of None
    ''' matches no case, so the radio buttons are left as they were.
    ''' </summary>
    Sub RefreshMe()
        Relayout()

        Select Case MainForm.PPToolStrip.DisplayStyle
            Case ToolStripItemDisplayStyle.ImageAndText
                IconsAndTextRB.Checked = True
            Case ToolStripItemDisplayStyle.Image
                IconsOnlyRB.Checked = True
            Case ToolStripItemDisplayStyle.Text
                TextOnlyRB.Checked = True
        End Select
        ToolTipCB.Checked = MainForm.PPToolStrip.ToolTipsEnabled
        ShowCB.Checked = MainForm.PPToolStrip.GetUserVisible()
        MultilineCB.Checked = MainForm.PPToolStrip.GetMultiline()

        Dim ctl As Control
        For Each ctl In IconOptionsBox.Controls
            If TypeOf ctl Is CheckBox Then
                ' Tag holds the ToolStripItem that Relayout attached, which links each checkbox to
                ' its item.
                Dim cb As CheckBox = ctl
                Dim tsItem As ToolStripItem = cb.Tag
                cb.Checked = MainForm.PPToolStrip.GetItemUserEnabled(tsItem)
            End If
        Next
    End Sub


    Private Sub Relayout()
        ' Loops backwards because Dispose removes the control from the collection and shifts later
        ' indexes. Labels and radio buttons are kept.
        For i As Integer = IconOptionsBox.Controls.Count - 1 To 0 Step -1
            If TypeOf IconOptionsBox.Controls(i) Is CheckBox Then IconOptionsBox.Controls(i).Dispose()
        Next

        Dim tsItem As ToolStripItem

        ' Initialize 'cols'
        Dim xOrigin As Integer = InfoLabel.Left
        Dim yOrigin As Integer = InfoLabel.Bottom + 3
        ' Each column is at least 150 pixels wide. For example, a width of 620 gives 4 columns,
        ' each 155 wide.
        Dim cols As Integer = IconOptionsBox.Width \ 150
        ' Row spacing reuses the vertical gap between the first two radio buttons.
        Dim rowsHeight As Integer = IconsOnlyRB.Location.Y - IconsAndTextRB.Location.Y
        Dim colsWidth As Integer = IconOptionsBox.Width \ cols

        Dim X As Integer = xOrigin
        Dim Y As Integer = yOrigin
        Dim ColCount As Integer = 0
        For Each tsItem In MainForm.PPToolStrip.GetItems()
            Dim icb As CheckBox = New CheckBox()
            icb.AutoSize = True
            icb.Tag = tsItem
            icb.Text = MainForm.PPToolStrip.GetPopupText(tsItem)
            icb.Location = New Point(X, Y)

            ' Checked is set before the handler is attached, so building the list does not write
            ' back to the strip.
            icb.Checked = MainForm.PPToolStrip.GetItemUserEnabled(tsItem)

            ' With 3 columns, items go to columns 0, 1 and 2. The next item then resets X and
            ' moves down one row.
            If (ColCount < cols - 1) Then
                X += colsWidth
                ColCount += 1
            Else
                Y += rowsHeight
                X = xOrigin
                ColCount = 0
            End If
            ' Removing before adding keeps exactly one subscription per checkbox.
            RemoveHandler icb.CheckedChanged, AddressOf ToggleIconVisibility
            AddHandler icb.CheckedChanged, AddressOf ToggleIconVisibility
            IconOptionsBox.Controls.Add(icb)
        Next
    End Sub

    Private Sub ToggleIconVisibility(sender As Object, e As EventArgs)
        Dim cb As CheckBox = sender
        Dim tsItem As ToolStripItem = cb.Tag
        MainForm.PPToolStrip.SetItemUserEnabled(tsItem, cb.Checked)
    End Sub

    Private Sub IconsAndTextRB_Click(sender As Object, e As EventArgs) Handles IconsAndTextRB.Click
        ' The Checked test makes only the selected button apply its style.
        If IconsAndTextRB.Checked Then MainForm.PPToolStrip.DisplayStyle = ToolStripItemDisplayStyle.ImageAndText
    End Sub

    Private Sub IconsOnlyRB_Click(sender As Object, e As EventArgs) Handles IconsOnlyRB.Click
        If IconsOnlyRB.Checked Then MainForm.PPToolStrip.DisplayStyle = ToolStripItemDisplayStyle.Image
    End Sub

    Private Sub TextOnlyRB_Click(sender As Object, e As EventArgs) Handles TextOnlyRB.Click
        If TextOnlyRB.Checked Then MainForm.PPToolStrip.DisplayStyle = ToolStripItemDisplayStyle.Text
    End Sub

    Private Sub ToolTipCB_Click(sender As Object, e As EventArgs) Handles ToolTipCB.Click
        MainForm.PPToolStrip.ToolTipsEnabled = ToolTipCB.Checked
    End Sub

    Private Sub ShowCB_Click(sender As Object, e As EventArgs) Handles ShowCB.Click
        MainForm.PPToolStrip.SetUserVisible(ShowCB.Checked)
    End Sub

    ''' <summary>
    ''' This one uses CheckedChanged rather than Click. It also fires when RefreshMe changes
    ''' Checked, which pushes that value back to the strip.
    ''' </summary>
    Private Sub MultilineCB_CheckedChanged(sender As Object, e As EventArgs) Handles MultilineCB.CheckedChanged
        MainForm.PPToolStrip.SetMultiline(MultilineCB.Checked)
    End Sub
End Class
