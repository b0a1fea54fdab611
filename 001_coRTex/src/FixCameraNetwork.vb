Imports System.Threading
Imports DevComponents.DotNetBar

''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
' FixCameraNetwork
''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
Partial Friend Class FixCameraNetwork
	Inherits coRTex.FixDialog
	''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
	' Constants
	''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
	Const DISABLED_BIT As Integer = 1
	Const OVERFLOW_BIT As Integer = 2
	Const FARBEHIND_BIT As Integer = 4
	Const INVALIDDATA_BIT As Integer = 8

    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    ' Constructor
    ' Set any options
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''	
    Public Sub New(Diag As LiveStreamDiagnostic)
		MyBase.New(Diag)

		'''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
		' The call to Initialize is required by the Windows Form Designer
		'''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
		InitializeComponent()
	End Sub
	
	''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
	' Need to start a new fix now that we know what has to be fixed
	''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
	Protected Overrides Sub RefreshForLoadOrPop
		' Shows the warning panel; in this mode the issues text is not used.
		MyBase.RefreshForLoadOrPop()

		' List the issues
		UpdateUI(Nothing, True, False, True, False)
	End Sub
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    ' User clicked Next, so try to fix the issue
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Protected Overrides Sub DoNext
        ' Update current issues label
        Invoke(Sub() UpdateUI(Nothing, False, False, False, False))

        ' Start a new thread to do the fixing
        Dim t As New Threading.Thread(AddressOf RepairNetwork)
        ' UpdateUI was just called with every button flag False before this thread starts;
        ' RepairNetwork passes True only in its final messages.
        t.Start()
    End Sub

	''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
	' Repair the camera network
	''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
	Private Sub RepairNetwork()
		' Can't undo the entire process
		Sleep(1000)

		' Wait for any system status change (that doesn't change to no issues)
		Dim iLastToSFrame As Integer = 0
		' Seeded with the current status. These four values are shared by every later
		' MonitorDiagnostic call in this method.
		Dim eLastStatus As LiveStreamDiagnostic.DiagnosticStatus = m_Diagnostic.Status
		Dim strLastDiagnostic As String = Nothing
		Dim iNumTimes As Integer = 0

		' We might already be fixed
		MonitorDiagnostic("Gathering Camera Network Status...", iLastToSFrame, eLastStatus, strLastDiagnostic, iNumTimes, 3000, False)

		' Update any issues
		If eLastStatus = LiveStreamDiagnostic.DiagnosticStatus.OK Then
			Invoke(Sub() UpdateUI("No issue with the camera network has been detected.", False, False, True, True))
		Else
			If eLastStatus <> LiveStreamDiagnostic.DiagnosticStatus.OK Then
				' Escalates from least to most disruptive: reconnect, then stop and restart
				' playback, then reboot. Each stage runs only while the status is still not OK.
				ReconnectCameras()
				Sleep(1000)
				MonitorDiagnostic("Gathering Camera Network Status...", iLastToSFrame, eLastStatus, strLastDiagnostic, iNumTimes, 3000, False)
				' Update any issues
                Invoke(Sub() UpdateUI(strLastDiagnostic, False, False, False, False))
            End If

            If eLastStatus <> LiveStreamDiagnostic.DiagnosticStatus.OK Then
                RestartCameras()
                Sleep(1000)
                MonitorDiagnostic("Gathering Camera Network Status...", iLastToSFrame, eLastStatus, strLastDiagnostic, iNumTimes, 3000, False)
                ' Update any issues
                Invoke(Sub() UpdateUI(strLastDiagnostic, False, False, False, False))
            End If

            If eLastStatus <> LiveStreamDiagnostic.DiagnosticStatus.OK Then
                ' Worst case, the fixed sleeps alone come to 45 s before any monitoring time: 1 s
                ' up front, 10 s for reconnect, 6 s for restart and 28 s for reboot.
                RebootCameras()
                Sleep(1000)
                MonitorDiagnostic("Gathering Camera Network Status...", iLastToSFrame, eLastStatus, strLastDiagnostic, iNumTimes, 3000, False)
                ' Update any issues
                Invoke(Sub() UpdateUI(strLastDiagnostic, False, False, False, False))
            End If


			' Update any issues
			If eLastStatus <> LiveStreamDiagnostic.DiagnosticStatus.OK Then
				Invoke(Sub() UpdateUI("The issue with the camera network could not be resolved automatically. Please check all cables for loose connections and ensure that all equipment is turned on.", False, False, True, True))
			Else
				Invoke(Sub() UpdateUI("The issue with the camera network has been resolved.", False, False, True, True))
			End If
		End If
	End Sub

	''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
	' Restart the cameras
	''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
	Private Sub RestartCameras()
		StartAnimation("Restarting Cameras...")

		' Stop playback Asychronously
		Invoke(Sub() BlockingStopPlayback())

		' Start playback
		Invoke(Sub() MainForm.ctlLiveModeDashBoard.Play_Start())
		Sleep(5000)

		StopAnimation()
	End Sub

	''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
	' Reconnect the cameras
	''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
	Private Sub ReconnectCameras()
		StartAnimation("Reconnecting Cameras...")

		' Hide the warning dialog
		Dim eQuiet As Integer = Popups_GetQuietMode()
		' Quiet mode covers the disconnect, reconnect and playback start; the previous value is
		' put back at the end rather than reset.
		Popups_SetQuietMode(1)

		' Disconnect the cameras
		Invoke(Sub() MainForm.ctlLiveModeDashBoard.Disconnect())
		Sleep(2000)

		' Reconnect the cameras
		Invoke(Sub() MainForm.ctlLiveModeDashBoard.ConnectToCameras())
		Sleep(2000)

		' Start playback
		Invoke(Sub() MainForm.ctlLiveModeDashBoard.Play_Start())
		Sleep(5000)

		' Put back the dialog toggle
		Popups_SetQuietMode(eQuiet)

		StopAnimation()
	End Sub
	''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
	' Reboot the cameras
	''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
	Private Sub RebootCameras()
		StartAnimation("Rebooting Cameras...")

		' Hide the warning dialog
		Dim eQuiet As Integer = Popups_GetQuietMode()
		' Quiet mode covers the reboot, reconnect and playback start; the previous value is put
		' back at the end rather than reset.
		Popups_SetQuietMode(1)

		' Reboot all cameras (synchronous)
		Eagle_RebootAll()
		' need to wait for the cameras to power cycle
		'	unfortunately there does not seem to be any response back from the dll after sending the reboot command
		Sleep(20000)

		' Reconnect the cameras
		Invoke(Sub() MainForm.ctlLiveModeDashBoard.ConnectToCameras())
		Sleep(2000)

		' Start playback
		Invoke(Sub() MainForm.ctlLiveModeDashBoard.Play_Start())
		Sleep(5000)

		' Put back the dialog toggle
		Popups_SetQuietMode(eQuiet)

		StopAnimation()
	End Sub

    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    ' Update the UI
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Private Sub UpdateUI(Issues As String, bWarning As Boolean, bCancel As Boolean, bNextFinish As Boolean, bFinishing As Boolean)
        ' Update what is shown
        Dim OfflineText As String = Nothing
        ' When bWarning is True, Issues is ignored. In both cases the remaining three flags go
        ' straight to UpdateButtons.
        If bWarning Then
            ' Show the warning
            UpdateWhatIsShowing(True, False, False)
        Else
            ' Update current issues label
            UpdateBody("Issues:", Issues)

            ' Something must be visible
            UpdateWhatIsShowing(False, True, False)
        End If

        ' Update the buttons to the right state
        UpdateButtons(bCancel, bNextFinish, bFinishing)
    End Sub
End Class
