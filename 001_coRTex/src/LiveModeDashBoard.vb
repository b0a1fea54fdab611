' Drives live capture: running the collection threads, switching the collection source between
' cameras and raw files, and recording captures to disk. Running and recording each move through
' global state values in two steps: Play_Stop and Record_Stop only set STATE_STOPPING and ask the
' threads or recorder to stop, and Play_Stopped and Record_Stopped finish the change to
' STATE_STOPPED. Recording needs live mode, so Record_Start starts play when needed and sets
' bRecordStartedLiveMode so that Record_Stopped stops play again; stopping play while recording
' stops the recording first. The trial name and number become the save filename through
' SendFilename, and CheckOKtoRecord weighs that name, whether the file exists, the overwrite box,
' the source and the shared RecordSettings to enable the Record button. Option Compare Text makes
' every string comparison here case-insensitive, including the directory check in
' LoadLastCaptureButton_Click.
Option Compare Text

Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Text
Imports CortexTypes
Imports CortexTypes.PlaybackSettings
Imports Microsoft.WindowsAPICodePack.ApplicationServices

Friend Class LiveModeDashBoard
    Inherits MyUserControl

    Public Sub New()
        InitializeComponent()
        ' One RecordSettings instance is created here and handed to both the settings form and the
        ' binding source, so the summary label, the form and the record logic all read the same
        ' object.
        m_RecordSettings = New RecordSettings
        m_RecordSettingsForm = New RecordingSettingsForm(m_RecordSettings)
        RecordSettingsBindingSource.DataSource = m_RecordSettings
    End Sub

    Const COLOR_RED = 5263552
    Const COLOR_WHITE = 16777215
    Const COLOR_BLACK = 0
    Const COLOR_LTGREY = 10526880
    Const COLOR_FLOOR = 14729408
    Const COLOR_SOFTBLUE = 16769248
    Const COLOR_BLUE = 4200986
    Const COLOR_WANDED = 10079385

    ''' <summary>
    ''' Every checkbox handler exits while this is False, so setting boxes during construction and
    ''' load does not push values to the threads; it becomes True only at the end of
    ''' LiveModeDashBoard_Load.
    ''' </summary>
    Dim m_bInit As Boolean = False    ' True after load routine is executed
    ''' <summary>
    ''' Full path of the most recent recording, taken in Record_Start; LoadLastCaptureButton_Click
    ''' loads it.
    ''' </summary>
    Dim m_PreviousFilename As String
    ''' <summary>
    ''' Last filename that passed FilenameIsValid in SendFilename; an empty value or just ".cap"
    ''' means there is no usable name and blocks recording.
    ''' </summary>
    Dim m_CurrentFilename As String = ""
    ''' <summary>
    ''' Set from the SetSave_Filename status in SendFilename, and forced True after a recording
    ''' without auto-increment so the next record needs the overwrite box ticked.
    ''' </summary>
    Dim m_bFileExists As Boolean
    Public m_RecordSettings As RecordSettings    'For playback/Post-Capture record
    Public m_RecordSettingsForm As RecordingSettingsForm    'For playback/Post-Capture record
    Public m_CollectionSource As Integer           ' saves last source of collection
    ''' <summary>
    ''' Tells Play_Stopped whether the stop came from Play_Stop's normal branch; only a stop that
    ''' did not come from there may trigger the debug loop restart.
    ''' </summary>
    Private m_bStoppedByUser As Boolean = False

    Private Sub NewSubject_Button_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles NewSubject_Button.Click
        ' A nonzero main marker set means a subject exists, so the Corvid popup is shown instead
        ' of the plain new-subject form.
        If Corvid_MainMarkerSetIs() <> 0 Then      ' if there is a subject then
            NewSubject_Corvid_Popup.LoadOrPop(Nothing)
        Else
            NewSubject.LoadOrPop(Nothing)
        End If
    End Sub

    Private Sub RunButton_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles RunButton.Click
        ' A click while in STATE_STOPPING matches neither branch and does nothing, so a second
        ' click cannot interrupt a stop in progress.
        If g_iRunningState = STATE_RUNNING Then
            Play_Stop()
        ElseIf g_iRunningState = STATE_STOPPED Then
            Play_Start()
        End If
    End Sub

    Public Sub ResetIdsButton_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles ResetIdsButton.Click
        IdentifyingStatusLight2.BackColor = ColorTranslator.FromOle(255)
        ' Holding Ctrl passes -1 instead of 0 to TemplateControl_ResetIds.
        If (Control.ModifierKeys And Keys.Control) = Keys.Control Then
            TemplateControl_ResetIds(-1)
        Else
            TemplateControl_ResetIds(0)
        End If
    End Sub

    ' Calculates a color for the lag indicator: green when caught up, shifting toward red as the lag grows.
    Private Function CalcLagColor(ByVal Lag As Integer) As Color
        ' Example: 100 frames acquired and 99 tracked gives a lag of 1, which counts as caught up
        ' and returns the fixed value.
        If Lag <= 1 Then Return ColorTranslator.FromOle(65280)
        ' The red part is 75 plus the lag, capped at 255, and green is what remains of 255; OLE
        ' colors keep red in the low byte and green in the next. Example: lag 2 gives red 77 and
        ' green 178; a lag of 180 or more gives red 255 and green 0.
        Dim val As Integer = 75 + Lag
        If val < 0 Then val = 0
        If val > 255 Then val = 255
        Dim gray As Integer = 255 - val
        Dim oleColor As Integer = val + (gray * 256)
        Return ColorTranslator.FromOle(oleColor)
    End Function

    Public Sub RefreshMe_FrameChanged()
        Dim TimeS As New System.Text.StringBuilder()
        ' Each count is read once per frame; subtracting the counts of neighbouring pipeline
        ' stages gives how far each stage trails the one before it.
        Dim FrameAcquired, Tracked, Identified, CalculateSkeleton As Integer

        ' output number of frame in view
        Dim iCurrentFrame = FIFO_GetFrameNumber()
        ' The frame number is zero-based, so one is added for display.
        FrameCount_Label.Text = CStr(iCurrentFrame + 1)
        TimeCode_Frames2String(iCurrentFrame + TimeCode_GetOffset(), TimeS, 1)
        TimeCode_Label.Text = TimeS.ToString()

        ' The slider has 256 positions, so the frame number wraps onto it; frame 300 shows as
        ' position 44.
        FifoSlider.Value = iCurrentFrame Mod 256

        ' output thread numbers if realtime
        If IsRealTime() <> 0 Then
            FrameAcquired = Threads_GetRawDataCount()
            Tracked = Threads_GetTrackingCount()
            Identified = Threads_GetIdentifyingCount()
            CalculateSkeleton = Threads_GetCalcSkeletonCount()

            ' Track Light
            TrackingStatusLight2.BackColor = CalcLagColor(FrameAcquired - Tracked)

            ' Identified Light
            IdentifyingStatusLight2.BackColor = CalcLagColor(Tracked - Identified)

            ' Calculate Skeletion Light
            CalcSkeletonStatusLight2.BackColor = CalcLagColor(Identified - CalculateSkeleton)
        End If

        ' The recording time is updated on every frame only while the recording panel is shown,
        ' which Record_Start turns on and Record_Stopped turns off.
        If RecordingStatusPanel.Visible = True Then
            UpdateRecordingNumber()
        End If
    End Sub

    Public Sub RefreshMe()
        Dim TimeS As New System.Text.StringBuilder()

        ' Passing True re-reads the metadata too, so bound controls pick up changes made directly
        ' on m_RecordSettings.
        RecordSettingsBindingSource.ResetBindings(True)

        ' Record_Async and Record_Skeleton are not user choices: each refresh derives them again
        ' from the async device count and the skeleton thread flag, overwriting whatever was set
        ' before.
        If DEV_GetDeviceCount(AsyncDeviceType.Unknown) > 0 Then
            m_RecordSettings.Record_Async = True
        Else
            m_RecordSettings.Record_Async = False
        End If

        If Threads_GetCalcSkeleton() <> 0 Then
            m_RecordSettings.Record_Skeleton = True
        Else
            m_RecordSettings.Record_Skeleton = False
        End If
        RefreshSettingsSummary()

        If RecordingStatusPanel.Visible = True Then
            UpdateRecordingNumber()
        End If
    End Sub

    Private Sub UpdateRecordingNumber()
        Try
            Dim TimeS As New System.Text.StringBuilder()
            TimeS.Append("00:00:00:0000")      ' size statement
            ' The recorded frame count is formatted into the builder and shown at once; Refresh
            ' repaints the label without waiting for the message loop.
            TimeCode_Frames2String(Recording_GetFrameCount(), TimeS, 0)
            Label_RecordingNumber.Text = TimeS.ToString
            Label_RecordingNumber.Refresh()
        Catch ex As Exception
            MessageBox.Show("UpdateRecordingNumber exception = " & ex.ToString)
        End Try

    End Sub

    Public Function IsLive() As Boolean
        ' STATE_STOPPING counts as live, so raw files cannot be loaded until Play_Stopped has
        ' finished the stop.
        Return g_iRunningState <> STATE_STOPPED
    End Function

    Public Sub Play_Start()
        If g_iRunningState <> STATE_STOPPED Then Exit Sub              ' if alread running
        ' Each check below leaves the state unchanged if it fails, so nothing needs undoing.
        If Not CheckForDataCollectionSource() Then Exit Sub                 ' make sure collection source open

        ' Check to see if cameras are ready to go live.
        If Eagle_HasLanded() <> 0 And Eagle_IsSafeToGoLive() = 0 Then
            MsgBox("Cameras are not ready to go live", MsgBoxStyle.OkOnly, Nothing)
            Exit Sub
        End If

        ' Source switching is frozen before the threads start; Play_Stopped calls Thaw to
        ' re-enable it.
        MainForm.Freeze()

        ' send current state of run mode
        m_PluginManager.SendMessageToPlugins("Run", "", Nothing)

        ' Start Collection & playback
        SetIdentifyingMode(1)              ' set wand mode to normal
        Threads_StartCollecting()
        ResetIdsButton.Focus()                ' set focus to a control
        ctlCameraButtons.RefreshMe()
        ' The global state changes only after the threads have started, and the run-state event is
        ' raised after it, so listeners see STATE_RUNNING.
        g_iRunningState = STATE_RUNNING
        RaiseOnRunStateChanged(STATE_RUNNING)
        RunButton.Image = My.Resources.Pause_Image
        SplashScreen.SessionInfo_StoreLiveInfo()

        m_bStoppedByUser = False           ' reset stop mode
    End Sub

    Public Sub Play_Stop()
        ' A call in STATE_STOPPING or STATE_STOPPED is ignored.
        If g_iRunningState <> STATE_RUNNING Then Exit Sub          ' if already stopped

        If Recording_IsStarted() <> 0 Then
            ' Play is not stopped here while recording: the flag makes Record_Stopped call
            ' Play_Stop again once the recording has finished.
            bRecordStartedLiveMode = True      ' if record caused play mode to change
            Recording_Stop()
            If g_iCollectionSource = SOURCE_E1 Then
                MainForm.ctlLiveModeDashBoard.m_RecordSettings.SetCOMRtsEnable(False)
            End If
            '  Play_Stop() occurs in Record_Stopped() code
        Else
            ' Only STATE_STOPPING is set here; Play_Stopped makes the final change to
            ' STATE_STOPPED, restores the Run image and thaws the source choices.
            g_iRunningState = STATE_STOPPING
            RaiseOnRunStateChanged(STATE_STOPPING)
            Threads_StopCollecting()
            m_bStoppedByUser = True
        End If
    End Sub

    Public Sub Play_Stopped()

        RunButton.Image = My.Resources.Run_Image
        g_iRunningState = STATE_STOPPED
        Thaw()
        RaiseOnRunStateChanged(STATE_STOPPED)

        ' The debug loop restarts playback only if all four hold: the calibration wizard is
        ' hidden, looping is on, the source is raw files, and the stop did not come from
        ' Play_Stop's normal branch (such as the file reaching its end).
        If Not CalWiz.Visible Then
            If PlaybackSettings.DebugLoopingEnabled Then                                ' if set to repeat forever
                If g_iCollectionSource = SOURCE_RAWFILES Then
                    If Not m_bStoppedByUser Then
                        Sleep(1000)
                        Play_Start()
                    End If
                End If
            End If
        End If

        ' Cleared after the loop check so the next stop starts undecided; Play_Start also clears
        ' it.
        m_bStoppedByUser = False           ' reset stop mode
    End Sub

    Public Sub Play_Hotkey()
        If g_iRunningState = STATE_STOPPED Then
            Play_Start()
        ElseIf g_iRunningState = STATE_RUNNING Then
            Play_Stop()
        End If
    End Sub


    Private Sub EnableTrackingCheckBox_CheckStateChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles EnableTrackingCheckBox.CheckStateChanged
        ' The boxes form a dependency chain: identifying, solving, event detection and VM join
        ' each need tracking. Setting another box's CheckState here fires that box's handler, so
        ' changes spread; unchecking tracking unchecks identifying, whose handler unchecks solving
        ' and the rest.
        If Not m_bInit Then Exit Sub
        If EnableTrackingCheckBox.CheckState = CheckState.Unchecked Then
            EnableIdentifyingCheckBox.CheckState = CheckState.Unchecked
            EnableSolvingCheckBox.CheckState = CheckState.Unchecked
            DetectEventsCheckBox.CheckState = CheckState.Unchecked
            EnableVMJoinCheckBox.CheckState = CheckState.Unchecked
        End If
        ' CheckState goes to the thread layer as its enum value: Unchecked is 0, Checked is 1,
        ' Indeterminate is 2.
        Threads_SetTracking(EnableTrackingCheckBox.CheckState)
    End Sub

    Private Sub EnableIdentifyingCheckBox_CheckStateChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles EnableIdentifyingCheckBox.CheckStateChanged
        If Not m_bInit Then Exit Sub
        ' Checking identifying forces tracking on; unchecking it turns off the features that
        ' depend on it.
        If EnableIdentifyingCheckBox.CheckState = CheckState.Checked Then
            EnableTrackingCheckBox.CheckState = CheckState.Checked
        Else
            EnableSolvingCheckBox.CheckState = CheckState.Unchecked
            DetectEventsCheckBox.CheckState = CheckState.Unchecked
            EnableVMJoinCheckBox.CheckState = CheckState.Unchecked
        End If
        Threads_SetIdentifying(EnableIdentifyingCheckBox.CheckState)
    End Sub

    Private Sub EnableSolvingCheckBox_CheckStateChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles EnableSolvingCheckBox.CheckStateChanged
        If Not m_bInit Then Exit Sub

        ' Solving needs both tracking and identifying, so it turns both on; unchecking it leaves
        ' them as they are.
        If EnableSolvingCheckBox.CheckState = CheckState.Checked Then
            EnableTrackingCheckBox.CheckState = CheckState.Checked
            EnableIdentifyingCheckBox.CheckState = CheckState.Checked
        End If
        Threads_SetCalcSkeleton(EnableSolvingCheckBox.CheckState)    'Trigger event that affects record dialog box.  RefreshMe() is called
        ' The skeleton flag changes what RefreshMe sets for Record_Skeleton, so the summary and
        ' the settings form are refreshed right after it.
        RefreshMe()
        m_RecordSettingsForm.RefreshMe()
    End Sub

    Private Sub EnableVMJoinCheckBox_CheckStateChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles EnableVMJoinCheckBox.CheckStateChanged
        If Not m_bInit Then Exit Sub
        ' The value 1 is CheckState.Checked, so checking VM join turns tracking and identifying
        ' on.
        If EnableVMJoinCheckBox.CheckState = 1 Then
            EnableTrackingCheckBox.CheckState = 1
            EnableIdentifyingCheckBox.CheckState = 1
        End If
        Streaming_UseVMFill(EnableVMJoinCheckBox.CheckState)
    End Sub

    Private Sub DetectEventsCheckBox_CheckStateChanged(ByVal sender As Object, ByVal e As EventArgs) Handles DetectEventsCheckBox.CheckStateChanged
        If Not m_bInit Then Exit Sub

        ' The license check in DetectEventsCheckBox_Click may uncheck this box again, which fires
        ' this handler with Unchecked.
        If DetectEventsCheckBox.CheckState = CheckState.Checked Then
            EnableTrackingCheckBox.CheckState = 1
            EnableIdentifyingCheckBox.CheckState = 1
        End If
        Threads_SetDetectEvents(DetectEventsCheckBox.CheckState)
    End Sub

    Private Sub VidSourceCamerasOption_Clicked(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles VidSourceCamerasOption.Click
        If g_iCollectionSource = SOURCE_E1 Then Exit Sub
        ConnectToCameras()
    End Sub

    Public Sub ConnectToCameras()
        ' Repeats the caller's check because ConnectToCameras is also public and called from
        ' elsewhere.
        If g_iCollectionSource = SOURCE_E1 Then Exit Sub
        Dim iRetval As Integer

        Try
            Dim CameraTrialName As String = ""        'Only the <CameraTrialName> of  <CameraTrialName><CameraTrialnumber> prefix
            Dim CameraTrialNumber As Integer = -1    'only the <CameraTrialNumber> of  <CameraTrialName><CameraTrialnumber> prefix
            Dim CameraTrialNumMinDigits As Integer = -1    'only the <NumMinDigits> of  <CameraTrialName><CameraTrialnumber> prefix

            Dim strError As String
            ' Splits the current trial name into a base name, a trial number and its minimum digit
            ' count; the parts are applied only when no error text comes back, otherwise the name
            ' stays as it was.
            strError = DecomposeCaptureName(TrialName, CameraTrialName, CameraTrialNumber, CameraTrialNumMinDigits)

            If StrLen(strError) = 0 Then
                TrialName = CameraTrialName
                TrialNum = CameraTrialNumber
                m_RecordSettings.MinDigits_TrialNumber = CameraTrialNumMinDigits
            End If

            ' Only the source read back after this call counts, so the event carries
            ' RawData_GetSource() rather than SOURCE_E1.
            iRetval = RawData_SetSource(SOURCE_E1)        'cameras
            RaiseOnCollectionSourceChanged(RawData_GetSource())

            If DEV_GetDeviceCount(AsyncDeviceType.Unknown) > 0 Then
                m_RecordSettings.Record_Async = True
            Else
                m_RecordSettings.Record_Async = False
            End If

            If Threads_GetCalcSkeleton() <> 0 Then
                m_RecordSettings.Record_Skeleton = True
            Else
                m_RecordSettings.Record_Skeleton = False
            End If
            If MainForm.ctlDevicesPanel.Visible Then
                MainForm.ctlDevicesPanel.Update()
            End If

            If MainForm.ctlAnalogPanel.Visible Then
                MainForm.ctlAnalogPanel.RefreshMe()
            End If

            ' If the source did not switch, the raw-files option is re-checked and the rest of the
            ' connect steps are skipped.
            If RawData_GetSource() = SOURCE_NONE Then
                VidSourceRawFilesOption.Checked = True
                Exit Sub
            End If

            SetStatusBarText("Connected to Cameras", True)
            VidSourceCamerasOption.Checked = True

            ' In camera mode the trial number gets its own up-down; RawPlaybackMode hides it again
            ' and folds the number back into the name.
            TrialNameTextBox.Visible = True
            TrialNumberLabel.Visible = True
            TrialNumberUpDown.Visible = True
            ' The filename is rebuilt from name and number so the exists check and the record
            ' button reflect the camera source.
            SendFilename()
            RefreshSettingsSummary()

            ctlCameraButtons.RefreshMe()
            MainForm.ctlCamerasPanel.RefreshMe()
            MainForm.ctlLoadCaptureHelper.RefreshMe()
            MainForm.RefreshStatusBar()
            MainForm.RefreshCaption()
            AnalogPopup.RefreshMe()
            ForcesForm.RefreshMe()
            MainForm.RedrawGraphics(TYPE_ANALOG, 0)
            WaveFile_Play("ConnectedToCameras.wav")
        Catch ex As Exception
            MsgBox("Error in ConnectToCameras", MsgBoxStyle.OkOnly, Nothing)
        End Try
    End Sub

    Public Sub Disconnect()
        Play_Stop()
        VidSourceRawFilesOption.Checked = True
        RawPlaybackMode()
    End Sub

    Private Sub VidSourceRawFilesOption_Clicked(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles VidSourceRawFilesOption.Click

        If g_iCollectionSource = SOURCE_RAWFILES Or g_iCollectionSource = SOURCE_NONE Then Exit Sub
        RawPlaybackMode()
    End Sub

    Private Sub RawPlaybackMode()
        Try
            Dim iRetval As Integer

            ' The source becomes SOURCE_NONE, not SOURCE_RAWFILES; SetUsingRawFiles raises the
            ' raw-files event once a file is chosen.
            iRetval = RawData_SetSource(SOURCE_NONE)
            RaiseOnCollectionSourceChanged(SOURCE_NONE)

            VidSourceCamerasOption.BackColor = VidSourceRawFilesOption.BackColor
            SetStatusBarText("Disconnected from Cameras", True)
            TrialNumberLabel.Visible = False
            TrialNumberUpDown.Visible = False
            ' With the number controls hidden, the number is folded into the text name through
            ' BuildCaptureName, the reverse of the split in ConnectToCameras.
            TrialName = BuildCaptureName(TrialName, TrialNum, m_RecordSettings.MinDigits_TrialNumber, False)
            SendFilename()

            RefreshSettingsSummary()
            ctlCameraButtons.RefreshMe()
            MainForm.ctlCamerasPanel.RefreshMe()
            MainForm.RefreshStatusBar()
        Catch ex As Exception
            MsgBox("LiveModeDashboard VIdSourceRawFilesOption_clicked", MsgBoxStyle.OkOnly, Nothing)
        End Try

    End Sub

    ''' <summary>
    ''' Disables both source choices so the collection source cannot change while running; Thaw,
    ''' called from Play_Stopped, undoes it.
    ''' </summary>
    Public Sub Freeze()
        VidSourceRawFilesOption.Enabled = False
        VidSourceCamerasOption.Enabled = False
    End Sub


    Public Sub Thaw()
        VidSourceRawFilesOption.Enabled = True
        VidSourceCamerasOption.Enabled = True
    End Sub

    ''' <summary>
    ''' The name is made relative and its suffix removed to get the capture name shown in the text
    ''' box. A null or empty name skips loading and only clears the text box and hides the number
    ''' controls.
    ''' </summary>
    Public Sub SetUsingRawFiles(ByRef strFilename As String)
        Dim sFileName As New StringBuilder(MAX_PATH)
        Dim strFullPath As String = ""
        Dim strCaptureName As String = ""

        If Not IsNothing(strFilename) AndAlso strFilename.Length > 0 Then
            sFileName.Append(strFilename)
            Filename_MakeRelative(sFileName)
            strFullPath = sFileName.ToString
            Filename_RemoveSuffix(sFileName)
            strCaptureName = sFileName.ToString()
        End If

        If strFullPath.Length > 0 Then
            ' A file cannot be swapped while running or stopping; this exit leaves the name
            ' controls untouched.
            If IsLive() Then
                SetStatusBarText("Cannot load a VC file while playing/recording.", True)
                Exit Sub
            End If
            ' When already in raw-file mode the source is not set again, but the event is still
            ' raised so listeners react to the new file.
            If RawData_GetSource() <> SOURCE_RAWFILES Then RawPlaybackMode() Else RaiseOnCollectionSourceChanged(SOURCE_RAWFILES)
            VidSourceRawFilesOption.Checked = True
        End If

        TrialNameTextBox.Visible = True
        TrialNumberLabel.Visible = False
        TrialNumberUpDown.Visible = False
        TrialNameTextBox.SetText(strCaptureName)
        SendFilename()

    End Sub

    Public Sub RefreshCheckBoxes()
        ' Tracking is read before the other boxes, whose handlers may switch it on.
        Dim bTracking As Boolean = Threads_GetTracking() <> 0
        ' Setting Checked fires the CheckStateChanged handlers once m_bInit is True, so the
        ' cascade between the boxes runs while the thread states are read back.
        EnableSolvingCheckBox.Checked = Threads_GetCalcSkeleton() <> 0
        EnableIdentifyingCheckBox.Checked = Threads_GetIdentifying() <> 0
        EnableVMJoinCheckBox.Checked = Streaming_GetUseVMFill() <> 0
        DetectEventsCheckBox.Checked = Threads_GetDetectEvents() <> 0
        EnableTrackingCheckBox.Checked = bTracking
    End Sub

    Public Sub SetCaptureName(ByVal FileName As String)
        'extract file name root and trailing number
        Dim tmp As String = Path.GetFileNameWithoutExtension(FileName)
        Dim name As String
        ' Only the camera source splits off a trial number, because only camera mode shows the
        ' up-down; raw files keep the whole name.
        If RawData_GetSource() = SOURCE_E1 Then
            Dim trNum As String = ""
            ' Trailing digits are moved from the name into trNum one character at a time. Example:
            ' "Walk012" gives name "Walk" and number 12, losing the leading zero; "Walk" has no
            ' digits and gets number 1.
            While tmp.Length > 0 AndAlso Char.IsNumber(tmp.Chars(tmp.Length - 1))
                trNum = CStr(tmp.Chars(tmp.Length - 1)) + trNum
                tmp = tmp.Substring(0, tmp.Length - 1)
            End While
            If trNum.Length = 0 Then trNum = "1"
            name = tmp
            TrialName = name
            TrialNum = Integer.Parse(trNum)
        Else
            name = tmp
            TrialName = name
        End If
        SendFilename()
    End Sub

    Private Sub LiveModeDashBoard_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Output1_StatusLight2.Visible = False
        RunButton.Image = My.Resources.Run_Image    'Add Run image
        RecordingStatusPanel.Top = 4

        TrialNumberLabel.Visible = False
        TrialNumberUpDown.Visible = False

        ' CheckOKtoRun now runs on each collection source change to enable or disable the Run
        ' button.
        CollectionSourceChangedSubscribe(AddressOf CheckOKtoRun)
        ' Set last so no checkbox handler acts during construction or the load steps above.
        m_bInit = True
    End Sub

    Private Sub SettingsButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SettingsButton.Click
        m_RecordSettingsForm.LoadOrPop(Nothing)
    End Sub

    Private Sub DetectEventsCheckBox_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DetectEventsCheckBox.Click
        ' Runs on the click after the box has already toggled; without a license a newly checked
        ' box is set back to unchecked, which fires its CheckStateChanged handler with Unchecked.
        If Not IsBioFeedTrakLicensed() AndAlso DetectEventsCheckBox.Checked = True Then
            MsgBox("This feature requires a license. Please contact Fabrikam sales.", MsgBoxStyle.OkOnly, Nothing)
            DetectEventsCheckBox.Checked = False
            DetectEventsCheckBox.Refresh()
        End If
    End Sub


    Public Function BuildTrialName() As String
        Dim name As String
        name = Trim(TrialNameTextBox.Text)
        ' A blank name gives an empty filename, which CheckOKtoRecord treats as nothing to record.
        If name.Length = 0 Then Return ("")
        Dim tmp As String = ""
        If VidSourceCamerasOption.Checked Then
            ' Camera mode combines name, number and minimum digits through BuildCaptureName; other
            ' sources just add ".cap".
            tmp = BuildCaptureName(name, TrialNum, m_RecordSettings.MinDigits_TrialNumber, True)
        Else
            tmp = name + ".cap"
        End If
        Return tmp
    End Function

    Public Sub SendFilename()

        Try
            Dim tmp As String
            ' With raw files the text box already holds the full capture name, so only the
            ' extension is added; an empty box gives ".cap", which CheckOKtoRecord refuses.
            If VidSourceCamerasOption.Checked Then
                tmp = BuildTrialName()
            Else
                tmp = TrialNameTextBox.Text + ".cap"
            End If

            Dim strInvalidResponse As String = FilenameIsValid(tmp)
            ' An invalid name clears the trial name and leaves m_CurrentFilename and the overwrite
            ' state as they were.
            If strInvalidResponse IsNot Nothing Then
                MsgBox("Invalid trial name entered: " + vbNewLine & strInvalidResponse, MsgBoxStyle.OkOnly, Nothing)
                TrialName = ""
                Exit Sub
            End If
            m_CurrentFilename = tmp
            Dim istat = SetSave_Filename(tmp)
            ' A nonzero status from SetSave_Filename is taken to mean the file already exists.
            m_bFileExists = (istat <> 0)
            ' Both branches clear the overwrite box, so every name change needs a fresh tick to
            ' overwrite. The box can only be ticked when a source is set and the file exists, and
            ' it turns red then.
            If RawData_GetSource() <> SOURCE_NONE And m_bFileExists Then
                OKtoOverwrite_CheckBox.AutoCheck = True
                OKtoOverwrite_CheckBox.CheckState = CheckState.Unchecked
                OKtoOverwrite_CheckBox.ForeColor = Color.Red
            Else
                OKtoOverwrite_CheckBox.AutoCheck = False
                OKtoOverwrite_CheckBox.CheckState = CheckState.Unchecked
                OKtoOverwrite_CheckBox.ForeColor = SystemColors.GrayText
            End If
            CheckOKtoRecord()
        Catch ex As Exception
            MessageBox.Show("Sendfilename exception = " & ex.ToString)
        End Try
    End Sub


    Private Sub RecordButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RecordButton.Click
        If g_iRecordingState = STATE_STOPPED Then

            ' do not allow Corvid recording if there are unsaved marker sets
            Dim bCheckForMarkerSet As Boolean = False
            ' Any edited live marker set blocks a manual record start; the loop keeps going after
            ' a hit but the result is the same.
            For MSet As Integer = 0 To Orion_GetNumberOfMarkerSets(CAP_LIVE) - 1
                If Orion_MarkerSetIsEdited(CAP_LIVE, MSet) <> 0 Then
                    bCheckForMarkerSet = True
                End If
            Next

            If bCheckForMarkerSet Then
                MsgBox("There are Live Mode MarkerSets which require saving prior to capture.", MsgBoxStyle.OkOnly, "Save MarkerSets")
                Exit Sub
            End If

            Record_Start()
        ElseIf g_iRecordingState = STATE_RUNNING Then
            Record_Stop()
        End If
    End Sub

    Private Function Record_Init() As Boolean
        Dim mSet As Integer

        ' The Record button's enabled state carries the overwrite and name rules from
        ' CheckOKtoRecord, so a disabled button stops a manual start here.
        If g_iRecordingState = STATE_STOPPED Then        '  User manual start
            If Not RecordButton.Enabled Then
                SetStatusBarText("Overwrite protection prevented record.", True)
                Return False
            End If
        End If

        If Recording_IsOkayToStart() = 0 Then Return False
        ' Any marker set still edited is saved before recording so the capture refers to saved
        ' sets.
        For mSet = 0 To Orion_GetNumberOfMarkerSets(CAP_LIVE) - 1
            If Orion_MarkerSetIsEdited(CAP_LIVE, mSet) <> 0 Then
                SaveMarkerSet(CONTEXT_THIS, mSet)
            End If
        Next
        Return True
    End Function

    Public Sub Record_Toggle()
        ' Passing Nothing is fine because the handler never reads its arguments; a hotkey thus
        ' follows the same start/stop rules as the button.
        RecordButton_Click(Nothing, Nothing)
    End Sub


    Private Function SetupFileIsLocal() As Boolean
        Dim setupPath As New StringBuilder(256)
        Dim istat As Integer = Orion_GetLoadedSetupFileName(setupPath)
        ' A status of 0 is taken as no setup file loaded, which does not block recording.
        If istat = 0 Then Return (True)

        Return (Filename_IsLocal(setupPath.ToString()))
    End Function

    Public Sub Record_Start()
        ' The enabled state carries the result of CheckOKtoRecord, so every caller, including
        ' hotkeys, is held to the same overwrite and name rules.
        If Not RecordButton.Enabled Then Exit Sub

        If Not SetupFileIsLocal() Then
            If MsgBox("The setup file must be saved to the local directory. Save it Now?", MsgBoxStyle.OkCancel, Nothing) <> MsgBoxResult.Ok Then Exit Sub
            ' A result of -1 from SaveSetupAs ends the start without recording.
            If MainForm.SaveSetupAs() = -1 Then Exit Sub
            'Continue with record start after the user has done a Save setup as
            If MsgBox("Record the capture now?", MsgBoxStyle.OkCancel, Nothing) <> MsgBoxResult.Ok Then Exit Sub
        End If
        If Not CheckForDataCollectionSource() Then Exit Sub

        ' The fan level is restored to 7 in Record_Stopped when this setting is on.
        If m_RecordSettings.TurnFanOffWhileRecording Then Cameras_SetFanLevel(0)

        Dim istat As Boolean = Record_Init()
        If Not istat Then Exit Sub

        If g_iRecordingState <> STATE_STOPPED Then Exit Sub        'if already recording
        ' The full path is taken before recording starts, so Load Last Capture still finds it
        ' after the working directory changes.
        m_PreviousFilename = IO.Path.GetFullPath(m_CurrentFilename)

        Dim mnfInfo As New CaptureManifest()
        mnfInfo.ReadFromDLLLive()

        ' Recording_Start returns an integer status; stored in a Boolean, any nonzero value
        ' becomes True and ends the start before any state changes.
        istat = Recording_Start()
        If istat Then Exit Sub            ' if error then logged in RecordTimr

        If g_iCollectionSource = SOURCE_E1 Then
            MainForm.ctlLiveModeDashBoard.m_RecordSettings.SetCOMRtsEnable(True)
        End If

        ' send start recording message
        m_PluginManager.SendMessageToPlugins("START_RECORD", "", Nothing)            ' indicate camera recording active for plugins
        ' The state becomes STATE_RUNNING only after the recorder has started, and from then on
        ' CheckOKtoRecord leaves the Record button alone.
        g_iRecordingState = STATE_RUNNING

        If OKtoOverwrite_CheckBox.Checked Then
            ' A ticked overwrite box is locked while recording so it cannot be changed
            ' mid-capture.
            OKtoOverwrite_CheckBox.AutoCheck = False
        End If

        RecordingStatusPanel.Visible = True
        LoadLastCaptureButton.Visible = False
        ' Cleared first so that only a play start made here tells Record_Stopped to stop play
        ' afterwards.
        bRecordStartedLiveMode = False

        If Not MainForm.ctlLiveModeDashBoard.IsLive Then
            MainForm.ctlLiveModeDashBoard.Play_Start()      ' must be live to record, also tell power computer cameras are recording
            bRecordStartedLiveMode = True                     ' tell play_stop() to stop recording
        End If
        RecordButton.Image = My.Resources.StopNormalRed

        '  don't let user record on top of previous capture that was saved to disk
        LoadLastCaptureButton.Enabled = False

    End Sub

    Public Sub Record_Stop()
        Dim istat As Integer = Recording_Stop()
        ' A nonzero status leaves the state as it is, so the Record button keeps working as a stop
        ' button.
        If istat Then Exit Sub            ' if error then logged in RecordTimr

        MainForm.ctlLiveModeDashBoard.m_RecordSettings.SetCOMRtsEnable(False)
        ' Record_Stopped finishes the change to STATE_STOPPED and resets the UI.
        g_iRecordingState = STATE_STOPPING           ' stop recording
    End Sub

    Public Sub Record_Stopped()

        Try
            ' RTS is turned off again here even though Record_Stop did so, because Record_Stopped
            ' also runs after stops that did not go through Record_Stop.
            MainForm.ctlLiveModeDashBoard.m_RecordSettings.SetCOMRtsEnable(False)
            m_PluginManager.SendMessageToPlugins("RECORDING_STOPPED", "", Nothing)

            RecordingStatusPanel.Visible = False
            LoadLastCaptureButton.Visible = True
            ' The button and filename reset runs only when a recording was in progress; the fan,
            ' play stop and refresh steps below always run.
            If (g_iRecordingState <> STATE_STOPPED) Then
                RecordButton.Image = My.Resources.RecordNormalRed
                LoadLastCaptureButton.Enabled = True

                ' prepare for next capture if autoincrement enabled
                If m_RecordSettings.AutoIncrement And VidSourceCamerasOption.Checked Then
                    TrialNumberUpDown.Value += 1
                    SendFilename()
                Else
                    m_bFileExists = True                ' force an overwrite check
                    RecordButton.Enabled = False        ' force an overwrite check
                    OKtoOverwrite_CheckBox.Checked = False
                End If
                g_iRecordingState = STATE_STOPPED

                Cursor.Current = Cursors.Default
            End If

            ' if we played"LiveOn" hotkey to have it record next capture, then stop after next capture is done
            If bRecordStartedLiveMode Then
                Play_Stop()
            End If
            frmQuickFiles.RefreshMe()
            RefreshMe()

            If m_RecordSettings.TurnFanOffWhileRecording Then Cameras_SetFanLevel(7)
            If ApplicationControl.GetCurrentApplication() <> 0 Then
                ApplicationControl.RecordingStopped()
            End If


        Catch ex As Exception
            MessageBox.Show("Record_Stopped exception = " & ex.ToString)
        End Try
    End Sub


    Public Property TrialName() As String
        Get
            Return TrialNameTextBox.Text
        End Get
        Set(ByVal value As String)
            TrialNameTextBox.Text = value
        End Set
    End Property

    Public Property TrialNum() As Integer
        Get
            ' CInt turns the up-down value into the integer trial number used in filenames.
            Return CInt(TrialNumberUpDown.Value)
        End Get
        Set(ByVal value As Integer)
            TrialNumberUpDown.Value = value
        End Set
    End Property

    Private Sub OKtoOverwrite_CheckBox_Click(sender As Object, e As EventArgs) Handles OKtoOverwrite_CheckBox.Click
        ' Going through the property writes the same value back to the box and then calls
        ' CheckOKtoRecord, so the Record button follows each tick.
        OkToOverwrite = OKtoOverwrite_CheckBox.Checked
    End Sub

    Private Sub TrialNameTextBox_Change(ByVal sender As Object, ByVal e As EventArgs) Handles TrialNameTextBox.Change
        ' Clearing the name locks recording at once, since there is no file to write; any other
        ' change resets the trial number to 1 and rebuilds the filename.
        If TrialNameTextBox.Text.Length = 0 Then
            OKtoOverwrite_CheckBox.AutoCheck = False
            OKtoOverwrite_CheckBox.Checked = False
            RecordButton.Enabled = False
        Else
            TrialNumberUpDown.SetValue(1)
            SendFilename()
        End If
    End Sub

    Private Sub TrialNumberUpDown_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles TrialNumberUpDown.ValueChanged
        ' Each number change rebuilds the filename, which redoes the exists check and the
        ' overwrite reset.
        SendFilename()
    End Sub

    Public Property OkToOverwrite() As Boolean
        Get
            Return OKtoOverwrite_CheckBox.Checked
        End Get
        Set(value As Boolean)
            OKtoOverwrite_CheckBox.Checked = value
            CheckOKtoRecord()
        End Set
    End Property


    Private Sub LoadLastCaptureButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LoadLastCaptureButton.Click
        Try
            ' In VB string comparison Nothing equals "", so this also catches the case where
            ' nothing has been recorded since start-up.
            If m_PreviousFilename = "" Then
                MsgBox("There is no previously recorded capture", MsgBoxStyle.OkOnly, Nothing)
                Exit Sub
            End If
            Dim dirName As String
            dirName = Path.GetDirectoryName(m_PreviousFilename)
            ' Compared case-insensitively under Option Compare Text; loading a capture from
            ' another directory needs confirmation because it changes the working directory.
            If dirName <> CurDir() Then
                If (MsgBox("The last recorded capture is in a different directory. Loading it will change the working directory. Do you wish to continue?",
                        vbYesNo, Nothing) = MsgBoxResult.No) Then Return
            End If

            Dim DialogResult As System.Windows.Forms.DialogResult = MainForm.QuerySaveCurrentCapture()
            ' Cancel in the save prompt keeps the current capture loaded.
            If DialogResult = Windows.Forms.DialogResult.Cancel Then
                Exit Sub
            End If
            MainForm.LoadCapture(m_PreviousFilename, False, False, False)
            SettingsPopup.RefreshMe()
            TimeLinesForm.Update()
        Catch ex As Exception
            MessageBox.Show("LoadLastButton exception = " & ex.ToString)
        End Try
    End Sub

    Public Sub RefreshSettingsSummary()
        Dim str As String = "Capture Data:"
        Dim num As Integer = 0
        Dim numEvents As Integer = 0
        ' The prefix shows only for post-trigger recording from cameras.
        If m_RecordSettings.PostTriggerEnabled And g_iCollectionSource = SOURCE_E1 Then str = str + "PT: "
        ' Each enabled item adds its name and a comma, with a space between items. Example: only
        ' camera and analog on gives "Capture Data: Camera, Analog" once the last comma is
        ' trimmed.
        If m_RecordSettings.Record_VC Then
            If num > 0 Then str = str + " "
            str = str + " Camera,"
            num += 1
        End If
        If m_RecordSettings.Record_Analog Then
            If num > 0 Then str = str + " "
            str = str + "Analog,"
            num += 1
        End If
        If m_RecordSettings.Record_ReferenceVideo Then
            If num > 0 Then str = str + " "
            str = str + "Video,"
            num += 1
        End If
        If m_RecordSettings.Record_Audio Then
            If num > 0 Then str = str + " "
            str = str + "Audio,"
            num += 1
        End If
        If m_RecordSettings.Record_CyberGloves Then
            If num > 0 Then str = str + " "
            str = str + "Cyberglove,"
            num += 1
        End If
        If m_RecordSettings.Record_TrackedAscii Then
            If num > 0 Then str = str + " "
            str = str + "Track ASCII,"
            num += 1
            numEvents += 1
        End If
        If m_RecordSettings.Record_TrackedBinary Then
            If num > 0 Then str = str + " "
            str = str + "Track Binary,"
            num += 1
            numEvents += 1
        End If
        If m_RecordSettings.Record_Events Then
            If num > 0 Then str = str + " "
            str = str + "Event,"
            num += 1
        End If
        If m_RecordSettings.Record_Skeleton Then
            If num > 0 Then str = str + " "
            str = str + "Skeleton,"
            num += 1
        End If
        If m_RecordSettings.Record_Async Then
            If num > 0 Then str = str + " "
            str = str + "Async,"
        End If
        SettingsSummaryLabel.Text = str.TrimEnd(",")

        CheckForLabelRunOver()
        ' Running after the summary means changes to what is recorded also re-decide whether
        ' Record is enabled.
        CheckOKtoRecord()
    End Sub

    Public Sub CheckForLabelRunOver()
        ToolTip1.SetToolTip(SettingsSummaryLabel, SettingsSummaryLabel.Text)

        ' When the label runs into the overwrite box, its maximum width is cut by the overlap and
        ' an ellipsis is shown; the tooltip set above still gives the full text. Example: label
        ' from x 100 with width 300 ends at 400, box at 350, so the limit is 250.
        If SettingsSummaryLabel.Bounds.IntersectsWith(OKtoOverwrite_CheckBox.Bounds) Then
            Dim labelRight = SettingsSummaryLabel.Bounds.Location.X + SettingsSummaryLabel.Bounds.Width
            Dim box = OKtoOverwrite_CheckBox.Location.X
            Dim diff = labelRight - box
            Dim len = SettingsSummaryLabel.Width - diff
            SettingsSummaryLabel.AutoEllipsis = 1
            SettingsSummaryLabel.MaximumSize = New Drawing.Size(len, SettingsSummaryLabel.Height)
        Else    'Set maximum length back to what it was
            SettingsSummaryLabel.Width = SettingsSummaryLabel.Text.Length
            ' A maximum size of 0 by 0 means no limit in WinForms, so the label can grow again.
            SettingsSummaryLabel.MaximumSize = New Drawing.Size(0, 0)
        End If
    End Sub

    ' Enables or disables the Rec Button based on OK_To_Overwrite and other restrictions
    Public Sub CheckOKtoRecord()
        ' Skipped while recording so the button keeps working as the stop control.
        If Not g_bInit Then Exit Sub
        If g_iRecordingState = STATE_RUNNING Then Exit Sub

        Dim Ok2Rec As Boolean = False
        Dim tmp As String = m_CurrentFilename.ToLower()
        If m_CurrentFilename.Length = 0 Or m_CurrentFilename.Trim().ToLower.Equals(".cap") Then       ' cap extension is start of default file name, do not record
            Ok2Rec = False
        ElseIf m_bFileExists Then            'Overwrite question.
            Ok2Rec = OKtoOverwrite_CheckBox.Checked
        Else

            ' Cameras can record if any of raw camera, tracked binary or tracked ASCII data is
            ' chosen; raw files can only yield tracked output, so only the two tracked kinds
            ' count.
            If g_iCollectionSource = SOURCE_E1 Then
                Ok2Rec = m_RecordSettings.Record_VC Or
                          m_RecordSettings.Record_TrackedBinary Or
                          m_RecordSettings.Record_TrackedAscii
            ElseIf g_iCollectionSource = SOURCE_RAWFILES Then
                Ok2Rec = m_RecordSettings.Record_TrackedBinary Or
                          m_RecordSettings.Record_TrackedAscii
            Else
                Ok2Rec = False
            End If
        End If

        RecordButton.Enabled = Ok2Rec
        ' CInt of a VB Boolean gives -1 for True and 0 for False, so that is what
        ' SetRecordingPossible receives.
        SetRecordingPossible(CInt(RecordButton.Enabled))
    End Sub

    Sub CheckOKtoRun()
        ' Any other source value leaves the Run button as it was.
        If g_iCollectionSource = SOURCE_E1 Then
            RunButton.Enabled = True
        ElseIf g_iCollectionSource = SOURCE_NONE Then
            RunButton.Enabled = False
        ElseIf g_iCollectionSource = SOURCE_RAWFILES Then
            RunButton.Enabled = True
        End If
    End Sub

    Private Sub CalibrateBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        If g_iCollectionSource = SOURCE_E1 Then
            ' Only when the camera system reports 0 must a master camera be chosen before
            ' calibrating; an index of -1 means none is set.
            If Cameras_GetCameraSystem() = 0 Then
                If (Eagle_GetMasterCameraIndex() = -1) Then
                    MsgBox("No master camera is set. Choose a master camera before calibrating.", MsgBoxStyle.OkOnly, Nothing)
                    Exit Sub
                End If
            End If
        End If
        CalWiz.LoadOrPop(Nothing)
    End Sub


    Private Sub FifoSlider_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles FifoSlider.Scroll
        ' The slider position maps straight to a frame index from 0 to 255.
        FIFO_SetFrameNumber(FifoSlider.Value)
    End Sub

    Public Sub NextFrame_HotKey()
        ' Stepping wraps around the 256 slider positions: past 255 goes to 0, and PrevFrame_HotKey
        ' goes from 0 to 255.
        If FifoSlider.Value = 255 Then
            FifoSlider.Value = 0
        Else
            FifoSlider.Value += 1
        End If
        FIFO_SetFrameNumber(FifoSlider.Value)
    End Sub

    Public Sub PrevFrame_HotKey()
        If FifoSlider.Value = 0 Then
            FifoSlider.Value = 255
        Else
            FifoSlider.Value -= 1
        End If
        FIFO_SetFrameNumber(FifoSlider.Value)
    End Sub


    Private Sub CameraButtons_Resize(ByVal sender As Object, ByVal e As EventArgs) Handles ctlCameraButtons.Resize
        If g_bInit Then
            ' The dashboard is resized to fit whichever of the camera buttons or the calculate
            ' panel reaches lower, plus a margin of 6.
            MainForm.ctlLiveModeDashBoard.Height = Math.Max(ctlCameraButtons.Bottom, CalculatePanel.Bottom) + 6
        End If
    End Sub

    Private Sub LiveModeDashBoard_SizeChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Me.SizeChanged
        CheckForLabelRunOver()
    End Sub

    Private Sub CaptureDurationTextBox_Change(ByVal sender As Object, ByVal e As EventArgs) Handles CaptureDurationTextBox.Change
        ' The raw text is passed on at each edit, so partial input reaches SetSave_Duration while
        ' the user types.
        SetSave_Duration(CaptureDurationTextBox.Text)
    End Sub
End Class
