' Lets the user pick a marker to join and, for either of two join definitions, the three reference
' markers (origin, long axis, plane) that place it, by clicking markers in the main display. Label
' 0 shows the marker to join, labels 1–3 show definition 0 and labels 4–6 show definition 1, and
' the blue highlight box marks the slot that the next picked marker fills. Image_MouseDown picks a
' marker and UseMarker stores it in the highlighted slot, saves the definition, refreshes the
' labels and moves the highlight on. Selecting more than one marker switches to a multiple mode in
' which only clearing and joining act, on every selected marker.
Option Compare Text

Friend Class SnapToVMform
    Inherits coRTex.SmartForm

    ''' <summary>
    ''' Height of the non-client area (title bar and borders), added to a client-area Y so the form
    ''' can be resized to end just below a given control.
    ''' </summary>
    Dim m_iMargin As Integer
    ''' <summary>
    ''' Reference marker indices for the active definition; -1 means the slot is empty.
    ''' </summary>
    Dim iOriginMarker As Integer
    Dim iLongAxisMarker As Integer
    Dim iPlaneMarker As Integer
    ''' <summary>
    ''' The label whose slot the next picked marker fills; Nothing disables picking in
    ''' Image_MouseDown.
    ''' </summary>
    Dim hilitedBox As Label
    ''' <summary>
    ''' Index of the active join definition: 0 uses labels 1–3, 1 uses labels 4–6.
    ''' </summary>
    Dim ithJoinDef As Integer
    Dim bMultipleJoin As Boolean
    Dim nMarkerSlots As Integer
    Dim nNamedMarkers As Integer
    Dim nVMarkers As Integer
    ''' <summary>
    ''' Set while this form changes the selection itself, so SnapToMarkersChanged ignores the change
    ''' that results.
    ''' </summary>
    Dim bJustMovingHilite As Boolean
    Dim nSelectedMarkers As Integer
    Dim iDefMarkers(6) As Integer
    ''' <summary>
    ''' Index of the marker being joined, or -1 when none is chosen.
    ''' </summary>
    Public iMarkerToJoin As Integer

    Protected Overrides Sub RefreshForLoadOrPop()
        Try
            ' Measured on every load or pop, before the visibility check, so it is current even
            ' when the form is already shown.
            m_iMargin = Height - ClientSize.Height

            If IdentifyPopup.Visible Then IdentifyPopup.Close()
            If Visible Then Exit Sub

            ' Starts collapsed with the help text hidden, ending the client area at Line5.
            Height = Line5.Location.Y + m_iMargin
            hilitedBox = Nothing
            nMarkerSlots = GetMaxNumberOfMarkers()
            nNamedMarkers = Model_GetNumberOfMarkers()
            nVMarkers = Model_GetNumberOfVMarkers()
            nSelectedMarkers = Markers_CountSelected()

            ' With more than one marker selected the form works on the whole selection rather than
            ' a single marker to join.
            If nSelectedMarkers > 1 Then
                bMultipleJoin = True
            Else
                bMultipleJoin = False
            End If

            iMarkerToJoin = -1
            Dim m As Integer
            For m = 0 To nNamedMarkers - 1
                If Marker_IsSelected(m) Then
                    iMarkerToJoin = m
                    ' Pushes m past the loop end, so only the lowest-index selected marker is
                    ' taken.
                    m = 2001
                End If
            Next m

            RefreshMe()
            ' Makes definition 0 active; CheckedChanged fires only if this changes the radio
            ' state.
            _IthJoinOption_0.Checked = True

        Catch ex As Exception
            MessageBox.Show("LoadOrPop exception = " & ex.ToString)
        End Try
    End Sub
    Private Sub Button_ClearDefinition_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Button_ClearDefinition.Click
        If bMultipleJoin Then
            ' Multiple mode wipes both definitions of every selected marker, so it asks first.
            If MsgBox("Clear definitions from all selected markers", MsgBoxStyle.OkCancel) = MsgBoxResult.Cancel Then Exit Sub

            Dim m As Integer
            For m = 0 To nNamedMarkers - 1
                If Marker_IsSelected(m) Then
                    Model_SetVMJoinDef(m, 0, -1, -1, -1)
                    Model_SetVMJoinDef(m, 1, -1, -1, -1)
                End If
            Next m
        Else
            ' Drops the old reference markers from the selection before the definition that names
            ' them is wiped.
            Marker_SetSelected(iOriginMarker, 0)
            Marker_SetSelected(iLongAxisMarker, 0)
            Marker_SetSelected(iPlaneMarker, 0)
            ' Single mode clears only the active definition, by writing -1 for all three
            ' references.
            Model_SetVMJoinDef(iMarkerToJoin, ithJoinDef, -1, -1, -1)
            ' Points the highlight at the origin slot of the cleared definition, so the next pick
            ' starts the definition again; RefreshMe draws the box there.
            If ithJoinDef = 0 Then hilitedBox = _LabelMarker_1 Else hilitedBox = _LabelMarker_4
            RefreshMe()
        End If
    End Sub


    Private Sub Button_ShowHelp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Button_ShowHelp.Click

        ' The button text holds the toggle state: "Hide" means the help text is shown below Line5.
        If Button_ShowHelp.Text = "Hide" Then
            Height = Line5.Location.Y + m_iMargin
            Button_ShowHelp.Text = "Help"
        Else
            Height = _Label1_9.Bottom + m_iMargin
            Button_ShowHelp.Text = "Hide"
        End If

    End Sub


    Private Sub ClearMe()
        _LabelMarker_0.Text = ""
        _LabelMarker_1.Text = ""
        _LabelMarker_2.Text = ""
        _LabelMarker_3.Text = ""
        _LabelMarker_4.Text = ""
        _LabelMarker_5.Text = ""
        _LabelMarker_6.Text = ""
        ' Blanking the labels also forgets the reference indices; callers that need them reload
        ' them from the model.
        iOriginMarker = -1
        iLongAxisMarker = -1
        iPlaneMarker = -1
    End Sub

    Public Sub Initializer(ByRef Index As Integer)
        Dim nSelectedMarkers As Integer
        Dim m As Short

        Try
            ' A minimized form is only restored; no other work is done on this call.
            If WindowState = FormWindowState.Minimized Then
                WindowState = FormWindowState.Normal
                Exit Sub
            End If

            ' For a form that is already open, this brings it forward and runs a join at once, as
            ' if Join were pressed.
            If Visible Then
                Activate()
                Button_JoinVM_Click(Button_JoinVM, New System.EventArgs())
                Exit Sub
            End If

            hilitedBox = Nothing
            nMarkerSlots = GetMaxNumberOfMarkers()
            nNamedMarkers = Model_GetNumberOfMarkers()
            nSelectedMarkers = Markers_CountSelected()

            If nSelectedMarkers > 1 Then
                bMultipleJoin = True
                ' In multiple mode no single marker is shown or resolved.
                _LabelMarker_0.Text = ""
                _Label1_0.Text = "Multiple Markers To Join"
                ClearMe()
                Exit Sub
            Else
                bMultipleJoin = False
                _Label1_0.Text = "Marker To Join"
            End If

            For m = 0 To nNamedMarkers - 1
                If Marker_IsSelected(m) Then
                    ' If the lowest selected marker is already the marker to join, nothing needs
                    ' refreshing.
                    If m = iMarkerToJoin Then Exit Sub
                    iMarkerToJoin = m
                    ' Ends the loop early; Next then takes m to 2002.
                    m = 2001
                End If
            Next m
            ' m equals the count only when the loop ran to the end without a selected marker (e.g.
            ' 12 markers, none selected, m = 12), so there is nothing to show.
            If m = nNamedMarkers Then Exit Sub

            RefreshMe()
            ' Runs the radio handler for definition 0 directly so its labels are enabled and its
            ' reference indices loaded.
            IthJoinOption_CheckedChanged(_IthJoinOption_0, New System.EventArgs())
            Height = Line5.Location.Y + m_iMargin
        Catch ex As Exception
            MessageBox.Show("Initializer exception = " & ex.ToString)
        End Try
    End Sub

    Public Sub Button_JoinVM_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Button_JoinVM.Click
        Try
            If bMultipleJoin Then
                Post_JoinVirtual_Multiple()
            Else
                ' A single join needs the marker to join and all three references of the active
                ' definition.
                If (iMarkerToJoin = -1) Or (iOriginMarker = -1) Or (iLongAxisMarker = -1) Or (iPlaneMarker = -1) Then
                    MsgBox("Virtual Marker definition is incomplete", MsgBoxStyle.Critical)
                    Exit Sub
                End If
                ' Re-selects the marker being joined before the join is posted for the active
                ' definition.
                Marker_SetAsSelected(iMarkerToJoin)
                Post_JoinVirtual(iMarkerToJoin, ithJoinDef)
            End If

            ' Removes the highlight, so further clicks in the display do not change the definition
            ' until a slot is picked again.
            SetHilitedBox(Nothing)
        Catch ex As Exception
            MessageBox.Show("JoinVM_click exception = " & ex.ToString)
        End Try
    End Sub

    Private Sub SnapToVMform_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' On close in single mode the selection returns to the marker being joined and the main
        ' form is told.
        If bMultipleJoin = False Then
            Marker_SetAsSelected(iMarkerToJoin)
            MainForm.SelectionChanged()
        End If
    End Sub


    Private Sub SetHilitedBox(ByVal box As Label)
        hilitedBox = box
        If hilitedBox Is Nothing Then
            Shape_BlueHiliteBox.Visible = False
            Exit Sub
        End If

        ' Offsets the box up and left from the label so it frames it.
        Shape_BlueHiliteBox.Left = hilitedBox.Left - 3
        Shape_BlueHiliteBox.Top = hilitedBox.Top - 6
        Shape_BlueHiliteBox.Visible = True
    End Sub
    Private Sub NextHilitedBox()
        ' Moves the highlight to the first empty slot of the active definition; if all three are
        ' filled it stays where it is.
        If ithJoinDef = 0 Then ' move to next label
            If _LabelMarker_1.Text = "" Then
                SetHilitedBox(_LabelMarker_1)
            ElseIf _LabelMarker_2.Text = "" Then
                SetHilitedBox(_LabelMarker_2)
            ElseIf _LabelMarker_3.Text = "" Then
                SetHilitedBox(_LabelMarker_3)
            End If
        Else
            If _LabelMarker_4.Text = "" Then
                SetHilitedBox(_LabelMarker_4)
            ElseIf _LabelMarker_5.Text = "" Then
                SetHilitedBox(_LabelMarker_5)
            ElseIf _LabelMarker_6.Text = "" Then
                SetHilitedBox(_LabelMarker_6)
            End If
        End If
    End Sub
    Private Sub IthJoinOption_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _IthJoinOption_0.CheckedChanged, _IthJoinOption_1.CheckedChanged
        Try
            ' Both radio buttons raise this event; only the one that became checked continues, so
            ' the work runs once per switch.
            If eventSender.Checked Then
                Dim Index As Integer = -1

                If eventSender Is _IthJoinOption_0 Then
                    Index = 0
                Else
                    Index = 1
                End If
                ithJoinDef = Index

                ' Only the labels of the active definition can be clicked.
                If ithJoinDef = 0 Then
                    _LabelMarker_1.Enabled = True
                    _LabelMarker_2.Enabled = True
                    _LabelMarker_3.Enabled = True
                    _LabelMarker_4.Enabled = False
                    _LabelMarker_5.Enabled = False
                    _LabelMarker_6.Enabled = False
                ElseIf ithJoinDef = 1 Then
                    _LabelMarker_1.Enabled = False
                    _LabelMarker_2.Enabled = False
                    _LabelMarker_3.Enabled = False
                    _LabelMarker_4.Enabled = True
                    _LabelMarker_5.Enabled = True
                    _LabelMarker_6.Enabled = True
                End If

                Dim bShown As Integer
                ' The selection shown for the old definition's references is cleared before their
                ' indices are replaced.
                If hilitedBox IsNot Nothing Then
                    Marker_SetSelected(iOriginMarker, 0)
                    Marker_SetSelected(iLongAxisMarker, 0)
                    Marker_SetSelected(iPlaneMarker, 0)
                End If
                ' Loads the new definition's references into the form's indices; without this,
                ' picks would be saved over the old definition's values.
                Model_GetVMJoinDef(iMarkerToJoin, ithJoinDef, bShown, iOriginMarker, iLongAxisMarker, iPlaneMarker)
                ' With no highlight the user is not picking, so nothing is selected or
                ' highlighted.
                If hilitedBox Is Nothing Then Exit Sub

                ' Finds the first empty slot of the new definition; if all three are filled no
                ' slot gets the highlight.
                If ithJoinDef = 0 Then
                    If _LabelMarker_1.Text = "" Then
                        hilitedBox = _LabelMarker_1
                    ElseIf _LabelMarker_2.Text = "" Then
                        hilitedBox = _LabelMarker_2
                    ElseIf _LabelMarker_3.Text = "" Then
                        hilitedBox = _LabelMarker_3
                    Else
                        hilitedBox = Nothing
                    End If
                Else
                    If _LabelMarker_4.Text = "" Then
                        hilitedBox = _LabelMarker_4
                    ElseIf _LabelMarker_5.Text = "" Then
                        hilitedBox = _LabelMarker_5
                    ElseIf _LabelMarker_6.Text = "" Then
                        hilitedBox = _LabelMarker_6
                    Else
                        hilitedBox = Nothing
                    End If
                End If

                ' Simulates a click on the chosen slot so its highlight and selection follow the
                ' normal click path.
                If hilitedBox IsNot Nothing Then LabelMarker_Click(hilitedBox, New System.EventArgs())
            End If

        Catch ex As Exception
            MessageBox.Show("IthJoinOption_CheckedChangedexception = " & ex.ToString)
        End Try
    End Sub

    Private Sub LabelMarker_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _LabelMarker_0.Click, _LabelMarker_1.Click, _LabelMarker_2.Click, _LabelMarker_3.Click, _LabelMarker_4.Click, _LabelMarker_5.Click, _LabelMarker_6.Click
        Try
            ' Without a marker to join no slot can be edited, so the highlight is dropped.
            If iMarkerToJoin = -1 Then
                hilitedBox = Nothing
            Else
                ' Clicks on labels of the inactive definition are ignored.
                If ithJoinDef = 0 Then
                    If eventSender Is _LabelMarker_4 Then Exit Sub
                    If eventSender Is _LabelMarker_5 Then Exit Sub
                    If eventSender Is _LabelMarker_6 Then Exit Sub
                ElseIf ithJoinDef = 1 Then
                    If eventSender Is _LabelMarker_1 Then Exit Sub
                    If eventSender Is _LabelMarker_2 Then Exit Sub
                    If eventSender Is _LabelMarker_3 Then Exit Sub
                End If

                ' The selection changes below come from this form, so SnapToMarkersChanged must
                ' not reset the form in response.
                bJustMovingHilite = True

                hilitedBox = CType(eventSender, System.Windows.Forms.Label)
                ' Only the reference for the clicked slot stays selected, showing which marker
                ' fills it now.
                Marker_SetSelected(iOriginMarker, 0)
                Marker_SetSelected(iLongAxisMarker, 0)
                Marker_SetSelected(iPlaneMarker, 0)

                ' Clicking label 0 selects the marker being joined, so the next pick replaces it
                ' (see UseMarker).
                If eventSender Is _LabelMarker_0 Then
                    Marker_SetAsSelected(iMarkerToJoin)
                ElseIf (eventSender Is _LabelMarker_1) Or (eventSender Is _LabelMarker_4) Then
                    Marker_SetSelected(iOriginMarker, -1)
                ElseIf (eventSender Is _LabelMarker_2) Or (eventSender Is _LabelMarker_5) Then
                    Marker_SetSelected(iLongAxisMarker, -1)
                ElseIf (eventSender Is _LabelMarker_3) Or (eventSender Is _LabelMarker_6) Then
                    Marker_SetSelected(iPlaneMarker, -1)
                End If

                MainForm.SelectionChanged()
            End If
            SetHilitedBox(hilitedBox)
            bJustMovingHilite = False
        Catch ex As Exception
            MessageBox.Show("LabelMarker_Click exception = " & ex.ToString)
        End Try
    End Sub

    Public Sub SnapToMarkersChanged()
        Try
            ' Ignores selection changes this form makes itself while moving the highlight or
            ' assigning a marker.
            If bJustMovingHilite Then Exit Sub

            hilitedBox = Nothing
            nSelectedMarkers = Markers_CountSelected()

            ' More than one selected marker means multiple mode with no single marker to join.
            If nSelectedMarkers > 1 Then
                bMultipleJoin = True
                iMarkerToJoin = -1
            Else
                bMultipleJoin = False
                iMarkerToJoin = -1
                Dim m As Integer
                ' Takes the lowest-index selected marker, or leaves -1 when nothing is selected.
                For m = 0 To nNamedMarkers - 1
                    If Marker_IsSelected(m) Then
                        iMarkerToJoin = m
                        m = 2001
                    End If
                Next m
            End If

            RefreshMe()
            _IthJoinOption_0.Checked = True

            ' With a marker chosen, the highlight goes to the first empty slot of definition 0; if
            ' all are filled it stays Nothing and the box is hidden.
            If (iMarkerToJoin >= 0) Then
                If _LabelMarker_1.Text = "" Then
                    hilitedBox = _LabelMarker_1
                ElseIf _LabelMarker_2.Text = "" Then
                    hilitedBox = _LabelMarker_2
                ElseIf _LabelMarker_3.Text = "" Then
                    hilitedBox = _LabelMarker_3
                End If
            End If

            ' With no marker, RefreshMe has already set the highlight to label 0, so it stays
            ' there, ready for the next pick to choose the marker to join.
            SetHilitedBox(hilitedBox)
        Catch ex As Exception
            MessageBox.Show("SnapToMarkersChanged exception = " & ex.ToString)
        End Try
    End Sub

    Private Sub SaveJoinVirtualDefinition()
        ' No marker to join means there is nothing to save against.
        If iMarkerToJoin = -1 Then Exit Sub
        Model_SetVMJoinDef(iMarkerToJoin, ithJoinDef, iOriginMarker, iLongAxisMarker, iPlaneMarker)
        ' Tells listeners that the stored definition changed.
        coRTex.Events.RaiseOnCaptureChanged()
    End Sub

    Public Sub RefreshMe()
        Dim name As Text.StringBuilder
        Dim iret As Integer

        Try
            Dim bShown As Integer
            Dim iOrigin As Integer
            Dim ilongaxis As Integer
            Dim iPlane As Integer

            name = New Text.StringBuilder(256)
            ' Blanks every label; a slot left empty here is how NextHilitedBox and the radio
            ' handler find unfilled slots.
            ClearMe()

            If bMultipleJoin Then
                _LabelMarker_0.Text = ""
                _Label1_0.Text = "Multiple Markers To Join"
                Exit Sub
            Else
                _Label1_0.Text = "Marker To Join"
            End If

            ' With no marker to join, label 0 is highlighted so the next pick in the display
            ' chooses one.
            If iMarkerToJoin = -1 Then
                _LabelMarker_0.Text = ""
                SetHilitedBox(_LabelMarker_0)
                Exit Sub
            End If

            iret = Model_GetMarkerName(iMarkerToJoin, name)
            ' Shows a 1-based number and the name, e.g. index 4 named "Knee" shows " 5: Knee".
            _LabelMarker_0.Text = " " & CStr(iMarkerToJoin + 1) & ": " & name.ToString
            _LabelMarker_0.ForeColor = ColorTranslator.FromOle(Model_GetMarkerColor(iMarkerToJoin))

            ' Both definitions are shown whichever is active, definition 0 in labels 1–3.
            Model_GetVMJoinDef(iMarkerToJoin, 0, bShown, iOrigin, ilongaxis, iPlane)
            If iOrigin >= 0 Then
                iret = Model_GetMarkerName(iOrigin, name)
                _LabelMarker_1.Text = " " & CStr(iOrigin + 1) & ": " & name.ToString
                _LabelMarker_1.ForeColor = ColorTranslator.FromOle(Model_GetMarkerColor(iOrigin))
            End If
            If ilongaxis >= 0 Then
                iret = Model_GetMarkerName(ilongaxis, name)
                _LabelMarker_2.Text = " " & CStr(ilongaxis + 1) & ": " & name.ToString
                _LabelMarker_2.ForeColor = ColorTranslator.FromOle(Model_GetMarkerColor(ilongaxis))
            End If
            If iPlane >= 0 Then
                iret = Model_GetMarkerName(iPlane, name)
                _LabelMarker_3.Text = " " & CStr(iPlane + 1) & ": " & name.ToString
                _LabelMarker_3.ForeColor = ColorTranslator.FromOle(Model_GetMarkerColor(iPlane))
            End If

            Model_GetVMJoinDef(iMarkerToJoin, 1, bShown, iOrigin, ilongaxis, iPlane)
            If iOrigin >= 0 Then
                iret = Model_GetMarkerName(iOrigin, name)
                _LabelMarker_4.Text = " " & CStr(iOrigin + 1) & ": " & name.ToString
                _LabelMarker_4.ForeColor = ColorTranslator.FromOle(Model_GetMarkerColor(iOrigin))
            End If
            If ilongaxis >= 0 Then
                iret = Model_GetMarkerName(ilongaxis, name)
                _LabelMarker_5.Text = " " & CStr(ilongaxis + 1) & ": " & name.ToString
                _LabelMarker_5.ForeColor = ColorTranslator.FromOle(Model_GetMarkerColor(ilongaxis))
            End If
            If iPlane >= 0 Then
                iret = Model_GetMarkerName(iPlane, name)
                _LabelMarker_6.Text = " " & CStr(iPlane + 1) & ": " & name.ToString
                _LabelMarker_6.ForeColor = ColorTranslator.FromOle(Model_GetMarkerColor(iPlane))
            End If

            ' Reloads the active definition's indices, which ClearMe reset to -1.
            Model_GetVMJoinDef(iMarkerToJoin, ithJoinDef, bShown, iOriginMarker, iLongAxisMarker, iPlaneMarker)

            If hilitedBox Is Nothing Then
                Shape_BlueHiliteBox.Visible = False
            Else
                Shape_BlueHiliteBox.Left = hilitedBox.Left - 3
                Shape_BlueHiliteBox.Top = hilitedBox.Top - 6
                Shape_BlueHiliteBox.Visible = True
            End If

        Catch ex As Exception
            MessageBox.Show("RefreshMe exception = " & ex.ToString)
        End Try
    End Sub

    Public Function Image_MouseDown(ByVal e As MouseEventInfo) As Boolean
        Dim iTrack As Integer
        Dim iSelectedIndex As Integer
        Dim iType As Integer
        Dim ithMarkerType(8) As Integer

        Try
            ' Returns False when no slot is highlighted, so the click is not handled here.
            If hilitedBox Is Nothing Then
                Image_MouseDown = False
                Exit Function
            End If
            ' One entry per marker type; -1 allows picking that type, 0 excludes it.
            For iType = 0 To 8
                ithMarkerType(iType) = 0
            Next iType
            ithMarkerType(1) = -1 'We allow picking of tracking markers
            ithMarkerType(2) = -1  'We allow picking of virtual markers
            Image_MouseDown = True

            iType = MainDisplay_PickNearestOfThese(e.X, e.Y, ithMarkerType)
            iSelectedIndex = MainDisplay_GetSelectedIndex()
            If iType = 1 Then
                ' A tracking marker must be a valid named marker and cannot reference itself as
                ' the marker being joined.
                If iSelectedIndex < 0 Or iSelectedIndex >= nNamedMarkers Or iSelectedIndex = iMarkerToJoin Then
                    Beep()
                    Exit Function
                End If
                iTrack = iSelectedIndex 'Tracking markers are not numbered with prefix offset
            ElseIf iType = 2 Then
                ' Virtual markers follow the named markers in one index space, e.g. with 40 named
                ' markers, virtual 3 becomes 43.
                iTrack = nNamedMarkers + iSelectedIndex   'Prefix offset for virtual markers
            Else
                Beep()
                Exit Function
            End If

            UseMarker(iTrack)
            RefreshMe()

        Catch ex As Exception
            MessageBox.Show("Image_MouseDown exception = " & ex.ToString)
        End Try
    End Function

    Public Sub UseMarker(ByVal iTrack As Integer)
        Dim bShown As Integer

        Try
            ' The old reference markers are deselected before any slot changes.
            Marker_SetSelected(iOriginMarker, 0)
            Marker_SetSelected(iLongAxisMarker, 0)
            Marker_SetSelected(iPlaneMarker, 0)

            ' With no slot or label 0 highlighted, the pick becomes the marker to join and its
            ' active definition is loaded; nothing is saved.
            If (hilitedBox Is Nothing) Or hilitedBox Is _LabelMarker_0 Then
                iMarkerToJoin = iTrack
                Marker_SetAsSelected(iTrack)
                Model_GetVMJoinDef(iMarkerToJoin, ithJoinDef, bShown, iOriginMarker, iLongAxisMarker, iPlaneMarker)
            ElseIf (hilitedBox Is _LabelMarker_1) Or (hilitedBox Is _LabelMarker_4) Then
                Marker_SetSelected(iOriginMarker, 0)
                ' A marker can fill only one role: picking the plane marker (say 7) as origin
                ' empties the plane slot and makes 7 the origin.
                If iTrack = iLongAxisMarker Then iLongAxisMarker = -1
                If iTrack = iPlaneMarker Then iPlaneMarker = -1
                iOriginMarker = iTrack
                Marker_SetSelected(iOriginMarker, -1)
                SaveJoinVirtualDefinition()
            ElseIf (hilitedBox Is _LabelMarker_2) Or (hilitedBox Is _LabelMarker_5) Then
                Marker_SetSelected(iLongAxisMarker, 0)
                If iTrack = iOriginMarker Then iOriginMarker = -1
                If iTrack = iPlaneMarker Then iPlaneMarker = -1
                iLongAxisMarker = iTrack
                Marker_SetSelected(iLongAxisMarker, -1)
                SaveJoinVirtualDefinition()
            ElseIf (hilitedBox Is _LabelMarker_3) Or (hilitedBox Is _LabelMarker_6) Then
                Marker_SetSelected(iPlaneMarker, 0)
                If iTrack = iOriginMarker Then iOriginMarker = -1
                If iTrack = iLongAxisMarker Then iLongAxisMarker = -1
                iPlaneMarker = iTrack
                Marker_SetSelected(iPlaneMarker, -1)
                SaveJoinVirtualDefinition()
            End If

            ' The flag keeps SnapToMarkersChanged from resetting the form when the main form
            ' reports this selection change.
            bJustMovingHilite = True
            MainForm.SelectionChanged()
            bJustMovingHilite = False

            ' RefreshMe redraws the labels from the model first, so NextHilitedBox sees which
            ' slots are still empty.
            RefreshMe()
            NextHilitedBox()

        Catch ex As Exception
            MessageBox.Show("UseMarker exception = " & ex.ToString)
        End Try
    End Sub
    Public Function HandleKeyDown(ByRef KeyCode As System.Windows.Forms.Keys) As Boolean
        Try
            ' No key is handled by this form, so False is returned.
            HandleKeyDown = False
        Catch ex As Exception
            MessageBox.Show("HandleKeyDown exception = " & ex.ToString)
        End Try
    End Function
End Class
