' Repairs one marker set in escalating stages: first resetting marker IDs, then remeasuring a
' prop, then rebuilding the prop from the markers nearest the origin. DoNext advances m_iNextStep.
' Steps 0 and 3 only show instructions, while steps 1, 2 and 4 start ResetID, RemeasureProp and
' MakeProp on worker threads. For a set that is not a prop, step 1 pushes the counter past every
' case so the next press closes the form. Each worker updates the form through Me.Invoke and
' leaves the buttons ready for the following Next or for finishing. The constructor caches whether
' the set is a prop, and RefreshForLoadOrPop makes the set the main marker set before the steps
' begin.
Imports System.Text

Friend Class FixProp


    Inherits coRTex.FixDialog
    ''' <summary>
    ''' Index of the marker set under repair. It is used by every MarkerSet_* call, and MakeProp
    ''' uses it to move the rebuilt set back into place.
    ''' </summary>
    Private m_iMarkerSet As Integer = -1
    Private m_iNextStep As Integer = 0

    ''' <summary>
    ''' Read once in the constructor. It decides whether a failed ID reset offers the remeasure and
    ''' rebuild path or ends the wizard.
    ''' </summary>
    Private m_bIsProp As Boolean

    Private m_bIsCamTrak As Boolean

    Public Sub New(ByVal Diag As LiveStreamDiagnostic, ByVal MS As Integer)
        MyBase.New(Diag)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        m_iMarkerSet = MS

        ' The DLL returns an integer, and any nonzero value is treated as True.
        m_bIsProp = (EVaRT_dll_Declarations.MarkerSet_IsProp_Context(CAP_LIVE, MS) <> 0)
        m_bIsCamTrak = (EVaRT_dll_Declarations.MarkerSet_IsCamTrak(MS) <> 0)

        m_Diagnostic = Diag

    End Sub

    '**************************************************************************
    '*** Prior to 'showing' the window
    '**************************************************************************
    Protected Overloads Overrides Sub RefreshForLoadOrPop()
        MyBase.RefreshForLoadOrPop()

        m_iNextStep = 0

        ' ResetID and RemeasureProp save with SaveMainMarkerSet on success, so the set under
        ' repair is made the main marker set here, before any step runs.
        EVaRT_dll_Declarations.Orion_SetMainMarkerSet(CAP_LIVE, m_iMarkerSet)

        UpdateButtons(False, True, False)

    End Sub


    '**************************************************************************
    '*** Doing the next step
    '**************************************************************************
    Protected Overloads Overrides Sub DoNext()

        ' Step map: 0 shows the reset instructions, 1 resets IDs, 2 remeasures, 3 shows the
        ' rebuild instructions, 4 rebuilds, and any other value closes. Each case runs on the call
        ' where m_iNextStep equals it, because the increment comes after the Select.
        Select Case m_iNextStep

            Case 0
                '*** We first try resetting the IDs
                'Update the GUI
                SetInstructions("Make sure that the object is in the volume. If so, press 'Next' to attempt repair.")
                UpdateButtons(True, True, False)

            Case 1
                'Update the GUI
                SetInstructions(Nothing)
                UpdateButtons(False, False, False)

                'Start the ID reset
                Dim thrResetMC As New System.Threading.Thread(AddressOf ResetID)
                thrResetMC.Start()

                If (m_bIsProp = False) Then
                    ' Together with the increment below, this makes the counter 100001. The next
                    ' DoNext then reaches Case Else and closes, skipping the prop-only steps 2 to
                    ' 4.
                    m_iNextStep = 100000
                End If

            Case 2
                '*** We attempt to remeasure the prop
                'Update the GUI
                SetInstructions(Nothing)
                UpdateButtons(False, False, False)

                'Start the remeasure
                Dim thrResetMC As New System.Threading.Thread(AddressOf RemeasureProp)
                thrResetMC.Start()


            ' This step is reached only after RemeasureProp has failed and Next is pressed. The
            ' prop must be placed at the origin because MakeProp chooses the markers closest to
            ' the origin.
            Case 3
                '*** We need to make a new prop
                'Update the GUI
                SetInstructions("Place prop at the origin, aligned to the global coordinate system.")
                UpdateButtons(True, True, False)


            Case 4
                'Update the GUI
                SetInstructions(Nothing)
                UpdateButtons(False, False, False)

                'Start the make prop
                Dim thrMakeProp As New System.Threading.Thread(AddressOf MakeProp)
                thrMakeProp.Start()

            Case Else
                UpdateButtons(False, True, True)
                Me.Close()

        End Select

        m_iNextStep += 1

    End Sub


    '**************************************************************************
    '*** Resetting the IDs
    '**************************************************************************
    Private Sub ResetID()

        'Get the number of markers in MS
        Dim iNumMarkers As Integer = EVaRT_dll_Declarations.MarkerSet_GetNumberOfMarkers(m_iMarkerSet)

        'Get the name of the MS
        Dim sMarkerSetName As New StringBuilder(256)
        EVaRT_dll_Declarations.MarkerSet_GetName(m_iMarkerSet, sMarkerSetName)

        'Variables indicating our status
        Dim nIterationsDone As Integer = 0

        Dim nTotalIterations As Integer = 0
        Dim nTestResult As LiveStreamDiagnostic.DiagnosticStatus = Nothing
        Dim sNewInstructions As String = Nothing


        'Start up
        For iAttempt As Integer = 1 To 2

            StartAnimation("Resetting IDs...")

            'Update the GUI
            Dim sProgressPrefix As String = "Attempt " + iAttempt.ToString + " of 2..."
            Me.Invoke(Sub() m_lblProgressStatus.Text = sProgressPrefix)
            Sleep(1000)

            EVaRT_dll_Declarations.MarkerSet_ResetIDs(sMarkerSetName.ToString)

            Sleep(1000)

            StopAnimation()

            '*** Now check that the props are tracking by monitoring the error stats
            MonitorDiagnostic("Checking Prop...", nIterationsDone, nTestResult, sNewInstructions, nTotalIterations, 3000, False)
            Me.Invoke(Sub() m_lblProgressStatus.Text = "")
            If (nTestResult = LiveStreamDiagnostic.DiagnosticStatus.OK) Then
                Exit For
            End If
        Next

        Me.Invoke(Sub() m_lblProgressStatus.Text = "")
        ' On failure, a prop gets the Next button enabled, which leads to step 2 (remeasure). Any
        ' other marker set is told to be recreated and the wizard finishes.
        If (nTestResult <> LiveStreamDiagnostic.DiagnosticStatus.OK) Then
            If (m_bIsProp = True) Then
                Me.Invoke(Sub() SetInstructions("Resetting IDs could not fix the problem. Press 'Next' to repair the prop."))
                Me.Invoke(Sub() UpdateButtons(True, True, False))
            Else
                'Update the GUI
                Me.Invoke(Sub() SetInstructions("Resetting IDs could not fix the problem. The MarkerSet may need to be recreated."))
                Me.Invoke(Sub() UpdateButtons(False, True, True))
            End If
        Else
            ' The reset IDs are saved only after the check succeeds.
            Me.Invoke(Sub() MarkerSetTools.SaveMainMarkerSet())

            'Update the GUI
            Me.Invoke(Sub() SetInstructions("Resetting IDs fixed the problem."))
            Me.Invoke(Sub() UpdateButtons(False, True, True))
        End If

        StopAnimation()

    End Sub



    '**************************************************************************
    '*** Repairing the Prop
    '**************************************************************************
    Private Sub RemeasureProp()
        Dim bIssueFixed As Boolean = False

        'Get the number of markers in MS
        Dim iNumMarkers As Integer = EVaRT_dll_Declarations.MarkerSet_GetNumberOfMarkers(m_iMarkerSet)

        'Get the name of the MS
        Dim sMarkerSetName As New StringBuilder(256)
        EVaRT_dll_Declarations.MarkerSet_GetName(m_iMarkerSet, sMarkerSetName)

        Dim nNumMarkers As Integer = EVaRT_dll_Declarations.MarkerSet_GetNumberOfMarkers(m_iMarkerSet)
        ' The original per-marker error ranges are captured once, before any relaxing. Every
        ' attempt then scales from the originals, and they can be restored exactly afterwards.
        Dim dbOrigErrorRange_set(nNumMarkers - 1) As Double

        For i As Integer = 0 To nNumMarkers - 1 Step 1
            EVaRT_dll_Declarations.MarkerSet_GetPropMarkerErrorRange(m_iMarkerSet, i, dbOrigErrorRange_set(i))
        Next

        ' Makes five attempts. Attempt 0 uses the original ranges; attempts 1 to 4 multiply them
        ' by 10, 20, 30 and 40. For example, a range of 2.0 becomes 60.0 on attempt 3.
        For iAttempt As Integer = 0 To 4 Step 1

            'Start up
            StartAnimation("Repairing Prop...")

            If (iAttempt <> 0) Then
                Dim multiplier As Integer = iAttempt * 10
                Me.Invoke(Sub() m_lblProgressStatus.Text = "Increasing allowable by " + multiplier.ToString() + "x")

                'Relax the error allowance for the remeasurement
                For i As Integer = 0 To nNumMarkers - 1 Step 1
                    EVaRT_dll_Declarations.MarkerSet_SetPropMarkerErrorRange(m_iMarkerSet, i, dbOrigErrorRange_set(i) * multiplier)
                Next

                Sleep(1000)
            End If


            ' The remeasure is bracketed by playback. Playback stops, the remeasure starts,
            ' playback runs for two seconds to collect data, then playback stops again before the
            ' remeasure ends.
            Me.Invoke(Sub() BlockingStopPlayback())
            EVaRT_dll_Declarations.MarkerSet_Prop_StartRemeasure(CAP_LIVE, m_iMarkerSet)

            'Allow time for the remeasurement to occur
            Me.Invoke(Sub() MainForm.ctlLiveModeDashBoard.Play_Start())
            Sleep(2000)

            Me.Invoke(Sub() BlockingStopPlayback())
            EVaRT_dll_Declarations.MarkerSet_Prop_StopRemeasure(CAP_LIVE, m_iMarkerSet)

            'Reset the error range
            For i As Integer = 0 To nNumMarkers - 1 Step 1
                ' The original ranges are restored after every attempt, whether or not it
                ' succeeded, so a relaxed range never stays in effect.
                EVaRT_dll_Declarations.MarkerSet_SetPropMarkerErrorRange(m_iMarkerSet, i, dbOrigErrorRange_set(i))
            Next

            Me.Invoke(Sub() MainForm.ctlLiveModeDashBoard.Play_Start())

            'Now run a check on whether the prop is tracking
            StopAnimation()

            Dim nIterationsDone As Integer = 0
            Dim nTestResult As LiveStreamDiagnostic.DiagnosticStatus
            Dim sNewInstructions As String = Nothing

            MonitorDiagnostic("Checking Prop...", nIterationsDone, nTestResult, sNewInstructions, 0, 3000, False)

            ' Only an OK status ends the loop. Otherwise the next attempt relaxes the ranges
            ' further.
            If nTestResult = LiveStreamDiagnostic.DiagnosticStatus.OK Then
                bIssueFixed = True
                Exit For

            End If

        Next

        Me.Invoke(Sub() m_lblProgressStatus.Text = "")
        If bIssueFixed = True Then
            Me.Invoke(Sub() MarkerSetTools.SaveMainMarkerSet())
            Me.Invoke(Sub() UpdateBody(Nothing, "The prop was remeasured and is now tracking."))
            Me.Invoke(Sub() UpdateWhatIsShowing(False, True, False))
            Me.Invoke(Sub() UpdateButtons(False, True, True))

        Else
            ' Pressing Next after this failure runs step 3, which leads to MakeProp.
            Me.Invoke(Sub() UpdateBody(Nothing, "Remeasuring the prop did not work. Press 'Next' to rebuild the prop." + ControlChars.NewLine + "This will require a new CamTrak calibration as well."))
            Me.Invoke(Sub() UpdateWhatIsShowing(False, True, False))
            Me.Invoke(Sub() UpdateButtons(True, True, False))
        End If

        StopAnimation()

    End Sub

    '**************************************************************************
    '*** Rebuilding the Prop
    '**************************************************************************
    Private Sub MakeProp()

        ' The set is removed and the prop is rebuilt from live markers. On success the new set is
        ' saved to the original file; on failure the original is reloaded from that file. Either
        ' way the result is moved back to the set's original index.
        Dim bIssueFixed As Boolean = False


        'Get the number of markers in MS
        Dim iNumMarkers As Integer = EVaRT_dll_Declarations.MarkerSet_GetNumberOfMarkers(m_iMarkerSet)

        'Retrieving information about the MS
        Dim sMarkerSetName As New StringBuilder(256)
        Dim sMarkerSetFilename As New StringBuilder(MAX_PATH)
        EVaRT_dll_Declarations.MarkerSet_GetName(m_iMarkerSet, sMarkerSetName)
        ' The file name is captured before Orion_RemoveMarkerSet, because it is needed both to
        ' save the new prop and to reload the original.
        EVaRT_dll_Declarations.MarkerSet_GetFilename(m_iMarkerSet, sMarkerSetFilename)
        Dim tmpFilename As String = sMarkerSetFilename.ToString

        'Stop the playback
        Me.Invoke(Sub() BlockingStopPlayback())

        'Now get rid of all internal references
        EVaRT_dll_Declarations.Orion_RemoveMarkerSet(CAP_LIVE, m_iMarkerSet)

        'Start up
        StartAnimation("Creating Prop...")

        ' Each attempt plays for two seconds to obtain fresh marker positions, then stops playback
        ' before the positions are read.
        For iAttempt As Integer = 1 To 2

            'Update the GUI
            Dim sProgressPrefix As String = "Attempt " + iAttempt.ToString + " of 2..."
            Me.Invoke(Sub() m_lblProgressStatus.Text = sProgressPrefix)

            'Start the playback
            Me.Invoke(Sub() MainForm.ctlLiveModeDashBoard.Play_Start())
            Sleep(2000)

            'Stop the playback
            Me.Invoke(Sub() BlockingStopPlayback())

            'Find the best markers
            Dim nOrigNumMarkers As Integer = EVaRT_dll_Declarations.System_GetNumberOfMarkerSlots
            ' Every marker slot is deselected, so only the markers chosen below are selected when
            ' Orion_QuickProp runs.
            For i As Integer = 0 To nOrigNumMarkers - 1 Step 1
                EVaRT_dll_Declarations.UMarker_SetSelected(i, 0)
            Next

            'Get the best form
            Dim aiIDs(iNumMarkers - 1) As Integer
            Dim adbDistances(iNumMarkers - 1) As Double
            Dim iNumMarkersFilled As Integer = 0
            Dim iFarthestIndex As Integer = -1
            Dim dbFarthestDistance As Double = 0.0

            For i As Integer = 0 To nOrigNumMarkers - 1 Step 1
                Dim afPos(2) As Single
                EVaRT_dll_Declarations.GetData_UMarker(i, afPos)

                ' Slots whose x coordinate equals this value are skipped and never considered.
                If (afPos(0) <> 9999999.0F) Then
                    Dim dbDistance As Double = Math.Sqrt(afPos(0) * afPos(0) + afPos(1) * afPos(1) + afPos(2) * afPos(2))

                    If (iNumMarkersFilled < iNumMarkers) Then
                        'Simply use this point
                        aiIDs(iNumMarkersFilled) = i
                        adbDistances(iNumMarkersFilled) = dbDistance
                        If (dbFarthestDistance < dbDistance) Then
                            iFarthestIndex = iNumMarkersFilled
                            dbFarthestDistance = dbDistance
                        End If

                        iNumMarkersFilled += 1

                    Else
                        'See if we should use it
                        If (dbDistance < dbFarthestDistance) Then
                            'Break the farthest point, then find the new farthest
                            aiIDs(iFarthestIndex) = i
                            adbDistances(iFarthestIndex) = dbDistance
                            dbFarthestDistance = adbDistances(0)
                            iFarthestIndex = 0
                            For j As Integer = 1 To iNumMarkersFilled - 1 Step 1
                                If (dbFarthestDistance < adbDistances(j)) Then
                                    dbFarthestDistance = adbDistances(j)
                                    iFarthestIndex = j
                                End If
                            Next
                        End If
                    End If
                End If
            Next

            ' If fewer usable markers than the set needs were seen, nothing is selected and no
            ' prop is made on this attempt.
            If (iNumMarkersFilled < iNumMarkers) Then
            Else
                'Select the specified markers and try again
                For i As Integer = 0 To iNumMarkers - 1 Step 1
                    EVaRT_dll_Declarations.UMarker_SetSelected(aiIDs(i), 1)
                Next

                ' A return value of 0 from Orion_QuickProp is treated as success.
                If (EVaRT_dll_Declarations.Orion_QuickProp(CAP_LIVE, 1, sMarkerSetName.ToString) = 0) Then
                    bIssueFixed = True
                    Exit For
                End If
            End If

        Next


        If bIssueFixed = True Then
            ' The new prop is taken to be the last marker set and is saved over the original file.
            EVaRT_dll_Declarations.Orion_SaveMarkerSet(CAP_LIVE, EVaRT_dll_Declarations.Orion_GetNumberOfMarkerSets(CAP_LIVE) - 1, sMarkerSetFilename.ToString)
            Me.Invoke(Sub() SetStatusBarText("Save MarkerSet", True))
            Me.Invoke(Sub() m_lblProgressStatus.Text = "")
            Me.Invoke(Sub() UpdateBody(Nothing, "Prop created"))

            Me.Invoke(Sub() UpdateWhatIsShowing(False, True, False))

        Else
            Me.Invoke(Sub() m_lblProgressStatus.Text = "")
            Me.Invoke(Sub() UpdateBody(Nothing, "Error creating prop. Reloading the original definition."))
            Me.Invoke(Sub() UpdateWhatIsShowing(False, True, False))

            ' The original definition is reloaded from its file, which also places it at the end
            ' of the list.
            EVaRT_dll_Declarations.Orion_AddMarkerSet(CAP_LIVE, sMarkerSetFilename.ToString)
        End If

        'Get the number of MarkerSets
        Dim nNumMarkersSets As Integer = EVaRT_dll_Declarations.Orion_GetNumberOfMarkerSets(CAP_LIVE)
        ' Whether the set was rebuilt or reloaded, it sits at the last index. The second argument
        ' is m_iMarkerSet − (n − 1). For example, with 5 sets and m_iMarkerSet 1 it is −3, the
        ' distance from index 4 back to index 1.
        EVaRT_dll_Declarations.Orion_MoveMarkerSet(CAP_LIVE, nNumMarkersSets - 1, m_iMarkerSet - nNumMarkersSets + 1)

        StopAnimation()

        Me.Invoke(Sub() UpdateButtons(False, True, True))

        'Start the playback
        Me.Invoke(Sub() MainForm.ctlLiveModeDashBoard.Play_Start())

    End Sub


    ''' <summary>
    ''' Becoming visible runs DoNext, so showing the dialog performs step 0 straight away.
    ''' </summary>
    Private Sub FixProp_VisibleChanged(sender As Object, e As EventArgs) Handles MyBase.VisibleChanged
        If Visible = True Then

            DoNext()

        End If

    End Sub
    '********************************************************************************************
    '*** Subroutine Name: SetInstructions
    '***
    '*** Sets the instructions for the form
    '********************************************************************************************
    Protected Sub SetInstructions(ByVal Instructions As String)
        UpdateBody("", Instructions)
        UpdateWhatIsShowing(False, True, False)
    End Sub

End Class
