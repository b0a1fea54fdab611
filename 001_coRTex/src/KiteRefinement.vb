' Runs a step-by-step wizard that collects Kite movement data, has the native library compute a
' refinement from it, and then checks the result through a live diagnostic. DoNext starts each
' step on a new background thread, picking the step from m_iNextStep and advancing the index
' before the thread starts. Step methods update the UI through Invoke. They can reset m_iNextStep
' to 0 to restart the wizard, or to 100000 so the next press finishes and closes.
' m_bClosingFromCancelOrFinish gates FormClosing, so any other close becomes a cancel prompt.
Imports System.Threading

Class KiteRefinement
    Inherits FixDialog

    Private Enum Steps
        PromptRefine
        StartRefine
        StopRefine
        ProcessRefine
        CheckRefineCalibration
    End Enum
    Public Enum KiteRefinerAction
        KITE_REFINER_NONE = 0
        KITE_REFINER_KITE_LENS = 1
        KITE_REFINER_CEILING_EXTEND = 2
    End Enum

    Public Enum KiteRefinerState
        KITE_REFINER_STATE_STOPPED = 0
        KITE_REFINER_STATE_COLLECTING = 1
        KITE_REFINER_STATE_CALCULATING = 2
    End Enum

    ''' <summary>
    ''' Camera index handed to KiteRefiner_Start; stays -1 until LoadOrPop or LoadOrPopDialog sets
    ''' it.
    ''' </summary>
    Private m_KiteCamera As Integer = -1
    ''' <summary>
    ''' Index into Steps for the next DoNext; any value outside 0 to 4, such as 100000, makes DoNext
    ''' finish and close instead.
    ''' </summary>
    Private m_iNextStep As Integer = -1
    Private m_WhatDoing As KiteRefinerAction
    ''' <summary>
    ''' True only while a finish or a completed cancel is closing the form; FormClosing lets the
    ''' close through only in that case.
    ''' </summary>
    Private m_bClosingFromCancelOrFinish As Boolean

    ''' <summary>
    ''' Sets the same state and title as LoadOrPopDialog and differs only in which base method shows
    ''' the form.
    ''' </summary>
    Public Sub LoadOrPop(ByVal Diag As LiveStreamDiagnostic, ByVal WhichKite As Integer, ByVal WhatDoing As KiteRefinerAction)
        m_Diagnostic = Diag
        m_KiteCamera = WhichKite
        m_WhatDoing = WhatDoing
        m_bClosingFromCancelOrFinish = False

        Select Case WhatDoing
            Case KiteRefinerAction.KITE_REFINER_NONE
                MyBase.Title = "NOTHING!"
            Case KiteRefinerAction.KITE_REFINER_KITE_LENS
                MyBase.Title = "Refining Kite Camera Lens"
            Case KiteRefinerAction.KITE_REFINER_CEILING_EXTEND
                MyBase.Title = "Extending Ceiling Definition"
        End Select

        MyBase.LoadOrPop(Nothing)
    End Sub

    Public Sub LoadOrPopDialog(ByVal Diag As LiveStreamDiagnostic, ByVal WhichKite As Integer, ByVal WhatDoing As KiteRefinerAction)
        m_Diagnostic = Diag
        m_KiteCamera = WhichKite
        m_WhatDoing = WhatDoing
        m_bClosingFromCancelOrFinish = False

        Select Case WhatDoing
            Case KiteRefinerAction.KITE_REFINER_NONE
                MyBase.Title = "NOTHING!"
            Case KiteRefinerAction.KITE_REFINER_KITE_LENS
                MyBase.Title = "Refining Kite Camera Lens"
            Case KiteRefinerAction.KITE_REFINER_CEILING_EXTEND
                MyBase.Title = "Extending Ceiling Definition"
        End Select

        MyBase.LoadOrPopDialog()
    End Sub

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        MyBase.HandleClosing = False
        m_bClosingFromCancelOrFinish = False
    End Sub

    Protected Overrides Sub RefreshForLoadOrPop()
        MyBase.RefreshForLoadOrPop()
        ' Each showing restarts the wizard at the first step.
        m_iNextStep = Steps.PromptRefine

        UpdateWhatIsShowing(True, False, False)
        UpdateButtons(True, True, False)
    End Sub

    ''' <summary>
    ''' With m_iNextStep at 1, this starts StartRefine on a worker thread and leaves the index at 2,
    ''' so the next press runs StopRefine.
    ''' </summary>
    Protected Overrides Sub DoNext()
        Dim refineThread As System.Threading.Thread = Nothing

        Select m_iNextStep
            Case Steps.PromptRefine
                refineThread = New System.Threading.Thread(AddressOf PromptRefine)
            Case Steps.StartRefine
                refineThread = New System.Threading.Thread(AddressOf StartRefine)
            Case Steps.StopRefine
                refineThread = New System.Threading.Thread(AddressOf StopRefine)
            Case Steps.ProcessRefine
                refineThread = New System.Threading.Thread(AddressOf ProcessRefine)
            Case Steps.CheckRefineCalibration
                refineThread = New System.Threading.Thread(AddressOf CheckRefineCalibration)
            Case Else
                DoFinish()
                Close()
        End Select
        ' The increment happens before the thread starts, so a step thread that sets m_iNextStep
        ' to 0 or 100000 always overrides it.
        m_iNextStep += 1

        If refineThread IsNot Nothing Then
            refineThread.Start()
        End If
    End Sub

    ''' <summary>
    ''' While the native refiner is still running, this only requests a cancel and disables the
    ''' buttons. ProcessRefine's polling later sees the cancel and calls FinishCancel; a refiner
    ''' that is already stopped is finished here at once.
    ''' </summary>
    Protected Overrides Sub DoCancel()
        Dim sMsg As String
        Dim iRes As MsgBoxResult

        sMsg = "Do you wish to cancel the Kite refinement that is in progress?"

        iRes = MsgBox(sMsg, MsgBoxStyle.YesNo)

        If (iRes = MsgBoxResult.Yes) Then
            'If the refinement has not already been canceled...
            If (EVaRT_dll_Declarations.KiteRefiner_IsStopped = 0) Then
                StartAnimation("Canceling")

                UpdateButtons(False, False, False)

                EVaRT_dll_Declarations.KiteRefiner_Cancel()
            Else
                FinishCancel()
            End If
        End If
    End Sub

    Protected Overrides Sub DoFinish()
        MyBase.DoFinish()
        m_bClosingFromCancelOrFinish = True
    End Sub

    ''' <summary>
    ''' Kite is disabled while the system setup reloads and enabled again afterwards. The flag is
    ''' raised only around the base cancel so FormClosing lets that one close through.
    ''' </summary>
    Private Sub FinishCancel()
        'Disable Kite so that we don't upload kite data and corrupt the currently loading calibration
        EVaRT_dll_Declarations.Kite_SetEnabled(0)

        'Reload the System Setup because we might have corrupted L/R transform of a camera
        My.Forms.MainForm.LoadSystemSetup()
        MainForm.SetStatusBarText("Reloaded the System Setup because the refinement was canceled.", True)

        'Reenable the kite
        EVaRT_dll_Declarations.Kite_SetEnabled(1)

        m_bClosingFromCancelOrFinish = True

        'Cancel was successful, so close this dialog
        MyBase.DoCancel()

        m_bClosingFromCancelOrFinish = False
    End Sub

    Private Sub PromptRefine()
        ' Step methods run on a worker thread, so every UI change is marshalled through Invoke.
        Me.Invoke(Sub() UpdateBody(Nothing, "Prepare to move the Kite around the room. Press 'Next' to begin."))
        Me.Invoke(Sub() UpdateWhatIsShowing(False, True, False))
        Me.Invoke(Sub() UpdateButtons(True, True, False))
    End Sub

    Private Sub StartRefine()
        Me.Invoke(Sub() UpdateBody(Nothing, "Move the Kite throughout the volume. Make sure it sees as much of the ceiling as possible. Press 'Next' to stop."))
        Me.Invoke(Sub() UpdateWhatIsShowing(False, True, False))
        Me.Invoke(Sub() UpdateButtons(False, True, False))

        StartAnimation("Collecting Kite Data...")

        'Save a quick calibration so we can potentially revert to it if the user cancels
        Dim sCalFile As String
        ' Snapshot of the current calibration, saved before collection starts.
        sCalFile = g_UserFilesDir + "\System\" + "RefineStart.cal"
        EVaRT_dll_Declarations.Calibration_Save(sCalFile)

        ' Collection keeps running through StopRefine, which changes only the UI; it ends when
        ' ProcessRefine calls KiteRefiner_Stop.
        EVaRT_dll_Declarations.KiteRefiner_Start(m_KiteCamera, m_WhatDoing)
    End Sub

    Private Sub StopRefine()
        StopAnimation()

        Me.Invoke(Sub() UpdateBody(Nothing, "Collected Refinement Data. Press 'Next' to process this data. This will take several minutes."))
        Me.Invoke(Sub() UpdateWhatIsShowing(False, True, False))
        Me.Invoke(Sub() UpdateButtons(True, True, False))
    End Sub

    Private Sub ProcessRefine()
        StartAnimation("Calculating Refinement...")

        Me.Invoke(Sub() UpdateBody(Nothing, "Processing the refinement data. This will take several minutes." + vbCrLf + vbCrLf + _
                    "Press 'Cancel' to exit. Canceling will take a minute to complete."))
        Me.Invoke(Sub() UpdateWhatIsShowing(False, True, False))
        Me.Invoke(Sub() UpdateButtons(True, False, False))

        ' Ends collection; the polling loop below then waits for the calculation.
        EVaRT_dll_Declarations.KiteRefiner_Stop()

        Dim State As Integer
        Dim Progress As Integer
        Dim Success As Integer
        Dim Before As DataTypes.sStats
        Dim After As DataTypes.sStats

        ' Polls every 5 seconds until State reads 0, matching KITE_REFINER_STATE_STOPPED. A
        ' non-zero return from GetStatus is treated as a failed calculation.
        Do
            If (EVaRT_dll_Declarations.KiteRefiner_GetStatus(State, Progress, Success, Before, After) <> 0) Then
                Success = 0
                Exit Do
            End If

            If (State = 0) Then
                Exit Do
            Else
                Thread.Sleep(5000)
            End If
        Loop

        StopAnimation()

        ' On success m_iNextStep is already at CheckRefineCalibration, so Next runs the automatic
        ' check.
        If (Success <> 0) Then
            Dim sBody As String
            sBody = "The Kite refinement calculation succeeded." + vbCrLf + _
                vbCrLf + _
                "    Calibration Std. Dev. Before Refinement " + Before.StdDev.ToString("F2") + vbCrLf + _
                "    Calibration Std. Dev. After Refinement " + After.StdDev.ToString("F2") + vbCrLf + _
                vbCrLf + _
                "Press 'Next' for Kite to automatically verify the tracking."

            Me.Invoke(Sub() UpdateBody(Nothing, sBody))

            Me.Invoke(Sub() UpdateButtons(False, True, False))

            Me.Invoke(Sub() UpdateWhatIsShowing(False, True, False))
        ElseIf (EVaRT_dll_Declarations.KiteRefiner_IsCanceled <> 0) Then
            ' FinishCancel closes the form, so it runs on the UI thread.
            Me.Invoke(Sub() FinishCancel())
        Else
            Me.Invoke(Sub() UpdateBody(Nothing, "The Kite refinement calculation failed. Press 'Next' to try again. " + _
                        "Press 'Cancel' to exit." + vbCrLf + vbCrLf + "Try moving the Kite around the studio for a longer period of time."))

            Me.Invoke(Sub() UpdateButtons(True, True, False))

            ' Restarts the wizard at PromptRefine.
            m_iNextStep = 0

            Me.Invoke(Sub() UpdateWhatIsShowing(False, True, False))
        End If
    End Sub

    Private Sub CheckRefineCalibration()
        'Debug case where there is no open LiveStreamDiagnostic
        If (m_Diagnostic Is Nothing) Then
            Me.Invoke(Sub() UpdateBody(Nothing, "Visually inspect the virtual alignment. If it still looks " + _
                        "bad calibrate using the ""moved on camera"" option."))

            Me.Invoke(Sub() UpdateWhatIsShowing(False, True, False))

            Me.Invoke(Sub() UpdateButtons(False, True, True))

            m_iNextStep = 100000

            Return
        End If

        Dim State As Integer = 0
        Dim DiagStatus As LiveStreamDiagnostic.DiagnosticStatus = LiveStreamDiagnostic.DiagnosticStatus.NONE
        Dim Message As String = Nothing
        Dim iCamera As Integer = 0

        Me.Invoke(Sub() UpdateButtons(False, False, False))

        ' Only an OK status counts as success; any other status, including NONE left unchanged,
        ' takes the failure branch and shows Message.
        MonitorDiagnostic("Checking Calibration...", State, DiagStatus, Message, iCamera, 3000, False)

        If (DiagStatus = LiveStreamDiagnostic.DiagnosticStatus.OK) Then
            Me.Invoke(Sub() UpdateBody(Nothing, "Refining the calibration succeeded"))

            Me.Invoke(Sub() UpdateWhatIsShowing(False, True, False))

            Me.Invoke(Sub() UpdateButtons(False, True, True))

            ' Out of range, so the next DoNext finishes and closes.
            m_iNextStep = 100000
        Else
            Me.Invoke(Sub() UpdateBody(Nothing, "Refining the calibration failed: " + vbCrLf + vbCrLf + Message + _
                    vbCrLf + vbCrLf + "Press 'Next' to try again." + vbCrLf + "Press 'Cancel' to exit."))

            Me.Invoke(Sub() UpdateWhatIsShowing(False, True, False))

            Me.Invoke(Sub() UpdateButtons(True, True, False))

            m_iNextStep = 0
        End If
    End Sub

    ''' <summary>
    ''' A close that did not come from finish or cancel is held back and routed to DoCancel.
    ''' </summary>
    Private Sub KiteRefinement_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If (Not m_bClosingFromCancelOrFinish) Then
            ' The close is held back; DoCancel closes the dialog itself once the cancel completes.
            e.Cancel = True
            DoCancel()
        End If
    End Sub
End Class
