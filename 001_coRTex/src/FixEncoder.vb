' Repairs a live COM lens encoder through a short step-driven dialog. DoNext runs when the form
' becomes visible and on each Next press: step 0 shows the introduction, step 1 hides the content
' and starts RepairEncoder on a worker thread, and any later step closes the form. RepairEncoder
' saves the encoder's serial and protocol properties and finds the marker set whose encoder name
' equals the COM port. It then destroys the device, recreates it with the same properties,
' reattaches it, restarts playback and checks the result with MonitorDiagnostic, making at most
' two attempts. Every change to controls or MainForm from the worker goes through Me.Invoke.
Option Compare Text

Imports System.Text

Friend Class FixEncoder


    Inherits coRTex.FixDialog
    ''' <summary>
    ''' Index of the encoder, passed to DEV_GetDevice with the COMEncoder device type. It stays -1
    ''' until the constructor stores EncoderIndex.
    ''' </summary>
    Private m_iEncoder As Integer = -1
    ''' <summary>
    ''' Step counter read by DoNext. RefreshForLoadOrPop sets it to 0, and DoNext increments it
    ''' after every call whatever branch ran.
    ''' </summary>
    Private m_iNextStep As Integer = -1
    Public Sub New(ByVal Diag As coRTex.LiveStreamDiagnostic, ByVal EncoderIndex As Integer)
        MyBase.New(Diag)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        m_iEncoder = EncoderIndex

        m_Diagnostic = Diag

    End Sub
    Protected Overloads Overrides Sub RefreshForLoadOrPop()
        MyBase.RefreshForLoadOrPop()

        ' Starting again at 0 means a dialog that is reloaded or popped shows the introduction
        ' again rather than resuming partway through a repair.
        m_iNextStep = 0

    End Sub
    Protected Overloads Overrides Sub DoNext()

        ' The case number is the step performed on this call. Because the increment happens after
        ' the Select, the Next press that follows the introduction (step 0) runs step 1, and the
        ' press after that closes.
        Select Case m_iNextStep

            Case 0
                UpdateWhatIsShowing(True, False, False)
                UpdateButtons(True, True, False)

            Case 1
                'Update GUI
                UpdateBody(Nothing, Nothing)
                UpdateWhatIsShowing(False, False, False)
                UpdateButtons(False, False, False)

                'Start the repair
                Dim thrRebuildEncoder As New System.Threading.Thread(AddressOf RepairEncoder)
                thrRebuildEncoder.Start()


            Case Else
                UpdateButtons(False, True, True)
                Me.Close()

        End Select

        m_iNextStep += 1

    End Sub
    Private Sub RepairEncoder()
        ' Each attempt is a full destroy-and-recreate cycle. Success returns from the loop early;
        ' two failures fall through to the failure message below.
        For iAttempt As Integer = 1 To 2
            Dim sProgressPrefix As String = "Attempt " + iAttempt.ToString + " of 2..."

            Dim nIterationsDone As Integer = 0
            Dim nTestResult As LiveStreamDiagnostic.DiagnosticStatus = LiveStreamDiagnostic.DiagnosticStatus.FAIL
            Dim sNewInstructions As String = ""
            Dim nNumReferences As Integer = 0

            'Rebuild the Marker Set
            StartAnimation("Rebuilding encoder interface...")

            'Break the existing encoder that is listed in the marker set. This will allow the live stream to update it.
            Dim hEncoder As IntPtr = EVaRT_dll_Declarations.DEV_GetDevice(m_iEncoder, EVaRT_dll_Declarations.AsyncDeviceType.COMEncoder)
            Me.Invoke(Sub() m_lblProgressStatus.Text = sProgressPrefix + "Stopping data collection...")
            Sleep(1000)

            'Stop the playback
            Me.Invoke(Sub() MainForm.m_bGraphicsEnabled = False)
            ' Graphics and playback are switched off before the device is touched. They are
            ' switched back on only after the new device is enabled.
            Me.Invoke(Sub() BlockingStopPlayback())
            Me.Invoke(Sub() m_lblProgressStatus.Text = sProgressPrefix + "Obtaining interface configuration...")
            Sleep(1000)

            'Get the current properties
            Dim vstrComPort As Object = Nothing
            Dim vnBaudRate As Object = Nothing
            Dim vnParity As Object = Nothing
            Dim vnStopBits As Object = Nothing
            Dim vnProtocolType As Object = Nothing
            Dim vnZoomsPerFocus As Object = Nothing
            Dim vbBoolBoth As Object = Nothing
            Dim vnFramesToAvg As Object = Nothing

            ' Each value is held as Object, so whatever type the DLL returns is passed back
            ' unchanged to the matching DEV_SetPropertyValue call on the new device.
            EVaRT_dll_Declarations.DEV_GetPropertyValue(hEncoder, "ComPort", vstrComPort, 1)
            EVaRT_dll_Declarations.DEV_GetPropertyValue(hEncoder, "Baud", vnBaudRate, 1)
            EVaRT_dll_Declarations.DEV_GetPropertyValue(hEncoder, "Parity", vnParity, 1)
            EVaRT_dll_Declarations.DEV_GetPropertyValue(hEncoder, "StopBits", vnStopBits, 1)
            EVaRT_dll_Declarations.DEV_GetPropertyValue(hEncoder, "Protocol", vnProtocolType, 1)
            EVaRT_dll_Declarations.DEV_GetPropertyValue(hEncoder, "ZoomsPerFocus", vnZoomsPerFocus, 1)
            EVaRT_dll_Declarations.DEV_GetPropertyValue(hEncoder, "BoolBoth", vbBoolBoth, 1)
            EVaRT_dll_Declarations.DEV_GetPropertyValue(hEncoder, "FramesToAverage", vnFramesToAvg, 1)
            Me.Invoke(Sub() m_lblProgressStatus.Text = sProgressPrefix + "Unbinding interface...")
            Sleep(1000)

            'Find the MarkerSet referencing this encoder
            Dim sMarkerSetName As New StringBuilder(256)
            ' The loop below changes the main marker set in order to query each set's encoder
            ' name. The original index is saved here and restored afterwards, so the active
            ' selection ends up unchanged.
            Dim nActiveMS As Integer = EVaRT_dll_Declarations.Orion_GetMainMarkerSet(CONTEXT_THIS, 0)
            For i As Integer = 0 To EVaRT_dll_Declarations.Orion_GetNumberOfMarkerSets(CONTEXT_THIS) - 1 Step 1
                EVaRT_dll_Declarations.Orion_SetMainMarkerSet(CONTEXT_THIS, i)
                Dim sName As New StringBuilder(260)
                EVaRT_dll_Declarations.CamTrackCal_GetEncoderName(sName)

                ' Option Compare Text makes this comparison case-insensitive, so "com3" matches
                ' "COM3". If no set matches, sMarkerSetName is never filled by
                ' Orion_GetMarkerSetName.
                If sName.ToString = vstrComPort.ToString Then
                    EVaRT_dll_Declarations.Orion_GetMarkerSetName(CONTEXT_THIS, i, sMarkerSetName)
                    Exit For
                End If
            Next
            EVaRT_dll_Declarations.Orion_SetMainMarkerSet(CONTEXT_THIS, nActiveMS)

            'Destroy encoder
            Me.Invoke(Sub() m_lblProgressStatus.Text = sProgressPrefix + "Destroying interface...")
            Sleep(1000)
            EVaRT_dll_Declarations.DEV_DestroyLiveDevice(hEncoder)
            Me.Invoke(Sub() m_lblProgressStatus.Text = sProgressPrefix + "Reinitializing interface...")
            Sleep(1000)

            'Create the encoder
            hEncoder = EVaRT_dll_Declarations.DEV_CreateLiveDevice(EVaRT_dll_Declarations.AsyncDeviceType.COMEncoder, Nothing)
            EVaRT_dll_Declarations.DEV_SetPropertyValue(hEncoder, "ComPort", vstrComPort, 1)
            EVaRT_dll_Declarations.DEV_SetPropertyValue(hEncoder, "Baud", vnBaudRate, 1)
            EVaRT_dll_Declarations.DEV_SetPropertyValue(hEncoder, "Parity", vnParity, 1)
            EVaRT_dll_Declarations.DEV_SetPropertyValue(hEncoder, "StopBits", vnStopBits, 1)
            EVaRT_dll_Declarations.DEV_SetPropertyValue(hEncoder, "Protocol", vnProtocolType, 1)
            EVaRT_dll_Declarations.DEV_SetPropertyValue(hEncoder, "ZoomsPerFocus", vnZoomsPerFocus, 1)
            EVaRT_dll_Declarations.DEV_SetPropertyValue(hEncoder, "BoolBoth", vbBoolBoth, 1)
            EVaRT_dll_Declarations.DEV_SetPropertyValue(hEncoder, "FramesToAverage", vnFramesToAvg, 1)
            Me.Invoke(Sub() m_lblProgressStatus.Text = sProgressPrefix + "Rebinding interface...")
            Sleep(1000)

            'Attach to the MarkerSet
            Dim strEncoderName As New StringBuilder(260)
            EVaRT_dll_Declarations.DEV_GetName(hEncoder, strEncoderName)
            EVaRT_dll_Declarations.Encoder_AttachToMarkerSet(strEncoderName.ToString(), sMarkerSetName.ToString())

            'Start the playback
            Me.Invoke(Sub() m_lblProgressStatus.Text = sProgressPrefix + "Resuming data collection...")
            ' The device is enabled before playback restarts, so the stream starts with the
            ' rebuilt encoder already active.
            EVaRT_dll_Declarations.DEV_SetEnabled(hEncoder, 1)
            Me.Invoke(Sub() MainForm.ctlLiveModeDashBoard.Play_Start())
            Me.Invoke(Sub() MainForm.m_bGraphicsEnabled = True)
            ' Playback gets five seconds to run before the diagnostic check starts.
            Sleep(5000)

            'Just update the prompt so it doesn't look incompleted
            Me.Invoke(Sub() m_lblProgressStatus.Text = "")

            'Now run a check on the new interface
            StopAnimation()

            ' MonitorDiagnostic reports through the ByRef-style arguments. Only nTestResult
            ' decides the outcome of this attempt.
            MonitorDiagnostic("Testing new interface...", nIterationsDone, nTestResult, sNewInstructions, nNumReferences, 3000, False)

            ' Only an OK status counts as success. Any other status moves on to the second
            ' attempt, or to the failure message after the second attempt.
            If nTestResult = LiveStreamDiagnostic.DiagnosticStatus.OK Then
                Me.Invoke(Sub() m_lblProgressStatus.Text = "")
                Me.Invoke(Sub() UpdateBody(Nothing, "The issue with the lens encoder has been resolved."))
                Me.Invoke(Sub() UpdateWhatIsShowing(False, True, False))
                Me.Invoke(Sub() UpdateButtons(False, True, True))

                Return

            End If
        Next

        ' This is reached only when both attempts end without an OK status.
        Me.Invoke(Sub() UpdateBody(Nothing, "The issue with the lens encoder could not be resolved automatically. Please check all cables for loose connections and ensure that all equipment is turned on."))
        Me.Invoke(Sub() UpdateWhatIsShowing(False, True, False))
        Me.Invoke(Sub() UpdateButtons(False, True, True))


    End Sub


    ''' <summary>
    ''' Becoming visible runs DoNext, so showing the dialog performs step 0 without a button press.
    ''' Becoming hidden does nothing.
    ''' </summary>
    Private Sub FixEncoder_VisibleChanged(Sender As Object, Args As EventArgs) Handles MyBase.VisibleChanged
        If Visible = True Then

            DoNext()

        End If
    End Sub
End Class
