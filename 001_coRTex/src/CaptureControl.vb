' A user control that lists the main marker set's contents in tabbed grids: markers, unnamed
' marker slots, virtual markers, links, segments, rigid bodies and glove degrees of freedom. The
' constructor gives each DefGrid callbacks for row count, row object, add, show-ID, group object
' and move, and subscribes RefreshMe to capture and main-marker-set changes and FreezeThaw to
' run-state changes. RefreshMe reads the main marker set, picks the visible tabs and top property
' object for its kind, then refreshes the grids, property grids and gizmos and reapplies
' editability. Grid selection feeds gridProperties, and the selected property row drives
' RefreshGizmos, which opens a viewport gizmo or popup. Option Compare Text makes every string "="
' below case-insensitive, including the property label matches.
Option Compare Text
Imports System.Collections.Generic
Imports System.ComponentModel
Imports System.IO
Imports System.Text

Friend Class CaptureControl
    Inherits MyUserControl

    ''' <summary>
    ''' Set by RefreshMe to whether a main marker set exists. GetTypeToClick and SetSelectedType use
    ''' it to fall back to the unnamed-markers tab.
    ''' </summary>
    Public m_bHasMainMarkerSet As Boolean = False

    ''' <summary>
    ''' Handle returned by GizmoManager_EnableGizmo, with 0 meaning no gizmo is active. It is
    ''' disabled and reset to 0 before a new gizmo is enabled and whenever the tab changes, so at
    ''' most one gizmo is live.
    ''' </summary>
    Private m_iGizmoIndex As Integer

    Dim m_SkeletonDef As New SkeletonDef
    ''' <summary>
    ''' Main marker set index cached by the last RefreshMe, or -1 when there is none. SetFrozen
    ''' compares it with 70, so it reflects the state at the last refresh, not the current one.
    ''' </summary>
    Dim m_iMMS As Integer = -1
    ''' <summary>
    ''' All seven grids, filled at the end of the constructor, so that SetFrozen can set IsEditable
    ''' on every grid in one loop.
    ''' </summary>
    Dim m_DefGrids As New List(Of DefGrid)
    ''' <summary>
    ''' Makes the license check in RefreshMe run only on its first call.
    ''' </summary>
    Dim m_bLicenseChecked As Boolean = False


    ''' <summary>
    ''' Wires the grids, events and splitters. RefreshMe is not called here, so the tabs and
    ''' property grids stay unpopulated until the first capture or main-marker-set event arrives.
    ''' </summary>
    Public Sub New()

        InitializeComponent()

        InitSplitterLook(splitterTop)
        InitSplitterLook(splitterBottom)

        ' Both change events rebuild the whole control through RefreshMe. The run-state event only
        ' re-evaluates editability, and its integer argument is ignored by FreezeThaw.
        coRTex.Events.CaptureChangedSubscribe(AddressOf RefreshMe)
        coRTex.Events.MainMarkerSetChangedSubscribe(AddressOf RefreshMe)
        coRTex.Events.RunStateChangedSubscribe(AddressOf FreezeThaw)

        'set up each markerset datagrid with a callback for how to populate the rows
        MarkersGrid.ConfigureGrid(AddressOf GetNumberOfMarkers, _
                                  AddressOf GetMarker, _
                                  AddressOf AddMarker, _
                                  AddressOf ShowMarkerID, _
                                  AddressOf GetMarkerGroup, _
                                  AddressOf MoveMarker)
        ' Unnamed slots get only count and row callbacks. The slot count comes from
        ' GetMaxNumberOfMarkers, not from the main marker set.
        UMarkersGrid.ConfigureGrid(AddressOf GetNumUnnamedMarkerSlots, _
                                  AddressOf GetUnnamedMarkerSlot, _
                                  Nothing, _
                                  Nothing, _
                                  Nothing, _
                                  Nothing)

        LinksGrid.ConfigureGrid(AddressOf GetNumberOfLinks, _
                                  AddressOf GetLink, _
                                  Nothing, _
                                  Nothing, _
                                  AddressOf GetLinkGroup, _
                                  Nothing)
        ' This add-segment callback is a starting value only. RefreshMe re-calls ConfigureGrid for
        ' segments and drops AddSegment for prop and prop-skeleton marker sets.
        SegmentsGrid.ConfigureGrid(AddressOf GetNumberOfSegments, _
                                  AddressOf GetSegment, _
                                  AddressOf AddSegment,
                                  Nothing,
                                  AddressOf GetSegmentGroup, _
                                  Nothing)

        VMarkersGrid.ConfigureGrid(AddressOf GetNumberOfVMarkers, _
                                  AddressOf GetVMarker, _
                                  Nothing, _
                                  Nothing, _
                                  AddressOf GetVMarkerGroup, _
                                  Nothing)


        ' Rigid bodies get add and move callbacks, which insert and reorder subregions through the
        ' Nail_ functions.
        RigidBodiesGrid.ConfigureGrid(AddressOf GetNumberOfRigidBodies, _
                                  AddressOf GetRigidBody, _
                                  AddressOf AddRigidBody, _
                                  Nothing, _
                                  AddressOf GetRigidBodyGroup, _
                                  AddressOf MoveRigidBody)


        GlovesGrid.ConfigureGrid(AddressOf GetNumberOfGloveDofs,
                                AddressOf GetGloveDof,
                                Nothing,
                                Nothing,
                                Nothing,
                                Nothing)


        ' SetFrozen applies the same IsEditable value to every grid in this list. RefreshMe then
        ' overrides markers, rigid bodies and segments separately.
        m_DefGrids.AddRange({MarkersGrid, UMarkersGrid, LinksGrid, SegmentsGrid, VMarkersGrid, RigidBodiesGrid, GlovesGrid})
        UMarkersGrid.ColHeaderText1 = My.Resources.strUnnamedMarkers

        ' Registers both splitters under fixed names with ExpandableSplitterManager. SetSplits and
        ' GetSplits read and write the same splitters directly.
        ExpandableSplitterManager.AddSplitter("ModelPropertiesSplit", splitterTop, -1)
        ExpandableSplitterManager.AddSplitter("ItemPropertiesSplit", splitterBottom, -1)

    End Sub

    Public Sub RemoveRigidBodiesTab()
        ' A Static local persists across calls for this instance, so a second call does not try to
        ' remove the tab again.
        Static bHasBeenRemoved As Boolean = False
        If Not bHasBeenRemoved Then
            GridTabs.Tabs.Remove(RigidBodiesTab)
            bHasBeenRemoved = True
        End If

    End Sub

    ''' <summary>
    ''' The argument is ignored. RefreshMe and the retarget checkbox call it with -1 to reapply
    ''' editability after other state changes.
    ''' </summary>
    Private Sub FreezeThaw(ByVal iUnused As Integer)
        SetFrozen(g_iRunningState <> STATE_STOPPED)
    End Sub

    Private Function isGridFrozen() As Boolean
        Return g_iRunningState <> STATE_STOPPED
    End Function

    'Enable or disable various controls for editing. The use of the full Frozen word is for uncontrollable factors.
    Private Sub SetFrozen(ByVal bIsFrozen As Boolean)
        ' Editing starts allowed only while the run state is STATE_STOPPED. A nonzero result from
        ' Corvid_MainMarkerSetIs then forbids editing the item grids.
        Dim bCanEdit As Boolean = Not bIsFrozen

        Dim bIsMainMarkerSet As Boolean = (Corvid_MainMarkerSetIs() <> 0)
        ' When the cached index is 70, the main-marker-set lock is cancelled on the next line, so
        ' that case stays editable.
        Dim bIsMainMarkerSetPost As Boolean = m_iMMS = 70

        'May not be needed if don't lie about columns.
        If bIsMainMarkerSetPost Then bIsMainMarkerSet = False

        ' The top grid's enabled state is set before the main-marker-set override, so it follows
        ' only the run state and remains usable while the item grids are locked.
        gridMMS.Enabled = bCanEdit

        If bIsMainMarkerSet Then bCanEdit = False

        For Each grid As DefGrid In m_DefGrids
            grid.IsEditable = bCanEdit
        Next


        ' The property grid and the two action buttons follow the same bCanEdit as the grids. The
        ' buttons are hidden rather than disabled.
        gridProperties.Enabled = bCanEdit
        btnSkeletonAction.Visible = bCanEdit
        btnCreateLinks.Visible = bCanEdit

    End Sub

    ''' <summary>
    ''' Rebuilds the control for the current main marker set. The kind of set selects the top
    ''' property object, the visible tabs and the segment callbacks. Grids, property grids and
    ''' gizmos are then refreshed in that order, so the property grid reads a current selection.
    ''' FreezeThaw runs next, and finally the lock flags gathered in the branches tighten
    ''' editability further. Every capture and main-marker-set change event calls this method.
    ''' </summary>
    Public Sub RefreshMe()

        If Not m_bLicenseChecked Then
            m_bLicenseChecked = True
            ' Either license name enables the retarget checkbox; IsLicensed results of zero or
            ' more count as licensed. Without a license the checkbox text is suffixed once, which
            ' relies on m_bLicenseChecked.
            Dim bHasIKLicense As Boolean = (IsLicensed("Calcium 4") >= 0) Or (IsLicensed("IKendo") >= 0)
            If Not bHasIKLicense Then
                CB_ShowRetarget.Text = CB_ShowRetarget.Text & " (not licensed)"
                CB_ShowRetarget.Enabled = False
            End If
        End If


        ' True when PanelMain is already on the control, meaning a main marker set existed at the
        ' previous refresh. It is read at the end so that MarkersTab is auto-selected only when a
        ' set first appears.
        Dim bHasBeenInitialized = Controls.Contains(PanelMain)
        ' These lock flags are set only in the prop-skeleton branch. They take effect after
        ' FreezeThaw, and only while not running.
        Dim bIsMainMarkerSet As Boolean = False
        Dim bIsMainMarkerSetProp As Boolean = False
        Dim bLockSegments As Boolean = False
        Dim bLockProperties As Boolean = False
        Dim bShowRedoCamTrak As Boolean = False

        m_iMMS = Orion_GetMainMarkerSet(CONTEXT_THIS, 0)
        If m_iMMS <> -1 Then
            ' The unnamed-markers grid is moved back into its tab because the no-marker-set branch
            ' places it directly on this control.
            Controls.Add(PanelMain)

            UMarkersTab.AttachedControl.Controls.Add(UMarkersGrid)

            Dim sName As New StringBuilder(256)
            Dim sFile As New StringBuilder(MAX_PATH)
            ' The name and file name are written into the StringBuilders. The file name is then
            ' given path symbols and made relative.
            Orion_GetMarkerSetName(CONTEXT_THIS, m_iMMS, sName)
            Orion_GetMarkerSetFileName(CONTEXT_THIS, m_iMMS, sFile)
            Dim sFilename As String = sFile.ToString()
            Filename_InsertPathSymbols(sFilename, sFile)
            Filename_MakeRelative(sFile)

            ' Prop marker sets show only the markers tab. Segments are still configured, but with
            ' no add callback.
            If MarkerSet_IsProp(m_iMMS) Then

                gridMMS.SelectedObject = New PropDef(m_iMMS)
                ' The CamTrak redo button is shown only for a prop with CamTrak calibration and
                ' more than one calibration table entry. The value is applied after the If block.
                bShowRedoCamTrak = MMS_HasCamTrakCal() AndAlso CamTrackCal_GetTableEntryCount() > 1
                btnEditProp.Visible = True

                Me.MarkersTab.Visible = True


                Me.VMarkersTab.Visible = False
                Me.LinksTab.Visible = False
                Me.SegmentsTab.Visible = False
                Me.RigidBodiesTab.Visible = False

                SegmentsGrid.ConfigureGrid(AddressOf GetNumberOfSegments, _
                              AddressOf GetSegment, _
                              Nothing, _
                              Nothing, _
                              AddressOf GetSegmentGroup, _
                              Nothing)

            ElseIf MarkerSet_IsPropSkeleton(m_iMMS) Then
                ' Prop-skeleton sets show markers, segments and rigid bodies but set all four lock
                ' flags. After refresh the markers, rigid bodies and segments grids and
                ' gridProperties are therefore read-only even when stopped.
                gridMMS.SelectedObject = New PropSkeletonMarkerSetDef(m_iMMS)
                btnRedoCamTrakProp.Visible = False
                btnEditProp.Visible = False

                bShowRedoCamTrak = False

                Me.MarkersTab.Visible = True
                Me.VMarkersTab.Visible = False
                Me.LinksTab.Visible = False

                Me.SegmentsTab.Visible = True
                Me.RigidBodiesTab.Visible = True
                bIsMainMarkerSet = True
                bIsMainMarkerSetProp = True
                bLockSegments = True
                bLockProperties = True

                SegmentsGrid.ConfigureGrid(AddressOf GetNumberOfSegments, _
                              AddressOf GetSegment, _
                              Nothing, _
                              Nothing, _
                              AddressOf GetSegmentGroup, _
                              Nothing)

            ElseIf m_iMMS = 70 Then
                ' For marker set index 70 only the segments tab is visible. SegmentsGrid keeps
                ' whichever callbacks it was last configured with.
                gridMMS.SelectedObject = New MainMarkerSetDef
                btnRedoCamTrakProp.Visible = False
                btnEditProp.Visible = False

                bShowRedoCamTrak = False

                btnEditProp.Visible = False

                Me.SegmentsTab.Visible = True
                Me.RigidBodiesTab.Visible = False
                Me.LinksTab.Visible = False
                Me.VMarkersTab.Visible = False
                Me.MarkersTab.Visible = False
            Else
                ' Any other main marker set shows every tab, and segments regain the add callback
                ' removed by the prop branches.
                gridMMS.SelectedObject = New MainMarkerSetDef
                btnRedoCamTrakProp.Visible = False
                btnEditProp.Visible = False


                Me.MarkersTab.Visible = True
                Me.VMarkersTab.Visible = True
                Me.LinksTab.Visible = True


                Me.SegmentsTab.Visible = True

                Me.RigidBodiesTab.Visible = True

                SegmentsGrid.ConfigureGrid(AddressOf GetNumberOfSegments, _
                              AddressOf GetSegment, _
                              AddressOf AddSegment, _
                              Nothing, _
                              AddressOf GetSegmentGroup, _
                              Nothing)
            End If
            m_bHasMainMarkerSet = True
            btnRedoCamTrakProp.Visible = bShowRedoCamTrak
        Else
            ' With no main marker set, PanelMain is removed and the unnamed-markers grid sits
            ' directly on the control, so only marker slots are shown and the top grid is cleared.
            Controls.Remove(PanelMain)
            Controls.Add(UMarkersGrid)
            m_bHasMainMarkerSet = False
            gridMMS.SelectedObject = Nothing
        End If


        ' Grids are refreshed first so that UpdatePropertyGrid and RefreshGizmos see current rows.
        ' FreezeThaw resets editability for all grids before the per-grid locks below apply.
        RefreshGrids()

        UpdatePropertyGrid()
        RefreshProperties(True)
        RefreshGizmos()
        FreezeThaw(-1)

        MainForm.UpdateMarkerSetPropertiesLabel()

        ' While running, SetFrozen has already disabled everything, so the branch-specific locks
        ' are applied only when stopped.
        If Not isGridFrozen() Then
            MarkersGrid.IsEditable = Not bIsMainMarkerSet
            RigidBodiesGrid.IsEditable = Not bIsMainMarkerSetProp
            SegmentsGrid.IsEditable = Not bLockSegments
            gridProperties.Enabled = Not bLockProperties
        End If

        ' The gloves tab is visible only when some device is assigned to the main marker set and
        ' reports at least one glove DOF.
        GlovesTab.Visible = (GlovesGrid.GetNumberOfRows > 0)

        If Not bHasBeenInitialized AndAlso m_iMMS <> -1 Then
            GridTabs.SelectedTab = MarkersTab
        End If

        If ColorsAdjusted Then
            SmartForm.DarkMode(DarkModeEnabled)
        End If

    End Sub

    ''' <summary>
    ''' Calls RefreshMe on every grid, which pulls rows again through each grid's callbacks.
    ''' </summary>
    Public Sub RefreshGrids()
        MarkersGrid.RefreshMe()
        VMarkersGrid.RefreshMe()
        UMarkersGrid.RefreshMe()
        LinksGrid.RefreshMe()
        SegmentsGrid.RefreshMe()
        RigidBodiesGrid.RefreshMe()
        GlovesGrid.RefreshMe()
    End Sub

    ''' <summary>
    ''' Calls UpdateMe on every grid except gloves, which is given RefreshMe instead.
    ''' </summary>
    Public Sub UpdateGrids()
        MarkersGrid.UpdateMe()
        VMarkersGrid.UpdateMe()
        UMarkersGrid.UpdateMe()
        LinksGrid.UpdateMe()
        SegmentsGrid.UpdateMe()
        RigidBodiesGrid.UpdateMe()
        GlovesGrid.RefreshMe()
    End Sub

    ''' <summary>
    ''' Pushes a model selection change into each grid, then rebuilds the property grid and gizmo
    ''' from the new selection.
    ''' </summary>
    Public Sub SelectionChanged()
        MarkersGrid.SelectionChanged()
        VMarkersGrid.SelectionChanged()
        UMarkersGrid.SelectionChanged()
        LinksGrid.SelectionChanged()
        SegmentsGrid.SelectionChanged()
        RigidBodiesGrid.SelectionChanged()
        GlovesGrid.SelectionChanged()
        UpdatePropertyGrid()
        RefreshGizmos()

    End Sub

    '==== Markersets ====
    Private Function GetNumberOfMarkerSets() As Integer
        ' Counts loaded marker sets by probing slots 0 through 71; a nonzero result from
        ' MarkerSet_IsLoaded counts as loaded.
        Dim iCount As Integer = 0
        Dim iMarkerSet As Integer = Nothing

        For iMarkerSet = 0 To 71
            Dim iHandle As Integer = Nothing
            iHandle = MarkerSet_IsLoaded(iMarkerSet)
            If iHandle Then iCount += 1
        Next

        Return iCount
    End Function

    ''' <summary>
    ''' Maps a position among loaded marker sets to a slot. With slots 0 and 3 loaded, position 1
    ''' leaves iCount at 0 through slots 1 and 2 and reaches 1 at slot 3, which is returned. The def
    ''' class follows the program mode. Returns Nothing when fewer sets are loaded.
    ''' </summary>
    Private Function GetMarkerSet(ByVal iMarkerSet As Integer) As Def
        Dim iCount As Integer = -1
        Dim iMarkerSet2 As Integer

        For iMarkerSet2 = 0 To 71
            Dim iHandle As Integer = Nothing
            iHandle = MarkerSet_IsLoaded(iMarkerSet2)
            If iHandle Then iCount += 1
            If iCount = iMarkerSet Then
                If g_ProgramMode = LIVEMODE Then
                    Return New LiveMarkerSetDef(iMarkerSet2)
                Else
                    Return New PostMarkerSetDef(iMarkerSet2)
                End If
            End If
        Next

        Return Nothing


    End Function

    Private Function GetNumberOfMarkers() As Integer
        ' With no main marker set the markers grid is empty, whatever the model holds.
        If Orion_GetMainMarkerSet(CONTEXT_THIS, 0) = -1 Then
            Return 0
        Else
            Return Model_GetNumberOfMarkers()
        End If
    End Function

    Private Function GetMarker(ByVal iMarker As Integer) As Def
        ' Prop marker sets need a PropMarkerDef tied to the set index; others go through
        ' MarkerBaseDef.GetMarker.
        Dim iMarkerSet As Integer = Orion_GetMainMarkerSet(CONTEXT_THIS, 0)
        If MarkerSet_IsProp(iMarkerSet) Then
            Return New PropMarkerDef(iMarker, iMarkerSet)
        Else
            Return MarkerBaseDef.GetMarker(iMarker)
        End If
    End Function

    Private Function GetMarkerGroup() As Def
        Return New MarkerListDef()
    End Function

    ''' <summary>
    ''' After reordering, the moved marker is selected at its new index and the main form is told,
    ''' so the grid and viewport follow it.
    ''' </summary>
    Private Sub MoveMarker(ByVal iOld As Integer, ByVal iNew As Integer)
        Model_MoveMarkerIndex(iOld, iNew)
        Marker_SetAsSelected(iNew)
        MainForm.SelectionChanged()
    End Sub

    'allocates a new marker in C
    Private Function AddMarker() As Def
        ' A new marker is inserted at index count, i.e. appended, and the last marker is returned.
        ' The Static counter gives colour indexes 0 to 15 in turn across calls, so the 17th added
        ' marker uses 0 again. GetMarker returns a Def that is narrowed to MarkerDef here.
        Static iMarkerCount As Integer = 0

        Model_InsertMarker(Model_GetNumberOfMarkers)
        Dim MDef As MarkerDef = GetMarker(Model_GetNumberOfMarkers - 1)
        MDef.ColorIndex = iMarkerCount
        iMarkerCount = (iMarkerCount + 1) Mod 16

        Return MDef
    End Function

    Private Sub ShowMarkerID(ByVal iIndex As Integer)
        ' Only post-processing mode reacts; the row index argument is not used.
        If g_ProgramMode = POSTPROCESSMODE Then
            PPT_MarkerID()
        End If
    End Sub

    '==== Unnamed Markers ====
    Private Shared Function GetNumUnnamedMarkerSlots() As Integer
        ' Shared and independent of the main marker set, so slots exist even when no set is
        ' loaded.
        Return GetMaxNumberOfMarkers()
    End Function

    Private Shared Function GetUnnamedMarkerSlot(ByVal ind As Integer) As Def
        Return New UMarkerSlotDef(ind)
    End Function

    '==== Virtual Markers ====
    Private Function GetNumberOfVMarkers() As Integer
        ' Zero when no main marker set exists, matching the markers and links counts.
        If Orion_GetMainMarkerSet(CONTEXT_THIS, 0) = -1 Then
            Return 0
        Else
            Return Model_GetNumberOfVMarkers()
        End If
    End Function

    Private Function GetVMarker(ByVal iVMarker As Integer) As Def
        ' Virtual markers share the marker index space after the regular markers. With 10 markers,
        ' virtual row 2 is index 12.
        Dim NumMarkers As Integer = Model_GetNumberOfMarkers()

        Return MarkerBaseDef.GetMarker((NumMarkers + iVMarker))

    End Function

    Private Sub MoveVMarker(ByVal iOld As Integer, ByVal iNew As Integer)
        ' Unlike the grid rows, Model_MoveVMarkerIndex and VMarker_SetAsSelected take indexes
        ' counted from the first virtual marker.
        Model_MoveVMarkerIndex(iOld, iNew)
        VMarker_SetAsSelected(iNew)
        MainForm.SelectionChanged()
    End Sub

    ''' <summary>
    ''' Moves each selected virtual marker up by one. Indexes are converted from the shared space to
    ''' virtual-local ones. Items are processed front to back, so local selections 2 and 3 become 1
    ''' and 2 and the block moves together. The loop stops at the first item already at local 0,
    ''' leaving the rest unmoved. The wait cursor is restored at the end, and the function returns
    ''' True even when nothing moved.
    ''' </summary>
    Public Function MoveSelectedVMarkerUp() As Boolean
        Dim savecursor As Cursor = System.Windows.Forms.Cursor.Current
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        Dim i As Integer
        Dim VMarkerList As List(Of Def) = VMarkersGrid.GetSelectedDefs()
        Dim NumMarkers As Integer = Model_GetNumberOfMarkers()

        For i = 0 To VMarkerList.Count - 1
            Dim iVMarker As Integer = CType(VMarkerList.Item(i), VMarkerDef).Index
            iVMarker = iVMarker - NumMarkers
            If iVMarker > 0 Then
                Model_MoveVMarkerIndex((iVMarker), (iVMarker - 1))
                VMarker_SetSelected(iVMarker, 0)
                VMarker_SetSelected((iVMarker - 1), 1)
            Else
                Exit For
            End If
        Next i
        System.Windows.Forms.Cursor.Current = savecursor
        Return True
    End Function
    ''' <summary>
    ''' Mirror of MoveSelectedVMarkerUp: items are processed back to front so that the lower
    ''' neighbour is vacated first. The loop stops at the first item already at the last local
    ''' index, NumVMarkers - 1.
    ''' </summary>
    Public Function MoveSelectedVMarkerDown() As Boolean
        Dim savecursor As Cursor = System.Windows.Forms.Cursor.Current
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        Dim i As Integer
        Dim VMarkerList As List(Of Def) = VMarkersGrid.GetSelectedDefs()
        Dim NumVMarkers As Integer = Model_GetNumberOfVMarkers()
        Dim NumMarkers As Integer = Model_GetNumberOfMarkers()

        For i = VMarkerList.Count - 1 To 0 Step -1
            Dim iVMarker As Integer = CType(VMarkerList.Item(i), VMarkerDef).Index
            iVMarker = iVMarker - NumMarkers
            If iVMarker < NumVMarkers - 1 Then
                Model_MoveVMarkerIndex((iVMarker), (iVMarker + 1))
                VMarker_SetSelected(iVMarker, 0)
                VMarker_SetSelected((iVMarker + 1), 1)
            Else
                Exit For
            End If
        Next i
        System.Windows.Forms.Cursor.Current = savecursor

        Return True
    End Function

    Private Function GetVMarkerGroup() As Def
        Return New VMarkerListDef
    End Function

    '{====  Rigid Bodies  ====}
    Private Function GetNumberOfRigidBodies() As Integer
        ' Rigid bodies are the Nail_ subregions, listed by position.
        Return Nail_GetNumberOfSubRegions()
    End Function
    Private Function GetRigidBody(ByVal iRigidBody As Integer) As Def
        Return New RigidBodySectionDef(iRigidBody)
    End Function
    Private Function AddRigidBody() As Def
        ' The new subregion is inserted at the current count, so its index equals the old count
        ' returned in the def.
        Dim numRB As Integer = Nail_GetNumberOfSubRegions()
        Nail_InsertSubRegion(numRB)
        Return New RigidBodySectionDef(numRB)
    End Function

    Private Sub MoveRigidBody(ByVal iOld As Integer, ByVal iNew As Integer)
        ' Only the main form is notified; no explicit selection is set for the moved rigid body.
        Nail_ChangeSubRegionIndex(iOld, iNew)
        MainForm.SelectionChanged()
    End Sub

    Private Function GetRigidBodyGroup() As Def
        Return New RigidBodyListDef()
    End Function

    '{====  Links  ====}
    Private Function GetNumberOfLinks() As Integer
        ' Zero with no main marker set.
        If Orion_GetMainMarkerSet(CONTEXT_THIS, 0) = -1 Then
            Return 0
        Else
            Return Model_GetNumberOfLinks()
        End If
    End Function
    Private Function GetLink(ByVal iLink As Integer) As Def
        Return New LinkDef(iLink)
    End Function

    Private Function GetLinkGroup() As Def
        Return New LinkListDef()
    End Function

    ' {====  Segments  ====}
    Private Function GetNumberOfSegments() As Integer
        ' Zero with no main marker set; otherwise the skeleton's segment count.
        If (Orion_GetMainMarkerSet(CONTEXT_THIS, 0) = -1) Then
            Return 0
        Else
            Return Skeleton_GetNumberOfSegments()
        End If
    End Function

    Private Function GetSegment(ByVal ind As Integer) As Def
        ' Prop marker sets get PropSegmentDef, others SegmentDef, using the same test as
        ' GetMarker.
        Dim iMarkerSet As Integer = Orion_GetMainMarkerSet(CONTEXT_THIS, 0)
        If MarkerSet_IsProp(iMarkerSet) Then
            Return New PropSegmentDef(ind)
        Else
            Return New SegmentDef(ind)
        End If
    End Function

    'ind is currently ok, but for multiple use, should pass optional segIndex
    Private Function AddSegment() As Def
        ' The new segment is appended at the current count and read back as the last segment. The
        ' Static counter wraps at 16.
        Static iSegmentCount As Integer = 0
        Skeleton_InsertSegment(Skeleton_GetNumberOfSegments)
        Dim SDef As SegmentDef = GetSegment(Skeleton_GetNumberOfSegments - 1)

        iSegmentCount = (iSegmentCount + 1) Mod 16

        Return SDef
    End Function

    Private Function GetSegmentGroup() As Def
        Return New SkeletonDef()
    End Function

    Private Sub btnSkeletonAction_Click(sender As System.Object, e As System.EventArgs) Handles btnSkeletonAction.Click
        ' This button runs skeleton undo; an empty undo buffer only shows a message.
        If Skeleton_GetUndoBufferSize = 0 Then
            MsgBox(My.Resources.strNothingToUndo, MsgBoxStyle.OkOnly, Nothing)
            Return
        End If
        Skeleton_Undo()
    End Sub

    '{====  Gloves  ====}
    Private Function GetNumberOfGloveDofs() As Integer
        ' No main marker set means no glove rows.
        Dim iMarkerSet As Integer = Orion_GetMainMarkerSet(CONTEXT_THIS, 0)
        If iMarkerSet = -1 Then Return 0

        Dim iIndex As Integer
        ' Scans the mocap devices. Each device id is its index plus a fixed offset, and the DOF
        ' count comes from the first device assigned to the main marker set. Zero when none
        ' matches.
        Dim c = MocapDevices_GetNumberOfDevices(False)
        For iIndex = 0 To c - 1
            Dim iDevTypeInd = iIndex + 33554432
            Dim iThisMarkerSet = MocapDevices_GetMarkersetAssignedToDevice(iDevTypeInd, True)
            If iThisMarkerSet = iMarkerSet Then Return MocapDevices_GetGloveDofCount(iDevTypeInd)
        Next

        Return 0
    End Function

    Private Function GetGloveDof(ByVal Index As Integer) As Def
        Dim iMarkerSet As Integer = Orion_GetMainMarkerSet(CONTEXT_THIS, 0)
        ' Same device scan as GetNumberOfGloveDofs. The row index is passed through into
        ' GloveDofDef with the matched device id. Returns Nothing when no device matches.
        If iMarkerSet = -1 Then Return Nothing

        Dim iIndex As Integer
        Dim c = MocapDevices_GetNumberOfDevices(False)
        For iIndex = 0 To c - 1
            Dim iDevTypeInd = iIndex + 33554432
            If MocapDevices_GetMarkersetAssignedToDevice(iDevTypeInd, False) = iMarkerSet Then
                Return New GloveDofDef(iMarkerSet, iDevTypeInd, Index)
            End If
        Next

        Return Nothing
    End Function


    Public Sub SetSelectedType(ByVal WhichType As Integer)

        ' Does nothing when the current tab already maps to this type code; the codes are the ones
        ' GetTypeToClick returns. Otherwise the selection in the current grid is cleared, the tab
        ' switches, and the first item of the new grid is selected through SelectNextItem.
        If WhichType = GetTypeToClick() Then Exit Sub

        GetSelectedGrid.ClearSelection()

        ' Without a main marker set the unnamed tab is forced first, so codes that change no tab
        ' still end on it.
        If Not m_bHasMainMarkerSet Then GridTabs.SelectedTab = UMarkersTab

        Select Case WhichType
            Case 7
                GridTabs.SelectedTab = UMarkersTab
            Case 1
                GridTabs.SelectedTab = MarkersTab

            Case 2
                GridTabs.SelectedTab = VMarkersTab
            Case 3
                GridTabs.SelectedTab = LinksTab
            Case 4
                GridTabs.SelectedTab = SegmentsTab
            Case 21
                GridTabs.SelectedTab = RigidBodiesTab
            ' Codes 5 and 6 are accepted but leave the tab unchanged.
            Case 5
            Case 6
        End Select

        GetSelectedGrid.SelectNextItem()

    End Sub

    Private Function GetSelectedGrid() As DefGrid

        ' Without a main marker set only the unnamed-slots grid is usable, whatever tab is
        ' selected.
        If Not MMS_IsSet() Then Return UMarkersGrid

        If GridTabs.SelectedTab Is MarkersTab Then
            Return MarkersGrid

        ElseIf GridTabs.SelectedTab Is VMarkersTab Then
            Return VMarkersGrid

        ElseIf GridTabs.SelectedTab Is UMarkersTab Then
            Return UMarkersGrid

        ElseIf GridTabs.SelectedTab Is LinksTab Then
            Return LinksGrid

        ElseIf GridTabs.SelectedTab Is SegmentsTab Then
            Return SegmentsGrid

        ElseIf GridTabs.SelectedTab Is RigidBodiesTab Then
            Return RigidBodiesGrid

        ElseIf GridTabs.SelectedTab Is GlovesTab Then
            Return GlovesGrid


        End If

        ' Nothing when the selected tab matches none of the known tabs; the public selection
        ' helpers below check for that.
        Return Nothing
    End Function

    Public Sub SelectNextItem()
        Dim GridCtrl As DefGrid = GetSelectedGrid()
        If GridCtrl IsNot Nothing Then GridCtrl.SelectNextItem()
    End Sub
    Public Sub SelectPrevItem()
        Dim GridCtrl As DefGrid = GetSelectedGrid()
        If GridCtrl IsNot Nothing Then GridCtrl.SelectPrevItem()
    End Sub

    Public Sub SelectAllItems()
        Dim GridCtrl As DefGrid = GetSelectedGrid()
        If GridCtrl IsNot Nothing Then GridCtrl.SelectAllItems()
    End Sub
    Public Sub SelectAllOrNoneItems()
        Dim GridCtrl As DefGrid = GetSelectedGrid()
        If GridCtrl IsNot Nothing Then GridCtrl.SelectAllOrNone()
    End Sub

    ''' <summary>
    ''' Only the markers grid supports keyboard reordering; every other grid returns False.
    ''' </summary>
    Public Function MoveSelectedItemUp() As Boolean
        Dim GridCtrl As DefGrid = GetSelectedGrid()
        If GridCtrl Is MarkersGrid Then
            Return MoveSelectedMarkerUp()

        End If
        Return False
    End Function

    Public Function MoveSelectedItemDown() As Boolean
        Dim GridCtrl As DefGrid = GetSelectedGrid()
        If GridCtrl Is MarkersGrid Then
            Return MoveSelectedMarkerDown()
        End If
        Return False
    End Function


    ''' <summary>
    ''' Moves each selected marker up by one, processing front to back so adjacent selections move
    ''' as a block. With selections 3 and 4, marker 3 moves to 2, then 4 moves to 3. The loop stops
    ''' at the first marker already at index 0, and selection flags follow the moved markers.
    ''' </summary>
    Public Function MoveSelectedMarkerUp() As Boolean
        Dim savecursor As Cursor = System.Windows.Forms.Cursor.Current
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        Dim i As Integer
        Dim MarkerList As List(Of Def) = MarkersGrid.GetSelectedDefs()
        For i = 0 To MarkerList.Count - 1

            Dim iMarker As Integer = CType(MarkerList.Item(i), MarkerDef).Index
            If iMarker > 0 Then
                Model_MoveMarkerIndex(iMarker, (iMarker - 1))
                Marker_SetSelected(iMarker, 0)
                Marker_SetSelected((iMarker - 1), 1)
            Else
                Exit For
            End If
        Next i
        System.Windows.Forms.Cursor.Current = savecursor
        Return True
    End Function

    Public Function MoveSelectedMarkerDown() As Boolean
        Dim savecursor As Cursor = System.Windows.Forms.Cursor.Current
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        Dim i As Integer
        Dim MarkerList As List(Of Def) = MarkersGrid.GetSelectedDefs()
        For i = MarkerList.Count - 1 To 0 Step -1
            ' The count is read again on each pass and the loop walks back to front, so the last
            ' selected marker moves first. It stops at the first marker already at the end.
            Dim iMarker As Integer = CType(MarkerList.Item(i), MarkerDef).Index

            Dim MarkerCount As Integer = Model_GetNumberOfMarkers()
            If iMarker < MarkerCount - 1 Then
                Model_MoveMarkerIndex(iMarker, (iMarker + 1))
                Marker_SetSelected(iMarker, 0)
                Marker_SetSelected((iMarker + 1), 1)
            Else
                Exit For
            End If
        Next i
        System.Windows.Forms.Cursor.Current = savecursor
        Return True
    End Function

    ''' <summary>
    ''' Returns the type code for the active tab: 1, 2, 3, 4 or 7. Rigid bodies and gloves give 0,
    ''' and no main marker set always gives 7.
    ''' </summary>
    Public Function GetTypeToClick() As Integer
        If Not m_bHasMainMarkerSet Then
            Return 7
        End If
        If GridTabs.SelectedTab Is MarkersTab Then
            Return 1
        ElseIf GridTabs.SelectedTab Is VMarkersTab Then
            Return 2
        ElseIf GridTabs.SelectedTab Is UMarkersTab Then
            Return 7
        ElseIf GridTabs.SelectedTab Is LinksTab Then
            Return 3
        ElseIf GridTabs.SelectedTab Is SegmentsTab Then
            Return 4
        Else
            Return 0
        End If

    End Function


    ''' <summary>
    ''' Returns the selected defs of the grid on the active tab, or Nothing when no known tab is
    ''' selected. Unlike GetSelectedGrid, it does not check for a main marker set.
    ''' </summary>
    Public Function GetSelectedObjects() As List(Of Def)
        If GridTabs.SelectedTab Is MarkersTab Then
            Return MarkersGrid.GetSelectedDefs

        ElseIf GridTabs.SelectedTab Is VMarkersTab Then
            Return VMarkersGrid.GetSelectedDefs

        ElseIf GridTabs.SelectedTab Is UMarkersTab Then
            Return UMarkersGrid.GetSelectedDefs

        ElseIf GridTabs.SelectedTab Is LinksTab Then
            Return LinksGrid.GetSelectedDefs

        ElseIf GridTabs.SelectedTab Is SegmentsTab Then
            Return SegmentsGrid.GetSelectedDefs

        ElseIf GridTabs.SelectedTab Is RigidBodiesTab Then
            Return RigidBodiesGrid.GetSelectedDefs

        ElseIf GridTabs.SelectedTab Is GlovesTab Then
            Return GlovesGrid.GetSelectedDefs

        End If
        Return Nothing
    End Function

    Private Sub UpdatePropertyGrid()
        ' The property grid shows exactly the active grid's selection, and values are then pulled
        ' from the model through RefreshProperties.
        Dim selectedList As List(Of Def) = GetSelectedObjects()

        gridProperties.SelectedObjects = selectedList.ToArray
        RefreshProperties()
    End Sub

    Private Sub GridTabs_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridTabs.SelectedTabChanged
        ' Ignored until g_bInit is set. A tab change then clears the model selection so that
        ' selections do not carry across tabs, notifies the main form and rebuilds the property
        ' grid.
        If Not g_bInit Then Return

        Model_SelectNone()
        MainForm.SelectionChanged()
        UpdatePropertyGrid()
    End Sub

    Private Sub btnCreateLinks_Click(sender As System.Object, e As System.EventArgs) Handles btnCreateLinks.Click
        CreateLinkages()
    End Sub

    Private Sub GridMMS_Enter(sender As System.Object, e As System.EventArgs) Handles gridMMS.Enter
        ' Keyboard focus is claimed while either property grid is being edited and released when
        ' it loses focus.
        Call GetKeyboardFocus(sender)
    End Sub

    Private Sub GridMMS_Leave(sender As System.Object, e As System.EventArgs) Handles gridMMS.Leave
        Call ReleaseKeyboardFocus()
    End Sub

    Private Sub GridProperties_Enter(sender As System.Object, e As System.EventArgs) Handles gridProperties.Enter
        Call GetKeyboardFocus(sender)
    End Sub

    Private Sub GridProperties_Leave(sender As System.Object, e As System.EventArgs) Handles gridProperties.Leave
        Call ReleaseKeyboardFocus()
    End Sub

    Private Sub UpdateSelectedObject(ByVal selectedList As ArrayList)
        ' The item-changed handler is detached while the selection is replaced, so RefreshGizmos
        ' runs once, explicitly, instead of from the grid event too.
        RemoveHandler gridProperties.SelectedGridItemChanged, AddressOf PropertyGrid1_SelectedGridItemChanged
        If selectedList Is Nothing Then
            gridProperties.SelectedObjects = Nothing
        Else
            gridProperties.SelectedObjects = selectedList.ToArray
        End If

        RefreshGizmos()

        AddHandler gridProperties.SelectedGridItemChanged, AddressOf PropertyGrid1_SelectedGridItemChanged
    End Sub

    ''' <summary>
    ''' Chooses the viewport gizmo or popup from the first selected object's TypeId and the label of
    ''' the selected property row. Any active gizmo is disabled first, and each branch may enable at
    ''' most one new gizmo. Each of the three popups is hidden at the end unless its branch opened
    ''' it, so moving to another row closes them. Label matches are case-insensitive under Option
    ''' Compare Text.
    ''' </summary>
    Private Sub RefreshGizmos()
        Dim ThisGridItem As GridItem

        Dim bAttachmentsPopupShowing As Boolean = False
        Dim bJointEditorShowing As Boolean = False
        Dim bSubRegionPopupShowing As Boolean = False


        If m_iGizmoIndex <> 0 Then
            GizmoManager_DisableGizmo(m_iGizmoIndex)
            m_iGizmoIndex = 0
        End If
        ThisGridItem = gridProperties.SelectedGridItem
        If Not IsNothing(ThisGridItem) Then
            ' With a multi-selection only the first object decides the gizmo.
            Dim ThisDef As Def = gridProperties.SelectedObjects(0)
            Dim iDefType As Integer = ThisDef.TypeId
            Dim label As String = ThisGridItem.Label

            ' TypeId 4 is the segment case; both branches read it as a SegmentDef. The Calcium
            ' path offers rotation, translation and length gizmos plus the joint editor and
            ' attachments popups, but not when the skeleton type is 3.
            If iDefType = 4 Then
                If Skeleton_IsCalcium() Then
                    Dim ThisSegment = TryCast(ThisDef, SegmentDef)
                    If Model_GetSkeletonType() <> 3 AndAlso ThisSegment IsNot Nothing Then
                        Dim iSegmentIndex As Integer = ThisSegment.Index
                        If label = My.Resources.strRotationAngle Or label = My.Resources.strRotationAxis Then
                            m_iGizmoIndex = GizmoManager_EnableGizmo(iDefType, iSegmentIndex, "ROTATION")
                            MainForm.TakeFocus()
                        ElseIf label = My.Resources.strTranslation Then
                            m_iGizmoIndex = GizmoManager_EnableGizmo(iDefType, iSegmentIndex, "TRANSLATION")
                            MainForm.TakeFocus()
                        ElseIf label = My.Resources.strLength Then
                            ' The length gizmo is enabled only when a bone axis is defined,
                            ' meaning Model_GetSkeletonBoneAxis does not return -1.
                            If Model_GetSkeletonBoneAxis() <> -1 Then
                                m_iGizmoIndex = GizmoManager_EnableGizmo(iDefType, iSegmentIndex, "LENGTH")
                                MainForm.TakeFocus()
                            End If
                        ElseIf label = My.Resources.strJointType Then
                            MainForm.TakeFocus()
                            If frmJointEditor.Visible Then
                                frmJointEditor.RefreshMe()
                            Else
                                frmJointEditor.LoadOrPop(Nothing)
                            End If
                            bJointEditorShowing = True
                        ElseIf label = My.Resources.strAttachments Then
                            MainForm.TakeFocus()
                            AttachmentsPopup.LoadOrPop(iSegmentIndex)
                            bAttachmentsPopupShowing = True
                        End If
                    End If
                Else
                    ' Non-Calcium skeletons offer only a rotation gizmo, for the three rotation
                    ' offset rows, and only when the skeleton type is 1.
                    If Model_GetSkeletonType() = 1 Then

                        Dim iSegmentIndex As Integer = DirectCast(ThisDef, SegmentDef).Index
                        If label = My.Resources.strRXOffset Or label = My.Resources.strRYOffset Or label = My.Resources.strRZOffset Then
                            m_iGizmoIndex = GizmoManager_EnableGizmo(iDefType, iSegmentIndex, "ROTATION")
                            MainForm.TakeFocus()
                        End If
                    End If
                End If
            ElseIf iDefType = 2 Then
                ' VIndex is passed here, unlike the shared Index used elsewhere in this file.
                Dim iVMarkerIndex As Integer = DirectCast(ThisDef, VMarkerDef).VIndex
                If label = My.Resources.strXOffset Or label = My.Resources.strYOffset Or label = My.Resources.strZOffset Then
                    m_iGizmoIndex = GizmoManager_EnableGizmo(iDefType, iVMarkerIndex, "TRANSLATION")
                    MainForm.TakeFocus()
                End If
            ElseIf iDefType = 15 Then
                If label = My.Resources.strPositionOffset Then
                    ' TypeId 15 always uses object index 0.
                    m_iGizmoIndex = GizmoManager_EnableGizmo(iDefType, 0, "TRANSLATION")
                    MainForm.TakeFocus()
                ElseIf label = My.Resources.strRotationOffset Then
                    m_iGizmoIndex = GizmoManager_EnableGizmo(iDefType, 0, "ROTATION")
                    MainForm.TakeFocus()
                End If
            ElseIf iDefType = 21 Then
                ' Rigid-body rows open the subregion popup for that body when the Markers row is
                ' selected, instead of a gizmo.
                If label = My.Resources.strMarkers Then
                    Dim rigidBodyDef As RigidBodySectionDef = DirectCast(ThisDef, RigidBodySectionDef)
                    Dim iRigidBodyIndex As Integer = rigidBodyDef.Index
                    SubRegionDefinitionPopup.LoadOrPop(iRigidBodyIndex)
                    bSubRegionPopupShowing = True
                End If

            End If
        End If

        If Not bAttachmentsPopupShowing Then AttachmentsPopup.Hide()
        If Not bJointEditorShowing Then frmJointEditor.Hide()
        If Not bSubRegionPopupShowing Then SubRegionDefinitionPopup.Hide()

    End Sub

    Private Sub PropertyGrid1_SelectedGridItemChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.SelectedGridItemChangedEventArgs) Handles gridProperties.SelectedGridItemChanged
        RefreshGizmos()
    End Sub

    ''' <summary>
    ''' Each selected Def reloads its values from the model through GetValues before the grid
    ''' repaints, so edits made elsewhere show up. The top grid is skipped when the argument is
    ''' False.
    ''' </summary>
    Public Sub RefreshProperties(Optional ByVal bTopPropertiesToo As Boolean = True)

        If bTopPropertiesToo Then
            If Not IsNothing(gridMMS.SelectedObjects) Then
                For Each thisDef As Def In gridMMS.SelectedObjects
                    thisDef.GetValues()
                Next
            End If
            gridMMS.RefreshPropertyValues()
        End If

        If Not IsNothing(gridProperties.SelectedObjects) Then
            For Each thisDef As Def In gridProperties.SelectedObjects
                thisDef.GetValues()
            Next
        End If

        gridProperties.Refresh()
    End Sub

    Public Function Image_MouseDown(ByVal e As MouseEventInfo) As Boolean
        Try


            ' A visible attachments or subregion popup takes the click first.
            If AttachmentsPopup.Visible Then
                Return AttachmentsPopup.Image_MouseDown(e)
            ElseIf SubRegionDefinitionPopup.Visible Then
                Return SubRegionDefinitionPopup.Image_MouseDown(e)
            Else
                Dim thisGridItem As GridItem = gridProperties.SelectedGridItem
                If thisGridItem Is Nothing OrElse thisGridItem.PropertyDescriptor Is Nothing Then Return False

                Dim PD As PropertyDescriptor = thisGridItem.PropertyDescriptor
                Dim PDPropertyType As System.Type = PD.PropertyType

                ' Otherwise a click fills the selected property only when it is writable and typed
                ' MarkerBaseDef. The nearest marker or virtual marker is picked and assigned to
                ' every selected object.
                If Not PD.IsReadOnly AndAlso _
                       PDPropertyType Is GetType(MarkerBaseDef) Then
                    Dim MarkerStatus(10) As Integer
                    Dim Ind As Integer
                    For Ind = 0 To 10
                        MarkerStatus(Ind) = 0
                    Next
                    ' The status array has 11 entries, all 0 except entries 1 and 2, which are -1.
                    ' Only picked types 1 and 2 are accepted below.
                    MarkerStatus(1) = -1
                    MarkerStatus(2) = -1


                    Dim iTypePicked As Integer = MainDisplay_PickNearestOfThese(e.X, e.Y, MarkerStatus)
                    Dim iMarker As Integer = MainDisplay_GetSelectedIndex

                    If iTypePicked = -2 Then Return False
                    If iTypePicked <> 1 AndAlso iTypePicked <> 2 Then Return False

                    ' A picked virtual marker's index is shifted into the shared marker index
                    ' space. With 10 markers, virtual marker 3 becomes 13.
                    If iTypePicked = 2 Then
                        iMarker += Model_GetNumberOfMarkers()
                    End If


                    Dim parentObj As MarkerBaseDef = MarkerBaseDef.GetMarker(iMarker)

                    Dim childObj As Object
                    For Each childObj In gridProperties.SelectedObjects
                        PD.SetValue(childObj, parentObj)
                    Next
                    RefreshProperties()

                    Return True

                End If
            End If

        Catch ex As Exception
            ' Any exception is shown in a message box and the click counts as unhandled (False).
            MessageBox.Show("Image_MouseDown exception = " & ex.ToString)


        End Try
        Return False

    End Function

    Public Function Image_FinishRectangle() As Boolean
        ' A rectangle drag counts as handled only while the attachments popup is visible.
        If AttachmentsPopup.Visible Then
            Return True
        End If
        Return False
    End Function

    ''' <summary>
    ''' Moves the property selection to the first top-level entry. For a row inside a category, the
    ''' parent is the category, so the code steps up once more to the root and selects its first
    ''' child. Errors go to the status bar instead of being thrown.
    ''' </summary>
    Public Sub ClearPropertySelection()
        Try
            If Not IsNothing(gridProperties.SelectedGridItem) Then
                If Not IsNothing(gridProperties.SelectedGridItem.Parent) Then
                    Dim ThisParent As GridItem = gridProperties.SelectedGridItem.Parent

                    If Not TypeOf ThisParent Is System.Windows.Forms.PropertyGridInternal.IRootGridEntry Then
                        ThisParent = ThisParent.Parent
                    End If
                    gridProperties.SelectedGridItem = ThisParent.GridItems(0)
                End If
            End If
        Catch ex As Exception
            SetStatusBarText("Error clearing the treeview property selection: " & ex.Message, True)
        End Try
    End Sub

    Public Sub SetSelectedProperty(ByVal name As String)

        ' Walks up from the current row to the root, then searches the whole tree. Nothing happens
        ' when no row is selected.
        If gridProperties.SelectedGridItem Is Nothing Then Return

        'get the root parent for the property grid item
        Dim MyParentItem As GridItem = gridProperties.SelectedGridItem
        While MyParentItem.Parent IsNot Nothing
            MyParentItem = MyParentItem.Parent
        End While

        SetSelectedProperty(name, MyParentItem)
    End Sub

    ''' <summary>
    ''' Depth-first, pre-order search by label, so the first match in display order wins. The match
    ''' is case-insensitive under Option Compare Text.
    ''' </summary>
    Private Function SetSelectedProperty(ByVal name As String, ByVal ParentGridItem As GridItem) As Boolean
        If ParentGridItem Is Nothing Then Return False

        'see if the current parent grid item contains the properties we're looking for
        If ParentGridItem.Label = name Then
            'finally selected the correct item
            gridProperties.SelectedGridItem = ParentGridItem
            Return True
        End If

        'check the subitems to see if our property is further down the hierarchy
        For Each subItem As GridItem In ParentGridItem.GridItems
            If SetSelectedProperty(name, subItem) Then
                Return True
            End If
        Next

        Return False
    End Function

    ''' <summary>
    ''' Deletes the selected objects when the active grid exists and is editable, gridProperties is
    ''' enabled and something is selected. The selection is copied first because each deletion
    ''' changes the model. Items are processed in reverse, so with markers 2 and 5 selected, 5 is
    ''' deleted before 2 and index 2 stays valid. An unknown TypeId returns False partway, after
    ''' earlier items were already deleted.
    ''' </summary>
    Public Function HandleDeleteKey() As Boolean

        If IsNothing(GetSelectedGrid) Then
            Return False
        End If


        If IsNothing(gridProperties.SelectedObjects) Then
            Return False
        End If

        If Not gridProperties.Enabled Then
            Return False
        End If

        If Not GetSelectedGrid.IsEditable Then
            Return False
        End If


        Dim totalCount As Integer = gridProperties.SelectedObjects.Length
        Dim childCount As Integer

        If totalCount = 0 Then
            Return False
        End If

        Dim childObjsTemp(totalCount) As Object
        Array.Copy(gridProperties.SelectedObjects, childObjsTemp, totalCount)

        For i As Integer = totalCount - 1 To 0 Step -1 'was previously forward counting.   should be reverse counting since it is a list that loses index as something is removed
            Dim childObj As Def = TryCast(childObjsTemp(i), Def)
            Select Case childObj.TypeId

                Case 1, 16
                    childCount = Model_DeleteMarker(CType(childObj, MarkerDef).Index)
                Case 2
                    ' The shared index is converted back to a virtual-local one for the model
                    ' call.
                    childCount = Model_DeleteVMarker(CType(childObj, VMarkerDef).Index - Model_GetNumberOfMarkers())
                Case 3
                    childCount = Model_DeleteLink(CType(childObj, LinkDef).Index)
                Case 4
                    childCount = Skeleton_DeleteSegment(CType(childObj, SegmentDef).Index)
                Case 21
                    childCount = Nail_RemoveSubRegion(CType(childObj, RigidBodySectionDef).Index)
                ' Types 9, 11 and 12 are accepted without deleting anything. Types 14 and 10 clear
                ' the whole skeleton or all links.
                Case 9
                Case 14
                    DeleteSkeleton()
                Case 10
                    DeleteAllLinks()
                Case 11, 12
                Case Else
                    Return False
            End Select
        Next
        Return True
    End Function

    ''' <summary>
    ''' Restores splitter state; collapsed is stored as the inverse of Expanded. GetSplits returns
    ''' the same four values in the same form for saving.
    ''' </summary>
    Public Sub SetSplits(ByVal topCollapsed As Boolean,
                         ByVal topDistance As Integer,
                         ByVal botCollapsed As Boolean,
                         ByVal botDistance As Integer)

        splitterTop.Expanded = Not topCollapsed
        splitterTop.SplitPosition = topDistance
        splitterBottom.Expanded = Not botCollapsed
        splitterBottom.SplitPosition = botDistance

    End Sub

    Public Sub GetSplits(ByRef topCollapsed As Boolean, _
                         ByRef topDistance As Integer, _
                         ByRef botCollapsed As Boolean, _
                         ByRef botDistance As Integer)

        topDistance = splitterTop.SplitPosition
        topCollapsed = Not splitterTop.Expanded
        botDistance = splitterBottom.SplitPosition
        botCollapsed = Not splitterBottom.Expanded

    End Sub

    Private Sub btnEditProp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnEditProp.Click
        ' The prop segment editor is bound to the current main marker set before it is shown or
        ' loaded.
        PropSegmentEditor.MarkerSet = Orion_GetMainMarkerSet(CONTEXT_THIS, 0)
        PropSegmentEditor.LoadOrPop(Nothing)
    End Sub

    Private Sub btnRedoCamTrakProp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRedoCamTrakProp.Click
        ' Needs a main marker set that has CamTrak calibration. The warning names the base
        ' calibration only when the table has more than one entry.
        Dim iMarkerSet As Integer = Orion_GetMainMarkerSet(CONTEXT_THIS, 0)
        If iMarkerSet = -1 Then
            MsgBox("No MarkerSet selected", MsgBoxStyle.OkOnly, Nothing)
            Exit Sub
        End If
        If Not MMS_HasCamTrakCal() Then
            MsgBox("A CamTrak prop is not selected", MsgBoxStyle.OkOnly, Nothing)
            Exit Sub
        End If
        Dim sMsg As String = "This will recreate the selected CamTrak prop definition."
        If CamTrackCal_GetTableEntryCount() > 1 Then
            sMsg = sMsg & vbCrLf & "The base calibration will need to be redone using the CamTrak calibration wizard."
        Else
            sMsg = sMsg & vbCrLf & "The calibration will need to be redone using the CamTrak calibration wizard."
        End If
        sMsg = sMsg & vbCrLf & "Do you wish to continue?"
        Dim iResponse As MsgBoxResult = MsgBox(sMsg, MsgBoxStyle.YesNo, "Redo CamTrak Prop?")
        If iResponse = MsgBoxResult.No Then Exit Sub
        Dim sbMarkerSetName As New StringBuilder(256)
        Orion_GetMarkerSetName(CONTEXT_THIS, iMarkerSet, sbMarkerSetName)
        ' A True result from Orion_QuickProp counts as an error. The capture-changed event is
        ' raised either way, so RefreshMe rebuilds the control.
        If Orion_QuickProp(CONTEXT_THIS, 5, sbMarkerSetName.ToString()) Then
            MsgBox("Error redoing CamTrak prop. See status log for more information.", MsgBoxStyle.Critical, "Redo CamTrak Prop Error")
        End If
        coRTex.Events.RaiseOnCaptureChanged()
    End Sub

    ''' <summary>
    ''' A second handler on the same tab event. On every tab change, whatever g_bInit holds, it
    ''' drops the active gizmo so none stays tied to the previous tab.
    ''' </summary>
    Private Sub GridTabs_SelectedIndexChanged(ByVal sender As Object, ByVal e As DevComponents.DotNetBar.TabStripTabChangedEventArgs) Handles GridTabs.SelectedTabChanged
        If m_iGizmoIndex <> 0 Then
            GizmoManager_DisableGizmo(m_iGizmoIndex)
            m_iGizmoIndex = 0
        End If
    End Sub


    Public Function SelectPropFile_Dialog() As String
        '***********************************************
        ' INPUT:  NONE
        ' RETURNS: full pathname of the selected file, or Nothing if cancelled
        '***********************************************

        Dim dlgOpenFile As New OpenFileDialog()
        dlgOpenFile.Title = My.Resources.strOpenProp
        dlgOpenFile.Filter = "Prop Files (*.prop)|*.prop"
        dlgOpenFile.FilterIndex = 1
        dlgOpenFile.DefaultExt = ".prop"
        dlgOpenFile.CheckFileExists = True
        dlgOpenFile.CheckPathExists = True
        dlgOpenFile.RestoreDirectory = True
        dlgOpenFile.FileName = ""
        dlgOpenFile.InitialDirectory = CurDir()
        dlgOpenFile.Multiselect = False

        Dim iResult As DialogResult
        iResult = dlgOpenFile.ShowDialog()
        ' Only Cancel returns Nothing; any other dialog result returns the chosen path.
        If iResult = DialogResult.Cancel Then
            Return Nothing
        Else
            Return dlgOpenFile.FileName
        End If

    End Function

    Private Sub Button_ImportProp_Click(sender As Object, e As EventArgs) Handles Button_ImportProp.Click
        Dim sPropFilePath As String = SelectPropFile_Dialog()
        If sPropFilePath Is Nothing Then Exit Sub
        ' A negative result from Model_ImportProp means failure. The capture event is still raised
        ' so that the control refreshes.
        If Model_ImportProp(sPropFilePath) < 0 Then
            MsgBox("Unable to import file: " & sPropFilePath, MsgBoxStyle.OkOnly, Nothing)
        End If
        coRTex.Events.RaiseOnCaptureChanged()
    End Sub

    Private Sub CB_ShowRetarget_Click(sender As Object, e As EventArgs) Handles CB_ShowRetarget.Click
        ' After the retarget flag changes, FreezeThaw reapplies editability for the current run
        ' state.
        Retarget_SetShowRetarget(CB_ShowRetarget.Checked)
        FreezeThaw(-1)
    End Sub
End Class
