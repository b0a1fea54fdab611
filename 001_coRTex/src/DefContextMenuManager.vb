''' <summary>
''' Builds and shows one shared context menu for a selection of model definitions, then carries out
''' whichever command the user clicks. The Show overloads turn their input into a Def array. The
''' main Show stores that array in m_defs along with the parent control. GetMenuItems maps the
''' shared type id to a fixed array of prebuilt items, and each item is enabled or disabled by its
''' read-only and multi-selection flags before the menu opens at the given point. Each WithEvents
''' Click handler later reads m_defs or calls the model DLL and editing tools directly, so Show must
''' run before any handler; closing the menu repaints the parent.
''' </summary>
Friend Class DefContextMenuManager

	''' <summary>
	''' A menu item carrying two availability flags that Show checks each time it opens the menu;
	''' the item itself does not enforce them.
	''' </summary>
	Private Class DefMenuItem
		Inherits ToolStripMenuItem
		''' <summary>
		''' True if the item may stay enabled when the menu is shown read-only.
		''' </summary>
		Private m_bAvailReadOnly As Boolean
		''' <summary>
		''' True if the item may stay enabled when more than one def is selected.
		''' </summary>
		Private m_bMultiItem As Boolean
		Public Sub New(ByVal name As String, ByVal availWhenReadOnly As Boolean, ByVal availForMultipleItems As Boolean)
			MyBase.New(name)

			Me.m_bAvailReadOnly = availWhenReadOnly
			Me.m_bMultiItem = availForMultipleItems
		End Sub
		ReadOnly Property IsReadOnly() As Boolean
			Get
				Return m_bAvailReadOnly
			End Get
		End Property
		ReadOnly Property IsMultiItem() As Boolean
			Get
				Return m_bMultiItem
			End Get
		End Property
	End Class

	''' <summary>
	''' Holds the selection passed to the last Show call, which click handlers read after the menu
	''' closes. With the Def() overload it is the caller's own array, and the delete handlers sort
	''' it in place.
	''' </summary>
	Private Shared m_defs As Def() = Nothing

	''' <summary>
	''' One menu is reused for every type; it is declared WithEvents so MenuHide receives its
	''' VisibleChanged event.
	''' </summary>
	Private Shared WithEvents m_menu As New ContextMenuStrip()
	''' <summary>
	''' The control the menu was last shown on, repainted by MenuHide when the menu closes.
	''' </summary>
	Private Shared m_parent As Control = Nothing

#Region "Marker Sets"

	Private Shared WithEvents m_MarkerSetInsert As New DefMenuItem("Insert", False, False)
	Private Shared m_MarkerSetItems As DefMenuItem() = {m_MarkerSetInsert}

	''' <summary>
	''' These five items also appear in m_VMarkerItems, so one instance with one Click handler
	''' serves both menus, and its Enabled state is reset on every Show.
	''' </summary>
	Private Shared WithEvents m_VMarkerSetInsert123 As New DefMenuItem("Add 1-2-3 Marker variations", False, False)
	Private Shared WithEvents m_VMarkerSetInsertEMR As New DefMenuItem("Add EMR Marker", False, False)
	Private Shared WithEvents m_VMarkerSetInsertRelativeToBone As New DefMenuItem("Add Relative to Bone", False, False)
	Private Shared WithEvents m_VMarkerSetInsertBackCalcFromBone As New DefMenuItem("Add Back-Calculated from Bone", False, False)
	Private Shared WithEvents m_VMarkerSetInsertFixed As New DefMenuItem("Add Fixed", False, False)
	Private Shared m_VMarkerSetItems As DefMenuItem() = {m_VMarkerSetInsert123, m_VMarkerSetInsertEMR, m_VMarkerSetInsertRelativeToBone, m_VMarkerSetInsertBackCalcFromBone, m_VMarkerSetInsertFixed}

#End Region

	'link set
#Region "Linkage Sets"

	Private Shared WithEvents m_LinkSetDeleteAll As New DefMenuItem("Delete All Linkages", False, False)
	Private Shared WithEvents m_LinkSetCreateLinkages As New DefMenuItem("Create Linkages for Template...", False, False)
	Private Shared WithEvents m_LinkSetSelectAll As New DefMenuItem("Select All Linkages", False, False)
	Private Shared m_LinkSetItems As DefMenuItem() = {m_LinkSetDeleteAll, m_LinkSetCreateLinkages, m_LinkSetSelectAll}

#End Region

	'skeleton
#Region "Skeleton"

	Private Shared WithEvents m_SkeletonInsert As New DefMenuItem("Insert", False, False)
	Private Shared WithEvents m_SkeletonDelete As New DefMenuItem("Delete", False, False)
	Private Shared m_SkeletonItems As DefMenuItem() = {m_SkeletonInsert, m_SkeletonDelete}

#End Region

	'subregion
#Region "Subregion"

	Private Shared WithEvents m_SubRegionInsert As New DefMenuItem("Insert", False, False)
	Private Shared WithEvents m_SubRegionDelete As New DefMenuItem("Delete", False, False)
	Private Shared m_SubRegionItems As DefMenuItem() = {m_SubRegionInsert, m_SubRegionDelete}

#End Region

	'subregion set
#Region "Subregion Set"

	Private Shared WithEvents m_SubRegionSetInsert As New DefMenuItem("Insert", False, False)
	Private Shared m_SubRegionSetItems As DefMenuItem() = {m_SubRegionSetInsert}

#End Region


	Private Shared WithEvents m_MarkerInsert As New DefMenuItem("Insert", False, False)
	''' <summary>
	''' Delete and move may act on a multi-selection, but Insert needs exactly one marker because
	''' its handler reads only the first def's index.
	''' </summary>
	Private Shared WithEvents m_MarkerDelete As New DefMenuItem("Delete", False, True)
	Private Shared WithEvents m_MarkerUp As New DefMenuItem("Move Up", False, True)
	Private Shared WithEvents m_MarkerDown As New DefMenuItem("Move Down", False, True)
	Private Shared m_MarkerItems As DefMenuItem() = {m_MarkerInsert, m_MarkerDelete, m_MarkerUp, m_MarkerDown}

	Private Shared WithEvents m_VMarkerEdit As New DefMenuItem("Edit", False, False)
	Private Shared WithEvents m_VMarkerDelete As New DefMenuItem("Delete", False, True)
	Private Shared WithEvents m_VMarkerUp As New DefMenuItem("Move Up", False, True)
	Private Shared WithEvents m_VMarkerDown As New DefMenuItem("Move Down", False, True)
	Private Shared m_VMarkerItems As DefMenuItem() = {m_VMarkerEdit, m_VMarkerDelete, m_VMarkerUp, m_VMarkerDown, m_VMarkerSetInsert123, m_VMarkerSetInsertEMR, m_VMarkerSetInsertRelativeToBone,
													  m_VMarkerSetInsertBackCalcFromBone, m_VMarkerSetInsertFixed}

	Private Shared WithEvents m_LinkDelete As New DefMenuItem("Delete", False, True)
	Private Shared m_LinkItems As DefMenuItem() = {m_LinkDelete}

	Private Shared WithEvents m_SegInsert As New DefMenuItem("Insert", False, False)
	Private Shared WithEvents m_SegDelete As New DefMenuItem("Delete", False, True)
	''' <summary>
	''' The zoom items are the only ones usable read-only; Zoom To Selected still requires a single
	''' def.
	''' </summary>
	Private Shared WithEvents m_SegZoomSel As New DefMenuItem("Zoom To Selected", True, False)
	Private Shared WithEvents m_SegZoomAll As New DefMenuItem("Zoom All", True, True)

	Private Shared m_SegItems As DefMenuItem() = {m_SegInsert, m_SegDelete, m_SegZoomSel, m_SegZoomAll}
	''' <summary>
	''' A reduced segment list used when the skeleton type is SIMM, offering only the zoom commands.
	''' </summary>
	Private Shared m_SimmSegItems As DefMenuItem() = {m_SegZoomSel, m_SegZoomAll}


	''' <summary>
	''' All members are shared, so an instance holds no state.
	''' </summary>
	Public Sub New()
	End Sub

	Public Shared Sub Show(ByVal def As Def, ByVal parent As Control, ByVal loc As Point, Optional ByVal rdOnly As Boolean = False)
		' Wraps the single def in a one-element array for the main overload.
		Dim arr As Def() = New Def(0) {def}
		Show(arr, parent, loc, rdOnly)
	End Sub

	Public Shared Sub Show(ByVal defs As ArrayList, ByVal parent As Control, ByVal loc As Point, Optional ByVal rdOnly As Boolean = False)
		' Copies into a typed array, so every list element must be a Def; the caller's list is not
		' reordered by the delete handlers.
		Dim arr As Def() = New Def(defs.Count - 1) {}
		Array.Copy(defs.ToArray(), arr, defs.Count)
		Show(arr, parent, loc, rdOnly)
	End Sub

	Public Shared Sub Show(ByVal defs As Def(), ByVal parent As Control, ByVal loc As Point, Optional ByVal rdOnly As Boolean = False)

		' Null or empty input does nothing and leaves the previous selection stored.
		If defs Is Nothing OrElse defs.Length < 1 Then
			Return
		End If

		' These are stored before the type check, so a mixed selection still replaces m_defs and
		' m_parent even though no menu opens.
		m_defs = defs
		m_parent = parent

		' Only a selection whose defs all share the first def's TypeId gets a menu; any mismatch
		' returns silently.
		Dim defType As Integer = m_defs(0).TypeId
		For Each d As Def In defs
			If d.TypeId <> defType Then
				Return
			End If
		Next d

		' Removes the previous type's items; if the lookup below returns Nothing, the menu stays
		' empty and is not shown.
		m_menu.Items.Clear()

		Dim itemArr As DefMenuItem() = GetMenuItems(defType)

		If itemArr Is Nothing Then
			Return
		End If

		For i As Integer = 0 To itemArr.Length - 1

			' An item is enabled only if the menu is writable or the item allows read-only use,
			' and the selection has one def or the item allows several. Example: Zoom To Selected
			' (True, False) with rdOnly and two defs passes the first test but fails the second,
			' so it is disabled, while Zoom All (True, True) stays enabled.
			If ((Not rdOnly) Or (itemArr(i).IsReadOnly)) AndAlso ((m_defs.Length = 1) Or (itemArr(i).IsMultiItem)) Then
				itemArr(i).Enabled = True
			Else
				itemArr(i).Enabled = False
			End If

			m_menu.Items.Add(itemArr(i))
		Next

		' loc is interpreted in the parent's client coordinates.
		m_menu.Show(parent, loc)
	End Sub

	''' <summary>
	''' VisibleChanged fires on both opening and closing; only the closing case repaints m_parent,
	''' which Show has already set.
	''' </summary>
	Private Shared Sub MenuHide(ByVal sender As Object, ByVal e As EventArgs) Handles m_menu.VisibleChanged
		If Not m_menu.Visible Then
			m_parent.Invalidate()
		End If
	End Sub

	''' <summary>
	''' Maps a def TypeId to its shared item array, or to Nothing when the type has no menu.
	''' </summary>
	Private Shared Function GetMenuItems(ByVal type As Integer) As DefMenuItem()
		Select Case type
			Case 1, 16
				Return m_MarkerItems
			Case 2
				Return m_VMarkerItems
			Case 3
				Return m_LinkItems
			' Types 5 and 6 have an empty case, so they leave the Select and reach the final
			' Return Nothing without an error report.
			Case 5, 6
			Case 4
				' The segment menu depends on the skeleton type the DLL reports at the moment the
				' menu opens.
				If EVaRT_dll_Declarations.Model_GetSkeletonType() = EVaRT_dll_Declarations.ModelSkeleton.SKELETON_SIMM Then
					Return m_SimmSegItems
				End If
				Return m_SegItems
			Case 8, 9, 13, 22
				Return Nothing
			Case 14
				Return m_SkeletonItems
			Case 10
				Return m_LinkSetItems
			Case 11, 15
				Return m_MarkerSetItems
			Case 12
				Return m_VMarkerSetItems
			Case 7
				Return Nothing
			Case 21
				Return m_SubRegionItems
			Case 24
				Return m_SubRegionSetItems
			' Unlisted types report an internal error and then fall through to Return Nothing, so
			' no menu is shown.
			Case Else
				MainForm.InternalError("DefContextManager: unsupported type: " & type)
		End Select
		Return Nothing
	End Function

#Region "Def Action Handlers"

	Private Shared Sub MarkerSetInsert_Click(ByVal sender As Object, ByVal e As EventArgs) Handles m_MarkerSetInsert.Click
		' Inserting at an index equal to the current marker count appends the new marker; any
		' nonzero result is treated as failure.
		Dim result As Integer = EVaRT_dll_Declarations.Model_InsertMarker(EVaRT_dll_Declarations.Model_GetNumberOfMarkers())
		If result <> 0 Then
			MsgBox("Marker insert failed.")
		End If
	End Sub

	Private Shared Sub VMarkerSetInsert123_Click(ByVal sender As Object, ByVal e As EventArgs) Handles m_VMarkerSetInsert123.Click
		' The set-level virtual marker commands all pass -1 and never read m_defs.
		ModelEditTools.AddVMarker(-1)
	End Sub

	Private Shared Sub VMarkerSetInsertEMR_Click(ByVal sender As Object, ByVal e As EventArgs) Handles m_VMarkerSetInsertEMR.Click
		ModelEditTools.AddVMarker_EMR(-1)
	End Sub

	Private Shared Sub VMarkerSetInsertRelativeToBone_Click(ByVal sender As Object, ByVal e As EventArgs) Handles m_VMarkerSetInsertRelativeToBone.Click
		ModelEditTools.AddVMarker_RelativeToBone(-1)
	End Sub

	Private Shared Sub VMarkerSetInsertBackCalcFromBone_Click(ByVal sender As Object, ByVal e As EventArgs) Handles m_VMarkerSetInsertBackCalcFromBone.Click
		ModelEditTools.AddVMarker_BackCalcFromBone(-1)
	End Sub


	Private Shared Sub VMarkerSetInsertFixed_Click(ByVal sender As Object, ByVal e As EventArgs) Handles m_VMarkerSetInsertFixed.Click
		ModelEditTools.AddVMarker_Fixed(-1)
	End Sub

	Private Shared Sub LinkSetDeleteAll_Click(ByVal sender As Object, ByVal e As EventArgs) Handles m_LinkSetDeleteAll.Click
		ModelEditTools.DeleteAllLinks()
	End Sub

	Private Shared Sub LinkSetCreateLinkages_Click(ByVal sender As Object, ByVal e As EventArgs) Handles m_LinkSetCreateLinkages.Click
		ModelEditTools.CreateLinkages()
	End Sub

	Private Shared Sub LinkSetSelectAllLinkages_Click(ByVal sender As Object, ByVal e As EventArgs) Handles m_LinkSetSelectAll.Click
		ModelEditTools.SelectAllLinks()
		' MainForm is told about the new selection after all links are selected.
		MainForm.SelectionChanged()
	End Sub

	Private Shared Sub SkeletonInsert_Click(ByVal sender As Object, ByVal e As EventArgs) Handles m_SkeletonInsert.Click
		' Passing the current segment count as the index appends the new segment.
		ModelEditTools.InsertSkBSegment(EVaRT_dll_Declarations.Skeleton_GetNumberOfSegments())
	End Sub

	Private Shared Sub SkeletonDelete_Click(ByVal sender As Object, ByVal e As EventArgs) Handles m_SkeletonDelete.Click
		ModelEditTools.DeleteSkeleton()
	End Sub

	Private Shared Sub SubRegionInsert_Click(ByVal sender As Object, ByVal e As EventArgs) Handles m_SubRegionInsert.Click
		' This item is enabled only for a single def, so the first def is the one clicked, and it
		' must be a RigidBodySectionDef.
		ModelEditTools.InsertSubRegion(CType(m_defs(0), RigidBodySectionDef).Index)
	End Sub

	Private Shared Sub SubRegionDelete_Click(ByVal sender As Object, ByVal e As EventArgs) Handles m_SubRegionDelete.Click
		' The comparer fixes the order in which indexes are removed. The sort rearranges m_defs,
		' which may be the caller's array.
		Array.Sort(m_defs, New IndexedDef.Comparer(True))
		Dim rsd As RigidBodySectionDef
		For Each d As Def In m_defs
			rsd = CType(d, RigidBodySectionDef)
			EVaRT_dll_Declarations.Nail_RemoveSubRegion(rsd.Index)
			' The selection flag is cleared at the same index right after the removal.
			EVaRT_dll_Declarations.SubRegion_SetSelected(rsd.Index, 0)
		Next
	End Sub

	Private Shared Sub SubRegionSetInsert_Click(ByVal sender As Object, ByVal e As EventArgs) Handles m_SubRegionSetInsert.Click
		' Appends a subregion by inserting at the current count.
		ModelEditTools.InsertSubRegion(EVaRT_dll_Declarations.Nail_GetNumberOfSubRegions())
	End Sub
	' end subregion

	Private Shared Sub MarkerInsert_Click(ByVal sender As Object, ByVal e As EventArgs) Handles m_MarkerInsert.Click
		' Inserts at the clicked marker's index; the item is enabled only for a single selection.
		Dim result As Integer = EVaRT_dll_Declarations.Model_InsertMarker(CType(m_defs(0), MarkerDef).Index)
		If result <> 0 Then
			MsgBox("Marker insert failed.")
		End If
	End Sub

	Private Shared Sub MarkerDelete_Click(ByVal sender As Object, ByVal e As EventArgs) Handles m_MarkerDelete.Click
		' Markers get the same sort before deletion as subregions, and each selection flag is
		' cleared at its index.
		Array.Sort(m_defs, New IndexedDef.Comparer(True))
		Dim md As MarkerDef
		For Each d As Def In m_defs
			md = CType(d, MarkerDef)
			EVaRT_dll_Declarations.Model_DeleteMarker(md.Index)
			EVaRT_dll_Declarations.Marker_SetSelected(md.Index, 0)
		Next
	End Sub

	Private Shared Sub MarkerUp_Click(ByVal sender As Object, ByVal e As EventArgs) Handles m_MarkerUp.Click
		' Moves act on the outline control's own selection, not on m_defs.
		MainForm.ctlCaptureOutline.MoveSelectedMarkerUp()
	End Sub

	Private Shared Sub MarkerDown_Click(ByVal sender As Object, ByVal e As EventArgs) Handles m_MarkerDown.Click
		MainForm.ctlCaptureOutline.MoveSelectedMarkerDown()
	End Sub

	Private Shared Sub VMarkerEdit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles m_VMarkerEdit.Click
		' Virtual marker types 8, 10 and 6 are not edited here; the user is pointed to the
		' Properties Editor instead.
		Dim vmType As Integer = CType(m_defs(0), VMarkerDef).Type
		If vmType = 8 Or vmType = 10 Or vmType = 6 Then
			MsgBox("For this type, just use the Properties Editor")
			Exit Sub
		End If
		ModelEditTools.EditVMarker(CType(m_defs(0), VMarkerDef).VIndex)
	End Sub

	Private Shared Sub VMarkerDelete_Click(ByVal sender As Object, ByVal e As EventArgs) Handles m_VMarkerDelete.Click
		' Deletion goes by VIndex, the same field the edit command uses, after the usual comparer
		' sort.
		Array.Sort(m_defs, New IndexedDef.Comparer(True))
		For Each d As Def In m_defs
			EVaRT_dll_Declarations.Model_DeleteVMarker(CType(d, VMarkerDef).VIndex)
		Next
	End Sub

	Private Shared Sub VMarkerUp_Click(ByVal sender As Object, ByVal e As EventArgs) Handles m_VMarkerUp.Click
		MainForm.ctlCaptureOutline.MoveSelectedVMarkerUp()
	End Sub

	Private Shared Sub VMarkerDown_Click(ByVal sender As Object, ByVal e As EventArgs) Handles m_VMarkerDown.Click
		MainForm.ctlCaptureOutline.MoveSelectedVMarkerDown()
	End Sub

	Private Shared Sub LinkDelete_Click(ByVal sender As Object, ByVal e As EventArgs) Handles m_LinkDelete.Click
		Array.Sort(m_defs, New IndexedDef.Comparer(True))
		For Each d As Def In m_defs
			EVaRT_dll_Declarations.Model_DeleteLink(CType(d, LinkDef).Index)
		Next
	End Sub

	Private Shared Sub SegInsert_Click(ByVal sender As Object, ByVal e As EventArgs) Handles m_SegInsert.Click
		' Inserts at the selected segment's index; unlike marker insert, no result is checked.
		EVaRT_dll_Declarations.Skeleton_InsertSegment(CType(m_defs(0), SegmentDef).Index)
	End Sub

	Private Shared Sub SegDelete_Click(ByVal sender As Object, ByVal e As EventArgs) Handles m_SegDelete.Click
		Array.Sort(m_defs, New IndexedDef.Comparer(True))
		For Each d As Def In m_defs
			EVaRT_dll_Declarations.Skeleton_DeleteSegment(CType(d, SegmentDef).Index)
		Next
	End Sub

	Private Shared Sub SegZoomSel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles m_SegZoomSel.Click
		' Both zoom commands act through Actions and do not read m_defs.
		Actions.Action_ZoomSelected()
	End Sub

	Private Shared Sub SegZoomAll_Click(ByVal sender As Object, ByVal e As EventArgs) Handles m_SegZoomAll.Click
		Actions.Action_ZoomAll()
	End Sub

#End Region

End Class
