' Drives a multi-page calibration wizard by keeping a stack of wizard pages alongside a matching
' stack of stages. Next asks the current page to agree, then picks the following page from the
' current stage and the chosen main option and pushes it. Previous pops back and tells the
' restored page it has come back. Cancel and Finish both clear the stack and hide the form; one
' reloads a cancel calibration file and the other saves settings. When the live camera is not
' stopped, they only set a flag and stop playback, and the run-state callback finishes the load
' once the state reaches stopped.
Imports System.ComponentModel
Imports System.Text
Imports coRTex.EVaRT_dll_Declarations

Friend Class CalWiz
    Inherits SmartForm

    ''' <summary>
    ''' Number of pages on the stack; index m_nStack - 1 of m_PageStack and m_StageStack holds the
    ''' current page and its stage.
    ''' </summary>
    Private m_nStack As Integer = 0
    Private m_PageStack() As WizardPage_Base
    Private m_StageStack() As eStage
    Private m_CurrentPage As WizardPage_Base
    ''' <summary>
    ''' Set by PushPage and PopPage, and read by the event callbacks, HandleKey and CancelCal to
    ''' decide what is allowed.
    ''' </summary>
    Public m_CurrentStage As eStage
    Private Shared m_CameraTableWidth As Integer

    ''' <summary>
    ''' Shared, so one help popup serves every instance of the wizard.
    ''' </summary>
    Private Shared WithEvents m_helpPopup As New RTFPopup
    Private m_HelpFilename As String

    Public Enum eMainOption
        NONE
        AIMING
        FULL
        UPDATE
        REFINE
        FLOOR
    End Enum
    ''' <summary>
    ''' Holds an eMainOption value as an Integer so HandleKey can step it arithmetically; it is
    ''' persisted through ReadExtras/WriteExtras.
    ''' </summary>
    Public Shared m_MainOption As Integer

    Public Enum eStage
        CLOSED
        START
        SEED
        WAND_START
        WAND_COLLECTING
        WAND_COLLECTED
        WAND_PROCESSING
        ESTABLISH_ORIGIN
        AIM
        FLOOR
        REFINE_START
        REFINE_COLLECTING
        FINISH
    End Enum

    Private m_bUsingCustomSettings As Boolean
    Private m_bAutoShowHelp As Boolean
    ''' <summary>
    ''' Deferred-work flags, set when a load cannot run because the running state is not stopped,
    ''' and cleared by PossiblyLoadCalFile on the next stop.
    ''' </summary>
    Private m_bUnloadingCustomSettings As Boolean = False
    Private m_bLoadingCancel As Boolean = False
    Public Shared m_Filename_CalFrame As String
    Public Shared m_Filename_CalWand As String
    Public Shared m_Filename_CalFloor As String
    Public Shared m_Filename_CalRefine As String

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Two handlers subscribe to RunStateChanged, so every state change reaches both
        ' PossiblyLoadCalFile and PossiblyWandCollectingFinished.
        coRTex.Events.CollectionSourceChangedSubscribe(AddressOf RefreshTitle)
        coRTex.Events.DoRedrawGraphicsSubscribe(AddressOf WandCollecting_Refresh)
        coRTex.Events.RunStateChangedSubscribe(AddressOf PossiblyLoadCalFile)
        coRTex.Events.RunStateChangedSubscribe(AddressOf PossiblyWandCollectingFinished)

        m_helpPopup.Width = 680

    End Sub

    ''' <summary>
    ''' Ends wand collection when the run stops while the wand calibration still reports a nonzero
    ''' collecting state.
    ''' </summary>
    Public Sub PossiblyWandCollectingFinished(ByVal iState As Integer)
        If iState <> STATE_STOPPED Then Exit Sub
        If CalWand_IsCollecting <> 0 Then
            CalWand_StoppedCollecting()
        End If
    End Sub

    ''' <summary>
    ''' With raw files as the source, the form is disabled during wand start or wand collecting
    ''' until the state is stopped; with other sources it is always re-enabled. On a stop it then
    ''' runs at most one pending load, and a pending custom-settings unload takes precedence over a
    ''' pending cancel.
    ''' </summary>
    Public Sub PossiblyLoadCalFile(ByVal iState As Integer)
        If g_iCollectionSource = SOURCE_RAWFILES Then
            If m_CurrentStage = eStage.WAND_START Or m_CurrentStage = eStage.WAND_COLLECTING Then
                If iState <> STATE_STOPPED Then
                    Me.Enabled = False
                Else
                    Me.Enabled = True
                End If
            End If
        Else
            Me.Enabled = True
        End If

        If iState <> STATE_STOPPED Then Exit Sub

        '
        ' We might be losing live camera settings and reverting to file camera settings.
        '
        If m_bUnloadingCustomSettings Then
            '
            ' Uh-oh.   We wanted to unload the camera settings, but couldn't because it
            ' was busy collecting.   Now is our chance to unload it.
            '
            m_bUnloadingCustomSettings = False
            Dim sFilename As String = g_UserFilesDir & "\System\CancelCal.cal"
            Calibration_LoadCustomSettings(sFilename)
        ElseIf m_bLoadingCancel Then
            '
            ' User pressed cancel.  We said to ourself we should load the cancel file,
            ' but the live camera was busy.  This is our chance...
            '
            m_bLoadingCancel = False
            '
            Dim sFilename As String = g_UserFilesDir & "\System\CancelCal.cal"
            ' Same choice as in CancelCal: custom-settings mode reloads the whole calibration,
            ' otherwise only the camera calibration is reloaded.
            If m_bUsingCustomSettings Then
                Calibration_Load(sFilename, 1)
            Else
                CameraCalibration_Load(sFilename, 1)
            End If
        Else
            ' Nothing was pending, so neither the refreshes nor the playback restart run.
            Exit Sub
        End If

        MainForm.RefreshStatusBar()
        MainForm.ctlLiveModeDashBoard.RefreshMe()
        MainForm.ctlCamerasPanel.RefreshMe()

        ' Blocks the calling thread for half a second between the refreshes and the playback
        ' restart.
        Sleep(500)

        MainForm.ctlLiveModeDashBoard.Play_Start()

    End Sub

    ''' <summary>
    ''' Closes the outgoing page, grows both arrays by one slot, and stores the new page at index
    ''' m_nStack before incrementing. Example: with one page (m_nStack = 1) the arrays get upper
    ''' bound 1, the new page lands at index 1, and the count becomes 2.
    ''' </summary>
    Private Sub PushPage(ByVal Page As WizardPage_Base, ByVal Stage As eStage)
        If Not m_CurrentPage Is Nothing Then
            m_CurrentPage.DoClose()
        End If

        ReDim Preserve m_PageStack(m_nStack)
        ReDim Preserve m_StageStack(m_nStack)

        PagePanel.Controls.Clear()
        m_PageStack(m_nStack) = Page
        m_StageStack(m_nStack) = Stage
        m_nStack += 1

        m_CurrentPage = Page
        m_CurrentStage = Stage

        ' DoOpen receives 1 here and -1 in PopPage, which tells the page whether it was reached
        ' going forward or coming back.
        m_CurrentPage.DoOpen(1)

        ' SizeToFit reads the page's own size against the panel, so it runs before the page is
        ' parented and docked.
        SizeToFit()
        Refresh()

        Page.Parent = PagePanel
        RefreshTitle()

        ' Previous stays disabled on the first page, so the stack cannot be popped to empty from
        ' the buttons.
        Btn_Prev.Enabled = m_nStack > 1
        Btn_Next.Enabled = m_CurrentPage.m_bNext
        Btn_Finish.Enabled = m_CurrentPage.m_bFinish
    End Sub

    ''' <summary>
    ''' Also runs when the collection source changes. Example: with a non-E1 source, two pages on
    ''' the stack and custom settings, the title gets both the from-files and the custom-settings
    ''' suffixes. The custom suffix never appears on the first page.
    ''' </summary>
    Private Sub RefreshTitle()
        If m_CurrentPage Is Nothing Then Exit Sub
        Dim sText As String = m_CurrentPage.Title()
        If Not (g_iCollectionSource = SOURCE_E1) Then
            '
            sText = sText & " (" & My.Resources.strFromFiles & ")"
            '
        End If
        If m_nStack > 1 And m_bUsingCustomSettings Then
            '
            sText = sText & " (" & My.Resources.strcustomsettingsmode & ")"
            '
        End If
        Text = sText
    End Sub

    ''' <summary>
    ''' When the count reaches zero, ReDim to upper bound -1 leaves an empty array and the form
    ''' hides instead of opening a page. m_StageStack keeps its length; PushPage resizes it again
    ''' before writing.
    ''' </summary>
    Private Sub PopPage()
        m_CurrentPage.DoClose()
        PagePanel.Controls.Clear()
        m_nStack -= 1
        ReDim Preserve m_PageStack(m_nStack - 1)
        If m_nStack = 0 Then
            MainForm.TakeFocus()
            Me.Visible = False
            Exit Sub
        End If
        m_CurrentPage = m_PageStack(m_nStack - 1)
        m_CurrentStage = m_StageStack(m_nStack - 1)
        m_CurrentPage.DoOpen(-1)
        SizeToFit()

        m_CurrentPage.Parent = PagePanel

        ' The title here carries only the custom-settings suffix, under the same stack and
        ' custom-settings rule as RefreshTitle.
        If m_nStack > 1 And m_bUsingCustomSettings Then
            '
            Text = m_CurrentPage.Title() & " (" & My.Resources.strcustomsettingsmode & ")"
            '
        Else
            Text = m_CurrentPage.Title()
        End If

        Btn_Prev.Enabled = m_nStack > 1
        Btn_Next.Enabled = m_CurrentPage.m_bNext
        Btn_Finish.Enabled = m_CurrentPage.m_bFinish
    End Sub

    ''' <summary>
    ''' Leaves m_CurrentPage as Nothing, which RefreshTitle and RefreshHelp test for.
    ''' </summary>
    Private Sub ClearStack()
        If Not m_CurrentPage Is Nothing Then
            m_CurrentPage.DoClose()
        End If
        ReDim m_PageStack(-1)
        m_nStack = 0
        m_CurrentPage = Nothing
        PagePanel.Controls.Clear()
    End Sub

    ''' <summary>
    ''' Resizes the form by the difference between the page and the panel, and moves the top up by
    ''' the height change so the bottom edge stays put, clamped at the screen top. Example: page 400
    ''' high, panel 300, Top 250 gives nDY = 100, Top 150 and Height + 100. With Top 50, Y would be
    ''' -50 and is clamped to 0.
    ''' </summary>
    Private Sub SizeToFit()
        If m_nStack = 0 Then Exit Sub
        Dim nExtraWidth As Integer = Width - ClientSize.Width
        Dim nExtraHeight As Integer = Height - ClientSize.Height
        Dim nDX As Integer = m_CurrentPage.Width - PagePanel.Width
        Dim nDY As Integer = m_CurrentPage.Height - PagePanel.Height
        Dim Y As Integer = Top - nDY
        If Y < 0 Then Y = 0
        Top = Y
        Width += nDX
        Height += nDY
        m_CurrentPage.Dock = DockStyle.Fill
    End Sub

    ''' <summary>
    ''' Lets pages enable Finish directly, overriding what PushPage set from m_bFinish.
    ''' </summary>
    Public Sub SetCanFinish(ByVal bValue As Boolean)
        Btn_Finish.Enabled = bValue
    End Sub

    Public Shared Property MainOption() As Integer
        Get
            Return m_MainOption
        End Get
        Set(ByVal value As Integer)
            m_MainOption = value
        End Set
    End Property

    Public Shared Property CameraTableWidth() As Integer
        Get
            Return m_CameraTableWidth
        End Get
        Set(ByVal value As Integer)
            m_CameraTableWidth = value
        End Set
    End Property

    Public Property UsingCustomSettings() As Boolean
        Get
            Return m_bUsingCustomSettings
        End Get
        Set(ByVal value As Boolean)
            m_bUsingCustomSettings = value
        End Set
    End Property

    Public Property AutoShowHelp() As Boolean
        Get
            Return m_bAutoShowHelp
        End Get
        Set(ByVal value As Boolean)
            m_bAutoShowHelp = value
        End Set
    End Property

    Private m_bSkipMenu As Boolean = False

    Public Property SkipMenuOnOpen() As Boolean
        Get
            Return m_bSkipMenu
        End Get
        Set(ByVal value As Boolean)
            m_bSkipMenu = value
        End Set
    End Property

    ''' <summary>
    ''' The page's DoNext can veto leaving. Route for FULL: START, SEED, WAND_START,
    ''' WAND_COLLECTING, WAND_PROCESSING, FLOOR, FINISH. UPDATE skips SEED and goes from processing
    ''' to ESTABLISH_ORIGIN. Stages with no case here, such as AIM and FINISH, push nothing.
    ''' </summary>
    Private Sub Btn_Next_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Next.Click

        If Not m_CurrentPage.DoNext Then Exit Sub
        m_CurrentPage.DoClose()

        Select Case m_CurrentStage
            Case eStage.START
                Select Case m_MainOption
                    Case eMainOption.AIMING : PushPage(New CalWiz_Aiming, eStage.AIM)
                    Case eMainOption.FULL : PushPage(New CalWiz_Seed, eStage.SEED)
                    Case eMainOption.UPDATE : PushPage(New CalWiz_WandStart, eStage.WAND_START)
                    Case eMainOption.REFINE : PushPage(New CalWiz_Refine, eStage.REFINE_START)
                    Case eMainOption.FLOOR : PushPage(New CalWiz_Floor, eStage.FLOOR)
                End Select
            Case eStage.SEED
                PushPage(New CalWiz_WandStart, eStage.WAND_START)
            Case eStage.WAND_START
                PushPage(New CalWiz_WandCollecting, eStage.WAND_COLLECTING)
            Case eStage.WAND_COLLECTING
                PushPage(New CalWiz_WandProcessing, eStage.WAND_PROCESSING)
            Case eStage.WAND_PROCESSING
                Select Case m_MainOption
                    Case eMainOption.FULL : PushPage(New CalWiz_Floor, eStage.FLOOR)
                    Case eMainOption.UPDATE : PushPage(New CalWiz_EstablishOrigin, eStage.ESTABLISH_ORIGIN)
                End Select
            Case eStage.ESTABLISH_ORIGIN : PushPage(New CalWiz_Finish, eStage.FINISH)
            Case eStage.FLOOR : PushPage(New CalWiz_Finish, eStage.FINISH)
            Case eStage.REFINE_START : PushPage(New CalWiz_RefineCollecting, eStage.REFINE_COLLECTING)
            Case eStage.REFINE_COLLECTING : PushPage(New CalWiz_Finish, eStage.FINISH)
        End Select

        RefreshHelp()
    End Sub

    Private Sub Btn_Prev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Prev.Click

        ' Going back is refused while wand processing still runs.
        If m_CurrentStage = eStage.WAND_PROCESSING And CalWand_IsProcessing() <> 0 Then
            MsgBox(My.Resources.strPleaseStopTheWandProcessingFirst)
            Exit Sub
        End If

        ' The leaving page gets DoClose and DoPrev before it is popped; the restored page then
        ' gets DoCameBack.
        m_CurrentPage.DoClose()
        m_CurrentPage.DoPrev()
        PopPage()

        'always inform page that it has come back to life
        m_CurrentPage.DoCameBack()
        RefreshHelp()
    End Sub

    ''' <summary>
    ''' Redraw callback; it reaches the page only while the form is visible and wand collection is
    ''' the current stage.
    ''' </summary>
    Public Sub WandCollecting_Refresh()
        If Not Me.Visible Then Exit Sub
        If m_CurrentStage <> eStage.WAND_COLLECTING Then Exit Sub
        m_CurrentPage.RefreshMe(0)
    End Sub

    Public Sub WandCollected()
        m_CurrentPage.RefreshMe(1)
    End Sub

    ''' <summary>
    ''' RefreshMe codes passed to pages: 0 for a collecting redraw, 1 for collected or an iteration,
    ''' 2 for diverging, 3 for the non-diverging result.
    ''' </summary>
    Public Sub WandDone(ByVal bDiverging As Boolean)
        If (bDiverging) Then
            m_CurrentPage.RefreshMe(2)
        Else
            m_CurrentPage.RefreshMe(3)
        End If
    End Sub

    Private Sub Btn_Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Cancel.Click
        CancelCal()
    End Sub

    Private Sub CalWiz_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' A user close is turned into a cancel that only hides the form, so the instance survives;
        ' other close reasons still pass through CancelCal.
        If e.CloseReason = CloseReason.UserClosing Then
            e.Cancel = True
        End If
        CancelCal()
    End Sub

    ''' <summary>
    ''' Remembers the window state even when hidden, then does nothing further if hidden. It asks
    ''' for confirmation except on the START and AIM stages. It restores from CancelCal.cal now if
    ''' stopped; otherwise it flags the load and stops playback, and PossiblyLoadCalFile completes
    ''' it.
    ''' </summary>
    Private Sub CancelCal()

        RememberState()

        Dim nResult As Integer = MsgBoxResult.Yes
        If Not Me.Visible Then Exit Sub

        If m_CurrentStage = eStage.WAND_PROCESSING And CalWand_IsProcessing() <> 0 Then
            MsgBox(My.Resources.strPleaseStopTheWandProcessingFirst)
            Exit Sub
        End If

        If m_CurrentStage <> eStage.START And m_CurrentStage <> eStage.AIM Then
            nResult = MsgBox(My.Resources.strCancelCalibration, MsgBoxStyle.YesNo)
            If nResult <> MsgBoxResult.Yes Then Exit Sub
        End If

        Dim sFilename As String = g_UserFilesDir & "\System\CancelCal.cal"

        If g_iRunningState = STATE_STOPPED Then
            If m_bUsingCustomSettings Then
                Calibration_Load(sFilename, 1)
            Else
                CameraCalibration_Load(sFilename, 1)
            End If
        Else
            m_bLoadingCancel = True
            MainForm.ctlLiveModeDashBoard.Play_Stop()
        End If

        ClearStack()
        MainForm.TakeFocus()
        Me.Visible = False

        CalWand_Cleanup()
        ' False keeps the capture and trial names; only Finish clears them.
        RefreshInterface(False)

        RefreshHelp()

    End Sub

    Private Sub Btn_Finish_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Finish.Click

        ' In custom-settings mode for FULL or UPDATE, the calibration is saved to
        ' CustomCalSettings.cal and the camera settings are then reloaded from CancelCal.cal,
        ' either now or deferred until the run stops.
        If UsingCustomSettings Then
            If m_MainOption = eMainOption.FULL Or m_MainOption = eMainOption.UPDATE Then
                ' Special case.   Save current settings to file, but also
                ' do a camera cancel.
                '
                Dim sFilename As String = g_UserFilesDir & "\System\CustomCalSettings.cal"
                Calibration_Save(sFilename)

                If g_iRunningState = STATE_STOPPED Then
                    sFilename = g_UserFilesDir & "\System\CancelCal.cal"
                    Calibration_LoadCustomSettings(sFilename)
                    MainForm.RefreshStatusBar()
                    MainForm.ctlLiveModeDashBoard.RefreshMe()
                    MainForm.ctlCamerasPanel.RefreshMe()
                Else
                    m_bUnloadingCustomSettings = True
                    MainForm.ctlLiveModeDashBoard.Play_Stop()
                End If
            End If
        End If

        ' Stores the four file names that RefreshForLoadOrPop read when the wizard opened.
        Calibration_StoreFilename("Filename_CalFrame", m_Filename_CalFrame)
        Calibration_StoreFilename("Filename_CalWand", m_Filename_CalWand)
        Calibration_StoreFilename("Filename_CalFloor", m_Filename_CalFloor)
        Calibration_StoreFilename("Filename_CalRefine", m_Filename_CalRefine)

        Calibration_TransferFocalLengths()

        CalWand_Cleanup()
        Me.Visible = False

        ' Only FULL, UPDATE and REFINE save the system setup and show the completion message;
        ' AIMING and FLOOR close silently.
        If m_MainOption = eMainOption.FULL Or m_MainOption = eMainOption.UPDATE Or m_MainOption = eMainOption.REFINE Then

            MainForm.SaveSystemSetup()

            Dim sMsg As String = My.Resources.strYourSystemIsCalibrated & vbLf
            sMsg = sMsg & vbLf & My.Resources.strNotes & vbLf
            If m_bUsingCustomSettings Then
                sMsg = sMsg & vbLf & My.Resources.strthecustomecalsettingsfilehasbeensaved & vbLf
            End If
            sMsg = sMsg & vbLf & My.Resources.strThecalfilehasbeensaved
            sMsg = sMsg & vbLf & My.Resources.strAndwillautomaticallybereloaded
            MsgBox(sMsg, MsgBoxStyle.OkOnly, My.Resources.strCalibrationCompleted)
        End If

        ClearStack()
        MainForm.TakeFocus()
        ' After a full calibration the persisted option becomes UPDATE.
        If m_MainOption = eMainOption.FULL Then m_MainOption = eMainOption.UPDATE
        RefreshInterface(True)
        m_CurrentStage = eStage.CLOSED
        RefreshHelp()

    End Sub

    ''' <summary>
    ''' Restarts at the START page and keeps the bottom edge of the remembered position. Example:
    ''' remembered y 500, height 300, new height 400 gives y 400.
    ''' </summary>
    Protected Overrides Sub RefreshForLoadOrPop()
        ClearStack()
        PushPage(New CalWiz_Start, eStage.START)

        ' Keep the bottom edge where it was, with the current size.
        '
        Dim x As Integer
        Dim y As Integer
        Dim nWidth As Integer
        Dim nHeight As Integer
        Dim state As FormWindowState

        GetRememberedState(x, y, nWidth, nHeight, state)
        y = y + nHeight - Me.Height
        nWidth = Me.Width
        nHeight = Me.Height
        SetRememberedState(x, y, nWidth, nHeight, state)

        Calibration_SetForSelectedCamerasOnly(0)

        ' One buffer with capacity 256 is reused for all four names.
        Dim buff As New StringBuilder(256)
        Calibration_GetFilename("Filename_CalFrame", buff)
        m_Filename_CalFrame = buff.ToString()
        Calibration_GetFilename("Filename_CalWand", buff)
        m_Filename_CalWand = buff.ToString()
        Calibration_GetFilename("Filename_CalFloor", buff)
        m_Filename_CalFloor = buff.ToString()
        Calibration_GetFilename("Filename_CalRefine", buff)
        m_Filename_CalRefine = buff.ToString()

        ' SkipMenuOnOpen moves straight past the start page using the current m_MainOption.
        If (m_bSkipMenu = True) Then
            Btn_Next_Click(Me, Nothing)
        End If
    End Sub

    Public Sub SetNext(ByRef bValue As Boolean)
        Btn_Next.Enabled = bValue
    End Sub

    Public Sub SetFinish(ByRef bValue As Boolean)
        Btn_Finish.Enabled = bValue
    End Sub

    Public Sub WandIteration()
        m_CurrentPage.RefreshMe(1)
    End Sub

    ''' <summary>
    ''' Pops only from the refine-collecting stage; any other stage is left alone.
    ''' </summary>
    Public Sub CalRefineCancel()
        If m_CurrentStage = eStage.REFINE_COLLECTING Then PopPage()
    End Sub

    Private Sub CalWiz_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        HandleClosing = False
    End Sub

    ''' <summary>
    ''' Defaults apply when a key is absent: option 0 (NONE), no custom settings, help shown
    ''' automatically, and zero widths.
    ''' </summary>
    Protected Overrides Sub ReadExtras(ByVal reader As ConfigFileReader)
        ' This function is overridable, to allow derived classes to read extra data.
        ' We read it using the same reader that was used to read the base classes.
        m_MainOption = reader.ReadValue("CalWiz_MainOption", 0)
        UsingCustomSettings = reader.ReadValue("CalWiz_UsingCustomSettings", False)
        AutoShowHelp = reader.ReadValue("CalWiz_AutoShowHelp", True)
        CameraTableWidth = reader.ReadValue("CalWiz_CameraTableWidth", 0)
        CalWiz_WandProcessing.m_Width = reader.ReadValue("CalWiz_WandProcessingWidth", 0)
    End Sub

    ''' <summary>
    ''' Keys mirror ReadExtras, so both must change together.
    ''' </summary>
    Protected Overrides Sub WriteExtras(ByVal writer As ConfigFileWriter)
        writer.WriteValue("CalWiz_MainOption", MainOption)
        writer.WriteValue("CalWiz_UsingCustomSettings", UsingCustomSettings)
        writer.WriteValue("CalWiz_AutoShowHelp", AutoShowHelp)
        writer.WriteValue("CalWiz_CameraTableWidth", CameraTableWidth)
        writer.WriteValue("CalWiz_WandProcessingWidth", CalWiz_WandProcessing.m_Width)
    End Sub

    ''' <summary>
    ''' Returns True for the four keys below even when their stage does nothing.
    ''' </summary>
    Public Function HandleKey(ByVal keyCode As System.Windows.Forms.Keys) As Boolean
        ' The purpose is to check for any hotkeys you might want to implement,
        ' return true if you have handled the hotkey.

        Select Case keyCode
            Case Keys.B
                ' B stops playback during either collecting stage. On START it steps forward
                ' AIMING, FULL, UPDATE, REFINE and wraps to AIMING, so FLOOR is never reached by
                ' cycling. From NONE (0) it lands on AIMING; from FLOOR (5) it wraps to AIMING.
                If m_CurrentStage = eStage.WAND_COLLECTING Or m_CurrentStage = eStage.REFINE_COLLECTING Then
                    MainForm.ctlLiveModeDashBoard.Play_Stop()
                ElseIf m_CurrentStage = eStage.START Then
                    m_MainOption = m_MainOption + 1
                    If (m_MainOption > eMainOption.REFINE) Then m_MainOption = eMainOption.AIMING
                    m_CurrentPage.RefreshMe(0)
                End If
                Return True
            Case Keys.F5
                ' F5 steps backward and wraps from AIMING to REFINE; from FLOOR (5) it goes to
                ' REFINE (4).
                If m_CurrentStage = eStage.START Then
                    m_MainOption = m_MainOption - 1
                    If m_MainOption < eMainOption.AIMING Then m_MainOption = eMainOption.REFINE
                    m_CurrentPage.RefreshMe(0)
                End If
                Return True
            Case Keys.PageUp
                ' Both paging keys respect the buttons' enabled state, keeping the same guards as
                ' clicking.
                If Btn_Prev.Enabled Then Btn_Prev_Click(Nothing, Nothing)
                Return True
            Case Keys.PageDown
                If Btn_Next.Enabled Then Btn_Next_Click(Nothing, Nothing)
                Return True
        End Select

        Return False
    End Function

    Public Sub SetTitle(ByVal title As String)
        ' The title is deliberately left unchanged by this method.
        '
        If UsingCustomSettings Then
        End If
    End Sub

    ''' <summary>
    ''' Redraws the main window's camera panels, settings window and 2D display so they match the
    ''' wizard's state.
    ''' </summary>
    Public Sub RefreshInterface(ByVal bClearVCFileNames As Boolean)

        If bClearVCFileNames Then
            '
            MainForm.ctlLiveModeDashBoard.SetCaptureName("")
            MainForm.ctlLiveModeDashBoard.TrialName = ""
            '
        End If

        ' Refresh the camera buttons (to re-include fk checkboxes).
        '
        MainForm.ctlCamerasPanel.RefreshMe()
        MainForm.ctlLiveModeDashBoard.ctlCameraButtons.RefreshMe()

        ' Refresh grayscale/autoexposure window (to change background of grayscale?)
        CalibSettings.RefreshMe()

        ' Refresh the main graphics window, to display the correct markers.
        MainDisplay_RequestRedrawType(TYPE_2D)

    End Sub

#Region "Help"

    ''' <summary>
    ''' The help topic is the current page's Name. If the popup's rectangle overlaps the wizard, its
    ''' remembered left is moved 10 pixels past the wizard's right edge, keeping its top and size.
    ''' Example: wizard right 800 gives popup left 810.
    ''' </summary>
    Protected Sub ShowHelp()
        m_HelpFilename = m_CurrentPage.Name
        Dim bOverlaps As Boolean = True
        If m_helpPopup.Left > Me.Right Then bOverlaps = False
        If m_helpPopup.Right < Me.Left Then bOverlaps = False
        If m_helpPopup.Top > Me.Bottom Then bOverlaps = False
        If m_helpPopup.Bottom < Me.Top Then bOverlaps = False
        If bOverlaps Then
            Dim nLeft As Integer
            Dim nTop As Integer
            Dim nWidth As Integer
            Dim nHeight As Integer
            Dim state As FormWindowState
            m_helpPopup.GetRememberedState(nLeft, nTop, nWidth, nHeight, state)
            nLeft = Me.Right + 10
            m_helpPopup.SetRememberedState(nLeft, nTop, nWidth, nHeight, state)
            m_helpPopup.RecallState()
        End If
        m_helpPopup.LoadOrPop(My.Resources.strHelpForTheCalibrationWizard, m_HelpFilename)
    End Sub

    Public Sub MyShowHelp()
        ShowHelp()
    End Sub

    Public Sub MyHideHelp()
        m_helpPopup.Visible = False
    End Sub

    ''' <summary>
    ''' Acts only while the popup is already visible; it hides the popup once the stack has been
    ''' cleared, otherwise it follows the new page.
    ''' </summary>
    Private Sub RefreshHelp()
        If Not m_helpPopup.Visible Then Exit Sub
        If m_CurrentPage Is Nothing Then
            m_helpPopup.Visible = False
        Else
            ShowHelp()
        End If
    End Sub

    ''' <summary>
    ''' Title-bar help button of the form.
    ''' </summary>
    Private Sub SettingsPopup_HelpButtonClicked(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.HelpButtonClicked
        ShowHelp()
    End Sub
#End Region

End Class
