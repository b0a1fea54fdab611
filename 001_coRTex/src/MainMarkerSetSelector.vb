' Hosts the marker-set strip of the main window: one tab per loaded marker set, plus buttons, a
' context menu and an opacity slider. RefreshMe rebuilds the tabs whenever the capture changes,
' and RefreshSelection follows the main-marker-set change event. Picking a tab sets the main
' marker set and raises that event. The m_bRefreshing flag stops programmatic tab changes from
' being echoed back as user choices. Freeze/thaw keeps one lock flag per program mode and enables
' or disables the editing buttons and menu items to match.
Imports System.Runtime.InteropServices
Imports System.IO
Imports System.Text
Imports System.ComponentModel

''' <summary>
''' This file contains the implementation of the various functions provided by the MainMarkerSetSelector Control
''' </summary>
''' <remarks></remarks>
Partial Friend Class MainMarkerSetSelector
#Region "Tab Control Functions"

    ''' <summary>
    ''' Starts True so SelectedIndexChanged events fired while the designer builds the control are
    ''' ignored until the first refresh finishes.
    ''' </summary>
    Private m_bRefreshing As Boolean = True

    ''' <summary>
    ''' Chooses the tab text source: True shows marker-set names, False shows their file names.
    ''' </summary>
    Public m_bShowNames As Boolean = True
    Public Sub New()
        InitializeComponent()
        ' Both handlers run on the shared event hub, so any capture change rebuilds the tabs and
        ' any main-set change moves the selection.
        coRTex.Events.CaptureChangedSubscribe(AddressOf RefreshMe)
        coRTex.Events.MainMarkerSetChangedSubscribe(AddressOf RefreshSelection)
    End Sub

    ''' <summary>
    ''' Rebuilds every tab from scratch. The control is hidden while pages are cleared and re-added,
    ''' and m_bRefreshing stays set so the selection change below does not call
    ''' Orion_SetMainMarkerSet.
    ''' </summary>
    Public Sub RefreshMe()
        Dim MarkerSetName As New StringBuilder(256)
        Dim iResult As Integer
        Dim iMarkerSet As Integer
        Player_Init()
        m_bRefreshing = True
        MarkerSetTabs.Visible = False
        MarkerSetTabs.TabPages.Clear()
        ' Tries indices 0 to 71 and stops at the first index for which the name lookup returns 0,
        ' so loaded sets are expected to occupy consecutive indices from 0.
        For iMarkerSet = 0 To 71
            If m_bShowNames Then
                iResult = Orion_GetMarkerSetName(CONTEXT_THIS, iMarkerSet, MarkerSetName)
            Else
                iResult = Orion_GetMarkerSetFileName(CONTEXT_THIS, iMarkerSet, MarkerSetName)
            End If
            If iResult = 0 Then
                Exit For
            End If
            If Orion_MarkerSetIsEdited(CONTEXT_THIS, iMarkerSet) <> 0 Then
                ' Tab text marks edited sets with a trailing "*" and hidden sets with a leading
                ' "(H) ", for example "(H) Body*".
                MarkerSetName.Append("*")
            End If
            If MarkerSet_GetVisible(iMarkerSet) = 0 Then
                MarkerSetName.Insert(0, "(H) ")
            End If
            MarkerSetTabs.TabPages.Add(MarkerSetName.ToString())
        Next
        MarkerSetTabs.SelectedIndex = Orion_GetMainMarkerSet(CONTEXT_THIS, 1)
        ' The tab control stays hidden when no marker set was found.
        If MarkerSetTabs.TabCount > 0 Then
            MarkerSetTabs.Visible = True
        End If

        ' After Exit For, iMarkerSet holds the number of sets found. For example, three sets make
        ' the loop exit at 3, which is greater than 1, so the dimmer panel is shown. With one set
        ' it exits at 1, and the panel then depends on additional captures or a retarget.
        If iMarkerSet > 1 Then
            DimmerPanel.Visible = True
        ElseIf Orion_AdditionalCapture_Count(-1) > 0 Then
            DimmerPanel.Visible = True
        ElseIf Retarget_Exists() <> 0 Then
            DimmerPanel.Visible = True
        Else
            DimmerPanel.Visible = False
        End If

        ' The display opacity is stored as a fraction and the slider works in whole percent, so
        ' 0.35 becomes 35.
        OpacitySlider.Value = CInt(MainDisplay_GetUnselectedMarsOpacity() * 100)

        m_bRefreshing = False
    End Sub

    ''' <summary>
    ''' Renames the existing tabs in place without changing their count or selection. It relies on
    ''' the tab count still matching the loaded marker sets, so call RefreshMe after sets are added
    ''' or removed.
    ''' </summary>
    Public Sub UpdateMe()
        Dim MarkerSetName As New StringBuilder(256)
        Dim iMarkerSet As Integer
        Dim iResult As Integer

        m_bRefreshing = True

        For iMarkerSet = 0 To MarkerSetTabs.TabPages.Count - 1 Step 1

            iResult = 0

            If m_bShowNames Then
                iResult = Orion_GetMarkerSetName(CONTEXT_THIS, iMarkerSet, MarkerSetName)
            Else
                iResult = Orion_GetMarkerSetFileName(CONTEXT_THIS, iMarkerSet, MarkerSetName)
            End If
            If Orion_MarkerSetIsEdited(CONTEXT_THIS, iMarkerSet) <> 0 Then
                MarkerSetName.Append("*")
            End If
            If MarkerSet_GetVisible(iMarkerSet) = 0 Then
                MarkerSetName.Insert(0, "(H) ")
            End If
            MarkerSetTabs.TabPages.Item(iMarkerSet).Text = MarkerSetName.ToString
        Next

        m_bRefreshing = False

    End Sub

    ''' <summary>
    ''' In presentation mode the add and new buttons are hidden and the tabs move left to sit 15
    ''' pixels after the label. Otherwise they sit 15 pixels after the add button.
    ''' </summary>
    Private Sub Player_Init()
        If (g_ProgramMode = PRESENTATIONMODE) Then
            Me.AddMarkerSetButton.Visible = False
            Me.NewButton.Visible = False
            Me.MarkerSetTabs.Left = Label.Right + 15
        Else
            Me.AddMarkerSetButton.Visible = True
            Me.NewButton.Visible = True
            Me.MarkerSetTabs.Left = Me.AddMarkerSetButton.Right + 15
        End If
    End Sub

    ''' <summary>
    ''' Subscribed to the main-marker-set event. It only moves the tab selection, guarded by
    ''' m_bRefreshing so the change is not written back.
    ''' </summary>
    Public Sub RefreshSelection()
        Dim iMainMarkerSet As Integer
        m_bRefreshing = True
        iMainMarkerSet = Orion_GetMainMarkerSet(CONTEXT_THIS, 1)
        If (iMainMarkerSet <> MarkerSetTabs.SelectedIndex) Then
            MarkerSetTabs.SelectedIndex = iMainMarkerSet
        End If
        m_bRefreshing = False
    End Sub


#End Region


#Region "Marker Set Tabs Events"
    ''' <summary>
    ''' User tab changes become the new main marker set. The event raised here calls back into
    ''' RefreshSelection, which finds the index already matching and does nothing.
    ''' </summary>
    Private Sub MarkerSetTabs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MarkerSetTabs.SelectedIndexChanged
        If m_bRefreshing Then
            Return
        End If
        Orion_SetMainMarkerSet(CONTEXT_THIS, MarkerSetTabs.SelectedIndex)
        coRTex.Events.RaiseOnMainMarkerSetChanged()

    End Sub
#End Region


#Region "New Marker Set Button Events"
    Private Sub NewButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewButton.Click
        MarkerSetTools.NewMarkerSet()
    End Sub
#End Region

#Region "Remove Marker Set Button Events"
    Private Sub RemoveMarkerSetButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        MarkerSetTools.RemoveMainMarkerSet()
    End Sub
#End Region

#Region "Add Marker Set Button Events"
    Private Sub AddMarkerSetButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddMarkerSetButton.Click
        TrackingObjectsForm.OrionObjects1.RefreshMe()
        TrackingObjectsForm.LoadOrPop(Nothing)
    End Sub
#End Region

#Region "Replace Marker Set Button Events"
    Private Sub ReplaceMarkerSetButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        MarkerSetTools.ReplaceMainMarkerSet(Nothing)
    End Sub
#End Region

#Region "Save Marker Set Button Events"
    Private Sub SaveMarkerSetButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        MarkerSetTools.SaveMainMarkerSet()
    End Sub
#End Region

#Region "Move Marker Set Left Button Events"
    Private Sub MoveMarkerSetLeftButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        MoveMarkerSetLeft()
    End Sub

    ''' <summary>
    ''' Index 0 cannot move further left, and -1 means nothing is selected. Raising the
    ''' capture-changed event makes RefreshMe rebuild the tabs in their new order.
    ''' </summary>
    Private Sub MoveMarkerSetLeft()
        Dim iMarkerSet As Integer
        iMarkerSet = MarkerSetTabs.SelectedIndex
        If iMarkerSet <= 0 Then
            Return
        End If
        Orion_MoveMarkerSet(CONTEXT_THIS, iMarkerSet, -1)
        coRTex.Events.RaiseOnCaptureChanged()
    End Sub
#End Region

#Region "Move Marker Set Right Button Events"
    Private Sub MoveMarkerSetRightButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        MoveMarkerSetRight()
    End Sub
    Private Sub MoveMarkerSetRight()
        Dim iMarkerSet As Integer
        iMarkerSet = MarkerSetTabs.SelectedIndex
        ' With four tabs, index 3 is the last one, so it is refused, as is -1.
        If iMarkerSet < 0 OrElse iMarkerSet >= MarkerSetTabs.TabCount - 1 Then
            Return
        End If
        Orion_MoveMarkerSet(CONTEXT_THIS, iMarkerSet, 1)
        coRTex.Events.RaiseOnCaptureChanged()
    End Sub
#End Region

#Region "Edit tool events"
    ''' <summary>
    ''' CInt(True) is -1 in Visual Basic. MarkerSet_GetVisible is tested against 0, so that value
    ''' reads back as visible.
    ''' </summary>
    Private Sub SetMarkerSetVisible(ByVal bVisible As Boolean)
        Dim iMarkerSet As Integer
        iMarkerSet = MarkerSetTabs.SelectedIndex
        If iMarkerSet < 0 OrElse iMarkerSet >= MarkerSetTabs.TabCount Then
            Return
        End If
        MarkerSet_SetVisible(iMarkerSet, CInt(bVisible))
    End Sub
    ''' <summary>
    ''' Makes each set the main set in turn before changing its visibility, then restores the set
    ''' that was main on entry. No main-set-changed event is raised, so the tabs keep their
    ''' selection.
    ''' </summary>
    Private Sub SetAllMarkerSetVisible(ByVal bVisible As Boolean)
        Dim iCurrentMarkerSet As Integer
        Dim iNumberOfMarkerSets As Integer
        Dim iMarkerSet As Integer
        iCurrentMarkerSet = Orion_GetMainMarkerSet(CONTEXT_THIS, 1)
        iNumberOfMarkerSets = Orion_GetNumberOfMarkerSets(CONTEXT_THIS)
        For iMarkerSet = 0 To iNumberOfMarkerSets - 1
            Orion_SetMainMarkerSet(CONTEXT_THIS, iMarkerSet)
            MarkerSet_SetVisible(iMarkerSet, CInt(bVisible))
        Next
        Orion_SetMainMarkerSet(CONTEXT_THIS, iCurrentMarkerSet)
    End Sub


    Private Function GetMarkerSetVisible() As Boolean
        Dim iMarkerSet As Integer
        iMarkerSet = MarkerSetTabs.SelectedIndex
        If iMarkerSet < 0 OrElse iMarkerSet >= MarkerSetTabs.TabCount Then
            Return False
        End If
        Return MarkerSet_GetVisible(iMarkerSet) <> 0
    End Function

#End Region


#Region "Open Marker Set Dialog"

    ''' <summary>
    ''' Clears the previous file name so no earlier choice is preselected, and returns Nothing when
    ''' the user cancels.
    ''' </summary>
    Private Function OpenDialog() As String
        OpenMarkerSetDialog.FileName = Nothing
        OpenMarkerSetDialog.InitialDirectory = CurDir()
        If OpenMarkerSetDialog.ShowDialog() = DialogResult.Cancel Then
            Return Nothing
        Else
            Return OpenMarkerSetDialog.FileName
        End If
    End Function

#End Region

#Region "Freeze/thaw"

    ''' <summary>
    ''' Separate lock flags for live mode and post mode let each mode remember its own frozen state
    ''' across mode switches.
    ''' </summary>
    Private m_FrozenLive As Boolean = False
    Private m_FrozenPost As Boolean = False

    Public Sub Freeze_Live()
        m_FrozenLive = True
        RefreshFreezeThaw()
    End Sub

    Public Sub Thaw_Live()
        m_FrozenLive = False
        RefreshFreezeThaw()
    End Sub

    Public Sub Freeze_Post()
        m_FrozenPost = True
        RefreshFreezeThaw()
    End Sub

    Public Sub Thaw_Post()
        m_FrozenPost = False
        RefreshFreezeThaw()
    End Sub

    ''' <summary>
    ''' Any program mode other than LIVEMODE uses the post-mode flag.
    ''' </summary>
    Public Sub RefreshFreezeThaw()
        If g_ProgramMode = LIVEMODE Then
            If (m_FrozenLive) Then
                Freeze()
            Else
                Thaw()
            End If
        Else
            If (m_FrozenPost) Then
                Freeze()
            Else
                Thaw()
            End If
        End If
    End Sub

    Private Sub Thaw()
        SetButtonsEnabled(True)
        mnuRemove.Enabled = True
        mnuReplace.Enabled = True
        mnuShiftLeft.Enabled = True
        mnuShiftRight.Enabled = True
    End Sub

    Private Sub Freeze()
        SetButtonsEnabled(False)
        mnuRemove.Enabled = False
        mnuReplace.Enabled = False
        mnuShiftLeft.Enabled = False
        mnuShiftRight.Enabled = False
    End Sub

    ''' <summary>
    ''' Only direct child controls of type Button are toggled. Buttons nested inside panels are left
    ''' as they are.
    ''' </summary>
    Private Sub SetButtonsEnabled(ByVal bEnabled As Boolean)
        Dim aControl As System.Windows.Forms.Control
        For Each aControl In Me.Controls
            If TypeOf aControl Is Button Then
                aControl.Enabled = bEnabled
            End If
        Next
    End Sub
#End Region

    ''' <summary>
    ''' A right-click first selects the tab under the pointer, which goes through the normal
    ''' selection handler and makes that set the main set, so the menu then acts on it. Presentation
    ''' mode gets no context menu.
    ''' </summary>
    Private Sub MarkerSetTabs_MouseDown(sender As Object, e As MouseEventArgs) Handles MarkerSetTabs.MouseDown
        Dim iIndex As Integer
        If g_ProgramMode = PRESENTATIONMODE Then
            Return
        End If
        If (e.Button = System.Windows.Forms.MouseButtons.Right) Then
            iIndex = GetTabIndexByMouse(MarkerSetTabs.Handle, e.X, e.Y)
            Me.MarkerSetTabs.SelectedIndex = iIndex
            Me.ContextMenuStrip1.Show(Me.MarkerSetTabs, e.X, e.Y)
        End If

    End Sub
    Private Sub mnuResetIDs_Click(sender As Object, e As EventArgs) Handles mnuResetIDs.Click
        TemplateControl_ResetIds(1)
    End Sub

    Private Sub mnuRemove_Click(sender As Object, e As EventArgs) Handles mnuRemove.Click
        MarkerSetTools.RemoveMainMarkerSet()
    End Sub

    Private Sub mnuReplace_Click(sender As Object, e As EventArgs) Handles mnuReplace.Click
        MarkerSetTools.ReplaceMainMarkerSet(Nothing)
    End Sub

    Private Sub mnuSave_Click(sender As Object, e As EventArgs) Handles mnuSave.Click
        MarkerSetTools.SaveMainMarkerSet()
    End Sub

    Private Sub mnuSaveAs_Click(sender As Object, e As EventArgs) Handles mnuSaveAs.Click
        MarkerSetTools.SaveMainMarkerSetAs()
    End Sub

    Private Sub mnuSaveAll_Click(sender As Object, e As EventArgs) Handles mnuSaveAll.Click
        MarkerSetTools.SaveAllMarkerSets()
    End Sub

    Private Sub mnuShiftLeft_Click(sender As Object, e As EventArgs) Handles mnuShiftLeft.Click
        MoveMarkerSetLeft()
    End Sub

    Private Sub mnuShiftRight_Click(sender As Object, e As EventArgs) Handles mnuShiftRight.Click
        MoveMarkerSetRight()
    End Sub

    Private Sub mnuVisible_Click(sender As Object, e As EventArgs) Handles mnuVisible.Click
        ' Each visibility change is followed by UpdateMe on the main window's selector, so the
        ' "(H) " prefixes are redrawn without rebuilding the tabs.
        SetMarkerSetVisible(mnuVisible.Checked)
        MainForm.ctlMainMarkerSetSelector.UpdateMe()
    End Sub

    Private Sub mnuShowAll_Click(sender As Object, e As EventArgs) Handles mnuShowAll.Click
        SetAllMarkerSetVisible(True)
        MainForm.ctlMainMarkerSetSelector.UpdateMe()
    End Sub

    Private Sub mnuHideAll_Click(sender As Object, e As EventArgs) Handles mnuHideAll.Click
        SetAllMarkerSetVisible(False)
        MainForm.ctlMainMarkerSetSelector.UpdateMe()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs)
        TrackingObjectsForm.OrionObjects1.RefreshMe()
        TrackingObjectsForm.LoadOrPop(Nothing)
    End Sub

    ''' <summary>
    ''' Converts the percent back to a fraction, for example 35 becomes 0.35, then repaints the
    ''' dashboard and the event graphs popup so the new opacity shows at once.
    ''' </summary>
    Private Sub OpacitySlider_Scroll(sender As Object, e As EventArgs) Handles OpacitySlider.Scroll
        MainDisplay_SetUnselectedMarsOpacity(OpacitySlider.Value / 100.0F)
        MainForm.ctlPostProcessDashBoard.Refresh()
        EventGraphsPopup.Refresh()
    End Sub


    ''' <summary>
    ''' Syncs the check mark with the selected set's stored visibility each time the menu opens.
    ''' </summary>
    Private Sub ContextMenuStrip1_Opening(sender As Object, e As CancelEventArgs) Handles ContextMenuStrip1.Opening
        mnuVisible.Checked = GetMarkerSetVisible()
    End Sub
End Class
