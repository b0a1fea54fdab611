' Puts the application into Kite mode while this live-stream control is shown, and keeps a
' diagnostics panel for Kite cameras, marker sets and COM encoders. PrepareUI turns Kite mode on,
' selects all cameras, sets the 2D view flags and restores the last main marker set; Cleanup turns
' Kite mode off again. GetCustomDiagnostics builds one entry per camera whose Kite status isn't
' -1. On each redraw message, DoWndProc rebuilds that list when the Kite count changes, then
' UpdateDiagnostics refreshes every light. Button handlers open the calibration, table, check and
' encoder dialogs, and m_KiteChecker with m_KiteCheckerCamera is shared between the check handler,
' the refresh loop and Checker_Closed.
Imports System.Text
Imports System.IO

Partial Friend Class KiteControl
    Inherits LiveStreamControl

    ''' <summary>
    ''' Bit flags combined in the value from Kite_GetStatus, where -1 instead marks a camera that
    ''' isn't a Kite. For example, 2 Or 8 Or 16 = 26 means tracking centroids with zoom and focus
    ''' both in range.
    ''' </summary>
    Public Const KITE_STATUS_SEARCHING_FOR_LANDMARK As Integer = 1 'Kite_SearchBit_ID
    Public Const KITE_STATUS_TRACKING_CENTROIDS As Integer = 2 'Kite_CentroidBit_ID
    Public Const KITE_STATUS_TRACKING_IMU As Integer = 4 'Kite_IMUBit_ID
    Public Const KITE_STATUS_ENCODER_IN_ZRANGE As Integer = 8 'Kite_ZRangeBit_ID
    Public Const KITE_STATUS_ENCODER_IN_FRANGE As Integer = 16 'Kite_FRangeBit_ID
    Public Const KITE_STATUS_TABLE_NO_ENCODER As Integer = 32

    ''' <summary>
    ''' Action codes compared with KiteRefiner_CurrentAction and passed to KiteRefiner_Start and
    ''' SetupAutoRecordCaptureName.
    ''' </summary>
    Private Const KITE_REFINER_ACTION_NONE As Integer = 0
    Private Const KITE_REFINER_ACTION_REFINE_CAL As Integer = 1
    Private Const KITE_REFINER_ACTION_EXTEND_CEILING As Integer = 2

    ''' <summary>
    ''' One entry per Kite camera, with the camera index in CallbackData; GetCustomDiagnostics
    ''' refills it, and DoWndProc compares its Count with the live Kite count to decide on a
    ''' rebuild.
    ''' </summary>
    Private m_KiteCameraDiagnostics As New List(Of LiveStreamDiagnostic)
    Private m_AdjustmentPopup As New CamTrakCalAdjustmentDialog
    Private m_Settings As New KiteControl_DiagnosticSettings
    ''' <summary>
    ''' Name of the main marker set, kept by name and resolved back to an index in PrepareUI;
    ''' Nothing when no set is selected.
    ''' </summary>
    Private m_LastMMS As String = Nothing
    ''' <summary>
    ''' Non-Nothing only while a check dialog is open. UpdateDiagnostics then hands the status of
    ''' m_KiteCheckerCamera's entry to it, and Checker_Closed resets both fields to Nothing and -1.
    ''' </summary>
    Private m_KiteChecker As CheckKite = Nothing
    Private m_KiteCheckerCamera As Integer = -1

    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        AddHandler KiteCal_Wizard.FormClosing, AddressOf HandleCalWizardClosed
    End Sub

    ''' <summary>
    ''' After the wizard closes, restores the panes and renames the matching Kite entry to the
    ''' studio camera now reported for it. Renaming is skipped when the calibrated index is no
    ''' longer a Kite.
    ''' </summary>
    Private Sub HandleCalWizardClosed(ByVal Sender As Object, ByVal Args As FormClosingEventArgs)
        RestoreLayout()

        Dim iKite As Integer = KiteCal_Wizard.KiteBeingCalibrated
        If (Kite_GetStatus(iKite) = -1) Then
            Return
        End If

        For Each aDiag As LiveStreamDiagnostic In m_KiteCameraDiagnostics
            If (CInt(aDiag.CallbackData) = iKite) Then
                ' The native call fills this 260-character buffer, and an empty result means no
                ' studio camera is calibrated.
                Dim str As New StringBuilder(260)
                Kite_GetRefVideoDevice(iKite, str)
                If (str.Length = 0) Then
                    ' no calibrated studio camera
                    aDiag.DiagnosticName = "<no calibrated studio camera>"
                Else
                    aDiag.DiagnosticName = str.ToString()
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Hides the camera view and returns the display to top/bottom panes, with 3D in pane 1 and 2D
    ''' in pane 3; used by both PrepareUI and HandleCalWizardClosed.
    ''' </summary>
    Private Sub RestoreLayout()
        CamTrackCal_SetShowCameraView(0)
        MainForm.GraphicsControl.ChangePaneConfiguration(GraphicsDisplay.PaneConfiguration.TopBottom, Nothing, 0)
        MainForm.GraphicsControl.BindPane(1, TYPE_3D, Nothing, "")
        MainForm.GraphicsControl.BindPane(3, TYPE_2D, Nothing, "")
    End Sub

    Protected Overrides Function PrepareUI() As Boolean
        ' Make sure quietmode is on and disabling Kite mode is enabled 
        ' Then restore the Live Stream layout
        Popups_SetQuietMode(1)
        ' Kite mode is switched on and the camera view hidden between quiet mode 1 and 0,
        ' mirroring the order in Cleanup.
        Kite_SetEnabled(1)
        CamTrackCal_SetShowCameraView(0)
        Popups_SetQuietMode(0)
        ' The base result is kept and returned at the end. RestoreLayout runs after the base call,
        ' so its pane setup is the one left in place.
        Dim bRet As Boolean = MyBase.PrepareUI()
        RestoreLayout()

        Dim iCamera As Integer
        ' Selects every camera; with zero cameras the loop body never runs.
        For iCamera = 0 To (Project_GetNumberOfCameras() - 1) Step 1
            Camera_SetSelected(iCamera, 1)
        Next

        ' Setup default view options
        m_LayoutManager.SetFlagValue(TYPE_2D, "ShowRawCentroids", False, "Kite")
        ' These default 2D flags are stored under the "Kite" key, with filtered and
        ' back-calculated centroids and pixel info on, and everything else off.
        m_LayoutManager.SetFlagValue(TYPE_2D, "ShowCentroids", True, "Kite")
        m_LayoutManager.SetFlagValue(TYPE_2D, "ShowBackCalcCentroids", True, "Kite")
        m_LayoutManager.SetFlagValue(TYPE_2D, "ShowNames", False, "Kite")
        m_LayoutManager.SetFlagValue(TYPE_2D, "ShowNumbers", False, "Kite")
        m_LayoutManager.SetFlagValue(TYPE_2D, "ShowVolumeFloor", False, "Kite")
        m_LayoutManager.SetFlagValue(TYPE_2D, "ShowPixelInfo", True, "Kite")
        m_LayoutManager.SetFlagValue(TYPE_2D, "ShowGreyscaleImage", False, "Kite")

        ' Resolves the main set. If the saved name is not found and three sets exist, index 0 is
        ' used. If there are no sets, -1 is passed on and m_LastMMS is cleared. Otherwise
        ' m_LastMMS is rewritten with the name actually selected.
        Dim iLastMarkerSet As Integer = -1
        If (m_LastMMS IsNot Nothing) Then
            iLastMarkerSet = Orion_FindMarkerSetIndexByName(CONTEXT_THIS, m_LastMMS)
        End If
        If (iLastMarkerSet = -1 AndAlso Orion_GetNumberOfMarkerSets(CONTEXT_THIS) > 0) Then
            iLastMarkerSet = 0
        End If
        Orion_SetMainMarkerSet(CONTEXT_THIS, iLastMarkerSet)
        If (iLastMarkerSet <> -1) Then
            Dim str As New StringBuilder(256)
            Orion_GetMarkerSetName(CONTEXT_THIS, iLastMarkerSet, str)
            m_LastMMS = str.ToString
        Else
            m_LastMMS = Nothing
        End If

        Return bRet
    End Function

    ''' <summary>
    ''' The same settings control is returned each time, refreshed first so it shows current values.
    ''' </summary>
    Protected Overrides Function CreateSettingsUI() As Control
        ' update and return settings UI
        m_Settings.RefreshMe()
        Return m_Settings
    End Function

    ''' <summary>
    ''' Asks each open dialog to close, and refuses exit if it is still visible afterwards. The
    ''' refinement dialog is not reached when the wizard stays open.
    ''' </summary>
    Public Overrides Function OkayToExitApp() As Boolean
        If KiteCal_Wizard.Visible Then
            KiteCal_Wizard.Close()
            If KiteCal_Wizard.Visible Then
                Return False
            End If
        End If

        If KiteRefinement.Visible Then
            KiteRefinement.Close()
            If KiteRefinement.Visible Then
                Return False
            End If
        End If

        Return True
    End Function

    ''' <summary>
    ''' The base cleanup runs first, then Kite mode is disabled inside quiet mode.
    ''' </summary>
    Protected Overrides Function Cleanup() As Boolean
        Dim bRet As Boolean = MyBase.Cleanup()
        ' restore EVaRT mode to not Kite
        Popups_SetQuietMode(1)
        Kite_SetEnabled(0)
        Popups_SetQuietMode(0)
        Return bRet
    End Function

    ''' <summary>
    ''' The name comes from the CAP_LIVE context, while UpdateDiagnostics later finds this entry by
    ''' name in CONTEXT_THIS. CallbackData holds the set index that the Select handler reads.
    ''' </summary>
    Protected Overrides Function CreateMarkerSetDiagnostic(ByVal iMarkerSet As Integer) As LiveStreamDiagnostic
        Dim sName As New StringBuilder(256)
        Orion_GetMarkerSetName(CAP_LIVE, iMarkerSet, sName)
        Dim aDiag As New LiveStreamDiagnostic
        aDiag.DiagnosticName = sName.ToString
        aDiag.CallbackData = iMarkerSet
        aDiag.ShowButton1 = False
        aDiag.ShowButton2 = True
        aDiag.Button2Text = "Extend..."
        AddHandler aDiag.Button2Callback, AddressOf MarkerSetDiagnostic_Extend
        aDiag.ShowButton3 = True
        aDiag.Button3Text = "Select"
        AddHandler aDiag.Button3Callback, AddressOf MarkerSetDiagnostic_SelectStudio
        Return aDiag
    End Function

    ''' <summary>
    ''' Named after the encoder's COM port, which UpdateDiagnostics uses to find the entry again;
    ''' CallbackData keeps the encoder index that the Fix handler uses.
    ''' </summary>
    Protected Overrides Function CreateEncoderDiagnostic(ByVal iEncoder As Integer) As LiveStreamDiagnostic
        Dim handle As IntPtr = DEV_GetDevice(iEncoder, AsyncDeviceType.COMEncoder)
        Dim port As Object = Nothing
        DEV_GetPropertyValue(handle, "ComPort", port, 1)

        Dim aDiag As New LiveStreamDiagnostic
        aDiag.DiagnosticName = port.ToString()
        aDiag.ShowButton1 = True
        aDiag.ShowButton2 = False
        aDiag.ShowButton3 = False
        aDiag.Button1Text = "Fix..."
        aDiag.CallbackData = iEncoder
        AddHandler aDiag.Button1Callback, AddressOf EncoderDiagnostic_FixDiagnostic
        Return aDiag
    End Function

    ''' <summary>
    ''' Clears and refills the shared field and returns that same list instance.
    ''' </summary>
    Protected Overrides Function GetCustomDiagnostics() As System.Collections.Generic.List(Of LiveStreamDiagnostic)
        m_KiteCameraDiagnostics.Clear()

        Dim iNumCams As Integer = Project_GetNumberOfCameras()
        For iCamera As Integer = 0 To (iNumCams - 1) Step 1
            ' ignore non-kite cameras
            If (Kite_GetStatus(iCamera) = -1) Then
                Continue For
            End If

            Dim str As New StringBuilder(260)
            Kite_GetRefVideoDevice(iCamera, str)
            Dim aDiag As New LiveStreamDiagnostic
            ' The label is 1-based, so camera index 0 shows as "Kite 1".
            aDiag.DiagnosticType = "Kite " & (iCamera + 1)
            If str.Length = 0 Then
                ' no calibrated studio camera
                aDiag.DiagnosticName = "<no calibrated studio camera>"
            Else
                aDiag.DiagnosticName = str.ToString()
            End If
            aDiag.CallbackData = iCamera
            aDiag.ShowLight = True
            aDiag.ShowButton1 = True
            aDiag.Button1Text = "Table..."
            AddHandler aDiag.Button1Callback, AddressOf KiteDiagnostic_ShowCalTable
            aDiag.ShowButton2 = True
            aDiag.Button2Text = "Calibration..."
            AddHandler aDiag.Button2Callback, AddressOf KiteDiagnostic_CalibrationStart
            aDiag.ShowButton3 = True
            aDiag.Button3Text = "Check..."
            AddHandler aDiag.Button3Callback, AddressOf KiteDiagnostic_RunDiagnostic
            m_KiteCameraDiagnostics.Add(aDiag)
        Next

        Return m_KiteCameraDiagnostics
    End Function

    Protected Overrides Function GetCustomDiagnosticsTitle() As String
        Return "Kite Cameras"
    End Function

    ''' <summary>
    ''' Only WM_DO_REDRAW is handled. When the number of Kite cameras differs from the number of
    ''' entries, the list is reloaded before the lights are updated.
    ''' </summary>
    Protected Overrides Sub DoWndProc(ByVal Message As Message)
        If (Message.Msg = WM_DO_REDRAW) Then
            Dim iNumKites As Integer = 0
            Dim iNumCameras As Integer = Project_GetNumberOfCameras()
            For iCamera As Integer = 0 To (iNumCameras - 1) Step 1
                If Not (Kite_GetStatus(iCamera) = -1) Then
                    iNumKites += 1
                End If
            Next
            If Not (iNumKites = m_KiteCameraDiagnostics.Count) Then
                Me.LoadCustomDiagnostics()
            End If
            UpdateDiagnostics()
        End If
    End Sub

    Private Sub UpdateDiagnostics()
        ' Counts as connected when Eagle_HasLanded is nonzero or when data comes from raw files.
        Dim bConnected As Boolean = (Eagle_HasLanded() <> 0) OrElse (g_iCollectionSource = SOURCE_RAWFILES)

        If Not bConnected Then
            Me.m_diagCameraNetwork.UpdateStatus(LiveStreamDiagnostic.DiagnosticStatus.FAIL, "Not connected to cameras")
        Else
            Me.m_diagCameraNetwork.UpdateStatus(LiveStreamDiagnostic.DiagnosticStatus.OK, "")
        End If

        Me.UpdateGenlockDiagnostic()

        ' The hardware state is checked first. A state of 1 gives a warning for disabled, 4 a
        ' warning for behind, and any other nonzero value a failure; only state 0 goes on to the
        ' Kite status checks.
        For iDiag As Integer = 0 To (m_KiteCameraDiagnostics.Count - 1) Step 1
            Dim aDiag As LiveStreamDiagnostic = m_KiteCameraDiagnostics.Item(iDiag)
            Dim iCamera As Integer = CInt(aDiag.CallbackData)
            Dim iCameraState As Integer = Camera_GetHardwareStatus(iCamera)
            If (iCameraState = 1) Then
                aDiag.UpdateStatus(LiveStreamDiagnostic.DiagnosticStatus.WARNING, "camera " & (iCamera + 1) & " is disabled")
                Continue For

            ElseIf (iCameraState = 4) Then
                aDiag.UpdateStatus(LiveStreamDiagnostic.DiagnosticStatus.WARNING, "camera " & (iCamera + 1) & " is behind")
                Continue For

            ElseIf (iCameraState <> 0) Then
                aDiag.UpdateStatus(LiveStreamDiagnostic.DiagnosticStatus.FAIL, "camera " & (iCamera + 1) & " has failed")
                Continue For
            End If

            ' The branches are tried in priority order: not connected, not a Kite, searching,
            ' table without encoder, zoom/focus range, active check, then centroid tracking. A
            ' status such as 28 (IMU plus both ranges) matches no branch, so the entry keeps its
            ' previous light.
            Dim iStatus As Integer = Kite_GetStatus(iCamera)
            If Not (bConnected) Then
                aDiag.UpdateStatus(LiveStreamDiagnostic.DiagnosticStatus.FAIL, "Not connected")

            ElseIf (iStatus = -1) Then
                aDiag.UpdateStatus(LiveStreamDiagnostic.DiagnosticStatus.FAIL, "This is not a Kite camera")

            ElseIf ((iStatus And KITE_STATUS_SEARCHING_FOR_LANDMARK) <> 0) Then
                aDiag.UpdateStatus(LiveStreamDiagnostic.DiagnosticStatus.WARNING, "Locating Kite")

            Else
                Dim bEncoderInZRange As Boolean = ((iStatus And KITE_STATUS_ENCODER_IN_ZRANGE) <> 0)
                Dim bEncoderInFRange As Boolean = ((iStatus And KITE_STATUS_ENCODER_IN_FRANGE) <> 0)
                Dim bTableNoEncoder As Boolean = ((iStatus And KITE_STATUS_TABLE_NO_ENCODER) <> 0)
                ' The ordering makes zoom out of range a failure, while focus alone out of range
                ' is only a warning.
                If bTableNoEncoder Then
                    aDiag.UpdateStatus(LiveStreamDiagnostic.DiagnosticStatus.FAIL, "This kite has multiple entries in the calibration table, but no encoder.")

                ElseIf Not bEncoderInZRange AndAlso Not bEncoderInFRange Then
                    aDiag.UpdateStatus(LiveStreamDiagnostic.DiagnosticStatus.FAIL, "The zoom and focus settings are out of the calibrated range")
                ElseIf Not bEncoderInZRange Then
                    aDiag.UpdateStatus(LiveStreamDiagnostic.DiagnosticStatus.FAIL, "The zoom setting is out of the calibrated range")
                ElseIf Not bEncoderInFRange Then
                    aDiag.UpdateStatus(LiveStreamDiagnostic.DiagnosticStatus.WARNING, "The focus setting is out of the calibrated range")

                ElseIf (m_KiteChecker IsNot Nothing) AndAlso (iCamera = m_KiteCheckerCamera) Then
                    ' Running a check, let it do the updating of status
                    m_KiteChecker.CheckFrame()

                ElseIf ((iStatus And KITE_STATUS_TRACKING_CENTROIDS) <> 0) Then
                    ' The tip reports tracked markers against the model total, for example
                    ' "Tracking using 5 of 8 markers".
                    Dim iNumTrackedCiplets As Integer = Kite_GetNumberOfTrackedCentroids(iCamera)
                    Dim iNumCiplets As Integer = Model_GetNumberOfMarkers()
                    Dim eStatus As LiveStreamDiagnostic.DiagnosticStatus = LiveStreamDiagnostic.DiagnosticStatus.OK
                    Dim strTip As String = ("Tracking using " & CStr(iNumTrackedCiplets) & " of " & CStr(iNumCiplets) & " markers")

                    ' Makes this Kite's CamTrak calibration current so the CamTrackCal_* calls
                    ' read it, then resets the current calibration to -1.
                    Kite_SetCurrentKiteCameraCal(iCamera)
                    Dim strEncoderPort As New StringBuilder(260)
                    CamTrackCal_GetEncoderPort(strEncoderPort)
                    If (strEncoderPort.ToString().Length > 0) Then
                        Dim iCameraTableEntryCount As Integer = CamTrackCal_GetTableEntryCount()
                        strTip = (strTip & vbCrLf & "Connected to encoder: " & strEncoderPort.ToString())
                        strTip = (strTip & vbCrLf & CStr(iCameraTableEntryCount) & " lens positions calibrated")
                    End If
                    Kite_SetCurrentKiteCameraCal(-1)

                    ' A value of 9999999.0 is treated as no residual, which leaves the status OK.
                    ' With the default limits of 1.2 and 0.6, a residual of 0.8 gives WARNING, 1.5
                    ' gives FAIL and 0.5 stays OK.
                    Dim dLensResidual As Double = GetData_KiteResidual(iCamera)
                    If (dLensResidual <> 9999999.0) Then
                        If (dLensResidual > m_Settings.ResidualError) Then
                            strTip = (strTip & vbCrLf & vbCrLf & "The tracking residual (" & dLensResidual & ") is above the error limit (" & m_Settings.ResidualError & ")")
                            eStatus = LiveStreamDiagnostic.DiagnosticStatus.FAIL
                        ElseIf (dLensResidual > m_Settings.ResidualWarning) Then
                            strTip = (strTip & vbCrLf & vbCrLf & "The tracking residual (" & dLensResidual & ") is above the warning limit (" & m_Settings.ResidualWarning & ")")
                            eStatus = LiveStreamDiagnostic.DiagnosticStatus.WARNING
                        End If
                    End If
                    aDiag.UpdateStatus(eStatus, strTip)
                End If
            End If
        Next

        ' Each marker set with a matching diagnostic shows OK if it is the main set and FAIL
        ' otherwise, along with its marker and sub-region counts. The main index is read again on
        ' every pass.
        For iIndex As Integer = 0 To (Orion_GetNumberOfMarkerSets(CONTEXT_THIS) - 1) Step 1
            Dim iMainMarkerSetIndex As Integer = Orion_GetMainMarkerSet(CONTEXT_THIS, 0)
            Dim str As New StringBuilder(256)
            Orion_GetMarkerSetName(CONTEXT_THIS, iIndex, str)
            Dim aDiag As LiveStreamDiagnostic = FindObjectDiagnostic(str.ToString())
            If (aDiag IsNot Nothing) Then
                Dim iCiplets As Integer = MarkerSet_GetNumberOfMarkers(iIndex)
                Dim iSubregions As Integer = MarkerSet_GetNumberOfSubRegions(iIndex)
                Dim strInfo As String = (vbCrLf & CStr(iCiplets) & " markers defined" & vbCrLf & CStr(iSubregions) & " sub-regions defined")
                If (iIndex = iMainMarkerSetIndex) Then
                    aDiag.UpdateStatus(LiveStreamDiagnostic.DiagnosticStatus.OK, ("This object is selected" & strInfo))
                Else
                    aDiag.UpdateStatus(LiveStreamDiagnostic.DiagnosticStatus.FAIL, ("This object isn't selected" & strInfo))
                End If
            End If
        Next

        ' Handles encoders that have a nonzero handle and a matching diagnostic. A negative
        ' receiving status gives FAIL; otherwise the first camera whose encoder port string equals
        ' this port decides the binding, and the lookup covers all cameras, not only Kites.
        Dim numEncoders As Integer = DEV_GetDeviceCount(AsyncDeviceType.COMEncoder)
        Dim numKites As Integer = Project_GetNumberOfCameras()
        For encoderindex As Integer = 0 To (numEncoders - 1) Step 1
            Dim handle As IntPtr = DEV_GetDevice(encoderindex, AsyncDeviceType.COMEncoder)
            If (handle <> IntPtr.Zero) Then
                Dim port As Object = Nothing
                DEV_GetPropertyValue(handle, "ComPort", port, 1)
                Dim diag As LiveStreamDiagnostic = FindEncoderDiagnostic(port.ToString)
                If (diag IsNot Nothing) Then
                    Dim encoderstatus As Integer = DEV_GetReceivingStatus(handle)
                    If (encoderstatus < 0) Then
                        diag.UpdateStatus(LiveStreamDiagnostic.DiagnosticStatus.FAIL, "Not receiving data")
                    Else
                        ' find which Kite it is bound to
                        Dim idx As Integer = -1
                        For kiteindex As Integer = 0 To (numKites - 1) Step 1
                            Dim str As New StringBuilder(260)
                            Kite_GetEncoderPort(kiteindex, str)
                            If port.ToString = str.ToString Then
                                idx = kiteindex
                                Exit For
                            End If
                        Next
                        If (idx = -1) Then
                            diag.UpdateStatus(LiveStreamDiagnostic.DiagnosticStatus.WARNING, "Not bound to a Kite")
                        Else
                            diag.UpdateStatus(LiveStreamDiagnostic.DiagnosticStatus.OK, "Bound to Kite " & CStr(idx + 1))
                        End If
                    End If
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' The user picks a Kite, and only on OK does refinement start in ceiling-extend mode for this
    ''' marker set entry.
    ''' </summary>
    Private Sub MarkerSetDiagnostic_Extend(ByVal Sender As LiveStreamDiagnostic, ByVal Args As LiveStreamDiagnostic.EventArgs)
        KiteSelectionDialog.Directions = "Choose a Kite to move around the volume."
        Dim nResult As DialogResult = KiteSelectionDialog.LoadOrPopDialog()
        If (nResult = DialogResult.OK) Then
            KiteRefinement.LoadOrPop(Sender, KiteSelectionDialog.SelectedKite, KiteRefinement.KiteRefinerAction.KITE_REFINER_CEILING_EXTEND)
        End If
    End Sub

    ''' <summary>
    ''' Makes the clicked set the main set and remembers its name for PrepareUI and WriteSettings.
    ''' </summary>
    Private Sub MarkerSetDiagnostic_SelectStudio(ByVal Sender As LiveStreamDiagnostic, ByVal Args As LiveStreamDiagnostic.EventArgs)
        Dim iIndex As Integer = CInt(Args.CallbackData)
        Orion_SetMainMarkerSet(CONTEXT_THIS, iIndex)
        If (iIndex <> -1) Then
            Dim str As New StringBuilder(256)
            Orion_GetMarkerSetName(CONTEXT_THIS, iIndex, str)
            m_LastMMS = str.ToString
        Else
            m_LastMMS = Nothing
        End If
    End Sub

    ''' <summary>
    ''' The action depends on the current light. WARNING (receiving but unbound) attaches the
    ''' encoder to the chosen Kite, FAIL opens FixEncoder, and any other status does nothing.
    ''' </summary>
    Private Sub EncoderDiagnostic_FixDiagnostic(ByVal Sender As LiveStreamDiagnostic, ByVal Args As LiveStreamDiagnostic.EventArgs)
        If (Sender.Status = LiveStreamDiagnostic.DiagnosticStatus.WARNING) Then
            KiteSelectionDialog.Directions = "Choose the Kite whose studio camera this encoder is connected to."
            Dim nResult As DialogResult = KiteSelectionDialog.LoadOrPopDialog()
            If (nResult = DialogResult.OK) Then
                Dim handle As IntPtr = DEV_GetDevice(CInt(Sender.CallbackData), AsyncDeviceType.COMEncoder)
                If (handle <> IntPtr.Zero) Then
                    Encoder_AttachToKite(handle, KiteSelectionDialog.SelectedKite)
                End If
            End If

        ElseIf (Sender.Status = LiveStreamDiagnostic.DiagnosticStatus.FAIL) Then
            ' Open selection dialog
            OpenDialog(Sender, New FixEncoder(Sender, CInt(Sender.CallbackData)))
        End If
    End Sub

    ''' <summary>
    ''' Starts the wizard with the current main marker set, and HandleCalWizardClosed runs when it
    ''' closes.
    ''' </summary>
    Private Sub KiteDiagnostic_CalibrationStart(ByVal Sender As LiveStreamDiagnostic, ByVal Args As LiveStreamDiagnostic.EventArgs)
        Dim iKite As Integer = CInt(Sender.CallbackData)
        Dim iMarkerset As Integer = Orion_GetMainMarkerSet(CONTEXT_THIS, 0)
        KiteCal_Wizard.LoadOrPop(iKite, iMarkerset, Sender, Nothing)
    End Sub

    ''' <summary>
    ''' Creates a new checker on each click, using thresholds from the settings. While it is open,
    ''' UpdateDiagnostics calls CheckFrame on every redraw for this camera once zoom and focus are
    ''' in range.
    ''' </summary>
    Private Sub KiteDiagnostic_RunDiagnostic(ByVal Sender As LiveStreamDiagnostic, ByVal Args As LiveStreamDiagnostic.EventArgs)
        m_KiteChecker = New CheckKite(Sender, CInt(Sender.CallbackData), CSng(m_Settings.RotationalNoise), CSng(m_Settings.ResidualError), m_Settings.RotationalTestLength)
        m_KiteCheckerCamera = CInt(Sender.CallbackData)
        AddHandler m_KiteChecker.FormClosing, AddressOf Checker_Closed
        Me.OpenDialog(Sender, m_KiteChecker)
    End Sub

    ''' <summary>
    ''' A table entry count of -1 means there is no CamTrak calibration, so the current calibration
    ''' is reset before the message. Otherwise this Kite's calibration stays current while the table
    ''' dialog loads.
    ''' </summary>
    Private Sub KiteDiagnostic_ShowCalTable(ByVal Sender As LiveStreamDiagnostic, ByVal Args As LiveStreamDiagnostic.EventArgs)
        Kite_SetCurrentKiteCameraCal(CInt(Sender.CallbackData))
        If CamTrackCal_GetTableEntryCount() = -1 Then
            Kite_SetCurrentKiteCameraCal(-1)
            MsgBox("This Kite does not have a CamTrak calibration. Click ""Calibrate..."" to perform one.", MsgBoxStyle.OkOnly, Nothing)
            Return
        End If

        CamTrackCal_EncoderTable.LoadOrPop(Nothing)
    End Sub

    Private Sub Checker_Closed(ByVal Sender As Object, ByVal Args As FormClosingEventArgs)
        m_KiteChecker = Nothing
        m_KiteCheckerCamera = -1
    End Sub

    ''' <summary>
    ''' When idle, names the capture and starts recording, and starts the refiner only if
    ''' ToggleRecord returns True. While refining, it stops the refiner and then recording; any
    ''' other action is ignored, and Button1's label flips each time.
    ''' </summary>
    Private Sub KiteDiagnostic_ToggleRefineCalibration(ByVal Sender As LiveStreamDiagnostic, ByVal Args As LiveStreamDiagnostic.EventArgs)
        Select Case KiteRefiner_CurrentAction()
            Case KITE_REFINER_ACTION_NONE
                ' Assumed: The recording functions will also determine if
                '  the options need to be saved or not...
                Me.SetupAutoRecordCaptureName(KITE_REFINER_ACTION_REFINE_CAL, CInt(Args.CallbackData))
                If (Me.ToggleRecord()) Then
                    KiteRefiner_Start(CInt(Args.CallbackData), KITE_REFINER_ACTION_REFINE_CAL)
                    Sender.Button1Text = "STOP"
                End If


            Case KITE_REFINER_ACTION_REFINE_CAL
                KiteRefiner_Stop()
                Me.ToggleRecord()
                Sender.Button1Text = "Refine Camera"
        End Select
    End Sub

    Private Sub KiteDiagnostic_ShowAdjustmentPopup(ByVal Sender As LiveStreamDiagnostic, ByVal Args As LiveStreamDiagnostic.EventArgs)
        m_AdjustmentPopup.LoadOrPop(Nothing)
    End Sub

    ''' <summary>
    ''' Mirrors the refine toggle for the ceiling-extend action, driving Button3's label instead.
    ''' </summary>
    Private Sub KiteDiagnostic_ToggleExtendStudio(ByVal Sender As LiveStreamDiagnostic, ByVal Args As LiveStreamDiagnostic.EventArgs)
        Select Case KiteRefiner_CurrentAction()
            Case KITE_REFINER_ACTION_NONE
                Me.SetupAutoRecordCaptureName(KITE_REFINER_ACTION_EXTEND_CEILING, CInt(Args.CallbackData))
                If (Me.ToggleRecord()) Then
                    KiteRefiner_Start(CInt(Args.CallbackData), KITE_REFINER_ACTION_EXTEND_CEILING)
                    Sender.Button3Text = "STOP"
                End If

            Case KITE_REFINER_ACTION_EXTEND_CEILING
                KiteRefiner_Stop()
                Me.ToggleRecord()
                Sender.Button3Text = "Extend Studio"
        End Select
    End Sub

    ''' <summary>
    ''' For camera index 1 this builds "KiteRefineCamera2_&lt;date&gt;_". Slashes in the date become
    ''' dashes, so the name does not add path separators.
    ''' </summary>
    Private Sub SetupAutoRecordCaptureName(ByVal WhatDoing As Integer, ByVal iCamera As Integer)
        Dim strDefaultName As String
        If WhatDoing = KITE_REFINER_ACTION_REFINE_CAL Then
            strDefaultName = "KiteRefineCamera"
        Else
            strDefaultName = "KiteExtendStudioWithCamera"
        End If
        Dim strDate As String = Date.Now.Date.ToShortDateString
        strDate = strDate.Replace("/"c, "-"c)
        strDefaultName = strDefaultName & (iCamera + 1) & "_" & strDate & "_"
        Dim iTrial As Integer = 1
        ' Finds the lowest free trial number relative to the current directory; if files ending
        ' _1.cap and _2.cap exist, the trial is set to 3.
        While File.Exists(strDefaultName & iTrial & ".cap")
            iTrial += 1
        End While
        Me.TrialNameTextBox.Text = strDefaultName
        Me.TrialNumberUpDown.Value = iTrial
    End Sub

    ''' <summary>
    ''' Of these record overrides, only VCX, AVI and TRB return 1; the rest return 0.
    ''' </summary>
    Protected Overrides Function RecordVCX() As Integer
        Return 1
    End Function

    Protected Overrides Function RecordANB() As Integer
        Return 0
    End Function

    Protected Overrides Function RecordAVI() As Integer
        Return 1
    End Function

    Protected Overrides Function RecordWAV() As Integer
        Return 0
    End Function

    Protected Overrides Function RecordTRC() As Integer
        Return 0
    End Function

    Protected Overrides Function RecordTRB() As Integer
        Return 1
    End Function

    Protected Overrides Function RecordEVT() As Integer
        Return 0
    End Function

    Protected Overrides Function RecordCGV() As Integer
        Return 0
    End Function

    Protected Overrides Function RecordEMG() As Integer
        Return 0
    End Function

    Protected Overrides Function RecordADD() As Integer
        Return 0
    End Function

    ''' <summary>
    ''' The thresholds default to 1.2 and 0.6 when their keys are missing. SelectedStudio defaults
    ''' to "", which PrepareUI looks up like any other name and then falls back to the first set.
    ''' </summary>
    Protected Overrides Sub ReadSettings(ByVal Reader As ConfigFileReader)
        MyBase.ReadSettings(Reader)
        m_Settings.ResidualError = Reader.ReadValue("ResidualErrorThreshold", 1.2)
        m_Settings.ResidualWarning = Reader.ReadValue("ResidualWarningThreshold", 0.6)
        m_LastMMS = Reader.ReadValue("SelectedStudio", "")
    End Sub

    Protected Overrides Sub WriteSettings(ByVal Writer As ConfigFileWriter)
        MyBase.WriteSettings(Writer)
        Writer.WriteValue("ResidualErrorThreshold", m_Settings.ResidualError)
        Writer.WriteValue("ResidualWarningThreshold", m_Settings.ResidualWarning)
        ' m_LastMMS can be Nothing here when no marker set was selected.
        Writer.WriteValue("SelectedStudio", m_LastMMS)
    End Sub
End Class
