' Hosts the live-streaming screen: it builds panels of status rows for custom diagnostics,
' marker-set files and encoders, runs the record and run buttons, and shows frame and time-code
' counters. PrepareUI switches the main window into this mode, saves four processing-thread flags
' before forcing them on, subscribes to run-state and redraw events, and then shows the start
' dialog. Cleanup undoes those steps in the same groups, and then either reloads or saves the
' system setup depending on whether that dialog was canceled. Subclasses supply the diagnostic
' rows, the settings UI and the per-format recording choices through overridable methods. At most
' one fix dialog is tracked at a time, and custom commands are forwarded to it while it is
' visible.
Option Compare Text
Option Strict On

Imports System.Threading
Imports System.Runtime.InteropServices.Marshal
Imports DevComponents.DotNetBar

Partial Class LiveStreamControl
    Inherits ApplicationControl


#Region "Member Variables"

    ''' <summary>
    ''' Thread flags read in PrepareUI before it forces them on; Cleanup writes these back so the
    ''' earlier settings return when the mode is left.
    ''' </summary>
    Private m_bCachedTracking As Boolean
    Private m_bCachedIdentifying As Boolean
    Private m_bCachedSkeleton As Boolean
    Private m_bCachedEvents As Boolean
    ''' <summary>
    ''' Set from the start dialog's result in PrepareUI and in the unload button handler; Cleanup
    ''' reads it to choose between reloading and saving the system setup.
    ''' </summary>
    Private m_bStartupCanceled As Boolean = False
    ''' <summary>
    ''' Applied to each diagnostic row as it is added, so a change only affects rows added
    ''' afterwards.
    ''' </summary>
    Private m_iTypeCoumnWidth As Integer = 75
    Private m_bHideCustomPanelWhenEmpty As Boolean = True
    ''' <summary>
    ''' Passed to each StartLiveStream dialog this control creates.
    ''' </summary>
    Private m_CheckNumberOfCameras As Boolean = True
    ''' <summary>
    ''' Periodic redraw timer created in the Load handler and disposed in Cleanup; it stays Nothing
    ''' in the designer and after Cleanup.
    ''' </summary>
    Private m_RedrawThread As System.Threading.Timer = Nothing

    ''' <summary>
    ''' The single fix dialog being tracked and the diagnostic that opened it; OpenDialog sets both
    ''' together and they are cleared together when the dialog hides.
    ''' </summary>
    Private m_CurrentFixDialog As FixDialog = Nothing
    Private m_CurrentFixDialogOwner As LiveStreamDiagnostic = Nothing

#End Region

#Region "Methods"

    ''' <summary>
    ''' Runs on every visibility change of the tracked dialog but only acts when it becomes hidden;
    ''' unhooking before clearing the fields lets the next OpenDialog start fresh without attaching
    ''' this handler twice.
    ''' </summary>
    Private Sub FixDialogHidden(Sender As Object, Args As EventArgs)
        If Not m_CurrentFixDialog.Visible Then
            RemoveHandler m_CurrentFixDialog.VisibleChanged, AddressOf FixDialogHidden
            m_CurrentFixDialog = Nothing
            m_CurrentFixDialogOwner = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Only one fix dialog is tracked at once. If one is already open, the Diag argument is not
    ''' used: a different owner gets a message, and in every case the existing dialog is popped
    ''' again instead.
    ''' </summary>
    Protected Sub OpenDialog(Owner As LiveStreamDiagnostic, Diag As FixDialog)
        If m_CurrentFixDialog IsNot Nothing Then
            If Owner IsNot m_CurrentFixDialogOwner Then
                MsgBox("Another diagnostic is already opened", MsgBoxStyle.OkOnly, Nothing)
            End If
            m_CurrentFixDialog.LoadOrPop(Nothing)
        Else
            m_CurrentFixDialogOwner = Owner
            m_CurrentFixDialog = Diag
            ' Hooking visibility frees the slot once the user closes the dialog, without the
            ' caller having to report it.
            AddHandler m_CurrentFixDialog.VisibleChanged, AddressOf FixDialogHidden
            Diag.LoadOrPop(Nothing)
        End If
    End Sub

#End Region

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' The capture loader is set up to show only its loader part, and the whole playback panel is
    ''' visible only when AppDebugMode is on.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        Me.m_LoadCaptureHelper.ShowCaptureLoader(True)
        Me.m_LoadCaptureHelper.ShowDirectoryHistory(False)
        Me.m_LoadCaptureHelper.ShowQuickFiles(False)
        Me.ShowCaptureLoader = AppDebugMode

    End Sub

    ''' <summary>
    ''' Called by the redraw timer on a thread-pool thread rather than the UI thread, and requests a
    ''' main-display redraw with the argument -1.
    ''' </summary>
    Private Sub RequestRedrawCallback(State As Object)
        MainDisplay_RequestRedraw(-1)
    End Sub

    Public Property TypeCoumnWidth() As Integer
        Get
            Return m_iTypeCoumnWidth
        End Get
        Set(ByVal value As Integer)
            m_iTypeCoumnWidth = value
        End Set
    End Property

    ''' <summary>
    ''' The application name is whatever the title label currently shows, so setting Title also
    ''' changes this name.
    ''' </summary>
    Protected Overrides Function GetApplicationName() As String
        Return m_lblTitle.Text
    End Function
    Public Property HideCustomWhenEmpty() As Boolean
        Get
            Return m_bHideCustomPanelWhenEmpty
        End Get
        Set(ByVal value As Boolean)
            m_bHideCustomPanelWhenEmpty = value
        End Set
    End Property

    ''' <summary>
    ''' Rebuilds the custom panel from the subclass's list. The panel is hidden only when the list
    ''' is Nothing or empty and HideCustomWhenEmpty is True; otherwise it is shown with the
    ''' subclass's title, even when it has no rows.
    ''' </summary>
    Protected Sub LoadCustomDiagnostics()
        Dim Custom As List(Of LiveStreamDiagnostic) = GetCustomDiagnostics()

        If ((Custom Is Nothing) OrElse (Custom.Count = 0)) AndAlso m_bHideCustomPanelWhenEmpty Then
            m_CustomPanel.Visible = False
        Else
            m_CustomPanel.Visible = True
            m_CustomPanel.TitleText = GetCustomDiagnosticsTitle()

            ' Existing rows are collected first and removed in a second loop, because removing
            ' from Controls while enumerating it would throw; children that are not diagnostics,
            ' such as labels, are kept.
            Dim AllButtons As New List(Of Control)

            For Each ctl As Control In m_CustomPanel.Controls
                If TypeOf (ctl) Is LiveStreamDiagnostic Then
                    AllButtons.Add(ctl)
                End If
            Next

            For Each ctl As Control In AllButtons
                m_CustomPanel.Controls.Remove(ctl)
            Next

            ' Rows start 33 pixels from the panel top and AddDiagnostic advances this by 23 per
            ' row, so the first three rows sit at 33, 56 and 79.
            Dim YLoc As Integer = 33
            Dim BtnHeight As Integer = 29

            If Custom IsNot Nothing Then

                For Each Diagnostic As LiveStreamDiagnostic In Custom
                    ' Nothing entries in the list are skipped without leaving a gap.
                    If Diagnostic IsNot Nothing Then
                        AddDiagnostic(Diagnostic, m_CustomPanel, YLoc)
                    End If
                Next

            End If
        End If
    End Sub

    ''' <summary>
    ''' Syncs the loaded marker sets with the .mars and .prop files in the current directory, then
    ''' builds one row per loaded marker set. Nothing happens when the objects panel is hidden.
    ''' </summary>
    Private Sub LoadAllObjects()
        If Not ShowObjectsPanel Then
            Exit Sub
        End If

        ' CurDir is the process working directory, which can change at run time, so the scanned
        ' folder depends on it.
        Dim Files() As String = System.IO.Directory.GetFiles(CurDir())
        Dim iNumberOfMarkerSets As Integer = Orion_GetNumberOfMarkerSets(CAP_LIVE)

        ' get a list of all the .mars (or .prop) files in the program directory
        Dim MarsFiles As New List(Of String)
        For Each file As String In Files
            If (file.EndsWith(".mars") OrElse file.EndsWith(".prop")) Then
                MarsFiles.Add(file)
            End If
        Next

        ' get the files loaded by EVaRT
        Dim MarsLoadedFiles As New List(Of String)
        ' Each loaded set's filename is read into a 256-character buffer. The list lookups below
        ' use exact string equality, so a file counts as loaded only when its stored name equals
        ' the scanned path string.
        For i As Integer = 0 To (iNumberOfMarkerSets - 1)
            Dim sb As New Text.StringBuilder(256)
            MarkerSet_GetFilename(i, sb)
            MarsLoadedFiles.Add(sb.ToString)
        Next

        ' find out the new ones that are not loaded
        Dim MarsToLoad As New List(Of String)
        For Each file As String In MarsFiles
            If Not MarsLoadedFiles.Contains(file) Then
                MarsToLoad.Add(file)
            End If
        Next

        ' find out if any of the loaded ones have gone away
        Dim MarsToUnload As New List(Of String)
        For i As Integer = 0 To (iNumberOfMarkerSets - 1)
            Dim sb As New Text.StringBuilder(256)
            MarkerSet_GetFilename(i, sb)
            Dim sFilename As String = sb.ToString
            If Not MarsFiles.Contains(sFilename) Then
                MarsToUnload.Add(sFilename)
            End If
        Next

        ' now get rid of old ones
        If (MarsToLoad.Count <> 0) OrElse (MarsToUnload.Count <> 0) Then
            ' Any difference in either direction triggers a full reload rather than adding or
            ' removing single sets. Playback is stopped first, old rows are dropped, all sets are
            ' removed and every scanned file is added again. Example: with two files on disk and
            ' one loaded, both files are re-added.
            BlockingStopPlayback()

            Dim AllButtons As New List(Of Control)
            For Each ctl As Control In m_ObjectsPanel.Controls
                Dim diag As LiveStreamDiagnostic = TryCast(ctl, LiveStreamDiagnostic)
                If diag IsNot Nothing Then
                    AllButtons.Add(ctl)
                End If
            Next

            For Each ctl As Control In AllButtons
                m_ObjectsPanel.Controls.Remove(ctl)
            Next

            Orion_RemoveAllMarkerSets(CONTEXT_THIS)
            ' now add all the marker sets
            For Each file As String In MarsFiles
                If Orion_AddMarkerSet(CAP_LIVE, file) <> 0 Then
                End If
            Next

        End If

        Dim YLoc As Integer = 33
        Dim BtnHeight As Integer = 29
        ' The row count comes from what is actually loaded after the sync, so a file that failed
        ' to add gets no row; the subclass builds each row from the marker-set index.
        Dim iNumberOfMarkersToLoad As Integer = Orion_GetNumberOfMarkerSets(CAP_LIVE)

        For i As Integer = 0 To iNumberOfMarkersToLoad - 1

            Dim diag As LiveStreamDiagnostic = CreateMarkerSetDiagnostic(i)
            If diag IsNot Nothing Then
                AddDiagnostic(diag, m_ObjectsPanel, YLoc)
            End If
        Next
        ' The empty-message label depends on the files found on disk, not on the number of loaded
        ' sets.
        lblNoMarkerSets.Visible = (MarsFiles.Count = 0)


    End Sub
    ''' <summary>
    ''' Rebuilds the encoder rows from scratch on each call, one per COM encoder device reported,
    ''' using the same remove-then-add pattern as the other panels.
    ''' </summary>
    Private Sub PopulateEncodersList()
        Dim AllButtons As New List(Of Control)
        For Each ctl As Control In m_EncodersPanel.Controls
            Dim diag As LiveStreamDiagnostic = TryCast(ctl, LiveStreamDiagnostic)
            If diag IsNot Nothing Then
                AllButtons.Add(ctl)
            End If
        Next

        For Each ctl As Control In AllButtons
            m_EncodersPanel.Controls.Remove(ctl)
        Next

        Dim YLoc As Integer = 33
        Dim iNumberOfEncoders As Integer = DEV_GetDeviceCount(AsyncDeviceType.COMEncoder)

        For i As Integer = 0 To iNumberOfEncoders - 1

            Dim diag As LiveStreamDiagnostic = CreateEncoderDiagnostic(i)
            If diag IsNot Nothing Then
                AddDiagnostic(diag, m_EncodersPanel, YLoc)

            End If
        Next

    End Sub

    ''' <summary>
    ''' Places a row 23 pixels high, stretched to the panel width less 6 pixels on each side and
    ''' anchored to resize with the panel. YPos is ByRef, so successive calls stack rows 23 pixels
    ''' apart.
    ''' </summary>
    Private Sub AddDiagnostic(Diagnostic As LiveStreamDiagnostic, Panel As Control, ByRef YPos As Integer)
        Diagnostic.Location = New System.Drawing.Point(6, YPos)
        Diagnostic.Size = New System.Drawing.Size(Panel.Width - 12, 23)
        Diagnostic.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
        Diagnostic.TypeColumnWidth = m_iTypeCoumnWidth

        Panel.Controls.Add(Diagnostic)
        YPos += 23

        ' The panel only grows, never shrinks, and keeps a 5-pixel margin below the last row.
        ' Example: with panel height 60 and YPos 33, the row bottom is 56, which exceeds 55, so
        ' the height becomes 61.
        If (Diagnostic.Bottom > (Panel.Height - 5)) Then
            Panel.Height = Diagnostic.Bottom + 5
        End If
    End Sub

#End Region

#Region "Methods"


    ''' <summary>
    ''' Handler for the redraw-graphics event subscribed in PrepareUI. The frame counter is shown
    ''' one-based, so frame 0 displays as 1. The time code uses the zero-based frame plus the
    ''' offset, so frame 99 with offset 10 is formatted from 109.
    ''' </summary>
    Private Sub RefreshMe(iType As Integer, iReason As Integer)
        ' update the frame counters
        Dim iCurrentFrame As Integer = FIFO_GetFrameNumber()
        FrameCount_Label.Text = CStr(iCurrentFrame + 1)
        Dim sb As New Text.StringBuilder(1024)
        Dim iTimeCodeOffset As Integer = TimeCode_GetOffset()
        TimeCode_Frames2String(iCurrentFrame + iTimeCodeOffset, sb, 1)
        TimeCode_Label.Text = sb.ToString

    End Sub

#End Region

#Region "Component Properties"

    Public Property CheckNumberOfCamerasWhenConnecting() As Boolean
        Get
            Return m_CheckNumberOfCameras
        End Get
        Set(ByVal value As Boolean)
            m_CheckNumberOfCameras = value
        End Set
    End Property

    Public Property Title() As String
        Get
            Return m_lblTitle.Text
        End Get
        Set(ByVal value As String)
            m_lblTitle.Text = value
        End Set
    End Property

    ''' <summary>
    ''' This visibility also gates LoadAllObjects, so hiding the panel before PrepareUI skips the
    ''' marker-set scan entirely.
    ''' </summary>
    Public Property ShowObjectsPanel() As Boolean
        Get
            Return m_ObjectsPanel.Visible
        End Get
        Set(ByVal value As Boolean)
            m_ObjectsPanel.Visible = value
        End Set
    End Property
    Public Property ObjectsPanelTitle() As String
        Get
            Return m_ObjectsPanel.TitleText
        End Get
        Set(ByVal value As String)
            m_ObjectsPanel.TitleText = value
        End Set
    End Property

    Public Property ShowEncodersPanel() As Boolean
        Get
            Return m_EncodersPanel.Visible
        End Get
        Set(ByVal value As Boolean)
            m_EncodersPanel.Visible = value
        End Set
    End Property

    Public Property ShowRecordingPanel() As Boolean
        Get
            Return m_pnlRecording.Visible
        End Get
        Set(ByVal value As Boolean)
            m_pnlRecording.Visible = value
        End Set
    End Property

    Public Property ShowFrameCounterPanel() As Boolean
        Get
            Return m_pnlFrameCounter.Visible
        End Get
        Set(ByVal value As Boolean)
            m_pnlFrameCounter.Visible = value
        End Set
    End Property

    Public Property ShowCaptureLoader() As Boolean
        Get
            Return m_pnlCapturePlayback.Visible
        End Get
        Set(ByVal value As Boolean)
            m_pnlCapturePlayback.Visible = value
        End Set
    End Property

    Public Property ShowSystemStatusPanel() As Boolean
        Get
            Return m_StatusPanel.Visible
        End Get
        Set(ByVal value As Boolean)
            m_StatusPanel.Visible = value
        End Set
    End Property

    ''' <summary>
    ''' These show or hide individual status rows, not whole panels.
    ''' </summary>
    Public Property ShowCameraNetworkStatus() As Boolean
        Get
            Return m_diagCameraNetwork.Visible
        End Get
        Set(ByVal value As Boolean)
            m_diagCameraNetwork.Visible = value
        End Set
    End Property

    Public Property ShowCalibrationStatus() As Boolean
        Get
            Return m_diagCalibration.Visible
        End Get
        Set(ByVal value As Boolean)
            m_diagCalibration.Visible = value
        End Set
    End Property

    Public Property ShowGenlockStatus() As Boolean
        Get
            Return m_diagGenlock.Visible
        End Get
        Set(ByVal value As Boolean)
            m_diagGenlock.Visible = value
        End Set
    End Property

    <System.ComponentModel.Editor(GetType(System.ComponentModel.Design.MultilineStringEditor), GetType(System.Drawing.Design.UITypeEditor))> _
    Public Property NoMarkerSetsMessage() As String
        Get
            Return lblNoMarkerSets.Text
        End Get
        Set(ByVal value As String)
            lblNoMarkerSets.Text = value
        End Set
    End Property
#End Region

#Region "Virtual Methods"

    ''' <summary>
    ''' The base versions show a message and return Nothing, so a subclass showing the objects or
    ''' encoders panel must override them. Callers skip Nothing, so the base leaves those panels
    ''' empty after one message per index.
    ''' </summary>
    Protected Overridable Function CreateMarkerSetDiagnostic(iMarkerSet As Integer) As LiveStreamDiagnostic
        MsgBox("Must override CreateMarkerSetDiagnostic", MsgBoxStyle.OkOnly, Nothing)
        Return Nothing
    End Function

    Protected Overridable Function CreateEncoderDiagnostic(iEncoder As Integer) As LiveStreamDiagnostic
        MsgBox("Must override CreateEncoderDiagnostic", MsgBoxStyle.OkOnly, Nothing)
        Return Nothing
    End Function

    ''' <summary>
    ''' Returning Nothing, as the base does, makes PrepareUI hide the settings panel.
    ''' </summary>
    Protected Overridable Function CreateSettingsUI() As Control
        Return Nothing
    End Function

    Protected Overridable Function GetCustomDiagnosticsTitle() As String
        Return ""
    End Function

    ''' <summary>
    ''' Nothing or an empty list hides the custom panel when HideCustomWhenEmpty is set.
    ''' </summary>
    Protected Overridable Function GetCustomDiagnostics() As List(Of LiveStreamDiagnostic)
        Return Nothing
    End Function

    ''' <summary>
    ''' The base handling runs first; the command then also goes to the tracked fix dialog, but only
    ''' while that dialog is visible.
    ''' </summary>
    Protected Overrides Sub DoCustom(WhatToDo As String, ParamArray Args() As Object)
        MyBase.DoCustom(WhatToDo, Args)

        If m_CurrentFixDialog IsNot Nothing Then
            If m_CurrentFixDialog.Visible Then
                m_CurrentFixDialog.Custom(WhatToDo, Args)
            End If
        End If

    End Sub
    Public Overrides Sub SelectedMarkerSetChanged()
        ' Intentionally left blank
    End Sub
    Public Overrides Function GetApplicationProgramMode() As Integer
        Return LIVEMODE
    End Function

    ''' <summary>
    ''' Switches modes in a fixed order: settings UI, hiding main-window parts, a single 3D pane,
    ''' clearing graphs, building the three diagnostic panels, then thread flags, subscriptions and
    ''' finally the modal start dialog. Returns False only when that dialog is canceled.
    ''' </summary>
    Protected Overrides Function PrepareUI() As Boolean
        Dim Settings As Control = CreateSettingsUI()

        If Settings IsNot Nothing Then
            m_SettingsPanel.Visible = True
            m_SettingsPanel.Controls.Add(Settings)
            Settings.Dock = DockStyle.Top
        Else
            m_SettingsPanel.Visible = False
        End If

        HideSmartForms()

        HideMenus()
        HideControl(MainForm.LiveToolStrip)
        HideControl(MainForm.ctlLiveModeDashBoard)
        HideControl(MainForm.ctlMainMarkerSetSelector)
        g_HotKeysForm.SetActive(False)
        ShowControl(MainForm.btnReturnToCortex)

        MainForm.GraphicsControl.ChangePaneConfiguration(GraphicsDisplay.PaneConfiguration.SinglePane, Nothing, 0)
        MainForm.GraphicsControl.BindPane(1, TYPE_3D, Nothing, "")

        UserGraphs_Clear()
        DrawRuler_SetDrawEvents(0)
        DrawRuler_SetDrawCycles(0)

        LoadCustomDiagnostics()

        LoadAllObjects()

        PopulateEncodersList()

        ' The flags must be cached before they are forced to 1 below; otherwise Cleanup would
        ' restore the forced values.
        m_bCachedTracking = (Threads_GetTracking() <> 0)
        m_bCachedIdentifying = (Threads_GetIdentifying() <> 0)
        m_bCachedSkeleton = (Threads_GetCalcSkeleton() <> 0)
        m_bCachedEvents = (Threads_GetDetectEvents() <> 0)

        ' Lets pending window messages run after the panels are rebuilt and before the flags
        ' change and the start dialog opens.
        Application.DoEvents()

        Threads_SetTracking(1)
        Threads_SetIdentifying(1)
        Threads_SetCalcSkeleton(1)
        Threads_SetDetectEvents(1)
        ' The dashboard's check boxes are refreshed so they show the flags just forced on.
        MainForm.ctlLiveModeDashBoard.RefreshCheckBoxes()

        coRTex.Events.RunStateChangedSubscribe(AddressOf HandleRunStateChanged)
        coRTex.Events.DoRedrawGraphicsSubscribe(AddressOf RefreshMe)

        ' Reset so that a cancel from an earlier session does not carry over if this dialog is
        ' accepted.
        m_bStartupCanceled = False

        ' The dialog's result is the only thing that decides whether PrepareUI reports success.
        Dim Dia As New StartLiveStream(m_CheckNumberOfCameras)
        Dim iRes As DialogResult = Dia.LoadOrPopDialog()
        m_bStartupCanceled = (iRes = DialogResult.Cancel)

        Return Not m_bStartupCanceled

    End Function

    ''' <summary>
    ''' Reverses PrepareUI. CInt on a Boolean gives -1 for True and 0 for False, so those are the
    ''' values written back.
    ''' </summary>
    Protected Overrides Function Cleanup() As Boolean
        Threads_SetTracking(CInt(m_bCachedTracking))
        Threads_SetIdentifying(CInt(m_bCachedIdentifying))
        Threads_SetCalcSkeleton(CInt(m_bCachedSkeleton))
        Threads_SetDetectEvents(CInt(m_bCachedEvents))

        MainForm.ctlLiveModeDashBoard.RefreshCheckBoxes()

        ' Unsubscribes the same two handlers that PrepareUI subscribed, so the events stop
        ' reaching this control once the mode is left.
        coRTex.Events.RunStateChangedUnsubscribe(AddressOf HandleRunStateChanged)
        coRTex.Events.DoRedrawGraphicsUnsubscribe(AddressOf RefreshMe)

        ' After a canceled startup, the stored setup is reloaded and the status bar says why;
        ' otherwise the current setup is saved. Each main-window call goes through its own Invoke.
        If m_bStartupCanceled Then
            ' Magically reload the system setup 
            MyBase.Invoke(Sub()
                              MainForm.LoadSystemSetup()
                          End Sub)
            MyBase.Invoke(Sub()
                              MainForm.SetStatusBarText("Reloaded the System Setup because the CamTrak startup was canceled.", True)
                          End Sub)
        Else
            MyBase.Invoke(Sub()
                              MainForm.SaveSystemSetup()
                          End Sub)
        End If

        ' Stop the redraw timer
        If m_RedrawThread IsNot Nothing Then
            ' Disposing the timer here, rather than on unload, stops the periodic redraw requests
            ' that began in Load.
            m_RedrawThread.Dispose()
            m_RedrawThread = Nothing
        End If
        Return True
    End Function

    Protected Overrides Function ShowInitializing() As Boolean
        Return False
    End Function

    ''' <summary>
    ''' Finds a row by marker-set name, which relies on each row's CallbackData holding its
    ''' marker-set index. Under Option Compare Text the name match ignores case. Returns Nothing
    ''' when no row matches.
    ''' </summary>
    Protected Function FindObjectDiagnostic(ObjectName As String) As LiveStreamDiagnostic
        For Each ctl As Control In m_ObjectsPanel.Controls
            If TypeOf (ctl) Is LiveStreamDiagnostic Then
                Dim diag As LiveStreamDiagnostic = DirectCast(ctl, LiveStreamDiagnostic)
                Dim sb As New System.Text.StringBuilder(256)

                MarkerSet_GetName(CInt(diag.CallbackData), sb)
                If sb.ToString = ObjectName Then
                    Return diag
                End If

            End If
        Next

        Return Nothing
    End Function

    ''' <summary>
    ''' Matches on the row's own name through String.Compare, which is case-sensitive whatever
    ''' Option Compare says. Returns Nothing when no row matches.
    ''' </summary>
    Protected Function FindEncoderDiagnostic(EncoderName As String) As LiveStreamDiagnostic
        For Each ctl As Control In m_EncodersPanel.Controls
            If TypeOf (ctl) Is LiveStreamDiagnostic Then
                Dim diag As LiveStreamDiagnostic = DirectCast(ctl, LiveStreamDiagnostic)
                If String.Compare(diag.DiagnosticName, EncoderName) = 0 Then
                    Return diag
                End If

            End If
        Next

        Return Nothing
    End Function

    ''' <summary>
    ''' Maps status 1 to OK, 0 to FAIL, and -1 or -2 to WARNING with different text; any other value
    ''' leaves the row unchanged.
    ''' </summary>
    Protected Sub UpdateGenlockDiagnostic()
        Select Case (Eagle_GetStudioSyncStatus())
            Case 1
                m_diagGenlock.UpdateStatus(LiveStreamDiagnostic.DiagnosticStatus.OK, "Valid genlock signal detected")
            Case 0
                m_diagGenlock.UpdateStatus(LiveStreamDiagnostic.DiagnosticStatus.FAIL, "No genlock signal detected")
            Case -1
                m_diagGenlock.UpdateStatus(LiveStreamDiagnostic.DiagnosticStatus.WARNING, "Invalid genlock signal detected")
            Case -2
                m_diagGenlock.UpdateStatus(LiveStreamDiagnostic.DiagnosticStatus.WARNING, "Incorrect genlock signal detected")
        End Select
    End Sub

#End Region

    ''' <summary>
    ''' Validates the dashboard's trial name plus ".cap" and updates the overwrite and record
    ''' controls. FilenameIsValid returns Nothing for a valid name and a reason string otherwise.
    ''' Example: an existing file with the box unchecked disables Record, and checking the box
    ''' enables it.
    ''' </summary>
    Public Sub CheckFilename()
        Dim filename As String = MainForm.ctlLiveModeDashBoard.BuildTrialName() & ".cap"
        Dim reason As String = FilenameIsValid(filename)
        If reason IsNot Nothing Then
            MsgBox("Invalid trial name entered: " & vbCrLf & reason, MsgBoxStyle.OkOnly, Nothing)
            ' An invalid name is cleared so the user must enter it again.
            TrialNameTextBox.Text = ""
        Else
            ' The relative name resolves against the current directory.
            Dim bExists As Boolean = IO.File.Exists(filename)
            If bExists Then
                OKtoOverwrite_CheckBox.Enabled = True

            Else
                OKtoOverwrite_CheckBox.Enabled = False
            End If
            ' Recording is allowed when nothing would be overwritten or when overwriting has been
            ' explicitly allowed.
            If (Not bExists) OrElse (OKtoOverwrite_CheckBox.Checked) Then
                RecordButton.Enabled = True
            Else
                RecordButton.Enabled = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Each edit pushes the name to the dashboard first, because CheckFilename builds the name from
    ''' the dashboard, not from this text box.
    ''' </summary>
    Private Sub TrialNameTextBox_Change(sender As Object, e As EventArgs) Handles TrialNameTextBox.Change
        MainForm.ctlLiveModeDashBoard.TrialName = Me.TrialNameTextBox.Text
        CheckFilename()
    End Sub

    ''' <summary>
    ''' Same order as the name handler: the dashboard's number is updated before validation.
    ''' </summary>
    Private Sub TrialNumberUpDown_ValueChanged(sender As Object, e As EventArgs) Handles TrialNumberUpDown.ValueChanged
        MainForm.ctlLiveModeDashBoard.TrialNum = CInt(TrialNumberUpDown.Value)
        CheckFilename()
    End Sub
    ''' <summary>
    ''' Hooks that decide, per format, whether a recording saves it. Each result is passed straight
    ''' to the matching SetSave call, and the base returns 0 for all of them.
    ''' </summary>
    Protected Overridable Function RecordVCX() As Integer
        Return 0
    End Function
    Protected Overridable Function RecordANB() As Integer
        Return 0
    End Function
    Protected Overridable Function RecordAVI() As Integer
        Return 0
    End Function
    Protected Overridable Function RecordWAV() As Integer
        Return 0
    End Function
    Protected Overridable Function RecordTRC() As Integer
        Return 0
    End Function
    Protected Overridable Function RecordTRB() As Integer
        Return 0
    End Function
    Protected Overridable Function RecordGTR() As Integer
        Return 0
    End Function
    Protected Overridable Function RecordEVT() As Integer
        Return 0
    End Function
    Protected Overridable Function RecordCGV() As Integer
        Return 0
    End Function
    Protected Overridable Function RecordEMG() As Integer
        Return 0
    End Function
    Protected Overridable Function RecordADD() As Integer
        Return 0
    End Function
    Private Sub RecordButton_Click(sender As System.Object, e As System.EventArgs) Handles RecordButton.Click
        ToggleRecord()
    End Sub
    ''' <summary>
    ''' Starts recording when stopped, stops it when running, and does nothing in any other state;
    ''' it always returns True.
    ''' </summary>
    Protected Function ToggleRecord() As Boolean
        If g_iRecordingState = STATE_STOPPED Then
            SetSave_VCX(RecordVCX())
            SetSave_ANB(RecordANB())
            SetSave_AVI(RecordAVI())
            SetSave_WAV(RecordWAV())
            SetSave_TRC(RecordTRC())
            SetSave_TRB(RecordTRB())
            SetSave_EVT(RecordEVT())
            SetSave_CGV(RecordCGV())
            SetSave_EMG(RecordEMG())
            SetSave_ADD(RecordADD())
            SetSave_GTR(RecordGTR())
            ' These outputs are turned off for every recording started here, whatever the subclass
            ' returns.
            SetSave_DIFF(0)
            SetSave_C3D(0)
            SetSave_UseExternalTrigger(0)
            SetSave_Duration(72000)
            ' The button shows a stop image as soon as recording starts; only DoRecordingStopped
            ' restores the record image.
            MainForm.ctlLiveModeDashBoard.Record_Start()
            RecordButton.Image = My.Resources.StopNormalRed
        ElseIf (g_iRecordingState = STATE_RUNNING) Then
            MainForm.ctlLiveModeDashBoard.Record_Stop()
            ' After stopping, the COM RTS line is switched off through the dashboard's record
            ' settings.
            MainForm.ctlLiveModeDashBoard.m_RecordSettings.SetCOMRtsEnable(False)
        End If
        Return True
    End Function
    Protected Overrides Sub DoRecordingStopped()
        RecordButton.Image = My.Resources.RecordNormalRed

    End Sub
    ''' <summary>
    ''' Run-state event handler; only STATE_RUNNING shows the pause image, and any other state shows
    ''' the run image.
    ''' </summary>
    Private Sub HandleRunStateChanged(iState As Integer)
        If iState = STATE_RUNNING Then
            'Control is now running
            RunButton.Image = My.Resources.Pause_Image
        Else
            RunButton.Image = My.Resources.Run_Image
            'Control is now stopped
        End If
    End Sub
    ''' <summary>
    ''' The click only starts or stops playback; the button image changes later through
    ''' HandleRunStateChanged. States other than running or stopped are ignored.
    ''' </summary>
    Private Sub RunButton_Click(sender As System.Object, e As System.EventArgs) Handles RunButton.Click
        If (g_iRunningState = STATE_RUNNING) Then
            MainForm.ctlLiveModeDashBoard.Play_Stop()
        ElseIf (g_iRunningState = STATE_STOPPED) Then
            MainForm.ctlLiveModeDashBoard.Play_Start()
        Else
        End If
    End Sub

    ''' <summary>
    ''' The timer fires first after 10 ms and then every 17 ms. It is not created in the designer,
    ''' so design view makes no redraw requests.
    ''' </summary>
    Private Sub LiveStreamControl_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        If Not Me.DesignMode Then
            m_RedrawThread = New System.Threading.Timer(AddressOf RequestRedrawCallback, Nothing, 10, 17)
        End If

    End Sub

    ''' <summary>
    ''' Reloads the system setup and shows the start dialog again, as at startup. A cancel here also
    ''' makes Cleanup reload the setup instead of saving it.
    ''' </summary>
    Private Sub UnloadButton_Click(sender As System.Object, e As System.EventArgs) Handles UnloadButton.Click
        ' Magically reload the system setup
        m_bStartupCanceled = False
        MainForm.LoadSystemSetup()

        Dim Dia As New StartLiveStream(m_CheckNumberOfCameras)
        Dim iRes As DialogResult = Dia.LoadOrPopDialog()
        m_bStartupCanceled = (iRes = DialogResult.Cancel)
    End Sub

End Class
