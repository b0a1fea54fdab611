' Runs a multi-page wizard form for CamTrak or stationary reference-video calibration, and hands
' the calibration work itself to CamTrackCal_* library calls. m_iPage holds the current page.
' DoNext and Prev_Btn_Click move between pages and call the library to start, cancel, calculate
' and commit a table entry; UpdateControlsForPage and RefreshMe then bring the visible panel,
' buttons and counters back in line. The form should be opened through LoadOrPop_Stationary or
' LoadOrPop_CamTrak, because they fill in the marker set indexes that CheckStart passes to the
' library. AddFrame and HandleKey feed frames and keypad shortcuts into the collect page and
' switch the popup quiet mode through a push/pop stack, while StartAutoRecord and StopAutoRecord
' wrap the collect page in a live-mode recording when auto-record is on.
Option Compare Text

Imports System.IO
Imports System.Text

Class CamTrackCal_Wizard
    Inherits SmartForm

    '-------------------------------
    ' CONSTANTS
    '-------------------------------
    ' pages (mode)
    Private Const PAGE_INITIALIZE = 0
    ''' <summary>
    ''' Page values are identifiers, not flow order: PAGE_REFVIDEO (4) takes the place of
    ''' PAGE_INITIALIZE (0) as the first page when m_bStationary is set.
    ''' </summary>
    Private Const PAGE_SEL_FOCUS_ZOOM = 1
    Private Const PAGE_COLLECT = 2
    Private Const PAGE_FINISH = 3
    Private Const PAGE_REFVIDEO = 4

    '-------------------------------
    ' PUBLIC STATIC MEMBERS
    '-------------------------------
    Public Shared bCreated As Boolean
    Public Shared iWindowX As Integer
    Public Shared iWindowY As Integer

    ''' <summary>
    ''' Set by Cancel_Btn_Click from the button caption, and reset to False by Initialize each time
    ''' the form is opened.
    ''' </summary>
    Private m_bClosingByFinishButton As Boolean
    ''' <summary>
    ''' Current page, one of the PAGE_* constants; UpdateControlsForPage, RefreshMe, DoNext and
    ''' Prev_Btn_Click all branch on it.
    ''' </summary>
    Private m_iPage As Integer

    ''' <summary>
    ''' Local count of frames added successfully through AddFrame; on the collect page RefreshMe
    ''' overwrites the displayed number with the library's own frame count.
    ''' </summary>
    Private m_nFrames As Integer
    Private m_fAvgResidual As Single
    ''' <summary>
    ''' Shared, so the mode chosen for one opening carries over to the next; Initialize, CheckStart
    ''' and the page buttons read it to choose between stationary and CamTrak behaviour.
    ''' </summary>
    Public Shared m_bStationary As Boolean
    ''' <summary>
    ''' Shared auto-record choice, kept in step with cbAutoRecord by the AutoRecord property and the
    ''' checkbox click handler.
    ''' </summary>
    Public Shared m_bAutoRecord As Boolean
    ''' <summary>
    ''' Nothing means no encoder is in use; the collect and finish pages then hide the focus/zoom
    ''' labels, disable Next on finish, and Prev returns to the start page instead of the focus/zoom
    ''' page.
    ''' </summary>
    Private m_EncoderToUseName As String = Nothing
    ''' <summary>
    ''' -1 means no marker set; the stationary path leaves it at -1 because CheckStart then passes
    ''' only the wand marker set.
    ''' </summary>
    Private m_iCamTrackMS As Integer = -1
    Private m_iWandMS As Integer = -1

    ''' <summary>
    ''' Saved quiet-mode values, so nested PushQuietMode/PopQuietMode pairs restore the mode that
    ''' was in force before each push.
    ''' </summary>
    Private m_bCachedQuietMode As New Stack(Of Integer)
    '-------------------------------
    ' FORM CODE
    '-------------------------------
    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        Me.HandleClosing = False
    End Sub

    ''' <summary>
    ''' This overload does nothing; the two variants below do the opening, and only after the marker
    ''' sets they need have been found.
    ''' </summary>
    Public Overloads Sub LoadOrPop(Optional ByVal Parent As Form = Nothing)
    End Sub

    Public Overloads Sub LoadOrPop_Stationary(Optional ByVal Parent As Form = Nothing)
        ' Stationary calibration uses no CamTrak marker set, so the index is cleared and only a
        ' wand marker set is required before the form opens.
        m_iCamTrackMS = -1
        m_iWandMS = CamTrackCal_FindWandMS()
        If m_iWandMS = -1 Then
            MsgBox("A Wand MarkerSet could not be located", MsgBoxStyle.OkOnly, Nothing)
        Else
            MyBase.LoadOrPop(Parent)
        End If
    End Sub

    Public Overloads Sub LoadOrPop_CamTrak(Optional ByVal Parent As Form = Nothing)
        ' The CamTrak marker set is the main marker set of the current context; both it and a wand
        ' marker set must be found (not -1) before the base form opens.
        m_iCamTrackMS = Orion_GetMainMarkerSet(CONTEXT_THIS, 0)
        m_iWandMS = CamTrackCal_FindWandMS()
        If m_iCamTrackMS = -1 Then
            MsgBox("A CamTrak MarkerSet is not selected", MsgBoxStyle.OkOnly, Nothing)
        Else
            If m_iWandMS = -1 Then
                MsgBox("A Wand MarkerSet could not be located", MsgBoxStyle.OkOnly, Nothing)
            Else
                MyBase.LoadOrPop(Parent)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Setting the property updates both the shared flag and the checkbox, so the next
    ''' StartAutoRecord sees the new value.
    ''' </summary>
    Public Property AutoRecord() As Boolean
        Set(ByVal value As Boolean)
            m_bAutoRecord = value
            cbAutoRecord.Checked = value
        End Set
        Get
            Return m_bAutoRecord
        End Get
    End Property

    Protected Overrides Sub RefreshForLoadOrPop()
        ' Initialize resets the page and counters on every open, and RefreshMe then sets the title
        ' and live values for that page.
        Initialize()
        RefreshMe()
    End Sub

    Private Function ShowCancelMessage() As MsgBoxResult
        ' In quiet mode no question is asked and the cancel goes ahead.
        If Popups_GetQuietMode() Then
            Return MsgBoxResult.Yes
        End If

        Dim szMessage As String = "Cancel calibration?"

        ' A return of 0 from the library means focus and zoom are filled in, e.g. focus 120 and
        ' zoom 45 give "Cancel calibration of encoder position [120, 45]?".
        Dim iFocus As Integer
        Dim iZoom As Integer
        If CamTrackCal_GetEncoderValuesBeingCalibrated(iFocus, iZoom) = 0 Then
            szMessage = "Cancel calibration of encoder position [" & iFocus & ", " & iZoom & "]?"
        End If

        Return MsgBox(szMessage, MsgBoxStyle.YesNo, "Camera Tracking")
    End Function

    ''' <summary>
    ''' Declining the cancel question keeps the form on screen with calibration running. Otherwise
    ''' recording stops, calibration is cancelled and the form is hidden.
    ''' </summary>
    Private Sub CamTrackCal_Wizard_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim ClosingHere As Boolean = True
        If CamTrackCal_IsStarted() Then
            If ShowCancelMessage() = MsgBoxResult.Yes Then
                StopAutoRecord()

                CamTrackCal_Cancel()
            Else
                ClosingHere = False
            End If
        End If

        If ClosingHere = True Then
            Hide()
        End If

        ' User closes are always cancelled after the form is hidden, so the same instance is
        ' reused by the next LoadOrPop; other close reasons are left to go ahead.
        If e.CloseReason = CloseReason.UserClosing Then
            e.Cancel = True
        End If
    End Sub

    Private Sub Initialize()
        ' initialize screen
        bCreated = True

        m_bClosingByFinishButton = False
        Me.Cancel_Btn.Text = "Cancel"

        ' Every page panel is moved onto InitialSetup's position, so a page change is only a
        ' matter of which panel is visible.
        InitialSetup_ReferenceVideo.Top = InitialSetup.Top
        InitialSetup_ReferenceVideo.Left = InitialSetup.Left

        CollectData.Top = InitialSetup.Top
        CollectData.Left = InitialSetup.Left
        Finish.Top = InitialSetup.Top
        Finish.Left = InitialSetup.Left
        SelectFocusZoom.Top = InitialSetup.Top
        SelectFocusZoom.Left = InitialSetup.Left
        pnlOptions.Visible = True

        If (m_bStationary = True) Then
            ' Stationary mode starts on the reference-video page.
            m_iPage = PAGE_REFVIDEO
        Else

            m_iPage = PAGE_INITIALIZE
        End If


        UpdateControlsForPage()

        ' Both counters restart at zero for each opening of the wizard.
        m_nFrames = 0
        m_fAvgResidual = 0

        NumberOfFrames_txt.Text = m_nFrames
        AvgResidual_txt.Text = m_fAvgResidual
        ManualID_CheckBox.Checked = CamTrackCal_GetManualID()
        IdealLens_CheckBox.Checked = CamTrackCal_GetIdealizedLens()
        cbAutoRecord.Checked = m_bAutoRecord
        AddFrames_TextBox.Visible = True
        ManuallyID_TextBox.Visible = False

        ' The frame colour comes from the library, so the button shows the colour already stored
        ' there.
        Dim r As Integer, g As Integer, b As Integer
        CamTrackCal_GetFrameColor(r, g, b)
        btnColor.BackColor = Color.FromArgb(r, g, b)

    End Sub
    
    Private Sub Next_Btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Next_Btn.Click
        DoNext()
    End Sub

    ''' <summary>
    ''' Returns False when the page cannot advance: the library refused to begin a table entry, or
    ''' the user cancelled replacing an existing entry. Otherwise it returns True after refreshing,
    ''' even when CheckStart failed and a message was shown. In quiet mode a refused start gives
    ''' only a beep, since no message box appears.
    ''' </summary>
    Private Function DoNext() As Boolean
        Dim iQuietMode As Integer
        iQuietMode = Popups_GetQuietMode()
        Dim ret As Integer
        Select Case (m_iPage)
            Case PAGE_INITIALIZE
                ' The first graphics pane is made the main display pane before calibration starts.
                Dim Ctxt As Integer = MainForm.GraphicsControl.GetPaneContextByIndex(0)
                MainDisplay_SetPane(Ctxt)

                If (CheckStart(True) = True) Then

                    ' figure out if the encoder is attached and get its name
                    UpdateEncoderToUse()

                    ' An encoder chosen on this page sends the wizard to the focus/zoom page so
                    ' each lens position gets its own table entry; with no encoder a single entry
                    ' is collected straight away.
                    If StrLen(m_EncoderToUseName) > 0 Then
                        ' encoder is attached

                        m_iPage = PAGE_SEL_FOCUS_ZOOM
                    Else
                        ' encoder not attached
                        ret = CamTrackCal_BeginCollectionForTableEntry()
                        If ret Then
                            If iQuietMode Then
                                Beep()
                            End If
                            Return False
                        End If

                        m_iPage = PAGE_COLLECT

                        StartAutoRecord(True)
                    End If

                Else
                    MsgBox("The CamTrak calibration could not be started. See the status log for more details.", MsgBoxStyle.OkOnly, Nothing)
                End If
            Case PAGE_REFVIDEO
                Dim Ctxt As Integer = MainForm.GraphicsControl.GetPaneContextByIndex(0)
                MainDisplay_SetPane(Ctxt)
                If (CheckStart(True) = True) Then

                    ' Reference-video calibration never uses an encoder, so the name is cleared
                    ' and the collect and finish pages hide the focus/zoom labels.
                    m_EncoderToUseName = Nothing

                    ret = CamTrackCal_BeginCollectionForTableEntry()
                    If ret Then
                        If iQuietMode Then
                            Beep()
                        End If
                        Return False
                    End If
                    m_iPage = PAGE_COLLECT

                    ' Called before UpdateControlsForPage at the end of DoNext, so
                    ' cbAutoRecord.Visible here still reflects the previous refresh.
                    StartAutoRecord(True)
                Else
                    MsgBox("The Reference Video calibration could not be started. See the status log for more details.", MsgBoxStyle.OkOnly, Nothing)
                End If

            Case PAGE_SEL_FOCUS_ZOOM

                Dim bContinue As Boolean = False

                Dim iFocus As Integer = CamTrackCal_GetFocus()
                Dim iZoom As Integer = CamTrackCal_GetZoom()

                ' If either encoder reading equals 9999999, no entry is started; the page stays
                ' the same and the method still returns True.
                If iFocus = 9999999 OrElse iZoom = 9999999 Then
                    ' do nothing
                Else
                    Dim szMessage As String = ""
                    ' -1 means no table entry exists yet for this focus/zoom pair.
                    Dim iTableEntry As Integer = CamTrackCal_FindTableEntry(iFocus, iZoom)
                    If iTableEntry <> -1 Then
                        szMessage = "A table entry with these encoder values already exists. It will be replaced."
                    End If
                    If StrLen(szMessage) > 0 Then
                        If iQuietMode Then
                            bContinue = False
                        Else
                            ' bContinue becomes True only when the user picks Cancel, and that
                            ' stops the step. In quiet mode it stays False, so the existing entry
                            ' is replaced without asking.
                            bContinue = (MsgBox(szMessage, MsgBoxStyle.OkCancel, Nothing) = MsgBoxResult.Cancel)
                        End If
                    End If
                    If bContinue Then
                        Return False
                    End If

                    ' start the table entry
                    ret = CamTrackCal_BeginCollectionForTableEntry()


                    ' Any nonzero result from the library means the entry was not started.
                    If ret Then
                        If iQuietMode Then
                            Beep()
                        End If
                        Return False
                    End If

                    ' move to the next page
                    lblCurFocusZoom.Text = iZoom & " / " & iFocus
                    m_iPage = PAGE_COLLECT
                    StartAutoRecord(True)
                End If

            Case PAGE_COLLECT
                ' If manual centroid picking is still active when Next is pressed, a calibration
                ' frame is deleted before the entry is calculated.
                If CamTrackCal_GetAddingCentroidsByMouse() Then
                    CamTrackCal_DeleteCalibrationFrame()
                End If

                ' The entry is calculated here but committed only later, by Next or Finish on the
                ' finish page, so Prev can still return to collecting.
                CamTrackCal_CalculateTableEntry()

                ' On the finish page the Cancel button acts as Finish; Cancel_Btn_Click reads this
                ' caption.
                Me.Cancel_Btn.Text = "Finish"

                m_iPage = PAGE_FINISH
                StopAutoRecord()
            Case PAGE_FINISH
                ' Committing and saving happen before the page changes. The first refresh pair
                ' runs for the finish page; the pair after the Select runs again for the
                ' focus/zoom page, ready for the next encoder position.
                CamTrackCal_CommitTableEntry()
                Me.Cancel_Btn.Text = "Cancel"

                SaveFiles()
                m_PluginManager.SendMessageToPlugins("RefreshMe", "", Nothing)
                UpdateControlsForPage()
                RefreshMe()
                m_iPage = PAGE_SEL_FOCUS_ZOOM

        End Select

        UpdateControlsForPage()
        RefreshMe()

        Return True
    End Function

    ''' <summary>
    ''' Each branch undoes the step DoNext took to reach the current page.
    ''' </summary>
    Private Sub Prev_Btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Prev_Btn.Click
        Select Case (m_iPage)
            Case PAGE_FINISH
                m_iPage = PAGE_COLLECT

                Me.Cancel_Btn.Text = "Cancel"
                ' False keeps existing capture files, so recording resumes under the next unused
                ' trial number.
                StartAutoRecord(False)

            Case PAGE_COLLECT
                ' In quiet mode (for example from the keypad) ShowCancelMessage returns Yes, so
                ' the entry is dropped without asking.
                Dim MBResult As MsgBoxResult = ShowCancelMessage()

                If MBResult <> MsgBoxResult.Yes Then
                    Return
                End If

                StopAutoRecord()

                CamTrackCal_CancelTableEntry()

                ' With no encoder, the whole calibration is cancelled and the wizard returns to
                ' its first page; with an encoder, only this table entry is dropped and the user
                ' can pick another focus/zoom position.
                If m_EncoderToUseName Is Nothing Then
                    If (m_bStationary = True) Then
                        ' Stationary mode starts on the reference-video page.
                        m_iPage = PAGE_REFVIDEO
                    Else

                        m_iPage = PAGE_INITIALIZE
                    End If
                    CamTrackCal_Cancel()
                Else
                    m_iPage = PAGE_SEL_FOCUS_ZOOM
                End If

            Case PAGE_SEL_FOCUS_ZOOM
                If (m_bStationary = True) Then
                    m_iPage = PAGE_REFVIDEO
                Else

                    m_iPage = PAGE_INITIALIZE
                End If
                ' Leaving the focus/zoom page ends the calibration session that CheckStart began.
                CamTrackCal_Cancel()
        End Select

        UpdateControlsForPage()
        RefreshMe()
    End Sub

    ''' <summary>
    ''' Shows the panel for m_iPage, sets the button states, and resets display options for that
    ''' page. The window title set here is replaced by RefreshMe, which callers run right after.
    ''' </summary>
    Private Sub UpdateControlsForPage()

        Select Case m_iPage

            Case PAGE_INITIALIZE
                Prev_Btn.Enabled = False
                Next_Btn.Enabled = True

                Me.Text = "Camera Tracker Calibration"
                InitialSetup.Visible = True
                InitialSetup_ReferenceVideo.Visible = False
                ComboBoxEncoder.Visible = True

                SelectFocusZoom.Visible = False
                CollectData.Visible = False
                Finish.Visible = False

            Case PAGE_REFVIDEO
                Prev_Btn.Enabled = False
                Next_Btn.Enabled = True
                Me.Text = "Reference Video Calibration"
                InitialSetup_ReferenceVideo.Visible = True
                InitialSetup.Visible = False
                ComboBoxEncoder.Visible = False

                SelectFocusZoom.Visible = False
                CollectData.Visible = False
                Finish.Visible = False

            Case PAGE_SEL_FOCUS_ZOOM

                InitialSetup.Visible = False
                InitialSetup_ReferenceVideo.Visible = False
                SelectFocusZoom.Visible = True
                CollectData.Visible = False
                Finish.Visible = False
                Prev_Btn.Enabled = True
                Next_Btn.Enabled = True

                CalGrid.RefreshMe()

            Case PAGE_COLLECT

                InitialSetup.Visible = False
                InitialSetup_ReferenceVideo.Visible = False
                SelectFocusZoom.Visible = False
                CollectData.Visible = True
                Finish.Visible = False
                Prev_Btn.Enabled = True
                ' Next starts disabled on the collect page; RefreshMe enables it once enough
                ' frames exist.
                Next_Btn.Enabled = False
                If m_EncoderToUseName IsNot Nothing Then
                    lblCurFocus2ID.Visible = True
                    lblCurFocusZoom.Visible = True
                Else
                    lblCurFocus2ID.Visible = False
                    lblCurFocusZoom.Visible = False
                End If

                ' Distortion graphics and the camera view are switched off while frames are
                ' collected and switched back on for the finish page.
                rbDistortGraphics.Checked = False
                MainDisplay_SetDistortionOption(0)
                CamTrakPOV_CheckBox.Checked = False
                CamTrackCal_SetShowCameraView(0)

            Case PAGE_FINISH

                CollectData.Visible = False
                Finish.Visible = True
                Prev_Btn.Enabled = True
                ' Next on the finish page leads to another focus/zoom position, so it is enabled
                ' only when an encoder is in use.
                If m_EncoderToUseName IsNot Nothing Then Next_Btn.Enabled = True Else Next_Btn.Enabled = False

                ' turn on distortion graphic
                rbDistortGraphics.Checked = True
                MainDisplay_SetDistortionOption(1)

                CamTrakPOV_CheckBox.Checked = True
                CamTrackCal_SetShowCameraView(1)
        End Select

        If m_iPage = PAGE_COLLECT OrElse m_iPage = PAGE_SEL_FOCUS_ZOOM Then
            RefreshCalNumbers()
        End If

        ' Auto-record is offered only in live mode with the SOURCE_E1 collection source;
        ' StartAutoRecord and StopAutoRecord also require this visibility.
        cbAutoRecord.Visible = (g_ProgramMode = LIVEMODE AndAlso g_iCollectionSource = SOURCE_E1)

        MainForm.ctlCameraTrackerPanel.RefreshMe()
        Show3DSettings.RefreshMe()

    End Sub

    Private Sub Cancel_Btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Btn.Click

        ' Option Compare Text makes this caption comparison case-insensitive. When it matches, the
        ' entry is committed and saved before closing, and the close then goes through
        ' FormClosing.
        m_bClosingByFinishButton = (Cancel_Btn.Text = My.Resources.strFinish)

        If m_bClosingByFinishButton = True Then
            CamTrackCal_CommitTableEntry()
            CamTrackCal_Finish()


            SaveFiles()

            m_PluginManager.SendMessageToPlugins("RefreshMe", "", Nothing)
        End If

        Me.Close()

    End Sub

    Public Sub RefreshMe()

        ' update bottom text
        If m_bStationary = True Then
            ' This title replaces the one UpdateControlsForPage set for the first pages, because
            ' RefreshMe always runs after it.
            Me.Text = My.Resources.strStationaryReferenceVideoCalibration
        Else
            Me.Text = My.Resources.strCamTrakCalibration
        End If

        If (m_iPage = PAGE_COLLECT) Then
            Dim iNumFrames As Integer = CamTrackCal_GetCalibrationFrameCount()
            NumberOfFrames_txt.Text = iNumFrames
            ' At least five calibration frames are needed before Next is allowed, e.g. 4 frames
            ' keep Next disabled and 5 enable it.
            If iNumFrames < 5 Then
                Me.Next_Btn.Enabled = False
            Else
                Me.Next_Btn.Enabled = True
            End If
        End If

        ' update current focus & zoom
        If m_iPage = PAGE_INITIALIZE OrElse m_iPage = PAGE_REFVIDEO OrElse m_iPage = PAGE_SEL_FOCUS_ZOOM Then
            RefreshCalNumbers()
        End If

        ' update encoder values
        If (m_iPage = PAGE_INITIALIZE) Then
            GlobalScope.UpdateEncoderSelections(Me.ComboBoxEncoder)
        End If

        ' update CamTrak pov
        If (m_iPage = PAGE_FINISH) Then
            CamTrakPOV_CheckBox.Checked = (CamTrackCal_GetShowCameraView() <> 0)
        End If

        ' The instruction text and cursor follow the library's manual-picking state; leaving
        ' manual picking puts the first pane's cursor back to the default arrow.
        If CamTrackCal_GetAddingCentroidsByMouse() Then
            AddFrames_TextBox.Visible = False
            ManuallyID_TextBox.Visible = True
        Else
            AddFrames_TextBox.Visible = True
            ManuallyID_TextBox.Visible = False
            MainForm.GraphicsControl.GetPaneByIndex(0).Cursor = Cursors.Default
        End If
        Dim r As Integer, g As Integer, b As Integer
        CamTrackCal_GetFrameColor(r, g, b)
        btnColor.BackColor = Color.FromArgb(r, g, b)

        ' update current focus & zoom
        RefreshEncoderValues()

    End Sub

    Public Sub RefreshEncoderValues()
        If m_iPage = PAGE_SEL_FOCUS_ZOOM Then
            lblFocusValue.Text = EncoderValueToString(CamTrackCal_GetFocus())
            lblZoomValue.Text = EncoderValueToString(CamTrackCal_GetZoom())
        End If
    End Sub

    Private Sub AddFrame_Btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddFrame_Btn.Click
        AddFrame(False, False)
    End Sub

    ''' <summary>
    ''' bPopupsQuiet suppresses the manual-identification question, and PlaySounds selects the
    ''' good/bad sound feedback. A result of -1 is a failed frame; -2 means the markers could not be
    ''' identified automatically; any other result counts as an added frame.
    ''' </summary>
    Public Sub AddFrame(ByVal bPopupsQuiet As Boolean, ByVal PlaySounds As Boolean)
        If Not AddFrame_Btn.Visible Then
            Return 'stops keypad from adding frames in redo mode
        End If
        ' Quiet mode is set from PlaySounds only for the library call and restored right after.
        PushQuietMode(PlaySounds)
        Dim result As MsgBoxResult
        Dim iNumFrames As Integer
        Dim iRet As Integer = CamTrackCal_AddCalibrationFrame(iNumFrames)
        PopQuietMode()
        If iRet = -1 Then

            If Not ManualID_CheckBox.Checked = True Then
                If PlaySounds Then
                    Dim szWaveFile As String = g_UserFilesDir & "\\Sounds\\Bad.wav"
                    ' WaitToComplete blocks the UI thread until the sound has finished.
                    My.Computer.Audio.Play(szWaveFile, AudioPlayMode.WaitToComplete)
                End If
            End If

        ElseIf iRet = -2 Then
            ' manual identify frame required

            If ManualID_CheckBox.Checked = True Then
                SetStatusBarText("AlwaysManually", True)

                Dim r As Integer, g As Integer, b As Integer
                CamTrackCal_GetFrameColor(r, g, b)
                Dim frameColor As Color = Color.FromArgb(r, g, b)
                MainForm.GraphicsControl.GetPaneByIndex(0).Cursor = CentroidPicker.Create(frameColor)

                CamTrackCal_SetAddingCentroidsByMouse(1)
            Else
                MainDisplay_RequestRedraw(-1)

                If PlaySounds Then
                    Dim szWaveFile As String = g_UserFilesDir & "\\Sounds\\Bad.wav"
                    My.Computer.Audio.Play(szWaveFile, AudioPlayMode.WaitToComplete)
                End If


                If Not bPopupsQuiet Then
                    Dim szmessage As String = My.Resources.strFailedToAutomaticallyFindCentroids & vbNewLine
                    ' iNumFrames, as filled in by the library call, is shown here as the number of
                    ' centroids detected.
                    szmessage += iNumFrames & " " & My.Resources.strCentroidsWereDetected & vbNewLine & vbNewLine
                    szmessage += My.Resources.strManuallyIdentifyMarkersQ
                    result = MsgBox(szmessage, MsgBoxStyle.OkCancel, My.Resources.strErrorAddingFrame)
                Else
                    ' Quiet calls treat the question as declined, so manual picking is switched
                    ' off.
                    result = MsgBoxResult.Cancel
                End If
                If result = MsgBoxResult.Ok Then

                    Dim r As Integer, g As Integer, b As Integer
                    CamTrackCal_GetFrameColor(r, g, b)
                    Dim frameColor As Color = Color.FromArgb(r, g, b)
                    MainForm.GraphicsControl.GetPaneByIndex(0).Cursor = CentroidPicker.Create(frameColor)

                    CamTrackCal_SetAddingCentroidsByMouse(1)
                Else
                    CamTrackCal_SetAddingCentroidsByMouse(0)
                End If
                MainDisplay_RequestRedraw(-1)
            End If

            If CamTrackCal_GetAddingCentroidsByMouse() Then
                AddFrames_TextBox.Visible = False
                ManuallyID_TextBox.Visible = True
            End If
        Else
            If PlaySounds Then
                Dim szWaveFile As String = g_UserFilesDir & "\\Sounds\\Good.wav"
                My.Computer.Audio.Play(szWaveFile, AudioPlayMode.WaitToComplete)
            End If

            ' The local counter goes up, but RefreshMe below replaces the displayed count with the
            ' library's count while on the collect page.
            m_nFrames += 1

            NumberOfFrames_txt.Text = m_nFrames
            AvgResidual_txt.Text = m_fAvgResidual

            RefreshMe()
        End If

    End Sub

    Private Sub DeleteFrame_Btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteFrame_Btn.Click
        CamTrackCal_DeleteCalibrationFrame()

        RefreshMe()
    End Sub

    Private Sub RemoveIt_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Remove_RefVidCal_Button.Click
        Dim result As MsgBoxResult

        ' A library result of 0 means a calibration existed and was removed; any other value is
        ' reported as nothing to remove.
        result = MsgBox(My.Resources.strFullyRemoveTheCalibrationQ, MsgBoxStyle.OkCancel, My.Resources.strREMOVECAPS)
        If result = MsgBoxResult.Ok Then
            Dim iRet As Integer
            iRet = CamTrackCal_DeleteCalibration()

            If iRet = 0 Then
                SetStatusBarText("Video Calibration Removed", True)
            Else
                SetStatusBarText("No Video Calibration existed to remove", True)
            End If
            RefreshMe()
        End If
    End Sub


    Private Sub btnColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnColor.Click

        Dim dialog As New ColorDialog()

        Dim result As DialogResult = dialog.ShowDialog()

        If result = DialogResult.OK Then
            btnColor.BackColor = dialog.Color

            CamTrackCal_SetFrameColor(dialog.Color.R, dialog.Color.G, dialog.Color.B)

            ' A non-default cursor means manual picking is active, so the picker cursor is rebuilt
            ' in the new colour.
            If (MainForm.GraphicsControl.GetPaneByIndex(0).Cursor IsNot Cursors.Default) Then
                Dim frameColor As Color = Color.FromArgb(dialog.Color.R, dialog.Color.G, dialog.Color.B)
                MainForm.GraphicsControl.GetPaneByIndex(0).Cursor = CentroidPicker.Create(frameColor)
            End If

        End If
    End Sub

    ''' <summary>
    ''' Index 0 of the combo stands for no encoder, so a name is taken only for index 1 or higher,
    ''' and only while the combo is visible on the first page unless IgnoreComboVisible is set.
    ''' </summary>
    Private Sub UpdateEncoderToUse(Optional ByVal IgnoreComboVisible As Boolean = False)

        m_EncoderToUseName = Nothing

        If (ComboBoxEncoder.Visible = True OrElse IgnoreComboVisible) AndAlso ComboBoxEncoder.SelectedIndex > 0 Then
            m_EncoderToUseName = ComboBoxEncoder.SelectedItem.ToString()
        End If
    End Sub

    Private Sub ComboBoxEncoder_DropDownClosed(ByVal sender As Object, ByVal e As EventArgs) Handles ComboBoxEncoder.DropDownClosed
        Dim index As Integer = ComboBoxEncoder.SelectedIndex

        ' No selection (-1) is treated like index 0 and detaches any encoder.
        If index < 0 Then
            index = 0
        End If

        Dim markerSet As Integer = Orion_GetMainMarkerSet(CONTEXT_THIS, 0)

        If markerSet >= 0 Then
            ' The library fills the marker set name into this 256-character buffer.
            Dim buffer As New StringBuilder(256)

            MarkerSet_GetName(markerSet, buffer)

            ' The encoder is attached to, or detached from, the main marker set as soon as the
            ' drop-down closes, before Next is pressed.
            If index = 0 Then
                Encoder_DetachFromMarkerSet(buffer.ToString())
            Else
                Encoder_AttachToMarkerSet(ComboBoxEncoder.SelectedItem.ToString(), buffer.ToString())
            End If
        End If

        MainForm.ctlCameraTrackerPanel.RefreshMe()

        RefreshCalNumbers()

    End Sub

    ''' <summary>
    ''' One handler serves all three radio buttons and maps them to distortion options 0 (none), 1
    ''' (distort graphics) and 2 (correct video).
    ''' </summary>
    Private Sub rbDistortionOption_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbCorrectVideo.CheckedChanged, rbDistortGraphics.CheckedChanged, rbNoDistortion.CheckedChanged
        If rbNoDistortion.Checked Then
            MainDisplay_SetDistortionOption(0)
        ElseIf rbDistortGraphics.Checked Then
            MainDisplay_SetDistortionOption(1)
        ElseIf rbCorrectVideo.Checked Then
            MainDisplay_SetDistortionOption(2)
        End If

        Show3DSettings.RefreshMe()
    End Sub


    Private Sub cb_ViewFromCamera_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CamTrakPOV_CheckBox.CheckedChanged
        ' Changing Checked from code, as UpdateControlsForPage and RefreshMe do, also runs this
        ' handler and sends the value to the library.
        CamTrackCal_SetShowCameraView(CamTrakPOV_CheckBox.Checked)
        MainForm.ctlCameraTrackerPanel.RefreshMe()

    End Sub


    Private Sub RefreshCalNumbers()
        Dim iNumCalibratedPositions As Integer
        iNumCalibratedPositions = CamTrackCal_GetTableEntryCount()

        ' A negative count from the library is shown as 0, e.g. -1 becomes "0".
        If (iNumCalibratedPositions < 0) Then
            iNumCalibratedPositions = 0
        End If
        ' The same count is written to two labels because they sit on different page panels.
        lblNumCalibrated1.Text = iNumCalibratedPositions.ToString()
        lblNumCalibrated2.Text = iNumCalibratedPositions.ToString()
    End Sub


    Private Sub btnDeleteTable_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeleteTable.Click
        Dim Result As MsgBoxResult

        Result = MsgBox(My.Resources.strThisWillDeleteTheEntireCalibrationTable & vbNewLine & My.Resources.strDoYouWishToContinueQ, MsgBoxStyle.YesNo, Nothing)
        If Result = MsgBoxResult.Yes Then
            ' The library's return value is not checked; the grid and counts are refreshed in
            ' either case.
            CamTrackCal_DeleteCalibration()
            ' update our local table
            CalGrid.RefreshMe()
            ' update numbers
            RefreshCalNumbers()
        End If
    End Sub

    Private Sub SaveFiles()
        SaveMainMarkerSet()
    End Sub

    'Auto Record Investigation- Encoder Points goes from collection calibration session to calibration session.
    Private Sub StartAutoRecord(ByVal OverWriteExisting As Boolean)

        'check box checked AND visible
        If (cbAutoRecord.Checked = True AndAlso cbAutoRecord.Visible = True) Then

            'Figure out name
            Dim iFocus As Integer
            Dim iZoom As Integer
            ' The name is built from a root with the encoder values added when they are known,
            ' plus a trial number, e.g. focus 120 and zoom 45 give "CamTrakCal_F120_Z45_1.cap".
            Dim NameRoot As String = "CamTrakCal_"
            If CamTrackCal_GetEncoderValuesBeingCalibrated(iFocus, iZoom) = 0 Then
                NameRoot = NameRoot & "F" & iFocus & "_Z" & iZoom & "_"
            End If

            ' create the capture file name and init capture
            'Look for trailing number, to start with
            Dim capfile As String
            ' With OverWriteExisting True the search stops at 1 whether or not the file exists.
            ' Otherwise it counts up to the first number with no file, e.g. _1 and _2 present
            ' gives 3. File.Exists resolves the relative name against the current directory.
            Dim TrailingNumber As Integer = 1
            While (True)
                capfile = NameRoot & TrailingNumber & ".cap"
                If File.Exists(capfile) Then
                    If OverWriteExisting = True Then
                        Exit While
                    End If
                    'Try again, with a higher number
                    TrailingNumber = TrailingNumber + 1
                Else
                    'If file doesn't exist, the number is good
                    Exit While
                End If
            End While
            ' The dashboard gets the root and number separately; the ".cap" name above serves only
            ' the existence check.
            MainForm.ctlLiveModeDashBoard.TrialName = NameRoot
            MainForm.ctlLiveModeDashBoard.TrialNum = TrailingNumber
            ' use settings that allow video2euler tool to run
            MainForm.ctlLiveModeDashBoard.m_RecordSettings.Duration = 36000 '10 hours
            MainForm.ctlLiveModeDashBoard.OkToOverwrite = True
            SetSave_VCX(1)
            SetSave_AVI(1)
            SetSave_TRB(1)
            SetSave_ANB(0)
            SetSave_WAV(0)
            SetSave_TRC(0)
            SetSave_GTR(0)
            SetSave_EVT(0)
            SetSave_CGV(0)
            SetSave_EMG(0)
            SetSave_ADD(1)
            SetSave_DIFF(0)
            SetStatusBarText("CamTrak auto-record set record settings", True)


            ' start capture
            MainForm.ctlLiveModeDashBoard.Record_Start()

        End If
    End Sub

    ''' <summary>
    ''' Uses the same checked-and-visible test as StartAutoRecord, so a recording is stopped only if
    ''' the checkbox is still checked and visible now.
    ''' </summary>
    Private Sub StopAutoRecord()
        'check box checked AND visible
        If (cbAutoRecord.Checked = True AndAlso cbAutoRecord.Visible = True) Then
            MainForm.ctlLiveModeDashBoard.Record_Stop()
        End If
    End Sub

    Private Sub CalGrid_TableChanged(ByVal Sender As CamTrackCalGrid) Handles CalGrid.TableChanged
        CalGrid.RefreshMe()
    End Sub

    ''' <summary>
    ''' Handles Click rather than CheckedChanged, so Initialize setting Checked from the library
    ''' value does not write it back.
    ''' </summary>
    Private Sub ManualID_CheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ManualID_CheckBox.Click
        CamTrackCal_SetManualID(ManualID_CheckBox.Checked)
    End Sub
    Private Sub IdealLens_CheckBox_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IdealLens_CheckBox.Click
        CamTrackCal_SetIdealizedLens(IdealLens_CheckBox.Checked)
    End Sub

    Private Sub cbAutoRecord_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbAutoRecord.Click
        ' Only user clicks update the shared flag; code that sets Checked goes through the
        ' AutoRecord property instead.
        m_bAutoRecord = cbAutoRecord.Checked
    End Sub

    ''' <summary>
    ''' Keypad shortcuts: Page Down (Keys.Next) runs the Prev button action, Page Up (Keys.Prior)
    ''' runs DoNext, and B adds a frame unless manual ID is on. Each runs with quiet mode 1, so
    ''' questions are skipped and failures only beep. Returns True for these three keys even when
    ''' the button was disabled and nothing ran; F5 and all other keys return False.
    ''' </summary>
    Public Function HandleKey(ByVal KeyCode As Keys) As Boolean

        Dim bStop As Boolean = False

        Select Case KeyCode

            Case Keys.Next
                If Prev_Btn.Visible AndAlso Prev_Btn.Enabled Then
                    PushQuietMode(1)
                    Prev_Btn_Click(Nothing, Nothing)
                    PopQuietMode()
                End If
                bStop = True
            Case Keys.Prior
                If Next_Btn.Visible AndAlso Next_Btn.Enabled Then
                    PushQuietMode(1)
                    DoNext()
                    PopQuietMode()
                End If
                bStop = True
            Case Keys.B

                If ManualID_CheckBox.Checked = False Then
                    If AddFrame_Btn.Visible AndAlso AddFrame_Btn.Enabled Then
                        PushQuietMode(1)
                        ' AddFrame pushes its own quiet mode inside this one; the stack restores
                        ' both levels in reverse order.
                        AddFrame(True, True)
                        PopQuietMode()
                    End If
                End If

                bStop = True
            Case Keys.F5
        End Select

        Return bStop
    End Function

    ''' <summary>
    ''' Every push must be matched by a PopQuietMode; Stack.Pop throws InvalidOperationException
    ''' when the stack is empty.
    ''' </summary>
    Private Sub PushQuietMode(ByVal NewMode As Integer)
        Dim m As Integer = Popups_GetQuietMode()
        m_bCachedQuietMode.Push(m)
        Popups_SetQuietMode(NewMode)
    End Sub
    Private Function PopQuietMode() As Integer
        Dim m As Integer = m_bCachedQuietMode.Pop()
        Popups_SetQuietMode(m)
        Return m
    End Function

    ''' <summary>
    ''' A library result of 0 means calibration started. Stationary mode passes only the wand marker
    ''' set, and CamTrak mode passes both marker sets found by LoadOrPop.
    ''' </summary>
    Private Function CheckStart(ByVal bClickedNext As Boolean) As Boolean
        Dim ret As Integer = 0

        If m_bStationary = True Then
            ret = CamTrackCal_StartStationary(m_iWandMS)
        Else
            ret = CamTrackCal_StartCamTrack(m_iCamTrackMS, m_iWandMS)
        End If

        Return ret = 0
    End Function

End Class
