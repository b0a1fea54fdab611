''' <summary>
''' Runs the post-processing commands and sends each one to a native Post_ routine. Each call is
''' wrapped in status-bar text, an optional wait cursor and a message box for any exception. Most
''' commands that change marker data then call PPT_UpdateDisplays, which redraws every graph and the
''' 3D view and sets Undo from the undo count. Long operations show PostStopPopup. The stop request
''' is shared between g_bPostStopIt and Post_SetStopIt through PPT_SetStopIt.
''' PPT_CalculateEverything chains virtual markers, skeleton and kinetics in that order.
''' </summary>
Module PostProcessTools
#Region "Public declarations"

	''' <summary>
	''' Interpolation mode codes passed as the first argument of Post_JoinAll: PPT_JoinLinear passes
	''' LINEAR and PPT_JoinCubic passes NONLINEAR.
	''' </summary>
	Public Const LINEAR As Integer = 0
	Public Const NONLINEAR As Integer = 1
	''' <summary>
	''' Module-wide copy of the stop request; PPT_SetStopIt writes it together with Post_SetStopIt
	''' so both sides hold the same value.
	''' </summary>
	Public g_bPostStopIt As Boolean = False

#End Region

#Region "Templates..."

	''' <summary>
	''' Runs template identification with the option held by the post-process toolstrip, then
	''' redraws and raises SelectionChanged so panels reflect the new IDs.
	''' </summary>
	Public Sub PPT_Template_ID()

		Try
			SetStatusBarText("Template ID", True)
			MainForm.Cursor = System.Windows.Forms.Cursors.WaitCursor
			Post_TemplateID(MainForm.PPToolStrip.m_TemplateID_Option)
			MainForm.Cursor = System.Windows.Forms.Cursors.Default
			PPT_UpdateDisplays()
			MainForm.SelectionChanged()
		Catch ex As Exception
			MessageBox.Show("PPT_Template_ID exception = " & ex.ToString)
		End Try

	End Sub

	''' <summary>
	''' The panel freeze, stop popup and wait cursor are all undone in Finally, so the container is
	''' thawed and the popup hidden even when Post_TemplateRectify throws.
	''' </summary>
	Public Sub PPT_TemplateRectify()

		Try

			SetStatusBarText("Template Rectify", True)
			MainForm.FreezePanelContainer()
			MainForm.Cursor = Cursors.WaitCursor
			PostStopPopup.Show(MainForm)
			Post_TemplateRectify(MainForm.PPToolStrip.m_TemplateRectify_Option)
			PPT_UpdateDisplays()
			MainForm.SelectionChanged()

		Catch ex As Exception
			MessageBox.Show("PPT_TemplateRectify exception = " & ex.ToString)
		Finally
			MainForm.ThawPanelContainer()
			PostStopPopup.Hide()
			MainForm.Cursor = System.Windows.Forms.Cursors.Default
		End Try

	End Sub


	Public Sub PPT_CreateTemplate()

		Try
			Dim iSkelType As Integer
			iSkelType = Model_GetSkeletonType()
			' -1 means no marker set is selected. SKELETON_PROP opens a different popup from all other
			' types.
			If iSkelType = -1 Then
				MsgBox("No MarkerSet Selected", MsgBoxStyle.OkOnly, Nothing)
			ElseIf iSkelType = EVaRT_dll_Declarations.ModelSkeleton.SKELETON_PROP Then
				MeasurePropPopup.LoadOrPop(Nothing)
			Else
				CreateTemplatePopup.LoadOrPop(Nothing)
			End If
		Catch ex As Exception
			MessageBox.Show("PPT_CreateTemplate exception = " & ex.ToString)
		End Try

	End Sub

#End Region

#Region "IDs..."

	''' <summary>
	''' The QuickID checkbox is set and marker 0 is selected, with SelectionChanged raised, before
	''' the popup loads, so it opens with that state; the 3D display is switched to Quick ID mode
	''' last.
	''' </summary>
	Public Sub PPT_QuickID()

		Try
			SetStatusBarText("Quick ID", True)
			IdentifyPopup.Text = "Quick ID"
			IdentifyPopup.QuickID.CheckState = CheckState.Checked
			Marker_SetAsSelected(0)
			MainForm.SelectionChanged()
			IdentifyPopup.LoadOrPop(Nothing)
			MainDisplay_QuickIDMode(1)

		Catch ex As Exception
			MessageBox.Show("PPT_QuickID exception = " & ex.ToString)
		End Try

	End Sub

	''' <summary>
	''' Acts only in post-process mode; in any other mode the call does nothing. QuickID is cleared
	''' and the popup's SelectionChanged runs before LoadOrPop, so it opens in plain Marker ID form
	''' for the current selection.
	''' </summary>
	Public Sub PPT_MarkerID()

		Try
			If g_ProgramMode = POSTPROCESSMODE Then
				SetStatusBarText("Marker ID", True)
				IdentifyPopup.Text = "Marker ID"
				IdentifyPopup.QuickID.Checked = False
				IdentifyPopup.SelectionChanged()
				IdentifyPopup.LoadOrPop(Nothing)
			End If

		Catch ex As Exception
			MessageBox.Show("PPT_MarkerID exception = " & ex.ToString)
		End Try

	End Sub

#End Region

#Region "Unnamed markers..."

	''' <summary>
	''' Besides the common redraw, the capture outline grids are updated here because they are not
	''' part of PPT_UpdateDisplays.
	''' </summary>
	Public Sub PPT_MakeUnnamed()

		Try
			SetStatusBarText("Make Unnamed", True)
			Post_MakeUnnamed()
			PPT_UpdateDisplays()
			MainForm.ctlCaptureOutline.UpdateGrids()

		Catch ex As Exception
			MessageBox.Show("PPT_MakeUnnamed exception = " & ex.ToString)
		End Try

	End Sub


	''' <summary>
	''' Same refresh as PPT_MakeUnnamed, and it also updates the timelines form even when hidden,
	''' whereas PPT_UpdateDisplays updates it only when visible.
	''' </summary>
	Public Sub PPT_RectifyUnnamed()
		Try
			SetStatusBarText("Rectify UnNamed", True)
			Post_CleanUnnamed()
			PPT_UpdateDisplays()
			MainForm.ctlCaptureOutline.UpdateGrids()
			TimeLinesForm.Update()

		Catch ex As Exception
			MessageBox.Show("PPT_RectifyUnnamed exception = " & ex.ToString)
		End Try

	End Sub

	''' <summary>
	''' Hide and unhide follow one pattern: run the Post_ call, redraw, update the outline grids,
	''' then raise SelectionChanged.
	''' </summary>
	Public Sub PPT_HideMarkers()

		Try
			SetStatusBarText("Hide Markers", True)
			Post_HideMarkers()
			PPT_UpdateDisplays()
			MainForm.ctlCaptureOutline.UpdateGrids()
			MainForm.SelectionChanged()
		Catch ex As Exception
			MessageBox.Show("PPT_HideMarkers exception = " & ex.ToString)
		End Try

	End Sub

	Public Sub PPT_UnHideMarkers()

		Try
			SetStatusBarText("UnhideMarkers", True)
			Post_UnhideMarkers()
			PPT_UpdateDisplays()
			MainForm.ctlCaptureOutline.UpdateGrids()
			MainForm.SelectionChanged()
		Catch ex As Exception
			MessageBox.Show("PPT_UnHideMarkers exception = " & ex.ToString)
		End Try

	End Sub

#End Region

#Region "Rectification Routines"

	''' <summary>
	''' Any nonzero status from Post_SmartRectify is reported as failure after the displays are
	''' redrawn. There is no Finally, so the catch path repeats the popup hide and cursor reset.
	''' </summary>
	Public Sub PPT_Rectify()

		Try
			SetStatusBarText("Rectify", True)
			PostStopPopup.Show(MainForm)
			MainForm.Cursor = Cursors.WaitCursor
			Dim iStatus As Integer = Post_SmartRectify()
			MainForm.Cursor = Cursors.Default
			PostStopPopup.Hide()
			PPT_UpdateDisplays()
			If iStatus Then MsgBox("Rectify operation failed", MsgBoxStyle.OkOnly, Nothing)
		Catch ex As Exception
			MessageBox.Show("PPT_Rectify exception = " & ex.ToString)
			PostStopPopup.Hide()
			MainForm.Cursor = Cursors.Default
		End Try

	End Sub


	Public Sub PPT_Exchange()

		Dim I As Integer
		Dim iMarkerNum1 As Integer
		Dim iMarkerNum2 As Integer
		Dim bIsUnamed1 As Integer
		Dim bIsUnamed2 As Integer
		Try
			SetStatusBarText("Exchange", True)
			Dim iMaxNumMkrs As Integer = GetMaxNumberOfMarkers()
			Dim iUnnamed As Integer
			Dim bIsSelected As Boolean
			Dim iNumSelected As Integer

			'============================================================================================================================
			' Find the markers to exchange...
			'-------------------------------
			iMarkerNum1 = -1
			' Pass 0 scans named markers with Marker_IsSelected and pass 1 scans unnamed ones with
			' UMarker_IsSelected, both up to GetMaxNumberOfMarkers. The first hit becomes marker 1
			' and every later hit overwrites marker 2, so only the count check below rejects three
			' or more selections; e.g. named 3 and unnamed 5 give marker 1 = 3 from pass 0 and
			' marker 2 = 5 from pass 1.
			For iUnnamed = 0 To 1
				For I = 0 To iMaxNumMkrs - 1
					bIsSelected = IIf(iUnnamed = 0, Marker_IsSelected(I), UMarker_IsSelected(I))
					If bIsSelected Then
						iNumSelected += 1
						If iMarkerNum1 = -1 Then ' First marker...
							iMarkerNum1 = I
							' The flag holds the result of comparing iUnnamed with 0, stored in an
							' Integer, and is handed to Post_ExchangeMarkers in that form to tell
							' which pass found the marker.
							bIsUnamed1 = iUnnamed = 0
						Else
							iMarkerNum2 = I
							bIsUnamed2 = iUnnamed = 0
						End If
					End If
				Next I
			Next iUnnamed

			'============================================================================================================================
			' If we have the necessary markers lets do it...
			'--------------------------------------------
			If iNumSelected <> 2 Then
				' Zero, one, or three or more selections all end here without any exchange.
				MsgBox("You must select two markers to exchange.", MsgBoxStyle.OkOnly, Nothing)
			Else
				' Finally do the exchange...
				Post_ExchangeMarkers(iMarkerNum1, bIsUnamed1, iMarkerNum2, bIsUnamed2)
				PPT_UpdateDisplays()
			End If

		Catch ex As Exception
			MessageBox.Show("PPT_Exchange exception = " & ex.ToString)
		End Try

	End Sub

	Public Sub PPT_RigidBodyRectify()

		Try
			SetStatusBarText("Rigid Body Rectify", True)
			Post_RectifySolidObject()
			PPT_UpdateDisplays()
			MainForm.SelectionChanged()
		Catch ex As Exception
			MessageBox.Show("PPT_RigidBodyRectify exception = " & ex.ToString)
		End Try


	End Sub

	''' <summary>
	''' Does nothing when no undo steps are available. The main marker set handle is read before
	''' Post_Undo and again after, so OnMainMarkerSetChanged is raised only when the undo switched
	''' the main marker set.
	''' </summary>
	Public Sub PPT_Undo()

		Try
			SetStatusBarText("Undo", True)
			If PostUndo_GetNumberAvailable() = 0 Then Exit Sub
			Dim iOldMainMarkerSetHandle As Integer = Orion_GetMainMarkerSet(CAP_POST, 0)
			Post_Undo()
			PPT_UpdateDisplays()
			MainForm.ctlPostProcessDashBoard.RefreshMe(False)
			If Orion_GetMainMarkerSet(CAP_POST, 0) <> iOldMainMarkerSetHandle Then Events.RaiseOnMainMarkerSetChanged()
			MainForm.SelectionChanged()

		Catch ex As Exception
			MessageBox.Show("PPT_Undo exception = " & ex.ToString)
		End Try

	End Sub

	Public Sub PPT_Options()

		' Opens the settings popup with POST and LAST_SHOWN as its two tab arguments.
		SettingsPopup.LoadOrPop(SettingsPopup.TabID.POST, SettingsPopup.TabID.LAST_SHOWN)

	End Sub


	Public Sub PPT_CutInside()

		Try
			SetStatusBarText("Cut Inside", True)
			Post_CutInside()
			PPT_UpdateDisplays()
		Catch ex As Exception
			MessageBox.Show("PPT_CutInside exception = " & ex.ToString)
		End Try

	End Sub


#End Region

#Region "Joins..."

	''' <summary>
	''' Copy only calls Post_Copy and redraws nothing; Paste, which changes data, redraws
	''' afterwards.
	''' </summary>
	Public Sub PPT_Copy()

		Try
			SetStatusBarText("Copy", True)
			Post_Copy()
		Catch ex As Exception
			MessageBox.Show("PPT_Copy exception = " & ex.ToString)
		End Try

	End Sub

	Public Sub PPT_Paste()

		Try
			SetStatusBarText("Paste", True)
			Post_Paste()
			PPT_UpdateDisplays()
		Catch ex As Exception
			MessageBox.Show("PPT_Paste exception = " & ex.ToString)
		End Try

	End Sub

	Public Sub PPT_JoinCubic()

		Try
			SetStatusBarText("Join Cubic", True)
			' Both join commands pass 0 as the second argument and differ only in the mode
			' constant.
			Post_JoinAll(NONLINEAR, 0)
			PPT_UpdateDisplays()
		Catch ex As Exception
			MessageBox.Show("PPT_JoinCubic exception = " & ex.ToString)
		End Try

	End Sub

	Public Sub PPT_JoinLinear()

		Try
			SetStatusBarText("Join Linear", True)
			Post_JoinAll(LINEAR, 0)
			PPT_UpdateDisplays()
		Catch ex As Exception
			MessageBox.Show("PPT_JoinLinear exception = " & ex.ToString)
		End Try

	End Sub

	Public Sub PPT_JoinVirtual()

		Try
			' Exits when the model has no markers. If the snap-to-virtual-marker form is already
			' showing, its join button handler is run directly with MainForm as sender, so the
			' command performs the join; otherwise it only opens the form.
			If Model_GetNumberOfMarkers() = 0 Then Exit Sub
			If SnapToVMform.Visible Then
				SetStatusBarText("JoinVirtual", True)
				SnapToVMform.Button_JoinVM_Click(MainForm, New EventArgs())
			Else
				SetStatusBarText("JoinVirtual...", True)
				SnapToVMform.LoadOrPop(Nothing)
			End If
		Catch ex As Exception
			MessageBox.Show("PPT_JoinVirtual exception = " & ex.ToString)
		End Try

	End Sub

	Public Sub PPT_RBJoin()

		Try
			SetStatusBarText("RB Join", True)
			Post_JoinRigidBody()
			PPT_UpdateDisplays()
		Catch ex As Exception
			MessageBox.Show("PPT_RBJoin exception = " & ex.ToString)
		End Try

	End Sub

#End Region

#Region "Filter..."

	Public Sub PPT_Smooth()

		Try
			' The status text names the filter, and for Butterworth includes SmoothFreq, e.g. 6
			' gives "Butterworth frequency = 6". Any other FilterType leaves the status bar
			' unchanged, yet Post_FilterAll still runs with that type and frequency.
			Select Case PostSettings.FilterType
				Case PostSettings.FilterTypes.BUTTERWORTH
					SetStatusBarText("Smooth (Butterworth frequency = " & PostSettings.SmoothFreq & ")", True)
				Case PostSettings.FilterTypes.THREE_POINT
					SetStatusBarText("Smooth (Three point)", True)
				Case PostSettings.FilterTypes.FIVE_POINT
					SetStatusBarText("Smooth (Five point)", True)
			End Select

			MainForm.Cursor = Cursors.WaitCursor
			Post_FilterAll(PostSettings.FilterType, PostSettings.SmoothFreq)
			MainForm.Cursor = Cursors.Default
			PPT_UpdateDisplays()
		Catch ex As Exception
			MessageBox.Show("PPT_Smooth exception = " & ex.ToString)
		End Try

	End Sub

#End Region

#Region "Recalculation Routines"

	''' <summary>
	''' bMainMarkerSetOnly defaults to 1; PPT_CalculateEverything passes 0. The 3D popup's virtual
	''' marker checkbox is ticked before the calculation runs.
	''' </summary>
	Public Sub PPT_CalculateVirtualMarkers(Optional ByVal bMainMarkerSetOnly As Integer = 1)
		Try
			SetStatusBarText("Calculate Virtual Markers", True)
			frm3DPopup.CheckVirtualMarkers.Checked = True
			Post_CalculateVMarkers(bMainMarkerSetOnly)
			PPT_UpdateDisplays()
		Catch ex As Exception
			MessageBox.Show("PPT_CalculateVirtualMarkers exception = " & ex.ToString)
		End Try

	End Sub

	Public Sub PPT_SetStopIt(ByVal bStopIt As Boolean)
		g_bPostStopIt = bStopIt
		Post_SetStopIt(bStopIt)
	End Sub

	''' <summary>
	''' Clears the stop flag on both sides before Post_CalcSkeleton, so a stop left set by an
	''' earlier operation is reset first. No exception handler here; a throw reaches the caller.
	''' </summary>
	Public Sub PPT_CalculateSkeleton(Optional ByVal bMainMarkerSetOnly As Integer = 1)

		SetStatusBarText("Calculate Skeleton", True)
		PPT_SetStopIt(0)
		Post_CalcSkeleton(bMainMarkerSetOnly)
		PPT_UpdateDisplays()

	End Sub

	''' <summary>
	''' No exception handler and no redraw here; PPT_CalculateEverything catches errors and redraws
	''' after calling it.
	''' </summary>
	Public Sub PPT_CalculateKinetics(Optional ByVal bMainMarkerSetOnly As Integer = 1)
		SetStatusBarText("Calculate Kinetics", True)

		Kinetics_Calculate(bMainMarkerSetOnly)

	End Sub

	''' <summary>
	''' Does nothing without track data. In presentation mode the marker set popups are made quiet
	''' for the run, and the saved state is restored after the Try, so it is restored even when a
	''' step throws and is caught.
	''' </summary>
	Public Sub PPT_CalculateEverything()

		If Not MMS_HasTracksData() Then Exit Sub
		SetStatusBarText("Calculate Everything", True)
		Dim iOldMarkerSetPopupState As Integer = Popups_GetQuietMode()   ' this is to temporarily set the markerset popups to quiet mode if opening a biomechanics file

		If g_ProgramMode = PRESENTATIONMODE Then Popups_SetQuietMode(1)  ' MarkerSet popups are disabled
		Try
			MainForm.Cursor = Cursors.WaitCursor
			' Virtual markers are computed for all marker sets (argument 0) before skeleton and
			' kinetics. Those two run only when the model has a skeleton type, and False converts
			' to 0 for their Integer parameters.
			PPT_CalculateVirtualMarkers(0)
			If Model_GetSkeletonType() <> EVaRT_dll_Declarations.ModelSkeleton.SKELETON_NONE Then
				PPT_CalculateSkeleton(False)
				PPT_CalculateKinetics(False)
			End If
			' Marks the displayed data invalid before the full redraw with arguments 0, 0.
			bDisplayedDataInvalid = True
			MainForm.RedrawGraphics(0, 0)
			MainForm.Cursor = Cursors.Default

		Catch ex As Exception
			MainForm.Cursor = Cursors.Default
			MessageBox.Show("PPT_CalculateEverything exception = " & ex.ToString)
		End Try

		If g_ProgramMode = PRESENTATIONMODE Then Popups_SetQuietMode(iOldMarkerSetPopupState)
	End Sub

	'================================================================================================================================
	' Search...
	'----------

	Public Sub PPT_SearchForNext()
		' Direction 1 searches forward and -1 backward through PPT_Search.
		PPT_Search(1)
	End Sub

	Public Sub PPT_SearchForPrevious()
		PPT_Search(-1)
	End Sub

	Public Sub PPT_Search(ByVal iDir As Integer)

		Dim I As Integer
		Dim iFrameNum As Integer
		Try
			SetStatusBarText("Search", True)

			'============================================================================================================================
			' Build up iWhatToSearchFor value by adding together appropriate values...
			'--------------------------------------------
			Dim iWhatToSearchFor As Integer = 0
			' Adds the value of each enabled search type into one request, e.g. gaps and spikes
			' together give GAP + SPIKE; with none enabled the request is 0.
			If PostSettings.SearchForGaps Then iWhatToSearchFor += PostSettings.SearchTypes.GAP
			If PostSettings.SearchForSpikes Then iWhatToSearchFor += PostSettings.SearchTypes.SPIKE
			If PostSettings.SearchForBigAccel Then iWhatToSearchFor += PostSettings.SearchTypes.BIG_ACCEL

			'============================================================================================================================
			' Let's do the search...
			'-----------------------
			I = Post_Search(iWhatToSearchFor, PostSettings.SearchAllMarkers, -1, iDir)
			' A result of 0 also leaves the dashboard and displays untouched.
			If I = 0 Then Exit Sub ' where to search 1 = 3D display, 2 = graphs, 3 = capture window
			MainForm.ctlPostProcessDashBoard.ManageSelectedFrames()

			' Only a 3D display result can re-center. Going forward, when the found frame is above
			' the low lock (0 when the lock is -1), the view steps to the previous frame and back
			' with keep-centered on, redrawing each time. Keep-centered is then turned off unless
			' the popup checkbox holds it on.
			If I = 1 Then ' 3D display
				iFrameNum = LoadedTracks_GetFrameNumber()
				If iDir = 1 Then ' searching forwards
					Dim iLowFrameLock As Integer
					If LoadedTracks_GetLowFrameLock = -1 Then ' no low lock...
						iLowFrameLock = 0
					Else
						iLowFrameLock = LoadedTracks_GetLowFrameLock
					End If
					If iFrameNum > iLowFrameLock Then ' possibly need to change frame...
						If frm3DPopup.CheckKeepCentered.Checked = True Or PostSettings.AutoCenter3D Then
							MainDisplay_KeepCentered(1)
							LoadedTracks_SetFrameNumber(iFrameNum - 1)
							MainForm.RedrawGraphics(TYPE_3D, 0)
							LoadedTracks_SetFrameNumber(iFrameNum)
							MainForm.RedrawGraphics(TYPE_3D, 0)
							If frm3DPopup.CheckKeepCentered.Checked = False Then
								MainDisplay_KeepCentered(0)
							End If
						End If
					End If
				Else ' searching backwards
					Dim iHighFrameLock As Integer
					' Int32.MaxValue marks no high lock, so the last frame is used instead; with
					' 100 frames that is 99, and a hit on frame 99 skips the step to frame 100.
					If LoadedTracks_GetHighFrameLock = System.Int32.MaxValue Then ' no high lock...
						iHighFrameLock = LoadedTracks_GetNumberOfFrames() - 1
					Else
						iHighFrameLock = LoadedTracks_GetHighFrameLock
					End If
					If iFrameNum < iHighFrameLock Then ' possibly need to change frame...
						If frm3DPopup.CheckKeepCentered.Checked = True Or PostSettings.AutoCenter3D Then
							MainDisplay_KeepCentered(1)
							LoadedTracks_SetFrameNumber(iFrameNum + 1)
							MainForm.RedrawGraphics(TYPE_3D, 0)
							LoadedTracks_SetFrameNumber(iFrameNum)
							MainForm.RedrawGraphics(TYPE_3D, 0)
							If frm3DPopup.CheckKeepCentered.Checked = False Then
								MainDisplay_KeepCentered(0)
							End If
						End If
					End If
				End If
			End If

			'============================================================================================================================
			' Finally update the necessary displays...
			'-----------------------------------------
			If PostSettings.SearchAllMarkers Then
				' When all markers were searched the whole selection is refreshed; otherwise only
				' the main display is asked to redraw.
				MainForm.SelectionChanged()
			Else
				MainDisplay_RequestRedraw(-1)
			End If


		Catch ex As Exception
			MessageBox.Show("PPT_Search exception = " & ex.ToString)
		End Try

	End Sub

#End Region

#Region "Secondary routines..."

	Public Sub PPT_DeleteU_n()

		Try
			SetStatusBarText("Delete Unnamed", True)
			MainForm.Cursor = Cursors.WaitCursor
			Post_DeleteUnnamed()
			MainForm.Cursor = Cursors.Default
			PPT_UpdateDisplays()
		Catch ex As Exception
			MessageBox.Show("PPT_DeleteU_n exception = " & ex.ToString)
		End Try

	End Sub

	Public Sub PPT_CutOutside()
		Try
			SetStatusBarText("Cut Outside", True)
			Post_CutOutside()
			PPT_UpdateDisplays()
		Catch ex As Exception
			MessageBox.Show("PPT_CutOutside exception = " & ex.ToString)
		End Try

	End Sub

	''' <summary>
	''' An unchecked box is checked first, so the value passed is CheckState as an integer: 1 for
	''' Checked or 2 for Indeterminate, never 0. This command only turns centering on.
	''' </summary>
	Public Sub PPT_MainDisplay_KeepCentered()
		If frm3DPopup.CheckKeepCentered.CheckState = CheckState.Unchecked Then frm3DPopup.CheckKeepCentered.Checked = True
		MainDisplay_KeepCentered(CInt(frm3DPopup.CheckKeepCentered.CheckState))
	End Sub

	''' <summary>
	''' Builds the smooth prompt from FilterType and SmoothFreq, e.g. Butterworth at 6 gives
	''' "Smooth: Butterworth at 6Hz", and any other type gives an empty string.
	''' </summary>
	Public Sub PPT_UpdateSmoothToolTip()

		Dim strPrompt As String
		Select Case PostSettings.FilterType
			Case PostSettings.FilterTypes.BUTTERWORTH
				strPrompt = "Smooth: Butterworth at " & PostSettings.SmoothFreq & "Hz"
			Case PostSettings.FilterTypes.THREE_POINT
				strPrompt = "Smooth: 3 Point Average"
			Case PostSettings.FilterTypes.FIVE_POINT
				strPrompt = "Smooth: 5 Point Average"
			Case Else
				strPrompt = ""
		End Select

	End Sub

	''' <summary>
	''' Passes the toolstrip's 6D join option and -1 to Post_Join_6D between freezing and thawing
	''' the panel container; only the cursor reset is in Finally.
	''' </summary>
	Public Sub PPT_PropJoin6D()
		Try
			SetStatusBarText("Prop Join 6D", True)
			MainForm.FreezePanelContainer()
			MainForm.Cursor = Cursors.WaitCursor
			Post_Join_6D(MainForm.PPToolStrip.m_PropJoin6D_Option, -1)
			PPT_UpdateDisplays()
			MainForm.ThawPanelContainer()
			MainForm.SelectionChanged()
		Catch ex As Exception
			MessageBox.Show("PPT_TemplateRectify exception = " & ex.ToString)
		Finally
			MainForm.Cursor = Cursors.Default
		End Try

	End Sub

	''' <summary>
	''' Redraws the XYZ, 3D, presentation, analysis and add graphs, each with 0 as the second
	''' argument. Undo is then enabled when PostUndo_GetNumberAvailable is nonzero (CBool of 3 is
	''' True, of 0 is False). The timelines and settings popups refresh only when visible, and the
	''' caption last.
	''' </summary>
	Public Sub PPT_UpdateDisplays()
		Try
			MainForm.RedrawGraphics(TYPE_XYZ_GRAPHS, 0)
			MainForm.RedrawGraphics(TYPE_3D, 0)
			MainForm.RedrawGraphics(TYPE_PRESENTATION_GRAPHS, 0)
			MainForm.RedrawGraphics(TYPE_ANALYSIS_GRAPHS, 0)
			MainForm.RedrawGraphics(TYPE_ADD_GRAPHS, 0)
			MainForm.PPToolStrip.UndoEnabled = CBool(PostUndo_GetNumberAvailable())
			If TimeLinesForm.Visible Then TimeLinesForm.Update()
			If SettingsPopup.Visible Then SettingsPopup.RefreshMe()
			MainForm.RefreshCaption()
		Catch ex As Exception
			MessageBox.Show("UpdateDisplays exception = " & ex.ToString)
		End Try

	End Sub

#End Region


End Module
