Option Compare Text

''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
' FixCalibration
''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
Partial Friend Class FixCalibration
	Inherits coRTex.FixDialog

	'''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
	' The steps in this fix
	'''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
	Private Enum Steps
		''' <summary>
		''' Steps run in declaration order. DoNext dispatches on m_iNextStep and then adds one, so
		''' inserting or reordering members changes the wizard's sequence.
		''' </summary>
		PromptRefine = 0
		StartRefine
		StopRefine
		CheckRefineCalibration
		PromptLFrame
		DoLFrame
		PromptWand
		StartWand
		StopWand
		CheckFinalCalibration
	End Enum

	''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
	' Instance variables
	''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
	' The next step
	Private m_iNextStep As Integer = -1
	' The wand processing UI
	Private m_WandProcessing As New CalWiz_WandProcessing()
	' The user-friendly reason refinement failed
	Private m_RefineFail As String = Nothing

	''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
	' Parameters to be reset by the two called diagnostics
	''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
	' TRUE if need to make sure volume is empty before refining calibration
	Private m_bMaskBeforeRefine As Boolean = True
	' The message to display when prompting to refine
	Private m_RefinePrompt As String = "Get the calibration wand and press 'Next' to begin wanding the volume."
	' The instruction to display when actually wanding for refine
	Private m_RefineInstruction As String = "Wand the volume. Press 'Next' when done."

	''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
	' get/set
	''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
	' TRUE if need to make sure volume is empty before refining calibration
	Public Property MaskBeforeRefine() As Boolean
		Get
			Return m_bMaskBeforeRefine
		End Get
		Set
			m_bMaskBeforeRefine = value
		End Set
	End Property
	' The message to display when prompting to refine
	Public Property RefinePrompt() As String
		Get
			Return m_RefinePrompt
		End Get
		Set
			' Read when PromptRefine runs, so a new value must be set before the wizard reaches
			' that step.
			m_RefinePrompt = value
		End Set
	End Property
	' The instruction to display when actually wanding for refine
	Public Property RefineInstruction() As String
		Get
			Return m_RefineInstruction
		End Get
		Set
			' Read when StartRefine runs, so a new value must be set before the wizard reaches
			' that step.
			m_RefineInstruction = value
		End Set
	End Property

	'''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
	' Constructor
	'''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
	Public Sub New(Diag As LiveStreamDiagnostic)
		MyBase.New(Diag)

		'''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
		' The call to Initialize is required by the Windows Form Designer
		''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
		InitializeComponent()

		' Can't get at the ones in the UI we don't use, so hide the stop button
		m_WandProcessing.StopButton.Visible = False
		' Docked now so it fills m_ControlsPanel when StopWand adds it later.
		m_WandProcessing.Dock = DockStyle.Fill
	End Sub

	''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
	' Need to start a new fix now that we know what has to be fixed
	''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
	Protected Overrides Sub RefreshForLoadOrPop()
		' Runs on every load or pop, so the wizard always restarts at PromptRefine and drops any
		' step reached earlier.
		MyBase.RefreshForLoadOrPop()

		' Start the fix
		m_iNextStep = Steps.PromptRefine

		' Show the appropriate text
		UpdateWhatIsShowing(True, False, False)

		' Update the buttons to the right state
		UpdateButtons(True, True, False)
	End Sub
	
	''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
	' Tell the user what to do
	''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
	Protected Overrides Sub DoNext()
		' Start up a thread to do whatever needs doing
		Dim t As Threading.Thread = Nothing

		' What next?
		Select Case m_iNextStep
			' Every step runs on its own worker thread, so a step must route UI work through
			' Invoke rather than touch controls directly.
			Case Steps.PromptRefine
				t = New Threading.Thread(AddressOf PromptRefine)

			Case Steps.StartRefine
				t = New Threading.Thread(AddressOf StartRefine)

			Case Steps.StopRefine
				t = New Threading.Thread(AddressOf StopRefine)

			Case Steps.CheckRefineCalibration
				t = New Threading.Thread(AddressOf CheckRefineCalibration)

			Case Steps.PromptLFrame
				t = New Threading.Thread(AddressOf PromptLFrame)

			Case Steps.DoLFrame
				t = New Threading.Thread(AddressOf DoLFrame)

			Case Steps.PromptWand
				t = New Threading.Thread(AddressOf PromptWand)

			Case Steps.StartWand
				t = New Threading.Thread(AddressOf StartWand)

			Case Steps.StopWand
				t = New Threading.Thread(AddressOf StopWand)

			Case Steps.CheckFinalCalibration
				t = New Threading.Thread(AddressOf CheckFinalCalibration)

			' Reached once m_iNextStep passes the last step, including the 100000 value the check
			' steps set on success.
			Case Else
				' Finished with the diagnostic
				DoFinish()
				Me.Close()
		End Select

		' Increment for the next step
		m_iNextStep += 1

		' The thread starts only after the increment. A step that assigns m_iNextStep therefore
		' overrides the normal advance, and a step that calls DoNext itself continues with the
		' following step.
		If t IsNot Nothing Then
			' Do whatever is necessary for the next stop
			t.Start()
		End If
	End Sub
	''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
	' User cancelled the fix
	''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
	Protected Overrides Sub DoCancel()
		' Just show the real-time view
		Invoke(Sub() Actions.Action_3DPerspectiveDataView())

		' ABORTED
		Invoke(Sub() MainForm.LoadSystemSetup())
		' The status text is the same whichever step was cancelled.
		Invoke(Sub() MainForm.SetStatusBarText("Reloaded the System Setup because the system calibration failed.", True))
		
		MyBase.DoCancel()
	End Sub
	''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
	' User succeeded in fixing the problem
	''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
	Protected Overrides Sub DoFinish()
		MyBase.DoFinish()
		
		' Show the constraint error view
		Invoke(Sub() Actions.Action_3DPerspectiveDataView())
	End Sub

	''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
	' Prompt for refining the calibration
	''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
	Private Sub PromptRefine()
		' Tell the user instructions
		Invoke(Sub() UpdateBody(Nothing, m_RefinePrompt))

		' Something must be visible
		Invoke(Sub() UpdateWhatIsShowing(False, True, False))

		' We don't need the next or finish buttons yet
		Invoke(Sub() UpdateButtons(False, True, False))
	End Sub

	''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
	' Start collecting the data for refining the calibration
	''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
	Private Sub StartRefine()
		' Show the bead data view
		Invoke(Sub() Actions.Action_2DDataView())

		' Instruction about what to do
		Invoke(Sub() UpdateBody(Nothing, m_RefineInstruction))

		' Something must be visible
		Invoke(Sub() UpdateWhatIsShowing(False, True, False))

		' We don't need the next or finish buttons yet
		Invoke(Sub() UpdateButtons(False, True, False))

		' Starting refining
		StartAnimation("Refining Calibration...")

		' Save the current calibration so we would be ready to do a full recalibration
		Dim strSavedCal As String = g_UserFilesDir + "\System\RefineStart.cal"
		' Written before refinement is forced, so RefineStart.cal holds the calibration as it
		' stood when this step began.
		Calibration_Save(strSavedCal)

		' Force refinement
		Calibration_ActiveRefinement(-1)

		' Start collecting refining data
		Dim iStatus As Integer = CalRefine_StartCollecting("\System\Temp\CamTrak_Refine")

		' Start playback
		Invoke(Sub() MainForm.ctlLiveModeDashBoard.Play_Start())
	End Sub

	''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
	' Stop collecting the data for refining the calibration
	''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
	Private Sub StopRefine()
		' Something must be visible
		Invoke(Sub() UpdateWhatIsShowing(False, False, False))

		' We don't need the next or finish buttons just yet
		Invoke(Sub() UpdateButtons(False, False, False))

		' Stop playback Asychronously
		Dim eQuiet As Integer = Popups_GetQuietMode()
		' The previous quiet mode is put back afterwards rather than reset, so a caller that
		' already had popups quiet keeps that setting.
		Popups_SetQuietMode(1)
		Invoke(Sub() BlockingStopPlayback())
		Popups_SetQuietMode(eQuiet)

		' Back to searching for objects
		Invoke(Sub() UpdateBody(Nothing, "Refining the calibration completed. Put some objects in the volume and press 'Next' to check the calibration."))

		' Something must be visible
		Invoke(Sub() UpdateWhatIsShowing(False, True, False))

		' We don't need the Next or Finish buttons just yet
		Invoke(Sub() UpdateButtons(False, True, False))

		StopAnimation()

		' Start playback
		Invoke(Sub() MainForm.ctlLiveModeDashBoard.Play_Start())
		Sleep(500)
	End Sub

	
	''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
	' Check the refined calibration
	''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
	Private Sub CheckRefineCalibration()
		' Monitor to see if this diagnostic is fixed
		Dim iLastToSFrame As Integer = 0
		Dim eLastStatus As LiveStreamDiagnostic.DiagnosticStatus = LiveStreamDiagnostic.DiagnosticStatus.NONE
		Dim strLastDiagnostic As String = Nothing
		Dim iNumTimes As Integer = 0

		' Can't do anything
		Invoke(Sub() UpdateButtons(False, False, False))

		' Monitor for the change
		MonitorDiagnostic("Checking Calibration...", iLastToSFrame, eLastStatus, strLastDiagnostic, iNumTimes, 3000, False)

		' Only OK counts as success. On any other status, NONE included, m_iNextStep already
		' points at PromptLFrame because DoNext advanced it before this thread started. The DoNext
		' below therefore goes straight to the full calibration.
		If eLastStatus = LiveStreamDiagnostic.DiagnosticStatus.OK Then
			Invoke(Sub() UpdateBody(Nothing, "Refining the calibration succeeded"))

			' Something must be visible
			Invoke(Sub() UpdateWhatIsShowing(False, True, False))

			' We don't need the Next or Finish buttons just yet
			Invoke(Sub() UpdateButtons(False, True, True))

			' Go to the end
			m_iNextStep = 100000
		Else
			' The diagnostic failed the first time through, which means we need a greater refinement
			m_RefineFail = strLastDiagnostic

			' Don't do anything else
			Invoke(Sub() DoNext())
		End If
	End Sub
	''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
	' Prompt to put the LFrame in to let the system guess the location of the cameras
	''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
	Private Sub PromptLFrame()
		Dim Instructions As String = "A full system calibration is needed: " + vbNewLine +
			vbTab + "1) Remove all objects from the motion capture volume." + vbNewLine +
			vbTab + "2) Place the LFrame at the origin of the motion capture volume." + vbNewLine +
			vbTab + "3) Press 'Next' to begin a full system calibration."

		' Prepend the reason refinement failed if there is one
		If StrLen(m_RefineFail) > 0 Then
			Instructions = "Refining the calibration failed: " + m_RefineFail + vbNewLine + vbNewLine + Instructions
			' Cleared once shown, so a later return here after a diverged wand calibration does
			' not repeat the refinement failure.
			m_RefineFail = Nothing
		End If
		
		' Prompt for the LFrame
		Invoke(Sub() UpdateBody(Nothing, Instructions))

		' Something must be visible
		Invoke(Sub() UpdateWhatIsShowing(False, True, False))

		' Can proceed with doing fix
		Invoke(Sub() UpdateButtons(True, True, False))
	End Sub

	''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
	' Collect the data with the LFrame in place to seed the calibration
	''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
	Private Sub DoLFrame()
		' Can't do anything
		Invoke(Sub() UpdateButtons(False, False, False))

		' Can't do anything
		Invoke(Sub() UpdateWhatIsShowing(False, False, False))

		' Clear the processing data
		StartAnimation("Collecting Seed Data...")

		' Start playback so we can record
		Invoke(Sub() MainForm.ctlLiveModeDashBoard.Play_Start())
		' Playback runs for a fixed one second before being stopped, with no check of how much
		' data was captured.
		Sleep(1000)

		' Stop playback so we can calibrate
		Invoke(Sub() BlockingStopPlayback())

		' Do asynchronous task of starting to collect the wand data
		CalSeed_DoCalibration("\System\Temp\CamTrak_Seed")
		Sleep(1000)

		StopAnimation()

		' Start playback so we can record
		Invoke(Sub() MainForm.ctlLiveModeDashBoard.Play_Start())

		' Need to make sure at least two cameras can see the LFrame
		Dim iNumCams As Integer = Project_GetNumberOfCameras()
		Dim iNumVisibleByLFrame As Integer = 0
		' A camera counts as seeing the LFrame when its calibration status is above zero. For
		' example, six cameras reporting 0, 3, 0, 1, 0, 0 give a count of 2, which passes; a
		' single nonzero status fails.
		For iCam As Integer = 0 To iNumCams - 1
			' How many cameras see the LFrame?
			Dim iStatus As Integer = Camera_GetCalibrationStatus(iCam)
			If iStatus > 0 Then
				' Camera sees the LFrame
				iNumVisibleByLFrame += 1
			End If
		Next

		' On failure m_iNextStep is set back to DoLFrame, so Next reruns only the seed collection,
		' not the LFrame prompt.
		If iNumVisibleByLFrame < 2 Then
			' Inform the user
			Invoke(Sub() UpdateBody("Error", CStr(iNumVisibleByLFrame) + " cameras saw the LFrame, but calibration requires it be seen by at least 2 cameras. Reposition the LFrame and press 'Next' to try again."))

			' Something must be visible
			Invoke(Sub() UpdateWhatIsShowing(False, True, False))

			' Can proceed with doing fix
			Invoke(Sub() UpdateButtons(True, True, False))

			' Let the user try again
			m_iNextStep = Steps.DoLFrame
		Else
			' Go to the next step
			Invoke(Sub() DoNext())
		End If
	End Sub

	''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
	' Prompt for the wand with the LFrame removed
	''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
	Private Sub PromptWand()
		' Tell the user to remove the LFrame
		Invoke(Sub() UpdateBody(Nothing, "Remove the LFrame and all other objects from the motion capture volume." + vbNewLine + "Get the calibration wand and press 'Next' to begin wanding the volume."))

		' Something must be visible
		Invoke(Sub() UpdateWhatIsShowing(False, True, False))

		' Can proceed with doing fix
		Invoke(Sub() UpdateButtons(True, True, False))
	End Sub
	''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
	' Start collecting the wand data for the calibration
	''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
	Private Sub StartWand()
		' Can't do anything
		Invoke(Sub() UpdateButtons(False, True, False))

		' Wanding instructions
		Invoke(Sub() UpdateBody(Nothing, "Collecting wand data. Press 'Next' to stop."))

		' Something must be visible
		Invoke(Sub() UpdateWhatIsShowing(False, True, False))

		' Start collecting the wand data
		StartAnimation("Collecting Wand Data...")

		' overide activation to force all points active (needed for refining)
		CalWand_SetActivation(-1)

		' Start collecting the wand data
		Dim iStatus As Integer = CalWand_StartCollecting("\System\Temp\CamTrak_Wand")

		' Start playback
		Invoke(Sub() MainForm.ctlLiveModeDashBoard.Play_Start())
	End Sub
	''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
	' Stop collecting the wand data for refining the calibration and begin refining
	''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
	Private Sub StopWand()
		' Stop playback
		Invoke(Sub() BlockingStopPlayback())

		StopAnimation()

		' Start processing the wand data
		StartAnimation("Processing Wand Data...")

		' Show the progress bar
		Invoke(Sub() m_WandProcessing.RefreshMe_Layout())
		' WandIterate forwards progress only while this control is in the panel and visible, so
		' iterations that arrive before it is added are dropped.
		Invoke(Sub() m_ControlsPanel.Controls.Add(m_WandProcessing))

		' Can't do anything
		Invoke(Sub() UpdateButtons(False, False, False))

		' Something must be visible
		Invoke(Sub() UpdateWhatIsShowing(False, False, True))

		' Show the 3-D view
		Invoke(Sub() Actions.Action_3DPerspectiveDataView())

		' Start processing data asynchronously
		CalWand_StartProcessing()
	End Sub
	''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
	' Check the final calibration with real objects in the volume
	''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
	Private Sub CheckFinalCalibration()
		' Monitor to see if this diagnostic is fixed
		Dim iLastToSFrame As Integer = 0
		Dim eLastStatus As LiveStreamDiagnostic.DiagnosticStatus = LiveStreamDiagnostic.DiagnosticStatus.NONE
		Dim strLastDiagnostic As String = Nothing
		Dim iNumTimes As Integer = 0

		' Can't do anything
		Invoke(Sub() UpdateButtons(False, False, False))

		' Monitor for the change
		MonitorDiagnostic("Checking Calibration...", iLastToSFrame, eLastStatus, strLastDiagnostic, iNumTimes, 3000, False)

		' As in the refinement check, only OK counts as success.
		If eLastStatus = LiveStreamDiagnostic.DiagnosticStatus.OK Then
			' Save what happened
			Invoke(Sub() UpdateBody(Nothing, "Calibrating the system succeeded"))

			' Something must be visible
			Invoke(Sub() UpdateWhatIsShowing(False, True, False))

			' We don't need the Next or Finish buttons just yet
			Invoke(Sub() UpdateButtons(False, True, True))

			' Go to the end
			m_iNextStep = 100000
		Else
			' Let the user try again
			m_iNextStep = Steps.CheckFinalCalibration
			Invoke(Sub() UpdateBody(Nothing, "Calibrating the system failed: " + strLastDiagnostic + vbNewLine + "Press 'Next' to try again." + vbNewLine + "Press 'Cancel' to exit."))

			' Something must be visible
			Invoke(Sub() UpdateWhatIsShowing(False, True, False))

			' Can proceed with doing fix
			Invoke(Sub() UpdateButtons(True, True, False))
		End If
	End Sub

	Private Sub SelectAllCameras()
		' Select all cameras
		Dim iNumCams As Integer = Project_GetNumberOfCameras()
		For iCam As Integer = 0 To iNumCams - 1
			Camera_SetSelected(iCam, 1)
		Next
	End Sub

	Private Sub WandIterate()
		' BeginInvoke posts the progress update without blocking the thread that reported it.
		If m_WandProcessing.Visible AndAlso m_ControlsPanel.Controls.Contains(m_WandProcessing) Then
			BeginInvoke(Sub() m_WandProcessing.Iteration())
		End If
	End Sub

	''' <summary>
	''' Both outcomes end with CalWand_Completed, CalWand_Cleanup and a playback restart.
	''' </summary>
	Private Sub WandDone(Diverging As Boolean)
		' A divergence sends the wizard back to PromptLFrame, so seed data is collected again
		' before another wand pass.
		If Diverging Then
			' Redo the whole thing
			m_iNextStep = Steps.PromptLFrame

			' Don't stop before redoing
			StopAnimation()

			' Tell the user it diverged and needs to be redone
			Invoke(Sub() UpdateBody("Error:", "The calibration diverged." + vbNewLine + "Press 'Next' to try again." + vbNewLine + "Press 'Cancel' to exit."))

			' Something must be visible
			Invoke(Sub() UpdateButtons(True, True, False))

			' Reset back to progress bar and allow to do fix
			Invoke(Sub() UpdateWhatIsShowing(False, True, True))
		Else
			' Save what happened
			Invoke(Sub() UpdateBody(Nothing, "Processing the wand data has completed. Put some objects in the volume and press 'Next' to check the calibration."))

			' Can do anything
			Invoke(Sub() UpdateButtons(False, True, False))

			' Something must be visible
			Invoke(Sub() UpdateWhatIsShowing(False, True, False))
		End If

		' Call complete to set the system to use it
		CalWand_Completed()

		' Cleanup memory associated with the wand data
		CalWand_Cleanup()

		' Start playback
		Invoke(Sub() MainForm.ctlLiveModeDashBoard.Play_Start())
		Sleep(500)

		StopAnimation()
	End Sub

	''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
	' Implement any custom commands
	''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
	Public Overrides Sub Custom(ByVal WhatToDo As String, ByVal ParamArray Args() As Object)
		' Option Compare Text makes these command names match regardless of case.
		If WhatToDo = "WandIteration" Then
			WandIterate()
		ElseIf WhatToDo = "WandDone" Then
			' The first argument carries the wand result as an IntPtr, and only -1 means the
			' calibration diverged. For example, IntPtr(-1) gives Diverging = True and IntPtr(0)
			' gives False.
			WandDone(CType(Args(0), IntPtr).ToInt32() = -1)
		End If
	End Sub
End Class
